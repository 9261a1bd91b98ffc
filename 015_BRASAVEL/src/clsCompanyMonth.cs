using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll;
using GalneRen.AutoEnrolment;
using GalneRen.AutoEnrolment.Enums;
using GalneRen.Payroll.Enums;
using GalneRen.Payroll.EnumConversion;

namespace BRASAVEL
{
    /// <summary>
    /// This BLL Class is used to manage Company Months.
    /// </summary>
    public class clsCompanyMonth
    {
        // Cached company month rows used for payslip date lookups
        private dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth;

        /// <summary>
        /// Creates company month rows for each period month for the specified tax year. This method is typically 
        /// used when a new tax year is created.
        /// </summary>
        /// <param name="vintPKLUTaxYear">PK value for the tax year record</param>
        /// <param name="vintPKCompany">PK value of the Company record to create company months for</param>
        /// <param name="rlsBLLMessage">Returns notification messages</param>
        /// <param name="rcnn">SQL connection object</param>
        /// <param name="rtrn">SQL transaction object</param>
        /// <returns>Returns boolean to indicate success or failure of method </returns>
        public bool CreateDefaultTaxMonthsFromPeriodMonths(int vintPKLUTaxYear, int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Presume success
            bool blnSuccessCompanyMonth = true;
            // A new row has no PK of its own, so SaveRow inserts it. This variable receives each
            // new PK and is overwritten on every pass.
            int intPKRowJustInsertedCompanyMonth = 0;
            // Create the objects to work with            
            clsPeriodMonth clsPeriodMonthToCreateCompanyMonthsFrom = new clsPeriodMonth();
            dstPeriodMonth.tblPeriodMonthDataTable dtPeriodMonth = new dstPeriodMonth.tblPeriodMonthDataTable();
            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();

            try
            {
                // Get rows
                blnSuccessCompanyMonth = clsPeriodMonthToCreateCompanyMonthsFrom.GetRowsByFKLUTaxYear(vintPKLUTaxYear, ref dtPeriodMonth);

                // Clear the company month table
                dtCompanyMonth.Clear();

                // One company month is saved for each period month of the tax year. The month
                // number and the start, end and pay dates are copied as they are.
                foreach (dstPeriodMonth.tblPeriodMonthRow dr in dtPeriodMonth.Rows)
                {
                    // Create a new CompanyMonth row
                    dstCompanyMonth.tblCompanyMonthRow drCompanyMonth = (dstCompanyMonth.tblCompanyMonthRow)dtCompanyMonth.NewRow();

                    // Populate the PK and FK values
                    drCompanyMonth.lngFKCompany = vintPKCompany;

                    // Populate the common values
                    drCompanyMonth.lngMonthNumber = dr.lngMonthNumber;
                    // These rows go through SaveRow, which does not run ValidateCompanyMonth,
                    // unlike InsertRow.
                    drCompanyMonth.dtmMonthStartDate = dr.dtmMonthStartDate;
                    drCompanyMonth.dtmMonthEndDate = dr.dtmMonthEndDate;
                    drCompanyMonth.dtmPayDate = dr.dtmPayDate;

                   
                    // Save the row
                    blnSuccessCompanyMonth = clsCompanyMonth.SaveRow(drCompanyMonth, ref intPKRowJustInsertedCompanyMonth, ref rlsBLLMessage, ref rcnn, ref rtrn) && blnSuccessCompanyMonth;
                }
                
            }
            catch (SqlException sqex)
            {
                blnSuccessCompanyMonth = false;
                // Rethrowing with "throw sqex" resets the stack trace to this line. Setting the
                // flag first has no effect, because the method exits on the throw.
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccessCompanyMonth = false;
                throw ex;
            }
            finally
            {
            }

            return blnSuccessCompanyMonth;
        }

