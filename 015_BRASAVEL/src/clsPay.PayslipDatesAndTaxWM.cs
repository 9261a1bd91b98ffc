/*
 * Converts payslip dates to tax week or tax month numbers, and converts pay periods or dates into
 * payslip dates, for each pay frequency. The two tax-period methods do only date arithmetic
 * against a tax-year start. The payslip-date methods look up company calendar rows through the
 * week, two-week, four-week and month classes, and fall back to date arithmetic when no row is
 * found. GetPayslipDateFromPayPeriodMultiTaxYear looks up by period number up to one year after
 * the current tax-year start and by date after that; for weekly-based frequencies the date route
 * goes through GetNextPayslipDate, which calls GetTaxWMForNextYearFromPayslipDate to project past
 * the last stored row. Every method reads clsConstTaxYear.clsDates.dtmTaxYearStart or takes a
 * start date from the caller. Frequencies arrive as an enum in some methods and as exact,
 * case-sensitive strings in others.
 */
using DORVAVO.Datasets.Standard;
using GalneRen;
using GalneRen.Generic;
using GalneRen.Payroll;
using Enums = GalneRen.Payroll.Enums;
using System;
using System.Collections.Generic;
using DORVAVO;
using BELDAVO;

namespace BRASAVEL
{
    public partial class clsPay
    {
        /// <summary>
        /// Writes the tax period of vdtmDateToCheck into rlngTaxPeriod, measured from
        /// clsConstTaxYear.clsDates.dtmTaxYearStart. For weekly, 2-weekly and 4-weekly pay it is a
        /// week number. For every other frequency it is a tax month that starts on the 6th,
        /// adjusted for quarterly, half-yearly and annual pay. It does no lookups.
        /// </summary>
        public bool GetTaxWMFromPayslipDate ( DateTime vdtmDateToCheck , Enums.PayFrequency venmPayFrequency , ref int rlngTaxPeriod )
        {
            // blnResult is never set to false, so this method returns true or throws; callers get
            // the period only through rlngTaxPeriod.
            bool blnResult = true;
            try
            {
                if ( venmPayFrequency == Enums.PayFrequency.PayFrequencyWeekly || venmPayFrequency == Enums.PayFrequency.PayFrequency4Weekly || venmPayFrequency == Enums.PayFrequency.PayFrequency2Weekly )
                {
                    // Whole weeks since the tax-year start, counted from 1. With a start of 6 April, a
                    // date 14 days later gives 14 / 7 = 2, plus 1, so week 3. A date 6 days later
                    // is still week 1.
                    rlngTaxPeriod = ( int )Math.Truncate( ( vdtmDateToCheck - clsConstTaxYear.clsDates.dtmTaxYearStart ).TotalDays / 7 ) + 1;

                    // A 2-weekly odd week moves up to the next even week, so both weeks of a pair
                    // share one period number. For example, week 3 becomes 4 and week 4 stays 4.
                    if ( venmPayFrequency == Enums.PayFrequency.PayFrequency2Weekly && rlngTaxPeriod % 2 != 0 )
                    {
                        rlngTaxPeriod = rlngTaxPeriod + 1;
                    }
                    else if ( venmPayFrequency == Enums.PayFrequency.PayFrequency4Weekly && rlngTaxPeriod % 4 != 0 )
                    {
                        // A 4-weekly week moves up to the next multiple of 4 by adding 4 minus the
                        // remainder. Weeks 5, 6 and 7 get +3, +2 and +1, so all of them become 8.
                        if ( rlngTaxPeriod % 4 == 3 )
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else if ( rlngTaxPeriod % 4 == 2 )
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 3;
                        }
                    }

                    if ( venmPayFrequency == Enums.PayFrequency.PayFrequency2Weekly && rlngTaxPeriod == 53 )
                    {
                        rlngTaxPeriod = 54;
                    }
                    else if ( venmPayFrequency == Enums.PayFrequency.PayFrequency4Weekly && rlngTaxPeriod == 53 )
                    {
                        rlngTaxPeriod = 56;
                    }
                }
                else
                {
                    // Calendar month to tax month: April (4) becomes 1, December (12) becomes 9,
                    // January (1) becomes 10 and March (3) becomes 12.
                    rlngTaxPeriod = vdtmDateToCheck.Month;

                    if ( rlngTaxPeriod < 4 )
                        rlngTaxPeriod = rlngTaxPeriod + 9;
                    else
                        rlngTaxPeriod = rlngTaxPeriod - 3;

                    // Days 1 to 5 belong to the tax month before, so 3 May gives 5 - 3 - 1 = 1. In
                    // April that subtraction would give 0, so 1 to 5 April are set straight to 12,
                    // the last month of the tax year before.
                    if (vdtmDateToCheck.Month == 4 && vdtmDateToCheck.Day < 6)
                    {
                        rlngTaxPeriod = 12;
                    }
                    else if ( vdtmDateToCheck.Day < 6 )
                        rlngTaxPeriod = rlngTaxPeriod - 1;

                    if ( venmPayFrequency == Enums.PayFrequency.PayFrequencyQuarterly && rlngTaxPeriod % 3 != 0 )
                    {
                        if (rlngTaxPeriod % 2 == 0)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                    }
                    else if (venmPayFrequency == Enums.PayFrequency.PayFrequencyHalfYearly && rlngTaxPeriod % 6 != 0)
                    {
                        // Half-yearly dates before 6 October of the tax year are period 6, and
                        // later dates are period 12.
                        if(vdtmDateToCheck < Convert.ToDateTime("06/10/" + clsConstTaxYear.clsDates.dtmTaxYearStart.Year))
                        {
                            rlngTaxPeriod = 6;
                        }
                        else
                        {
                            rlngTaxPeriod = 12;
                        }
                    }
                    else if(venmPayFrequency == Enums.PayFrequency.PayFrequencyAnnually)
                    {
                        // Annual pay has a single period, so every date maps to 12, whatever the
                        // day or month.
                        rlngTaxPeriod = 12;
                    }
                } //end-else
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {
                throw ex;
            }
            catch ( Exception Ex )
            {
                throw Ex;
            } //end-try
            // The result is only reached when no exception was raised, so it is always true here.
            return blnResult;
        }

