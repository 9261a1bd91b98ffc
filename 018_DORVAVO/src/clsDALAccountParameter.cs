using DORVAVO.Datasets.Standard;
using System;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Builds the stored procedure parameters for an account row. Null columns are sent as 0 or an
    /// empty string, never as DBNull.
    /// </summary>
    internal class clsDALAccountParameter
    {
        /// Adds SqlParameter refs to SqlCommand (rcmd) based on the parameters supplied in (vdrAccount).
        /// SqlCommand (rcmd) to add SqlParameter objects to.
        /// Datarow (tblAccountRow) with values to be used to add a SqlParameter to rcmd.
        /// venmSQLOperation as enmSQLOperation used to identify the SqlOperation (the PK is only added for an Update).
        /// bool indicating whether this method completed successfully.
        public bool SetParameter(ref SqlCommand rcmd, dstAccount.tblAccountRow vdrAccount, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // return value
            bool blnReturn = true;

            try
            {

                // The key is passed only for Update, and Insert relies on the database to assign
                // it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrAccount.lngPKAccount;
                }

                if (vdrAccount.IsNull("lngFKCredential"))
                {
                    rcmd.Parameters.Add("@lngFKCredential", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCredential", System.Data.SqlDbType.Int).Value = vdrAccount.lngFKCredential;
                }

                if (vdrAccount.IsNull("lngenmAccountType"))
                {
                    // A null account type is sent as 0, so 0 must be a value the procedure
                    // accepts.
                    rcmd.Parameters.Add("@lngenmAccountType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmAccountType", System.Data.SqlDbType.Int).Value = vdrAccount.lngenmAccountType;
                }

                if (vdrAccount.IsNull("strIdentifier"))
                {
                    // A null identifier is sent as an empty NVarChar. No size is set, so the
                    // length is taken from the value.
                    rcmd.Parameters.Add("@strIdentifier", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strIdentifier", System.Data.SqlDbType.NVarChar).Value = vdrAccount.strIdentifier;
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
