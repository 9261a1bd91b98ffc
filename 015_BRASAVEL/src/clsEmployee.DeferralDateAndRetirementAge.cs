/*
 * Works out pension and payroll values for an employee: the start of an auto-enrolment
 * postponement from its end date, the start date for a pension record from stored postponement
 * data, a payroll status text, the first letter of an NI code, a retirement age from birth date
 * and sex, and the forenames and surname. The date methods only do arithmetic on their arguments
 * and the company row. The status, NI code and name methods each create new lookup objects and
 * typed data tables, then read the first row returned. GetRetirementAge uses the private
 * GetYearsBetweenDates helper for every age that is not a fixed value. Every catch block rethrows,
 * so failures reach the caller as exceptions rather than as a false or empty result.
 */
using DORVAVO.Datasets.Standard;
using GalneRen.Generic;
using GalneRen.Pensions.Enums;
using GalneRen.Payroll.Constants;
using GalneRen.Payroll.Enums;
using System;
using System.Data.SqlClient;
using System.Linq;
using GalneRen.Payroll;

namespace BRASAVEL
{
    public partial class clsEmployee
    {

        #region "Public Methods"

        #region "GetPostponementStartDateFromPostponementEndDate"

        /// <summary>
        /// Sets rdtmPostponementStartDate by counting back from the end date by a period read from
        /// the first row of vdtCompany, so the table must hold at least one row or the indexer
        /// throws. Weekly, 2-weekly and 4-weekly frequencies each have their own pair of columns
        /// and count back in days. Every other frequency falls to the default branch and counts
        /// back in whole months. If the postponement type matches none of the three cases, the ref
        /// date keeps the value the caller passed in.
        /// </summary>
        public bool GetPostponementStartDateFromPostponementEndDate(PayFrequency venmPayFrequency,
                                                                    AutoEnrolmentPostponementType venmAutoEnrolmentPostponementType,
                                                                    dstCompany.tblCompanyDataTable vdtCompany,
                                                                    DateTime vdtmPostponementEndDate,
                                                                    ref DateTime rdtmPostponementStartDate)
        {

            // True is returned whenever the method returns normally; a failure leaves through the
            // rethrow in the catch block instead.
            bool blnRetVal = true;

            //Calculate the Postponement Start Date from the Postponement End Date.

            try
            {
                // Chooses the column set by pay frequency first and by postponement type second;
                // only the ref start date is written, and the end date argument is not changed.
                switch (venmPayFrequency)
                {

                    case PayFrequency.PayFrequency2Weekly:

                        switch (venmAutoEnrolmentPostponementType)
                        {

                            case AutoEnrolmentPostponementType.StarterPostponement:

                                // The column value is multiplied by 7 and negated, so each unit
                                // moves the date back one week: a value of 4 subtracts 28 days
                                // from the end date.
                                rdtmPostponementStartDate =
                                    vdtmPostponementEndDate.AddDays((vdtCompany[0].lngTwoWeeklyPostponementNewEmp * 7) * -1);

                                break;

                            // Reads the same NewEmp column as the starter case, so these two types
                            // give the same start date for the same end date.
                            case AutoEnrolmentPostponementType.EligibleJobholderPostponement:
                                {
                                    rdtmPostponementStartDate =
                                        vdtmPostponementEndDate.AddDays((vdtCompany[0].lngTwoWeeklyPostponementNewEmp * 7) * -1);

                                    break;
                                }

                            // Staging reads lngTwoWeeklyPostponement rather than the NewEmp
                            // column, so its result can differ from the other two types.
                            case AutoEnrolmentPostponementType.StagingPostponement:
                                {

                                    rdtmPostponementStartDate =
                                        vdtmPostponementEndDate.AddDays((vdtCompany[0].lngTwoWeeklyPostponement * 7) * -1);

                                    break;
                                }


                        }

                        break;

                    case PayFrequency.PayFrequency4Weekly:

                        switch (venmAutoEnrolmentPostponementType)
                        {

                            case AutoEnrolmentPostponementType.StarterPostponement:

                                // Same weeks-to-days step as the 2-weekly branch but from the
                                // 4-weekly columns: a value of 8 goes back 56 days.
                                rdtmPostponementStartDate =
                                    vdtmPostponementEndDate.AddDays((vdtCompany[0].lngFourWeeklyPostponementNewEmp * 7) * -1);

                                break;

                            case AutoEnrolmentPostponementType.EligibleJobholderPostponement:
                                {
                                    rdtmPostponementStartDate =
                                        vdtmPostponementEndDate.AddDays((vdtCompany[0].lngFourWeeklyPostponementNewEmp * 7) * -1);

                                    break;
                                }

                            case AutoEnrolmentPostponementType.StagingPostponement:
                                {

                                    rdtmPostponementStartDate =
                                        vdtmPostponementEndDate.AddDays((vdtCompany[0].lngFourWeeklyPostponement * 7) * -1);

                                    break;
                                }


                        }

                        break;

                    case PayFrequency.PayFrequencyWeekly:

                        switch (venmAutoEnrolmentPostponementType)
                        {

                            case AutoEnrolmentPostponementType.StarterPostponement:

                                // Weekly columns use the same step: a value of 3 goes back 21
                                // days.
                                rdtmPostponementStartDate =
                                    vdtmPostponementEndDate.AddDays((vdtCompany[0].lngWeeklyPostponementNewEmp * 7) * -1);

                                break;

                            case AutoEnrolmentPostponementType.EligibleJobholderPostponement:
                                {
                                    rdtmPostponementStartDate =
                                        vdtmPostponementEndDate.AddDays((vdtCompany[0].lngWeeklyPostponementNewEmp * 7) * -1);

                                    break;
                                }

                            case AutoEnrolmentPostponementType.StagingPostponement:
                                {

                                    rdtmPostponementStartDate =
                                        vdtmPostponementEndDate.AddDays((vdtCompany[0].lngWeeklyPostponement * 7) * -1);

                                    break;
                                }


                        }

                        break;

                    // Any pay frequency not matched above lands here and moves back by months
                    // rather than days.
                    default:

                        // The date helper is only needed by this month-based branch.
                        clsDate dt = new clsDate();

                        switch (venmAutoEnrolmentPostponementType)
                        {

                            case AutoEnrolmentPostponementType.StarterPostponement:

                                // AddMonths with a negative count keeps the day of the month where
                                // the earlier month has it and clamps it to that month's last day
                                // otherwise. The result is then passed through
                                // GetDateOfLastDayOfTheMonth, so the start date returned is
                                // whatever that method gives for the moved date.
                                rdtmPostponementStartDate =
                                   dt.GetDateOfLastDayOfTheMonth(vdtmPostponementEndDate.AddMonths(vdtCompany[0].lngMonthlyPostponementNewEmp * -1));

                                break;

                            case AutoEnrolmentPostponementType.EligibleJobholderPostponement:
                                {
                                    rdtmPostponementStartDate =
                                        dt.GetDateOfLastDayOfTheMonth(vdtmPostponementEndDate.AddMonths(vdtCompany[0].lngMonthlyPostponementNewEmp * -1));

                                    break;
                                }

                            case AutoEnrolmentPostponementType.StagingPostponement:
                                {

                                    rdtmPostponementStartDate =
                                        dt.GetDateOfLastDayOfTheMonth(vdtmPostponementEndDate.AddMonths(vdtCompany[0].lngMonthlyPostponement * -1));

                                    break;
                                }


                        }

                        break;

                }
            }
            catch(Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }


            return blnRetVal;

        }

