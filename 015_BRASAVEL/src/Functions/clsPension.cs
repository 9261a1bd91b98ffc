/*
 * Works out the start and end dates of a pay reference period for a tax period, and tells whether
 * a company has a NEST pension fund with employee rows at a pay date. ReturnPayReferencePeriod
 * chooses a week-based or month-based branch from the pay frequency. It then either reads the
 * company's stored pay date from its week or month table and counts back from it, or counts
 * forward from a fixed anchor date without querying. Every date string it builds is read through
 * ParseDayMonthYear. IsActiveNESTScheme chains three lookups: the company row, the company's funds
 * whose beneficiary type description is "Nest", then the employee rows for each fund.
 */
using System;
using System.Data;
using System.Globalization;
using DORVAVO;
using GalneRen.Payroll.Enums;
using DORVAVO.Datasets.Standard;
using BRASAVEL;

namespace BRASAVEL.Functions
{
    public class clsPension
    {
        /// <summary>
        /// The "d/M/yyyy" pattern accepts one- or two-digit day and month, so both "06/04/..." and
        /// strings like "06/4/..." built below parse; a day or month out of range throws
        /// FormatException.
        /// </summary>
        private static DateTime ParseDayMonthYear(String vstrDate)
        {
            return DateTime.ParseExact(vstrDate, "d/M/yyyy", CultureInfo.InvariantCulture);
        }
        /// <summary>
        /// Fills rdtmStartPRP and rdtmEndPRP for vintTaxPeriod. With vblnPRPAlignedToPP the end is
        /// the company's stored pay date, and a missing row leaves both dates as the caller passed
        /// them; otherwise both dates come only from the anchor date. The return value is true on
        /// every non-aligned path and GetDynamicSQL's result on the aligned ones.
        /// </summary>
        public bool ReturnPayReferencePeriod(Int32 vintPKCompany, PayFrequency venmPayFrequency, int vintTaxPeriod, bool vblnPRPAlignedToPP, ref DateTime rdtmStartPRP, ref DateTime rdtmEndPRP)
        {
            Boolean blnRtn = true;
            clsDynamicSQL clsDynamicSQL = new clsDynamicSQL();
            String strSQL = "";
            DataTable dtbl = new DataTable();
            Int32 iWeeks = 0;
            Int32 days;
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();
            Int32 intMonth = 0;
            String strMonthStart;
            String strMonthEnd;
            Int32 intDays = 0;

            try
            {
                // Weekly, 2-weekly and 4-weekly frequencies are counted in days; every other
                // frequency falls to the month-based branch below.
                if ((venmPayFrequency == PayFrequency.PayFrequency2Weekly) || (venmPayFrequency == PayFrequency.PayFrequency4Weekly) ||
                    (venmPayFrequency == PayFrequency.PayFrequencyWeekly))
                {
                    if (vblnPRPAlignedToPP)
                    {
                        // With Pay Period
                        strSQL = "SELECT dtmPayDate FROM " + "tblCompanyWeek" +
                            " WHERE lngWeekNumber = '" + vintTaxPeriod +
                            "' AND lngFKCompany = '" + vintPKCompany +
                            "'";
                        blnRtn = clsDynamicSQL.GetDynamicSQL(ref dtbl, strSQL);
                        if (dtbl.Rows.Count > 0)
                        {
                            rdtmEndPRP = dtbl.Rows[0].Field<DateTime>("dtmPayDate");
                            clsLUPayFrequency.GetNumberOfWeeksFromEnum(venmPayFrequency, ref iWeeks);
                            // The period covers iWeeks*7 days including the pay date, so it starts
                            // iWeeks*7-1 days earlier: a weekly period paid on the 14th starts on
                            // the 8th, and a 4-weekly one starts 27 days before its pay date.
                            days = iWeeks * 7 - 1;
                            days = days * -1;
                            rdtmStartPRP = dtbl.Rows[0].Field<DateTime>("dtmPayDate").AddDays(days);
                        }
                    }
                    else
                    {
                        // Without Pay Period
                        clsLUPayFrequency.GetNumberOfWeeksFromEnum(venmPayFrequency, ref iWeeks);
                        // Here vintTaxPeriod counts weeks from the anchor date, and the period
                        // ends on the last day of that week. Weekly period 1 gives start anchor+0
                        // and end anchor+6; 2-weekly period 4 gives start anchor+28-14 = anchor+14
                        // and end anchor+27.
                        days = vintTaxPeriod * 7 - iWeeks * 7;
                        // The date strings in this method are parsed as day/month/year,
                        // whatever the machine's settings.
                        rdtmStartPRP = ParseDayMonthYear("06/04/2017").AddDays(days);
                        days = vintTaxPeriod * 7 - 1;
                        rdtmEndPRP = ParseDayMonthYear("06/04/2017").AddDays(days);
                    }
                }
                else
                {
                    // intMonth holds the period length in months for this frequency and is used by
                    // both the aligned and non-aligned branches.
                    clsLUPayFrequency.GetNumberOfMonthsFromEnum(venmPayFrequency, ref intMonth);
                    if (vblnPRPAlignedToPP)
                    {
                        // With Pay Period
                        strSQL = "SELECT dtmPayDate FROM " + "tblCompanyMonth" +
                            " WHERE lngMonthNumber = '" + vintTaxPeriod +
                            "' AND lngFKCompany = '" + vintPKCompany +
                            "'";
                        blnRtn = clsDynamicSQL.GetDynamicSQL(ref dtbl, strSQL);
                        if (dtbl.Rows.Count > 0)
                        {
                            rdtmEndPRP = dtbl.Rows[0].Field<DateTime>("dtmPayDate");
                            intDays = DateTime.DaysInMonth(dtbl.Rows[0].Field<DateTime>("dtmPayDate").Year, dtbl.Rows[0].Field<DateTime>("dtmPayDate").Month);
                            // When the pay date is the month's last day, the period ends with that
                            // calendar month and spans intMonth whole months. For example, 31 Jan
                            // with intMonth 1 gives intDays 31, then -30, so the start is 1 Jan.
                            if (intDays == dtbl.Rows[0].Field<DateTime>("dtmPayDate").Day)
                            {
                                intDays = intDays - 1;
                                intDays = intDays * -1;
                                rdtmStartPRP = dtbl.Rows[0].Field<DateTime>("dtmPayDate").AddDays(intDays).AddMonths(1 - intMonth);
                            }
                            else
                            {
                                // For a pay date that is not a month end, the start is the day
                                // after the same day intMonth months earlier: monthly paid on the
                                // 15th of March starts on the 16th of February. AddMonths clamps,
                                // so the 30th of March gives the 28th of February plus one, the
                                // 1st of March in a non-leap year.
                                intMonth = intMonth * -1;
                                rdtmStartPRP = rdtmEndPRP.AddMonths(intMonth).AddDays(1);
                            }
                        }
                    }
                    else
                    {
                        // Without Pay Period

                        strMonthStart = ParseDayMonthYear("06/04/2017").Year.ToString();
                        // strMonthStart is the anchor's year and strMonthEnd the year after;
                        // periods 1 to 8 end in the first year and periods 9 onwards in the
                        // second.
                        strMonthEnd = ParseDayMonthYear("06/04/2017").AddYears(1).Year.ToString();

                        // Periods 1 to 8 end on day 5 of calendar month period+4 in the first year
                        // and start on day 6 of the month intMonth earlier. Monthly period 1 runs
                        // from day 6 of month 4 to day 5 of month 5; period 8 from day 6 of month
                        // 11 to day 5 of month 12.
                        if (vintTaxPeriod < 9)
                        {
                            vintTaxPeriod = vintTaxPeriod + 4;
                            rdtmEndPRP = ParseDayMonthYear("05/" + vintTaxPeriod + "/" + strMonthStart);
                            vintTaxPeriod = vintTaxPeriod - intMonth;
                            rdtmStartPRP = ParseDayMonthYear("06/" + vintTaxPeriod + "/" + strMonthStart);
                        }
                        else if (vintTaxPeriod == 9)
                        {
                            // Period 9 ends on day 5 of month 1 of the second year, while its
                            // start month 13-intMonth stays in the first year: monthly gives a
                            // start on day 6 of month 12.
                            rdtmEndPRP = ParseDayMonthYear("05/01/" + strMonthEnd);
                            vintTaxPeriod = vintTaxPeriod + 4 - intMonth;
                            rdtmStartPRP = ParseDayMonthYear("06/" + vintTaxPeriod + "/" + strMonthStart);
                        }
                        else if (intMonth == 12)
                        {
                            // Reached only for periods above 9 with a 12-month frequency; the
                            // period then spans from the anchor's day and month in the first year
                            // to the day before that day and month in the second.
                            rdtmStartPRP = ParseDayMonthYear("06/04/" + strMonthStart);
                            rdtmEndPRP = ParseDayMonthYear("05/04/" + strMonthEnd);
                        }
                        else
                        {
                            // Periods 10 and up end on day 5 of calendar month period-8 in the
                            // second year. Monthly period 12 ends on day 5 of month 4 and starts
                            // on day 6 of month 3; quarterly period 10 gives 2-3 = -1, which the
                            // branch below wraps to month 11 of the first year.
                            vintTaxPeriod = vintTaxPeriod - 8;
                            rdtmEndPRP = ParseDayMonthYear("05/" + vintTaxPeriod + "/" + strMonthEnd);
                            vintTaxPeriod = vintTaxPeriod - intMonth;
                            if (vintTaxPeriod < 1)
                            {
                                // The start month falls back into the first calendar year.
                                rdtmStartPRP = ParseDayMonthYear("06/" + (vintTaxPeriod + 12) + "/" + strMonthStart);
                            }
                            else
                            {
                                rdtmStartPRP = ParseDayMonthYear("06/" + vintTaxPeriod + "/" + strMonthEnd);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
            }
            return blnRtn;
        }

        /// <summary>
        /// whether the company pension data indicates a nest scheme is active for the pay day
        /// </summary>
        /// <param name="vlngPKCompany"></param>
        /// <param name="vdtmPayDate"></param>
        /// <returns></returns>
        public bool IsActiveNESTScheme(Int32 vlngPKCompany, DateTime vdtmPayDate)
        {

            // default false until a live instance is found
            bool blnRtn = false;

            // setup data
            clsCompany clsCompany = new clsCompany();
            // These typed tables are filled in place through ref by the lookups below; the
            // employee table is the same instance for every fund in the loop.
            dstCompany.tblCompanyDataTable tblCompanyDataTable = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow tblCompanyDataRow;
            clsPensionFund clsPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable tblPensionFundDataTable = new dstPensionFund.tblPensionFundDataTable();
            clsEmployeePensionFund clsEmployeePensionFund = new clsEmployeePensionFund();
            dstEmployeePensionFund.tblEmployeePensionFundDataTable tblEmployeePensionFundDataTable = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();

            try
            {

                // get and sort company data to apply rules
                if (clsCompany.GetCompanyRow(vlngPKCompany, ref tblCompanyDataTable) == true)
                {

                    // Only the first row returned for the company is read, for its duty start
                    // date.
                    tblCompanyDataRow = (dstCompany.tblCompanyRow)tblCompanyDataTable.Rows[0];

                    // only do the next step if the paydate is after the duty start date
                    if (vdtmPayDate > tblCompanyDataRow.dtmDutyStart)
                    {
                        // Reached only when the pay date is strictly later than dtmDutyStart, so a
                        // pay date equal to it leaves the result false. Funds are matched by the
                        // literal description "Nest" together with the company key.
                        if (clsPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("Nest",
                            vlngPKCompany, ref tblPensionFundDataTable) == true)
                        {
                            // check the employee scheme data for a live instance
                            foreach (dstPensionFund.tblPensionFundRow tblPensionFundDataRow in tblPensionFundDataTable)
                            {
                                // The result turns true once any fund's employee lookup returns
                                // true and is never reset to false; the loop still visits the
                                // remaining funds.
                                if (clsEmployeePensionFund.GetRowsByFKPensionFund(
                                    tblPensionFundDataRow.lngPKPensionFund, 
                                    ref tblEmployeePensionFundDataTable) == true)
                                {
                                    blnRtn = true;
                                }
                            }
                        }
                    }

                }

            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
            }

            // False when the company lookup fails, the pay date is not after the duty start, the
            // fund lookup fails, or no fund's employee lookup returns true.
            return blnRtn;
        }
    }
}
