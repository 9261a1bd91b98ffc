/*
 * Works out payroll dates and tax periods from a company's pay calendar and an employee's pay
 * frequency. GetPayReferencePeriod turns a pay date and frequency into a reference period, falling
 * back to the employee's pay history when the frequency key has no description.
 * GetTaxWMFromPayslipDate and GetTaxWMForNextYearFromPayslipDate map a date to a tax week or month
 * number, rounded up to the end of a two-weekly, four-weekly, quarterly, half-yearly or annual
 * cycle. The payslip-date methods read the company week, two-week, four-week and month calendar
 * tables. When a date lies beyond the current tax year, GetNextPayslipDate steps on from the last
 * calendar row using the next-year tax period. The public methods report success through a Boolean
 * result and pass dates and periods back through ref parameters.
 */
using System;
using workDatasets = QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public partial class clsPay
    {
        /// <summary>
        /// Fills the start and end of the pay reference period for a pay date. The frequency
        /// description found for vlngFKLUPayFrequency, or through the employee's pay history,
        /// selects the rule. A lngenmPRPDefinition of 3 takes both dates from
        /// GetStartAndEndOfTaxPeriod. Any other value ends the period on the pay date and starts it
        /// a fixed span earlier. When no known description is found, no case matches, the method
        /// returns false and both ref dates keep the values the caller passed in.
        /// </summary>
        public Boolean GetPayReferencePeriod(DateTime vdtmPayDate
                                            , ref DateTime rdtmPayReferencePeriodStart
                                            , ref DateTime rdtmPayReferencePeriodEnd
                                            , int vlngFKLUPayFrequency
                                            , int vlngTaxPeriod
                                            , int vlngFKEmployee
                                            , int lngenmPRPDefinition
                                            , int vlngFKCompany
                                            )
        {
            Boolean blnReturn = false;

            workDatasets.dstLUPayFrequency.tblLUPayFrequencyDataTable dtblLUPayFrequency;
            workDatasets.dstPayHistory.tblPayHistoryDataTable dstblPayHistory;
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();
            clsPayHistory clsPayHistory = new clsPayHistory();

            dtblLUPayFrequency = new workDatasets.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            dstblPayHistory = new workDatasets.dstPayHistory.tblPayHistoryDataTable();

            String strPayFrequency = "";

            workDatasets.dstPayHistory.tblPayHistoryRow drPayHistory;

            workDatasets.dstCompanyMonth.tblCompanyMonthDataTable dtblCompanyMonth;

            dtblCompanyMonth = new workDatasets.dstCompanyMonth.tblCompanyMonthDataTable();

            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();

            Int32 lngMonthDays = 0;

            try
            {
                //Get the pay frequency description

                if (clsLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency) == false)
                {
                    //If the Pay frequency is not found. Get the pay frequency from the last pay history record made.
                    if (strPayFrequency == "")
                    {
                        // Reached only when the key has no description and the output string is
                        // still empty. The employee's pay history rows are read, and the frequency
                        // key of a history row is used instead.
                        if (clsPayHistory.GetRowsByFKEmployee(vlngFKEmployee, ref dstblPayHistory) == true)
                        {
                            if (dstblPayHistory.Rows.Count > 0)
                            {
                                // Only the first row is used, so the history record that supplies
                                // the frequency depends on the order in which GetRowsByFKEmployee
                                // fills the table.
                                drPayHistory = (workDatasets.dstPayHistory.tblPayHistoryRow)dstblPayHistory.Rows[0];

                                // The parameter is passed by value, so replacing it here changes
                                // only the local copy used for the second description lookup.
                                vlngFKLUPayFrequency = drPayHistory.lngFKPayFrequency;

                                // If this second lookup also yields no known description, no case
                                // in the switch below matches and the method returns false.
                                if (clsLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency) == true)
                                {

                                }
                            }
                        }
                    }

                }

                //Get pay dates.

                switch (strPayFrequency)
                {
                    // The descriptions are compared as exact, case-sensitive text, so stored
                    // descriptions must read exactly as these labels for any dates to be produced.
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":
                        // Definition 3 works from the tax period number instead of the pay date,
                        // and both ref dates are filled by GetStartAndEndOfTaxPeriod. Any other
                        // definition counts back from the pay date.
                        if (lngenmPRPDefinition == 3)
                        {
                            GetStartAndEndOfTaxPeriod(vlngTaxPeriod
                                , strPayFrequency
                                , ref rdtmPayReferencePeriodStart
                                , ref rdtmPayReferencePeriodEnd);

                            blnReturn = true;
                        }
                        else
                        {
                            switch (strPayFrequency)
                            {
                                case "Weekly":
                                    // Seven days ending on the pay date, counting both ends: a pay
                                    // date of 14 June gives 8 June to 14 June.
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-6);
                                    blnReturn = true;
                                    break;
                                case "2-weekly":
                                    // Fourteen days inclusive: a pay date of 14 June gives a start
                                    // of 1 June.
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-13);
                                    blnReturn = true;
                                    break;
                                case "4-weekly":
                                    // Twenty-eight days inclusive: a pay date of 28 June gives a
                                    // start of 1 June.
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-27);
                                    blnReturn = true;
                                    break;
                            }

                            // Every week-based span outside definition 3 ends on the pay date
                            // itself.
                            rdtmPayReferencePeriodEnd = vdtmPayDate;
                        }

                        break;
                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":

                        if (lngenmPRPDefinition == 3)
                        {
                            GetStartAndEndOfTaxPeriod(vlngTaxPeriod
                                , strPayFrequency
                                , ref rdtmPayReferencePeriodStart
                                , ref rdtmPayReferencePeriodEnd);

                            blnReturn = true;
                        }
                        else
                        {
                            switch (strPayFrequency)
                            {
                                case "Monthly":
                                    // A pay date on the last day of its month gives the whole
                                    // calendar month, so 30 April gives 1 April to 30 April,
                                    // whatever the month's length.
                                    if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                    {
                                        lngMonthDays = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);

                                        // Subtracting one less than the month's length lands on
                                        // day 1: 31 May minus 30 days is 1 May.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-lngMonthDays + 1);
                                    }
                                    else
                                    {
                                        // Otherwise the period starts on the day after the same
                                        // date one month earlier: 15 May gives 16 April. AddMonths
                                        // clamps to a shorter month, so 30 March goes to 28
                                        // February in a non-leap year and then to 1 March.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-1);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                    }

                                    blnReturn = true;
                                    break;
                                case "Quarterly":
                                    // A month-end pay date covers three whole calendar months: 30
                                    // June goes to 1 June and then two months back to 1 April.
                                    if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                    {
                                        lngMonthDays = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);

                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-lngMonthDays + 1);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                    }
                                    else
                                    {
                                        // Otherwise three months back plus one day: 15 June gives
                                        // 16 March.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-3);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                    }

                                    blnReturn = true;
                                    break;
                                case "Half-Yearly":
                                    // A month-end pay date covers six whole calendar months: 30
                                    // September goes to 1 September and then five months back to 1
                                    // April.
                                    if (vdtmPayDate.Day == System.DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                    {
                                        lngMonthDays = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);

                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-lngMonthDays + 1);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                    }
                                    else
                                    {
                                        // Otherwise six months back plus one day: 15 September
                                        // gives 16 March.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-6);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                    }

                                    blnReturn = true;
                                    break;
                                case "Annual":
                                    // Annual has no month-end rule: 31 March 2024 goes back to 31
                                    // March 2023 and starts on 1 April 2023. A leap-day pay date,
                                    // 29 February 2024, goes to 28 February 2023 and starts on 1
                                    // March 2023.
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-12);
                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);

                                    blnReturn = true;
                                    break;
                            }

                            // As with the week-based spans, the end is the pay date whenever
                            // definition 3 is not used.
                            rdtmPayReferencePeriodEnd = vdtmPayDate;
                        }

                        break;


                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnReturn = false;

                // Both catches pass the exception on, so callers see database and other failures
                // as exceptions rather than as a false result.
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnReturn = false;

                throw exp;
            }

            return blnReturn;
        }

        /// <summary>
        /// Tax week or month from payslip date
        /// </summary>
        public Boolean GetTaxWMFromPayslipDate(DateTime vdtmDateToCheck, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, ref Int32 rlngTaxPeriod)
        {
            // The result is true unless an exception is thrown, because every frequency produces
            // some period. The period itself comes back in rlngTaxPeriod.
            Boolean blnReturn = true;
            try
            {
                //If Is a Weekly frequency
                if (
                    (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.weekly)
                    || (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.twoWeekly)
                    || (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.fourWeekly)
                    )
                {
                    // Whole weeks since the tax-year start, plus one, so that date itself gives
                    // week 1. For example, a date 14 days on gives 14 / 7 = 2 and the week is 3.
                    // Dates before that base give zero or a negative week.
                    rlngTaxPeriod = Convert.ToInt32(Math.Truncate((vdtmDateToCheck - DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart).TotalDays / 7)) + 1;

                    // Two-weekly periods round an odd week up to the next even week: week 3
                    // becomes 4, and week 4 stays 4.
                    if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.twoWeekly) && ((rlngTaxPeriod % 2) != 0))
                    {
                        rlngTaxPeriod = rlngTaxPeriod + 1;
                    }
                    else if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.fourWeekly) && ((rlngTaxPeriod % 4) != 0))
                    {
                        // Four-weekly periods round up to the next multiple of 4. A remainder of 3
                        // adds 1, a remainder of 2 adds 2, and a remainder of 1 adds 3, so weeks
                        // 5, 6 and 7 all become 8.
                        if ((rlngTaxPeriod % 4) == 3)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else if ((rlngTaxPeriod % 4) == 2)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 3;
                        }
                    }
                    if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.twoWeekly) && rlngTaxPeriod == 53)
                    {
                        rlngTaxPeriod = 54;
                    }
                    else if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.fourWeekly) && rlngTaxPeriod == 53)
                    {
                        rlngTaxPeriod = 56;
                    }
                }
                else
                {
                    //If Is a Monthly, Quarterly, Half-Yearly or Annual frequency
                    rlngTaxPeriod = vdtmDateToCheck.Month;

                    // Calendar months become tax months counted from April: April gives 1,
                    // December gives 9, January gives 10 and March gives 12.
                    if (rlngTaxPeriod < 4)
                    {
                        rlngTaxPeriod = rlngTaxPeriod + 9;
                    }
                    else
                    {
                        rlngTaxPeriod = rlngTaxPeriod - 3;
                    }

                    // Tax months begin on the 6th, so days 1 to 5 belong to the month before: 5
                    // May gives 1 and 6 May gives 2, and 3 January gives 9.
                    if (vdtmDateToCheck.Day < 6)
                    {
                        rlngTaxPeriod = rlngTaxPeriod - 1;
                    }
                    // Days 1 to 5 April come out as 0 from the steps above and are moved to 12,
                    // the last month of the tax year before.
                    if (vdtmDateToCheck.Month == 4 && vdtmDateToCheck.Day < 6)
                    {
                        rlngTaxPeriod = 12;
                    }

                    // Quarterly rounds up to the next multiple of 3: months 4 and 5 become 6, and
                    // month 7 becomes 9. A multiple of 3 is kept as it is.
                    if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.quarterly) && ((rlngTaxPeriod % 3) != 0))
                    {
                        if ((rlngTaxPeriod % 3) == 2)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                    }
                    else if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.halfYearly) && ((rlngTaxPeriod % 6) != 0))
                    {
                        // A half-yearly date before 6 October falls in period 6, and any later
                        // date falls in period 12. The year comes from the current tax-year start,
                        // not from the date being checked, so dates in the next calendar year all
                        // land in period 12.
                        if (vdtmDateToCheck < Convert.ToDateTime("06/10/" + DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.Year.ToString()))
                        {
                            rlngTaxPeriod = 6;
                        }
                        else
                        {
                            rlngTaxPeriod = 12;
                        }
                    }
                    else if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.annually))
                    {
                        // Annual pay falls in tax month 12 whatever the date, replacing the month
                        // worked out above.
                        rlngTaxPeriod = 12;
                    }

                }
            }
            catch (System.Data.SqlClient.SqlException exp)
            {
                throw exp;
            }
            catch (Exception exp)
            {
                throw exp;
            }

            return blnReturn;
        }

        /// <summary>
        /// Tax week or month from payslip date upto next year tax start date
        /// </summary>
        public Boolean GetTaxWMForNextYearFromPayslipDate(DateTime vdtmDateToCheck, DateTime dtmTaxYearStartNextYear, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, ref Int32 rlngTaxPeriod)
        {
            // Uses the same rounding rules as GetTaxWMFromPayslipDate. The week count, however, is
            // measured from the supplied next-year tax-year start, or from one year before it, and
            // the half-yearly 6 October boundary takes that supplied date's year.
            Boolean blnReturn = true;

            try
            {
                //If Is a Weekly frequency
                if (
                    (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.weekly)
                    || (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.twoWeekly)
                    || (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.fourWeekly)
                    )
                {
                    if (vdtmDateToCheck <= dtmTaxYearStartNextYear)
                    {
                        // A date on or before the next tax-year start is still counted from the
                        // start of the tax year before it. Only dates after it restart at week 1 from the
                        // next tax-year start. For example, 7 days after that start gives week 2.
                        rlngTaxPeriod = Convert.ToInt32(Math.Truncate((vdtmDateToCheck - dtmTaxYearStartNextYear.AddYears(-1)).TotalDays / 7)) + 1;
                    }
                    else
                    {
                        rlngTaxPeriod = Convert.ToInt32(Math.Truncate((vdtmDateToCheck - dtmTaxYearStartNextYear).TotalDays / 7)) + 1;
                    }

                    // The results are rounded to the end of a two-week or four-week cycle as in
                    // GetTaxWMFromPayslipDate: week 2 of a four-weekly frequency becomes 4.
                    if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.twoWeekly) && ((rlngTaxPeriod % 2) != 0))
                    {
                        rlngTaxPeriod = rlngTaxPeriod + 1;
                    }
                    else if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.fourWeekly) && ((rlngTaxPeriod % 4) != 0))
                    {
                        if ((rlngTaxPeriod % 4) == 3)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else if ((rlngTaxPeriod % 4) == 2)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 3;
                        }
                    }
                    if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.twoWeekly) && rlngTaxPeriod == 53)
                    {
                        rlngTaxPeriod = 54;
                    }
                    else if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.fourWeekly) && rlngTaxPeriod == 53)
                    {
                        rlngTaxPeriod = 56;
                    }
                }
                else
                {
                    //If Is a Monthly, Quarterly, Half-Yearly or Annual frequency
                    rlngTaxPeriod = vdtmDateToCheck.Month;

                    // The month mapping and the shift for days 1 to 5 work as in
                    // GetTaxWMFromPayslipDate: 3 January gives 10 and then 9.
                    if (rlngTaxPeriod < 4)
                    {
                        rlngTaxPeriod = rlngTaxPeriod + 9;
                    }
                    else
                    {
                        rlngTaxPeriod = rlngTaxPeriod - 3;
                    }

                    if (vdtmDateToCheck.Day < 6)
                    {
                        rlngTaxPeriod = rlngTaxPeriod - 1;
                    }

                    if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.quarterly) && ((rlngTaxPeriod % 3) != 0))
                    {
                        if ((rlngTaxPeriod % 3) == 2)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                    }
                    else if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.halfYearly) && ((rlngTaxPeriod % 6) != 0))
                    {
                        // The boundary year comes from dtmTaxYearStartNextYear, so a half-yearly
                        // date before 6 October of that year falls in period 6 and any later date
                        // falls in period 12.
                        if (vdtmDateToCheck < Convert.ToDateTime("06/10/" + dtmTaxYearStartNextYear.Year.ToString()))
                        {
                            rlngTaxPeriod = 6;
                        }
                        else
                        {
                            rlngTaxPeriod = 12;
                        }
                    }
                    else if ((venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.annually))
                    {
                        rlngTaxPeriod = 12;
                    }

                }
            }
            catch (System.Data.SqlClient.SqlException exp)
            {
                throw exp;
            }
            catch (Exception exp)
            {
                throw exp;
            }

            return blnReturn;
        }

        /// <summary>
        /// Asks the company calendar class for the frequency to supply the payslip date for the
        /// previous period from vintPayPeriod. Weekly, two-weekly and four-weekly each have their
        /// own class. Monthly, quarterly, half-yearly and annual all go to the month calendar,
        /// which also receives the frequency. Any frequency without a case returns false and leaves
        /// rdtmPayslipDate as passed in.
        /// </summary>
        public Boolean GetPreviousPeriodPayslipDate(Int32 vlngPKCompany, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, Int32 vintPayPeriod, ref DateTime rdtmPayslipDate)
        {
            Boolean blnReturn = true;

            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek clsCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek clsCompanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek clsCompanyFourWeek = new clsCompanyFourWeek();

            try
            {
                switch (venmPayFrequency)
                {
                    case DraleRix.Payroll.Enums.PayFrequency.twoWeekly:
                        blnReturn = clsCompanyTwoWeek.GetPayslipDateForPreviousTwoWeekFromPayPeriod(vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.fourWeekly:
                        blnReturn = clsCompanyFourWeek.GetPayslipDateForPreviousFourWeekFromPayPeriod(vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.annually:
                        blnReturn = clsCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod(vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.halfYearly:
                        blnReturn = clsCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod(vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.monthly:
                        blnReturn = clsCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod(vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.quarterly:
                        blnReturn = clsCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod(vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.weekly:
                        blnReturn = clsCompanyWeek.GetPayslipDateForPreviousWeekFromPayPeriod(vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    default:
                        blnReturn = false;
                        break;
                }

            }
            catch (Exception exp)
            {
                throw exp;
            }
            return blnReturn;
        }

        /// <summary>
        /// Reads the pay date of a numbered pay period from the company calendar matching the
        /// frequency description. Weekly, 2-weekly and 4-weekly use their own tables, and any other
        /// non-empty text uses the month table. An empty description returns false. When a lookup
        /// reports success, the first row of the filled table supplies dtmPayDate. On failure,
        /// dtmPayDate keeps the caller's value.
        /// </summary>
        public Boolean GetPayslipDateFromPayPeriod(string vstrPayFrequency, Int32 vlngPayPeriod, Int32 vlngPKCompany, ref DateTime dtmPayDate)
        {
            Boolean blnReturn = false;

            clsCompany objclsCompany = new clsCompany();
            workDatasets.dstCompany.tblCompanyDataTable dstCompany = new workDatasets.dstCompany.tblCompanyDataTable();
            workDatasets.dstCompany.tblCompanyRow dr;
            clsPay objclsPay = new clsPay();

            clsCompanyMonth objclsCompanyMonth = new clsCompanyMonth();
            workDatasets.dstCompanyMonth.tblCompanyMonthDataTable dstCompanyMonth = new workDatasets.dstCompanyMonth.tblCompanyMonthDataTable();
            workDatasets.dstCompanyMonth.tblCompanyMonthRow drm;

            clsCompanyWeek objclsCompanyWeek = new clsCompanyWeek();
            workDatasets.dstCompanyWeek.tblCompanyWeekDataTable dstCompanyWeek = new workDatasets.dstCompanyWeek.tblCompanyWeekDataTable();
            workDatasets.dstCompanyWeek.tblCompanyWeekRow drw;

            clsCompanyTwoWeek objclsCompanyTwoWeek = new clsCompanyTwoWeek();
            workDatasets.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dstCompanyTwoWeek = new workDatasets.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            workDatasets.dstCompanyTwoWeek.tblCompanyTwoWeekRow drtw;

            clsCompanyFourWeek objclsCompanyFourWeek = new clsCompanyFourWeek();
            workDatasets.dstCompanyFourWeek.tblCompanyFourWeekDataTable dstCompanyFourWeek = new workDatasets.dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            workDatasets.dstCompanyFourWeek.tblCompanyFourWeekRow drfw;

            Int32 i = 0;

            try
            {
                if (vstrPayFrequency != "")
                {

                    // The description is compared as exact text, so a differently cased "weekly"
                    // falls through to the month table in the last branch.
                    if (vstrPayFrequency == "Weekly")
                    {
                        if (objclsCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dstCompanyWeek, vlngPKCompany, vlngPayPeriod) == true)
                        {
                            drw = (workDatasets.dstCompanyWeek.tblCompanyWeekRow)dstCompanyWeek.Rows[0];
                            dtmPayDate = drw.dtmPayDate;
                            blnReturn = true;
                        }
                        else
                            blnReturn = false;
                    }
                    else if (vstrPayFrequency == "2-weekly")
                    {
                        if (objclsCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dstCompanyTwoWeek, vlngPKCompany, vlngPayPeriod) == true)
                        {
                            drtw = (workDatasets.dstCompanyTwoWeek.tblCompanyTwoWeekRow)dstCompanyTwoWeek.Rows[0];
                            dtmPayDate = drtw.dtmPayDate;
                            blnReturn = true;
                        }
                        else
                        {
                            // A two-weekly period number that has no row is retried once as the
                            // next number, so period 3 is looked up again as 4.
                            vlngPayPeriod = vlngPayPeriod + 1;

                            if (objclsCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dstCompanyTwoWeek, vlngPKCompany, vlngPayPeriod) == true)
                            {
                                drtw = (workDatasets.dstCompanyTwoWeek.tblCompanyTwoWeekRow)dstCompanyTwoWeek.Rows[0];
                                dtmPayDate = drtw.dtmPayDate;
                                blnReturn = true;
                            }
                            else
                                blnReturn = false;
                        }
                    }
                    else if (vstrPayFrequency == "4-weekly")
                    {
                        if (objclsCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dstCompanyFourWeek, vlngPKCompany, vlngPayPeriod) == true)
                        {
                            drfw = (workDatasets.dstCompanyFourWeek.tblCompanyFourWeekRow)dstCompanyFourWeek.Rows[0];
                            dtmPayDate = drfw.dtmPayDate;
                            blnReturn = true;
                        }
                        else
                        {
                            // When the period has no four-week row, up to four following numbers
                            // are tried in turn, stopping at the first that is found: period 5
                            // tries 6, 7, 8 and then 9. If none is found, the result stays false.
                            blnReturn = false;
                            do
                            {
                                i = i + 1;
                                vlngPayPeriod = vlngPayPeriod + 1;
                                if (objclsCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dstCompanyFourWeek, vlngPKCompany, vlngPayPeriod) == true)
                                {
                                    drfw = (workDatasets.dstCompanyFourWeek.tblCompanyFourWeekRow)dstCompanyFourWeek.Rows[0];
                                    dtmPayDate = drfw.dtmPayDate;
                                    blnReturn = true;
                                    break;
                                }
                            } while (blnReturn == false && i < 4);

                        }
                    }
                    else
                    {

                        // Every other description, including Monthly, Quarterly, Half-Yearly and
                        // Annual, reads the month calendar with the period number and takes its
                        // pay date.
                        if (objclsCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dstCompanyMonth, vlngPKCompany, vlngPayPeriod) == true)
                        {
                            drm = (workDatasets.dstCompanyMonth.tblCompanyMonthRow)dstCompanyMonth.Rows[0];
                            dtmPayDate = drm.dtmPayDate;
                            blnReturn = true;
                        }
                        else
                            blnReturn = false;
                    }
                }
                else
                    blnReturn = false;
            }
            catch (System.Exception exp)
            {
                blnReturn = false;
                throw exp;
            }
            return blnReturn;
        }

        /// <summary>
        /// Chooses how to find a payslip date by whether dtmPeriodDate lies beyond one year after
        /// the current tax-year start. Up to that point, the period number is looked up through
        /// GetPayslipDateFromPayPeriod. Beyond it, week-based frequencies go to GetNextPayslipDate
        /// with the date. Other frequencies build the date from the company's monthly payslip
        /// setting, and a setting without a case adds a critical message to lsBLLMessages.
        /// </summary>
        public Boolean GetPayslipDateFromPayPeriodMultiTaxYear(DateTime dtmPeriodDate, string vstrPayFrequency, Int32 vlngPayPeriod, Int32 vlngPKCompany, ref DateTime dtmPayDate, ref System.Collections.Generic.List<clsBLLMessage> lsBLLMessages)
        {
            // Starts true, so the monthly settings branch returns true even in its default case,
            // where dtmPayDate is not set and a message is added instead.
            Boolean blnReturn = true;

            clsBLLMessage clsBLLMessage = new clsBLLMessage();
            DraleRix.Generic.clsDate objclsUtility = new DraleRix.Generic.clsDate();

            try
            {
                // Exact text match. Any other description, including an empty one, goes through
                // the company monthly settings branch.
                if (vstrPayFrequency == "Weekly" || vstrPayFrequency == "2-weekly" || vstrPayFrequency == "4-weekly" )
                {

                    // The test is strictly after, so a date exactly one year after the tax-year
                    // start still uses the period lookup.
                    if (dtmPeriodDate > DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1))
                    {
                        //If Pay Date go in to the Year after the Tax Year
                        blnReturn = GetNextPayslipDate(vlngPKCompany, vstrPayFrequency, dtmPeriodDate, ref dtmPayDate);
                    }
                    else
                    {
                        blnReturn = GetPayslipDateFromPayPeriod(vstrPayFrequency, vlngPayPeriod, vlngPKCompany, ref dtmPayDate);
                    }
                }
                else
                {
                    //Get the payday from the company setting

                    workDatasets.dstCompany.tblCompanyRow drCompany;

                    // The company row is read for both branches but used only when the date is
                    // past the current tax year. If the lookup fails, GetCompanyRow returns a
                    // blank new row rather than null.
                    drCompany = GetCompanyRow(vlngPKCompany);

                    if (dtmPeriodDate > DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1))
                    {
                        //If Pay Date go in to the Year after the Tax Year
                        switch (drCompany.lngenmMonthlyPayslipDateSetting)
                        {
                            case (Int32)DraleRix.Payroll.Enums.MonthlyPayslipDateSetting.percentageInMonth:

                                // Passes the company's configured week in month and day of week,
                                // with dtmPeriodDate, to the date utility, which picks a date in
                                // that date's month.
                                dtmPayDate = objclsUtility.
                                    GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth
                                    ((DraleRix.Payroll.Calendar.Enums.WeekInMonth)drCompany.lngenmWeekInMonth
                                    , (DraleRix.Payroll.Calendar.Enums.DayOfWeek)drCompany.lngenmDayOfWeek
                                    , dtmPeriodDate);

                                break;
                            case (Int32)DraleRix.Payroll.Enums.MonthlyPayslipDateSetting.dayOfTheMonth:
                                // A configured day that does not exist in that month, for
                                // example day 31 in April, becomes the last day of the month.
                                dtmPayDate = new DateTime(dtmPeriodDate.Year, dtmPeriodDate.Month, Math.Min(drCompany.lngDayOfMonth, DateTime.DaysInMonth(dtmPeriodDate.Year, dtmPeriodDate.Month)));
                                break;
                            case (Int32)DraleRix.Payroll.Enums.MonthlyPayslipDateSetting.lastCalendarDay:
                                // The date utility supplies the last day of the month that
                                // contains dtmPeriodDate.
                                dtmPayDate = objclsUtility.GetDateOfLastDayOfTheMonth(dtmPeriodDate);
                                break;
                            default:
                                // A setting value with no case here produces no date. Instead, it
                                // records a critical message that names the company and the screen
                                // where the calendar is maintained.
                                clsBLLMessage.MessageTitle = "Calendar Date Settings";
                                clsBLLMessage.MessageDescription = "Monthly calendar date settings are missing for company " + drCompany.strCompanyName + ".";
                                clsBLLMessage.MessageLocation = "Company Maintenance > Calendar";
                                clsBLLMessage.MessageType = OBROTOR.clsEnum.enmMessageType.Critical;
                                lsBLLMessages.Add(clsBLLMessage);
                                break;
                        }


                    }
                    else
                    {
                        blnReturn = GetPayslipDateFromPayPeriod(vstrPayFrequency, vlngPayPeriod, vlngPKCompany, ref dtmPayDate);
                    }
                }
            }
            catch (System.Exception exp)
            {
                blnReturn = false;
                throw exp;
            }

            return blnReturn;
        }

        /// <summary>
        /// Returns the company's row by key. The row starts as a new, detached row of an empty
        /// table, so when clsCompany.GetCompanyRow reports failure the caller gets that blank row
        /// instead of null, and it carries no company data.
        /// </summary>
        private QUAVOLIX.Datasets.Standard.dstCompany.tblCompanyRow GetCompanyRow(Int32 vlngPKCompany)
        {

            Boolean blnReturn = true;
            clsCompany clsCompany = new clsCompany();
            QUAVOLIX.Datasets.Standard.dstCompany.tblCompanyDataTable dt = new QUAVOLIX.Datasets.Standard.dstCompany.tblCompanyDataTable();
            QUAVOLIX.Datasets.Standard.dstCompany.tblCompanyRow dr = (QUAVOLIX.Datasets.Standard.dstCompany.tblCompanyRow)dt.NewRow();


            try
            {
                blnReturn = clsCompany.GetCompanyRow(vlngPKCompany, ref dt);

                if (blnReturn == true)
                {
                    // Only the first row of the filled table is returned.
                    dr = (QUAVOLIX.Datasets.Standard.dstCompany.tblCompanyRow)dt[0];
                }

            }
            catch (System.Data.SqlClient.SqlException exp)
            {
                throw exp;
            }
            catch (Exception exp)
            {
                throw exp;
            }

            return dr;

        }

        /// <summary>
        /// Finds the next payslip date from vdtmDate in the company calendar for the frequency,
        /// taking the pay date of the row that the GetNext...RowByDate lookup returns. When no row
        /// is found, week-based frequencies step on from the last calendar row by the next-year tax
        /// week. Month-based frequencies instead add the frequency's length in months to vdtmDate,
        /// but they still return false.
        /// </summary>
        public Boolean GetNextPayslipDate(Int32 intPKCompany, String strPayFrequency, DateTime vdtmDate, ref DateTime rdtmPayslipDate)
        {
            Boolean blnReturn = true;
            // Defaults to 1 and is replaced by the next-year tax week only when the projection
            // below runs. If the projection is skipped, this value is never used.
            Int32 vlngNWM = 1;

            DraleRix.Generic.clsDate clsUtils = new DraleRix.Generic.clsDate();
            QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dstCompanyMonth = new QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
            QUAVOLIX.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable dstCompanyWeek = new QUAVOLIX.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable();
            QUAVOLIX.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dstCompanyTwoWeek = new QUAVOLIX.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            QUAVOLIX.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable dstCompanyFourWeek = new QUAVOLIX.Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek clsCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek clsCompanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek clsCompanyFourWeek = new clsCompanyFourWeek();

            // Set before any lookup so every path leaves a date in the ref parameter. A frequency
            // with no case matches nothing and returns true with vdtmDate unchanged.
            rdtmPayslipDate = vdtmDate;

            switch (strPayFrequency)
            {
                case "Weekly":
                    blnReturn = clsCompanyWeek.GetNextCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dstCompanyWeek);
                    if (blnReturn)
                    {
                        if (dstCompanyWeek.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dstCompanyWeek[0].dtmPayDate;
                            // This break leaves the whole case, so the projection below runs only
                            // when the lookup failed or returned no rows.
                            break;
                        }
                    }
                    blnReturn = false;


                    if (!blnReturn)
                    {
                        // The last week row found by date is the anchor. The week number counted
                        // from the next tax-year start says how many weeks to step on from it.
                        blnReturn = clsCompanyWeek.GetLastCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dstCompanyWeek);

                        // The date is projected only when the last-row lookup found a row, so
                        // dstCompanyWeek[0] is never read from an empty table.
                        blnReturn = blnReturn && dstCompanyWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1), DraleRix.Payroll.Enums.PayFrequency.weekly, ref vlngNWM);
                        if (blnReturn)
                        {
                            // Steps on by whole weeks: a date 14 days after the next tax-year
                            // start gives week 3, so the result is the last row's pay date plus 21
                            // days.
                            rdtmPayslipDate = dstCompanyWeek[0].dtmPayDate.AddDays(7 * vlngNWM);
                        }
                    }
                    break;

                case "2-weekly":

                    blnReturn = clsCompanyTwoWeek.GetNextCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dstCompanyTwoWeek);
                    if (blnReturn)
                    {
                        if (dstCompanyTwoWeek.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dstCompanyTwoWeek[0].dtmPayDate;
                            break;
                        }
                    }

                    blnReturn = false;
                    if (!blnReturn)
                    {
                        // Same projection as the weekly case, anchored on the last two-week row.
                        blnReturn = clsCompanyTwoWeek.GetLastCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dstCompanyTwoWeek);

                        blnReturn = blnReturn && dstCompanyTwoWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1), DraleRix.Payroll.Enums.PayFrequency.twoWeekly, ref vlngNWM);
                        if (blnReturn)
                        {
                            // The week number has already been rounded up to even, so 14 days
                            // after the next tax-year start gives week 3, which becomes 4, and 28
                            // days are added to the last row's pay date.
                            rdtmPayslipDate = dstCompanyTwoWeek[0].dtmPayDate.AddDays(7 * vlngNWM);
                        }
                    }

                    break;

                case "4-weekly":

                    blnReturn = clsCompanyFourWeek.GetNextCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dstCompanyFourWeek);
                    if (blnReturn)
                    {
                        if (dstCompanyFourWeek.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dstCompanyFourWeek[0].dtmPayDate;
                            break;
                        }
                    }

                    blnReturn = false;
                    if (!blnReturn)
                    {
                        // Same projection anchored on the last four-week row.
                        blnReturn = clsCompanyFourWeek.GetLastCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dstCompanyFourWeek);

                        blnReturn = blnReturn && dstCompanyFourWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1), DraleRix.Payroll.Enums.PayFrequency.fourWeekly, ref vlngNWM);
                        if (blnReturn)
                        {
                            // The week number has been rounded up to a multiple of 4: week 5
                            // becomes 8, so 56 days are added to the last row's pay date.
                            rdtmPayslipDate = dstCompanyFourWeek[0].dtmPayDate.AddDays(7 * vlngNWM);
                        }
                    }

                    break;

                case "Monthly":
                    // All month-based frequencies read the month calendar; only the length of the
                    // fallback step differs between them.
                    blnReturn = clsCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dstCompanyMonth);
                    if (blnReturn)
                    {
                        if (dstCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dstCompanyMonth[0].dtmPayDate;
                            break;
                        }
                    }

                    blnReturn = false;
                    if (!blnReturn)
                    {
                        // Without a month row the date is one month on from vdtmDate, clamped to a
                        // shorter month, so 31 January gives the end of February. blnReturn stays
                        // false, however, so the caller sees a failed lookup.
                        rdtmPayslipDate = vdtmDate.AddMonths(1);
                    }

                    break;

                case "Quarterly":
                    blnReturn = clsCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dstCompanyMonth);
                    if (blnReturn)
                    {
                        if (dstCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dstCompanyMonth[0].dtmPayDate;
                            break;
                        }
                    }

                    blnReturn = false;
                    if (!blnReturn)
                    {
                        // The quarterly fallback steps three months: 15 January gives 15 April,
                        // again with a false result.
                        rdtmPayslipDate = vdtmDate.AddMonths(3);
                    }

                    break;

                case "Half-Yearly":
                    blnReturn = clsCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dstCompanyMonth);
                    if (blnReturn)
                    {
                        if (dstCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dstCompanyMonth[0].dtmPayDate;
                            break;
                        }
                    }

                    blnReturn = false;
                    if (!blnReturn)
                    {
                        // The half-yearly fallback steps six months from vdtmDate and also returns
                        // false.
                        rdtmPayslipDate = vdtmDate.AddMonths(6);
                    }
                    break;

                case "Annual":
                    blnReturn = clsCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dstCompanyMonth);
                    if (blnReturn)
                    {
                        if (dstCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dstCompanyMonth[0].dtmPayDate;
                            break;
                        }
                    }

                    blnReturn = false;
                    if (!blnReturn)
                    {
                        // The annual fallback steps twelve months. A date of 29 February moves to
                        // 28 February of the following year, and the result is false.
                        rdtmPayslipDate = vdtmDate.AddMonths(12);
                    }
                    break;
            }

            return blnReturn;
        }
    }
}