        #endregion "GetPostponementStartDateFromPostponementEndDate"

        #region "GetDeferralDate"

        /// <summary>
        /// Works out the date to use as the start date for an employee when their pension record is created.
        /// </summary>
        /// <param name="vdrEmployee"></param>
        /// <returns>A Date</returns>
        /// <remarks></remarks>
        public DateTime GetDeferralDate(dstEmployee.tblEmployeeRow vdrEmployee)
        {

            //Is the employee postponed?
            if (vdrEmployee.blnNoPostponement)
            {
                // The no-postponement flag is checked before either date, so it decides the result
                // even when postponement dates are also stored; the caller gets the shared default
                // column value.
                return GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            }
            //Was the employee manually/individually postponed?
            else if (vdrEmployee.dtmWorkerPostponeDate > Convert.ToDateTime("01/01/1900"))
            {
                // A worker postponement date counts as set only when it is later than the 1900
                // threshold, and it wins over the automatic date. The start is the day after it,
                // so a postponement ending on day D gives D + 1.
                return vdrEmployee.dtmWorkerPostponeDate.AddDays(1);
            }
            //Was the employee automatically postponed?
            else if (vdrEmployee.dtmEJPostponementDate > Convert.ToDateTime("01/01/1900"))
            {
                // Reached only when the worker date is at or before the threshold; the automatic
                // eligible-jobholder date is used the same way, plus one day.
                return vdrEmployee.dtmEJPostponementDate.AddDays(1);
            }
            //No postponement. Employee is not Eligible for automatic enrolment.
            else
            {
                // With no flag and no date set, the result is a date earlier than the 1900
                // threshold. This keeps it apart from the two dated branches, which always add a
                // day to a date past that threshold.
                return Convert.ToDateTime("01/01/1800");
            }
        }