        /// <summary>
        /// Works like GetTaxWMFromPayslipDate, but it counts from the caller's
        /// dtmTaxYearStartNextYear instead of the stored tax-year start. GetNextPayslipDate uses it
        /// to decide how many weeks to add past the last stored calendar row. The output is written
        /// to rlngTaxPeriod, and the return is true unless an exception is thrown.
        /// </summary>
        public bool GetTaxWMForNextYearFromPayslipDate ( DateTime vdtmDateToCheck , DateTime dtmTaxYearStartNextYear , Enums.PayFrequency venmPayFrequency , ref int rlngTaxPeriod )
        {
            bool blnResult = true;
            try
            {
                if ( venmPayFrequency == Enums.PayFrequency.PayFrequencyWeekly || venmPayFrequency == Enums.PayFrequency.PayFrequency4Weekly || venmPayFrequency == Enums.PayFrequency.PayFrequency2Weekly )
                {
                    // A date on or before the next year's start is still counted from the start
                    // of the tax year before it, so it can reach week 53.
                    if ( vdtmDateToCheck <= dtmTaxYearStartNextYear )
                    {
                        // If the date equals dtmTaxYearStartNextYear and the year before has 365
                        // days, the count is 365 / 7 = 52.14, truncated to 52, plus 1, giving week
                        // 53.
                        rlngTaxPeriod = ( int )Math.Truncate( ( vdtmDateToCheck - dtmTaxYearStartNextYear.AddYears(-1) ).TotalDays / 7 ) + 1;
                    }
                    else
                    {
                        // A date 10 days after the next start gives 10 / 7 = 1.43, truncated to 1,
                        // plus 1, giving week 2.
                        rlngTaxPeriod = ( int )Math.Truncate( ( vdtmDateToCheck - dtmTaxYearStartNextYear).TotalDays / 7 ) + 1;
                    }
                    

                    // The same 2-weekly and 4-weekly rounding as the current-year method: for
                    // example, week 3 becomes 4 for 2-weekly pay and week 5 becomes 8 for 4-weekly
                    // pay.
                    if ( venmPayFrequency == Enums.PayFrequency.PayFrequency2Weekly && rlngTaxPeriod % 2 != 0 )
                    {
                        rlngTaxPeriod = rlngTaxPeriod + 1;
                    }
                    else if ( venmPayFrequency == Enums.PayFrequency.PayFrequency4Weekly && rlngTaxPeriod % 4 != 0 )
                    {
                        if ( rlngTaxPeriod % 4 == 3 )
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else if ( rlngTaxPeriod % 4 == 2 )
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 3;
                        }
                    }

                    if ( venmPayFrequency == Enums.PayFrequency.PayFrequency2Weekly && rlngTaxPeriod == 53 )
                    {
                        rlngTaxPeriod = 54;
                    }
                    else if ( venmPayFrequency == Enums.PayFrequency.PayFrequency4Weekly && rlngTaxPeriod == 53 )
                    {
                        rlngTaxPeriod = 56;
                    }
                }
                else
                {
                    // The month-based mapping is the same as in the current-year method: April is
                    // 1 and March is 12, with days before the 6th moved back one month.
                    rlngTaxPeriod = vdtmDateToCheck.Month;

                    if ( rlngTaxPeriod < 4 )
                        rlngTaxPeriod = rlngTaxPeriod + 9;
                    else
                        rlngTaxPeriod = rlngTaxPeriod - 3;

                    if ( vdtmDateToCheck.Day < 6 )
                        rlngTaxPeriod = rlngTaxPeriod - 1;

                    if ( venmPayFrequency == Enums.PayFrequency.PayFrequencyQuarterly && rlngTaxPeriod % 3 != 0 )
                    {
                        if ( rlngTaxPeriod % 2 == 0 )
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                    }
                    else if ( venmPayFrequency == Enums.PayFrequency.PayFrequencyHalfYearly && rlngTaxPeriod % 6 != 0 )
                    {
                        // The half-year split falls on 6 October of the year of
                        // dtmTaxYearStartNextYear, not of the stored tax-year start.
                        if ( vdtmDateToCheck < Convert.ToDateTime( "06/10/" + dtmTaxYearStartNextYear.Year ) )
                        {
                            rlngTaxPeriod = 6;
                        }
                        else
                        {
                            rlngTaxPeriod = 12;
                        }
                    }
                    else if ( venmPayFrequency == Enums.PayFrequency.PayFrequencyAnnually )
                    {
                        rlngTaxPeriod = 12;
                    }
                } //end-else
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {
                throw ex;
            }
            catch ( Exception Ex )
            {
                throw Ex;
            } //end-try
            return blnResult;
        }

