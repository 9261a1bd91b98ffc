/*
 * Fills a caller-supplied SqlCommand with one typed, named parameter per CompanyExtension column,
 * taken from a typed dataset row, for the insert and update routines that call SetParameter. The
 * operation flag decides only whether the primary key goes in first; every other column follows in
 * one fixed sequence. Each column is checked for DBNull before its typed property is read, and a
 * null becomes a neutral value: 0 for integer and float columns, false for bit columns. The method
 * keeps no state between calls and works only on the command and row it is given.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields; its one method only writes to the command it receives, so a single instance
    /// can be reused for any number of rows.
    /// </summary>
    internal class clsDALCompanyExtensionParameter
    {
        //
        // Class: clsDALCompanyExtensionParameter.vb
        // Purpose: class to encapsulate database functionality for the 'CompanyExtension' table
        //
        //--------------------------------------------------------------------------------------------------

        public bool SetParameter(ref SqlCommand rcmd, dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Stays true unless an exception is caught, and in that case the exception is
            // rethrown, so a normal return always carries true.
            bool SetParameterRet = true;
            //
            // Purpose: Creates the 'Command' object for the table 'CompanyExtension'
            // Accepts: Command object, dataset containing the row to be processed
            // Returns: ByRef - Command object for the table 'CompanyExtension'
            // ** CALLED FROM **
            // clsDALCompanyExtension.Insert
            // clsDALCompanyExtension.Update
            // ** CALLS **
            // Nothing
            // Assumptions:     IMPORTANT - The order of parameters is very important because the order in the command object
            // is bound to the order of SQL parameters
            //
            try
            {
                // For Insert, or any value other than Update, no key parameter is added and
                // @lngFKCompany is first; for Update @lngPK comes first and every later parameter
                // sits one place further back.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)  // A primary key parameter is only required for the update operation
                {
                    // The key is read straight from the typed property with no null check, and a
                    // generated typed accessor throws when its value is DBNull, so an Update row
                    // must have lngPKCompanyExtension set; a row with key 5 gives @lngPK = 5.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyExtension.lngPKCompanyExtension;
                }
            
                // IsNull finds the column by name, so this string must match the DataTable column
                // name exactly or the lookup throws. The check comes first because the generated
                // property below would throw on a DBNull value rather than return one.
                if (vdrCompanyExtension.IsNull("lngFKCompany"))
                {
                    // A missing company key is sent as 0, not as DBNull, so the command always
                    // carries an integer here; a new row with no company yet gives @lngFKCompany =
                    // 0.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // A stored value such as 12 is passed through unchanged as @lngFKCompany = 12,
                    // typed as Int.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyExtension.lngFKCompany;
                }

                // Same null-to-zero rule as the company key, applied to lngAutoRepPayFreq.
                if (vdrCompanyExtension.IsNull("lngAutoRepPayFreq"))
                {
                    rcmd.Parameters.Add("@lngAutoRepPayFreq", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAutoRepPayFreq", SqlDbType.Int).Value = vdrCompanyExtension.lngAutoRepPayFreq;
                }

                // Handled like the frequency column just above: DBNull gives 0, and any stored
                // integer is passed through as it is.
                if (vdrCompanyExtension.IsNull("lngAutoRepPayPeriod"))
                {
                    rcmd.Parameters.Add("@lngAutoRepPayPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAutoRepPayPeriod", SqlDbType.Int).Value = vdrCompanyExtension.lngAutoRepPayPeriod;
                }

                // From here the columns are mostly bit flags, and each null becomes false, so the
                // command cannot tell an unset flag from one explicitly set to false.
                if (vdrCompanyExtension.IsNull("blnPayslip"))
                {
                    rcmd.Parameters.Add("@blnPayslip", SqlDbType.Bit).Value = false;
                }
                else
                {
                    // A stored true or false is passed as a boolean; SqlDbType.Bit carries it to
                    // the server as 1 or 0.
                    rcmd.Parameters.Add("@blnPayslip", SqlDbType.Bit).Value = vdrCompanyExtension.blnPayslip;
                }

                if (vdrCompanyExtension.IsNull("blnCalculationAudit"))
                {
                    rcmd.Parameters.Add("@blnCalculationAudit", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCalculationAudit", SqlDbType.Bit).Value = vdrCompanyExtension.blnCalculationAudit;
                }

                // Worked case for an Update with key 5, company 12, blnPayslip DBNull and
                // blnCalculationAudit true: the command so far holds @lngPK = 5, @lngFKCompany =
                // 12, the two auto pay integers, @blnPayslip = false, @blnCalculationAudit = true,
                // and this flag comes next.
                if (vdrCompanyExtension.IsNull("blnEeDetailedAEOs"))
                {
                    rcmd.Parameters.Add("@blnEeDetailedAEOs", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeDetailedAEOs", SqlDbType.Bit).Value = vdrCompanyExtension.blnEeDetailedAEOs;
                }

                if (vdrCompanyExtension.IsNull("blnEeDecBalances"))
                {
                    rcmd.Parameters.Add("@blnEeDecBalances", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeDecBalances", SqlDbType.Bit).Value = vdrCompanyExtension.blnEeDecBalances;
                }

                // The three blnEeP11 flags are added in the order NIC, Tax, Combo; each is read on
                // its own, so any mix of true and false is passed exactly as stored.
                if (vdrCompanyExtension.IsNull("blnEeP11NIC"))
                {
                    rcmd.Parameters.Add("@blnEeP11NIC", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeP11NIC", SqlDbType.Bit).Value = vdrCompanyExtension.blnEeP11NIC;
                }

                if (vdrCompanyExtension.IsNull("blnEeP11Tax"))
                {
                    rcmd.Parameters.Add("@blnEeP11Tax", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeP11Tax", SqlDbType.Bit).Value = vdrCompanyExtension.blnEeP11Tax;
                }

                if (vdrCompanyExtension.IsNull("blnEeP11Combo"))
                {
                    rcmd.Parameters.Add("@blnEeP11Combo", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeP11Combo", SqlDbType.Bit).Value = vdrCompanyExtension.blnEeP11Combo;
                }

                // The two absence flags are independent columns; blnEeAbsenceByType is neither
                // derived from nor limited by blnEeAbsenceByDate.
                if (vdrCompanyExtension.IsNull("blnEeAbsenceByDate"))
                {
                    rcmd.Parameters.Add("@blnEeAbsenceByDate", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeAbsenceByDate", SqlDbType.Bit).Value = vdrCompanyExtension.blnEeAbsenceByDate;
                }

                if (vdrCompanyExtension.IsNull("blnEeAbsenceByType"))
                {
                    rcmd.Parameters.Add("@blnEeAbsenceByType", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeAbsenceByType", SqlDbType.Bit).Value = vdrCompanyExtension.blnEeAbsenceByType;
                }

                // The flags from blnStatutoryYTD through blnStudentLoanYTD follow one after
                // another with the same null-to-false rule.
                if (vdrCompanyExtension.IsNull("blnStatutoryYTD"))
                {
                    rcmd.Parameters.Add("@blnStatutoryYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnStatutoryYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnStatutoryYTD;
                }

                if (vdrCompanyExtension.IsNull("blnTaxYTD"))
                {
                    rcmd.Parameters.Add("@blnTaxYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTaxYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnTaxYTD;
                }

                if (vdrCompanyExtension.IsNull("blnNIYTD"))
                {
                    rcmd.Parameters.Add("@blnNIYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNIYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnNIYTD;
                }

                if (vdrCompanyExtension.IsNull("blnStudentLoanYTD"))
                {
                    rcmd.Parameters.Add("@blnStudentLoanYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnStudentLoanYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnStudentLoanYTD;
                }

                // Several flags come as a base and YTD pair, such as blnIRRemittance and
                // blnIRRemittanceYTD; each member of a pair is checked and sent separately, so one
                // can be true while the other is false.
                if (vdrCompanyExtension.IsNull("blnIRRemittance"))
                {
                    rcmd.Parameters.Add("@blnIRRemittance", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIRRemittance", SqlDbType.Bit).Value = vdrCompanyExtension.blnIRRemittance;
                }

                if (vdrCompanyExtension.IsNull("blnIRRemittanceYTD"))
                {
                    rcmd.Parameters.Add("@blnIRRemittanceYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIRRemittanceYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnIRRemittanceYTD;
                }

                // blnAddDedAnalysis and its YTD partner follow the same paired pattern, base flag
                // first and YTD flag second.
                if (vdrCompanyExtension.IsNull("blnAddDedAnalysis"))
                {
                    rcmd.Parameters.Add("@blnAddDedAnalysis", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAddDedAnalysis", SqlDbType.Bit).Value = vdrCompanyExtension.blnAddDedAnalysis;
                }

                if (vdrCompanyExtension.IsNull("blnAddDedAnalysisYTD"))
                {
                    rcmd.Parameters.Add("@blnAddDedAnalysisYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAddDedAnalysisYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnAddDedAnalysisYTD;
                }

                // The payroll summary pair is added in the same base-then-YTD order as the pairs
                // above it.
                if (vdrCompanyExtension.IsNull("blnPayrollSummary"))
                {
                    rcmd.Parameters.Add("@blnPayrollSummary", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayrollSummary", SqlDbType.Bit).Value = vdrCompanyExtension.blnPayrollSummary;
                }

                if (vdrCompanyExtension.IsNull("blnPayrollSummaryYTD"))
                {
                    rcmd.Parameters.Add("@blnPayrollSummaryYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayrollSummaryYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnPayrollSummaryYTD;
                }

                if (vdrCompanyExtension.IsNull("blnCompDivDepLocTotals"))
                {
                    rcmd.Parameters.Add("@blnCompDivDepLocTotals", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCompDivDepLocTotals", SqlDbType.Bit).Value = vdrCompanyExtension.blnCompDivDepLocTotals;
                }

                if (vdrCompanyExtension.IsNull("blnCompDivDepLocTotalsYTD"))
                {
                    rcmd.Parameters.Add("@blnCompDivDepLocTotalsYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCompDivDepLocTotalsYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnCompDivDepLocTotalsYTD;
                }

                // The pension summary and pension details pairs each keep base-then-YTD order;
                // blnPensionYTDSummary further down is a separate column and is not tied to these.
                if (vdrCompanyExtension.IsNull("blnPensionSummary"))
                {
                    rcmd.Parameters.Add("@blnPensionSummary", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPensionSummary", SqlDbType.Bit).Value = vdrCompanyExtension.blnPensionSummary;
                }

                if (vdrCompanyExtension.IsNull("blnPensionSummaryYTD"))
                {
                    rcmd.Parameters.Add("@blnPensionSummaryYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPensionSummaryYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnPensionSummaryYTD;
                }

                if (vdrCompanyExtension.IsNull("blnPensionDetails"))
                {
                    rcmd.Parameters.Add("@blnPensionDetails", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPensionDetails", SqlDbType.Bit).Value = vdrCompanyExtension.blnPensionDetails;
                }

                if (vdrCompanyExtension.IsNull("blnPensionDetailsYTD"))
                {
                    rcmd.Parameters.Add("@blnPensionDetailsYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPensionDetailsYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnPensionDetailsYTD;
                }

                // blnPaymentSummary has no YTD partner next to it; it is still added at this fixed
                // place in the sequence.
                if (vdrCompanyExtension.IsNull("blnPaymentSummary"))
                {
                    rcmd.Parameters.Add("@blnPaymentSummary", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPaymentSummary", SqlDbType.Bit).Value = vdrCompanyExtension.blnPaymentSummary;
                }

                // blnAbsenceByPayPeriod and blnAbsenceByPayPeriodYTD form another base-then-YTD
                // pair, separate from the employee absence flags earlier.
                if (vdrCompanyExtension.IsNull("blnAbsenceByPayPeriod"))
                {
                    rcmd.Parameters.Add("@blnAbsenceByPayPeriod", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAbsenceByPayPeriod", SqlDbType.Bit).Value = vdrCompanyExtension.blnAbsenceByPayPeriod;
                }

                if (vdrCompanyExtension.IsNull("blnAbsenceByPayPeriodYTD"))
                {
                    rcmd.Parameters.Add("@blnAbsenceByPayPeriodYTD", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAbsenceByPayPeriodYTD", SqlDbType.Bit).Value = vdrCompanyExtension.blnAbsenceByPayPeriodYTD;
                }

                if (vdrCompanyExtension.IsNull("blnCoinAnalysis"))
                {
                    rcmd.Parameters.Add("@blnCoinAnalysis", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCoinAnalysis", SqlDbType.Bit).Value = vdrCompanyExtension.blnCoinAnalysis;
                }

                if (vdrCompanyExtension.IsNull("blnCashReceiptList"))
                {
                    rcmd.Parameters.Add("@blnCashReceiptList", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCashReceiptList", SqlDbType.Bit).Value = vdrCompanyExtension.blnCashReceiptList;
                }

                // blnAverageHours and the two holiday credit flags keep the same pattern;
                // blnDetailedHolidayCredits is its own column and is not derived from
                // blnHolidayCredits.
                if (vdrCompanyExtension.IsNull("blnAverageHours"))
                {
                    rcmd.Parameters.Add("@blnAverageHours", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAverageHours", SqlDbType.Bit).Value = vdrCompanyExtension.blnAverageHours;
                }

                if (vdrCompanyExtension.IsNull("blnHolidayCredits"))
                {
                    rcmd.Parameters.Add("@blnHolidayCredits", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolidayCredits", SqlDbType.Bit).Value = vdrCompanyExtension.blnHolidayCredits;
                }

                if (vdrCompanyExtension.IsNull("blnDetailedHolidayCredits"))
                {
                    rcmd.Parameters.Add("@blnDetailedHolidayCredits", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDetailedHolidayCredits", SqlDbType.Bit).Value = vdrCompanyExtension.blnDetailedHolidayCredits;
                }

                if (vdrCompanyExtension.IsNull("blnBACSAuthorisation"))
                {
                    rcmd.Parameters.Add("@blnBACSAuthorisation", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBACSAuthorisation", SqlDbType.Bit).Value = vdrCompanyExtension.blnBACSAuthorisation;
                }

                // The departmental costing flag and its totals flag are read separately, so totals
                // can be requested without the base flag and the other way round.
                if (vdrCompanyExtension.IsNull("blnDepartmentalCosting"))
                {
                    rcmd.Parameters.Add("@blnDepartmentalCosting", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDepartmentalCosting", SqlDbType.Bit).Value = vdrCompanyExtension.blnDepartmentalCosting;
                }

                if (vdrCompanyExtension.IsNull("blnDepartmentalCostingTotals"))
                {
                    rcmd.Parameters.Add("@blnDepartmentalCostingTotals", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDepartmentalCostingTotals", SqlDbType.Bit).Value = vdrCompanyExtension.blnDepartmentalCostingTotals;
                }

                if (vdrCompanyExtension.IsNull("blnEeCostReport"))
                {
                    rcmd.Parameters.Add("@blnEeCostReport", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeCostReport", SqlDbType.Bit).Value = vdrCompanyExtension.blnEeCostReport;
                }

                // blnPensionYTDSummary is added here, well after the pension pairs, so its
                // position in the collection is fixed by this spot and not by its name.
                if (vdrCompanyExtension.IsNull("blnPensionYTDSummary"))
                {
                    rcmd.Parameters.Add("@blnPensionYTDSummary", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPensionYTDSummary", SqlDbType.Bit).Value = vdrCompanyExtension.blnPensionYTDSummary;
                }

                if (vdrCompanyExtension.IsNull("blnReconcilliationReport"))
                {
                    rcmd.Parameters.Add("@blnReconcilliationReport", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnReconcilliationReport", SqlDbType.Bit).Value = vdrCompanyExtension.blnReconcilliationReport;
                }

                if (vdrCompanyExtension.IsNull("blnPayslipSummary"))
                {
                    rcmd.Parameters.Add("@blnPayslipSummary", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayslipSummary", SqlDbType.Bit).Value = vdrCompanyExtension.blnPayslipSummary;
                }

                if (vdrCompanyExtension.IsNull("blnEeAddressList"))
                {
                    rcmd.Parameters.Add("@blnEeAddressList", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeAddressList", SqlDbType.Bit).Value = vdrCompanyExtension.blnEeAddressList;
                }

                // The only Float parameter: dblContractorUTR is read as a double, and a null
                // becomes 0d, which matches SqlDbType.Float, a double-precision type.
                if (vdrCompanyExtension.IsNull("dblContractorUTR"))
                {
                    rcmd.Parameters.Add("@dblContractorUTR", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblContractorUTR", SqlDbType.Float).Value = vdrCompanyExtension.dblContractorUTR;
                }

                // Back to integer columns: lngNextCISDue and lngCostings map null to 0 just like
                // the leading integer columns.
                if (vdrCompanyExtension.IsNull("lngNextCISDue"))
                {
                    rcmd.Parameters.Add("@lngNextCISDue", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNextCISDue", SqlDbType.Int).Value = vdrCompanyExtension.lngNextCISDue;
                }
            
                if (vdrCompanyExtension.IsNull("lngCostings"))
                {
                    rcmd.Parameters.Add("@lngCostings", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCostings", SqlDbType.Int).Value = vdrCompanyExtension.lngCostings;
                }
                
                // The flags from blnShowRetainedHolidayPay to blnAutopayList are added after
                // lngCostings, so they sit at the end of the parameter collection.
                if (vdrCompanyExtension.IsNull("blnShowRetainedHolidayPay"))
                {
                    rcmd.Parameters.Add("@blnShowRetainedHolidayPay", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowRetainedHolidayPay", SqlDbType.Bit).Value = vdrCompanyExtension.blnShowRetainedHolidayPay;
                }

                if (vdrCompanyExtension.IsNull("blnBACSListDates"))
                {
                    rcmd.Parameters.Add("@blnBACSListDates", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBACSListDates", SqlDbType.Bit).Value = vdrCompanyExtension.blnBACSListDates;
                }
            
                // blnEmployeeList and blnEmployeeDetailList are separate columns, each checked and
                // sent on its own.
                if (vdrCompanyExtension.IsNull("blnEmployeeList"))
                {
                    rcmd.Parameters.Add("@blnEmployeeList", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeeList", SqlDbType.Bit).Value = vdrCompanyExtension.blnEmployeeList;
                }
            
                if (vdrCompanyExtension.IsNull("blnChequeList"))
                {
                    rcmd.Parameters.Add("@blnChequeList", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnChequeList", SqlDbType.Bit).Value = vdrCompanyExtension.blnChequeList;
                }
            
                if (vdrCompanyExtension.IsNull("blnBACSList"))
                {
                    rcmd.Parameters.Add("@blnBACSList", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBACSList", SqlDbType.Bit).Value = vdrCompanyExtension.blnBACSList;
                }
            
                if (vdrCompanyExtension.IsNull("blnEmployeeDetailList"))
                {
                    rcmd.Parameters.Add("@blnEmployeeDetailList", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeeDetailList", SqlDbType.Bit).Value = vdrCompanyExtension.blnEmployeeDetailList;
                }
            
                if (vdrCompanyExtension.IsNull("blnAEOSummary"))
                {
                    rcmd.Parameters.Add("@blnAEOSummary", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAEOSummary", SqlDbType.Bit).Value = vdrCompanyExtension.blnAEOSummary;
                }

                // Last parameter added; for an Update the collection then holds the key plus every
                // column above, and for an Insert the same list without the key.
                if (vdrCompanyExtension.IsNull("blnAutopayList"))
                {
                    rcmd.Parameters.Add("@blnAutopayList", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAutopayList", SqlDbType.Bit).Value = vdrCompanyExtension.blnAutopayList;
                }
                //!*** Add new columns for new fields above this line ***

            }
            // Exception handling done in the parent calling routine
            catch (SqlException ex)
            {
                SetParameterRet = false;
                // SqlException is caught separately but handled the same as any other exception:
                // it is passed up to the caller, and the command may already hold every parameter
                // added before the failure.
                throw ex;
            }
            catch (Exception exc)
            {
                SetParameterRet = false;
                // Any other failure, such as a column name that the row's table lacks, is passed
                // up the same way, leaving the earlier parameters on the command.
                throw exc;
            }

            // Reached only when every parameter was added without an exception, so the value
            // returned here is true.
            return SetParameterRet;
        }


    }
}
