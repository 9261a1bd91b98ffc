 /*
  * Fills a stored procedure command's parameters from one employee pension fund row for an insert
  * or update. For Update it adds @lngPK from the row's key before the other values; for any other
  * operation the key is left out. Each remaining column is added under its own @name with a
  * matching SqlDbType. A null column is replaced by a fixed default: 0 for ints, an empty string
  * for text, false for bits, 0.00 for floats and clsDefaultColumnValues.dtm_DEFAULT_VALUE for the
  * end date. The command is changed in place, and failures are rethrown.
  */
 using System;
using System.Data.SqlClient; // NEEDED FOR @CONN - ETC
using System.Data; // NEEDED FOR SQLDBTYPE
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    class clsDALEmployeePensionFundParameter
    {
        //-----------------------------------------------------------
        public Boolean SetParameter(ref SqlCommand rcmd, dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Use a fresh command for each call, because every call adds all of these names again
            // to the command's collection.
            Boolean bln_Success = true;
            try
            {
                // Only for Update
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read with no null check, so in Update mode the row must hold a
                    // key, or the typed property throws.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngPKEmployeePensionFund;
                }

                // Every column follows this pattern: IsNull by column name comes first because the
                // typed property throws on a null value, and IsNull itself throws if the table has
                // no column with that name.
                if (vdrEmployeePensionFund.IsNull("lngFKEmployee") == true)
                {
                    // Example: a row with no employee key sends @lngFKEmployee = 0, so the
                    // procedure cannot tell a null key from a key of 0.
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngFKEmployee;
                }

                // The other foreign keys use the same 0 default.
                if (vdrEmployeePensionFund.IsNull("lngFKPensionFund") == true)
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngFKPensionFund;
                }

                if (vdrEmployeePensionFund.IsNull("lngFKLUPensionSchemeType") == true)
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngFKLUPensionSchemeType;
                }

                if (vdrEmployeePensionFund.IsNull("strEmployeeSchemeRef") == true)
                {
                    // Null text is sent as an empty string; no Size is set, so SqlClient takes the
                    // size from the value.
                    rcmd.Parameters.Add("@strEmployeeSchemeRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeSchemeRef", SqlDbType.NVarChar).Value
                    = vdrEmployeePensionFund.strEmployeeSchemeRef;
                }

                if (vdrEmployeePensionFund.IsNull("dblMPEE") == true)
                {
                    // SqlDbType.Float is the server's 8-byte floating type, and a null column
                    // becomes the double 0.00.
                    rcmd.Parameters.Add("@dblMPEE", SqlDbType.Float).Value = 0.00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPEE", SqlDbType.Float).Value
                    = vdrEmployeePensionFund.dblMPEE;
                }

                if (vdrEmployeePensionFund.IsNull("dblMPER") == true)
                {
                    // Same float rule as @dblMPEE.
                    rcmd.Parameters.Add("@dblMPER", SqlDbType.Float).Value = 0.00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPER", SqlDbType.Float).Value
                    = vdrEmployeePensionFund.dblMPER;
                }

                if (vdrEmployeePensionFund.IsNull("blnMainPension") == true)
                {
                    // Null bits are sent as false, so an unset flag is stored as off.
                    rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value
                    = vdrEmployeePensionFund.blnMainPension;
                }

                if (vdrEmployeePensionFund.IsNull("blnEmployeePercentage") == true)
                {
                    rcmd.Parameters.Add("@blnEmployeePercentage", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeePercentage", SqlDbType.Bit).Value
                    = vdrEmployeePensionFund.blnEmployeePercentage;
                }

                if (vdrEmployeePensionFund.IsNull("blnEmployerPercentage") == true)
                {
                    rcmd.Parameters.Add("@blnEmployerPercentage", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployerPercentage", SqlDbType.Bit).Value
                    = vdrEmployeePensionFund.blnEmployerPercentage;
                }

                if (vdrEmployeePensionFund.IsNull("dblEePercent") == true)
                {
                    // Example: a null dblEePercent sends 0.00, the same value as an explicit zero
                    // percent.
                    rcmd.Parameters.Add("@dblEePercent", SqlDbType.Float).Value = 0.00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEePercent", SqlDbType.Float).Value
                    = vdrEmployeePensionFund.dblEePercent;
                }

                if (vdrEmployeePensionFund.IsNull("dblErPercent") == true)
                {
                    rcmd.Parameters.Add("@dblErPercent", SqlDbType.Float).Value = 0.00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblErPercent", SqlDbType.Float).Value
                    = vdrEmployeePensionFund.dblErPercent;
                }

                if (vdrEmployeePensionFund.IsNull("blnLimits") == true)
                {
                    rcmd.Parameters.Add("@blnLimits", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnLimits", SqlDbType.Bit).Value
                    = vdrEmployeePensionFund.blnLimits;
                }

                if (vdrEmployeePensionFund.IsNull("blnEmployerPaysEeNIRebate") == true)
                {
                    rcmd.Parameters.Add("@blnEmployerPaysEeNIRebate", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployerPaysEeNIRebate", SqlDbType.Bit).Value
                    = vdrEmployeePensionFund.blnEmployerPaysEeNIRebate;
                }

                if (vdrEmployeePensionFund.IsNull("lngPenNo") == true)
                {
                    rcmd.Parameters.Add("@lngPenNo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPenNo", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngPenNo;
                }

                if (vdrEmployeePensionFund.IsNull("blnOptedOut") == true)
                {
                    rcmd.Parameters.Add("@blnOptedOut", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnOptedOut", SqlDbType.Bit).Value
                    = vdrEmployeePensionFund.blnOptedOut;
                }

                if (vdrEmployeePensionFund.IsNull("blnAEPension") == true)
                {
                    rcmd.Parameters.Add("@blnAEPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAEPension", SqlDbType.Bit).Value
                    = vdrEmployeePensionFund.blnAEPension;
                }

                if (vdrEmployeePensionFund.IsNull("dtmPensionEndDate") == true)
                {
                    // A null end date is sent as the shared default DateTime constant, not as a
                    // database null, so the stored value is that constant.
                    rcmd.Parameters.Add("@dtmPensionEndDate", SqlDbType.DateTime).Value
                    = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPensionEndDate", SqlDbType.DateTime).Value
                    = vdrEmployeePensionFund.dtmPensionEndDate;
                }

                if (vdrEmployeePensionFund.IsNull("blnEeAVCPercentage") == true)
                {
                    rcmd.Parameters.Add("@blnEeAVCPercentage", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeAVCPercentage", SqlDbType.Bit).Value
                    = vdrEmployeePensionFund.blnEeAVCPercentage;
                }

                if (vdrEmployeePensionFund.IsNull("dblEmpAVCValue") == true)
                {
                    // The AVC amounts follow the same float rule and default to 0.00.
                    rcmd.Parameters.Add("@dblEmpAVCValue", SqlDbType.Float).Value = 0.00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEmpAVCValue", SqlDbType.Float).Value
                    = vdrEmployeePensionFund.dblEmpAVCValue;
                }

                if (vdrEmployeePensionFund.IsNull("dblEEPerAVCValue") == true)
                {
                    rcmd.Parameters.Add("@dblEEPerAVCValue", SqlDbType.Float).Value = 0.00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEEPerAVCValue", SqlDbType.Float).Value
                    = vdrEmployeePensionFund.dblEEPerAVCValue;
                }

                if (vdrEmployeePensionFund.IsNull("blnDBTransitionalPeriod") == true)
                {
                    rcmd.Parameters.Add("@blnDBTransitionalPeriod", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDBTransitionalPeriod", SqlDbType.Bit).Value
                    = vdrEmployeePensionFund.blnDBTransitionalPeriod;
                }

                if (vdrEmployeePensionFund.IsNull("blnSalaryExchange") == true)
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value
                    = vdrEmployeePensionFund.blnSalaryExchange;
                }

                if (vdrEmployeePensionFund.IsNull("dblErNICReinvestment") == true)
                {
                    rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = 0.00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value
                    = vdrEmployeePensionFund.dblErNICReinvestment;
                }

                if (vdrEmployeePensionFund.IsNull("lngOptIn") == true)
                {
                    rcmd.Parameters.Add("@lngOptIn", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngOptIn", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngOptIn;
                }
                // The remaining int columns, including the foreign keys and the enm state values,
                // all fall back to 0 when null.
                if (vdrEmployeePensionFund.IsNull("lngFKAEGroup") == true)
                {
                    rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngFKAEGroup;
                }
                if (vdrEmployeePensionFund.IsNull("lngFKPaymentSource") == true)
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngFKPaymentSource;
                }
                if (vdrEmployeePensionFund.IsNull("lngenmPostponementState") == true)
                {
                    rcmd.Parameters.Add("@lngenmPostponementState", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPostponementState", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngenmPostponementState;
                }
                if (vdrEmployeePensionFund.IsNull("lngWPKEmployeePensionFund") == true)
                {
                    rcmd.Parameters.Add("@lngWPKEmployeePensionFund", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKEmployeePensionFund", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngWPKEmployeePensionFund;
                }
                if (vdrEmployeePensionFund.IsNull("lngenmPortalRowStatus") == true)
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngenmPortalRowStatus;
                }

                // This is the last parameter added; stored procedure parameters bind by name, so
                // the order of adds does not need to match the procedure's declaration order.
                if (vdrEmployeePensionFund.IsNull("lngenmAERateUpliftState") == true)
                {
                    rcmd.Parameters.Add("@lngenmAERateUpliftState", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmAERateUpliftState", SqlDbType.Int).Value
                    = vdrEmployeePensionFund.lngenmAERateUpliftState;
                }
            }
            catch (SqlException exc_SQL)
            {
                // After an exception the command keeps the parameters added so far, so the caller
                // receives a partly filled command along with the rethrown error.
                bln_Success = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                bln_Success = false;
                throw exc;
            }
            // Every normal completion returns true.
            return bln_Success;
        }
        //-----------------------------------------------------------

    }
}