        /// <summary>
        /// Gets the payslip date of the period before vintPayPeriod from the calendar class that
        /// matches venmPayFrequency. The returned flag and rdtmPayslipDate both come from that
        /// class.
        /// </summary>
        public bool GetPreviousPeriodPayslipDate ( int vlngPKCompany, Enums.PayFrequency venmPayFrequency, int vintPayPeriod, ref DateTime rdtmPayslipDate )
        {
            bool blnResult = true;

            // All four calendar classes are created on every call, though only one of them is used
            // by the switch below.
            clsCompanyMonth clsBLLCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek clsBLLCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek clsBLLCompanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek clsBLLCompanyFourWeek = new clsCompanyFourWeek();

            try
            {
                switch ( venmPayFrequency )
                {
                    case Enums.PayFrequency.PayFrequency2Weekly:
                        blnResult = clsBLLCompanyTwoWeek.GetPayslipDateForPreviousTwoWeekFromPayPeriod( vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate );
                        break;

                    case Enums.PayFrequency.PayFrequency4Weekly:
                        blnResult = clsBLLCompanyFourWeek.GetPayslipDateForPreviousFourWeekFromPayPeriod( vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate );
                        break;

                    // Monthly, annual, half-yearly and quarterly pay all use the month calendar,
                    // with venmPayFrequency passed on unchanged.
                    case Enums.PayFrequency.PayFrequencyMonthly:
                        blnResult = clsBLLCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod( vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate );
                        break;

                    case Enums.PayFrequency.PayFrequencyAnnually:
                        blnResult = clsBLLCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod( vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate );
                        break;

                    case Enums.PayFrequency.PayFrequencyHalfYearly:
                        blnResult = clsBLLCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod( vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate );
                        break;

                    case Enums.PayFrequency.PayFrequencyQuarterly:
                        blnResult = clsBLLCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod( vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate );
                        break;

                    case Enums.PayFrequency.PayFrequencyWeekly:
                        blnResult = clsBLLCompanyWeek.GetPayslipDateForPreviousWeekFromPayPeriod( vlngPKCompany, vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate );
                        break;

                    default:
                        // Any other frequency returns false and leaves rdtmPayslipDate as the
                        // caller passed it.
                        blnResult = false;
                        break;
                } //end-switch
            }
            catch ( Exception Ex )
            {
                throw Ex;
            } //end-try

            return blnResult;
        }