        /// <summary>
        /// Finds the payslip date by identifying the pay date of the month containing the supplied date
        /// </summary>
        /// <param name="dtmDateInPeriod">Date of payment</param>
        /// <param name="dtmPayslipDate">Returns payslop date</param>
        /// <param name="vintPKLUTaxYear">Tax year PK</param>
        /// <param name="vintPKCompany">Company PK</param>
        /// <returns></returns>
        public bool GetPayslipDateFromDateWithinPeriod(DateTime dtmDateInPeriod, ref DateTime dtmPayslipDate, int vintPKLUTaxYear, int vintPKCompany)
        {
            bool blnSuccess = true;
            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
            try
            {
                // The rows are loaded for vintPKCompany and kept in the field for later calls
                // for the same company; the date match below selects the month of the tax year.
                if (dtCompanyMonth == null || dtCompanyMonth.Rows.Count == 0 || dtCompanyMonth[0].lngFKCompany != vintPKCompany)
                {
                    dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();

                    // The load runs on a separate new instance, which fills the table passed by
                    // reference; this instance only keeps the result in its field.
                    blnSuccess = clsCompanyMonth.GetRowsByFKCompany(vintPKCompany, ref dtCompanyMonth);
                }

                // Dates on or after the start of the following tax year are not looked up in the
                // company months; the payslip date is simply one calendar month later. For
                // example, 15 May of the following year gives 15 June.
                if (dtmDateInPeriod >= Convert.ToDateTime(clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1)))
                {
                    dtmPayslipDate = dtmDateInPeriod.AddMonths(1);
                }
                else
                {
                    if (blnSuccess)
                    {
                        // A month covers dates from its start date up to and including its end
                        // date. If no month matches, FirstOrDefault returns null and reading
                        // dtmPayDate throws, which the catch below rethrows.
                        dtmPayslipDate = dtCompanyMonth.AsEnumerable().FirstOrDefault(d => d.dtmMonthStartDate <= dtmDateInPeriod 
                            && d.dtmMonthEndDate >= dtmDateInPeriod).dtmPayDate;
                        // The stored pay date carries no time of day here, so the hour and minute
                        // of the supplied date are copied onto it. Seconds are not copied.
                        dtmPayslipDate = dtmPayslipDate.AddHours(dtmDateInPeriod.Hour);
                        dtmPayslipDate = dtmPayslipDate.AddMinutes(dtmDateInPeriod.Minute);
                    }
                }
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;
        }

        /// <summary>
        /// Fills rdtCompanyMonth with the company's row for one month number. The result reports
        /// whether the query succeeded, not whether a row was found.
        /// </summary>
        public bool GetCompanyMonthByCompanyMonthNumber(ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth, int vlngFKCompany, int vlngCompanyMonth)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Get the rows
                blnSuccess = clsDALCompanyMonth.SelectByFKCompanyMonthNumber(vlngFKCompany, vlngCompanyMonth, ref rdtCompanyMonth);
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;
        }

