/*
 * Copies the fields of one AE group row onto a stored-procedure command the caller supplies,
 * adding the parameters to it in place. Each null column becomes a neutral value, an empty string
 * for text columns and 0 for integer ones, so no parameter carries DBNull. The key parameter
 * @lngPK is added only for an update, which lets the same routine fill both insert and update
 * commands.
 */
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    class clsDALAEGroupParameter
    {
        /// <summary>
        /// Any failure reaches the caller as the rethrown exception rather than as a false result.
        /// Each call appends new parameters, so calling it twice on one command adds every name
        /// twice.
        /// </summary>
        public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, dstAEGroup.tblAEGroupRow vdrAEGroup, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool functionReturnValue = false;

            functionReturnValue = true;

            try {
                //======================================================================
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
                    // Insert commands get no @lngPK, so the procedure behind an insert cannot rely
                    // on receiving a key.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrAEGroup.lngPKAEGroup;
                }

                // For example, a row with a null strAEGroup and an lngFKCompany of 12 yields
                // @strAEGroup = "" and @lngFKCompany = 12. IsNull by name throws if the table has
                // no such column.
                if (vdrAEGroup.IsNull("strAEGroup")) {
                    rcmd.Parameters.Add("@strAEGroup", SqlDbType.NVarChar).Value = "";
                } else {
                    rcmd.Parameters.Add("@strAEGroup", SqlDbType.NVarChar).Value = vdrAEGroup.strAEGroup;
                }

                if (vdrAEGroup.IsNull("lngFKCompany")) {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrAEGroup.lngFKCompany;
                }

                if (vdrAEGroup.IsNull("strNestGroupReference")) {
                    rcmd.Parameters.Add("@strNestGroupReference", SqlDbType.NVarChar).Value = "";
                } else {
                    rcmd.Parameters.Add("@strNestGroupReference", SqlDbType.NVarChar).Value = vdrAEGroup.strNestGroupReference;
                }

                if (vdrAEGroup.IsNull("lngWPKAEGroup")) {
                    rcmd.Parameters.Add("@lngWPKAEGroup", SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngWPKAEGroup", SqlDbType.Int).Value = vdrAEGroup.lngWPKAEGroup;
                }

                if (vdrAEGroup.IsNull("lngWFKCompany")) {
                    rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = vdrAEGroup.lngWFKCompany;
                }

                if (vdrAEGroup.IsNull("lngenmPortalStatus")) {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = vdrAEGroup.lngenmPortalStatus;
                }

                //======================================================================
            } catch (SqlException sqlex) {
                functionReturnValue = false;
                throw sqlex;
            } catch (System.Exception ex) {
                functionReturnValue = false;
                throw ex;
            }

            return functionReturnValue;
        }

    }
}
