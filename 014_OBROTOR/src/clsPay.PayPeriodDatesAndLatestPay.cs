/*
 * Works out payslip dates, pay-period start and end dates and tax-period boundaries for a company,
 * and wraps a set of pay-table reads and one delete done through clsDALPay. Most date methods
 * switch on a pay frequency, given as an exact string such as "Weekly" or "2-weekly" or as the
 * PayFrequency enum. Each frequency reads the company's week, two-week, four-week or month period
 * table, and a stored row is preferred when one exists. When the table has no matching row, the
 * date is projected by day or month arithmetic from a known row or from the input date. Every
 * method creates its own helper objects and data tables, so no state is kept between calls; the
 * only shared value read is the static clsConstTaxYear.dtmTaxYearStart. An exception in any step
 * reaches the caller, because every catch block rethrows it.
 */
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using CyteFenDAL;
using DraleRix.Generic;
using DraleRix.Generic.Constants;
using DraleRix.Payroll;
using DraleRix.Payroll.Enums;
using System;
using System.Linq;

namespace OBROTOR
{
    public partial class clsPay
    {
        /// <returns>true if success false if no rows found</returns>
        public bool GetLastPayslipDate(int intPKCompany, string strPayFrequency, DateTime vdtmDate, ref DateTime rdtmPayslipDate)
        {
            // The answer is the pay date of the row that the frequency's GetLast...RowByDate
            // lookup returns for vdtmDate, or a date derived from vdtmDate when that lookup brings
            // back no row. The bool returned is the result of the last lookup made, so it can be
            // true even when no date was written.
            bool blnSQLSucceeded = true;
            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            // Frequency strings must match exactly, including case. An unmatched string falls to
            // default: rdtmPayslipDate is left as the caller passed it and true is returned.
            switch (strPayFrequency)
            {
                case "Weekly":
                    blnSQLSucceeded = objCompanyWeek.GetLastCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);
                    // Whether rows came back decides this branch, not the bool from the lookup, so
                    // a successful but empty lookup still goes to the fallback.
                    if (dtCompanyWeek.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                    }
                    else
                    {
                        // In the fallback, the next row only serves as an anchor for the
                        // arithmetic below. Reading row [0] after a true result assumes that
                        // success means at least one row.
                        blnSQLSucceeded = objCompanyWeek.GetNextCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);
                        if (blnSQLSucceeded)
                        {
                            // With d = (pay date − vdtmDate) in fractional days, the sum is pay
                            // date − (d/7 + 1)·7 days, which is vdtmDate − 7 days whatever the
                            // gap. For example, a pay date 10 days later gives 10/7 + 1 ≈ 2.43,
                            // and 2.43 × −7 = −17 days, which lands 7 days before vdtmDate.
                            rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate.AddDays(((dtCompanyWeek[0].dtmPayDate - vdtmDate).TotalDays / 7 + 1) * -7);
                        }
                    }
                    break;

