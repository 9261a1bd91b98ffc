/*
 * Copies the fields of a TempHolMaint row into named parameters on a caller's stored procedure
 * command, replacing null text fields with an empty string and null numeric fields with 0. The key
 * parameter @lngPK is added only for Update, so an insert command receives six data parameters and
 * an update receives seven. The command is passed by ref and changed in place. The method returns
 * true whenever no exception occurs and rethrows any that does.
 */
using System;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using System.Data;

namespace DORVAVO
{
    internal class clsDALTempHolMaintParameter
    {
        public Boolean SetParameter(ref SqlCommand rcmd, dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean blnRtn = true;
            try
            {
                // Any operation other than Update, Insert included, leaves the key parameter out.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempHolMaint.lngPKTempHolMaint;
                }

                // IsNull is tested by column name before the typed property is read, because a
                // typed row's property getter throws when the column holds DBNull.
                if (vdrTempHolMaint.IsNull("strEmployeeNumber"))
                {
                    rcmd.Parameters.Add("@strEmployeeNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeNumber", SqlDbType.NVarChar).Value = vdrTempHolMaint.strEmployeeNumber;
                }
                if (vdrTempHolMaint.IsNull("strEmployeeName"))
                {
                    rcmd.Parameters.Add("@strEmployeeName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeName",SqlDbType.NVarChar).Value = vdrTempHolMaint.strEmployeeName;
                }
                if (vdrTempHolMaint.IsNull("lngPreviousEntitlement"))
                {
                    // Null becomes 0, so the procedure cannot tell a missing value from a real
                    // zero; the same holds for the three int fields below.
                    rcmd.Parameters.Add("@lngPreviousEntitlement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPreviousEntitlement", SqlDbType.Int).Value = vdrTempHolMaint.lngPreviousEntitlement;
                }
                if (vdrTempHolMaint.IsNull("lngHolidayTaken"))
                {
                    rcmd.Parameters.Add("@lngHolidayTaken", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngHolidayTaken", SqlDbType.Int).Value = vdrTempHolMaint.lngHolidayTaken;
                }
                if (vdrTempHolMaint.IsNull("lngHolidayCF"))
                {
                    rcmd.Parameters.Add("@lngHolidayCF", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngHolidayCF", SqlDbType.Int).Value = vdrTempHolMaint.lngHolidayCF;
                }
                if (vdrTempHolMaint.IsNull("lngAdjustedEntitlement"))
                {
                    rcmd.Parameters.Add("@lngAdjustedEntitlement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAdjustedEntitlement", SqlDbType.Int).Value = vdrTempHolMaint.lngAdjustedEntitlement;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
    }
}