        /// <summary>
        /// Looks up the pay date stored for period vlngPayPeriod in the company calendar table
        /// chosen by the frequency string. 2-weekly and 4-weekly lookups move forward to later
        /// period numbers when the exact one has no row. On any miss it returns false and leaves
        /// dtmPayDate unchanged.
        /// </summary>
        public bool GetPayslipDateFromPayPeriod ( string vstrPayFrequency , int vlngPayPeriod , int vlngPKCompany , ref DateTime dtmPayDate )
        {
            bool blnResult = false;

            clsCompany clsBLLCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drwCompany;

            clsPay clsBLLPay = new clsPay();
            clsCompanyMonth clsBLLCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtbCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            dstCompanyMonth.tblCompanyMonthRow drwCompanyMonth;

            clsCompanyWeek clsBLLCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtbCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            dstCompanyWeek.tblCompanyWeekRow drwCompanyWeek;

            clsCompanyTwoWeek clsBLLCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtbCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            dstCompanyTwoWeek.tblCompanyTwoWeekRow drwCompanyTwoWeek;

            clsCompanyFourWeek clsBLLCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtbCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            dstCompanyFourWeek.tblCompanyFourWeekRow drwCompanyFourWeek;

            int numberOfAttempts = 0;

            try
            {
                // An empty frequency string returns false without any lookup.
                if ( vstrPayFrequency != "" )
                {
                    if ( vstrPayFrequency == "Weekly" )
                    {
                        if ( clsBLLCompanyWeek.GetCompanyWeekByCompanyWeekNumber( ref dtbCompanyWeek, vlngPKCompany, vlngPayPeriod ) )
                        {
                            // When the lookup reports success, the first row is taken to be the
                            // match; only its dtmPayDate is read.
                            drwCompanyWeek = ( dstCompanyWeek.tblCompanyWeekRow )dtbCompanyWeek.Rows[ 0 ];
                            dtmPayDate = drwCompanyWeek.dtmPayDate;
                            blnResult = true;
                        }
                        else
                        {
                            blnResult = false;
                        }
                    }
                    else if ( vstrPayFrequency == "2-weekly" )
                    {
                        if ( clsBLLCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber( ref dtbCompanyTwoWeek , vlngPKCompany , vlngPayPeriod ) )
                        {
                            drwCompanyTwoWeek = ( dstCompanyTwoWeek.tblCompanyTwoWeekRow )dtbCompanyTwoWeek.Rows[ 0 ];
                            dtmPayDate = drwCompanyTwoWeek.dtmPayDate;
                            blnResult = true;
                        }
                        else
                        {
                            // A 2-weekly period with no row is retried once at the next number, so
                            // period 3 falls through to period 4. This matches the 2-weekly
                            // rounding of odd weeks to even ones in the tax-period methods.
                            vlngPayPeriod++;
                            if ( clsBLLCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber( ref dtbCompanyTwoWeek , vlngPKCompany , vlngPayPeriod ) )
                            {
                                drwCompanyTwoWeek = ( dstCompanyTwoWeek.tblCompanyTwoWeekRow )dtbCompanyTwoWeek.Rows[ 0 ];
                                dtmPayDate = drwCompanyTwoWeek.dtmPayDate;
                                blnResult = true;
                            }
                            else
                            {
                                blnResult = false;
                            }
                        }
                    }
                    else if ( vstrPayFrequency == "4-weekly" )
                    {
                        if ( clsBLLCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber( ref dtbCompanyFourWeek , vlngPKCompany , vlngPayPeriod ) )
                        {
                            drwCompanyFourWeek = ( dstCompanyFourWeek.tblCompanyFourWeekRow )dtbCompanyFourWeek.Rows[ 0 ];
                            dtmPayDate = drwCompanyFourWeek.dtmPayDate;
                            blnResult = true;
                        }
                        else
                        {
                            blnResult = false;
                            // Tries up to four following periods and stops at the first one found.
                            // Period 5 tries 6, 7, 8 and 9, which reaches the multiple of 4 that
                            // the tax-period methods round 4-weekly weeks up to.
                            do
                            {
                                numberOfAttempts++;
                                vlngPayPeriod++;
                                if ( clsBLLCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber( ref dtbCompanyFourWeek , vlngPKCompany , vlngPayPeriod ) )
                                {
                                    drwCompanyFourWeek = ( dstCompanyFourWeek.tblCompanyFourWeekRow )dtbCompanyFourWeek.Rows[ 0 ];
                                    dtmPayDate = drwCompanyFourWeek.dtmPayDate;
                                    blnResult = true;
                                }
                            } while ( ( blnResult == false ) && ( numberOfAttempts < 4 ) ); //end-do
                        }
                    }
                    else
                    {
                        // Any other non-empty string, not only "Monthly", is looked up in the
                        // month calendar by month number.
                        if ( clsBLLCompanyMonth.GetCompanyMonthByCompanyMonthNumber( ref dtbCompanyMonth , vlngPKCompany , vlngPayPeriod ) )
                        {
                            drwCompanyMonth = ( dstCompanyMonth.tblCompanyMonthRow )dtbCompanyMonth.Rows[ 0 ];
                            dtmPayDate = drwCompanyMonth.dtmPayDate;
                            blnResult = true;
                        }
                        else
                        {
                            blnResult = false;
                        }
                    } //end-if
                }
                else
                {
                    blnResult = false;
                } //end-if
            }
            catch ( Exception ex )
            {
                // Sets the result to false and then rethrows, so the caller sees the exception,
                // not a false return.
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Finds a pay date whether or not dtmPeriodDate lies past the period covered by the
        /// current tax year's calendar. Within that period it looks up vlngPayPeriod. Past it,
        /// weekly-based frequencies look up the next calendar row by date, and other frequencies
        /// build the date from the company's monthly payslip setting. A missing monthly setting is
        /// reported only through lsBLLMessages.
        /// </summary>
        public bool GetPayslipDateFromPayPeriodMultiTaxYear ( DateTime dtmPeriodDate, string vstrPayFrequency , int vlngPayPeriod , int vlngPKCompany , ref DateTime dtmPayDate , ref List<clsBLLMessage> lsBLLMessages )
        {
            bool blnResult = true;
            clsBLLMessage clsMessage = new clsBLLMessage();
            clsDate clsBLLDate = new clsDate();

            try
            {
                // The three weekly-based strings must match exactly; every other string, including
                // an unknown one, takes the monthly branch.
                if ( vstrPayFrequency == "Weekly" || vstrPayFrequency == "2-weekly" || vstrPayFrequency == "4-weekly" )
                {
                    // The test is strictly "later than". A date exactly one year after the
                    // tax-year start still uses the period-number lookup.
                    if (dtmPeriodDate > clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1))
                    {
                        // Here vlngPayPeriod is ignored and the pay date comes from the date
                        // alone.
                        blnResult = this.GetNextPayslipDate(vlngPKCompany, vstrPayFrequency, dtmPeriodDate, ref dtmPayDate);
                    }
                    else
                    {
                        blnResult = this.GetPayslipDateFromPayPeriod(vstrPayFrequency, vlngPayPeriod, vlngPKCompany, ref dtmPayDate);
                    }
                }
                else
                {
                    // The company row is read for every non-weekly call, even when the
                    // period-number lookup below ends up being used.
                    dstCompany.tblCompanyRow drwCompanyRow = this.GetCompanyRow(vlngPKCompany);
                    if (dtmPeriodDate > clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1))
                    {
                        if (drwCompanyRow.lngenmMonthlyPayslipDateSetting == (long)GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfSpecifiedWeekInMonth)
                        {
                            // Uses the company's chosen week in the month and day of the week,
                            // applied to the month of dtmPeriodDate.
                            dtmPayDate = clsBLLDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth((GalneRen.Payroll.Calendar.Enums.WeekInMonth)drwCompanyRow.lngenmWeekInMonth, (GalneRen.Payroll.Calendar.Enums.DayOfWeek)drwCompanyRow.lngenmDayOfWeek, dtmPeriodDate);
                        }
                        else if (drwCompanyRow.lngenmMonthlyPayslipDateSetting == (long)GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfMonth)
                        {
                            // A lngDayOfMonth past the end of the month, for example 31 in a
                            // 30-day month, becomes the last day of the month.
                            dtmPayDate = new DateTime(dtmPeriodDate.Year, dtmPeriodDate.Month, Math.Min((int)drwCompanyRow.lngDayOfMonth, DateTime.DaysInMonth(dtmPeriodDate.Year, dtmPeriodDate.Month)));
                        }
                        else if (drwCompanyRow.lngenmMonthlyPayslipDateSetting == (long)GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.LastDayOfMonth)
                        {
                            // The last day of the month of dtmPeriodDate.
                            dtmPayDate = clsBLLDate.GetDateOfLastDayOfTheMonth(dtmPeriodDate);
                        }
                        else
                        {
                            // No monthly setting matched, so a critical message is queued.
                            // blnResult stays true and dtmPayDate is left unchanged, so callers
                            // must inspect lsBLLMessages to notice this case.
                            clsMessage.MessageTitle = "Calendar Date Settings"; clsMessage.MessageDescription = "Monthly calendar date settings are missing for company " + drwCompanyRow.strCompanyName + "."; clsMessage.MessageLocation = "Company Maintenance > Calendar"; clsMessage.MessageType = clsEnum.enmMessageType.Critical;
                            lsBLLMessages.Add(clsMessage);
                        }
                    }
                    else
                    {
                        // Within the current tax year, month-based pay dates come from the month
                        // calendar by period number.
                        blnResult = this.GetPayslipDateFromPayPeriod(vstrPayFrequency, vlngPayPeriod, vlngPKCompany, ref dtmPayDate);
                    }
                }
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Returns the company's row from clsCompany.GetCompanyRow. If that call returns false, it
        /// returns a new row made by NewtblCompanyRow that was never added to the table, not null.
        /// </summary>
        private dstCompany.tblCompanyRow GetCompanyRow( int vlngPKCompany)
        {
            bool blnResult = true;

            clsCompany clsBLLCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtbCompany = new dstCompany.tblCompanyDataTable();
            // This detached row is the value returned when the lookup fails.
            dstCompany.tblCompanyRow drwCompanyRow = dtbCompany.NewtblCompanyRow();

            try
            {
                blnResult = clsBLLCompany.GetCompanyRow(vlngPKCompany, ref dtbCompany);
                if (blnResult)
                {
                    drwCompanyRow = dtbCompany[0];
                }
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {
                throw ex;
            }
            catch ( Exception Ex )
            {
                throw Ex;
            } //end-try

            return drwCompanyRow;
        }

        /// <summary>
        /// Finds the next payslip date after vdtmDate from the company's calendar table for
        /// strPayFrequency. When no next row exists, weekly-based frequencies project forward from
        /// the last stored row. Month-based frequencies instead add a fixed number of months to
        /// vdtmDate and return false.
        /// </summary>
        public bool GetNextPayslipDate ( int intPKCompany , string strPayFrequency , DateTime vdtmDate , ref DateTime rdtmPayslipDate )
        {

            bool blnResult = true;
            int lngTaxPeriod = 1;
      
            clsDate _clsDate = new clsDate();
            clsCompanyMonth clsBLLCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek clsBLLCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek clsBLLCompanyTwo = new clsCompanyTwoWeek();
            clsCompanyFourWeek clsBLLCompanyFour = new clsCompanyFourWeek();

            dstCompanyMonth.tblCompanyMonthDataTable dtbCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            dstCompanyWeek.tblCompanyWeekDataTable dtbCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtbCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtbCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            // Preset so that an unrecognised frequency returns vdtmDate itself with true.
            rdtmPayslipDate = vdtmDate;
            switch( strPayFrequency )
            {
                case "Weekly":
                    blnResult = clsBLLCompanyWeek.GetNextCompanyWeekRowByDate( intPKCompany , vdtmDate , ref dtbCompanyWeek);
                    if(blnResult)
                    {
                        if ( dtbCompanyWeek.Rows.Count > 0 )
                        {
                            rdtmPayslipDate = dtbCompanyWeek[ 0 ].dtmPayDate;
                            // This break leaves the whole switch, so the projection below runs
                            // only when no next row was found.
                            break;
                        } //end-if
                    }
                    // The date is projected only when this lookup found a row, so
                    // dtbCompanyWeek[0] is never read from an empty table.
                    blnResult = clsBLLCompanyWeek.GetLastCompanyWeekRowByDate( intPKCompany, vdtmDate, ref dtbCompanyWeek );
                    blnResult = blnResult && dtbCompanyWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1), Enums.PayFrequency.PayFrequencyWeekly, ref lngTaxPeriod);
                    if(blnResult)
                    {
                        // The last stored pay date plus 7 days for each tax week. If vdtmDate
                        // falls in week 3 of the next tax year, the result is the last pay date
                        // plus 21 days.
                        rdtmPayslipDate = dtbCompanyWeek[0].dtmPayDate.AddDays(7 * lngTaxPeriod);
                    }
                    break;

                case "2-weekly":
                    // The 2-weekly case follows the same pattern as the weekly one: first look for
                    // the next row, and project only if none exists.
                    blnResult = clsBLLCompanyTwo.GetNextCompanyTwoWeekRowByDate( intPKCompany , vdtmDate , ref dtbCompanyTwoWeek );
                    if(blnResult)
                    {
                        if ( dtbCompanyTwoWeek.Rows.Count > 0 )
                        {
                            rdtmPayslipDate = dtbCompanyTwoWeek[ 0 ].dtmPayDate;
                            break;
                        } //end-if
                    }
                    blnResult = clsBLLCompanyTwo.GetLastCompanyTwoWeekRowByDate( intPKCompany , vdtmDate , ref dtbCompanyTwoWeek );
                    blnResult = blnResult && dtbCompanyTwoWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1), Enums.PayFrequency.PayFrequency2Weekly, ref lngTaxPeriod);
                    if(blnResult)
                    {
                        // For 2-weekly pay the week number is already rounded up to even, so a
                        // date in week 3 adds 7 × 4 = 28 days.
                        rdtmPayslipDate = dtbCompanyTwoWeek[0].dtmPayDate.AddDays(7 * lngTaxPeriod);
                    }
                    break;

                case "4-weekly":
                    // The 4-weekly case uses the same next-row check and the same projection, with
                    // the 4-weekly calendar and week rounding.
                    blnResult = clsBLLCompanyFour.GetNextCompanyFourWeekRowByDate( intPKCompany , vdtmDate , ref dtbCompanyFourWeek );
                    if(blnResult)
                    {
                        if ( dtbCompanyFourWeek.Rows.Count > 0 )
                        {
                            rdtmPayslipDate = dtbCompanyFourWeek[ 0 ].dtmPayDate;
                            break;
                        } //end-if
                    }
                    blnResult = clsBLLCompanyFour.GetLastCompanyFourWeekRowByDate( intPKCompany , vdtmDate , ref dtbCompanyFourWeek );
                    blnResult = blnResult && dtbCompanyFourWeek.Rows.Count > 0 && GetTaxWMForNextYearFromPayslipDate(vdtmDate, clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1), Enums.PayFrequency.PayFrequency4Weekly, ref lngTaxPeriod);
                    if(blnResult)
                    {
                        // For 4-weekly pay a date in week 5 is rounded to week 8, so 56 days are
                        // added to the last stored pay date.
                        rdtmPayslipDate = dtbCompanyFourWeek[0].dtmPayDate.AddDays(7 * lngTaxPeriod);
                    }
                    break;

