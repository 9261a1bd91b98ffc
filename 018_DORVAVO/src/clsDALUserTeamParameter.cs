using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the user/team link procedures from a typed row.
    /// </summary>
    internal class clsDALUserTeamParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstUserTeam.tblUserTeamRow vdrUserTeam, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrUserTeam.lngPKUserTeam;
                }
                if (vdrUserTeam.IsNull("lngFKUser")) rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrUserTeam.lngFKUser;
                if (vdrUserTeam.IsNull("lngFKTeam")) rcmd.Parameters.Add("@lngFKTeam", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKTeam", SqlDbType.Int).Value = vdrUserTeam.lngFKTeam;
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
