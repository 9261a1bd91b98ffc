using DORVAVO.Datasets.Standard;
using System;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Builds the stored procedure parameters for an account database link row. Only the key and
    /// the account link are sent.
    /// </summary>
    internal class clsDALAccountDBParameter
    {
        /// Adds SqlParameter refs to SqlCommand (rcmd) based on the parameters supplied in (vdrAccountDB).
        /// SqlCommand (rcmd) to add SqlParameter objects to.
        /// Datarow (tblAccountDBRow) with values to be used to add a SqlParameter to rcmd.
        /// venmSQLOperation as enmSQLOperation used to identify the SqlOperation (the PK is only added for an Update).
        /// bool indicating whether this method completed successfully.
        public bool SetParameter(ref SqlCommand rcmd, dstAccountDB.tblAccountDBRow vdrAccountDB, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // return value
            bool blnReturn = true;

            try
            {

                // The key is added only for Update, so insert procedures must take @lngFKAccount
                // alone.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrAccountDB.lngPKAccountDB;
                }

                if (vdrAccountDB.IsNull("lngFKAccount"))
                {
                    // A null account link is sent as 0 rather than NULL.
                    rcmd.Parameters.Add("@lngFKAccount", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAccount", System.Data.SqlDbType.Int).Value = vdrAccountDB.lngFKAccount;
                }

            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

    }

}