        /// <summary>
        /// Uses the current TaxPeriod to get the pay day of the corresponding previous tax period
        /// eg. if the current tax period is 2, then the date returned will be the pay date of period 1
        /// </summary>
        /// <param name="vlngPKCompany">Company record PK value</param>
        /// <param name="vintPayPeriod">Current pay period number</param>
        /// <param name="venmPayFrequency">Current pay period type</param>
        /// <param name="rdtmPayslipDate">Returns the payslip date for the previous pay period</param>
        /// <returns></returns>
        public bool GetPayslipDateForPreviousMonthFromPayPeriod(int vlngPKCompany, int vintPayPeriod, 
            PayFrequency venmPayFrequency, ref DateTime rdtmPayslipDate)
        {
            bool blnSuccess = true;

            try
            {
                int intPreviousPeriod;
                clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
                dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
                dstCompanyMonth.tblCompanyMonthRow drCompanyMonth;
                clsEnumConversion clsEnum = new clsEnumConversion();
                int intIncrement = 0;

                intPreviousPeriod = vintPayPeriod - 1;

                //only support monthly and higher frequencies
                if (venmPayFrequency == PayFrequency.PayFrequencyAnnually || venmPayFrequency == PayFrequency.PayFrequencyQuarterly || 
                    venmPayFrequency == PayFrequency.PayFrequencyHalfYearly || venmPayFrequency == PayFrequency.PayFrequencyAnnually)
                {
                    blnSuccess = false;
                }

                // Period 1 has no earlier month in the year. So the pay date of month 1 is moved
                // back by the frequency increment, counted in calendar months.
                if (vintPayPeriod == 1)
                {
                    if (clsEnum.GetIncrementFromPayFrequencyEnum(venmPayFrequency, ref intIncrement))
                    {
                        if (clsCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngPKCompany, vintPayPeriod))
                        {
                            // Only the first returned row is used. An empty table throws here even
                            // when the select reported success.
                            drCompanyMonth = (dstCompanyMonth.tblCompanyMonthRow)dtCompanyMonth.Rows[0];

                            rdtmPayslipDate = drCompanyMonth.dtmPayDate;
                            
                            // The increment is negated so that AddMonths moves the date backwards.
                            intIncrement = intIncrement * -1;

                            rdtmPayslipDate = rdtmPayslipDate.AddMonths(intIncrement);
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
                else if (clsCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth, vlngPKCompany, intPreviousPeriod))
                {
                    drCompanyMonth = (dstCompanyMonth.tblCompanyMonthRow)dtCompanyMonth.Rows[0];

                    rdtmPayslipDate = drCompanyMonth.dtmPayDate;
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
        /// Get the tax month or week for the supplied date
        /// </summary>
        /// <param name="vlngPKCompany">Company row</param>
        /// <param name="vlngenmPayPeriodPRPType">enum - period or tax week</param>
        /// <param name="vdtmDate">Date we are testing</param>
        /// <param name="rintPeriod">rintPeriod</param>
        /// <returns>rreturn success</returns>
        public bool GetPeriodFromDate(int vlngPKCompany, PayPeriodPRPType vlngenmPayPeriodPRPType, DateTime vdtmDate, ref int rintPeriod)
        {
            bool blnReturn = false;

            try
            {
                clsPay clspay = new clsPay();
                clsCompanyMonth clsPeriod = new clsCompanyMonth();
                dstCompanyMonth.tblCompanyMonthDataTable dtPeriodDateInfo = new dstCompanyMonth.tblCompanyMonthDataTable();
                clsEnumConversion clsEnumConvert = new clsEnumConversion();

                // If the company has no rows, or none match, the method returns false and
                // rintPeriod keeps its value from the caller.
                if (clsPeriod.GetRowsByFKCompany(vlngPKCompany, ref dtPeriodDateInfo))
                {
                    foreach (dstCompanyMonth.tblCompanyMonthRow dr in dtPeriodDateInfo.Rows)
                    {
                        if (vlngenmPayPeriodPRPType == PayPeriodPRPType.TaxPeriod)
                        {
                            // For the Period type, both month boundary dates count as inside the
                            // month here. This differs from the payslip and end date lookups,
                            // which leave the start date out.
                            if (vdtmDate >= dr.dtmMonthStartDate && vdtmDate <= dr.dtmMonthEndDate)
                            {
                                rintPeriod = dr.lngMonthNumber;
                                blnReturn = true;
                                break;
                            }
                        }
                        else if (vlngenmPayPeriodPRPType == PayPeriodPRPType.PayPeriod)
                        {
                            // For the Week type, a month matches on the window from one calendar
                            // month before its pay date (exclusive) up to its pay date
                            // (inclusive). For example, with a pay date of 28 May, any date after
                            // 28 April and up to 28 May matches. The month number is returned, not
                            // a week number.
                            if (vdtmDate > dr.dtmPayDate.AddMonths(-1) && vdtmDate <= dr.dtmPayDate)
                            {
                                rintPeriod = dr.lngMonthNumber;
                                blnReturn = true;
                                break;
                            }
                        }
                        else
                        {
                            // Any other type is worked out from the date alone with the Annually
                            // frequency. The loop stops after the first row, because the rows are
                            // not used.
                            blnReturn = clspay.GetTaxWMFromPayslipDate(vdtmDate, PayFrequency.PayFrequencyAnnually, ref rintPeriod);
                            break;
                        }

                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fetches the company month that follows vdtmDate, as the data layer selects it.
        /// </summary>
        public bool GetNextCompanyMonthRowByDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Get the rows
                blnSuccess = clsDALCompanyMonth.SelectNextByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyMonth);
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally
            {
                // no clean up just yet
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fetches the last company month on or before vdtmDate, as the data layer selects it.
        /// </summary>
        public bool GetLastCompanyMonthRowByDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Get the rows
                blnSuccess = clsDALCompanyMonth.SelectLastByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyMonth);
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally
            {
                // no clean up just yet
            }

            return blnSuccess;
        }

        public bool GetPayPeriodEndDateFromDateWithinPeriod(int vintPKCompany, DateTime dtmDateInPeriod, ref DateTime rdtmPayPeriodEndDate)
        {
            bool blnSuccess = true;
            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            try
            {
                // If no rows load for the company, the method still returns true and leaves
                // rdtmPayPeriodEndDate unchanged.
                if (clsCompanyMonth.GetRowsByFKCompany(vintPKCompany, ref dtCompanyMonth))
                {
                    if (dtmDateInPeriod >= Convert.ToDateTime(clsConstTaxYear.clsDates.dtmTaxYearEnd))
                    {
                        // Dates on or after the tax year end are given the last month's end date
                        // plus one calendar month. This relies on the rows coming back in month
                        // order, since LastOrDefault takes the last row as returned by the data
                        // layer.
                        rdtmPayPeriodEndDate = dtCompanyMonth.AsEnumerable().LastOrDefault().dtmMonthEndDate.AddMonths(1);
                    }
                    else if (dtmDateInPeriod >= Convert.ToDateTime(dtCompanyMonth.AsEnumerable().LastOrDefault().dtmMonthEndDate))
                    {
                        rdtmPayPeriodEndDate = dtCompanyMonth.AsEnumerable().LastOrDefault().dtmMonthEndDate;
                    }
                    else
                    {
                        // A date that equals a pay date exactly takes the end date of the month
                        // that owns that pay date. The month containing the date by its start and
                        // end dates is not used in that case, because the pay date can fall in a
                        // different month.
                        dstCompanyMonth.tblCompanyMonthRow drPayDateMonth = dtCompanyMonth.AsEnumerable().FirstOrDefault(d => d.dtmPayDate == dtmDateInPeriod);
                        if (drPayDateMonth != null && dtmDateInPeriod >= Convert.ToDateTime(drPayDateMonth.dtmPayDate))
                        {
                            rdtmPayPeriodEndDate = drPayDateMonth.dtmMonthEndDate;
                        }
                        else
                        {
                            // This lookup uses the same inclusive start and end as the payslip
                            // date lookup. A date with no matching month gives a null row, and
                            // reading its end date throws.
                            rdtmPayPeriodEndDate = dtCompanyMonth.AsEnumerable().FirstOrDefault(d => d.dtmMonthStartDate <= dtmDateInPeriod && d.dtmMonthEndDate >= dtmDateInPeriod).dtmMonthEndDate;
                        }
                    }
                }
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;
        }

        #region "Standard template methods (do not modify)"

        /// <summary>
        /// Selects the record matching the supplied PK value
        /// </summary>
        /// <param name="vintPK">PK value of the record to retrieve</param>
        /// <param name="rdtCompanyMonth">Returns tblCompanyMonth record matching the PK value</param>
        /// <returns>Returns boolean to indicate success or failure of query</returns>
        public bool GetCompanyMonthRow(int vintPK, ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Get the rows
                blnSuccess = clsDALCompanyMonth.SelectRow(vintPK, ref rdtCompanyMonth);
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally
            {
                // no clean up just yet
            }

            return blnSuccess;
        }

        /// <summary>
        /// Returns all tblCompanyMonth records
        /// </summary>
        /// <param name="rdtCompanyMonth">Datatable containing records selected</param>
        /// <returns>Returns boolean to indicate success or failure of query</returns>
        public bool GetCompanyMonthRows(ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Get the rows
                blnSuccess = clsDALCompanyMonth.SelectRows(ref rdtCompanyMonth);
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally
            {
                // no clean up just yet
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes the tblCompanyMonth record matching the supplied PK value
        /// </summary>
        /// <param name="vintPK">PK value of the record to delete</param>
        /// <returns>Returns boolean to indicate success or failure of delete</returns>
        public bool DeleteCompanyMonthRow(int vintPK)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Delete the row
                blnSuccess = clsDALCompanyMonth.DeleteRow(vintPK);
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes all tblCompanyMonth records
        /// </summary>
        /// <returns>Returns boolean to indicate success or failure of delete</returns>
        public bool DeleteCompanyMonthRows()
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Delete the rows
                blnSuccess = clsDALCompanyMonth.DeleteRows();
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;
        }

        /// <summary>
        /// Creates a new record
        /// </summary>
        /// <param name="vdrCompanyMonth">The new record to insert</param>
        /// <param name="rintPKRowJustInserted">The value of the PK field for the record inserted</param>
        /// <returns>Returns boolean to indicate success or failure of insert</returns>
        public bool InsertRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();
            clsCompanyMonthValidate clsCompanyMonthValidate = new clsCompanyMonthValidate();

            try
            {
                // Attempt to insert the rows
                if (clsCompanyMonthValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;
        }

        /// <summary>
        /// Creates a new record
        /// </summary>
        /// <param name="vdrCompanyMonth">The new record to insert</param>
        /// <param name="rintPKRowJustInserted">The value of the PK field for the record inserted</param>
        /// <returns>Returns boolean to indicate success or failure of insert</returns>
        public bool InsertRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();
            clsCompanyMonthValidate clsCompanyMonthValidate = new clsCompanyMonthValidate();

            try
            {
                // Attempt to insert the rows
                if (clsCompanyMonthValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    // The insert takes part in the caller's transaction. Committing or rolling it
                    // back is left to the caller.
                    blnSuccess = clsDALCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;

        }


        /// <summary>
        /// Edits an existing record
        /// </summary>
        /// <param name="vdrCompanyMonth">The record to edit</param>
        /// <returns>Returns boolean to indicate success or failure of edit</returns>
        public bool UpdateRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();
            clsCompanyMonthValidate clsCompanyMonthValidate = new clsCompanyMonthValidate();

            try
            {
                // Attempt to edit the row
                if (clsCompanyMonthValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALCompanyMonth.UpdateRow(vdrCompanyMonth);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;
        }

        /// <summary>
        /// Edits an existing record
        /// </summary>
        /// <param name="vdrCompanyMonth">The record to edit</param>
        /// <returns>Returns boolean to indicate success or failure of edit</returns>
        public bool UpdateRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();
            clsCompanyMonthValidate clsCompanyMonthValidate = new clsCompanyMonthValidate();

            try
            {
                // Attempt to edit the row
                if (clsCompanyMonthValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    // The update takes part in the caller's transaction. Committing or rolling it
                    // back is left to the caller.
                    blnSuccess = clsDALCompanyMonth.UpdateRow(vdrCompanyMonth, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;

        }

        /// <summary>
        /// Saves the company month
        /// </summary>
        /// <param name="vdrCompanyMonth">The record to insert or update</param>
        /// <param name="rintPKRowJustInserted">The value of the PK field for the record inserted (Used for Inserts)</param>
        /// <returns>Returns boolean to indicate success or failure of save</returns>
        public bool SaveRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Attempt to insert or update the rows
                if (vdrCompanyMonth.lngPKCompanyMonth > 0)
                {
                    //update
                    blnSuccess = clsDALCompanyMonth.UpdateRow(vdrCompanyMonth);
                }
                else
                {
                    //insert
                    blnSuccess = clsDALCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;
        }

        /// <summary>
        /// Saves the company month
        /// </summary>
        /// <param name="vdrCompanyMonth">The record to insert or update</param>
        /// <param name="rintPKRowJustInserted">The value of the PK field for the record inserted (Used for Inserts)</param>
        /// <returns>Returns boolean to indicate success or failure of save</returns>
        public bool SaveRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Attempt to insert or update the rows
                if (vdrCompanyMonth.lngPKCompanyMonth > 0)
                {
                    //update
                    blnSuccess = clsDALCompanyMonth.UpdateRow(vdrCompanyMonth, ref rcnn, ref rtrn);
                }
                else
                {
                    //insert
                    blnSuccess = clsDALCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;

        }


        /// <summary>
        /// Selects the rows matching the supplied FK value
        /// </summary>
        /// <param name="vintFK">Value for filtering records</param>
        /// <param name="rdtCompanyMonth">Returns tblCompanyMonth record matching the FK value</param>
        /// <returns>Returns boolean to indicate success or failure of query</returns>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Get the rows
                blnSuccess = clsDALCompanyMonth.SelectByFKCompany(vintFK, ref rdtCompanyMonth);
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally
            {
                // no clean up just yet
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes rows matching the supplied FK value
        /// </summary>
        /// <param name="vintFK">FK value of the records to delete</param>
        /// <returns>Returns boolean to indicate success or failure of delete</returns>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // Presume success
            bool blnSuccess = true;

            // Create the DAL object to work with
            clsDALCompanyMonth clsDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // Delete the row
                blnSuccess = clsDALCompanyMonth.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sqex)
            {
                blnSuccess = false;
                throw sqex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            finally { }

            return blnSuccess;
        }

        #endregion
    }
}