                case "Monthly":
                    blnResult = clsBLLCompanyMonth.GetNextCompanyMonthRowByDate( intPKCompany , vdtmDate , ref dtbCompanyMonth );
                    if(blnResult)
                    {
                        if ( dtbCompanyMonth.Rows.Count > 0 )
                        {
                            rdtmPayslipDate = dtbCompanyMonth[ 0 ].dtmPayDate;
                            break;
                        } //end-if
                    }
                    // No next month row exists. The date falls back to one month after vdtmDate,
                    // but the method returns false, so a caller that checks only the flag discards
                    // this date.
                    blnResult = false;
                    rdtmPayslipDate = vdtmDate.AddMonths( 1 );
                    break;

                case "Quarterly":
                    blnResult = clsBLLCompanyMonth.GetNextCompanyMonthRowByDate( intPKCompany , vdtmDate , ref dtbCompanyMonth );
                    if(blnResult)
                    {
                        if ( dtbCompanyMonth.Rows.Count > 0 )
                        {
                            rdtmPayslipDate = dtbCompanyMonth[ 0 ].dtmPayDate;
                            break;
                        } //end-if
                    }
                    blnResult = false;
                    // Quarterly pay falls back to three months after vdtmDate, also returning
                    // false.
                    rdtmPayslipDate = vdtmDate.AddMonths( 3 );
                    break;

