/*
 * Copies one team row into the caller's SqlCommand parameters so a stored procedure can insert or
 * update it. The method returns true when every parameter is added, and rethrows any exception.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
    internal class clsDALTeamParameter
    {
        public bool SetParameter(ref SqlCommand rcmd,dstTeam.tblTeamRow vdrTeam,clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRetVal = true;
            try
            {
                // The key parameter is sent only for updates, so an insert command has no @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTeam.lngPKTeam;
                }
                // A null team name is sent as an empty string, so the parameter never carries
                // DBNull.
                if (vdrTeam.IsNull("strTeamName"))
                {
                    rcmd.Parameters.Add("@strTeamName",SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTeamName", SqlDbType.VarChar).Value = vdrTeam.strTeamName;
                }
            }
            catch (SqlException rsql)
            {
                blnRetVal = false;
                throw rsql;
            }
            catch (Exception rex)
            {
                blnRetVal = false;
                throw rex;
            }
            return blnRetVal;
        }
    }
}
