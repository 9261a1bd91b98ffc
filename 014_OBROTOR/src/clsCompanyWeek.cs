/*
 * Business layer for the company tax-week table, which holds one row per week of a company's
 * payroll year with its pay date and week start and end dates. Most methods build a fresh
 * data-access object, pass the call through and return its bool. Their catch blocks set false and
 * rethrow, so callers see failures as exceptions, not as a false result. The insert and update
 * methods run the validator first and write only if it passes. The other methods build the 53
 * weeks in memory, or search the stored weeks to turn a date into a period number, a pay date or a
 * week-end date.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Transactions;
using DORVAVO;
using static DORVAVO.Datasets.Standard.dstCompanyWeek;
using DORVAVO.Datasets.Standard;
using System.Collections.Generic;
using GalneRen.Payroll;
using GalneRen.AutoEnrolment;
using GalneRen.Generic;
using System.Linq;
using GalneRen.AutoEnrolment.Enums;
using GalneRen.Payroll.EnumConversion;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no state apart from a week table that is loaded on demand and cached, so most methods
    /// can be called on any instance in any order.
    /// </summary>
    public class clsCompanyWeek
    {
        /// <summary>
        /// Lazy cache of every company-week row for all companies, filled by
        /// GetPayslipDateFromDateWithinPeriod on its first call and not reloaded afterwards on this
        /// instance.
        /// </summary>
        private dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek;

        #region common##

        // get

        public bool GetCompanyWeekRow(int vintPK, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            // Fills rdtCompanyWeek with the row whose key is vintPK. The data layer's result is
            // returned as it stands.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                blnRtn = cDAL.SelectRow(vintPK, ref rdtCompanyWeek);
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool GetCompanyWeekRows(ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            // Loads every row with no company filter into the caller's table.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                blnRtn = cDAL.SelectRows(ref rdtCompanyWeek);
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        // delete
        public bool DeleteCompanyWeekRow(int vintPK)
        {
            // Deletes one row by key. The return value is whatever the data layer reports.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                blnRtn = cDAL.DeleteRow(vintPK);
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool DeleteCompanyWeekRows()
        {
            // Deletes every row in the table for all companies, not just for one company.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                blnRtn = cDAL.DeleteRows();
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        // insert
        public bool InsertRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validates the row first and inserts it only if validation passes. When it fails, the
            // reasons are appended to rlsBLLMessage, nothing is written and false is returned. The
            // new key comes back through rintPKRowJustInserted.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();
            clsCompanyWeekValidate cVal = new clsCompanyWeekValidate();

            try
            {
                // A validation failure is a normal false return and not an exception.
                if (cVal.ValidateCompanyWeek(vdrCompanyWeek, ref rlsBLLMessage))
                {
                    blnRtn = cDAL.InsertRow(vdrCompanyWeek, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool InsertRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same flow as the insert above, but the write uses the caller's connection and
            // transaction. The caller stays responsible for committing or rolling back.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();
            clsCompanyWeekValidate cVal = new clsCompanyWeekValidate();

            try
            {
                if (cVal.ValidateCompanyWeek(vdrCompanyWeek, ref rlsBLLMessage))
                {
                    blnRtn = cDAL.InsertRow(vdrCompanyWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        // update
        public bool UpdateRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validates and then updates the row in its own data-layer call. The row keeps its
            // key, so no key is returned.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();
            clsCompanyWeekValidate cVal = new clsCompanyWeekValidate();

            try
            {

                if (cVal.ValidateCompanyWeek(vdrCompanyWeek, ref rlsBLLMessage))
                {
                    blnRtn = cDAL.UpdateRow(vdrCompanyWeek);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool UpdateRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional form of UpdateRow. The caller supplies, and later completes, the
            // connection and transaction.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();
            clsCompanyWeekValidate cVal = new clsCompanyWeekValidate();

            try
            {

                if (cVal.ValidateCompanyWeek(vdrCompanyWeek, ref rlsBLLMessage))
                {
                    blnRtn = cDAL.UpdateRow(vdrCompanyWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool SaveRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Chooses update or insert from the row key: a key above zero updates, and zero or a
            // negative key inserts. For example, a key of 0 inserts and rintPKRowJustInserted
            // receives the new key. Unlike InsertRow and UpdateRow, it calls the data layer
            // directly without the validator, so rlsBLLMessage is left as passed in.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                if (vdrCompanyWeek.lngPKCompanyWeek > 0)
                {
                    blnRtn = cDAL.UpdateRow(vdrCompanyWeek);
                }
                else
                {
                    blnRtn = cDAL.InsertRow(vdrCompanyWeek, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool SaveRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same key-based choice between update and insert, inside the caller's connection and
            // transaction.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                if (vdrCompanyWeek.lngPKCompanyWeek > 0)
                {
                    blnRtn = cDAL.UpdateRow(vdrCompanyWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = cDAL.InsertRow(vdrCompanyWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        #endregion

        #region other##

        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            // Loads all week rows for one company. GetPeriodFromDate and
            // GetPayPeriodEndDateFromDateWithinPeriod search the table this returns.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                blnRtn = cDAL.SelectByFKCompany(vintFK, ref rdtCompanyWeek);
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // Deletes all week rows for one company through the data layer.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                blnRtn = cDAL.DeleteByFKCompany(vintFK);
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool GenerateTaxWeeks(DateTime vdtmPayslipDateForWeek1, DateTime vdtmPayPeriodEndDateForWeek1, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek, int vintFKCompany)
        {
            // Builds, in memory only, the 53 weeks for one company, starting from week 1's pay
            // date and week-end date. Nothing is saved: the caller persists the rows, for example
            // through SaveRow.
            bool blnRtn = true;
            try
            {
                // Clears the caller's table first, so any rows already in it are dropped and the
                // result holds exactly weeks 1 to 53.
                rdtCompanyWeek.Clear();
                dstCompanyWeek.tblCompanyWeekRow drCompanyWeek;
                drCompanyWeek = (dstCompanyWeek.tblCompanyWeekRow)rdtCompanyWeek.NewRow();
                drCompanyWeek.lngFKCompany = vintFKCompany;
                drCompanyWeek.lngWeekNumber = 1;
                drCompanyWeek.dtmPayDate = vdtmPayslipDateForWeek1;
                drCompanyWeek.dtmWeekEndDate = vdtmPayPeriodEndDateForWeek1;
                // Each week is seven days inclusive: it starts six days before its end date.
                drCompanyWeek.dtmWeekStartDate = drCompanyWeek.dtmWeekEndDate.AddDays(-6);
                rdtCompanyWeek.Rows.Add(drCompanyWeek);

                // Week i is shifted by (i - 1) * 7 days from week 1. With week-1 end date E, week
                // 10 ends at E + 63 and starts at E + 57, and week 53 ends at E + 364. Pay dates
                // shift by the same amount.
                for (int i = 2; i <= 53; i++)
                {
                    drCompanyWeek = (dstCompanyWeek.tblCompanyWeekRow)rdtCompanyWeek.NewRow();
                    drCompanyWeek.lngFKCompany = vintFKCompany;
                    drCompanyWeek.lngWeekNumber = i;
                    DateTime dtmTemp = vdtmPayslipDateForWeek1;
                    dtmTemp = dtmTemp.AddDays(((i - 1) * 7));
                    drCompanyWeek.dtmPayDate = dtmTemp;
                    dtmTemp = vdtmPayPeriodEndDateForWeek1;
                    dtmTemp = dtmTemp.AddDays(((i - 1) * 7));
                    drCompanyWeek.dtmWeekEndDate = dtmTemp;
                    dtmTemp = drCompanyWeek.dtmWeekEndDate;
                    dtmTemp = dtmTemp.AddDays(-6);
                    drCompanyWeek.dtmWeekStartDate = dtmTemp;
                    // Only week 53 is capped. Weeks 1 to 52 keep their computed pay dates even if
                    // they pass the cap.
                    if (i == 53)
                    {
                        //any overspill into next tax year is brought back to 5/4
                        string dtmPayDate = drCompanyWeek.dtmPayDate.ToString("dd/MM/yyyy");
                        // The formatted date ends in the four-digit year, so the last four
                        // characters give the pay date's year. The cap is built in that same year.
                        dtmPayDate = dtmPayDate.Substring(dtmPayDate.Length - 4);
                        string dtmFixedDate = "05/04/" + dtmPayDate;
                        // The text is parsed with Convert.ToDateTime, which uses the current
                        // culture's date format. The comparison below is made against that parsed
                        // value.
                        DateTime dtmFixed = Convert.ToDateTime(dtmFixedDate);
                        if (drCompanyWeek.dtmPayDate > dtmFixed)
                        {
                            drCompanyWeek.dtmPayDate = dtmFixed;
                        }
                    }

                    rdtCompanyWeek.Rows.Add(drCompanyWeek);
                }
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            finally
            {
                //nothing
            }
            return blnRtn;
        }

        public bool GetPayslipDateFromDateWithinPeriod(DateTime dtmDateInPeriod, ref DateTime dtmPayslipDate, Int32 vintPKLUTaxYear, int vintPKCompany)
        {
            // Turns a date into the payslip date of its tax week. It looks the week up for the
            // company in the cached table and keeps the input's hour and minute. Seconds and
            // smaller parts of the input are not carried over.
            bool blnRtn = true;
            clsCompanyWeek cBLLCompanyWeek = new clsCompanyWeek();
            clsDate cDate = new clsDate();
            int intTaxWeek = 0;

            try
            {
                // The cache is loaded through a separate instance on the first call only. blnRtn
                // reflects that load only on that call, and later calls reuse the same rows.
                if (dtCompanyWeek == null)
                {
                    dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
                    blnRtn = cBLLCompanyWeek.GetCompanyWeekRows(ref dtCompanyWeek);
                }

                // Dates at or after the start of the following tax year skip the table and get a
                // plain seven-day offset. For example, a date d in that range returns d + 7 days.
                if (dtmDateInPeriod >= Convert.ToDateTime(clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1)))
                {
                    //next tax year - just add a week
                    dtmPayslipDate = dtmDateInPeriod.AddDays(7);
                }
                else
                {
                    if (blnRtn)
                    {
                        // The tax-week number comes from clsDate and not from the table. The table
                        // must hold a row with that number for this company.
                        intTaxWeek = cDate.GetTaxWeekNumberFromDate(dtmDateInPeriod);
                        // If no row has this week number and company, FirstOrDefault returns null
                        // and false is returned.
                        dstCompanyWeek.tblCompanyWeekRow drWeek = dtCompanyWeek.Where(d => d.lngWeekNumber == intTaxWeek && d.lngFKCompany == vintPKCompany).FirstOrDefault();
                        if (drWeek == null)
                        {
                            return false;
                        }
                        dtmPayslipDate = drWeek.dtmPayDate;
                        // A pay date at midnight with an input time of 14:30 gives the pay date at
                        // 14:30.
                        dtmPayslipDate = dtmPayslipDate.AddHours(dtmDateInPeriod.Hour);
                        dtmPayslipDate = dtmPayslipDate.AddMinutes(dtmDateInPeriod.Minute);
                    }
                }
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            finally
            {
                //nothing
            }
            return blnRtn;
        }

        public bool GetCompanyWeekByCompanyWeekNumber(ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek, int vlngFKCompany, int vlngWeekNumber)
        {
            // Fills rdtCompanyWeek with the week whose number matches, for one company. The
            // callers below read Rows[0] when this returns true.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                blnRtn = cDAL.SelectCompanyWeekByCompanyWeekNumber(vlngFKCompany, vlngWeekNumber, ref rdtCompanyWeek);
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool GetPayslipDateForPreviousWeekFromPayPeriod(int vlngPKCompany, int vintPayPeriod, GalneRen.Payroll.Enums.PayFrequency venmPayFrequency, ref DateTime rdtmPayslipDate)
        {
            // Finds the pay date of the week before vintPayPeriod. For a non-monthly frequency
            // blnRtn is set false below and no later branch sets it back to true. In that case the
            // method returns false even when it writes rdtmPayslipDate.
            bool blnRtn = true;

            try
            {
                int intPayPeriodOffset;
                clsCompanyWeek cBLLCompanyWeek = new clsCompanyWeek();
                dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
                dstCompanyWeek.tblCompanyWeekRow drCompanyWeek;
                GalneRen.Payroll.EnumConversion.clsEnumConversion cConvert = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
                int intIncrement = 0;

                // Used only in the branch for periods after 1. For example, period 5 reads week
                // 4's pay date.
                intPayPeriodOffset = vintPayPeriod - 1; // we want to go back one tax week earlier

                if (venmPayFrequency != GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly)
                {
                    blnRtn = false;
                }
                // Period 1 has no earlier stored week, so week 1's pay date is moved back by the
                // frequency's increment in weeks instead.
                if (vintPayPeriod == 1)
                {
                    if (cConvert.GetIncrementFromPayFrequencyEnum(venmPayFrequency, ref intIncrement))
                    {
                        if (cBLLCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vlngPKCompany, vintPayPeriod))
                        {
                            drCompanyWeek = (dstCompanyWeek.tblCompanyWeekRow)dtCompanyWeek.Rows[0];
                            rdtmPayslipDate = drCompanyWeek.dtmPayDate;
                            // The increment is negated so that AddDays moves backwards. An
                            // increment of 2 would give a date 14 days before week 1's pay date.
                            intIncrement = intIncrement * -1;
                            rdtmPayslipDate = rdtmPayslipDate.AddDays(intIncrement * 7);
                        }
                        else
                        {
                            blnRtn = false;
                        }
                    }
                    else
                    {
                        blnRtn = false;
                    }
                }
                else
                {
                    // For periods after 1 the pay date is read straight from the earlier week's
                    // row, with no shift.
                    if (cBLLCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vlngPKCompany, intPayPeriodOffset))
                    {
                        drCompanyWeek = (dstCompanyWeek.tblCompanyWeekRow)dtCompanyWeek.Rows[0];
                        rdtmPayslipDate = drCompanyWeek.dtmPayDate;
                    }
                    else 
                    {
                        blnRtn = false;
                    }
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return blnRtn;
        }

        public bool GetNextCompanyWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            // Asks the data layer for the company's next week row relative to vdtmDate. The
            // comparison itself is done there.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                blnRtn = cDAL.SelectNextByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyWeek);
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool GetLastCompanyWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            // Asks the data layer for the company's last week row relative to vdtmDate. The
            // comparison itself is done there.
            bool blnRtn = true;
            clsDALCompanyWeek cDAL = new clsDALCompanyWeek();

            try
            {
                blnRtn = cDAL.SelectLastByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyWeek);
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }

            return blnRtn;
        }

        public bool GetPeriodFromDate(int vlngPKCompany, GalneRen.AutoEnrolment.Enums.PayPeriodPRPType vlngenmPayPeriodPRPType, DateTime vdtmDate, ref int rintPeriod)
        {
            // Starts at false, so it returns true only when a matching week is found or the clsPay
            // fallback succeeds. Otherwise rintPeriod keeps the caller's value.
            bool blnRtn = false;
            clsPay cBLLPay = new clsPay();
            clsCompanyWeek cBLLCW = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dt = new dstCompanyWeek.tblCompanyWeekDataTable();
            GalneRen.Payroll.EnumConversion.clsEnumConversion cConvert = new GalneRen.Payroll.EnumConversion.clsEnumConversion();

            try
            {
                // If the company has no rows, the loop body never runs and the result is false
                // even for the fallback type.
                if (cBLLCW.GetRowsByFKCompany(vlngPKCompany, ref dt))
                {
                    foreach (dstCompanyWeek.tblCompanyWeekRow drFindPayPeriodRow in dt.Rows)    
                    {
                        // Tax period matches on the week's own range, with both ends inclusive.
                        // The first row in table order that matches wins.
                        if (vlngenmPayPeriodPRPType == PayPeriodPRPType.TaxPeriod)
                        {
                            if (vdtmDate >= drFindPayPeriodRow.dtmWeekStartDate && vdtmDate <= drFindPayPeriodRow.dtmWeekEndDate)
                            {
                                    rintPeriod = drFindPayPeriodRow.lngWeekNumber;
                                    blnRtn = true;
                                    break;
                                
                            }
                        }
                        else if (vlngenmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                        {
                            // Pay period matches the seven days ending on the pay date, with the
                            // lower end excluded. For pay date P, a date of P - 6 is in week P,
                            // while P - 7 falls in the previous week.
                            if (vdtmDate > drFindPayPeriodRow.dtmPayDate.AddDays(-7) && vdtmDate <= drFindPayPeriodRow.dtmPayDate)
                            {
                                    rintPeriod = drFindPayPeriodRow.lngWeekNumber;
                                    blnRtn = true;
                                    break;
                                
                            }
                        }
                        else
                        {
                            // Any other period type ignores the rows: it asks clsPay for a monthly
                            // period from the date and stops after the first row.
                            blnRtn = cBLLPay.GetTaxWMFromPayslipDate(vdtmDate, GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly, ref rintPeriod);
                            break;
                        }
                    }
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            finally
            {
                //nothing
            }
            return blnRtn;
        }

        public bool GetPayPeriodEndDateFromDateWithinPeriod(int vintPKCompany, DateTime dtmDateInPeriod, ref DateTime rdtmPayPeriodEndDate)
        {
            // Returns true even when the company's rows cannot be loaded or no branch below
            // matches. In those cases rdtmPayPeriodEndDate keeps the caller's value. The last-row
            // lookups expect the table to hold at least one row.
            bool blnRtn = true;
            clsCompanyWeek cBLLCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();

            try
            {
                if(cBLLCompanyWeek.GetRowsByFKCompany(vintPKCompany, ref dtCompanyWeek)) 
                {
                    // Dates on or after the tax-year end go one week beyond the last row's end
                    // date, using the table order the data layer returned.
                    if(dtmDateInPeriod >= System.Convert.ToDateTime(clsConstTaxYear.clsDates.dtmTaxYearEnd))
                    {
                        rdtmPayPeriodEndDate = dtCompanyWeek.AsEnumerable().LastOrDefault().dtmWeekEndDate.AddDays(7);
                    }
                    else if (dtmDateInPeriod >= System.Convert.ToDateTime(dtCompanyWeek.AsEnumerable().LastOrDefault().dtmWeekEndDate))
                    {
                        // A date between the last row's end date and the tax-year end maps to the
                        // last row's end date.
                        rdtmPayPeriodEndDate = dtCompanyWeek.AsEnumerable().LastOrDefault().dtmWeekEndDate;
                    }
                    else
                    {
                        // IndexOf returns -1 for a null row and 0 for the first row. Because the
                        // test is >= 0, week 1 also matches here.
                        if(dtCompanyWeek.Rows.IndexOf(dtCompanyWeek.Where(d => d.dtmPayDate == dtmDateInPeriod).FirstOrDefault()) >= 0) 
                        {
                            // The row was found by an equal pay date, so this comparison holds and
                            // the week end of the week paid on that date is used.
                            if(dtmDateInPeriod >= System.Convert.ToDateTime(dtCompanyWeek.Where(d => d.dtmPayDate == dtmDateInPeriod).FirstOrDefault().dtmPayDate))
                            {
                                rdtmPayPeriodEndDate = dtCompanyWeek.Where(d => d.dtmPayDate == dtmDateInPeriod).FirstOrDefault().dtmWeekEndDate;
                            }
                            else 
                            {
                                rdtmPayPeriodEndDate = dtCompanyWeek.Where(d => d.dtmWeekStartDate < dtmDateInPeriod && d.dtmWeekEndDate >= dtmDateInPeriod).FirstOrDefault().dtmWeekEndDate;
                            }
                        }
                        else if(dtCompanyWeek.Rows.IndexOf(dtCompanyWeek.Where(d => d.dtmPayDate > dtmDateInPeriod).FirstOrDefault()) > 0) 
                        {
                            // This searches for the first row whose pay date is after the date,
                            // and it is taken only when that row is not the first in the table.
                            // Its pay date is later than dtmDateInPeriod, so the comparison fails
                            // and the end date comes from the lookup below.
                            if (dtmDateInPeriod >= System.Convert.ToDateTime(dtCompanyWeek.Where(d => d.dtmPayDate > dtmDateInPeriod).FirstOrDefault().dtmPayDate))
                            {
                                rdtmPayPeriodEndDate = dtCompanyWeek.Where(d => d.dtmPayDate > dtmDateInPeriod).FirstOrDefault().dtmWeekEndDate;
                            }
                            else
                            {
                                // The week range is inclusive at both ends, so a date equal to a
                                // week's start date selects that week.
                                rdtmPayPeriodEndDate = dtCompanyWeek.Where(d => d.dtmWeekStartDate <= dtmDateInPeriod && d.dtmWeekEndDate >= dtmDateInPeriod).FirstOrDefault().dtmWeekEndDate;
                            }
                        }
                    }
                }
            }
            catch (SqlException Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRtn = false;
                throw Ex;
            }
            finally
            {
                //nothing
            }
            return blnRtn;
        }

        #endregion
    }
}