                case "2-weekly":
                    blnSQLSucceeded = objCompanyTwoWeek.GetLastCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);
                    if (dtCompanyTwoWeek.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                    }
                    else
                    {
                        blnSQLSucceeded = objCompanyTwoWeek.GetNextCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);
                        if (blnSQLSucceeded)
                        {
                            // Same shape with +2, so the result is vdtmDate − 14 days. For
                            // example, a pay date 21 days later gives (3 + 2) × −7 = −35 days, and
                            // 21 − 35 = −14.
                            rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate.AddDays(((dtCompanyTwoWeek[0].dtmPayDate - vdtmDate).TotalDays / 7 + 2) * -7);
                        }
                    }
                    break;

                case "4-weekly":
                    blnSQLSucceeded = objCompanyFourWeek.GetLastCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyFourWeek);
                    if (dtCompanyFourWeek.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                    }
                    else
                    {
                        blnSQLSucceeded = objCompanyFourWeek.GetNextCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyFourWeek);
                        if (blnSQLSucceeded)
                        {
                            // Same shape with +4, so the result is vdtmDate − 28 days. For
                            // example, a pay date 7 days later gives (1 + 4) × −7 = −35 days, and
                            // 7 − 35 = −28.
                            rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate.AddDays(((dtCompanyFourWeek[0].dtmPayDate - vdtmDate).TotalDays / 7 + 4) * -7);
                        }
                    }
                    break;

                case "Monthly":
                    blnSQLSucceeded = objCompanyMonth.GetLastCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (dtCompanyMonth.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                    }
                    else
                    {
                        // Monthly has no next-row lookup. The one-month step runs only when the
                        // last-row lookup reported success; on failure the output is untouched and
                        // false is returned.
                        if (blnSQLSucceeded)
                        {
                            // AddMonths keeps the day number and clamps it to the target month, so
                            // 15 Mar gives 15 Feb and 31 Mar gives 28 or 29 Feb.
                            rdtmPayslipDate = vdtmDate.AddMonths(-1);
                        }
                    }
                    break;

                case "Quarterly":
                    // Quarterly, half-yearly and annual all read the company month table, the same
                    // one monthly uses.
                    blnSQLSucceeded = objCompanyMonth.GetLastCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (dtCompanyMonth.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                    }
                    else
                    {
                        // Unlike monthly, this fallback is applied even if the lookup failed,
                        // while the return value still carries that failed result.
                        rdtmPayslipDate = vdtmDate.AddMonths(-3);
                    }
                    break;

                case "Half-Yearly":
                    blnSQLSucceeded = objCompanyMonth.GetLastCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (dtCompanyMonth.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                    }
                    else
                    {
                        // Six calendar months back, with the same day clamping, so 31 Aug gives 28
                        // or 29 Feb.
                        rdtmPayslipDate = vdtmDate.AddMonths(-6);
                    }
                    break;

                case "Annual":
                    blnSQLSucceeded = objCompanyMonth.GetLastCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (dtCompanyMonth.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                    }
                    else
                    {
                        // Twelve months back keeps the same day, except that 29 Feb gives 28 Feb
                        // of the year before.
                        rdtmPayslipDate = vdtmDate.AddMonths(-12);
                    }
                    break;

                default:
                    break;
            }

            // This is true on the default path and otherwise whatever the last period-table call
            // returned.
            return blnSQLSucceeded;
        }


        /// <returns>true if success false if no rows found</returns>
        public bool GetStartAndEndOfTaxPeriod(int vintTaxWM, string strPayFrequency, bool blnNextTaxYear, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            // Nothing is read from the database here; both dates come from the GetStartOfTax...
            // and GetEndOfTax... helpers in clsPay. vintTaxWM goes to them as a tax week for the
            // three week-based frequencies and as a tax month for the others, and blnNextTaxYear
            // is forwarded unchanged.
            bool blnSQLSucceeded = true;
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            try
            {
                // An unknown frequency string leaves both ref dates unchanged and returns true.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        // Only the first argument of the start helper changes between weekly (1),
                        // 2-weekly (2) and 4-weekly (4). The end helper takes just the week
                        // number, so every week-based period ends at the end of tax week
                        // vintTaxWM.
                        dtmStartDate = GetStartOfTaxWeek(1, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;

                    case "2-weekly":
                        dtmStartDate = GetStartOfTaxWeek(2, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;

                    case "4-weekly":
                        dtmStartDate = GetStartOfTaxWeek(4, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Monthly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Quarterly":
                        // Quarterly, half-yearly and annual call the same month helpers as
                        // monthly, so the span they get is the single tax month vintTaxWM.
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Half-Yearly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Annual":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException objException)
            {
                // handle the SQL Exception
                blnSQLSucceeded = false;
                // Setting false before the rethrow never reaches the return, because the exception
                // leaves the method. The caller sees the exception, not a false result.
                throw objException;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }

            return blnSQLSucceeded;
        }

        /// <summary>
        /// This method determines the start date and end date of a pay period based on the original calculation data. It will return a next tax year week/month regardless of if tax year start date has passed.
        /// </summary>
        /// <returns>true if success false if no rows found</returns>
        public bool GetStartAndEndOfPayPeriodMultiTaxYear(bool blnNextTaxYear, int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime rdtmStartDate, ref DateTime rdtmEndDate, ref DateTime rdtmPayslipDateStart, ref DateTime rdtmPayslipDate)
        {
            // In next-year mode one fixed anchor row is read from the company's period table (week
            // 53, two-week 54, four-week 56, month 12). Dates for higher period numbers come from
            // shifting that row. The current tax year is handed to GetStartAndEndOfPayPeriod
            // instead.
            bool blnSQLSucceeded = true;
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyWeek objWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            // Holds how many period numbers vintPeriodNumber lies past the anchor. It counts weeks
            // for the week-based tables and months for the month table.
            int intDaysMultiplyer = 0;
            // Despite its prefix this is an int, set below to the number of days in the payslip
            // month.
            int dblDaysinMonth = 0;
            

            try
            {
                if (blnNextTaxYear)
                {
                    switch (strPayFrequency)
                    {
                        case "Weekly":
                            if (blnNextTaxYear)
                            {
                                // Week 53 is the anchor for every weekly request in this mode,
                                // whatever vintPeriodNumber is.
                                blnSQLSucceeded = objWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, 53);
                            }
                            else
                            {
                                blnSQLSucceeded = objWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, vintPeriodNumber);
                            }
                            // Reading row [0] after a true result assumes that a successful lookup
                            // returned at least one row.
                            if (blnSQLSucceeded)
                            {
                                rdtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                                rdtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                                rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                                // For example, period 55 gives a multiplier of 2, so start, end
                                // and pay date all move 14 days. Period numbers up to 53 get the
                                // anchor row's dates unchanged.
                                if (vintPeriodNumber > 53)
                                {
                                    intDaysMultiplyer = vintPeriodNumber - 53;
                                    rdtmStartDate = rdtmStartDate.AddDays(intDaysMultiplyer * 7);
                                    rdtmEndDate = rdtmEndDate.AddDays(intDaysMultiplyer * 7);
                                    rdtmPayslipDate = rdtmPayslipDate.AddDays(intDaysMultiplyer * 7);
                                }
                                // The payslip window is the seven days ending on the pay date,
                                // counted inclusively, so a pay date of the 14th gives a start of
                                // the 8th.
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-6);
                            }
                            break;

                        case "2-weekly":
                            if (blnNextTaxYear)
                            {
                                // Week 54 is the two-week anchor in this mode.
                                blnSQLSucceeded = objTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, 54);
                            }
                            else
                            {
                                blnSQLSucceeded = objTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber);
                            }
                            if (blnSQLSucceeded)
                            {
                                rdtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                                rdtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                                rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                                // Each number past 54 moves the dates by 7 days, not 14. For
                                // example, period 58 gives 4 × 7 = 28 days, so the two-week
                                // table's numbers step one week apart.
                                if (vintPeriodNumber > 54)
                                {
                                    intDaysMultiplyer = vintPeriodNumber - 54;
                                    rdtmStartDate = rdtmStartDate.AddDays(intDaysMultiplyer * 7);
                                    rdtmEndDate = rdtmEndDate.AddDays(intDaysMultiplyer * 7);
                                    rdtmPayslipDate = rdtmPayslipDate.AddDays(intDaysMultiplyer * 7);
                                }
                                // Pay date minus 13 gives an inclusive 14-day payslip window.
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-13);
                            }
                            break;

                        case "4-weekly":
                            if (blnNextTaxYear)
                            {
                                // Week 56 is the four-week anchor in this mode.
                                blnSQLSucceeded = objFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, 56);
                            }
                            else
                            {
                                blnSQLSucceeded = objFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber);
                            }
                            if (blnSQLSucceeded)
                            {
                                rdtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                                rdtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                                rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                                // As with the other week tables, each number past 56 is one 7-day
                                // step; period 60 moves all three dates 28 days.
                                if (vintPeriodNumber > 56)
                                {
                                    intDaysMultiplyer = vintPeriodNumber - 56;
                                    rdtmStartDate = rdtmStartDate.AddDays(intDaysMultiplyer * 7);
                                    rdtmEndDate = rdtmEndDate.AddDays(intDaysMultiplyer * 7);
                                    rdtmPayslipDate = rdtmPayslipDate.AddDays(intDaysMultiplyer * 7);
                                }
                                // Pay date minus 27 gives an inclusive 28-day payslip window.
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-27);
                            }
                            break;

                        case "Monthly":
                            if (blnNextTaxYear)
                            {
                                // Month 12 is the monthly anchor in this mode.
                                blnSQLSucceeded = objMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, 12);
                            }
                            else
                            {
                                blnSQLSucceeded = objMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber);
                            }
                            if (blnSQLSucceeded)
                            {
                                rdtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                                rdtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                                rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                                // Period 14 shifts every date by 2 months. AddMonths keeps the day
                                // number and clamps it to the month's length, so an end date of 30
                                // Apr shifted one month becomes 30 May, not 31 May.
                                if (vintPeriodNumber > 12)
                                {
                                    intDaysMultiplyer = vintPeriodNumber - 12;
                                    rdtmStartDate = rdtmStartDate.AddMonths(intDaysMultiplyer);
                                    rdtmEndDate = rdtmEndDate.AddMonths(intDaysMultiplyer);
                                    rdtmPayslipDate = rdtmPayslipDate.AddMonths(intDaysMultiplyer);
                                }
                                // The length of the month comes from the shifted pay date, not
                                // from the period's start or end dates.
                                dblDaysinMonth = DateTime.DaysInMonth(rdtmPayslipDate.Year, rdtmPayslipDate.Month);
                                // The start lies (days in month − 1) days before the pay date. For
                                // example, 31 Jan gives 31 days, then AddDays(−30), which is 1
                                // Jan; 28 Feb in a non-leap year gives AddDays(−27), which is 1
                                // Feb.
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays((-dblDaysinMonth) + 1);
                            }
                            break;

                        // Quarterly, half-yearly, annual and unknown strings reach here in
                        // next-year mode: all four ref dates stay as passed and true is returned.
                        default:
                            break;
                    }
                }
                else
                {
                    // For the current tax year the result of GetStartAndEndOfPayPeriod is
                    // returned to the caller.
                    blnSQLSucceeded = GetStartAndEndOfPayPeriod(vintPKCompany, vintPeriodNumber, strPayFrequency, ref rdtmStartDate, ref rdtmEndDate, ref rdtmPayslipDateStart, ref rdtmPayslipDate);
                }
            }
            catch (System.Data.SqlClient.SqlException objException)
            {
                // handle the SQL Exception
                blnSQLSucceeded = false;
                throw objException;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }

            return blnSQLSucceeded;
        }

        /// <returns>true if success false if no rows found</returns>
        public bool GetNextPayPeriodEndDate(int intPKCompany, string strPayFrequency, DateTime vdtmDate, ref DateTime rdtmPayPeriodEndDate)
        {
            bool blnSQLSucceeded = true;
            // Passed by ref to GetTaxWMForNextYearFromPayslipDate and read only when that call has
            // returned true.
            int intPeriodMuliplier = 1;

            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();

            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            // The output is preset so it is defined on every path. When no date can be found, and
            // for an unknown frequency string, the caller gets vdtmDate back.
            rdtmPayPeriodEndDate = vdtmDate;

            switch (strPayFrequency)
            {
                case "Weekly":
                    blnSQLSucceeded = objCompanyWeek.GetNextCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);
                    // A successful lookup with no rows is turned into false below, so an empty
                    // result and a failed call both lead into the same fallback.
                    if (blnSQLSucceeded)
                    {
                        if (dtCompanyWeek.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                            blnSQLSucceeded = true;
                        }
                        else
                        {
                            blnSQLSucceeded = false;
                        }
                    }
                    if (!blnSQLSucceeded)
                    {
                        // This overwrites dtCompanyWeek with the last row found by date, which
                        // becomes the base for the projection.
                        blnSQLSucceeded = objCompanyWeek.GetLastCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);
                        // The projection runs only when the last-row lookup succeeded and
                        // dtCompanyWeek holds a row. The tax year start
                        // plus one year is the start of the next tax year.
                        blnSQLSucceeded = blnSQLSucceeded && dtCompanyWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1), DraleRix.Payroll.Enums.PayFrequency.Weekly, ref intPeriodMuliplier);
                        if (blnSQLSucceeded)
                        {
                            // With a multiplier of 3, the result is the last row's week end plus
                            // 21 days. If any condition in the chain above is false, the output
                            // stays vdtmDate and false is returned.
                            rdtmPayPeriodEndDate = dtCompanyWeek[0].dtmWeekEndDate.AddDays(intPeriodMuliplier * 7);
                        }
                    }
                    break;

                case "2-weekly":
                    blnSQLSucceeded = objCompanyTwoWeek.GetNextCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);
                    if (blnSQLSucceeded)
                    {
                        if (dtCompanyTwoWeek.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                            blnSQLSucceeded = true;
                        }
                        else
                        {
                            blnSQLSucceeded = false;
                        }
                    }
                    if (blnSQLSucceeded == false)
                    {
                        blnSQLSucceeded = objCompanyTwoWeek.GetLastCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);
                        // As weekly, this projects only when the two-week table holds a row from the
                        // call above.
                        blnSQLSucceeded = blnSQLSucceeded && dtCompanyTwoWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1), DraleRix.Payroll.Enums.PayFrequency.Biweekly, ref intPeriodMuliplier);
                        if (blnSQLSucceeded)
                        {
                            // The two-week projection also uses 7 days per unit of the multiplier;
                            // a multiplier of 2 adds 14 days to the last row's end.
                            rdtmPayPeriodEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate.AddDays(intPeriodMuliplier * 7);
                        }
                    }
                    break;

                case "4-weekly":
                    blnSQLSucceeded = objCompanyFourWeek.GetNextCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyFourWeek);
                    if (blnSQLSucceeded)
                    {
                        if (dtCompanyFourWeek.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                            blnSQLSucceeded = true;
                        }
                        else
                        {
                            blnSQLSucceeded = false;
                        }
                    }
                    if (blnSQLSucceeded == false)
                    {
                        blnSQLSucceeded = objCompanyFourWeek.GetLastCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyFourWeek);
                        // As weekly, this projects only when the four-week table holds a row from the call
                        // above.
                        blnSQLSucceeded = blnSQLSucceeded && dtCompanyFourWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1), DraleRix.Payroll.Enums.PayFrequency.FourWeekly, ref intPeriodMuliplier);
                        if (blnSQLSucceeded)
                        {
                            // The four-week projection likewise adds multiplier × 7 days, so 4
                            // gives 28 days past the last row's end.
                            rdtmPayPeriodEndDate = dtCompanyFourWeek[0].dtmWeekEndDate.AddDays(intPeriodMuliplier * 7);
                        }
                    }
                    break;

                case "Monthly":
                    blnSQLSucceeded = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (blnSQLSucceeded)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                            blnSQLSucceeded = true;
                        }
                        else
                        {
                            blnSQLSucceeded = false;
                        }
                    }
                    // Monthly has no last-row projection: the fallback is one calendar month after
                    // vdtmDate. It still returns false, which lets the caller tell a table date
                    // from a computed one. For example, 31 Jan gives 28 or 29 Feb.
                    if (!blnSQLSucceeded)
                    {
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(1);
                    }

                    break;

                case "Quarterly":
                    // Quarterly, half-yearly and annual use the month table and take the first
                    // row's month end, exactly as monthly does; only their fallback step differs.
                    blnSQLSucceeded = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (blnSQLSucceeded)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                            blnSQLSucceeded = true;
                        }
                        else
                        {
                            blnSQLSucceeded = false;
                        }
                    }
                    if (!blnSQLSucceeded)
                    {
                        // Three calendar months after vdtmDate, with day clamping, and false is
                        // returned.
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(3);
                    }

                    break;

                case "Half-Yearly":
                    blnSQLSucceeded = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (blnSQLSucceeded)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                            blnSQLSucceeded = true;
                        }
                        else
                        {
                            blnSQLSucceeded = false;
                        }
                    }
                    if (!blnSQLSucceeded)
                    {
                        // Six calendar months after vdtmDate, with day clamping, and false is
                        // returned.
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(6);
                    }

                    break;

                case "Annual":
                    blnSQLSucceeded = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (blnSQLSucceeded)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                            blnSQLSucceeded = true;
                        }
                        else
                        {
                            blnSQLSucceeded = false;
                        }
                    }
                    if (!blnSQLSucceeded)
                    {
                        // Twelve calendar months after vdtmDate, and false is returned.
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(12);
                    }

                    break;

                default:
                    break;
            }

            // This is true only when a table row supplied the date, or when an unknown frequency
            // string left the output at vdtmDate.
            return blnSQLSucceeded;
        }

        public bool GetCountOfPayRecordsClosedByCompany(int vintPKCompany, int vintStartPayPeriod, int vintEndPayPeriod, ref int rintCountPayRecords)
        {
            // The period range goes to the DAL unchanged; the DAL writes the count into
            // rintCountPayRecords, and its bool is returned.
            clsDALPay objDALPay = new clsDALPay();
            bool blnSQLSucceeded = false;

            try
            {
                blnSQLSucceeded = objDALPay.SelectCountPayRecordsClosedByCompany(vintPKCompany, vintStartPayPeriod, vintEndPayPeriod, ref rintCountPayRecords);
            }
            catch (Exception objException)
            {
                // handle the Exception
                throw objException;
            }

            return blnSQLSucceeded;
        }

        public bool GetSMPRates(ref float rdblSMPSERReclaim, ref float rdblSMPSERNIComp, ref float rdblSMPNoSERReclaim, ref float rdblSMPNoSERNIComp)
        {
            // No database is read here. The four rates come from the PAYEX engine: PIN and TaxYear
            // are set first, then SMPRATES is called, and only after that call are the rate
            // properties read.
            bool blnSQLSucceeded = true;
            QPAYE1617.PAYEX PAYE = new QPAYE1617.PAYEX();

            try
            {
                // The engine takes the year in which the tax year starts.
                PAYE.PIN = "YOUR-PAYE-PIN";
                // The start year of the tax year fits easily in Int16, so this cast does not
                // overflow for real dates.
                PAYE.TaxYear = (Int16)DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.Year;
                PAYE.SMPRATES();

                // Each engine value is cast to float to match the ref parameters.
                rdblSMPSERReclaim = (float)PAYE.SMPSERReclaim;
                rdblSMPSERNIComp = (float)PAYE.SMPSERNIComp;
                rdblSMPNoSERReclaim = (float)PAYE.SMPNoSERReclaim;
                rdblSMPNoSERNIComp = (float)PAYE.SMPNoSERNIComp;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }

            return blnSQLSucceeded;
        }

        /// <summary>
        /// CPP-1913
        /// This function will determine how many pay weeks are in a WM period for certain calculations depending on pay frequency
        /// </summary>
        public int GetNumberofWeeksPayMultiplier(int vintNumberOfWeeksPay, PayFrequency venmPayFrequency)
        {
            // The default of 1 is returned for every frequency other than the three week-based
            // ones, whatever vintNumberOfWeeksPay holds.
            int intReturn = 1;

            try
            {
                switch (venmPayFrequency)
                {
                    case PayFrequency.Weekly:
                        // Weekly pay returns the number of weeks unchanged, so 3 weeks gives 3.
                        intReturn = vintNumberOfWeeksPay;
                        break;

                    case PayFrequency.Biweekly:
                        // Integer division truncates: 5 weeks gives 2, and 1 week gives 0.
                        intReturn = vintNumberOfWeeksPay / 2;
                        break;

                    case PayFrequency.FourWeekly:
                        // Integer division truncates: 6 weeks gives 1, and 3 weeks gives 0.
                        intReturn = vintNumberOfWeeksPay / 4;
                        break;
                }

                return intReturn;
            }
            catch (Exception objException)
            {
                // handle the Exception
                throw objException;
            }
        }

        /// <summary>
        /// CPP-1603 - this method gets all the pay rows by the employee and is used to check after tax pay has been submitted for the period selected in pay calc
        /// </summary>
        public bool GetRowsByFKEmployeeAfterTaxPeriod(int vintFKEmployee, int vintFKLUPayFrequency, int vintTaxWM, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSQLSucceeded = true;

            clsDALPay objDALPay = new clsDALPay();

            try
            {
                // The DAL fills rdtPay, and the filtering by employee, frequency key and tax week
                // or month is done there.
                blnSQLSucceeded = objDALPay.SelectPayByFKEmployeeAfterTaxPeriod(vintFKEmployee, vintFKLUPayFrequency, vintTaxWM, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException objException)
            {
                // handle the SQL Exception
                blnSQLSucceeded = false;
                throw objException;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }

            return blnSQLSucceeded;
        }

        /// <param name="vintFKCompany">Company Pk</param>
        /// <param name="rintPayMonthPeriod">Out Monthly latest pay month period for company</param>
        /// <returns>true if success; false if failed</returns>
        public bool GetLatestPayMonthPeriodByFKCompany(int vintFKCompany, ref int rintPayMonthPeriod)
        {
            bool blnSQLSucceeded = true;
            clsDALPay objDALPay = new clsDALPay();

            try
            {
                // The DAL writes the latest month period into rintPayMonthPeriod, and its bool is
                // returned.
                blnSQLSucceeded = objDALPay.SelectLatestPayMonthPeriodByFKCompany(vintFKCompany, ref rintPayMonthPeriod);
            }
            catch (System.Data.SqlClient.SqlException objException)
            {
                // handle the SQL Exception
                blnSQLSucceeded = false;
                throw objException;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }

            return blnSQLSucceeded;
        }

        /// <param name="vintFKCompany">Company Pk</param>
        /// <param name="rdtmLatestEndDate">Out The latest end date for monthly</param>
        /// <returns>true if success; false if failed</returns>
        public bool GetLatestMonthlyEndDateByFKCompany(int vintFKCompany, ref DateTime rdtmLatestEndDate)
        {
            bool blnSQLSucceeded = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();
            // Receives the period number from the first lookup and feeds it to the second.
            int intPayPeriod = 0;
            DateTime dtmStartDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmDefaultDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmDefaultDate2 = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            try
            {
                // blnSQLSucceeded is set true only when both lookups succeed. If either lookup
                // fails, the method returns false and rdtmLatestEndDate may be left as the caller
                // passed it.
                blnSQLSucceeded = false;
                if (GetLatestPayMonthPeriodByFKCompany(vintFKCompany, ref intPayPeriod))
                {
                    // The period is always resolved as "Monthly". Only the end date goes back to
                    // the caller: the start and both payslip dates land in locals and are
                    // discarded.
                    if (GetStartAndEndOfPayPeriod(vintFKCompany, intPayPeriod, "Monthly", ref dtmStartDate, ref rdtmLatestEndDate, ref dtmDefaultDate, ref dtmDefaultDate2))
                    {
                        blnSQLSucceeded = true;
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException objException)
            {
                // handle the SQL Exception
                blnSQLSucceeded = false;
                throw objException;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }

            return blnSQLSucceeded;
        }

        /// <param name="vintFKCompany">Company Pk</param>
        /// <param name="venmPayFrequency">Pay frequency</param>
        /// <param name="rdtmLatestPayDate">Out the latest pay date round down to nearst payweek start date</param>
        /// <returns>true if success; false if failed</returns>
        public bool GetLatestPayslipDateByFKCompanyByenmPayFrequency(int vintFKCompany, PayFrequency venmPayFrequency, ref DateTime rdtmLatestPayDate)
        {
            bool blnSQLSucceeded = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                // Any rounding of the date to a week start, as the parameter docs describe,
                // happens inside the DAL query, not here.
                blnSQLSucceeded = objDALPay.SelectLatestPayslipDateByFKCompanyByenmPayFrequency(vintFKCompany, venmPayFrequency, ref rdtmLatestPayDate);
            }
            catch (System.Data.SqlClient.SqlException objException)
            {
                // handle the SQL Exception
                blnSQLSucceeded = false;
                throw objException;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }

            return blnSQLSucceeded;
        }

        /// <param name="vintFKCompany">Company Pk</param>
        /// <param name="rdtmLatestPayPeriodEndDate">Out The latest pay period end date</param>
        /// <returns>true if success; false if failed</returns>
        public bool GetLatestPayPeriodEndDateByFKCompany(int vintFKCompany, ref DateTime rdtmLatestPayPeriodEndDate)
        {
            // For each pay frequency except NotStated, this takes the company's latest payslip
            // date and finds the end of the period holding it from the matching table. The latest
            // of those ends is returned.
            bool blnSQLSucceeded = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();
            DateTime dtmLatestPayDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            // The running maximum starts at the default column value, so a company with no
            // payslips under any frequency gets that default back.
            DateTime dtmLatestPayPeriodEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmTestPayPeriodEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();

            try
            {
                // Enum.GetValues yields the members in ascending order of their underlying values,
                // which sets the order in which ties are met.
                foreach (PayFrequency enmPayFrequency in Enum.GetValues(typeof(PayFrequency)))
                {
                    if (enmPayFrequency != PayFrequency.NotStated)
                    {
                        // A frequency whose latest-payslip lookup returns false is skipped, and no
                        // period table is read for it.
                        if (GetLatestPayslipDateByFKCompanyByenmPayFrequency(vintFKCompany, enmPayFrequency, ref dtmLatestPayDate))
                        {
                            switch (enmPayFrequency)
                            {
                                case PayFrequency.Biweekly:
                                    if (objCompanyTwoWeek.GetPayPeriodEndDateFromDateWithinPeriod(vintFKCompany, dtmLatestPayDate, ref dtmTestPayPeriodEndDate))
                                    {
                                        // Only the calendar dates are compared, so time of day is
                                        // ignored. The test is strict, so an equal end date found
                                        // later does not replace the one already held.
                                        if (dtmTestPayPeriodEndDate.Date > dtmLatestPayPeriodEndDate.Date)
                                        {
                                            dtmLatestPayPeriodEndDate = dtmTestPayPeriodEndDate;
                                        }
                                    }
                                    break;

                                case PayFrequency.FourWeekly:
                                    if (objCompanyFourWeek.GetPayPeriodEndDateFromDateWithinPeriod(vintFKCompany, dtmLatestPayDate, ref dtmTestPayPeriodEndDate))
                                    {
                                        if (dtmTestPayPeriodEndDate.Date > dtmLatestPayPeriodEndDate.Date)
                                        {
                                            dtmLatestPayPeriodEndDate = dtmTestPayPeriodEndDate;
                                        }
                                    }
                                    break;

                                // All four month-type frequencies map their latest payslip date
                                // through the same company month table.
                                case PayFrequency.Monthly:
                                case PayFrequency.Quarterly:
                                case PayFrequency.HalfYearly:
                                case PayFrequency.Annual:
                                    if (objCompanyMonth.GetPayPeriodEndDateFromDateWithinPeriod(vintFKCompany, dtmLatestPayDate, ref dtmTestPayPeriodEndDate))
                                    {
                                        if (dtmTestPayPeriodEndDate.Date > dtmLatestPayPeriodEndDate.Date)
                                        {
                                            dtmLatestPayPeriodEndDate = dtmTestPayPeriodEndDate;
                                        }
                                    }
                                    break;

                                case PayFrequency.NotStated:
                                    break;

                                case PayFrequency.Weekly:
                                    if (objCompanyWeek.GetPayPeriodEndDateFromDateWithinPeriod(vintFKCompany, dtmLatestPayDate, ref dtmTestPayPeriodEndDate))
                                    {
                                        if (dtmTestPayPeriodEndDate.Date > dtmLatestPayPeriodEndDate.Date)
                                        {
                                            dtmLatestPayPeriodEndDate = dtmTestPayPeriodEndDate;
                                        }
                                    }
                                    break;
                            }
                        }
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException objException)
            {
                // handle the SQL Exception
                blnSQLSucceeded = false;
                throw objException;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }
            finally
            {
                // The finally block copies the running maximum out even while an exception is
                // propagating, so the caller's variable can hold a partial result.
                rdtmLatestPayPeriodEndDate = dtmLatestPayPeriodEndDate;
            }

            // This returns true even when no frequency produced a date, so callers must compare
            // the result with the default value to detect that case.
            return blnSQLSucceeded;
        }

        /// <param name="vintPK">Pay PK</param>
        /// <returns>true if success; false if failed</returns>
        public bool GetPayRow(int vintPK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSQLSucceeded = true;

            clsDALPay objDALPay = new clsDALPay();

            try
            {
                // The DAL fills rdtPay with the row for vintPK, and its bool is returned.
                blnSQLSucceeded = objDALPay.SelectRow(vintPK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException objException)
            {
                // handle the SQL Exception
                blnSQLSucceeded = false;
                throw objException;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }

            return blnSQLSucceeded;
        }

        /// <summary>
        /// Selects all rows from database to tblPay Datatable.
        /// </summary>
        /// <returns>true if success; false if failed.</returns>
        public bool GetPayRows(ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSQLSucceeded = true;

            clsDALPay objFKLUPayFrequency = new clsDALPay();

            try
            {
                // The DAL fills rdtPay with every pay row, with no filter applied here.
                blnSQLSucceeded = objFKLUPayFrequency.SelectRows(ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException objException)
            {
                // handle the SQL Exception
                blnSQLSucceeded = false;
                throw objException;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }

            return blnSQLSucceeded;
        }

        /// <param name="vintPK">Pay PK</param>
        /// <returns>true if success; false if failed</returns>
        public bool DeletePayRow(int vintPK)
        {
            bool blnSQLSucceeded = true;

            clsDALPay objDALPay = new clsDALPay();

            try
            {
                // The delete is by primary key only, and its result comes straight from the DAL.
                blnSQLSucceeded = objDALPay.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException objException)
            {
                // handle the SQL Exception
                blnSQLSucceeded = false;
                throw objException;
            }
            catch (Exception objException)
            {
                // handle the Exception
                blnSQLSucceeded = false;
                throw objException;
            }

            return blnSQLSucceeded;
        }

    }
}
