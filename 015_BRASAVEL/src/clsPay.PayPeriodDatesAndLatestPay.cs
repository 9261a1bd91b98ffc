using System;
using System.Collections.Generic;
using System.Linq;

using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll;
using BELDAVO;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;
using GalneRen.Payroll.Enums;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;

namespace BRASAVEL
{
    public partial class clsPay
    {
        private int mintFKLUPayFrequency = 0;
        private int mintFKCompany = 0;
        private int mintFKDivision = 0;
        private int mintFKDepartment = 0;
        private int mintFKLocation = 0;
        private int mintPKEmployee = 0;

        #region Get Lookup Values Methods

        /// <summary>
        /// Get the Start and end dates of the Tax Period given the current payroll processing wk/month and
        /// payfrequency. If NextTaxYear set then the start and end date of the next taxyear tax period 
        /// </summary>
        /// <param name="vintTaxWM">Payroll processing wk/month</param>
        /// <param name="strPayFrequency">Payfrequeny</param>
        /// <param name="blnNextTaxYear">NextTaxYear flag</param>
        /// <param name="dtmStartDate">Start date to be returned</param>
        /// <param name="dtmEndDate">End date to be returned</param>
        /// <returns>Success</returns>
        public bool GetStartAndEndOfTaxPeriod(int vintTaxWM, string strPayFrequency, bool blnNextTaxYear, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool blnSuccess = true;

            // The frequency table and lookup object are created but never read in this method.
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtPayFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objPayFrequency = new clsLUPayFrequency();
                        
            try
            {
              
                    // An unknown frequency string matches no case, so the dates stay as passed in
                    // and the method returns true. The match is case-sensitive and must equal
                    // these exact labels.
                    switch (strPayFrequency)
                    {
                        case "Weekly":
                            // The first argument is the number of weeks in the pay period. The
                            // start is taken that many weeks back from the end of tax week
                            // vintTaxWM, while the end is always that week's end.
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
                        // Quarterly, Half-Yearly and Annual give the start and end of the single
                        // tax month vintTaxWM, just as Monthly does.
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
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Get the Start and end dates of the Pay Period given the current payroll processing wk/month and
        /// payfrequency and whether NextTaxYear is required
        /// </summary>
        /// <param name="blnNextTaxYear">NextTaxYear flag</param>
        /// <param name="vintPKCompany">Company number</param>
        /// <param name="strPayFrequency">Pay Frequency</param>
        /// <param name="rdtmStartDate">Start date to be returned</param>
        /// <param name="rdtmEndDate">End date to be returned</param>
        /// <param name="rdtmPayslipDateStart">Start being date of payslip </param>
        /// <param name="rdtmPayslipDate">Date being payslip date</param>
        /// <returns>Success</returns>
        public bool GetStartAndEndOfPayPeriodMultiTaxYear(bool blnNextTaxYear,int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime rdtmStartDate, ref DateTime rdtmEndDate, ref DateTime rdtmPayslipDateStart, ref DateTime rdtmPayslipDate)
        {


            bool blnSuccess = true;

            dstLUPayFrequency.tblLUPayFrequencyDataTable dtPayFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            int intAddDays = 0;
            int intAddMonths = 0; 

            try
            {


                // Multitaxyears. Payment MAY be overlapping into the end of the next year as the months/weeks continue to run past the tax year end
                // so also get the pay rate equivalnet days,months to the end of the input yyear
                if (blnNextTaxYear)
                {
                    // Frequencies not listed here, such as Quarterly, leave every ref date as the
                    // caller passed it, and the method still returns true.
                    switch (strPayFrequency)
                    {
                        case "Weekly":
                            if (blnNextTaxYear)
                            {
                                // Only week 53 is read here. Later weeks are worked out from its
                                // row by adding whole weeks, so company week 53 must exist for
                                // this company.
                                blnSuccess = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, 53);
                            }
                            else
                            {
                                blnSuccess = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vintPKCompany, vintPeriodNumber);
                            }
                            if (blnSuccess)
                            {
                                // Row 0 is read without a count check. If the lookup returns
                                // success with an empty table, this throws.
                                rdtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                                rdtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                                rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                                // getting payrates that overlap year end so get additional days
                                if (vintPeriodNumber > 53)
                                {
                                    // A weekly period number above 53 runs past the stored company
                                    // weeks, so the row for week 53 is shifted forward one week
                                    // per extra period. For example, period 55 gives 2 extra
                                    // weeks, so all three dates move on by 14 days.
                                    intAddDays = vintPeriodNumber - 53;
                                    rdtmStartDate = rdtmStartDate.AddDays(intAddDays * 7);
                                    rdtmEndDate = rdtmEndDate.AddDays(intAddDays * 7);
                                    rdtmPayslipDate = rdtmPayslipDate.AddDays(intAddDays * 7);
                                }

                                // Payslip Start is seven days earlier
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-6);
                            }
                            break;
                        case "2-weekly":
                            if (blnNextTaxYear)
                            {
                                // Only two-week number 54 is read here. Later periods are reached
                                // from this row, so it must exist for the company.
                                blnSuccess = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, 54);
                            }
                            else
                            {
                                blnSuccess = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber);
                            }
                            if (blnSuccess)
                            {
                                rdtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                                rdtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                                rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                                // getting payrates that overlap year end so get additional days
                                if (vintPeriodNumber > 54)
                                {
                                    // Each extra period number moves the dates on by 7 days, not
                                    // 14. For example, period 56 gives 2 extra periods, so the
                                    // dates move on by 14 days.
                                    intAddDays = vintPeriodNumber - 54;
                                    rdtmStartDate = rdtmStartDate.AddDays(intAddDays * 7);
                                    rdtmEndDate = rdtmEndDate.AddDays(intAddDays * 7);
                                    rdtmPayslipDate = rdtmPayslipDate.AddDays(intAddDays * 7);
                                }
                                // Payslip Start is fourteen days earlier
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-13);
                            }
                            break;
                        case "4-weekly":
                            if (blnNextTaxYear)
                            {
                                // Only four-week number 56 is read here. Later periods are reached
                                // from this row, so it must exist for the company.
                                blnSuccess = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, 56);
                            }
                            else
                            {
                                blnSuccess = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber);
                            }
                            if (blnSuccess)
                            {
                                rdtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                                rdtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                                rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                                // getting payrates that overlap year end so get additional days
                                if (vintPeriodNumber > 56)
                                {
                                    // Each extra period number moves the dates on by 7 days. For
                                    // example, period 58 gives 2 extra periods, so the dates move
                                    // on by 14 days.
                                    intAddDays = vintPeriodNumber - 56;
                                    rdtmStartDate = rdtmStartDate.AddDays(intAddDays * 7);
                                    rdtmEndDate = rdtmEndDate.AddDays(intAddDays * 7);
                                    rdtmPayslipDate = rdtmPayslipDate.AddDays(intAddDays * 7);
                                }
                                // Payslip Start is twenty-eight days earlier
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-27);
                            }
                            break;
                        case "Monthly":
                            if (blnNextTaxYear)
                            {
                                // Only company month 12 is read. Months past the year end are
                                // worked out from it.
                                blnSuccess = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, 12);
                            }
                            else
                            {
                                blnSuccess = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vintPKCompany, vintPeriodNumber);
                            }
                            if (blnSuccess)
                            {
                                rdtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                                rdtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                                rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                                // getting payrates that overlap year end so get additional days
                                if (vintPeriodNumber > 12)
                                {
                                    // Months past 12 are added as calendar months. For example,
                                    // period 14 adds 2 months to the month-12 row. AddMonths
                                    // clamps the day to the end of a shorter month, so the 31st
                                    // moved into a 30-day month becomes the 30th.
                                    intAddMonths = vintPeriodNumber - 12;
                                    rdtmStartDate = rdtmStartDate.AddMonths(intAddMonths);
                                    rdtmEndDate = rdtmEndDate.AddMonths(intAddMonths);
                                    rdtmPayslipDate = rdtmPayslipDate.AddMonths(intAddMonths);
                                }
                                // The payslip start is set so the span covers the whole calendar
                                // month of the payslip date. For example, a pay date of 30 April
                                // gives 30 days, so the start is 1 April.
                                int intDays = System.DateTime.DaysInMonth(rdtmPayslipDate.Year, rdtmPayslipDate.Month);
                                // This assumes the payslip date falls on the last day of its
                                // month. With any other day the start lands in the previous month.
                                rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-intDays + 1);
                            }
                            break;
                    }
                }
                else
                {
                    // not overlapping into next year so get normal rate of Payslipdate -impact pension. We are payed in arrears so 
                    // the week/month that we are processsing may end after the week/month start. 
                    blnSuccess = GetStartAndEndOfPayPeriod(vintPKCompany, vintPeriodNumber, strPayFrequency, ref rdtmStartDate, ref rdtmEndDate, ref rdtmPayslipDateStart, ref rdtmPayslipDate);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Based on the date and pay frequency return the end date of the current Pay Period
        /// </summary>
        /// <param name="intPKCompany">Company number</param>
        /// <param name="strPayFrequency">Pay Frequency</param>
        /// <param name="vdtmDate">Date </param>
        /// <param name="rdtmPayPeriodEndDate">End date to be returned</param>
        /// <returns>Success</returns>
        public bool GetNextPayPeriodEndDate(int intPKCompany, string strPayFrequency, DateTime vdtmDate, ref DateTime rdtmPayPeriodEndDate)
        {

            bool blnSuccess = true;
            int intTaxWM = 1;
            clsDate objClsDate = new clsDate();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objComapanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            
            // Get the end date od the next company period to the input date
            rdtmPayPeriodEndDate = vdtmDate;
            switch (strPayFrequency)
            {
                case "Weekly":
                    // The result is the end of the first company week found for the date. A
                    // successful call that returns no rows is treated as a failure, so the
                    // fallback below runs.
                    blnSuccess = objCompanyWeek.GetNextCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);
                    if (blnSuccess)
                    {
                        if (dtCompanyWeek.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                    if (!blnSuccess)
                    {
                        // This call fills the table with the last known company week, and its row
                        // 0 is used below only when it found one.
                        blnSuccess = objCompanyWeek.GetLastCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);
                        // Existing company weeks dont extend far enough to take in the date so go
                        // forward by the weeks into the next tax year
                        blnSuccess = blnSuccess && dtCompanyWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1), PayFrequency.PayFrequencyWeekly, ref intTaxWM);
                        if (blnSuccess)
                        {
                            // For example, a date in week 3 of the next year gives the last stored
                            // week end plus 21 days.
                            rdtmPayPeriodEndDate = dtCompanyWeek[0].dtmWeekEndDate.AddDays(7 * intTaxWM);
                        }
                    }
                    break;
                case "2-weekly":
                    blnSuccess = objComapanyTwoWeek.GetNextCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);
                    if (blnSuccess)
                    {
                        if (dtCompanyTwoWeek.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                    if (!blnSuccess)
                    {
                        blnSuccess = objComapanyTwoWeek.GetLastCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);
                        // Existing company weeks dont extend far enough to take in the date so go
                        // forward by the weeks into the next tax year
                        blnSuccess = blnSuccess && dtCompanyTwoWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1), PayFrequency.PayFrequency2Weekly, ref intTaxWM);
                        if (blnSuccess)
                        {
                            // The step is still 7 days per counted period, the same as for weekly
                            // pay.
                            rdtmPayPeriodEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate.AddDays(7 * intTaxWM);
                        }
                    }
                    break;
                case "4-weekly":
                    blnSuccess = objCompanyFourWeek.GetNextCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyFourWeek);
                    if (blnSuccess)
                    {
                        if (dtCompanyFourWeek.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                    if (!blnSuccess)
                    {
                        blnSuccess = objCompanyFourWeek.GetLastCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyFourWeek);
                        // Existing company weeks dont extend far enough to take in the date so go
                        // forward by the weeks into the next tax year
                        blnSuccess = blnSuccess && dtCompanyFourWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1), PayFrequency.PayFrequency4Weekly, ref intTaxWM);
                        if (blnSuccess)
                        {
                            // The step is still 7 days per counted period, the same as for weekly
                            // pay.
                            rdtmPayPeriodEndDate = dtCompanyFourWeek[0].dtmWeekEndDate.AddDays(7 * intTaxWM);
                        }
                    }
                    break;
                case "Monthly":
                    blnSuccess = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (blnSuccess)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                    if (!blnSuccess)
                    {
                        // Company Monthly periods dont extend far enough so increment next payslip date by a month
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(1);
                    }
                    break;
                case "Quarterly":
                    // Quarterly, Half-Yearly and Annual all read company months, so a found row
                    // gives only a month end. The longer step is used only in the fallback.
                    blnSuccess = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (blnSuccess)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                    if (!blnSuccess)
                    {
                        // Company Monthly periods dont extend far enough so increment next payslip date by a quarter
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(3);
                    }
                    break;
                case "Half-Yearly":
                    blnSuccess = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (blnSuccess)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                    if (!blnSuccess)
                    {
                        // Company Monthly periods dont extend far enough so increment next payslip date by half year
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(6);
                    }
                    break;
                case "Annual":
                    blnSuccess = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);
                    if (blnSuccess)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                    if (!blnSuccess)
                    {
                        // Company Monthly periods dont extend far enough so increment next payslip whole year
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(12);
                    }
                    break;
            }

            // There is no try block here, so lookup exceptions reach the caller directly. The
            // return value reports only the final lookup step.
            return blnSuccess;
        }
        #endregion

        #region Pay Methods

        /// <summary>
        /// Get the number of pays closed by a company given a range of pay periods
        /// </summary>
        /// <param name="vintPKCompany">Company</param>
        /// <param name="vintStartPayPeriod">Pay period Start</param>
        /// <param name="vintEndPayPeriod">Pay Period End</param>
        /// <param name="rintCountPayRecords">Count of Closed Pays</param>
        /// <returns>Success</returns>
        public bool GetCountOfPayRecordsClosedByCompany(int vintPKCompany, int vintStartPayPeriod, int vintEndPayPeriod, ref int rintCountPayRecords)
        {
            clsDALPay objDALPay = new clsDALPay();
            bool blnSuccess = false;

            try
            {
                // The DAL result is returned as is. The count is written into rintCountPayRecords
                // only by that call.
                blnSuccess = objDALPay.SelectCountPayRecordsClosedByCompany(vintPKCompany, vintStartPayPeriod, vintEndPayPeriod, ref rintCountPayRecords);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

     

        /// <summary>
        /// Get the SMP Rates
        /// </summary>
        /// <param name="rdblSMPSERReclaim"></param>
        /// <param name="rdblSMPSERNIComp"></param>
        /// <param name="rdblSMPNoSERReclaim"></param>
        /// <param name="rdblSMPNoSERNIComp"></param>
        /// <returns>Success</returns>
        public bool GetSMPRates(ref float rdblSMPSERReclaim,ref float rdblSMPSERNIComp,ref float rdblSMPNoSERReclaim, ref float rdblSMPNoSERNIComp)
        {
            bool blnSuccess = true;
            PAYEX objPAYE = new PAYEX();

            try
            {
                objPAYE.PIN = "PAYE_PIN_PLACEHOLDER";
                // PAYEX takes the year in which the tax year starts.
                objPAYE.TaxYear = (Int16)clsConstTaxYear.clsDates.dtmTaxYearStart.Year;
                // The four rates below are read only after this call fills them on the PAYE
                // object.
                objPAYE.SMPRATES();

                rdblSMPSERReclaim = (float)objPAYE.SMPSERReclaim;
                rdblSMPSERNIComp = (float)objPAYE.SMPSERNIComp;
                rdblSMPNoSERReclaim = (float)objPAYE.SMPNoSERReclaim;
                rdblSMPNoSERNIComp = (float)objPAYE.SMPNoSERNIComp;

            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Convert from the number of weeks supported to the pay multiplier
        /// based on number of weeks and frequency. i.e. 1 pay , weekly , 2 pay 2 weeks
        /// 52 pays weekly,  52/2 = 26 Pays 2 weeky, 52/4 = 13 pay 4 weeky
        /// else 12 pays monthly , 1 pays quarterly
        /// </summary>
        /// <param name="vintNumberOfWeeksPay">Multiplier i.e. 52,12</param>
        /// <param name="venmPayFrequency">PayFrequency, weekly etc</param>
        /// <returns>unadjusted Pays</returns>
        public int GetNumberofWeeksPayMultiplier(int vintNumberOfWeeksPay, PayFrequency venmPayFrequency)
        {
            int intNumberofPayWeekMultiple = 1;

            try
            {
                switch (venmPayFrequency)
                {
                    case PayFrequency.PayFrequencyWeekly:
                        // Weekly pay keeps the week count as is. Other frequencies not listed,
                        // such as monthly, return 1.
                        intNumberofPayWeekMultiple = vintNumberOfWeeksPay;
                        break;
                    case PayFrequency.PayFrequency2Weekly:
                        // Integer division drops any remainder. For example, 52 weeks gives 26
                        // two-weekly pays and 53 weeks also gives 26.
                        intNumberofPayWeekMultiple = vintNumberOfWeeksPay / 2;
                        break;
                    case PayFrequency.PayFrequency4Weekly:
                        // For example, 52 weeks gives 13 four-weekly pays and 55 weeks also gives
                        // 13.
                        intNumberofPayWeekMultiple = vintNumberOfWeeksPay / 4;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return intNumberofPayWeekMultiple;
        }

        public bool GetRowsByFKEmployeeAfterTaxPeriod(int vintFKEmployee, int vintFKLUPayFrequency,int vintTaxWM,ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            clsDALPay objPay = new clsDALPay();

            try
            {
                // Rows are those for the employee and frequency after tax period vintTaxWM, as
                // selected by the DAL.
                blnSuccess = objPay.SelectPayByFKEmployeeAfterTaxPeriod(vintFKEmployee, vintFKLUPayFrequency,vintTaxWM,ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Retrieve the latest Pay Period by the Company
        /// </summary>
        /// <param name="vintFKCompany">Company number</param>
        /// <param name="rintPayMonthPeriod">Latest Month Period</param>
        /// <returns>Success</returns>
        public bool GetLatestPayMonthPeriodByFKCompany(int vintFKCompany, ref int rintPayMonthPeriod)
        {
            bool blnSuccess = true;
            clsDALPay objPay = new clsDALPay();

            try
            {
                blnSuccess = objPay.SelectLatestPayMonthPeriodByFKCompany(vintFKCompany, ref rintPayMonthPeriod);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Retrieve the latest Monthly Pay Period end date by the Company
        /// </summary>
        /// <param name="vintFKCompany">Company number</param>
        /// <param name="rdtmLatestEndDate">Latest Monthly Pay Period End date</param>
        /// <returns>Success</returns>
        public bool GetLatestMonthlyEndDateByFKCompany(int vintFKCompany,ref DateTime rdtmLatestEndDate)
        {
            // The method returns true only when both lookups succeed. Otherwise it returns
            // false and rdtmLatestEndDate may be left unchanged.
            bool blnSuccess = false;
            clsDALPay objPay = new clsDALPay();
            int intPayMonthPeriod = 0;
            DateTime dtmStartDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmStartDateNextPeriod = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmEndDateNextPeriod = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            try
            {
                if (GetLatestPayMonthPeriodByFKCompany(vintFKCompany, ref intPayMonthPeriod))
                {
                    // The period number found above is read as a monthly period. Only the end date
                    // is passed back, while the start and payslip dates are discarded.
                    if (GetStartAndEndOfPayPeriod(vintFKCompany, intPayMonthPeriod, "Monthly", ref dtmStartDate, ref rdtmLatestEndDate, ref dtmStartDateNextPeriod, ref dtmEndDateNextPeriod))
                    {
                        blnSuccess = true;
                    }
                }
               
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Retrieve the superseded indicator for A Record
        /// </summary>
        /// <param name="vintFKEmployee">Employee FK</param>
        /// <param name="vintPayWM">Payroll processing Week/Month</param>
        /// <param name="vintFKPayFrequency">Pay Freqnecy FK</param>
        /// <param name="rdtPay">Pay Data Return</param>
        /// <returns>Success</returns>
        public bool GetPaySuperseededForEmployeeAndPayWM(int vintFKEmployee,int vintPayWM,int vintFKPayFrequency, ref  dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccess = true;
            clsDALPay objPay = new clsDALPay();

            try
            {
                blnSuccess = objPay.SelectPaySuperseededForEmployeeAndPayWM(vintFKEmployee, vintFKPayFrequency, vintPayWM, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Update the first superceeded indicator for the employee and period to a chargeable code
        /// This caters for Payroll operatives setting the indicator
        /// </summary>
        /// <param name="vintFKEmployee">Employee</param>
        /// <param name="vintPayWM">Payroll processing W/M</param>
        /// <param name="lngFKPayFrequency">FK Pay Frequency</param>
        /// <returns>Success</returns>
        public bool UpdateFirstSuperceededRecordToChargable(int vintFKEmployee, int lngFKPayFrequency,int vintPayWM)
        {
            bool blnSuccess = true;
            dstPay.tblPayDataTable dtPay = new dstPay.tblPayDataTable();
            dstPay.tblPayRow drPay;
            List<clsBLLMessage> lstMessages = new List<clsBLLMessage>();
            
            try
            {
                // The period argument order differs from the DAL call. This method takes the
                // period before the frequency and passes them on swapped.
                if (GetPaySuperseededForEmployeeAndPayWM(vintFKEmployee, vintPayWM, lngFKPayFrequency, ref dtPay))
                {
                    if (dtPay.Rows.Count > 0)
                    {
                        // Only the first superseded row returned is changed, even when more than
                        // one row matches.
                        drPay = (dstPay.tblPayRow)dtPay.Rows[0];
                        // Unselected was unchecked by payroll operative
                        drPay.lngenmReprocessingCharge = (int)GalneRen.Invoicing.Enums.ReprocessingChargable.NotChargeable;
                        blnSuccess = UpdateRow(drPay, ref lstMessages);
                    }
                    else
                    {
                        // False means either that the lookup failed or that no superseded row
                        // exists, so nothing was written.
                        blnSuccess = false;
                    }
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Is there a Superseeded pay on file
        /// </summary>
        /// <param name="vintFKEmployee">Employee</param>
        /// <param name="lngFKPayFrequency">FK Pay Frequency</param>
        /// <param name="vintPayWM">Payroll processing wk/month</param>
        /// <returns>True if a superseeded indicator exists</returns>
        public bool IsPaySuperseededForEmployeeAndPayWM(int vintFKEmployee, int lngFKPayFrequency, int vintPayWM)
        {
            bool blnSuccess = true;
            dstPay.tblPayDataTable dtPay = new dstPay.tblPayDataTable();
                        
            try
            {
                
                if (GetPaySuperseededForEmployeeAndPayWM(vintFKEmployee, vintPayWM, lngFKPayFrequency, ref dtPay))
                {
                    // True only when at least one superseded row exists for this employee,
                    // frequency and period. A failed lookup also gives false.
                    if (dtPay.Rows.Count > 0)
                     {
                           blnSuccess = true;
                     }
                     else
                     {
                         blnSuccess = false;
                     }
                }
                else
                {
                    blnSuccess = false;
                }
  
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnSuccess;
        }
        #endregion

        /// <summary>
        /// Retrieve the latest Payslip date by the Company for a pay frequency
        /// </summary>
        /// <param name="vintFKCompany">Company number</param>
        /// <param name="venmPayFrequency">Pay Frequency</param>
        /// <param name="rdtmLatestPayDate">Latest Payslip date</param>
        /// <returns>Success</returns>
        public bool GetLatestPayslipDateByFKCompanyByenmPayFrequency(int vintFKCompany, PayFrequency venmPayFrequency, ref DateTime rdtmLatestPayDate)
        {
            bool blnSuccess = true;
            clsDALPay objPay = new clsDALPay();

            try
            {
                blnSuccess = objPay.SelectLatestPayslipDateByFKCompanyByenmPayFrequency(vintFKCompany, venmPayFrequency, ref rdtmLatestPayDate);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
  
        /// <summary>
        /// Retrieve the latest Pay Period end date by the Company. Use enum values to 
        /// iterate through the various time periods and get the latest pay period end date from all
        /// the time periods supported
        /// </summary>
        /// <param name="vintFKCompany"></param>
        /// <param name="rdtmLatestPayPeriodEndDate"></param>
        /// <returns></returns>
        public bool GetLatestPayPeriodEndDateByFKCompany(int vintFKCompany, ref DateTime rdtmLatestPayPeriodEndDate)
        {
            bool blnSuccess = false;
            clsDALPay objPay = new clsDALPay();
            DateTime dtmLatestPayDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmLatestPayPeriodEndDateTemp = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmLatestPayPeriodEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            clsCompanyWeek objCompByWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objCompByTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objCompByFourWeek = new clsCompanyFourWeek();
            clsCompanyMonth objCompByMonth = new clsCompanyMonth();

            try
            {
                // Every value of the pay frequency enum except the null marker is visited. The
                // latest end date across all frequencies is kept.
                foreach (PayFrequency VARENMVALUE in Enum.GetValues(typeof(PayFrequency)))
                {
                    if (VARENMVALUE != PayFrequency.PayFrequencyNone)
                    {

                        // Get latest pay by pay frequency
                        if (GetLatestPayslipDateByFKCompanyByenmPayFrequency(vintFKCompany, VARENMVALUE, ref dtmLatestPayDate))
                        {
                            // Get pay prioiod end date based on frequency
                            switch (VARENMVALUE)
                            {
                                case PayFrequency.PayFrequency2Weekly:

                                    if (objCompByTwoWeek.GetPayPeriodEndDateFromDateWithinPeriod(vintFKCompany, dtmLatestPayDate, ref dtmLatestPayPeriodEndDateTemp))
                                    {
                                        // Only the date parts are compared, so a later time on the
                                        // same day does not replace the kept value.
                                        if (dtmLatestPayPeriodEndDateTemp.Date > dtmLatestPayPeriodEndDate.Date)
                                        {
                                            dtmLatestPayPeriodEndDate = dtmLatestPayPeriodEndDateTemp;
                                        }
                                    }
                                    break;
                                case PayFrequency.PayFrequency4Weekly:

                                    if (objCompByFourWeek.GetPayPeriodEndDateFromDateWithinPeriod(vintFKCompany, dtmLatestPayDate, ref dtmLatestPayPeriodEndDateTemp))
                                    {
                                        if (dtmLatestPayPeriodEndDateTemp.Date > dtmLatestPayPeriodEndDate.Date)
                                        {
                                            dtmLatestPayPeriodEndDate = dtmLatestPayPeriodEndDateTemp;
                                        }
                                    }
                                    break;

                                // Annual, half-yearly, quarterly and monthly pays all map to
                                // company months. So their end date is the end of the company
                                // month holding the payslip date.
                                case PayFrequency.PayFrequencyAnnually:
                                case PayFrequency.PayFrequencyHalfYearly:
                                case PayFrequency.PayFrequencyQuarterly:
                                case PayFrequency.PayFrequencyMonthly:

                                    if (objCompByMonth.GetPayPeriodEndDateFromDateWithinPeriod(vintFKCompany, dtmLatestPayDate, ref dtmLatestPayPeriodEndDateTemp))
                                    {
                                        if (dtmLatestPayPeriodEndDateTemp.Date > dtmLatestPayPeriodEndDate.Date)
                                        {
                                            dtmLatestPayPeriodEndDate = dtmLatestPayPeriodEndDateTemp;
                                        }
                                    }

                                    break;
                                case PayFrequency.PayFrequencyWeekly:
                                 
                                    if (objCompByWeek.GetPayPeriodEndDateFromDateWithinPeriod(vintFKCompany, dtmLatestPayDate, ref dtmLatestPayPeriodEndDateTemp))
                                    {
                                        if (dtmLatestPayPeriodEndDateTemp.Date > dtmLatestPayPeriodEndDate.Date)
                                        {
                                            dtmLatestPayPeriodEndDate = dtmLatestPayPeriodEndDateTemp;
                                        }
                                    }
                                    break;

                            }


                        }

                    }
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally
            {
                // Success means that at least one frequency gave an end date later than the
                // default column value. Otherwise the caller gets the default date and false.
                if (dtmLatestPayPeriodEndDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    blnSuccess = true;
                    rdtmLatestPayPeriodEndDate = dtmLatestPayPeriodEndDate;
                }
                else
                {
                    rdtmLatestPayPeriodEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
            }

            return blnSuccess;

        }


        #region Employee Pay

        /// <summary>
        /// Gets the latest Pay for an employee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdrPay"></param>
        /// <returns>True if success</returns>
        public bool GetLatestPayRecordByFKEmployee(int vintFK, ref dstPay.tblPayRow rdrPay)
        {
            bool blnSuccess = true;
            clsDALPay objPay = new clsDALPay();
            dstPay.tblPayDataTable dtPay = new dstPay.tblPayDataTable();
            
            try
            {
                if (objPay.SelectByFKEmployee(vintFK, ref dtPay))
                {
                    // The Latest pay is the last record retrieved
                    rdrPay = dtPay[dtPay.Rows.Count - 1];
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Gets the latest Pay for an employee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdrPay"></param>
        /// <returns>True if success</returns>
        public bool GetLatestClosedPayRecordByFKEmployee(int vintFK, ref dstPay.tblPayRow rdrPay)
        {
            bool blnSuccess = true;
            clsDALPay objPay = new clsDALPay();
            dstPay.tblPayDataTable dtPay = new dstPay.tblPayDataTable();
            int intTotalPayrecords=0;

            try
            {
                // rdrPay is left as passed in when nothing is found. True is returned even if
                // there is no closed pay.
                if (objPay.SelectByFKEmployee(vintFK, ref dtPay))
                {
                    intTotalPayrecords = dtPay.Rows.Count;
                    if (intTotalPayrecords > 0)
                    {
                        // The loop walks back from the last row. It stops at the first row whose
                        // status is ClosedPay, and that row is left in rdrPay.
                        do
                        {
                            // Find the last pay that has been closed, record is closed where
                            // pay status is ClosedPay
                            intTotalPayrecords--;
                            // The counter can reach -1 after the first row is checked. The break
                            // leaves the loop before the while condition indexes row -1.
                            if (intTotalPayrecords >= 0)
                            {
                                rdrPay = dtPay[intTotalPayrecords];
                            }
                            else
                            {
                                break;
                            }
                        } while (dtPay[intTotalPayrecords].lngPayStatus != (long)GalneRen.Payroll.Enums.PayStatus.Closed);
                    }
                }

            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Get the latest Pensionable Pay Value for a given employee
        /// </summary>
        /// <param name="intFKEmployee">Employee FK</param>
        /// <returns>Latest Pensionable Pay value</returns>
        public static double GetLatestPensionablePayFromPayByEmployee(int intFKEmployee)
        {
            double dblLatestPensionablePay = 0;
            dstPay.tblPayDataTable dtPay = new dstPay.tblPayDataTable();
            dstPay.tblPayRow drPay;
            clsPay objclsPay = new clsPay();
            
            try
            {
                
                // get latest pay
                drPay = (dstPay.tblPayRow)dtPay.NewRow();
                if (objclsPay.GetLatestPayRecordByFKEmployee(intFKEmployee, ref drPay))
                {
                    // A null qualifying earnings value counts as 0, because reading the typed
                    // property of a null column throws.
                    dblLatestPensionablePay = drPay.IsNull("dblQualifyingEarnings") ? 0 : drPay.dblQualifyingEarnings;
                }

            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                throw sqlEx;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            
            return dblLatestPensionablePay;

        }

        /// <summary>
        /// Get the Payslip date from Pay
        /// </summary>
        /// <param name="vintPKPay">Pay Pk</param>
        /// <returns>Payslip Date</returns>
        public static DateTime GetPayslipDateByPKPay(int vintPKPay)
        {
            clsDALPay objPay = new clsDALPay();
            dstPay.tblPayDataTable dtPay = new dstPay.tblPayDataTable();
            // When the pay is not found, the constant tax year start date is returned in place of
            // a pay date.
            DateTime dtmPayDate = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart;
            
            try
            {
                // get the pay
                if (objPay.SelectRow(vintPKPay, ref dtPay))
                {
                    if (dtPay.Rows.Count > 0)
                    {
                        dtmPayDate = dtPay[0].dtmPayDate;
                    }
                }

            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                throw sqlEx;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return dtmPayDate;
        }
        #endregion
    }
}
