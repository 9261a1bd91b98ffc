/*
 * Copies the columns of one typed employee row into named parameters on a command the caller
 * supplies, so that command can then be run against the database elsewhere. Each column is first
 * checked for null through the row; a null becomes zero of the parameter's type, and any stored
 * value is passed through unchanged. The key parameter is added only for updates, and every other
 * parameter is added on each call that completes. Parameters are only ever appended, never
 * cleared, so a command should receive this call once, before it runs.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{
    /// <summary>
    /// Has no fields or state, and the method works only on the arguments it is given, so one
    /// instance can serve any number of rows and commands.
    /// </summary>
    class clsDALEmployeeBFParameter
    {
        /// <summary>
        /// The rcmd argument is passed by ref but never reassigned, so the caller's own command
        /// object is the one that gains the parameters. The row supplies every value, and the
        /// operation value decides only whether the key is included.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts as true and is changed only inside the catch blocks, which rethrow at once,
            // so the caller never receives false; a failure always arrives as an exception.
            bool functionReturnValue=true;
        
            try
            {
                // Only the Update operation adds @lngPK. For any other operation value the command
                // has no parameter of that name, so SQL text that refers to @lngPK would find no
                // value for it unless it is paired with Update.
                if(venmSQLOperation==clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add( "@lngPK", System.Data.SqlDbType.Int).@Value = vdrEmployeeBF.lngPKEmployeeBF; //int -2147483648 \U2013 2147483647 
                }
                // The null check goes through the column name as a string, so each name here must
                // match the table's column exactly; DataRow.IsNull throws ArgumentException for a
                // name the table lacks, and the catch below rethrows that exception to the caller.
                if(vdrEmployeeBF.IsNull("lngFKEmployee")==true)
                {
                    // A missing employee link is sent as 0 instead of DBNull, so the database
                    // receives an ordinary integer and cannot tell a null column from a stored
                    // value of 0.
                    rcmd.Parameters.Add( "@lngFKEmployee", System.Data.SqlDbType.Int).@Value = 0; //int -2147483648 \U2013 2147483647 
                }
                else
                {
                    // Reached only when the column holds a value, so the typed property is read
                    // only after the null case has been dealt with.
                    rcmd.Parameters.Add( "@lngFKEmployee", System.Data.SqlDbType.Int).@Value = vdrEmployeeBF.lngFKEmployee; //int -2147483648 \U2013 2147483647 
                }
                // Follows the same rule as the foreign key: a null becomes integer 0 and any
                // stored value is copied as SqlDbType.Int.
                if(vdrEmployeeBF.IsNull("lngTaxWM")==true)
                {
                    rcmd.Parameters.Add( "@lngTaxWM", System.Data.SqlDbType.Int).@Value = 0; //int -2147483648 \U2013 2147483647 
                }
                else
                {
                    rcmd.Parameters.Add( "@lngTaxWM", System.Data.SqlDbType.Int).@Value = vdrEmployeeBF.lngTaxWM; //int -2147483648 \U2013 2147483647 
                }
                // From here on every column is a double sent as SqlDbType.Float, SQL Server's
                // 8-byte floating type, so values pass without narrowing; the null replacement for
                // these is the double literal 0d.
                if(vdrEmployeeBF.IsNull("dblGP")==true)
                {
                    // Example: a row whose dblGP is DBNull gives @dblGP = 0, while a row holding
                    // 1250.75 gives @dblGP = 1250.75.
                    rcmd.Parameters.Add( "@dblGP", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblGP", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblGP; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblTax")==true)
                {
                    rcmd.Parameters.Add( "@dblTax", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblTax", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblTax; //float -1.79E+308 \U2013 1.79E+308 
                }
                // Each column is checked on its own, so a row with dblTax set but dblNetPay null
                // sends the tax value and a net pay of 0 in the same command.
                if(vdrEmployeeBF.IsNull("dblNetPay")==true)
                {
                    rcmd.Parameters.Add( "@dblNetPay", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblNetPay", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblNetPay; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblRound")==true)
                {
                    rcmd.Parameters.Add( "@dblRound", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblRound", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblRound; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblSSP")==true)
                {
                    rcmd.Parameters.Add( "@dblSSP", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblSSP", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblSSP; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblSMP")==true)
                {
                    rcmd.Parameters.Add( "@dblSMP", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblSMP", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblSMP; //float -1.79E+308 \U2013 1.79E+308 
                }
                // The amount column and its Reclaim column are separate and independent; a null
                // reclaim next to a set amount sends the amount together with 0 for the reclaim.
                if(vdrEmployeeBF.IsNull("dblSMPReclaim")==true)
                {
                    rcmd.Parameters.Add( "@dblSMPReclaim", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblSMPReclaim", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblSMPReclaim; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblSAP")==true)
                {
                    rcmd.Parameters.Add( "@dblSAP", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblSAP", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblSAP; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblSAPReclaim")==true)
                {
                    rcmd.Parameters.Add( "@dblSAPReclaim", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblSAPReclaim", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblSAPReclaim; //float -1.79E+308 \U2013 1.79E+308 
                }
                // Every parameter name is the column name with @ in front. Adding a column
                // therefore means one more block of this shape, with the column name, parameter
                // name and SqlDbType kept in step with the SQL that uses them.
                if(vdrEmployeeBF.IsNull("dblSPP")==true)
                {
                    rcmd.Parameters.Add( "@dblSPP", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblSPP", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblSPP; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblSPPReclaim")==true)
                {
                    rcmd.Parameters.Add( "@dblSPPReclaim", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblSPPReclaim", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblSPPReclaim; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblSLoan")==true)
                {
                    rcmd.Parameters.Add( "@dblSLoan", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblSLoan", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblSLoan; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblWFTC")==true)
                {
                    rcmd.Parameters.Add( "@dblWFTC", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblWFTC", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblWFTC; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblNICars")==true)
                {
                    rcmd.Parameters.Add( "@dblNICars", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblNICars", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblNICars; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblNIHoliday")==true)
                {
                    rcmd.Parameters.Add( "@dblNIHoliday", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblNIHoliday", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblNIHoliday; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblTaxGrs")==true)
                {
                    rcmd.Parameters.Add( "@dblTaxGrs", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblTaxGrs", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblTaxGrs; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblHolidayCredits")==true)
                {
                    rcmd.Parameters.Add( "@dblHolidayCredits", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblHolidayCredits", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblHolidayCredits; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblHolidayAccrued")==true)
                {
                    rcmd.Parameters.Add( "@dblHolidayAccrued", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblHolidayAccrued", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblHolidayAccrued; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblFreePay")==true)
                {
                    rcmd.Parameters.Add( "@dblFreePay", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblFreePay", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblFreePay; //float -1.79E+308 \U2013 1.79E+308 
                }
                // Values are copied exactly as stored. Nothing here checks that these amounts add
                // up, fall in any range, or are non-negative, so a negative double is passed
                // exactly as it is.
                if(vdrEmployeeBF.IsNull("dblLELToSecTEarnings")==true)
                {
                    rcmd.Parameters.Add( "@dblLELToSecTEarnings", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblLELToSecTEarnings", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblLELToSecTEarnings; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblSecTToPriTEarnings")==true)
                {
                    rcmd.Parameters.Add( "@dblSecTToPriTEarnings", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblSecTToPriTEarnings", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblSecTToPriTEarnings; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblPriTToUAPEarnings")==true)
                {
                    rcmd.Parameters.Add( "@dblPriTToUAPEarnings", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblPriTToUAPEarnings", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblPriTToUAPEarnings; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblOSPP")==true)
                {
                    rcmd.Parameters.Add( "@dblOSPP", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblOSPP", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblOSPP; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblASPP")==true)
                {
                    rcmd.Parameters.Add( "@dblASPP", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblASPP", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblASPP; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblOSPPReclaim")==true)
                {
                    rcmd.Parameters.Add( "@dblOSPPReclaim", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblOSPPReclaim", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblOSPPReclaim; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblASPPReclaim")==true)
                {
                    rcmd.Parameters.Add( "@dblASPPReclaim", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblASPPReclaim", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblASPPReclaim; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblShPP")==true)
                {
                    rcmd.Parameters.Add( "@dblShPP", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblShPP", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblShPP; //float -1.79E+308 \U2013 1.79E+308 
                }
                if(vdrEmployeeBF.IsNull("dblShPPReclaim")==true)
                {
                    rcmd.Parameters.Add( "@dblShPPReclaim", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblShPPReclaim", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblShPPReclaim; //float -1.79E+308 \U2013 1.79E+308 
                }
                // The last block. Once it runs, the command has gained 31 parameters for any
                // operation other than Update, or 32 for Update, on top of any it already held.
                if(vdrEmployeeBF.IsNull("dblTaxableBenefit")==true)
                {
                    rcmd.Parameters.Add( "@dblTaxableBenefit", System.Data.SqlDbType.Float).@Value = 0d; //float -1.79E+308 \U2013 1.79E+308 
                }
                else
                {
                    rcmd.Parameters.Add( "@dblTaxableBenefit", System.Data.SqlDbType.Float).@Value = vdrEmployeeBF.dblTaxableBenefit; //float -1.79E+308 \U2013 1.79E+308 
                }
            }
            catch (SqlException err)
            {
                // Both catch blocks do the same thing, marking the result false and rethrowing the
                // same exception object, so the caller sees the original exception type, whether
                // it came from SqlClient or from the row.
                functionReturnValue=false;
                throw err;
            }
            catch (Exception err)
            {
                // When a failure happens partway through, the parameters added before it stay on
                // rcmd, because nothing removes them; a command that saw an exception here holds
                // only part of the set.
                functionReturnValue=false;
                throw err;
            }
            // Reached only when every block above has completed, so the value returned here is
            // always true.
            return functionReturnValue;
        }
    }
}
