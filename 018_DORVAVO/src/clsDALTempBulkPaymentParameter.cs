/*
 * Copies a bulk-payment row into named parameters on a command the caller supplies and later runs.
 * The key parameter is added only for updates. Each null column is sent as an empty string or 0,
 * so the command never receives DBNull for these four fields.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    class clsDALTempBulkPaymentParameter

    {
        #region SetParameter
        public bool SetParameter(ref SqlCommand rcmd, dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The result is true whenever the method returns normally. Any failure reaches the
            // caller as an exception instead of as false.
            bool blnRtn = true;
            try
            {
                // Only updates add @lngPK. An insert command therefore carries four parameters and
                // an update carries five, and the stored procedure each one goes to must accept
                // that set.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempBulkPayment.lngPKTempBulkPayment;
                }
                // After this substitution a null column and a stored empty string or zero look the
                // same to the database. For example, a null dblNewRate is sent as 0.0 and a null
                // strEmployeeName as "".
                if (vdrTempBulkPayment.IsNull("strEmployeeNumber"))
                {
                    rcmd.Parameters.Add("@strEmployeeNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeNumber", SqlDbType.NVarChar).Value = vdrTempBulkPayment.strEmployeeNumber;
                }
                if (vdrTempBulkPayment.IsNull("strEmployeeName"))
                {
                    rcmd.Parameters.Add("@strEmployeeName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeName", SqlDbType.NVarChar).Value = vdrTempBulkPayment.strEmployeeName;
                }
                if (vdrTempBulkPayment.IsNull("dblPreviousRate"))
                {
                    rcmd.Parameters.Add("@dblPreviousRate", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPreviousRate", SqlDbType.Float).Value = vdrTempBulkPayment.dblPreviousRate;
                }
                if (vdrTempBulkPayment.IsNull("dblNewRate"))
                {
                    rcmd.Parameters.Add("@dblNewRate", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNewRate", SqlDbType.Float).Value = vdrTempBulkPayment.dblNewRate;
                }
            }
            //This SqlExc falls through.  The exception is intentionally not logged to avoid duplication.
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion SetParameter
    }
}
