/*
 * Fills a SqlCommand's parameters from one tblPaymentMethodRow: @lngPK for updates, then the
 * invoice key, payment date, payment-method code and notes. A null column is replaced by 0,
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE or an empty string, so NULL is never passed for these
 * four columns.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Provides the SQL parameters for PaymentMethod class
    /// </summary>
    internal class clsDALPaymentMethodParameter
    {
        #region SetParameter Method

        /// <summary>
        /// Sets the supplied command's parameters.
        /// </summary>
        /// <param name="rcmd">The sql command to use.</param>
        /// <param name="vdrPaymentMethod">A PaymentMethod object to get the data from.</param>
        /// <param name="venmSQLOperation">The type of sql operation to perform.</param>
        /// <returns>whether operation was successful.</returns>
        public bool SetParameter(
             ref SqlCommand rcmd,
             dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod,
             clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFlag = true;
            try
            {
                // @lngPK comes from lngPKPaymentMethod and is added only on Update.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPaymentMethod.lngPKPaymentMethod;
                }

                if (vdrPaymentMethod.IsNull("lngFKInvoice"))
                {
                    rcmd.Parameters.Add("@lngFKInvoice", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKInvoice", SqlDbType.Int).Value = vdrPaymentMethod.lngFKInvoice;
                }

                // A null payment date becomes the same clsDefaultColumnValues default that the pay
                // history mapper uses for dtmStartDate.
                if (vdrPaymentMethod.IsNull("dtmPaymentDate"))
                {
                    rcmd.Parameters.Add("@dtmPaymentDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPaymentDate", SqlDbType.DateTime).Value = vdrPaymentMethod.dtmPaymentDate;
                }

                // lngenmPaymentMethod is sent as an Int; null becomes 0.
                if (vdrPaymentMethod.IsNull("lngenmPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngenmPaymentMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPaymentMethod", SqlDbType.Int).Value = vdrPaymentMethod.lngenmPaymentMethod;
                }

                // NVarChar with no size set, so ADO.NET takes the length from the value; a null
                // note is sent as an empty string of length zero, not NULL.
                if (vdrPaymentMethod.IsNull("strNotes"))
                {
                    rcmd.Parameters.Add("@strNotes", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNotes", SqlDbType.NVarChar).Value = vdrPaymentMethod.strNotes;
                }
            }
            catch (SqlException ex)
            {
                blnFlag = false;

                throw ex;
            }
            catch (Exception ex)
            {
                blnFlag = false;

                throw ex;
            }
            // Returns true whenever it returns; every failure leaves through a rethrown exception
            // instead.
            return blnFlag;
        }
        #endregion
    }
}
