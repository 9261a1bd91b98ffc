/*
 * Business-layer operations on company month rows, each holding a month number and start, end and
 * pay dates for one company. Most methods create a fresh QUAVOLIX.clsDALCompanyMonth, forward
 * their arguments and return its bool, with data coming back through ref tables; inserts and
 * updates first run clsCompanyMonthValidate. Overloads taking an SqlConnection and SqlTransaction
 * let callers group writes, as CreateDefaultTaxMonthsFromPeriodMonths does. Date helpers load the
 * rows and map a date to a pay date, a period end date or a period number; one of them caches rows
 * in the dtCompanyMonth field. Exceptions are rethrown, never turned into false.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Data access class for root entity CompanyMonth
    /// </summary>
    public class clsCompanyMonth
    {
        /// <summary>
        /// Fills the ref table with the row keyed by vintPK through a new DAL object. The bool is
        /// whatever SelectRow reports.
        /// </summary>
        public bool GetCompanyMonthRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();

            try
            {
                blnFunctionSucceeded = clsCompanyMonth.SelectRow(vintPK, ref rdtCompanyMonth);
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// Fills the ref table through SelectRows with no company or key filter passed, so the DAL
        /// alone decides which rows come back.
        /// </summary>
        public bool GetCompanyMonthRows(ref QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();

            try
            {
                blnFunctionSucceeded = clsCompanyMonth.SelectRows(ref rdtCompanyMonth);
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// Deletes one row by its key. Nothing here checks that the key exists; the result is the
        /// DAL's own report.
        /// </summary>
        public bool DeleteCompanyMonthRow(int vintPK)
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();

            try
            {
                blnFunctionSucceeded = clsCompanyMonth.DeleteRow(vintPK);
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// Calls DeleteRows with no filter argument, so the scope of the delete is set entirely by
        /// the DAL method.
        /// </summary>
        public bool DeleteCompanyMonthRows()
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();

            try
            {
                blnFunctionSucceeded = clsCompanyMonth.DeleteRows();
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// The validator runs first and may add messages to rlsBLLMessage. Only when it returns
        /// true is the row inserted, with rintPKRowJustInserted set by the DAL; a failed validation
        /// returns false without touching the database or the key.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();
            clsCompanyMonthValidate clsValidate = new clsCompanyMonthValidate();

            try
            {
                if (clsValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    blnFunctionSucceeded = clsCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted);
                }
                else
                {
                    blnFunctionSucceeded = false;
                }
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// Same flow as the InsertRow above, but the insert runs on the caller's connection and
        /// transaction. These are passed by ref and are neither opened, committed nor closed here,
        /// so the caller decides what to do after a false result.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();
            clsCompanyMonthValidate clsValidate = new clsCompanyMonthValidate();

            try
            {
                if (clsValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    blnFunctionSucceeded = clsCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionSucceeded = false;
                }
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// Validation gates the update. An invalid row returns false before any database call, and
        /// rlsBLLMessage holds the validator's output.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();
            clsCompanyMonthValidate clsValidate = new clsCompanyMonthValidate();

            try
            {
                if (clsValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    blnFunctionSucceeded = clsCompanyMonth.UpdateRow(vdrCompanyMonth);
                }
                else
                {
                    blnFunctionSucceeded = false;
                }
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// Transaction-bound form of UpdateRow. The caller keeps ownership of rcnn and rtrn and
        /// must commit or roll back itself.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();
            clsCompanyMonthValidate clsValidate = new clsCompanyMonthValidate();

            try
            {
                if (clsValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    blnFunctionSucceeded = clsCompanyMonth.UpdateRow(vdrCompanyMonth, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionSucceeded = false;
                }
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// Unlike InsertRow and UpdateRow, this goes straight to the DAL without running
        /// clsCompanyMonthValidate.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionSucceeded = true;
            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();
            try
            {
                //Insert or update depending on pk value
                if (vdrCompanyMonth.lngPKCompanyMonth > 0)
                {
                    // A positive key means an existing row is updated. Example: key 12 updates row
                    // 12, while key 0 or any negative key takes the insert branch.
                    blnFunctionSucceeded = clsCompanyMonth.UpdateRow(vdrCompanyMonth);
                }
                else
                {
                    // Only this branch writes rintPKRowJustInserted; after an update it keeps the
                    // value the caller passed in.
                    blnFunctionSucceeded = clsCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted);
                }
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// Transaction-bound SaveRow, with the same key test deciding between update and insert,
        /// both run on rcnn and rtrn.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionSucceeded = true;
            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();
            try
            {
                //Insert or update depending on pk value
                if (vdrCompanyMonth.lngPKCompanyMonth > 0)
                {
                    blnFunctionSucceeded = clsCompanyMonth.UpdateRow(vdrCompanyMonth, ref rcnn, ref rtrn);
                }
                else
                {
                    // The new key comes back in rintPKRowJustInserted, just as in the
                    // non-transactional SaveRow.
                    blnFunctionSucceeded = clsCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// Fills the ref table with the rows whose company foreign key equals vintFK, as selected
        /// by SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();

            try
            {
                blnFunctionSucceeded = clsCompanyMonth.SelectByFKCompany(vintFK, ref rdtCompanyMonth);
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        /// <summary>
        /// Deletes by company foreign key with no connection or transaction argument, so it cannot
        /// join a caller's transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();

            try
            {
                blnFunctionSucceeded = clsCompanyMonth.DeleteByFKCompany(vintFK);
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }


        /// <summary>
        /// Copies the period months of one tax year into company month rows for vintPKCompany and
        /// saves each one on the caller's connection and transaction. Committing or rolling back
        /// after a false result is left to the caller.
        /// </summary>
        public bool CreateDefaultTaxMonthsFromPeriodMonths(int vintPKLUTaxYear, int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionSucceeded = true;
            // Receives the key of each inserted row and is overwritten on every pass; the keys are
            // not collected.
            int intPK = 0;

            clsPeriodMonth clsPeriodMonth = new clsPeriodMonth();
            QUAVOLIX.Datasets.Standard.dstPeriodMonth.tblPeriodMonthDataTable dtPeriodMonth = new QUAVOLIX.Datasets.Standard.dstPeriodMonth.tblPeriodMonthDataTable();

            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
            QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();

            try
            {
                // The load result seeds blnFunctionSucceeded. Because the loop ANDs each save into
                // it, a failed load keeps the final result false even when every save succeeds.
                blnFunctionSucceeded = clsPeriodMonth.GetRowsByFKLUTaxYear(vintPKLUTaxYear, ref dtPeriodMonth);

                dtCompanyMonth.Clear();

                // One company month is built and saved per period month. Example: 12 period months
                // give 12 saves; an empty table gives no saves, and the load result is returned.
                foreach (QUAVOLIX.Datasets.Standard.dstPeriodMonth.tblPeriodMonthRow dr in dtPeriodMonth.Rows)
                {
                    // NewRow gives a row with the table's schema without adding it to
                    // dtCompanyMonth, so the table only acts as a row factory here.
                    QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow drCompanyMonth = (QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow)dtCompanyMonth.NewRow();

                    // Only the company key, month number and the three dates are set. The company
                    // key comes from the argument, the rest from the period row.
                    drCompanyMonth.lngFKCompany = vintPKCompany;
                    drCompanyMonth.lngMonthNumber = dr.lngMonthNumber;
                    drCompanyMonth.dtmMonthStartDate = dr.dtmMonthStartDate;
                    drCompanyMonth.dtmMonthEndDate = dr.dtmMonthEndDate;
                    drCompanyMonth.dtmPayDate = dr.dtmPayDate;

                    // Every month is saved, and the return value is false if any save failed.
                    blnFunctionSucceeded = clsCompanyMonth.SaveRow(drCompanyMonth, ref intPK, ref rlsBLLMessage, ref rcnn, ref rtrn) && blnFunctionSucceeded;
                }
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;

        }

        /// <summary>
        /// Cache of company month rows used only by GetPayslipDateFromDateWithinPeriod. Other
        /// methods declare a local of the same name that hides this field. Once loaded, it is
        /// reused for the life of the instance, so rows changed later are not seen.
        /// </summary>
        QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth;

        /// <summary>
        /// Gives the pay date of the company month that contains the date. The hour and minute of
        /// the input are kept. vintPKLUTaxYear is not used, and only the months of vintPKCompany
        /// are matched.
        /// </summary>
        public bool GetPayslipDateFromDateWithinPeriod(DateTime dtmDateInPeriod, ref DateTime dtmPayslipDate, int vintPKLUTaxYear, int vintPKCompany)
        {
            bool blnFunctionSucceeded = true;

            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();

            

            try
            {
                #region Run query to retrieve company month rows if not already retrieved
                // The table is loaded only while the field is null. After the first call the field
                // is non-null even if that load returned false, so later calls skip the query.
                if (dtCompanyMonth == null)
                {
                    dtCompanyMonth = new QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
                    blnFunctionSucceeded = clsCompanyMonth.GetCompanyMonthRows(ref dtCompanyMonth);
                }
                #endregion

                // A cut-off one year after the tax-year start constant. Dates on or after it skip
                // the table lookup entirely.
                if (dtmDateInPeriod >= (Convert.ToDateTime(DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1))))
                {
                    // Example: a date 13 months after the tax-year start returns that same date
                    // one month later, time of day included.
                    dtmPayslipDate = dtmDateInPeriod.AddMonths(1);
                }
                else
                {
                    // When this call's load returned false, dtmPayslipDate keeps its incoming
                    // value and false is returned.
                    if (blnFunctionSucceeded)
                    {
                        // The start date is compared inclusively, so a date equal to a month's
                        // start date is matched. With no matching row, FirstOrDefault returns
                        // null and reading it throws.
                        dtmPayslipDate = dtCompanyMonth.AsEnumerable().Where(d => d.lngFKCompany == vintPKCompany && d.dtmMonthStartDate <= dtmDateInPeriod && d.dtmMonthEndDate >= dtmDateInPeriod).FirstOrDefault().dtmPayDate;

                        // Only the input's hour and minute are added, so seconds are dropped.
                        // Example: an input at 14:30:45 and a pay date at midnight give the pay
                        // date at 14:30.
                        dtmPayslipDate = dtmPayslipDate.AddHours(dtmDateInPeriod.Hour);
                        dtmPayslipDate = dtmPayslipDate.AddMinutes(dtmDateInPeriod.Minute);
                    }
                }
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;

        }

        /// <summary>
        /// Loads the months of vintPKCompany and picks an end date in order: past the tax-year end,
        /// after the last month's start, on an exact pay date, and otherwise within a month.
        /// </summary>
        public bool GetPayPeriodEndDateFromDateWithinPeriod(int vintPKCompany, DateTime dtmDateInPeriod, ref DateTime rdtmPayPeriodEndDate)
        {
            bool blnFunctionSucceeded = true;

            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
            QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();

            try
            {
                #region Run query to retrieve company month rows
                // A false load skips every branch, leaving rdtmPayPeriodEndDate unchanged. An
                // empty table makes LastOrDefault return null, and reading it throws.
                if (clsCompanyMonth.GetRowsByFKCompany(vintPKCompany, ref dtCompanyMonth))
                {
                    #region Get PayPeriodEndDate based on calculation
                    // "Last" means the last row in the order the DAL returned. Dates on or after
                    // the tax-year end constant get that row's end date moved one month later.
                    if (dtmDateInPeriod >= Convert.ToDateTime(DraleRix.Payroll.clsConstTaxYear.dtmTaxYearEnd))
                    {
                        rdtmPayPeriodEndDate = dtCompanyMonth.AsEnumerable().LastOrDefault().dtmMonthEndDate.AddMonths(1);
                    }
                    else if (dtmDateInPeriod >= Convert.ToDateTime(dtCompanyMonth.AsEnumerable().LastOrDefault().dtmMonthStartDate))
                    {
                        // Dates on or after the last row's start date, but before the tax-year
                        // end, get the last row's end date as is.
                        rdtmPayPeriodEndDate = dtCompanyMonth.AsEnumerable().LastOrDefault().dtmMonthEndDate;
                    }
                    else
                    {
                        // An exact pay-date match, compared to the tick including time of day,
                        // wins over the start/end range test below. Example: a pay date inside the
                        // next month's range still maps to its own month's end.
                        if (dtCompanyMonth.AsEnumerable().FirstOrDefault(d => d.dtmPayDate == dtmDateInPeriod) != null)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth.AsEnumerable().FirstOrDefault(d => d.dtmPayDate == dtmDateInPeriod).dtmMonthEndDate;
                        }
                        else
                        {
                            // Otherwise the month with start date <= date <= end date is used. A
                            // missing match throws a null reference.
                            rdtmPayPeriodEndDate = dtCompanyMonth.AsEnumerable().FirstOrDefault(d => d.dtmMonthStartDate <= dtmDateInPeriod && d.dtmMonthEndDate >= dtmDateInPeriod).dtmMonthEndDate;
                        }
                    }
                    #endregion
                }
                #endregion

            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }


        /// <summary>
        /// Parameter order differs from the DAL call: the table comes first here, while
        /// SelectByFKCompanyMonthNumber takes company and month number first.
        /// </summary>
        public bool GetCompanyMonthByCompanyMonthNumber(ref QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth, int vlngFKCompany, int vlngCompanyMonth)
        {
            bool blnFunctionSucceeded = true;

            QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();

            try
            {
                blnFunctionSucceeded = clsCompanyMonth.SelectByFKCompanyMonthNumber(vlngFKCompany, vlngCompanyMonth, ref rdtCompanyMonth);
            }
            #region Exceptions
            catch (SqlException ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFunctionSucceeded = false;
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }


        /// <summary>
        /// For period 1, returns month 1's pay date moved back by the frequency's month increment.
        /// For any other period, returns the pay date of company month vintPayPeriod - 1.
        /// </summary>
        public bool GetPayslipDateForPreviousMonthFromPayPeriod(int vlngPKCompany, int vintPayPeriod, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, ref DateTime rdtmPayslipDate)
        {
            bool blnFunctionSucceeded = true;

            try
            {
                int intCurrentPeriod;
                clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
                QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
                QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow drCompanyMonth;
                DraleRix.Payroll.EnumConversion.clsEnumConversion clsEnumConversion = new DraleRix.Payroll.EnumConversion.clsEnumConversion();
                int intPayFrequencyMonth = 0;

                // Example: period 5 reads company month 4. A period of 0 or below gives a month
                // number under 1, which is still passed to the lookup.
                intCurrentPeriod = vintPayPeriod - 1;

                #region Checks
                // An unsupported frequency sets false but does not stop the method. The lookups
                // below still run and may fill rdtmPayslipDate, and no later step sets the result
                // back to true.
                if (venmPayFrequency != DraleRix.Payroll.Enums.PayFrequency.Monthly && venmPayFrequency != DraleRix.Payroll.Enums.PayFrequency.FourWeekly && venmPayFrequency != DraleRix.Payroll.Enums.PayFrequency.Weekly && venmPayFrequency != DraleRix.Payroll.Enums.PayFrequency.Fortnightly)
                {
                    blnFunctionSucceeded = false;
                }
                #endregion

                #region PayPeriod of 1 (pay frequencies: monthly, 4 weekly, weekly fortnightly)
                // Only period 1 needs the increment, because the month before it lies outside the
                // company's numbered months.
                if (vintPayPeriod == 1)
                {
                    #region Gets month frequency increment using pay frequency enum
                    // GetIncrementFromPayFrequencyEnum turns the frequency into a month count. If
                    // it fails, no lookup is made and the pay date keeps its incoming value.
                    if (clsEnumConversion.GetIncrementFromPayFrequencyEnum(venmPayFrequency, ref intPayFrequencyMonth))
                    {
                        // Rows[0] assumes the lookup returned at least one row; a true result with
                        // an empty table throws an index exception.
                        if (clsCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngPKCompany, vintPayPeriod))
                        {
                            //Gets company month row using period passed in
                            drCompanyMonth = (QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow)dtCompanyMonth.Rows[0];

                            //Gets paydate from row
                            rdtmPayslipDate = drCompanyMonth.dtmPayDate;

                            //Converts months frequency int to negative, such as: -1 for monthly and -4 for 4 weekly
                            intPayFrequencyMonth *= -1;

                            //Gets next previous according to subtracted amount from month frequency
                            rdtmPayslipDate = rdtmPayslipDate.AddMonths(intPayFrequencyMonth);
                        }
                        else
                        {
                            blnFunctionSucceeded = false;
                        }
                    }
                    else
                    {
                        blnFunctionSucceeded = false;
                    }
                    #endregion
                }
                #endregion
                else if (clsCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngPKCompany, intCurrentPeriod))
                {
                    //Gets company month row using period passed in
                    drCompanyMonth = (QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow)dtCompanyMonth.Rows[0];

                    //Gets paydate from row
                    rdtmPayslipDate = drCompanyMonth.dtmPayDate;
                }
                else
                {
                    // No company month matched vintPayPeriod - 1, so rdtmPayslipDate is left as
                    // passed in.
                    blnFunctionSucceeded = false;
                }
            }
            #region Exceptions
            catch (Exception ex)
            {
                throw ex;
            }
            #endregion

            return blnFunctionSucceeded;
        }

        
            /// <summary>
            /// Finds the period number of vdtmDate for one company, using either tax month
            /// boundaries or pay dates. Any other PRP type hands the date to
            /// clsPay.GetTaxWMFromPayslipDate instead.
            /// </summary>
            public bool GetPeriodFromDate(int vlngPKCompany, DraleRix.AutoEnrolment.Enums.PayPeriodPRPType vlngenmPayPeriodPRPType, DateTime vdtmDate, ref int rintPeriod)
            {

                #region Variables
                // Starts as false, so only a matching row or the clsPay call can make the method
                // succeed. When no row matches, rintPeriod is left unchanged.
                bool blnFunctionSucceeded = false;
                #endregion
                try
                {
                    clsPay clsPay = new clsPay();
                    clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
                    QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable();
                    DraleRix.Payroll.EnumConversion.clsEnumConversion clsEnumConversion = new DraleRix.Payroll.EnumConversion.clsEnumConversion();

                    #region Run query to select company month rows
                    // The loop stops at the first matching row in the order the DAL returned. If
                    // the load fails or returns no rows, nothing is matched and false is returned.
                    if (clsCompanyMonth.GetRowsByFKCompany(vlngPKCompany, ref dtCompanyMonth))
                    {
                        foreach (QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow dr in dtCompanyMonth.Rows)
                        {
                            #region Based on passed in payPeriodPRPType 
                            if (vlngenmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.Tax)
                            {
                                #region Gets month number when start date is less than or equal to date, and also month end date is greater than or equal to date
                                // Both bounds are inclusive, so a date equal to a month's start or
                                // end date falls in that month.
                                if (vdtmDate >= dr.dtmMonthStartDate && vdtmDate <= dr.dtmMonthEndDate)
                                {
                                    rintPeriod = dr.lngMonthNumber;
                                    blnFunctionSucceeded = true;
                                    break;
                                }
                                #endregion
                            }
                            else if (vlngenmPayPeriodPRPType == DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.Physical)
                            {
                                #region Gets month number when pay day is within, previous pay day less than submitted date and pay day greater than or equal to submitted date
                                // A month owns the dates after the previous month's pay day up to
                                // its own pay day. Example: with a pay date on the 25th, a date
                                // from the 26th of the month before up to the 25th maps to that
                                // month.
                                if (vdtmDate > dr.dtmPayDate.AddMonths(-1) && vdtmDate <= dr.dtmPayDate)
                                {
                                    rintPeriod = dr.lngMonthNumber;
                                    blnFunctionSucceeded = true;
                                    break;
                                }
                                #endregion
                            }
                            else
                            {
                                // For other types the rows are not compared; the first pass calls
                                // clsPay with Monthly frequency and then breaks, so this still
                                // needs at least one row to be loaded.
                                blnFunctionSucceeded = clsPay.GetTaxWMFromPayslipDate(vdtmDate, DraleRix.Payroll.Enums.PayFrequency.Monthly, ref rintPeriod);
                                break;
                            }
                            #endregion
                        }
                    }
                    #endregion
                }
                #region Exceptions
                catch (Exception ex)
                {
                    throw ex;
                }
                #endregion

                return blnFunctionSucceeded;
            }


            /// <summary>
            /// Pass-through to SelectNextByFKCompanyAndDate. Which row counts as next is decided by
            /// the DAL.
            /// </summary>
            public bool GetNextCompanyMonthRowByDate(int vintFKCompany, DateTime vdtmDate, ref QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
            {
                bool blnFunctionSucceeded = true;

                QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();

                try
                {
                    blnFunctionSucceeded = clsCompanyMonth.SelectNextByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyMonth);
                }
                #region Exceptions
                catch (SqlException ex)
                {
                    blnFunctionSucceeded = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    blnFunctionSucceeded = false;
                    throw ex;
                }
                #endregion

                return blnFunctionSucceeded;
            }


            /// <summary>
            /// Pass-through to SelectLastByFKCompanyAndDate, with the ref table filled by the DAL.
            /// </summary>
            public bool GetLastCompanyMonthRowByDate(int vintFKCompany, DateTime vdtmDate, ref QUAVOLIX.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
            {
                bool blnFunctionSucceeded = true;

                QUAVOLIX.clsDALCompanyMonth clsCompanyMonth = new QUAVOLIX.clsDALCompanyMonth();

                try
                {
                    blnFunctionSucceeded = clsCompanyMonth.SelectLastByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyMonth);
                }
                #region Exceptions
                catch (SqlException ex)
                {
                    blnFunctionSucceeded = false;
                    throw ex;
                }
                catch (Exception ex)
                {
                    blnFunctionSucceeded = false;
                    throw ex;
                }
                #endregion

                return blnFunctionSucceeded;
            }

    }
}
