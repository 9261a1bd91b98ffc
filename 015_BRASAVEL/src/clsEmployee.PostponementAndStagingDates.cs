/*
 * Works out auto-enrolment postponement start and end dates for an employee, and also wraps a few
 * employee lookups and salary sums. The two GetDerived...PostponementEndDate methods follow the
 * same path. They find a tax week or month number from a payslip date and ask clsPay for the end
 * of that pay period, in the way the company row selects. They move that end into the tax year of
 * the duty start or join date with GetFirstOtherTaxYearDateAfterDutyStart or
 * GetPostponementEndDateInPreviousTaxYearByPayFrequency, then add the company's postponement
 * length. Weekly, two-weekly and four-weekly frequencies step in days of 7, 14 and 28; every other
 * frequency is treated as monthly. Only the first row of a company table is read, so callers must
 * pass a table holding at least one row, and each try block rethrows what it catches.
 */
using System;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll.Enums;
using GalneRen.Pensions.Enums;
using GalneRen.Payroll;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;

namespace BRASAVEL
{
    public partial class clsEmployee
    {
        /// <summary>
        /// Sets the start of a postponement period according to its type. For any type not tested
        /// below, the ref date is left as passed in and true is returned. The return value can only
        /// become false in the staging branch, through GetStagingDate.
        /// </summary>
        public bool GetPostponementStartDate(dstEmployee.tblEmployeeRow vdrEmployee,
            AutoEnrolmentPostponementType venmPostponementType,
            ref DateTime rdtmStartOfPostponementPeriod)
        {
            bool blnRV = true;
            clsAutoEnrolHistory classAutoErolHistory = new clsAutoEnrolHistory();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory;
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            clsCompany classCompany = new clsCompany();
            clsLUPayFrequency classLUPayFrequency = new clsLUPayFrequency();
            PayFrequency enmPayFrequency = PayFrequency.PayFrequencyWeekly;
            bool Valid = false;
            try
            {
                // Staging postponement starts on the company's duty start date, read by
                // GetStagingDate.
                if (venmPostponementType == AutoEnrolmentPostponementType.StagingPostponement)
                {
                    blnRV = GetStagingDate(vdrEmployee.lngFKCompany, ref rdtmStartOfPostponementPeriod);
                }
                else if (venmPostponementType == AutoEnrolmentPostponementType.StarterPostponement)
                {
                    // Starter postponement starts on the employee's join date, with no lookup.
                    rdtmStartOfPostponementPeriod = vdrEmployee.dtmJoinDate;
                }
                else if (venmPostponementType == AutoEnrolmentPostponementType.EligibleJobholderPostponement)
                {
                    
                    // A new detached typed row is handed to the history lookup by ref, so the call
                    // has a row of the right type to fill in.
                    drAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();
                    // The most recent UncheckedRA history entry for this employee, if there is
                    // one, takes priority over any derived date.
                    if (classAutoErolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(vdrEmployee.lngPKEmployee, ref drAutoEnrolHistory, GalneRen.AutoEnrolment.Enums.Activities.UncheckedRA))
                    {
                        rdtmStartOfPostponementPeriod = drAutoEnrolHistory.dtmTypeDate;
                    }
                    else
                    {
                        // The derived start counts only when all three steps succeed: reading the
                        // company row, mapping the pay frequency key to its enum, and deriving the
                        // start from the employee's EJ postponement date. A failure at any step
                        // leaves Valid false.
                        if (classCompany.GetCompanyRow(vdrEmployee.lngFKCompany, ref dtCompany))
                        {
                           
                                if (classLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vdrEmployee.lngFKLUPayFrequency))
                                {
                                    if (GetPostponementStartDateFromPostponementEndDate(enmPayFrequency, AutoEnrolmentPostponementType.EligibleJobholderPostponement, dtCompany, vdrEmployee.dtmEJPostponementDate, ref rdtmStartOfPostponementPeriod))
                                    {
                                        Valid = true;
                                    }
                                }
                            }

                        // When no history row exists and the derivation failed, the start falls
                        // back to the current tax year start held in clsConstTaxYear.
                        if (!Valid)
                        {
                            rdtmStartOfPostponementPeriod = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart;
                        }
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException e1)
            {
                blnRV = false;
                throw e1;
            }
            catch (System.Exception e2)
            {
                blnRV = false;
                throw e2;
            }

            return blnRV;
        }

        /// <summary>
        /// Reads the company row and returns its dtmDutyStart as the staging date. Row 0 is read
        /// even when GetCompanyRow reports false. If the table comes back empty, the indexer throws
        /// and the exception propagates.
        /// </summary>
        private bool GetStagingDate(int vintPKCompany, ref DateTime rdtmStagingDate)
        {
            bool blnRV = true;
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();
            clsCompany classCompany = new clsCompany();
            try
            {
                // The returned flag is the company lookup's result, and it reaches the caller
                // unchanged.
                blnRV = classCompany.GetCompanyRow(vintPKCompany, ref dtCompany);
                drCompany = dtCompany[0];
                rdtmStagingDate = drCompany.dtmDutyStart;
            }
            catch (System.Data.SqlClient.SqlException e1)
            {
                blnRV = false;
                throw e1;
            }
            catch (System.Exception e2)
            {
                blnRV = false;
                throw e2;
            }
            return blnRV;
        }

        /// <summary>
        /// Static lookup that fills the name and staff number of one employee. If SelectRow returns
        /// false, both ref strings are left as passed in, yet true is still returned, so callers
        /// cannot tell "not found" from success by the flag.
        /// </summary>
        public static bool GetEmployeeNameandStaffNumber(int vintPKEmployee, ref string strEmployeeName, ref string strStaffNo)
        {
            bool blnRV = true;
            clsDALEmployee classDALEmployee = new clsDALEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            try
            {
                if (classDALEmployee.SelectRow(vintPKEmployee, ref dtEmployee))
                {
                    // Name is forenames and surname joined by an underscore, e.g. "Ann" and "Lee"
                    // give "Ann_Lee".
                    strEmployeeName = dtEmployee[0].strForenames +"_"+ dtEmployee[0].strSurname;
                    strStaffNo = dtEmployee[0].strStaffNo;
                }

            }
            catch (System.Data.SqlClient.SqlException e1)
            {
                blnRV = false;
                throw e1;
            }
            catch (System.Exception e2)
            {
                blnRV = false;
                throw e2;
            }
            return blnRV;
        }

        /// <summary>
        /// Passes the company key and NI number straight to the DAL, which fills the caller's
        /// table. The result is the DAL's flag.
        /// </summary>
        public bool GetRowsByNINumber(int vlngPKCompany, string vstrNINumber, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRV = true;
            clsDALEmployee classDALEmployee = new clsDALEmployee();
            dstEmployee.tblEmployeeDataTable dtSearch = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee;
            try
            {
                blnRV = classDALEmployee.SelectByNINumber(vlngPKCompany, vstrNINumber, ref rdtEmployee);
            }
            catch (Exception err)
            {
                throw err;
            }

            return blnRV;
        }

        /// <summary>
        /// The parameter shares the method's name and carries the pay key passed to SelectByPKPay.
        /// Rows are written into the caller's table.
        /// </summary>
        public bool GetRowsByPKPay(int GetRowsByPKPay, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRV = true;
            clsDALEmployee classDALEmployee = new clsDALEmployee();
            try
            {
                blnRV = classDALEmployee.SelectByPKPay(GetRowsByPKPay, ref rdtEmployee);
            }
            catch (System.Exception err)
            {
                throw err;
            }

            return blnRV;
        }

        /// <summary>
        /// Delegates to SelectByFKCompanyFilterNotDeceasedAndNotLeft with the company key and
        /// returns that call's flag.
        /// </summary>
        public bool GetRowsByFKCompanyFilterActiveEmployees(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRV = true;
            clsDALEmployee classDALEmployee = new clsDALEmployee();
            try
            {
                blnRV = classDALEmployee.SelectByFKCompanyFilterNotDeceasedAndNotLeft(vintFK, ref rdtEmployee);
            }
            catch (System.Data.SqlClient.SqlException e1)
            {
                blnRV = false;
                throw e1;
            }
            catch (Exception err)
            {
                blnRV = false;
                throw err;
            }
            return blnRV;
        }

        /// <summary>
        /// Annualises pay from an employee row. Salaried staff use dblSalary and others use
        /// dblPayRate times dblStdHours. When IsEmployeePaidInXWeekIncrements is true the amount is
        /// multiplied by 52. For example, rate 12.5 and 40 hours give 500, then 26,000 for a
        /// week-increment frequency, but stay 500 otherwise.
        /// </summary>
        public double GetDerivedAnnualSalary(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            double RetVal = 0;
            if (this.IsEmployeeSalaried(vdrEmployee))
            {
                if (this.IsEmployeePaidInXWeekIncrements(vdrEmployee))
                {
                    // Salary here is taken as a per-week figure: 450 becomes 23,400.
                    RetVal = vdrEmployee.dblSalary * 52;
                }
                else
                {
                    // For frequencies that are not week increments, dblSalary is used as it
                    // stands, with no scaling.
                    RetVal = vdrEmployee.dblSalary;
                }
            }
            else
            {
                if (this.IsEmployeePaidInXWeekIncrements(vdrEmployee))
                {
                    RetVal = vdrEmployee.dblPayRate * vdrEmployee.dblStdHours * 52;
                }
                else
                {
                    // Without the 52 multiplier the result is one rate-times-hours amount, not
                    // scaled to a year.
                    RetVal = vdrEmployee.dblPayRate * vdrEmployee.dblStdHours;
                }
            }
            return RetVal;
        }

        /// <summary>
        /// Same rules as the row overload, taking raw values and the pay frequency lookup key
        /// instead of an employee row. It relies on the IsEmployeePaidInXWeekIncrements overload
        /// that takes a key, so the two overloads stay in step only while both helper overloads
        /// agree.
        /// </summary>
        public double GetDerivedAnnualSalary(bool vblnSalaried, double vdblSalary, double vdblPayRate, double vdblStdHours, int vintLUPayFrequency)
        {
            double RetVal = 0;
            if (vblnSalaried)
            {
                if (this.IsEmployeePaidInXWeekIncrements(vintLUPayFrequency))
                {
                    RetVal = vdblSalary * 52;
                }
                else
                {
                    RetVal = vdblSalary;
                }
            }
            else
            {
                if (this.IsEmployeePaidInXWeekIncrements(vintLUPayFrequency))
                {
                    RetVal = vdblPayRate * vdblStdHours * 52;
                }
                else
                {
                    RetVal = vdblPayRate * vdblStdHours;
                }
            }
            return RetVal;
        }

        public DateTime GetPostponementEndDate(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            // A postponement date counts as set only when it is later than 1 January 1900. The
            // worker postponement date wins over the EJ postponement date when both are set.
            if (vdrEmployee.dtmWorkerPostponeDate > Convert.ToDateTime("01/01/1900"))
            {
                return vdrEmployee.dtmWorkerPostponeDate;
            }
            else if (vdrEmployee.dtmEJPostponementDate > Convert.ToDateTime("01/01/1900"))
            {
                return vdrEmployee.dtmEJPostponementDate;
            }
            else
            {
                // When neither date is set, 1 January 1800 is returned. This is earlier than both
                // thresholds above, so callers can compare against it.
                return Convert.ToDateTime("01/01/1800");
            } 
         }

        /// <summary>
        /// Moves the seed by whole increments towards the period start. Integer division truncates
        /// toward zero, so the result lands on or before the start when the seed is earlier. For
        /// example, with seed 6 April, start 30 April and increment 7: the 24-day gap gives 3 steps
        /// and 27 April. The final check compares against the company's dtmDutyStart, not the
        /// period start. If the result is still earlier than the duty start, one more increment is
        /// added, giving 4 May when the duty start is 30 April.
        /// </summary>
        private DateTime DeriveFutureWeeklyPostponementEndDate(DateTime vdtmSeed, 
            DateTime vdtmPostponementPeriodStart, 
            dstCompany.tblCompanyDataTable vdtCompany,
            int vintIncrement)
        {
            DateTime RetVal = new DateTime();
            int intRemDays = 0;
            try
            {
                // A negative gap (seed after start) also truncates toward zero. A 10-day gap
                // backwards with increment 7 moves the seed back one step, to 7 days earlier.
                intRemDays = ((vdtmPostponementPeriodStart - vdtmSeed).Days) / vintIncrement;
                RetVal = vdtmSeed.AddDays(intRemDays * vintIncrement);
                if (RetVal < vdtCompany[0].dtmDutyStart)
                {
                    RetVal = RetVal.AddDays(vintIncrement);
                }
            }
            catch (Exception err)
            {
                throw err;
            }
            return RetVal;
        }

        /// <summary>
        /// Rolls a seed date forward to the first pay step on or after the period start. Weekly
        /// frequencies use DeriveFutureWeeklyPostponementEndDate with 14, 28 or 7 days. Any other
        /// frequency steps by calendar months.
        /// </summary>
        private DateTime GetFirstFutureTaxYearDateAfterDutyStart(dstCompany.tblCompanyDataTable vdtCompany,
                DateTime vdtmSeed, PayFrequency venmPayFrequency, DateTime vdtmPostponementPeriodStart)
        {
            DateTime RetVal = new DateTime();
            int intRemMonths = 0;
            clsDate classDate = new clsDate();
            try
            {
                switch (venmPayFrequency)
                {
                    case PayFrequency.PayFrequency2Weekly:
                        RetVal = this.DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 14);
                        break;
                    case PayFrequency.PayFrequency4Weekly:
                        RetVal = this.DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 28);
                        break;
                    case PayFrequency.PayFrequencyWeekly:
                        RetVal = this.DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 7);
                        break;
                    default:
                        // Whole-month gap from the year and month fields only, ignoring days. A
                        // seed of 25 April and a start of 28 July give 3.
                        intRemMonths = (vdtmPostponementPeriodStart.Year - vdtmSeed.Year) * 12 + (vdtmPostponementPeriodStart.Month - vdtmSeed.Month);
                        RetVal = vdtmSeed.AddMonths(intRemMonths);
                        // AddMonths keeps the seed's day where the month allows, so 25 July is
                        // before 28 July and one more month gives 25 August. A month-end seed is
                        // not moved back onto month ends here.
                        // GetFirstOtherTaxYearDateAfterDutyStart does pin it.
                        if (RetVal < vdtmPostponementPeriodStart)
                        {
                            RetVal = RetVal.AddMonths(1);
                        }
                        break;
                }
            }
            catch (Exception err)
            {
                throw err;
            }
            return RetVal;
        }

        /// <summary>
        /// Fills the caller's table from SelectEmployeesWithNoPassword and returns the DAL's flag.
        /// </summary>
        public bool GetEmployeesWithNoPassword(ref dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable rdtEmployeesWithoutPassword)
        {
            bool blnRV = true;
            clsDALEmployee classDALEmployee = new clsDALEmployee();
            try
            {
                blnRV = classDALEmployee.SelectEmployeesWithNoPassword(ref rdtEmployeesWithoutPassword);
            }
            catch (System.Data.SqlClient.SqlException e1)
            {
                blnRV = false;
                throw e1;
            }
            catch (System.Exception e2)
            {
                blnRV = false;
                throw e2;
            }
            return blnRV;
        }

        /// <summary>
        /// Derives the end of a staging postponement from company settings. The flag returned is
        /// whatever the last clsPay call in the path set, so an earlier false can be overwritten by
        /// a later true.
        /// </summary>
        public bool GetDerivedStagingPostponementEndDate(PayFrequency venmPayFrequency,
            dstCompany.tblCompanyDataTable vdtCompany,
            ref DateTime rdtmPostponementEndDate)
        {
            bool blnRV = true;
            TaxYear enmTaxYear = TaxYear.Current;
            int intTaxWM = 1;
            DateTime dtmStart = new DateTime();
            DateTime dtmEnd = new DateTime();
            DateTime dtmPayPeriodStart = new DateTime();
            DateTime dtmPayslipDate = new DateTime();
            int intPKLUPayFrequency = 0;
            string strLUPayFrequency = "";
            clsLUPayFrequency classLUPayFrequency = new clsLUPayFrequency();
            bool blnLastDayOfTheMonth = false;
            clsPay classPay = new clsPay();
            try
            {

                // A company that defines its own staging postponement returns
                // dtmDelayAssessmentDate as it stands, and none of the derivation below runs.
                if (vdtCompany[0].blnDefineOwnPostponementOnStaging)
                {
                    rdtmPostponementEndDate = vdtCompany[0].dtmDelayAssessmentDate;
                }
                else
                {

                    // A duty start after the current tax year uses the tax week or month of 6
                    // April in the year of dtmTaxYearEnd. The period end found later is then
                    // rolled forward to the duty start.
                    if (vdtCompany[0].dtmDutyStart > GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearEnd)
                    {
                        enmTaxYear = TaxYear.Next;
                        dtmPayslipDate = new DateTime(GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearEnd.Year, 4, 6);
                        blnRV = classPay.GetTaxWMFromPayslipDate(dtmPayslipDate, venmPayFrequency, ref intTaxWM);
                    }
                    else if (vdtCompany[0].dtmDutyStart >= GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart)
                    {
                        enmTaxYear = TaxYear.Current;
                        // A duty start inside the current tax year gives its own tax week or
                        // month, so no later shifting between years is needed.
                        blnRV = classPay.GetTaxWMFromPayslipDate(vdtCompany[0].dtmDutyStart, venmPayFrequency, ref intTaxWM);
                    }
                    else
                    {
                        //other tax year
                        enmTaxYear = TaxYear.Previous;
                        // Month and day are tested separately, so only days 1 to 5 of January to
                        // April take the earlier year. For example, 3 March gives 6 April of the
                        // year before dtmTaxYearEnd's year, while 20 March gives 6 April of that
                        // year itself.
                        if ((vdtCompany[0].dtmDutyStart.Month <= 4) && (vdtCompany[0].dtmDutyStart.Day < 6))
                        {
                            dtmPayslipDate = new DateTime(GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearEnd.Year - 1, 4, 6);
                        }
                        else
                        {
                            dtmPayslipDate = new DateTime(GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearEnd.Year, 4, 6);
                        }
                        blnRV = classPay.GetTaxWMFromPayslipDate(dtmPayslipDate, venmPayFrequency, ref intTaxWM);
                    }

                    // clsPay's period calls take the frequency's description text, reached through
                    // its lookup key.
                    classLUPayFrequency.GetPKFromEnum(ref intPKLUPayFrequency, venmPayFrequency);
                    classLUPayFrequency.GetDescriptionFromPK(ref strLUPayFrequency, intPKLUPayFrequency);
                    // The company row picks how the first period end is found. It comes either
                    // from the tax period, or from the company pay period by PRP type 0 or 1. Any
                    // other PRP type leaves dtmEnd at DateTime's default value.
                    if (vdtCompany[0].blnPRPalignedToTaxperiod)
                    {
                        blnRV = classPay.GetStartAndEndOfTaxPeriod(intTaxWM, strLUPayFrequency, ref dtmStart, ref dtmEnd);
                        if ((enmTaxYear == TaxYear.Next) && (blnRV == true))
                        {
                            // The period end comes from the next year's first period, so it is
                            // stepped forward to the first pay date on or after the duty start.
                            dtmEnd = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmEnd, venmPayFrequency, vdtCompany[0].dtmDutyStart);
                        }
                        else if ((enmTaxYear == TaxYear.Previous) && (blnRV == true))
                        {
                            // A previous-year duty start walks the end back by whole periods until
                            // that period covers the duty start.
                            dtmEnd = this.GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtCompany[0].dtmDutyStart, dtmEnd, venmPayFrequency);
                        }
                    }
                    else
                    {
                        if (vdtCompany[0].lngenmPayPeriodPRPType == 0) //wm
                        {
                            blnRV = classPay.GetPayslipDateFromPayPeriod(strLUPayFrequency, intTaxWM, vdtCompany[0].lngPKCompany, ref dtmEnd);
                            if ((enmTaxYear == TaxYear.Next) && (blnRV == true))
                            {
                                dtmEnd = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmEnd, venmPayFrequency, vdtCompany[0].dtmDutyStart);
                            }
                            else if ((enmTaxYear == TaxYear.Previous) && (blnRV == true))
                            {
                                dtmEnd = this.GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtCompany[0].dtmDutyStart, dtmEnd, venmPayFrequency);
                            }
                        }
                        else if (vdtCompany[0].lngenmPayPeriodPRPType == 1) //calendar
                        {
                            blnRV = classPay.GetStartAndEndOfPayPeriod(vdtCompany[0].lngPKCompany, intTaxWM, strLUPayFrequency, ref dtmPayPeriodStart, ref dtmEnd);
                            if ((enmTaxYear == TaxYear.Next) && (blnRV == true))
                            {
                                dtmEnd = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmEnd, venmPayFrequency, vdtCompany[0].dtmDutyStart);
                            }
                            else if ((enmTaxYear == TaxYear.Previous) && (blnRV == true))
                            {
                                dtmEnd = this.GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtCompany[0].dtmDutyStart, dtmEnd, venmPayFrequency);
                            }
                        }
                    }
                    //staging case
                    switch (venmPayFrequency)
                    {
                        // An end on or before the duty start moves one period later, so a period
                        // ending on the duty start itself is skipped. The company's postponement
                        // length is stored in weeks for every weekly frequency. For example, an
                        // end of 10 May equal to the duty start becomes 24 May, and 6 weeks then
                        // gives 5 July.
                        case PayFrequency.PayFrequency2Weekly:
                            if (dtmEnd <= vdtCompany[0].dtmDutyStart)
                            {
                                dtmEnd = dtmEnd.AddDays(14);
                            }
                            rdtmPostponementEndDate = dtmEnd.AddDays((int)vdtCompany[0].lngTwoWeeklyPostponement * 7);
                            break;
                        case PayFrequency.PayFrequency4Weekly:
                            if (dtmEnd <= vdtCompany[0].dtmDutyStart)
                            {
                                dtmEnd = dtmEnd.AddDays(28);
                            }
                            rdtmPostponementEndDate = dtmEnd.AddDays((int)vdtCompany[0].lngFourWeeklyPostponement * 7);
                            break;
                        case PayFrequency.PayFrequencyWeekly:
                            if (dtmEnd <= vdtCompany[0].dtmDutyStart)
                            {
                                dtmEnd = dtmEnd.AddDays(7);
                            }
                            rdtmPostponementEndDate = dtmEnd.AddDays((int)vdtCompany[0].lngWeeklyPostponement * 7);
                            break;
                        // Monthly and other frequencies add months. An end that falls on a month
                        // end is kept on month ends. For example, 30 April with 3 months becomes
                        // 30 July from AddMonths, then 31 July through GetDateOfLastDayOfTheMonth.
                        default:
                            clsDate classDate = new clsDate();
                            // Month-end status is judged once here, before dtmEnd can move, and
                            // both later steps use this one result.
                            if (dtmEnd.Day == classDate.GetDateOfLastDayOfTheMonth(dtmEnd).Day)
                            {
                                blnLastDayOfTheMonth = true;
                            }

                            if (dtmEnd <= vdtCompany[0].dtmDutyStart)
                            {
                                if (blnLastDayOfTheMonth)
                                {
                                    dtmEnd = classDate.GetDateOfLastDayOfTheMonth(dtmEnd.AddMonths(1));
                                }
                                else
                                {
                                    dtmEnd = dtmEnd.AddMonths(1);
                                }
                            }
                            if (blnLastDayOfTheMonth)
                            {
                                rdtmPostponementEndDate = classDate.GetDateOfLastDayOfTheMonth(dtmEnd.AddMonths((int)vdtCompany[0].lngMonthlyPostponement));
                            }
                            else
                            {
                                rdtmPostponementEndDate = dtmEnd.AddMonths((int)vdtCompany[0].lngMonthlyPostponement);
                            }
                            break;
                    }
                }



            }
            catch (Exception err)
            {
                blnRV = false;
                throw err;
            }




            return blnRV;

        }

        /// <summary>
        /// Like GetFirstFutureTaxYearDateAfterDutyStart, except that a monthly seed falling on a
        /// month end gives a month-end result. Weekly cases aim at the passed period start, but the
        /// final check in DeriveFutureWeeklyPostponementEndDate is against the company's duty
        /// start. This still holds when the caller passes a join date.
        /// </summary>
        private DateTime GetFirstOtherTaxYearDateAfterDutyStart(dstCompany.tblCompanyDataTable vdtCompany, 
            DateTime vdtmSeed, PayFrequency venmPayFrequency, DateTime vdtmPostponementPeriodStart)
        {
            DateTime RetVal = new DateTime();
            int intRemMonths = 0;
            clsDate classDate = new clsDate();
            bool wasLastDayOfTheMonth = false;
            try
            {
                switch (venmPayFrequency)
                {
                    case PayFrequency.PayFrequency2Weekly:
                        RetVal = this.DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 14);
                        break;
                    case PayFrequency.PayFrequency4Weekly:
                        RetVal = this.DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 28);
                        break;
                    case PayFrequency.PayFrequencyWeekly:
                        RetVal = this.DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtmPostponementPeriodStart, vdtCompany, 7);
                        break;
                    default:
                        // For example, seed 30 April and start 15 July give a 3-month gap.
                        // AddMonths gives 30 July, and the month-end pin turns it into 31 July.
                        intRemMonths = (vdtmPostponementPeriodStart.Year - vdtmSeed.Year) * 12 + (vdtmPostponementPeriodStart.Month - vdtmSeed.Month);
                        if (vdtmSeed.Day == classDate.GetDateOfLastDayOfTheMonth(vdtmSeed).Day)
                        {
                            wasLastDayOfTheMonth = true;
                        }
                        RetVal = vdtmSeed.AddMonths(intRemMonths);
                        if (wasLastDayOfTheMonth)
                            RetVal = classDate.GetDateOfLastDayOfTheMonth(RetVal);
                        // A result still before the start gains one month, found through
                        // AddMonths.
                        if (RetVal < vdtmPostponementPeriodStart)
                        {
                            RetVal = RetVal.AddMonths(1);
                        }
                        break;
                }

            }
            catch (Exception err)
            {
                throw err;
            }
            return RetVal;
        }

        /// <summary>
        /// Derives the end of a new starter's postponement from the join date. It follows the same
        /// path as the staging version but uses the company's NewEmp postponement lengths. It also
        /// compares with a strict less-than, so a period ending on the join date itself is kept.
        /// </summary>
        public bool GetDerivedNewEmployeePostponementEndDate(PayFrequency venmPayFrequency,
                   dstCompany.tblCompanyDataTable vdtCompany,
                   DateTime vdtmJoinDate,
                   ref DateTime rdtmPostponementEndDate)
        {

            bool blnRV = true;
            TaxYear enmTaxYear = TaxYear.Current;
            int intTaxWM = 1;
            DateTime dtmStart = new DateTime();
            DateTime dtmEnd = new DateTime();
            DateTime dtmPayPeriodStart = new DateTime();
            DateTime dtmPayslipDate = new DateTime();
            int intPKLUPayFrequency = 0;
            string strLUPayFrequency = "";
            clsLUPayFrequency classLUPayFrequency = new clsLUPayFrequency();
            clsPay classPay = new clsPay();
            try
            {
                // This only seeds intTaxWM. The next-year and current-year branches overwrite it
                // from a payslip date. The previous-year branch does no lookup, so the clsPay
                // calls below use this weeks value.
                classLUPayFrequency.GetNumberOfWeeksFromEnum(venmPayFrequency, ref intTaxWM);
                if (vdtmJoinDate > clsConstTaxYear.clsDates.dtmTaxYearEnd)
                {
                    enmTaxYear = TaxYear.Next;
                    dtmPayslipDate = new DateTime(clsConstTaxYear.clsDates.dtmTaxYearEnd.Year, 4, 6);
                    blnRV = classPay.GetTaxWMFromPayslipDate(dtmPayslipDate, venmPayFrequency, ref intTaxWM);
                }
                else if (vdtmJoinDate >= clsConstTaxYear.clsDates.dtmTaxYearStart)
                {
                    enmTaxYear = TaxYear.Current;
                    blnRV = classPay.GetTaxWMFromPayslipDate(vdtmJoinDate, venmPayFrequency, ref intTaxWM);
                }
                else
                {
                    enmTaxYear = TaxYear.Previous;
                    // In the previous-year branch the join date becomes the payslip date, but no
                    // tax week or month is looked up from it.
                    dtmPayslipDate = vdtmJoinDate;
                }

                classLUPayFrequency.GetPKFromEnum(ref intPKLUPayFrequency, venmPayFrequency);
                classLUPayFrequency.GetDescriptionFromPK(ref strLUPayFrequency, intPKLUPayFrequency);
                if (vdtCompany[0].blnPRPalignedToTaxperiod)
                {
                    blnRV = classPay.GetStartAndEndOfTaxPeriod(intTaxWM, strLUPayFrequency, ref dtmStart, ref dtmEnd);
                    if ((enmTaxYear == TaxYear.Next) && (blnRV == true))
                    {
                        // Here the join date is passed as the period start, so monthly rolling
                        // aims at the join date. Weekly rolling still ends with the check against
                        // the company's duty start.
                        dtmEnd = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmEnd, venmPayFrequency, vdtmJoinDate);
                    }
                    else if ((enmTaxYear == TaxYear.Previous) && (blnRV == true))
                    {
                        dtmEnd = this.GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtmJoinDate, dtmEnd, venmPayFrequency);
                    }
                }
                else
                {
                    // PRP type 0 takes the payslip date of the pay period as the end, and type 1
                    // takes the end of the company's calendar pay period. Other values leave
                    // dtmEnd at DateTime's default value.
                    if (vdtCompany[0].lngenmPayPeriodPRPType == 0) //wm
                    {
                        blnRV = classPay.GetPayslipDateFromPayPeriod(strLUPayFrequency, intTaxWM, vdtCompany[0].lngPKCompany, ref dtmEnd);
                        if ((enmTaxYear == TaxYear.Next) && (blnRV == true))
                        {
                            dtmEnd = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmEnd, venmPayFrequency, vdtmJoinDate);
                        }
                        else if ((enmTaxYear == TaxYear.Previous) && (blnRV == true))
                        {
                            dtmEnd = this.GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtmJoinDate, dtmEnd, venmPayFrequency);
                        }
                    }
                    else if (vdtCompany[0].lngenmPayPeriodPRPType == 1) //calendar
                    {
                        blnRV = classPay.GetStartAndEndOfPayPeriod(vdtCompany[0].lngPKCompany, intTaxWM, strLUPayFrequency, ref dtmPayPeriodStart, ref dtmEnd);
                        if ((enmTaxYear == TaxYear.Next) && (blnRV == true))
                        {
                            dtmEnd = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmEnd, venmPayFrequency, vdtmJoinDate);
                        }
                        else if ((enmTaxYear == TaxYear.Previous) && (blnRV == true))
                        {
                            dtmEnd = this.GetPostponementEndDateInPreviousTaxYearByPayFrequency(vdtmJoinDate, dtmEnd, venmPayFrequency);
                        }
                    }
                }
                // New employee case
                switch (venmPayFrequency)
                {
                    case PayFrequency.PayFrequency2Weekly:
                        // Only an end strictly before the join date moves one period later. A join
                        // date of 10 May keeps an end of 10 May, and then adds the NewEmp weeks
                        // times 7.
                        if (dtmEnd < vdtmJoinDate)
                        {
                            dtmEnd = dtmEnd.AddDays(14);
                        }
                        rdtmPostponementEndDate = dtmEnd.AddDays((int)vdtCompany[0].lngTwoWeeklyPostponementNewEmp * 7);
                        break;
                    case PayFrequency.PayFrequency4Weekly:
                        if (dtmEnd < vdtmJoinDate)
                        {
                            dtmEnd = dtmEnd.AddDays(28);
                        }
                        rdtmPostponementEndDate = dtmEnd.AddDays((int)vdtCompany[0].lngFourWeeklyPostponementNewEmp * 7);
                        break;
                    case PayFrequency.PayFrequencyWeekly:
                        if (dtmEnd < vdtmJoinDate)
                        {
                            dtmEnd = dtmEnd.AddDays(7);
                        }
                        rdtmPostponementEndDate = dtmEnd.AddDays((int)vdtCompany[0].lngWeeklyPostponementNewEmp * 7);
                        break;
                    default:
                        clsDate classDate = new clsDate();
                        // Month-end status is re-tested on each step, not remembered. So an end
                        // that moves onto a month end during the shift is then treated as a month
                        // end when the postponement months are added.
                        if (dtmEnd < vdtmJoinDate)
                        {
                            if (classDate.GetDateOfLastDayOfTheMonth(dtmEnd) == dtmEnd)// lastdayofmonth
                            {
                                dtmEnd = classDate.GetDateOfLastDayOfTheMonth(dtmEnd.AddMonths(1));
                            }
                            else
                            {
                                dtmEnd = dtmEnd.AddMonths(1);
                            }
                        }
                        if (classDate.GetDateOfLastDayOfTheMonth(dtmEnd) == dtmEnd)// lastdayofmonth
                        {
                            // For example, 31 January with 2 months gives a day in March from
                            // AddMonths, and GetDateOfLastDayOfTheMonth makes it 31 March.
                            rdtmPostponementEndDate = classDate.GetDateOfLastDayOfTheMonth(dtmEnd.AddMonths((int)vdtCompany[0].lngMonthlyPostponementNewEmp));
                        }
                        else
                        {
                            rdtmPostponementEndDate = dtmEnd.AddMonths((int)vdtCompany[0].lngMonthlyPostponementNewEmp);
                        }
                        break;
                }

            }
            catch (Exception err)
            {
                blnRV = false;
                throw err;
            }

            return blnRV;

        }

        /// <summary>
        /// Walks a postponement end date back by whole pay periods, and returns the end of the
        /// first period whose start is on or before the date to match. If that holds for the first
        /// period already, the first end date is returned unchanged.
        /// </summary>
        public DateTime GetPostponementEndDateInPreviousTaxYearByPayFrequency(DateTime vdtmDateToMatch, DateTime vdtmFirstPostponementEndDate, PayFrequency venmPayFrequency)
        {

            int intIncrement = 0;
            bool blnIsMonthly = false;
            DateTime dtmHolder = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmRetVal = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            try
            {
                switch (venmPayFrequency)
                {
                    case PayFrequency.PayFrequency2Weekly:
                        intIncrement = 14;
                        break;
                    case PayFrequency.PayFrequency4Weekly:
                        intIncrement = 28;
                        break;
                    case PayFrequency.PayFrequencyWeekly:
                        intIncrement = 7;
                        break;
                    default:
                        // Every frequency other than the three weekly ones steps one calendar
                        // month at a time.
                        blnIsMonthly = true;
                        intIncrement = 1;
                        break;
                }
                dtmRetVal = vdtmFirstPostponementEndDate;
                if (blnIsMonthly)
                {
                    clsDate classDate = new clsDate();
                    // Monthly walk back. The holder starts one day after the end of the period
                    // before the first end date, which is the start of the first period; when the
                    // first end date is a month end, that is the 1st of its month. Each loop
                    // moves the holder and the result back one month together until the holder is
                    // on or before the date to match.
                    dtmHolder = vdtmFirstPostponementEndDate.AddMonths(-intIncrement).AddDays(1);
                    // For example, a first end of 31 May gives a holder of 1 May. With a date to
                    // match of 10 March, the loop produces 30 April with holder 1 April, then 31
                    // March with holder 1 March, and stops.
                    if (classDate.GetDateOfLastDayOfTheMonth(vdtmFirstPostponementEndDate) == vdtmFirstPostponementEndDate)
                    {
                        dtmHolder = vdtmFirstPostponementEndDate.AddDays(1 - vdtmFirstPostponementEndDate.Day);
                    }
                    while (dtmHolder > vdtmDateToMatch)
                    {
                        dtmHolder = dtmHolder.AddMonths(-intIncrement);
                        // The month-end test is made on the first end date, so a result that
                        // started on a month end stays on month ends.
                        if (classDate.GetDateOfLastDayOfTheMonth(vdtmFirstPostponementEndDate) == vdtmFirstPostponementEndDate)
                        {
                            dtmRetVal = classDate.GetDateOfLastDayOfTheMonth(dtmRetVal.AddMonths(-intIncrement));
                        }
                        else
                        {
                            dtmRetVal = dtmRetVal.AddMonths(-intIncrement);
                        }
                    }
                }
                else
                {
                    // The holder starts on the first day of the period ending on the first end
                    // date. For a weekly end of 11 April, that is 5 April.
                    dtmHolder = vdtmFirstPostponementEndDate.AddDays(-intIncrement + 1);
                    // With a date to match of 30 March, one step gives holder 29 March and end 4
                    // April. The loop then stops, because the period 29 March to 4 April contains
                    // 30 March.
                    while (dtmHolder > vdtmDateToMatch)
                    {
                        dtmHolder = dtmHolder.AddDays(-intIncrement);
                        dtmRetVal = dtmRetVal.AddDays(-intIncrement);
                    }
                }
            }
            catch (Exception err)
            {
                throw err;
            }
            return dtmRetVal;
        }
    }
}