                case "Half-Yearly":
                    blnResult = clsBLLCompanyMonth.GetNextCompanyMonthRowByDate( intPKCompany , vdtmDate , ref dtbCompanyMonth );
                    if(blnResult)
                    {
                        if ( dtbCompanyMonth.Rows.Count > 0 )
                        {
                            rdtmPayslipDate = dtbCompanyMonth[ 0 ].dtmPayDate;
                            break;
                        } //end-if
                    }
                    blnResult = false;
                    // Half-yearly pay falls back to six months after vdtmDate, also returning
                    // false.
                    rdtmPayslipDate = vdtmDate.AddMonths( 6 );
                    break;

                case "Annual":
                    blnResult = clsBLLCompanyMonth.GetNextCompanyMonthRowByDate( intPKCompany , vdtmDate , ref dtbCompanyMonth );
                    if(blnResult)
                    {
                        if ( dtbCompanyMonth.Rows.Count > 0 )
                        {
                            rdtmPayslipDate = dtbCompanyMonth[ 0 ].dtmPayDate;
                            break;
                        } //end-if
                    }
                    blnResult = false;
                    // The string here is "Annual", and the fallback adds twelve months, also
                    // returning false.
                    rdtmPayslipDate = vdtmDate.AddMonths(12);
                    break;

