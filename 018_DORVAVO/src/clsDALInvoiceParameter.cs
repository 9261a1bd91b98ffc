/*
 * Copies every value of a typed invoice row into the parameter collection of a SQL command the
 * caller has already built, ready for it to run. For each column the row is checked for null
 * first, and a type-specific default is substituted: an empty string for text, 0 for integers, 0.0
 * for floats, and a shared default date for date columns. Parameters are added by name, so the
 * command's SQL or stored procedure must declare exactly these names. The key parameter @lngPK is
 * added only for updates. The method adds parameters but does not open a connection or execute the
 * command.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Class to set the parameters for sqlcommands that are used for adding,
    /// updating or deleting records from the database
    /// </summary>
    internal class clsDALInvoiceParameter
    {
        /// <summary>
        /// Sets the parameter for the sqlcommand
        /// </summary>
        /// <param name="rcmd">The sqlcommand reference</param>
        /// <param name="vdrInvoice">The drInvoice reference</param>
        /// <param name="venmSQLOperation">Operation performed on the record</param>
        /// <returns>True if the parameters were successfully set, false otherwise</returns>
        public bool SetParameter(ref SqlCommand rcmd, dstInvoice.tblInvoiceRow vdrInvoice, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The flag starts true and is changed only inside the catch blocks.
            bool blnResult = true;

            try
            {
                //Sets the primary key if updating
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // For Insert or Delete no @lngPK parameter is added, so only update commands
                    // can refer to the key. The column parameters below are added for every
                    // operation.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrInvoice.lngPKInvoice;
                }

                // Each column is tested by name with IsNull before its typed property is read,
                // because the typed accessor of a generated dataset row throws when the column
                // holds DBNull. If a name here does not match a column of the table, IsNull throws
                // instead.
                if (vdrInvoice.IsNull("strInvoiceNumber"))
                {
                    // A null text column is sent as an empty string, not as a database null. No
                    // size is given, so the parameter takes its size from the assigned value.
                    rcmd.Parameters.Add("@strInvoiceNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoiceNumber", SqlDbType.NVarChar).Value = vdrInvoice.strInvoiceNumber;
                }

                if (vdrInvoice.IsNull("dblVATRate"))
                {
                    // A missing VAT rate is sent as 0.0, so the stored row cannot tell "no rate"
                    // apart from a zero rate. For example, a row whose dblVATRate is null reaches
                    // the command as @dblVATRate = 0.0.
                    rcmd.Parameters.Add("@dblVATRate", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblVATRate", SqlDbType.Float).Value = vdrInvoice.dblVATRate;
                }

                if (vdrInvoice.IsNull("dblVAT"))
                {
                    rcmd.Parameters.Add("@dblVAT", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblVAT", SqlDbType.Float).Value = vdrInvoice.dblVAT;
                }

                if (vdrInvoice.IsNull("dblDiscountAmount"))
                {
                    rcmd.Parameters.Add("@dblDiscountAmount", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblDiscountAmount", SqlDbType.Float).Value = vdrInvoice.dblDiscountAmount;
                }

                // The gross and net totals are passed through as stored on the row. Nothing here
                // recomputes them from VAT or discount, so the row must already hold consistent
                // figures.
                if (vdrInvoice.IsNull("dblTotalGross"))
                {
                    rcmd.Parameters.Add("@dblTotalGross", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTotalGross", SqlDbType.Float).Value = vdrInvoice.dblTotalGross;
                }

                if (vdrInvoice.IsNull("dblTotalNet"))
                {
                    rcmd.Parameters.Add("@dblTotalNet", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTotalNet", SqlDbType.Float).Value = vdrInvoice.dblTotalNet;
                }

                if (vdrInvoice.IsNull("dtmInvoiceDate"))
                {
                    // Null dates get clsDefaultColumnValues.dtm_DEFAULT_VALUE instead of a
                    // database null. Every date column in this method uses that same value, so
                    // changing the constant changes what all of them receive.
                    rcmd.Parameters.Add("@dtmInvoiceDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmInvoiceDate", SqlDbType.DateTime).Value = vdrInvoice.dtmInvoiceDate;
                }

                if (vdrInvoice.IsNull("dtmPaymentDueDate"))
                {
                    rcmd.Parameters.Add("@dtmPaymentDueDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPaymentDueDate", SqlDbType.DateTime).Value = vdrInvoice.dtmPaymentDueDate;
                }

                if (vdrInvoice.IsNull("dtmDateSent"))
                {
                    rcmd.Parameters.Add("@dtmDateSent", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateSent", SqlDbType.DateTime).Value = vdrInvoice.dtmDateSent;
                }

                if (vdrInvoice.IsNull("lngenmStatus"))
                {
                    // The status, send method and invoice type enums travel as plain integers. A
                    // null column becomes 0, which is whatever member the enum defines as 0.
                    rcmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = vdrInvoice.lngenmStatus;
                }

                if (vdrInvoice.IsNull("lngenmSendMethod"))
                {
                    rcmd.Parameters.Add("@lngenmSendMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmSendMethod", SqlDbType.Int).Value = vdrInvoice.lngenmSendMethod;
                }

                if (vdrInvoice.IsNull("lngenmInvoiceType"))
                {
                    rcmd.Parameters.Add("@lngenmInvoiceType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmInvoiceType", SqlDbType.Int).Value = vdrInvoice.lngenmInvoiceType;
                }

                if (vdrInvoice.IsNull("strInvoiceMessage"))
                {
                    rcmd.Parameters.Add("@strInvoiceMessage", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoiceMessage", SqlDbType.NVarChar).Value = vdrInvoice.strInvoiceMessage;
                }

                if (vdrInvoice.IsNull("strCreditedInvoiceNumber"))
                {
                    rcmd.Parameters.Add("@strCreditedInvoiceNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCreditedInvoiceNumber", SqlDbType.NVarChar).Value = vdrInvoice.strCreditedInvoiceNumber;
                }

                if (vdrInvoice.IsNull("lngFKCompany"))
                {
                    // A missing company is sent as 0 rather than as a database null. The command's
                    // SQL therefore sees 0 wherever no company is set.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrInvoice.lngFKCompany;
                }

                if (vdrInvoice.IsNull("strInvoicePrefix"))
                {
                    rcmd.Parameters.Add("@strInvoicePrefix", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoicePrefix", SqlDbType.NVarChar).Value = vdrInvoice.strInvoicePrefix;
                }

                if (vdrInvoice.IsNull("strInvoiceSuffix"))
                {
                    rcmd.Parameters.Add("@strInvoiceSuffix", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoiceSuffix", SqlDbType.NVarChar).Value = vdrInvoice.strInvoiceSuffix;
                }

                // The approving, sending, cancelling and paying user keys follow the same rule as
                // the company key: null becomes 0.
                if (vdrInvoice.IsNull("lngFKUserApproved"))
                {
                    rcmd.Parameters.Add("@lngFKUserApproved", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUserApproved", SqlDbType.Int).Value = vdrInvoice.lngFKUserApproved;
                }

                if (vdrInvoice.IsNull("lngFKUserSent"))
                {
                    rcmd.Parameters.Add("@lngFKUserSent", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUserSent", SqlDbType.Int).Value = vdrInvoice.lngFKUserSent;
                }

                if (vdrInvoice.IsNull("lngFKUserCancelled"))
                {
                    rcmd.Parameters.Add("@lngFKUserCancelled", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUserCancelled", SqlDbType.Int).Value = vdrInvoice.lngFKUserCancelled;
                }

                // Each workflow timestamp (approved, sent, paid, cancelled) is paired with a user
                // key above. Each one falls back independently to the default date, so a row can
                // carry a user key with a default date or the other way round.
                if (vdrInvoice.IsNull("dtmApproved"))
                {
                    rcmd.Parameters.Add("@dtmApproved", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmApproved", SqlDbType.DateTime).Value = vdrInvoice.dtmApproved;
                }

                if (vdrInvoice.IsNull("dtmSent"))
                {
                    rcmd.Parameters.Add("@dtmSent", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSent", SqlDbType.DateTime).Value = vdrInvoice.dtmSent;
                }

                if (vdrInvoice.IsNull("dtmPaid"))
                {
                    rcmd.Parameters.Add("@dtmPaid", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPaid", SqlDbType.DateTime).Value = vdrInvoice.dtmPaid;
                }

                if (vdrInvoice.IsNull("dtmCancelled"))
                {
                    rcmd.Parameters.Add("@dtmCancelled", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCancelled", SqlDbType.DateTime).Value = vdrInvoice.dtmCancelled;
                }

                if (vdrInvoice.IsNull("lngFKUserPaid"))
                {
                    rcmd.Parameters.Add("@lngFKUserPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUserPaid", SqlDbType.Int).Value = vdrInvoice.lngFKUserPaid;
                }
                // The creation date is added for updates too. An update command that uses
                // @dtmDateCreated writes back the row's value, or the default date if the row's
                // value is null.
                if (vdrInvoice.IsNull("dtmDateCreated"))
                {
                    rcmd.Parameters.Add("@dtmDateCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateCreated", SqlDbType.DateTime).Value = vdrInvoice.dtmDateCreated;
                }


            }
            catch (SqlException ex)
            {
                // A SqlException raised while building parameters is rethrown, so the caller
                // receives the exception rather than a return value.
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // Any other failure, such as a column name missing from the row's table or a null
                // command reference, is also rethrown to the caller.
                blnResult = false;
                throw ex;
            }

            // This line is reached only when every parameter was added without an exception, so
            // the value returned here is true.
            return blnResult;
        }
    }
}
