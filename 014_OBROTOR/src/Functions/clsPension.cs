/*
 * Works out the start and end dates of a pay reference period for a company, tax period and pay
 * frequency, and tells whether a company has a pension fund of the "Nest" beneficiary type in use
 * on a pay date. When the period is aligned to the pay period, ReturnPayReferencePeriod reads the
 * stored pay date from tblCompanyMonth or tblCompanyWeek and counts back from it. Otherwise it
 * builds both dates from literal date strings. IsActiveNESTScheme chains lookups through
 * clsCompany, clsPensionFund and clsEmployeePensionFund, and returns false at the first one that
 * fails. Both methods rethrow any exception.
 */
namespace OBROTOR.Functions
{
    using OBROTOR;
    using QUAVOLIX;
    using QUAVOLIX.Datasets.Standard;
    using DraleRix.Payroll;
    using System;
    using System.Data;

    public class clsPension
    {
        /// <summary>
        /// Fills rdtmStartPRP and rdtmEndPRP by ref. It returns false only when the database read
        /// reports failure, and the computed branches always return true. When an aligned lookup
        /// finds no row, both dates keep the values the caller passed in. Weekly, TwoWeekly and
        /// FourWeekly count in days. Every other frequency counts in months taken from
        /// clsLUPayFrequency.
        /// </summary>
        public bool ReturnPayReferencePeriod(int vintPKCompany, Enums.PayFrequency venmPayFrequency, int vintTaxPeriod, bool vblnPRPAlignedToPP, ref DateTime rdtmStartPRP, ref DateTime rdtmEndPRP)
        {
            bool blnSuccess = true;
            clsDynamicSQL lsql = new clsDynamicSQL();
            string strSQL = "";
            DataTable rdtDateidFromTable = new DataTable();
            int vintNumOfWeek = 0;
            int intDayOffset = 0;
            clsLUPayFrequency vobjLUPayFrequency = new clsLUPayFrequency();
            int rintNumberOfMonths = 0;
            int intDays = 0;
            try
            {
                if ((venmPayFrequency != Enums.PayFrequency.Weekly) && (venmPayFrequency != Enums.PayFrequency.TwoWeekly) && (venmPayFrequency != Enums.PayFrequency.FourWeekly))
                {
                    vobjLUPayFrequency.GetNumberOfMonthsFromEnum(venmPayFrequency, ref rintNumberOfMonths);
                    if (vblnPRPAlignedToPP)
                    {
                        // The period number and company key are matched against tblCompanyMonth,
                        // and only the first returned row is used.
                        strSQL = "SELECT dtmPayDate FROM tblCompanyMonth WHERE lngMonthNumber = '" + vintTaxPeriod + "' AND lngFKCompany = '" + vintPKCompany + "'";
                        blnSuccess = lsql.GetDynamicSQL(ref rdtDateidFromTable, strSQL);
                        if (rdtDateidFromTable.Rows.Count > 0)
                        {
                            rdtmEndPRP = rdtDateidFromTable.Rows[0].Field<DateTime>("dtmPayDate");
                            intDays = DateTime.DaysInMonth(rdtDateidFromTable.Rows[0].Field<DateTime>("dtmPayDate").Year, rdtDateidFromTable.Rows[0].Field<DateTime>("dtmPayDate").Month);
                            // When the pay date is the last day of its month, the period becomes
                            // whole calendar months ending with that month. For example, a pay date of 30/06 gives
                            // 30-1=29 days back, so the start is 01/06.
                            if (intDays == rdtDateidFromTable.Rows[0].Field<DateTime>("dtmPayDate").Day)
                            {
                                intDays--;
                                intDays *= -1;
                                // For a quarter (three months) ending 30/06, the day step gives
                                // 01/06 and AddMonths(1-3) moves it to 01/04, so the period covers
                                // three whole months.
                                rdtmStartPRP = rdtDateidFromTable.Rows[0].Field<DateTime>("dtmPayDate").AddDays(intDays).AddMonths(1 - rintNumberOfMonths);
                            }
                            else
                            {
                                // Otherwise the start is the day after the same date the given
                                // number of months earlier. For example, a monthly pay date of
                                // 15/06 gives a period from 16/05 to 15/06.
                                rintNumberOfMonths *= -1;
                                rdtmStartPRP = rdtmEndPRP.AddMonths(rintNumberOfMonths).AddDays(1.0);
                            }
                        }
                    }
                    else
                    {
                        // strStartYear is 2016 and strEndYear is 2017. The date strings use a day/month order and
                        // are parsed with Convert.ToDateTime, so they rely on a culture that reads
                        // dates day first.
                        string strStartYear = Convert.ToDateTime("06/04/2016").Year.ToString();
                        string strEndYear = Convert.ToDateTime("06/04/2016").AddYears(1).Year.ToString();
                        // Periods below 9 map to month period+4 of the start year. A monthly
                        // period 1 gives an end of "05/5/2016" and a start of "06/4/2016", and a
                        // quarterly period 3 gives "05/7/2016" and "06/4/2016".
                        if (vintTaxPeriod < 9)
                        {
                            vintTaxPeriod += 4;
                            rdtmEndPRP = Convert.ToDateTime("05/" + vintTaxPeriod + "/" + strStartYear);
                            vintTaxPeriod -= rintNumberOfMonths;
                            rdtmStartPRP = Convert.ToDateTime("06/" + vintTaxPeriod + "/" + strStartYear);
                        }
                        else if (vintTaxPeriod == 9)
                        {
                            // Period 9 ends in month 1 of the end year and starts in month 13
                            // minus the month count of the start year, so a monthly period 9
                            // starts "06/12/2016".
                            rdtmEndPRP = Convert.ToDateTime("05/01/" + strEndYear);
                            vintTaxPeriod = (vintTaxPeriod + 4) - rintNumberOfMonths;
                            rdtmStartPRP = Convert.ToDateTime("06/" + vintTaxPeriod + "/" + strStartYear);
                        }
                        else if (rintNumberOfMonths == 12)
                        {
                            rdtmStartPRP = Convert.ToDateTime("06/04/" + strStartYear);
                            rdtmEndPRP = Convert.ToDateTime("05/04/" + strEndYear);
                        }
                        else
                        {
                            // Periods above 9 map to month period-8 of the end year. When the
                            // start month drops to zero or below, it moves back 12 months into the
                            // start year, so a quarterly period 11 ends "05/3/2017" and starts
                            // "06/12/2016".
                            vintTaxPeriod -= 8;
                            rdtmEndPRP = Convert.ToDateTime("05/" + vintTaxPeriod + "/" + strEndYear);
                            vintTaxPeriod -= rintNumberOfMonths;
                            rdtmStartPRP = vintTaxPeriod > 0 ? Convert.ToDateTime("06/" + vintTaxPeriod + "/" + strEndYear) : Convert.ToDateTime("06/" + (vintTaxPeriod + 12) + "/" + strStartYear);
                        }
                    }
                }
                else
                {
                    if (vblnPRPAlignedToPP)
                    {
                        strSQL = "SELECT dtmPayDate FROM tblCompanyWeek WHERE lngWeekNumber = '" + vintTaxPeriod + "' AND lngFKCompany = '" + vintPKCompany + "'";
                        blnSuccess = lsql.GetDynamicSQL(ref rdtDateidFromTable, strSQL);
                        if (rdtDateidFromTable.Rows.Count > 0)
                        {
                            rdtmEndPRP = rdtDateidFromTable.Rows[0].Field<DateTime>("dtmPayDate");
                            vobjLUPayFrequency.GetNumberOfWeeksFromEnum(venmPayFrequency, ref vintNumOfWeek);
                            // Counts back the full length less one day so both ends are inclusive:
                            // a weekly pay date gives a start six days earlier, and a four-weekly
                            // one gives a start 27 days earlier.
                            intDayOffset = (vintNumOfWeek * 7) - 1;
                            intDayOffset *= -1;
                            rdtmStartPRP = rdtDateidFromTable.Rows[0].Field<DateTime>("dtmPayDate").AddDays(intDayOffset);
                        }
                    }
                    else
                    {
                        vobjLUPayFrequency.GetNumberOfWeeksFromEnum(venmPayFrequency, ref vintNumOfWeek);
                        // Both dates are day offsets from the same base date. Weekly period 1
                        // gives days 0 to 6, and two-weekly period 2 gives days 0 to 13 from the
                        // base.
                        intDayOffset = (vintTaxPeriod * 7) - (vintNumOfWeek * 7);
                        rdtmStartPRP = Convert.ToDateTime("06/04/2016").AddDays(intDayOffset);
                        intDayOffset = (vintTaxPeriod * 7) - 1;
                        rdtmEndPRP = Convert.ToDateTime("06/04/2016").AddDays(intDayOffset);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Returns true only when the company row is found, vdtmPayDate falls strictly after
        /// dtmDutyStart, the "Nest" fund lookup succeeds and GetRowsByFKPensionFund returns true
        /// for at least one of those funds. A pay date equal to the duty start gives false.
        /// </summary>
        public bool IsActiveNESTScheme(int vlngPKCompany, DateTime vdtmPayDate)
        {
            bool blnIsActive = false;
            clsCompany company = new clsCompany();
            dstCompany.tblCompanyDataTable rdtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow row = null;
            clsPensionFund fund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable rdtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            clsEmployeePensionFund employeePensionFund = new clsEmployeePensionFund();
            dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            try
            {
                if (!company.GetCompanyRow(vlngPKCompany, ref rdtCompany))
                {
                    return blnIsActive;
                }
                // Relies on a true result from GetCompanyRow leaving at least one row, and reads
                // only the first.
                row = (dstCompany.tblCompanyRow) rdtCompany.Rows[0];
                if (vdtmPayDate <= row.dtmDutyStart)
                {
                    return blnIsActive;
                }
                if (!fund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("Nest", vlngPKCompany, ref rdtPensionFund))
                {
                    return blnIsActive;
                }
                // The loop does not stop at the first match, and the same employee table is passed
                // to every call.
                foreach (dstPensionFund.tblPensionFundRow pensionFundRow in (TypedTableBase<dstPensionFund.tblPensionFundRow>) rdtPensionFund)
                {
                    if (employeePensionFund.GetRowsByFKPensionFund(pensionFundRow.lngPKPensionFund, ref rdtEmployeePensionFund))
                    {
                        blnIsActive = true;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnIsActive;
        }
    }
}
