using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the user competency procedures from a typed row.
    /// </summary>
    internal class clsDALUserCompetencyParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrUserCompetency.lngPKUserCompetency;
                }
                if (vdrUserCompetency.IsNull("lngFKUser")) rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrUserCompetency.lngFKUser;
                if (vdrUserCompetency.IsNull("lngFKActivityType")) rcmd.Parameters.Add("@lngFKActivityType", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKActivityType", SqlDbType.Int).Value = vdrUserCompetency.lngFKActivityType;
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