                default:    // nothing to do here
                    break;
            } //end-switch

            return blnResult;
        }

        /// <summary>
        /// Finds the most recent payslip date for vdtmDate from the company's calendar table. When
        /// none is stored, it works back from the next stored row. Unlike GetNextPayslipDate, the
        /// month-based fallbacks return true. rdtmPayslipDate is not preset, so an unrecognised
        /// frequency leaves it as the caller passed it.
        /// </summary>
        public bool GetLastPayslipDate ( int intPKCompany , string strPayFrequency , DateTime vdtmDate , ref DateTime rdtmPayslipDate )
        {
            bool blnResult = true;

            clsDate _clsDate = new clsDate();
            clsCompanyMonth clsBLLCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek clsBLLCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek clsBLLCompanyTwo = new clsCompanyTwoWeek();
            clsCompanyFourWeek clsBLLCompanyFour = new clsCompanyFourWeek();

            dstCompanyMonth.tblCompanyMonthDataTable dtbCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            dstCompanyWeek.tblCompanyWeekDataTable dtbCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtbCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtbCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            switch ( strPayFrequency )
            {
                case "Weekly":
                    blnResult = clsBLLCompanyWeek.GetLastCompanyWeekRowByDate( intPKCompany, vdtmDate, ref dtbCompanyWeek );
                    // The row count, not the returned flag, decides whether a last row was found.
                    if ( dtbCompanyWeek.Rows.Count > 0 )
                    {
                        rdtmPayslipDate = dtbCompanyWeek[ 0 ].dtmPayDate;
                        break;
                    } //end-if
                    blnResult = clsBLLCompanyWeek.GetNextCompanyWeekRowByDate( intPKCompany, vdtmDate, ref dtbCompanyWeek );
                    if ( blnResult )
                    {
                        // Because TotalDays is not truncated, this works out to vdtmDate minus 7
                        // days. For example, if the next pay date is 10 days ahead, 10 / 7 + 1 ≈
                        // 2.43 weeks, and 2.43 × -7 is about -17 days, which lands 7 days before
                        // vdtmDate.
                        rdtmPayslipDate = dtbCompanyWeek[ 0 ].dtmPayDate.AddDays(
                            ( ( dtbCompanyWeek[ 0 ].dtmPayDate - vdtmDate ).TotalDays / 7 + 1 ) * -7 );
                    } //end-if
                    break;

                case "2-weekly":
                    blnResult = clsBLLCompanyTwo.GetLastCompanyTwoWeekRowByDate( intPKCompany, vdtmDate, ref dtbCompanyTwoWeek );
                    if ( dtbCompanyTwoWeek.Rows.Count > 0 )
                    {
                        rdtmPayslipDate = dtbCompanyTwoWeek[ 0 ].dtmPayDate;
                        break;
                    } //end-if
                    blnResult = clsBLLCompanyTwo.GetNextCompanyTwoWeekRowByDate( intPKCompany, vdtmDate, ref dtbCompanyTwoWeek );
                    if ( blnResult )
                    {
                        // The same arithmetic with +2 works out to vdtmDate minus 14 days, one
                        // 2-weekly period back.
                        rdtmPayslipDate = dtbCompanyTwoWeek[ 0 ].dtmPayDate.AddDays(
                            ( ( dtbCompanyTwoWeek[ 0 ].dtmPayDate - vdtmDate ).TotalDays / 7 + 2 ) * -7 );
                    } //end-if
                    break;

                case "4-weekly":
                    blnResult = clsBLLCompanyFour.GetLastCompanyFourWeekRowByDate( intPKCompany, vdtmDate, ref dtbCompanyFourWeek );
                    if ( dtbCompanyFourWeek.Rows.Count > 0 )
                    {
                        rdtmPayslipDate = dtbCompanyFourWeek[ 0 ].dtmPayDate;
                        break;
                    } //end-if
                    blnResult = clsBLLCompanyFour.GetNextCompanyFourWeekRowByDate( intPKCompany, vdtmDate, ref dtbCompanyFourWeek );
                    if ( blnResult )
                    {
                        // With +4 it works out to vdtmDate minus 28 days, one 4-weekly period
                        // back.
                        rdtmPayslipDate = dtbCompanyFourWeek[ 0 ].dtmPayDate.AddDays(
                            ( ( dtbCompanyFourWeek[ 0 ].dtmPayDate - vdtmDate ).TotalDays / 7 + 4 ) * -7 );
                    } //end-if
                    break;

                case "Monthly":
                    blnResult = clsBLLCompanyMonth.GetLastCompanyMonthRowByDate( intPKCompany, vdtmDate, ref dtbCompanyMonth );
                    if ( dtbCompanyMonth.Rows.Count > 0 )
                    {
                        rdtmPayslipDate = dtbCompanyMonth[ 0 ].dtmPayDate;
                        break;
                    } //end-if
                    // When no month row is stored, the date is one month before vdtmDate and the
                    // method reports success.
                    rdtmPayslipDate = vdtmDate.AddMonths( -1 );
                    blnResult = true;
                    break;

                case "Quarterly":
                    blnResult = clsBLLCompanyMonth.GetLastCompanyMonthRowByDate( intPKCompany, vdtmDate, ref dtbCompanyMonth );
                    if ( dtbCompanyMonth.Rows.Count > 0 )
                    {
                        rdtmPayslipDate = dtbCompanyMonth[ 0 ].dtmPayDate;
                        break;
                    } //end-if
                    // Quarterly pay falls back to three months before vdtmDate, with true.
                    rdtmPayslipDate = vdtmDate.AddMonths( -3 );
                    blnResult = true;
                    break;

                case "Half-Yearly":
                    blnResult = clsBLLCompanyMonth.GetLastCompanyMonthRowByDate( intPKCompany, vdtmDate, ref dtbCompanyMonth );
                    if ( dtbCompanyMonth.Rows.Count > 0 )
                    {
                        rdtmPayslipDate = dtbCompanyMonth[ 0 ].dtmPayDate;
                        break;
                    } //end-if
                    // Half-yearly pay falls back to six months before vdtmDate, with true.
                    rdtmPayslipDate = vdtmDate.AddMonths( -6 );
                    blnResult = true;
                    break;

                case "Annual":
                    blnResult = clsBLLCompanyMonth.GetLastCompanyMonthRowByDate( intPKCompany, vdtmDate, ref dtbCompanyMonth );
                    if ( dtbCompanyMonth.Rows.Count > 0 )
                    {
                        rdtmPayslipDate = dtbCompanyMonth[ 0 ].dtmPayDate;
                        break;
                    } //end-if
                    // Annual pay falls back to twelve months before vdtmDate, with true.
                    rdtmPayslipDate = vdtmDate.AddMonths( -12 );
                    blnResult = true;
                    break;

                // For an unrecognised frequency, blnResult keeps its initial true and
                // rdtmPayslipDate is not assigned.
                default:    // nothing to do here
                    break;
            } //end-switch

            return blnResult;
        }
    }
}
