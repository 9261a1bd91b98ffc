/*
 * Business-layer operations for employee absence rows, centred on the employer pension
 * contribution recorded before statutory leave. ReturnAbsenceValues reads absence or holiday
 * dates. SaveERPensionContribution and CopyERPensionContributionToEmployeeAbsence snapshot an
 * employee's pension fund settings into an absence row. The IsPensionChangeRequired methods later
 * compare that snapshot with the current auto-enrolment pension to see whether it has moved. The
 * remaining members wrap clsDALEmployeeAbsence: reads and deletes are passed straight through,
 * while inserts and updates first go through clsEmployeeAbsenceValidate. Every method rethrows
 * what it catches, so a failure reaches the caller as an exception and never as a false return.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using BRASAVEL;
using GalneRen.Generic.Constants;
using GalneRen.Generic;
using Enums = GalneRen.Payroll.Enums;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so each method's state lives in locals and ref parameters. Instance methods
    /// that need other instance methods of this class create a fresh clsEmployeeAbsence rather than
    /// sharing one.
    /// </summary>
    public class clsEmployeeAbsence
    {
        //***********************************************
        //Attempt to return Employee Absence
        //***********************************************
        public bool ReturnAbsenceValues(Enums.AbsenceType venmAbsenceType, int intPKAbsence, ref DateTime rdtmSelectionStart, ref DateTime rdtmSelectionEnd)
        {
            // Fills the two ref dates from the absence or holiday row whose key is intPKAbsence
            // and returns true only when that row was read. For any type not routed to a lookup,
            // it returns false and leaves both dates as the caller passed them.
            bool blnPass = false;

            //declarations
            dstEmployeeAbsence.tblEmployeeAbsenceDataTable dtEmployeeAbsence = new dstEmployeeAbsence.tblEmployeeAbsenceDataTable();
            // A new instance is used to reach the instance method GetEmployeeAbsenceRow. The local
            // shadows the class name inside this method.
            clsEmployeeAbsence clsEmployeeAbsence = new clsEmployeeAbsence();
            dstEmployeeHoliday.tblEmployeeHolidayDataTable dtEmployeeHoliday = new dstEmployeeHoliday.tblEmployeeHolidayDataTable();
            clsEmployeeHoliday clsEmployeeHoliday = new clsEmployeeHoliday();

            try
            {
                //select appropriate row:to be honest one off holiday should be scrapped and merged with Employee Absence
                //proceed with only half day and day of as all dates can be obtained from inputpay table
                switch (venmAbsenceType)
                {
                    // Authorised and unauthorised holiday share one branch and read
                    // dtmAbsenceStartDate and dtmAbsenceEndDate from the absence table. The first
                    // row is used once the DAL reports success.
                    case Enums.AbsenceType.AuthorisedHoliday:
                    case Enums.AbsenceType.UnauthorisedHoliday:                    
                    if (clsEmployeeAbsence.GetEmployeeAbsenceRow(intPKAbsence, ref dtEmployeeAbsence))
                        {
                            //set
                            rdtmSelectionStart = dtEmployeeAbsence[0].dtmAbsenceStartDate;
                            rdtmSelectionEnd = dtEmployeeAbsence[0].dtmAbsenceEndDate;
                            blnPass = true;
                        }
                        break;
                    // Hours, credits and days holidays are looked up by the same key in the
                    // holiday table instead, using its dtmStartDate and dtmEndDate columns.
                    case Enums.AbsenceType.HolidayHours:
                    case Enums.AbsenceType.HolidayCredits:
                    case Enums.AbsenceType.HolidayDays:
                        if (clsEmployeeHoliday.GetEmployeeHolidayRow(intPKAbsence, ref dtEmployeeHoliday))
                        {
                            //set
                            rdtmSelectionStart = dtEmployeeHoliday[0].dtmStartDate;
                            rdtmSelectionEnd = dtEmployeeHoliday[0].dtmEndDate;
                            blnPass = true;
                        }
                        break;
                    // Sick pay, maternity pay and None do nothing, so blnPass stays false. Enum
                    // values with no case, such as adoption or paternity pay, also end here with
                    // false.
                    case Enums.AbsenceType.SickPay:
                        break;
                    case Enums.AbsenceType.MaternityPay:
                        break;
                    case Enums.AbsenceType.None:
                        break;
                }
            }
            catch (Exception ex)
            {
                // The flag is reset, but the rethrow means the caller receives the exception, not
                // a false result.
                blnPass = false;
                throw ex;
            }
            // True only when one of the two lookup branches read a row.
            return (blnPass);
        }

        /// <summary>
        /// Writes the employer pension figures from drEmployeePensionFund into the absence row
        /// matching the fund's employee, lngenmAbsenceType and dtmStartDate. A matching row is
        /// updated; otherwise a new one is inserted and rintPKRowJustInserted receives its key.
        /// Validation messages from either path are returned through rlsBLLMessage.
        /// </summary>
        public bool SaveERPensionContribution( dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund, Enums.AbsenceType lngenmAbsenceType, DateTime dtmStartDate, DateTime dtmEndDate, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnPass = true;
            clsEmployeeAbsence clsEmployeeAbsence = new clsEmployeeAbsence();
            dstEmployeeAbsence.tblEmployeeAbsenceDataTable dtEmployeeAbsence = new dstEmployeeAbsence.tblEmployeeAbsenceDataTable();
            dstEmployeeAbsence.tblEmployeeAbsenceRow drEmployeeAbsence;

            // The lookup's return value is ignored; the row count of the filled table alone
            // decides between reusing and creating a row.
            try
            {
                //select an employee absence row - create if there is not one
                clsEmployeeAbsence.GetEmployeeAbsenceByAbsenceTypeAndStartDateAndEmployee(drEmployeePensionFund.lngFKEmployee, lngenmAbsenceType, dtmStartDate, ref dtEmployeeAbsence);

                //make sure dt has a row
                if (dtEmployeeAbsence.Rows.Count == 0)
                {
                    // NewRow creates a row with the table's schema but does not add it to the
                    // table. It only carries values to InsertRow.
                    drEmployeeAbsence = (dstEmployeeAbsence.tblEmployeeAbsenceRow)dtEmployeeAbsence.NewRow();
                }
                else
                {
                    // When several absences share the same employee, type and start date, only the
                    // first one returned is overwritten.
                    drEmployeeAbsence = dtEmployeeAbsence[0];
                }
                //now copy
                CopyERPensionContributionToEmployeeAbsence(drEmployeePensionFund, lngenmAbsenceType, dtmStartDate, dtmEndDate, ref drEmployeeAbsence);

                //save
                if (drEmployeeAbsence.lngPKEmployeeAbsence > 0)
                {
                    // A positive key means the row came from the database, so it is updated in
                    // place. This mirrors the rule in SaveRow.
                    blnPass = UpdateRow(drEmployeeAbsence, ref rlsBLLMessage);
                }
                else
                {
                    // The key of a freshly created row is expected not to be positive, which sends
                    // it here. The new key comes back through rintPKRowJustInserted.
                    blnPass = InsertRow(drEmployeeAbsence, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLex)
            {
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        //we only want the absence row to continue for a further period if it makes sense - statutory,unpaid and holidays. 
        //therefore we get the end date from previous period for this employee and the enddate of the selected absence.
        //if there is no end date previous to the start date of the selected absence but within the current period the return end date
        //will be the next pay date. The assumption is that there are no missing pay periods
        public bool UpdateEmployeeCurrentAbsenceWithThisPeriodEndDate(int lngPKCompany, int lngPKEmployee, int lngLastPayWM, Enums.AbsenceType lngenmAbsenceType, DateTime dtmCurrentPeriodEndDate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Moves the end date of one absence of the given type forward to
            // dtmCurrentPeriodEndDate. It does this when the absence lies in the pay period
            // identified by lngLastPayWM. It returns true when nothing matches, and otherwise
            // returns the result of UpdateRow.
            bool blnPass = true;
            dstEmployeeAbsence.tblEmployeeAbsenceDataTable dtAbsence = new dstEmployeeAbsence.tblEmployeeAbsenceDataTable();
            clsEmployeeAbsence clsAbsence = new clsEmployeeAbsence();
            clsEmployee clsEmployee = new clsEmployee();
            // Both dates start at the shared default column value and are overwritten by the
            // period lookup. The variable named dtmPreviousPeriodEndDate actually receives the end
            // of the lngLastPayWM period.
            DateTime dtmCurrentPeriodStart = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmPreviousPeriodEndDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            try
            {
                //select the start and end dates for current period- we need the start date so that we can select any
                //absences that have end dates in this period  
                clsEmployee.GetStartAndEndPeriodByPeriodAndEmployee(lngPKCompany,lngPKEmployee, lngLastPayWM, ref dtmCurrentPeriodStart, ref dtmPreviousPeriodEndDate);

                // Selects absences of this employee and type that fall in the lngLastPayWM period
                // window. The DAL's return value is not checked; the row count below decides.
                clsAbsence.GetEmployeeAbsenceByDateRangeandEmployeeAndAbsenceType(lngPKEmployee, lngenmAbsenceType, dtmCurrentPeriodStart, dtmPreviousPeriodEndDate, ref dtAbsence);

                // With no matching absence, nothing is written and blnPass keeps its initial true.
                if (dtAbsence.Rows.Count > 0)
                {
                    //we are updating absences that have ended within the previous period but might continue into this
                    dtAbsence[0].dtmAbsenceEndDate = dtmCurrentPeriodEndDate;
                    // Only the first matching row is extended. For example, an absence ending 30
                    // April in the last period, with a current period ending 31 May, is saved with
                    // end date 31 May.
                    blnPass = UpdateRow(dtAbsence[0], ref rlsBLLMessage);
                }
            }

            catch (SqlException SQLex)
            {
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }


        /// <summary>
        /// Copies the employee key, absence type and both dates onto the row. It then stores the
        /// employer contribution as either the percentage or the fixed amount, depending on the
        /// fund's blnEmployerPercentage flag. The row is changed in memory only; saving is left to
        /// the caller.
        /// </summary>
        public void CopyERPensionContributionToEmployeeAbsence( dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund,  Enums.AbsenceType lngenmAbsenceType,  DateTime dtmStartDate,  DateTime dtmEndDate, ref dstEmployeeAbsence.tblEmployeeAbsenceRow drEmployeeAbsence)
        {
            try
            {
                drEmployeeAbsence.lngFKEmployee = drEmployeePensionFund.lngFKEmployee;
                drEmployeeAbsence.lngenmAbsenceType = (int)lngenmAbsenceType;
                drEmployeeAbsence.dtmAbsenceStartDate = dtmStartDate;
                drEmployeeAbsence.dtmAbsenceEndDate = dtmEndDate;
                // The mode flag is stored next to the value so that later readers know whether
                // dblERPensionContributionBeforeStatutoryLeave is a percentage or an amount.
                drEmployeeAbsence.blnERPensionPercentageBeforeStatutoryLeave = drEmployeePensionFund.blnEmployerPercentage;

                // Percentage mode stores dblErPercent (for example 3 for 3%). Fixed mode stores
                // dblMPER. The other fund value is not recorded.
                if (drEmployeePensionFund.blnEmployerPercentage)
                {
                    drEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeave = drEmployeePensionFund.dblErPercent;
                }
                else
                {
                    drEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeave = drEmployeePensionFund.dblMPER;
                }
            }
            catch (SqlException SQLex)
            {
                throw SQLex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return;
        }

        /// <summary>
        /// Formats the stored pre-leave employer contribution for display, reading the mode flag to
        /// choose between a percentage and a pound amount.
        /// </summary>
        public static string GetPensionContributionTextFromEmployeeAbsence( dstEmployeeAbsence.tblEmployeeAbsenceRow drEmployeeAbsence)
        {
            string strPension = "";

            try
            {
                if (drEmployeeAbsence.blnERPensionPercentageBeforeStatutoryLeave)
                {
                    // Percentage mode uses the default ToString of the double, so 3 gives "3%" and
                    // 2.5 gives "2.5%" under the current culture.
                    strPension = drEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeave.ToString() + "%";
                }
                else
                {
                    // Fixed mode always shows two decimals with at least one integer digit, so
                    // 25.5 gives "£25.50" and 0 gives "£0.00".
                    strPension = "£" + drEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeave.ToString("################0.00");
                }
            }
            catch (SqlException SQLex)
            {
                throw SQLex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return strPension;
        }

        /// <summary>
        /// Finds the dates of the pay period intLastPayWM, works out which statutory pay type
        /// appears in the employee's previous pay, and then asks whether the stored pre-leave
        /// employer pension differs from the current pension for an absence of that type in the
        /// period. The detected type is passed back through lngenmAbsenceType. When no type is
        /// found it stays as supplied and the result is false.
        /// </summary>
        public static bool IsPensionChangeRequiredForAbsenceEnding(int lngPKCompany, int lngPKEmployee, int intLastPayWM, ref Enums.AbsenceType lngenmAbsenceType)
        {
            clsEmployeeAbsence clsEmployeeAbsence = new clsEmployeeAbsence();
            clsEmployee clsEmployee = new clsEmployee();
            bool blnChangeRequired = false;
            DateTime dtmCurrentPeriodStartDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmCurrentPeriodEndDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            try
            {
                
                //select the start and end dates for current period- we need the start date so that we can select any
                //absences that have end dates in this period  
                clsEmployee.GetStartAndEndPeriodByPeriodAndEmployee(lngPKCompany,lngPKEmployee, intLastPayWM, ref dtmCurrentPeriodStartDate, ref dtmCurrentPeriodEndDate);

                //now get the absence type that has ended in the first period
                if (GetAbsenceTypeInFirstPeriodAfterStatutoryEnds(lngPKEmployee, ref lngenmAbsenceType))
                {
                    // Compares only when a statutory type was found. A true result means the
                    // current pension no longer equals the snapshot taken before the leave.
                    if (clsEmployeeAbsence.DoesERPensionRequireChangeFromEmployeeAbsence(lngPKEmployee, lngenmAbsenceType, dtmCurrentPeriodStartDate, dtmCurrentPeriodEndDate))
                    {
                        blnChangeRequired =true;
                    }
                }
            }
            catch (SqlException SQLex)
            {

                throw SQLex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnChangeRequired;
        }

        /// <summary>
        /// Does the same check for the first period of a new tax year. It takes the absence type
        /// from the employee's last-year pay row instead of from previous pay records. The absence
        /// type and the previous-year period dates are all passed back through ref parameters. The
        /// dates are filled whenever the type is not None, even if no change turns out to be
        /// required.
        /// </summary>
        public static bool IsPensionChangeRequiredForAbsenceEndingInFirstPeriod(int lngPKCompany, int lngPKEmployee, ref Enums.AbsenceType lngenmAbsenceType,ref DateTime dtmPreviousPeriodStartDate, ref DateTime dtmPreviousPeriodEndDate)
        {
            clsEmployeeAbsence clsEmployeeAbsence = new clsEmployeeAbsence();
            clsEmployee clsEmployee = new clsEmployee();
            bool blnChangeRequired = false;
            clsLastYearPay clsLastYearPay = new clsLastYearPay();
            dstLastYearPay.tblLastYearPayRow drLast;
            dstLastYearPay.tblLastYearPayDataTable dtLast = new dstLastYearPay.tblLastYearPayDataTable();
            clsPay clsPay = new clsPay();

            try
            {
                // A detached row is created so that GetLatestRowByFKEmployee has a typed row to
                // fill by ref. Its values are only read after that call returns true.
                drLast = (dstLastYearPay.tblLastYearPayRow)dtLast.NewRow();
                //get the last year pay row for the employee:only one in table for each employee
                if (clsLastYearPay.GetLatestRowByFKEmployee(lngPKEmployee, ref drLast))
                {
                    //get the absence type in the final period of the last year
                    lngenmAbsenceType = (Enums.AbsenceType)drLast.lngenmStatutoryAbsenceInFinalPeriod;

                    // None means no statutory absence ran in the final period, so the period dates
                    // are not fetched and false is returned. The dates stay as the caller passed
                    // them.
                    if(lngenmAbsenceType != Enums.AbsenceType.None)
                    {
                        //get the start and end dates of the last period
                        clsPay.GetStartAndEndForPeriodInPreviousTaxYear(lngPKCompany, 1, drLast.lngFKLUPayFrequency, ref dtmPreviousPeriodStartDate, ref dtmPreviousPeriodEndDate);

                        //now see if a change is required:if it is return true
                        if (clsEmployeeAbsence.DoesERPensionRequireChangeFromEmployeeAbsence(lngPKEmployee, lngenmAbsenceType, dtmPreviousPeriodStartDate, dtmPreviousPeriodEndDate))
                        {
                            // Set only when an absence row exists in that period, a current
                            // auto-enrolment pension exists, and the two employer contributions
                            // differ.
                            blnChangeRequired = true;
                        }
                    }                    
                }
            }
            catch (SqlException SQLex)
            {

                throw SQLex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnChangeRequired;
        }


        /// <summary>
        /// Checks the employee's previous pay for statutory maternity, adoption, shared parental
        /// and paternity pay records, in that order. It returns true if any check matched.
        /// </summary>
        public static bool GetAbsenceTypeInFirstPeriodAfterStatutoryEnds(int lngPKEmployee, ref Enums.AbsenceType lngenmAbsenceType)
        {
            clsPaySPP clsPaySPP = new clsPaySPP();
            clsPaySMP cslPaySMP = new clsPaySMP();
            clsPaySAP clsPaySAP = new clsPaySAP();
            clsPaySharedPL clsPaySHPL = new clsPaySharedPL();
            bool blnFound = false;

            try
            {
                //see if SMP has expired
                if (cslPaySMP.DoesPreviousPayHavePaySMPRecord(lngPKEmployee))
                {
                    // Each later match overwrites the earlier one, so the last matching check
                    // decides the type. For example, records for both SMP and SPP give
                    // PaternityPay.
                    lngenmAbsenceType = Enums.AbsenceType.MaternityPay;
                    blnFound = true;
                }

                //see if SAP has expired
                if (clsPaySAP.DoesPreviousPayHavePaySAPRecord(lngPKEmployee))
                {
                    lngenmAbsenceType = Enums.AbsenceType.AdoptionPay;
                    blnFound = true;
                }

                //see if SHPP has expired
                if (clsPaySHPL.DoesPreviousPayHavePaySharedPLRecord(lngPKEmployee))
                {
                    lngenmAbsenceType = Enums.AbsenceType.AdoptionPay;
                    blnFound = true;
                }

                //see if SPP has expired
                if (clsPaySPP.DoesPreviousPayHavePaySPPRecord(lngPKEmployee))
                {
                    lngenmAbsenceType = Enums.AbsenceType.PaternityPay;
                    blnFound = true;
                }
            }
            catch (SqlException SQLex)
            {

                throw SQLex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            // When nothing matched, lngenmAbsenceType is left exactly as the caller supplied it
            // and false is returned.
            return blnFound;
        }



        /// <summary>
        /// Passes the employee, type and date window to the DAL, which fills rdtEmployeeAbsence by
        /// ref. The return value is whatever the DAL reports; callers here either ignore it or use
        /// it as a gate before reading row 0.
        /// </summary>
        public bool GetEmployeeAbsenceByDateRangeandEmployeeAndAbsenceType( int vintFKEmployee, Enums.AbsenceType lngenmAbsenceType, DateTime vdtmStartDate, DateTime vdtmEndDate, ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            //call dal to select data
            try
            {
                //select
                blnPass = clsDALEmployeeAbsence.SelectEmployeeAbsenceByDateRangeandEmployeeAndAbsenceType(vintFKEmployee, lngenmAbsenceType, vdtmStartDate, vdtmEndDate, ref rdtEmployeeAbsence);
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }

        /// <summary>
        /// Answers whether any absence of this type overlaps the window for the employee. It uses a
        /// private table, so the caller gets only the boolean.
        /// </summary>
        public bool IsEmployeeAbsenceInDateRangeByEmployeeAndAbsenceType( int vintFKEmployee, Enums.AbsenceType lngenmAbsenceType, DateTime vdtmStartDate, DateTime vdtmEndDate)
        {
            bool blnPass = false;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();
            dstEmployeeAbsence.tblEmployeeAbsenceDataTable dtEmployeeAbsence = new dstEmployeeAbsence.tblEmployeeAbsenceDataTable();

            //call dal to select data
            try
            {
                //select
                clsDALEmployeeAbsence.SelectEmployeeAbsenceByDateRangeandEmployeeAndAbsenceType(vintFKEmployee, lngenmAbsenceType, vdtmStartDate, vdtmEndDate, ref dtEmployeeAbsence);

                // The DAL's return value is ignored here. True means at least one row was loaded,
                // false means an empty table.
                if (dtEmployeeAbsence.Count > 0)
                {
                    blnPass = true;
                }

            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }



        /// <summary>
        /// Returns true when the absence found in the window records an employer pension that
        /// differs from the employee's current auto-enrolment pension. It returns false when the
        /// absence lookup or the pension lookup reports failure.
        /// </summary>
        public bool DoesERPensionRequireChangeFromEmployeeAbsence( int vintFKEmployee, Enums.AbsenceType lngenmAbsenceType, DateTime vdtmStartDate, DateTime vdtmEndDate)
        {
            bool blnChangeRequiired = false;

            //declarations
            dstEmployeeAbsence.tblEmployeeAbsenceDataTable dtEmployeeAbsence = new dstEmployeeAbsence.tblEmployeeAbsenceDataTable();
            clsEmployeePensionFund clsEmployeePensionFund = new clsEmployeePensionFund(); 
            dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable dtEmployeePension = new 
                dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable();

            //call clsDAl for method
            try
            {
                //get the absence row if there is one, if no absence then no change is required as we do not want to update a
                //period with no statutory pay
                if (GetEmployeeAbsenceByDateRangeandEmployeeAndAbsenceType(vintFKEmployee, lngenmAbsenceType, vdtmStartDate, vdtmEndDate, ref dtEmployeeAbsence))
                {
                    //if there is a row, then get the current employee pension: if no pension nothing to update so no change required
                    if (clsEmployeePensionFund.GetEmployeeAEPension(vintFKEmployee, ref dtEmployeePension))
                    { 
                        // Only the first absence row and the first pension row are compared, even
                        // if either lookup returned more.
                        if (!IsERPensionSameInEmployeeAbsenceAndPension(dtEmployeeAbsence[0], dtEmployeePension[0]))
                        {
                            //if the same, then nothing to do, but if not then change is required
                            blnChangeRequiired = true;
                        }                        
                    }
                    
                }

            }
            catch (SqlException SQLex)
            {
                //set flag
                blnChangeRequiired = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnChangeRequiired = false;
                throw ex;
            }
            return (blnChangeRequiired);
        }

        /// <summary>
        /// Treats the two contributions as the same only when both the mode flag and the value in
        /// that mode match exactly. A mismatched mode gives false whatever the figures are.
        /// </summary>
        public bool IsERPensionSameInEmployeeAbsenceAndPension( dstEmployeeAbsence.tblEmployeeAbsenceRow drEmployeeAbsence, dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeRow drEmployeePension)
        {
            bool blnSame = false;

            try
            {
                // For example, if the absence stored a percentage but the pension is now a fixed
                // amount, this test fails and blnSame stays false.
                if (drEmployeeAbsence.blnERPensionPercentageBeforeStatutoryLeave == drEmployeePension.blnEmployerPercentage)
                {
                    if (drEmployeeAbsence.blnERPensionPercentageBeforeStatutoryLeave)
                    {
                        // Percentage mode compares with dblErPercent using exact double equality.
                        // Stored 5 against current 5 is the same; 5 against 5.5 is a change.
                        if (drEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeave == drEmployeePension.dblErPercent)
                        {
                            blnSame = true;
                        }

                    }
                    else
                    {
                        // Fixed mode compares the stored value with dblMPER, again by exact
                        // equality, so any difference in the amount counts as a change.
                        if (drEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeave == drEmployeePension.dblMPER)
                        {
                            blnSame = true;
                        }
                    }
                }
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnSame = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnSame = false;
                throw ex;
            }
            return (blnSame);
        }
        /// <summary>
        /// Fills rdtEmployeeAbsence with absences matching employee, type and exact start date.
        /// SaveERPensionContribution uses it to find the row to overwrite.
        /// </summary>
        public bool GetEmployeeAbsenceByAbsenceTypeAndStartDateAndEmployee(int vintFKEmployee, Enums.AbsenceType lngenmAbsenceType, DateTime vdtmStartDate, ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            //call dal to select data
            try
            {
                //select
                blnPass = clsDALEmployeeAbsence.SelectEmployeeAbsenceByAbsenceTypeAndStartDateAndEmployee(vintFKEmployee, lngenmAbsenceType, vdtmStartDate, ref rdtEmployeeAbsence);
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }

        /// <summary>
        /// Loads, by employee and a single date, the absence rows that carry employer pension data,
        /// as selected by the DAL. The table is returned by ref.
        /// </summary>
        public bool GetEmployeeAbsenceERPensionByEmployeeAndDate(int vintFKEmployee, DateTime vdtmDate, ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            //call dal to select data
            try
            {
                //select
                blnPass = clsDALEmployeeAbsence.SelectEmployeeAbsenceERPensionByEmployeeAndDate(vintFKEmployee, vdtmDate, ref rdtEmployeeAbsence);
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }

        /// <summary>
        /// Deletes from the database each row in the table by its lngPKEmployeeAbsence. Every DAL
        /// result is discarded, so the method returns true unless an exception is raised.
        /// </summary>
        public bool DeleteEmployeeAbsenceRowsfromDataTable(dstEmployeeAbsence.tblEmployeeAbsenceDataTable dtEmployeeAbsence)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            try
            {
                foreach (dstEmployeeAbsence.tblEmployeeAbsenceRow rowEmployeeAbsence in dtEmployeeAbsence)
                {
                    // One delete call per row, in table order. The DataTable itself is not changed
                    // by this loop.
                    clsDALEmployeeAbsence.DeleteRow(rowEmployeeAbsence.lngPKEmployeeAbsence);                    
                }
 
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }

        /// <summary>
        /// Resets every data column except the key to an empty or zero value. This gives the row
        /// known contents before it is filled in. It returns true unless setting a column throws.
        /// </summary>
        public bool SetRowDefaults(ref dstEmployeeAbsence.tblEmployeeAbsenceRow rdrEmployeeAbsence)
        {
            bool blnPass = true;

            try
            {
                //set defaults
                rdrEmployeeAbsence.lngFKEmployee = 0;
                rdrEmployeeAbsence.lngenmAbsenceType = 0;
                // The dates default to the DORVAVO default column value, not to the GalneRen
                // constant used by the period lookups above.
                rdrEmployeeAbsence.dtmAbsenceStartDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeeAbsence.dtmAbsenceEndDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeeAbsence.lngAbsenceHoursTaken = 0;
                rdrEmployeeAbsence.lngAbsenceDaysTaken = 0;
                rdrEmployeeAbsence.strAbsenceDescription = "";
                rdrEmployeeAbsence.blnPartnerClaimingSHPP = false;
                rdrEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeave = 0;
                rdrEmployeeAbsence.blnERPensionPercentageBeforeStatutoryLeave = false;

            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        /// <summary>
        /// Loads the absence row with key vintPK into the table by ref. ReturnAbsenceValues reads
        /// index 0 of this table after a true result.
        /// </summary>
        public bool GetEmployeeAbsenceRow(int vintPK, ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            //call dal to select data
            try
            {
                //select
                blnPass = clsDALEmployeeAbsence.SelectRow(vintPK, ref rdtEmployeeAbsence);
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        /// <summary>
        /// Loads every absence row the DAL's SelectRows returns into the supplied table.
        /// </summary>
        public bool GetEmployeeAbsenceRows(ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            //call dal to select data
            try
            {
                //select
                blnPass = clsDALEmployeeAbsence.SelectRows(ref rdtEmployeeAbsence);
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        /// <summary>
        /// Deletes the single absence with key vintPK and returns the DAL's result.
        /// </summary>
        public bool DeleteEmployeeAbsenceRow(int vintPK)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            //call dal to delete data
            try
            {
                //delete
                blnPass = clsDALEmployeeAbsence.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        /// <summary>
        /// Calls the DAL's DeleteRows with no filter argument, so which rows it removes is decided
        /// entirely inside that call.
        /// </summary>
        public bool DeleteEmployeeAbsenceRows()
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            //call dal to delete data
            try
            {
                //delete
                blnPass = clsDALEmployeeAbsence.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        /// <summary>
        /// Validates the row first and inserts only if validation passes. The new key comes back in
        /// rintPKRowJustInserted, and validation messages are returned through rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();
            clsEmployeeAbsenceValidate clsEmployeeAbsenceValidate = new clsEmployeeAbsenceValidate();

            //call dal to insert data
            try
            {
                //check record is valid
                if (clsEmployeeAbsenceValidate.ValidateEmployeeAbsence(vdrEmployeeAbsence, ref rlsBLLMessage))
                {
                    //insert
                    blnPass = clsDALEmployeeAbsence.InsertRow(vdrEmployeeAbsence, ref rintPKRowJustInserted);
                }
                else
                {
                    // A row that fails validation never reaches the DAL. The caller learns why
                    // from the message list.
                    blnPass = false;
                }
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }

        /// <summary>
        /// Same validation and insert, but the DAL receives the caller's connection and transaction
        /// by ref. Commit and rollback are not done here, so they stay with the caller.
        /// </summary>
        public bool InsertRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();
            clsEmployeeAbsenceValidate clsEmployeeAbsenceValidate = new clsEmployeeAbsenceValidate();

            //call dal to insert data
            try
            {
                //check record is valid
                if (clsEmployeeAbsenceValidate.ValidateEmployeeAbsence(vdrEmployeeAbsence, ref rlsBLLMessage))
                {
                    //insert
                    blnPass = clsDALEmployeeAbsence.InsertRow(vdrEmployeeAbsence, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnPass = false;
                }
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        /// <summary>
        /// Validates and then updates the row through the DAL using its own connection. A
        /// validation failure returns false without touching the database.
        /// </summary>
        public bool UpdateRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();
            clsEmployeeAbsenceValidate clsEmployeeAbsenceValidate = new clsEmployeeAbsenceValidate();

            //call dal to update data
            try
            {
                //check record is valid
                if (clsEmployeeAbsenceValidate.ValidateEmployeeAbsence(vdrEmployeeAbsence, ref rlsBLLMessage))
                {
                    //update
                    blnPass = clsDALEmployeeAbsence.UpdateRow(vdrEmployeeAbsence);
                }
                else
                {
                    blnPass = false;
                }
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }

        /// <summary>
        /// Transactional form of UpdateRow. The connection and transaction are passed on to the
        /// DAL, and completing the transaction is left to the caller.
        /// </summary>
        public bool UpdateRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();
            clsEmployeeAbsenceValidate clsEmployeeAbsenceValidate = new clsEmployeeAbsenceValidate();

            //call dal to update data
            try
            {
                //check record is valid
                if (clsEmployeeAbsenceValidate.ValidateEmployeeAbsence(vdrEmployeeAbsence, ref rlsBLLMessage))
                {
                    //update
                    blnPass = clsDALEmployeeAbsence.UpdateRow(vdrEmployeeAbsence, ref rcnn, ref rtrn);
                }
                else
                {
                    blnPass = false;
                }
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        /// <summary>
        /// Chooses update or insert by key. A positive lngPKEmployeeAbsence updates the existing
        /// record; zero or negative inserts a new one and returns its key.
        /// </summary>
        public bool SaveRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnPass = true;

            //save data
            try
            {
                if (vdrEmployeeAbsence.lngPKEmployeeAbsence > 0)
                {
                    blnPass = UpdateRow(vdrEmployeeAbsence,ref rlsBLLMessage);
                }
                else
                {
                    blnPass = InsertRow(vdrEmployeeAbsence, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }

        /// <summary>
        /// Same choice as SaveRow, routed through the transactional overloads so both paths use the
        /// caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnPass = true;

            //save data
            try
            {
                if (vdrEmployeeAbsence.lngPKEmployeeAbsence > 0)
                {
                    blnPass = UpdateRow(vdrEmployeeAbsence, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnPass = InsertRow(vdrEmployeeAbsence, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        /// <summary>
        /// Loads into the supplied table all absence rows whose employee key is vintFK.
        /// </summary>
        public bool GetRowsByFKEmployee( int vintFK, ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            //call dal to select data
            try
            {
                //select
                blnPass = clsDALEmployeeAbsence.SelectByFKEmployee(vintFK, ref rdtEmployeeAbsence);
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        /// <summary>
        /// Loads absences whose stored type equals venm, which is the integer form of the absence
        /// type enum kept in lngenmAbsenceType.
        /// </summary>
        public bool GetRowsByEnumAbsenceType( int venm, ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            //call dal to select data
            try
            {
                //select
                blnPass = clsDALEmployeeAbsence.SelectByEnumAbsenceType(venm, ref rdtEmployeeAbsence);
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
        /// <summary>
        /// Deletes every absence belonging to employee vintFK in one DAL call and returns its
        /// result.
        /// </summary>
        public bool DeleteRowsByFKEmployee( int vintFK)
        {
            bool blnPass = true;

            //declarations
            clsDALEmployeeAbsence clsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            //call dal to delete data
            try
            {
                //delete
                blnPass = clsDALEmployeeAbsence.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException SQLex)
            {
                //set flag
                blnPass = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //set flag
                blnPass = false;
                throw ex;
            }
            return (blnPass);
        }
    }
}