        /// <summary>
        /// Applies the same rules in the same order as the row overload but takes the three values
        /// directly, so the two overloads must be changed together to stay in step.
        /// </summary>
        public DateTime GetDeferralDate(DateTime vdtmWorkerPostponeDate,
                                        DateTime vdtmEJPostponementDate,
                                        Boolean blnNoPostponement)
        {

            //Is the employee postponed?
            if (blnNoPostponement)
            {
                return GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            }
            //Was the employee manually/individually postponed?
            else if (vdtmWorkerPostponeDate > Convert.ToDateTime("01/01/1900"))
            {
                return vdtmWorkerPostponeDate.AddDays(1);
            }
            //Was the employee automatically postponed?
            else if (vdtmEJPostponementDate > Convert.ToDateTime("01/01/1900"))
            {
                return vdtmEJPostponementDate.AddDays(1);
            }
            //No postponement. Employee is not Eligible for automatic enrolment.
            else
            {
                return Convert.ToDateTime("01/01/1800");
            }

        }

        #endregion "GetDeferralDate"

        #region "Payroll Status"

        /// <summary>
        /// Looks up the row for the employee's lngFKLUPayrollStatus into a new table and returns
        /// its strPayrollStatus. The boolean result of GetLUPayrollStatusRow is not checked; only
        /// the row count decides between the status text and an empty string.
        /// </summary>
        public string GetEmployeePayrollStatus(dstEmployee.tblEmployeeRow vdrEmployee)
        {

            clsLUPayrollStatus clsLUPayrollStatus = new clsLUPayrollStatus();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            String strStatus = "";

            try
            {
                clsLUPayrollStatus.GetLUPayrollStatusRow(vdrEmployee.lngFKLUPayrollStatus, ref dtPayrollStatus);
                if (dtPayrollStatus.Rows.Count > 0)
                {
                    // Only the first row is read; any further rows from the lookup are ignored.
                    strStatus = dtPayrollStatus[0].strPayrollStatus;
                }
                else
                {
                    strStatus = "";
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return strStatus;

        }

        /// <summary>
        /// Takes the status key directly. Unlike the row overload, it reads dtPayrollStatus[0]
        /// without checking the row count, so a key with no matching row makes the indexer throw,
        /// and that exception is rethrown instead of an empty string being returned.
        /// </summary>
        public string GetEmployeePayrollStatus(int vintFKLUPayrollStatus)
        {

            clsLUPayrollStatus clsLUPayrollStatus = new clsLUPayrollStatus();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            String strStatus = "";

            try
            {
                clsLUPayrollStatus.GetLUPayrollStatusRow(vintFKLUPayrollStatus, ref dtPayrollStatus);
                strStatus = dtPayrollStatus[0].strPayrollStatus;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return strStatus;

        }
        #endregion "Payroll Status"

        #region "NI Code"

        /// <summary>
        /// Static, so it creates its own clsEmployee to fetch the employee row and then fetches
        /// that employee's NI code row. Returns the first character of strNICode, or an empty
        /// string when either lookup reports failure.
        /// </summary>
        public static string GetEmployeeNICodeLetter(int intPKEmployee)
        {
            dstLUNICode.tblLUNICodeDataTable dtNICode = new dstLUNICode.tblLUNICodeDataTable();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            clsEmployee cls = new clsEmployee();

            clsLUNICode clsNICode = new clsLUNICode();

            string strRetVal = "";

            try
            {
                if (cls.GetEmployeeRow(intPKEmployee, ref dtEmployee))
                {

                    // Uses lngFKLUNICode from the first row that GetEmployeeRow placed in
                    // dtEmployee.
                    if (clsNICode.GetLUNICodeRow(dtEmployee[0].lngFKLUNICode, ref dtNICode))
                    {
                        // Substring(0, 1) needs at least one character; an empty strNICode throws
                        // ArgumentOutOfRangeException, which the catch rethrows.
                        strRetVal = dtNICode[0].strNICode.Substring(0,1);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strRetVal;
        }

        #endregion "NI Code"

        #region "retirement Age Calculation"

        /// <summary>
        /// Returns an age in whole years from date of birth and sex. The female branch gives 60
        /// before its first cut-off, then walks through consecutive birth-date bands, each paired
        /// with a fixed target date, and turns the gap from birth to target into years; after the
        /// last band it gives 68. The male branch gives 60 before its own cut-off, then uses the
        /// same later bands and gives 68 after them. Every literal goes through Convert.ToDateTime,
        /// which parses with the current culture, so the day and month order of each cut-off
        /// follows that setting.
        /// </summary>
        public int GetRetirementAge(DateTime vdtmDOB, bool vblnFemale)
        {

            // Every path through both branches assigns this exactly once, so the initial 0 is
            // never returned.
            int intRetVal = 0;



            try
            {

                if (vblnFemale)
                {

                    //born  before 06/04/1950
                    if (vdtmDOB < Convert.ToDateTime("06/04/1950"))
                    {
                        // A fixed age for births before the first band; no date arithmetic is
                        // done.
                        intRetVal = 60;
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/04/1950") && vdtmDOB <= Convert.ToDateTime("05/05/1950"))
                    {
                        // Each band's lower bound follows on from the previous band's upper bound,
                        // and the else-if chain tests them in order, so the first match wins. For
                        // a birth date 21,950 days before its target, GetYearsBetweenDates gives
                        // 21,950 / 365 = 60 with integer division, so the age is 60.
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2010"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/05/1950") && vdtmDOB <= Convert.ToDateTime("05/06/1950"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2010"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/06/1950") && vdtmDOB <= Convert.ToDateTime("05/07/1950"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2010"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/07/1950") && vdtmDOB <= Convert.ToDateTime("05/08/1950"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2010"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/08/1950") && vdtmDOB <= Convert.ToDateTime("05/09/1950"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2011"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/09/1950") && vdtmDOB <= Convert.ToDateTime("05/10/1950"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2011"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/10/1950") && vdtmDOB <= Convert.ToDateTime("05/11/1950"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2011"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/11/1950") && vdtmDOB <= Convert.ToDateTime("05/12/1950"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2011"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/12/1950") && vdtmDOB <= Convert.ToDateTime("05/01/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2011"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/01/1951") && vdtmDOB <= Convert.ToDateTime("05/02/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2011"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/02/1951") && vdtmDOB <= Convert.ToDateTime("05/03/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2012"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/03/1951") && vdtmDOB <= Convert.ToDateTime("05/04/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2012"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/04/1951") && vdtmDOB <= Convert.ToDateTime("05/05/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2012"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/05/1951") && vdtmDOB <= Convert.ToDateTime("05/06/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2012"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/06/1951") && vdtmDOB <= Convert.ToDateTime("05/07/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2012"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/07/1951") && vdtmDOB <= Convert.ToDateTime("05/08/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2012"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/08/1951") && vdtmDOB <= Convert.ToDateTime("05/09/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2013"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/09/1951") && vdtmDOB <= Convert.ToDateTime("05/10/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2013"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/10/1951") && vdtmDOB <= Convert.ToDateTime("05/11/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2013"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/11/1951") && vdtmDOB <= Convert.ToDateTime("05/12/1951"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2013"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/12/1951") && vdtmDOB <= Convert.ToDateTime("05/01/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2013"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/01/1952") && vdtmDOB <= Convert.ToDateTime("05/02/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2013"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/02/1952") && vdtmDOB <= Convert.ToDateTime("05/03/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2014"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/03/1952") && vdtmDOB <= Convert.ToDateTime("05/04/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2014"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/04/1952") && vdtmDOB <= Convert.ToDateTime("05/05/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2014"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/05/1952") && vdtmDOB <= Convert.ToDateTime("05/06/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2014"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/06/1952") && vdtmDOB <= Convert.ToDateTime("05/07/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2014"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/07/1952") && vdtmDOB <= Convert.ToDateTime("05/08/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2014"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/08/1952") && vdtmDOB <= Convert.ToDateTime("05/09/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2015"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/09/1952") && vdtmDOB <= Convert.ToDateTime("05/10/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2015"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/10/1952") && vdtmDOB <= Convert.ToDateTime("05/11/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2015"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/11/1952") && vdtmDOB <= Convert.ToDateTime("05/12/1952"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2015"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/12/1952") && vdtmDOB <= Convert.ToDateTime("05/01/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2015"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/01/1953") && vdtmDOB <= Convert.ToDateTime("05/02/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2015"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/02/1953") && vdtmDOB <= Convert.ToDateTime("05/03/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2016"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/03/1953") && vdtmDOB <= Convert.ToDateTime("05/04/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2016"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/04/1953") && vdtmDOB <= Convert.ToDateTime("05/05/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2016"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/05/1953") && vdtmDOB <= Convert.ToDateTime("05/06/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2016"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/06/1953") && vdtmDOB <= Convert.ToDateTime("05/07/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2017"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/07/1953") && vdtmDOB <= Convert.ToDateTime("05/08/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2017"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/08/1953") && vdtmDOB <= Convert.ToDateTime("05/09/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2017"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/09/1953") && vdtmDOB <= Convert.ToDateTime("05/10/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2018"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/10/1953") && vdtmDOB <= Convert.ToDateTime("05/11/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2018"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/11/1953") && vdtmDOB <= Convert.ToDateTime("05/12/1953"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2018"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/12/1953") && vdtmDOB <= Convert.ToDateTime("05/01/1954"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2019"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/01/1954") && vdtmDOB <= Convert.ToDateTime("05/02/1954"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2019"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/02/1954") && vdtmDOB <= Convert.ToDateTime("05/03/1954"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2019"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/03/1954") && vdtmDOB <= Convert.ToDateTime("05/04/1954"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2019"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/04/1954") && vdtmDOB <= Convert.ToDateTime("05/05/1954"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2019"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/05/1954") && vdtmDOB <= Convert.ToDateTime("05/06/1954"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2020"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/06/1954") && vdtmDOB <= Convert.ToDateTime("05/07/1954"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2020"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/07/1954") && vdtmDOB <= Convert.ToDateTime("05/08/1954"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2020"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/08/1954") && vdtmDOB <= Convert.ToDateTime("05/09/1954"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2020"));
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/09/1954") && vdtmDOB <= Convert.ToDateTime("05/10/1954"))
                    {
                        intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2020"));
                    }
                    else
                    {
                        // Birth dates after the last band get the fixed upper age.
                        intRetVal = 68;
                    }

                }
                else
                {

                    clsDate clsD = new clsDate();

                    //Example Date ranges identified below..
                    //see https://www.gov.uk/increase-state-pension-age for dates

                    //born  before 06/12/1953
                    if (vdtmDOB < Convert.ToDateTime("06/12/1953"))
                    {
                        // Male births before this cut-off get 60 without any date arithmetic.
                        intRetVal = 60;
                    }
                    else if (vdtmDOB >= Convert.ToDateTime("06/12/1953") && vdtmDOB < Convert.ToDateTime("05/04/1968"))
                    {
                        // These bands repeat the female branch's later bands and target dates for
                        // the same birth ranges, so both sexes get the same age for these birth
                        // dates.
                        if (vdtmDOB >= Convert.ToDateTime("06/12/1953") && vdtmDOB <= Convert.ToDateTime("05/01/1954"))
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/01/1954") && vdtmDOB <= Convert.ToDateTime("05/02/1954"))
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/02/1954") && vdtmDOB <= Convert.ToDateTime("05/03/1954"))
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/03/1954") && vdtmDOB <= Convert.ToDateTime("05/04/1954"))
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/04/1954") && vdtmDOB <= Convert.ToDateTime("05/05/1954"))
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/11/2019"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/05/1954") && vdtmDOB <= Convert.ToDateTime("05/06/1954"))
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/01/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/06/1954") && vdtmDOB <= Convert.ToDateTime("05/07/1954"))
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/03/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/07/1954") && vdtmDOB <= Convert.ToDateTime("05/08/1954"))
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/05/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/08/1954") && vdtmDOB <= Convert.ToDateTime("05/09/1954"))
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/07/2020"));
                        }
                        else if (vdtmDOB >= Convert.ToDateTime("06/09/1954") && vdtmDOB <= Convert.ToDateTime("05/10/1954"))
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB, Convert.ToDateTime("06/09/2020"));
                        }
                        else
                        {
                            // Births after the last inner band but still before the outer upper
                            // bound get 68, the same as the outer else.
                            intRetVal = 68;
                        }



                    }
                    else
                    {
                        // Birth dates on or after the outer upper bound also get 68, so every male
                        // birth date after the last band ends at 68.
                        intRetVal = 68;
                    }
                }


            }
            catch (Exception ex)
            {
                throw ex;
            }
            return intRetVal;

        }


        /// <summary>
        /// Whole years are the total days divided by 365 with integer division, and leap days are
        /// not allowed for. For example, 21,899 days gives 59, and 21,900 days, about fifteen days
        /// short of sixty calendar years, already gives 60. TimeSpan.Days drops any part-day, and a
        /// target date earlier than the start gives zero or a negative number.
        /// </summary>
        private int GetYearsBetweenDates(DateTime vdtmFrom, DateTime vdtmTo)
        {
            return (vdtmTo - vdtmFrom).Days / 365;
        }


        #endregion "retirement Age Calculation"

        #region "Employee Name"

        /// <summary>
        /// Fetches the employee through a new clsEmployee rather than this instance and copies the
        /// forenames and surname into the ref arguments. Returns false when GetEmployeeRow reports
        /// no row, leaving both ref strings as the caller passed them.
        /// </summary>
        public Boolean GetEmployeeName(int vintPKEmployee,
                                       ref String rstrForenames,
                                       ref String rstrSurname)
        {

            Boolean blnRetVal = true;
            clsEmployee cls = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dt = new dstEmployee.tblEmployeeDataTable();

            try
            {
                if (cls.GetEmployeeRow(vintPKEmployee, ref dt))
                {
                    // Rows[0] is cast to the typed row to read its columns, so a true result from
                    // GetEmployeeRow must mean the table holds at least one row.
                    dstEmployee.tblEmployeeRow dr = (dstEmployee.tblEmployeeRow) dt.Rows[0];
                    rstrForenames = dr.strForenames;
                    rstrSurname = dr.strSurname;
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRetVal;

        }

        #endregion "Employee Name"

        #endregion "Public Methods"


    }
}
