/*
 * Transfers one pay addition/deduction row into the parameters of a caller-supplied SQL command
 * ahead of an insert or update. The operation type decides only whether the key parameter is
 * added. The remaining columns all follow one pattern: each is tested for null and sent either as
 * its row value or as a type default (0, 0.0, false or empty string). Parameter names are the
 * column names with an @ prefix, and the SQL text or procedure bound to the command must declare
 * the same names.
 */
#region

using System;
using System.Data.SqlClient;
using DORVAVO;

#endregion

namespace DORVAVO
{
    internal class clsDALPayAdditionDeductionParameter
    {
        /// <summary>
        /// Works on the command passed in, appending to its parameter collection, so calling this
        /// twice on one command leaves every name present twice. Returns true on success; failures
        /// propagate as exceptions.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSucc = true;
            try
            {
                // Only Update binds @lngPK, read from the row's primary key column; an Insert
                // command carries no key parameter.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrPayAdditionDeduction.lngPKPayAdditionDeduction;
                }
                // IsNull is tested by column name before the typed property is read, because the
                // typed getter throws on DBNull. A misspelled column name here throws
                // ArgumentException instead.
                if (vdrPayAdditionDeduction.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", System.Data.SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKPay;
                }
                // A missing foreign key becomes 0 rather than DBNull, so the stored value for no
                // link is 0. Every lng column below follows the same rule.
                if (vdrPayAdditionDeduction.IsNull("lngFKAdditionDeduction"))
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", System.Data.SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKAdditionDeduction;
                }
                // Booleans use SqlDbType.Bit, and a null flag is sent as false, so null and an
                // explicit false look the same once saved.
                if (vdrPayAdditionDeduction.IsNull("blnHours"))
                {
                    rcmd.Parameters.Add("@blnHours", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHours", System.Data.SqlDbType.Bit).Value = vdrPayAdditionDeduction.blnHours;
                }
                // The dbl columns use SqlDbType.Float, SQL Server's 8-byte float, which matches a
                // C# double, so values pass without narrowing.
                if (vdrPayAdditionDeduction.IsNull("dblNumberOfHours"))
                {
                    rcmd.Parameters.Add("@dblNumberOfHours", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNumberOfHours", System.Data.SqlDbType.Float).Value = vdrPayAdditionDeduction.dblNumberOfHours;
                }
                if (vdrPayAdditionDeduction.IsNull("dblRate"))
                {
                    rcmd.Parameters.Add("@dblRate", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblRate", System.Data.SqlDbType.Float).Value = vdrPayAdditionDeduction.dblRate;
                }
                // Each amount is copied as stored, and nothing is computed here. For example, a
                // row with dblNumberOfHours 7.5, dblRate 10 and a null dblAmount sends @dblAmount
                // 0.0, not 75.
                if (vdrPayAdditionDeduction.IsNull("dblAmount"))
                {
                    rcmd.Parameters.Add("@dblAmount", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmount", System.Data.SqlDbType.Float).Value = vdrPayAdditionDeduction.dblAmount;
                }
                // The grossed-up amount is likewise passed through from the row, with null
                // becoming 0.0.
                if (vdrPayAdditionDeduction.IsNull("dblGrossedUpAmount"))
                {
                    rcmd.Parameters.Add("@dblGrossedUpAmount", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblGrossedUpAmount", System.Data.SqlDbType.Float).Value = vdrPayAdditionDeduction.dblGrossedUpAmount;
                }
                // The two brought-forward loan values default to 0.0 independently, so one may be
                // null while the other keeps its row value.
                if (vdrPayAdditionDeduction.IsNull("dblBFLoanAmount"))
                {
                    rcmd.Parameters.Add("@dblBFLoanAmount", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLoanAmount", System.Data.SqlDbType.Float).Value = vdrPayAdditionDeduction.dblBFLoanAmount;
                }
                if (vdrPayAdditionDeduction.IsNull("dblBFLoanDeduction"))
                {
                    rcmd.Parameters.Add("@dblBFLoanDeduction", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLoanDeduction", System.Data.SqlDbType.Float).Value = vdrPayAdditionDeduction.dblBFLoanDeduction;
                }
                // Payment method and bank account are separate nullable keys, and nothing here
                // checks that they agree with each other.
                if (vdrPayAdditionDeduction.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", System.Data.SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKLUPaymentMethod;
                }
                if (vdrPayAdditionDeduction.IsNull("lngFKBankAccount"))
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", System.Data.SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKBankAccount;
                }
                if (vdrPayAdditionDeduction.IsNull("blnInvoice"))
                {
                    rcmd.Parameters.Add("@blnInvoice", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnInvoice", System.Data.SqlDbType.Bit).Value = vdrPayAdditionDeduction.blnInvoice;
                }
                if (vdrPayAdditionDeduction.IsNull("blnCISDedn"))
                {
                    rcmd.Parameters.Add("@blnCISDedn", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCISDedn", System.Data.SqlDbType.Bit).Value = vdrPayAdditionDeduction.blnCISDedn;
                }
                // The customer and billing rate keys do not depend on blnInvoice; they are sent
                // from the row whatever the flag holds.
                if (vdrPayAdditionDeduction.IsNull("lngFKCustomer"))
                {
                    rcmd.Parameters.Add("@lngFKCustomer", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCustomer", System.Data.SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKCustomer;
                }
                if (vdrPayAdditionDeduction.IsNull("lngFKBillingRate"))
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", System.Data.SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKBillingRate;
                }
                // NVarChar parameters are added without a size, so SqlClient infers the length
                // from the value. A null column becomes a zero-length string.
                if (vdrPayAdditionDeduction.IsNull("strPayandBillRef"))
                {
                    rcmd.Parameters.Add("@strPayandBillRef", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPayandBillRef", System.Data.SqlDbType.NVarChar).Value = vdrPayAdditionDeduction.strPayandBillRef;
                }
                if (vdrPayAdditionDeduction.IsNull("blnUmbrellaExp"))
                {
                    rcmd.Parameters.Add("@blnUmbrellaExp", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUmbrellaExp", System.Data.SqlDbType.Bit).Value = vdrPayAdditionDeduction.blnUmbrellaExp;
                }
                // The invoice number travels as a 32-bit Int, so the row value must fit that
                // range; null becomes 0.
                if (vdrPayAdditionDeduction.IsNull("lngInvoiceNumber"))
                {
                    rcmd.Parameters.Add("@lngInvoiceNumber", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngInvoiceNumber", System.Data.SqlDbType.Int).Value = vdrPayAdditionDeduction.lngInvoiceNumber;
                }
                // The variable name is sent as text exactly as held; null becomes an empty string.
                if (vdrPayAdditionDeduction.IsNull("strVarName"))
                {
                    rcmd.Parameters.Add("@strVarName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strVarName", System.Data.SqlDbType.NVarChar).Value = vdrPayAdditionDeduction.strVarName;
                }
                // The general ledger and department keys follow the same null-to-0 rule as the
                // other foreign keys.
                if (vdrPayAdditionDeduction.IsNull("lngFKGeneralLedger"))
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", System.Data.SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKGeneralLedger;
                }
                if (vdrPayAdditionDeduction.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = vdrPayAdditionDeduction.lngFKDepartment;
                }
                if (vdrPayAdditionDeduction.IsNull("blnSalaryExchange"))
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", System.Data.SqlDbType.Bit).Value = vdrPayAdditionDeduction.blnSalaryExchange;
                }
                // The original rate goes as its own parameter, separate from @dblRate, so both
                // rates reach the command.
                if (vdrPayAdditionDeduction.IsNull("dblOriginalRateForVar"))
                {
                    rcmd.Parameters.Add("@dblOriginalRateForVar", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblOriginalRateForVar", System.Data.SqlDbType.Float).Value = vdrPayAdditionDeduction.dblOriginalRateForVar;
                }
            }
            catch (SqlException e)
            {
                // Whatever the failure, the exception leaves the method, and the caller's command
                // keeps only the parameters added before it.
                blnSucc = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSucc = false;
                throw e;
            }
            return blnSucc;
        }
    }
}
