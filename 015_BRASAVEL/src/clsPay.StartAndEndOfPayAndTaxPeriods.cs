/*
 * Works out start and end dates for pay periods, tax periods and pay reference periods, and
 * returns them through ref parameters with a bool result. Each public method switches on a
 * pay-frequency text such as "Weekly" or "Monthly". Pay-period dates come from the company
 * calendar tables: one table each for weekly, two-weekly and four-weekly periods, and one for
 * months. Tax-period dates are computed from the tax-year start in clsConstTaxYear.clsDates by the
 * four private-style helpers at the end. GetPayReferencePeriod either delegates to the tax-period
 * overload or counts back from the pay date.
 */
using System;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll;

namespace BRASAVEL
{
    public partial class clsPay
    {
        #region Get Dates

        /// <summary>
        /// Looks up the company calendar row for the given period number and copies its start, end
        /// and pay dates into the ref parameters. Only "Weekly", "2-weekly", "4-weekly" and
        /// "Monthly" are handled. Any other text, including "Quarterly", matches no case, so the
        /// method returns true and leaves all three ref dates as the caller passed them.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate, ref DateTime dtmPayslipDate)
        {
            // Starts at true and turns false only when a calendar lookup reports failure, so an
            // unmatched frequency still yields true.
            bool blnReturnValue = true;

            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            
            try
            {
                // The comparison is an exact, case-sensitive string match, so "weekly" or
                // "Two-weekly" fall through with no dates set.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        // Row 0 is read straight after a true result, so this relies on a
                        // successful lookup putting at least one row in the table.
                        if (objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                        }
                        else
                        {
                            // When no calendar row is found, the ref dates keep whatever values
                            // the caller passed in.
                            blnReturnValue = false;
                        }
                        break;
                    case "2-weekly":
                        // The two-week table is keyed by the same period number and uses the same
                        // week-style start, end and pay-date fields as the weekly table.
                        if (objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "4-weekly":
                        // The four-week table follows the same pattern, with vintPeriodNumber as
                        // the four-weekly period number.
                        if (objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "Monthly":
                        // Monthly periods read the month start and end fields of the company month
                        // row rather than week fields.
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                            dtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // Sets false and then rethrows, so callers see the exception rather than a false
                // return; the false value is never returned from here.
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Same lookup as the overload above, but without a payslip date, and it also accepts
        /// "Quarterly", "Half-Yearly" and "Annual". Those three have no table of their own. They
        /// read a single company month row for vintPeriodNumber and move only the start date back,
        /// while the end stays at that month's end.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool blnReturnValue = true;

            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            try
            {
                // Unmatched frequency texts skip every case and return true with the dates
                // unchanged, the same as in the overload above.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        if (objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "2-weekly":
                        if (objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "4-weekly":
                        if (objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "Monthly":
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    // Takes month vintPeriodNumber and moves its start back three months. For a
                    // month row running from day 1 to day 30 of month M, the result runs from day
                    // 1 of month M−3 to day 30 of month M.
                    case "Quarterly":
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate.AddMonths(-3);
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    // Same as the quarterly case but six months back. A month row starting on day
                    // 1 of month M gives a start on day 1 of month M−6, with the end still at
                    // month M's end.
                    case "Half-Yearly":
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate.AddMonths(-6);
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    // Twelve months back from the month's start; the end is still the end of month
                    // vintPeriodNumber.
                    case "Annual":
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber))
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate.AddMonths(-12);
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Finds the dates of a period lying before the company's first period of the current
        /// calendar. It takes a fixed anchor row and shifts it back by vintPeriodsBack whole
        /// periods. The frequency is given as a lookup key and turned into its description text
        /// first. With vintPeriodsBack of zero, the dates are those of the anchor row itself.
        /// </summary>
        public bool GetStartAndEndForPeriodInPreviousTaxYear(int vintPKCompany, int vintPeriodsBack, int lngFKLUPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool blnReturnValue = true;

            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            // If the description lookup leaves this empty, no case matches and the method returns
            // true without touching the dates.
            string strPayFrequency = "";

            try
            {
                // The bool result of the lookup is not checked; only the description text written
                // into strPayFrequency decides the branch.
                objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, lngFKLUPayFrequency);
                switch (strPayFrequency)
                {
                    case "Weekly":
                        // Anchors on week 1 and moves both dates back seven days per period. With
                        // a week 1 start of S and vintPeriodsBack of 2, the start becomes S−14
                        // days and the end moves back by the same 14 days.
                        if (objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, 1))
                        {
                            dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate.AddDays(-7 * vintPeriodsBack);
                            dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate.AddDays(-7 * vintPeriodsBack);
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "2-weekly":
                        // Reads two-week row number 2 as the anchor and steps back fourteen days
                        // per period.
                        if (objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, 2))
                        {
                            dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate.AddDays(-14 * vintPeriodsBack);
                            dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate.AddDays(-14 * vintPeriodsBack);
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "4-weekly":
                        // Reads four-week row number 4 as the anchor and steps back twenty-eight
                        // days per period.
                        if (objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, 4))
                        {
                            dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate.AddDays(-28 * vintPeriodsBack);
                            dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate.AddDays(-28 * vintPeriodsBack);
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "Monthly":
                        // Anchors on month 1 and shifts both dates back one calendar month per
                        // period. AddMonths clamps to the last valid day, so an end on day 31 can
                        // land on day 30 or earlier.
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, 1))
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate.AddMonths(-1 * vintPeriodsBack);
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate.AddMonths(-1 * vintPeriodsBack);
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "Quarterly":
                        // Anchors on month 3 but moves the start back 6 months per period and the
                        // end back 3. With vintPeriodsBack of 1, a month 3 row from S to E gives
                        // S−6 months to E−3 months.
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, 3))
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate.AddMonths(-6 * vintPeriodsBack);
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate.AddMonths(-3 * vintPeriodsBack);
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "Half-Yearly":
                        // Anchors on month 6; the start moves back 12 months per period and the
                        // end 6 months per period.
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, 6))
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate.AddMonths(-12 * vintPeriodsBack);
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate.AddMonths(-6 * vintPeriodsBack);
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                    case "Annual":
                        // Anchors on month 12; the start moves back 24 months per period and the
                        // end 12 months per period.
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, 12))
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate.AddMonths(-24 * vintPeriodsBack);
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate.AddMonths(-12 * vintPeriodsBack);
                        }
                        else
                        {
                            blnReturnValue = false;
                        }
                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Computes tax-period dates for the current tax year from the tax-year start, with no
        /// database access. vintTaxWM is a tax week number for the week-based frequencies and a tax
        /// month number for the others. Unmatched frequency texts return true and leave the dates
        /// unchanged.
        /// </summary>
        public bool GetStartAndEndOfTaxPeriod(int vintTaxWM, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool blnReturnValue = true;

            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            try
            {
                // For two-weekly and four-weekly frequencies, vintTaxWM is the last tax week of
                // the period. The start is counted back 2 or 4 weeks from there.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        // With tax-year start S and vintTaxWM 3, the start is S+14 days and the
                        // end is S+20 days, which is the third seven-day block of the tax year.
                        dtmStartDate = GetStartOfTaxWeek(1, vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, false);
                        break;
                    case "2-weekly":
                        // With vintTaxWM 4, the start is S+(28−14)=S+14 days and the end is S+27
                        // days, so the period covers tax weeks 3 and 4.
                        dtmStartDate = GetStartOfTaxWeek(2, vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, false);
                        break;
                    case "4-weekly":
                        dtmStartDate = GetStartOfTaxWeek(4, vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, false);
                        break;
                    case "Monthly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;
                    case "Quarterly":
                        // Quarterly, half-yearly and annual frequencies get the dates of the
                        // single tax month vintTaxWM, exactly as the monthly case does.
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;
                    case "Half-Yearly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;
                    case "Annual":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Same calculation as the overload above, but the frequency and tax week or month come
        /// from a pay row. The frequency text is found through the row's lngFKLUPayFrequency.
        /// </summary>
        public bool GetStartAndEndOfTaxPeriod(dstPay.tblPayRow vdrPay, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool blnReturnValue = true;

            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            try
            {
                // The lookup result becomes the return value. A failed lookup therefore gives
                // false, unless an exception is thrown first.
                blnReturnValue = objLUPayFrequency.GetLUPayFrequencyRow(vdrPay.lngFKLUPayFrequency, ref dtLUPayFrequency);
                // When the lookup fails, the switch runs on an empty string, so no case matches
                // and the ref dates stay as passed in.
                switch (blnReturnValue ? dtLUPayFrequency[0].strPayFrequency : "")
                {
                    case "Weekly":
                        dtmStartDate = GetStartOfTaxWeek(1, vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vdrPay.lngTaxWM, false);
                        break;
                    case "2-weekly":
                        dtmStartDate = GetStartOfTaxWeek(2, vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vdrPay.lngTaxWM, false);
                        break;
                    case "4-weekly":
                        dtmStartDate = GetStartOfTaxWeek(4, vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vdrPay.lngTaxWM, false);
                        break;
                    case "Monthly":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;
                    case "Quarterly":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;
                    case "Half-Yearly":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;
                    case "Annual":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Adds a choice of tax year to the first tax-period overload. With blnNextTaxYear true,
        /// vintTaxWM is counted from the current tax-year start and the helpers re-base it onto the
        /// next year.
        /// </summary>
        public bool GetStartAndEndOfTaxPeriod(bool blnNextTaxYear, int vintTaxWM, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool blnReturnValue = true;

            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        // With blnNextTaxYear true, a vintTaxWM of 53 becomes week 1 of the next
                        // tax year. The start is then next year's tax-year start and the end is 6
                        // days later.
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
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Returns the first day of a block of vintIncrement weeks that ends with tax week
        /// vintTaxWM. The week count is taken from the tax-year start in clsConstTaxYear.clsDates.
        /// </summary>
        private DateTime GetStartOfTaxWeek(int vintIncrement, int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime dtmStartOfTaxYear;

            // Set the correct tax year start
            if (blnNextTaxYear)
            {
                // For the next year, the start moves one calendar year on and 52 weeks are taken
                // off the week number, so week numbers above 52 carry over.
                dtmStartOfTaxYear = clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1);
                vintTaxWM -= 52;
            }
            else
            {
                dtmStartOfTaxYear = clsConstTaxYear.clsDates.dtmTaxYearStart;
            }

            // The start is the year start plus (vintTaxWM − vintIncrement) × 7 days. For example,
            // week 5 with an increment of 4 gives start+7 days, the first day of tax week 2.
            return dtmStartOfTaxYear.AddDays((vintTaxWM * 7) - (vintIncrement * 7));
        }

        /// <summary>
        /// Returns the last day of tax week vintTaxWM, counted in seven-day blocks from the
        /// tax-year start.
        /// </summary>
        private DateTime GetEndOfTaxWeek(int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime dtmStartOfTaxYear;

            // Set the correct tax year start
            if (blnNextTaxYear)
            {
                dtmStartOfTaxYear = clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1);
                vintTaxWM -= 52;
            }
            else
            {
                dtmStartOfTaxYear = clsConstTaxYear.clsDates.dtmTaxYearStart;
            }

            // Week 1 ends at the year start plus 6 days, and week 3 at the year start plus 20
            // days. A vintTaxWM of 0 gives the day before the tax-year start.
            return dtmStartOfTaxYear.AddDays((vintTaxWM * 7) - 1);
        }

        /// <summary>
        /// Returns the first day of tax month vintTaxWM, counted in calendar months from the
        /// tax-year start.
        /// </summary>
        private DateTime GetStartOfTaxMonth(int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime dtmStartOfTaxYear;

            // Set the correct tax year start
            if (blnNextTaxYear)
            {
                dtmStartOfTaxYear = clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1);
                // For the next year, the start moves one year on and 12 months are taken off the
                // month number, so month 13 becomes month 1 of the following tax year.
                vintTaxWM -= 12;
            }
            else
            {
                dtmStartOfTaxYear = clsConstTaxYear.clsDates.dtmTaxYearStart;
            }

            // Month 1 is the tax-year start itself. Month 3 is two calendar months later on the
            // same day number, clamped by AddMonths when the target month is shorter.
            return dtmStartOfTaxYear.AddMonths(vintTaxWM - 1);
        }

        /// <summary>
        /// Returns the last day of tax month vintTaxWM, taken as the day before the next tax month
        /// begins. Unlike the other three helpers, this one is public.
        /// </summary>
        public DateTime GetEndOfTaxMonth(int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime dtmStartOfTaxYear;

            // Set the correct tax year start
            if (blnNextTaxYear)
            {
                dtmStartOfTaxYear = clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1);
                vintTaxWM -= 12;
            }
            else
            {
                dtmStartOfTaxYear = clsConstTaxYear.clsDates.dtmTaxYearStart;
            }

            // Month 1 ends one day before the tax-year start plus one month. For a start on day 6
            // of month M, month 1 ends on day 5 of month M+1.
            return dtmStartOfTaxYear.AddMonths(vintTaxWM).AddDays(-1);
        }

        /// <summary>
        /// Finds the pay reference period for a pay date. When lngenmPRPDefinition is the TaxPeriod
        /// value, it returns the tax period for vlngTaxPeriod. Otherwise it counts back one pay
        /// period from vdtmPayDate, and the end is always the pay date. vdtmPayDate, vlngFKCompany
        /// and the other parameters not read on a given path have no effect there.
        /// </summary>
        public bool GetPayReferencePeriod(DateTime vdtmPayDate, ref DateTime rdtmPayReferencePeriodStart, ref DateTime rdtmPayReferencePeriodEnd, int vlngFKLUPayFrequency, int vlngTaxPeriod, int vlngFKEmployee, int lngenmPRPDefinition, int vlngFKCompany)
        {
            // Starts at false, so a frequency that is still unresolved after the fallback returns
            // false with the ref dates unchanged.
            bool blnReturnValue = false;

            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            clsPayHistory objPayHistory = new clsPayHistory();
            dstPayHistory.tblPayHistoryDataTable dtPayHistory = new dstPayHistory.tblPayHistoryDataTable();

            string strPayFrequency = "";

            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            int intDayCounter = 0;

            try
            {
                // The fallback runs only when the lookup fails and leaves the description empty. A
                // failed lookup that still sets a text skips it.
                if (!objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                {
                    if (strPayFrequency == "")
                    {
                        // Might already be inactive
                        if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee, ref dtPayHistory))
                        {
                            if (dtPayHistory.Rows.Count > 0)
                            {
                                // Takes the first pay history row returned and uses its frequency
                                // key. Row order is whatever GetRowsByFKEmployee supplies.
                                dstPayHistory.tblPayHistoryRow drPayHistory = (dstPayHistory.tblPayHistoryRow)dtPayHistory.Rows[0];
                                vlngFKLUPayFrequency = drPayHistory.lngFKPayFrequency;

                                // The retry result is ignored; if it leaves the text empty, the
                                // switch below matches nothing and false is returned.
                                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency)) { };
                            }
                        }
                    }
                }

                switch (strPayFrequency)
                {
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":

                        // The tax-period definition ignores vdtmPayDate and uses vlngTaxPeriod in
                        // the current tax year through the string-based GetStartAndEndOfTaxPeriod
                        // overload.
                        if (lngenmPRPDefinition == (int)GalneRen.AutoEnrolment.Enums.PRPDefinition.TaxPeriod)
                        {
                            // The bool result is not checked, and true is reported whenever this
                            // branch runs.
                            GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strPayFrequency, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            blnReturnValue = true;
                            // This break leaves the outer switch, so the pay-date end assignment
                            // further down is skipped for the tax-period definition.
                            break;
                        }
                        // The inner switch repeats the frequency test to pick the day count. Each
                        // case gives an inclusive span of 7, 14 or 28 days ending on the pay date.
                        switch (strPayFrequency)
                        {
                            case "Weekly":
                                // A pay date on day 12 gives a start on day 6; counting both ends,
                                // that is seven days.
                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-6);
                                blnReturnValue = true;
                                break;
                            case "2-weekly":
                                // Day 28 as the pay date gives a start on day 15, a fourteen-day
                                // span including both ends.
                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-13);
                                blnReturnValue = true;
                                break;
                            case "4-weekly":
                                // Twenty-seven days back plus the pay date itself makes a
                                // twenty-eight-day span.
                                rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-27);
                                blnReturnValue = true;
                                break;
                        }
                        // The end is set after the inner switch, so every week-based frequency
                        // ends on the pay date itself.
                        rdtmPayReferencePeriodEnd = vdtmPayDate;
                        break;
                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":

                        if (lngenmPRPDefinition == (int)GalneRen.AutoEnrolment.Enums.PRPDefinition.TaxPeriod)
                        {
                            GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strPayFrequency, ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            blnReturnValue = true;
                            break;
                        }
                        switch (strPayFrequency)
                        {
                            case "Monthly":
                                // The branch depends on whether the pay date is the last day of
                                // its month.
                                if (vdtmPayDate.Day == DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                {
                                    intDayCounter = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                    // A pay date on day 30 of a 30-day month gives 30 − 30 + 1 =
                                    // day 1 of the same month as the start.
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDayCounter + 1);
                                }
                                else
                                {
                                    // Otherwise the start is one month back plus a day. Day 15
                                    // gives day 16 of the previous month. Day 30 after a 28-day
                                    // month clamps to day 28 and then moves to day 1 of the pay
                                    // month.
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-1);
                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                }
                                blnReturnValue = true;
                                break;
                            case "Quarterly":
                                // With a month-end pay date, the start is the first of the pay
                                // month moved back two months. A pay date on day 30 of month M
                                // gives day 1 of month M−2, covering three whole months.
                                if (vdtmPayDate.Day == DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                {
                                    intDayCounter = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDayCounter + 1);
                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);    // Minus two months because start at the beginning of the first month
                                }
                                else
                                {
                                    // For other pay dates, the start is three months back plus one
                                    // day. Day 15 of month M gives day 16 of month M−3.
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-3);
                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                }

                                blnReturnValue = true;
                                break;
                            case "Half-Yearly":
                                // A month-end pay date gives day 1 of month M−5, so the period
                                // covers six whole months.
                                if (vdtmPayDate.Day == DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month))
                                {
                                    intDayCounter = DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month);
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDayCounter + 1);
                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);    // Minus five months because start at the beginning of the first month
                                }
                                else
                                {
                                    // For other pay dates, the start is six months back plus one
                                    // day, with AddMonths clamping short months the same way as in
                                    // the monthly case.
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-6);
                                    rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                }
                                blnReturnValue = true;
                                break;
                            case "Annual":
                                // Annual has no month-end branch. The start is always one year
                                // back plus a day, so the last day of month M gives the first day
                                // of month M+1 one year earlier.
                                rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-12);
                                rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                blnReturnValue = true;
                                break;
                        }
                        // Every month-based frequency outside the tax-period definition ends on
                        // the pay date.
                        rdtmPayReferencePeriodEnd = vdtmPayDate;
                        break;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            // False is returned only when no frequency text matched. Exceptions are rethrown
            // rather than reported as false.
            return blnReturnValue;
        }
        #endregion
    }
}
