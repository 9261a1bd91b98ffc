using System;
using System.Data.SqlClient;
using System.Data;
using System.Collections.Generic;
using static DORVAVO.Datasets.Standard.dstCompanyFourWeek;
using DORVAVO;
using GalneRen.Payroll.EnumConversion;
using GalneRen.AutoEnrolment;
using GalneRen.Payroll;
using GalneRen.Generic;
using System.Linq;
using clsEnumConversion = GalneRen.Payroll.EnumConversion.clsEnumConversion;

namespace BRASAVEL
{
    /// <summary>
    /// Business logic for a company's four-weekly pay periods. Each row holds a company key, a week
    /// number that is a multiple of 4, a pay date and the period's start and end dates. Data access
    /// goes through clsDALCompanyFourWeek, and exceptions are passed on to the caller.
    /// </summary>
    public class clsCompanyFourWeek
    {
        /// <summary>
        /// Cache used only by GetPayslipDateFromDateWithinPeriod. It is filled once per instance
        /// and then reused, so rows saved afterwards are not seen by that method on the same
        /// instance.
        /// </summary>
        private tblCompanyFourWeekDataTable dtCompanyFourWeek;

        #region Methods


        #region Get
        /// <summary>
        /// This method gets a row from the database by passing in the PK
        /// </summary>
        /// <param name="vintPK">PK</param>
        /// <param name="rdtCompanyFourWeek">Datatable</param>
        /// <returns>True / False</returns>
        public bool GetCompanyFourWeekRow(int vintPK, ref tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnOK = true;
            // Each call creates its own data access object and holds no state between calls.
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            try
            {
                blnOK = objclsDALCompanyFourWeek.SelectRow(vintPK, ref rdtCompanyFourWeek);
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }

            return blnOK;
        }
        /// <summary>
        /// This method gets all the rows from the database
        /// </summary>
        /// <param name="rdtCompanyFourWeek">Datatable</param>
        /// <returns>True / False</returns>
        public bool GetCompanyFourWeekRows(ref tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            try
            {
                blnOK = objclsDALCompanyFourWeek.SelectRows(ref rdtCompanyFourWeek);
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }

            return blnOK;
        }


        #endregion
        #region Delete
        /// <summary>
        /// This method Deletes a row in the database using the row PK passed in.
        /// </summary>
        /// <param name="vintPK">Row PK</param>
        /// <returns>True / False</returns>
        public bool DeleteCompanyFourWeekRow(int vintPK)
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            try
            {
                blnOK = objclsDALCompanyFourWeek.DeleteRow(vintPK);
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            return blnOK;
        }

        /// <summary>
        /// This method deletes all the rows in the database
        /// </summary>
        /// <returns>True / False</returns>
        public bool DeleteCompanyFourWeekRows()
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            try
            {
                blnOK = objclsDALCompanyFourWeek.DeleteRows();
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            return blnOK;
        }
        #endregion
        #region Insert
        /// <summary>
        /// This method inserts a new row in the database
        /// </summary>
        /// <param name="vdrCompanyFourWeek"></param>
        /// <param name="rintPKRowJustInserted"></param>
        public bool InsertRow(tblCompanyFourWeekRow vdrCompanyFourWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            clsCompanyFourWeekValidate objclsCompanyFourWeekValidate = new clsCompanyFourWeekValidate();

            try
            {
                // Validation messages are added to rlsBLLMessage. The insert only runs when
                // validation passes; otherwise false is returned and nothing is written.
                if (objclsCompanyFourWeekValidate.ValidateCompanyFourWeek(vdrCompanyFourWeek, ref  rlsBLLMessage) == true)
                {
                    blnOK = objclsDALCompanyFourWeek.InsertRow(vdrCompanyFourWeek, ref rintPKRowJustInserted);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            return blnOK;
        }
        /// <summary>
        /// This method inserts a new row in the database
        /// </summary>
        /// <param name="vdrCompanyFourWeek"></param>
        /// <param name="rintPKRowJustInserted"></param>
        public bool InsertRow(tblCompanyFourWeekRow vdrCompanyFourWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            clsCompanyFourWeekValidate objclsCompanyFourWeekValidate = new clsCompanyFourWeekValidate();

            try
            {
                // Same rule as the plain InsertRow, but the insert runs on the caller's connection
                // and transaction, so commit and rollback are up to the caller.
                if (objclsCompanyFourWeekValidate.ValidateCompanyFourWeek(vdrCompanyFourWeek, ref  rlsBLLMessage) == true)
                {
                    blnOK = objclsDALCompanyFourWeek.InsertRow(vdrCompanyFourWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            return blnOK;
        }
        #endregion
        #region Update
        /// <summary>
        /// This method updates a row in the database
        /// </summary>
        /// <param name="vdrCompanyFourWeek"></param>
        public bool UpdateRow(tblCompanyFourWeekRow vdrCompanyFourWeek, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            clsCompanyFourWeekValidate objclsCompanyFourWeekValidate = new clsCompanyFourWeekValidate();

            try
            {
                // The row is only updated when validation passes; otherwise false is returned and
                // the messages explain why.
                if (objclsCompanyFourWeekValidate.ValidateCompanyFourWeek(vdrCompanyFourWeek, ref rlsBLLMessage) == true)
                {
                    blnOK = objclsDALCompanyFourWeek.UpdateRow(vdrCompanyFourWeek);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            return blnOK;
        }
        /// <summary>
        /// This method updates a row in the database
        /// </summary>
        /// <param name="vdrCompanyFourWeek"></param>
        public bool UpdateRow(tblCompanyFourWeekRow vdrCompanyFourWeek, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            clsCompanyFourWeekValidate objclsCompanyFourWeekValidate = new clsCompanyFourWeekValidate();

            try
            {
                // Runs on the caller's connection and transaction; the caller owns commit and
                // rollback.
                if (objclsCompanyFourWeekValidate.ValidateCompanyFourWeek(vdrCompanyFourWeek, ref rlsBLLMessage) == true)
                {
                    blnOK = objclsDALCompanyFourWeek.UpdateRow(vdrCompanyFourWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            return blnOK;
        }
        #endregion
        #region Save
        /// <summary>
        /// This method Saves a row (either inserts it into, or updates the row in the database
        /// </summary>
        /// <param name="vdrCompanyFourWeek"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <returns>True/False</returns>
        public bool SaveRow(tblCompanyFourWeekRow vdrCompanyFourWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;

            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();

            try
            {
                // A key greater than zero means an existing row, which is updated. Zero or a
                // negative key means a new row, which is inserted and whose key comes back in
                // rintPKRowJustInserted. Unlike InsertRow and UpdateRow, this path does not call
                // clsCompanyFourWeekValidate.
                if (vdrCompanyFourWeek.lngPKCompanyFourWeek > 0)
                {
                    blnOK = objclsDALCompanyFourWeek.UpdateRow(vdrCompanyFourWeek);
                }
                else
                {
                    blnOK = objclsDALCompanyFourWeek.InsertRow(vdrCompanyFourWeek, ref rintPKRowJustInserted);
                }
            }

            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }

            return blnOK;
        }
        /// <summary>
        /// This method Saves a row (either inserts it into, or updates the row in the database
        /// </summary>
        /// <param name="vdrCompanyFourWeek"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <returns>True/False</returns>
        public bool SaveRow(tblCompanyFourWeekRow vdrCompanyFourWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;

            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();

            try
            {
                // Same insert-or-update rule as the other SaveRow, inside the caller's
                // transaction.
                if (vdrCompanyFourWeek.lngPKCompanyFourWeek > 0)
                {
                    blnOK = objclsDALCompanyFourWeek.UpdateRow(vdrCompanyFourWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = objclsDALCompanyFourWeek.InsertRow(vdrCompanyFourWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }

            return blnOK;
        }
        #endregion


        #region New Methods

        /// <summary>
        /// This method gets the rows from the database by passing in the FK for Company.
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <param name="rdtCompanyFourWeek">Datatable</param>
        /// <returns>True / False</returns>
        public bool GetRowsByFKCompany(int vintFK, ref tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            try
            {
                blnOK = objclsDALCompanyFourWeek.SelectByFKCompany(vintFK, ref rdtCompanyFourWeek);
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }

            return blnOK;
        }

        /// <summary>
        /// This method Deletes rows in the database using the FK for the Company passed in.
        /// </summary>
        /// <param name="vintFK">Row PK</param>
        /// <returns>True / False</returns>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            try
            {
                blnOK = objclsDALCompanyFourWeek.DeleteByFKCompany(vintFK);
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            return blnOK;
        }

        /// <summary>
        /// This method auto generates the 4 weeks for tax weeks
        /// </summary>
        /// <param name="vdtmPayslipDateForWeek4">Datetime: The date of the first tax week's payslip</param>
        /// <param name="vdtmPayPeriodEndDateForWeek4">Datetime: The end date of the pay period of the first tax week</param>
        /// <param name="rdtCompanyFourWeek">datatable: The datatable to return</param>
        /// <param name="vintFKCompany">int: The PK of the Company</param>
        /// <returns></returns>
        public bool GenerateTaxFourWeeks(DateTime vdtmPayslipDateForWeek4, DateTime vdtmPayPeriodEndDateForWeek4, ref tblCompanyFourWeekDataTable rdtCompanyFourWeek, int vintFKCompany)
        {
            // Builds the rows in memory only and saves nothing. Any rows already in
            // rdtCompanyFourWeek are cleared first. The result is one row for week 4 and thirteen
            // more for weeks 8 to 56, so fourteen rows with week numbers 4, 8, ..., 56.
            bool blnOK = true;
            try
            {
                rdtCompanyFourWeek.Clear();

                tblCompanyFourWeekRow newCompanyFourWeek = (tblCompanyFourWeekRow)rdtCompanyFourWeek.NewRow();
                newCompanyFourWeek.lngFKCompany = vintFKCompany;
                newCompanyFourWeek.lngWeekNumber = 4;
                newCompanyFourWeek.dtmPayDate = vdtmPayslipDateForWeek4;
                newCompanyFourWeek.dtmWeekEndDate = vdtmPayPeriodEndDateForWeek4;
                // The week 4 period spans 14 days, ending on the given end date. Every later
                // period spans 28 days (see -27 below).
                newCompanyFourWeek.dtmWeekStartDate = newCompanyFourWeek.dtmWeekEndDate.AddDays(-13);
                rdtCompanyFourWeek.Rows.Add(newCompanyFourWeek);

                // Each step moves both dates on by 28 days. For example, counter 3 gives week 12,
                // with pay date and end date each 56 days after the week 4 values.
                for (int intCounter = 2; intCounter <= 14; intCounter++)
                {
                    newCompanyFourWeek = (tblCompanyFourWeekRow)rdtCompanyFourWeek.NewRow();
                    newCompanyFourWeek.lngFKCompany = vintFKCompany;
                    newCompanyFourWeek.lngWeekNumber = intCounter * 4;
                    DateTime dtmTemp = vdtmPayslipDateForWeek4;
                    dtmTemp = dtmTemp.AddDays((intCounter - 1) * 7 * 4);
                    newCompanyFourWeek.dtmPayDate = dtmTemp;
                    dtmTemp = vdtmPayPeriodEndDateForWeek4;
                    dtmTemp = dtmTemp.AddDays((intCounter - 1) * 7 * 4);
                    newCompanyFourWeek.dtmWeekEndDate = dtmTemp;
                    dtmTemp = newCompanyFourWeek.dtmWeekEndDate;
                    // The start date is 27 days before the end date, so both ends count and the
                    // period covers 28 days.
                    dtmTemp = dtmTemp.AddDays(-27);
                    newCompanyFourWeek.dtmWeekStartDate = dtmTemp;

                    // The last row, week 56, has its pay date capped at 5 April of the year that
                    // pay date falls in.
                    if (intCounter == 14)
                    {
                        string strDate = newCompanyFourWeek.dtmPayDate.ToString("dd/MM/yyyy");
                        // The year is taken from the last four characters of the dd/MM/yyyy text.
                        strDate = strDate.Substring(strDate.Length - 4);

                        string strDateHolder = "05/04/" + strDate;
                        // Convert.ToDateTime parses this text with the current culture's date
                        // format.
                        DateTime dtmYear14TaxDate = Convert.ToDateTime(strDateHolder);
                        if (newCompanyFourWeek.dtmPayDate > dtmYear14TaxDate)
                        {
                            newCompanyFourWeek.dtmPayDate = dtmYear14TaxDate;
                        }
                    }

                    rdtCompanyFourWeek.Rows.Add(newCompanyFourWeek);
                }

            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            finally
            {

            }
            return blnOK;
        }

        /// <summary>
        /// This method returns the Pay Date for the period it is passed
        /// </summary>
        /// <param name="dtmDateInPeriod">The date the user wants information for</param>
        /// <param name="dtmPayslipDate">The Pay Date for that period</param>
        /// <returns></returns>
        public bool GetPayslipDateFromDateWithinPeriod(DateTime dtmDateInPeriod, ref DateTime dtmPayslipDate, int vintPKLUTaxYear, int vintPKCompany)
        {
            bool blnOK = true;
            // A fresh instance is used to load the rows. The result is kept in this instance's
            // dtCompanyFourWeek field.
            clsCompanyFourWeek objclsCompanyFourWeek = new clsCompanyFourWeek();
            clsDate objclsDate = new clsDate();
            int intTaxWeek = 0;
            try
            {
                if (dtCompanyFourWeek == null)
                {
                    dtCompanyFourWeek = new tblCompanyFourWeekDataTable();
                    // This loads rows for all companies. The company is filtered in the lookup
                    // below.
                    blnOK = objclsCompanyFourWeek.GetCompanyFourWeekRows(ref dtCompanyFourWeek);
                }

                // For dates from one year after clsConstTaxYear.dtmTaxYearStart onward, the table
                // is not used. The pay date is simply the given date plus 28 days.
                if (dtmDateInPeriod >= Convert.ToDateTime(clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1)))
                {
                    dtmPayslipDate = dtmDateInPeriod.AddDays(7 * 4);
                }
                else
                {
                    // If the load above returned false, dtmPayslipDate is left unchanged.
                    if (blnOK == true)
                    {
                        intTaxWeek = objclsDate.GetTaxWeekNumberFromDate(dtmDateInPeriod);
                        // Rounds a tax week up to the next multiple of 4, the week number that
                        // ends its four-week period. For example, week 9 gives (9 / 4) * 4 + 4 =
                        // 12, while week 8 stays 8.
                        if ((intTaxWeek % 4) > 0)
                        {
                            intTaxWeek = (((intTaxWeek / 4) * 4) + 4);
                        }

                        // If no row matches the company and week, FirstOrDefault returns null.
                        // Reading dtmPayDate then throws, and the catch below passes that
                        // exception on.
                        dtmPayslipDate = dtCompanyFourWeek.AsEnumerable().FirstOrDefault(d => d.lngWeekNumber == intTaxWeek && d.lngFKCompany == vintPKCompany).dtmPayDate;
                        // The stored pay date takes the hour and minute of the given date, so the
                        // time of day carries through.
                        dtmPayslipDate = dtmPayslipDate.AddHours(dtmDateInPeriod.Hour);
                        dtmPayslipDate = dtmPayslipDate.AddMinutes(dtmDateInPeriod.Minute);
                    }
                }
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            finally
            {
            }

            return blnOK;
        }

        /// <summary>
        /// This method gets the weeks tax/processing information based on the company and week number
        /// </summary>
        /// <param name="rdtCompanyFourWeek">ref datatable: The datatable to be returned</param>
        /// <param name="vlngFKCompany">long: The foreign key for the Company</param>
        /// <param name="vlngWeekNumber">decimal: The week number for the record required</param>
        /// <returns>True/False</returns>
        public bool GetCompanyFourWeekByCompanyWeekNumber(ref tblCompanyFourWeekDataTable rdtCompanyFourWeek, int vlngFKCompany, int vlngWeekNumber)
        {
            bool blnOK = true;

            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();

            try
            {
                blnOK = objclsDALCompanyFourWeek.SelectCompanyFourWeekByCompanyWeekNumber(vlngFKCompany, vlngWeekNumber, ref rdtCompanyFourWeek);
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            return blnOK;
        }

        /// <summary>
        /// This method looks up the date the payment occurred for the previous 4 weeks
        /// </summary>
        /// <param name="vlngPKCompany">The primary key of the Company</param>
        /// <param name="vintPayPeriod">The Pay Frequency Period</param>
        /// <param name="venmPayFrequency">The Pay Frequency (Week / Month)</param>
        /// <param name="rdtmPayslipDate">Return: The date for the payment of the 4 week period</param>
        /// <returns></returns>
        public bool GetPayslipDateForPreviousFourWeekFromPayPeriod(int vlngPKCompany, int vintPayPeriod, GalneRen.Payroll.Enums.PayFrequency venmPayFrequency, ref DateTime rdtmPayslipDate)
        {
            bool blnOK = true;
            try
            {
                int intTemp;
                clsCompanyFourWeek objclsCompanyFourWeek = new clsCompanyFourWeek();
                tblCompanyFourWeekDataTable rdtCompanyFourWeek = new tblCompanyFourWeekDataTable();
                tblCompanyFourWeekRow drCompanyFourWeek;
                clsEnumConversion objclsEnumConversion = new clsEnumConversion();
                int intIncrement = 0;
                intTemp = vintPayPeriod - 4;
                // Any frequency other than weekly makes the method return false. The date lookup
                // still runs and may still set rdtmPayslipDate.
                if (venmPayFrequency != GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly)
                {
                    blnOK = false;
                }

                // Periods 1 to 4 have no earlier row in the table. The pay date of the row for the
                // given period is stepped back instead.
                if (vintPayPeriod <= 4)
                {
                    if (objclsEnumConversion.GetIncrementFromPayFrequencyEnum(venmPayFrequency, ref intIncrement) == true)
                    {
                        if (objclsCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref rdtCompanyFourWeek, vlngPKCompany, vintPayPeriod) == true)
                        {
                            // This assumes the lookup returned at least one row whenever it
                            // reports true.
                            drCompanyFourWeek = (tblCompanyFourWeekRow)rdtCompanyFourWeek.Rows[0];
                            rdtmPayslipDate = drCompanyFourWeek.dtmPayDate;
                            intIncrement = intIncrement * -1;
                            // The increment from the pay frequency is counted in weeks. For
                            // example, an increment of 4 moves the pay date back 28 days.
                            rdtmPayslipDate = rdtmPayslipDate.AddDays(intIncrement * 7);
                        }
                        else
                        {
                            blnOK = false;
                        }
                    }
                    else
                    {
                        blnOK = false;
                    }
                }
                else
                {
                    // For later periods, the previous four-week row is the one four week numbers
                    // back. For example, period 12 reads week 8.
                    if (objclsCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref rdtCompanyFourWeek, vlngPKCompany, intTemp) == true)
                    {
                        drCompanyFourWeek = (tblCompanyFourWeekRow)rdtCompanyFourWeek.Rows[0];
                        rdtmPayslipDate = drCompanyFourWeek.dtmPayDate;
                    }
                    else
                    {
                        blnOK = false;
                    }
                }
            }
            catch (Exception err)
            {
                throw err;
            }

            return blnOK;
        }

        /// <summary>
        /// This method gets the first tblCompanyFourWeek row from the database on a specific date date
        /// </summary>
        /// <param name="vintFKCompany">(int) The Foreign Key of the Company</param>
        /// <param name="vdtmDate">(Datetime) The Pay Date of the Week/Month</param>
        /// <param name="rdtCompanyFourWeek">ref datatable: The datatable to be returned</param>
        /// <returns>True/False</returns>
        public bool GetNextCompanyFourWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            try
            {
                blnOK = objclsDALCompanyFourWeek.SelectNextByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyFourWeek);
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }

            return blnOK;
        }

        /// <summary>
        /// This method gets the last tblCompanyFourWeek row from the database on a specific date date
        /// </summary>
        /// <param name="vintFKCompany">(int) The Foreign Key of the Company</param>
        /// <param name="vdtmDate">(Datetime) The Pay Date of the Week/Month</param>
        /// <param name="rdtCompanyFourWeek">ref datatable: The datatable to be returned</param>
        /// <returns>True/False</returns>
        public bool GetLastCompanyFourWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnOK = true;
            clsDALCompanyFourWeek objclsDALCompanyFourWeek = new clsDALCompanyFourWeek();
            try
            {
                blnOK = objclsDALCompanyFourWeek.SelectLastByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyFourWeek);
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }

            return blnOK;
        }

        /// <summary>
        /// This method gets the PayPeriod number from the date passed in. The number will vary depending on
        /// the type of paye and paypay period - pay date / pay period / tax period
        /// </summary>
        /// <param name="vlngPKCompany">long: The primary key for the company the paye belongs to</param>
        /// <param name="vlngenmPayPeriodPRPType">Enums.PayPeriodDateType: The type of paye and the paypay period we are basing the period on</param>
        /// <param name="vdtmDate">datetime: The pay date</param>
        /// <param name="rintPeriod">ref int: The period for the pay date</param>
        /// <returns>true/false</returns>
        public bool GetPeriodFromDate(int vlngPKCompany, GalneRen.AutoEnrolment.Enums.PayPeriodPRPType vlngenmPayPeriodPRPType, DateTime vdtmDate, ref int rintPeriod)
        {
            // Starts as false, so it only becomes true when a row matches, or when
            // GetTaxWMFromPayslipDate reports success for other period types. If nothing matches,
            // rintPeriod is left unchanged.
            bool blnOK = false;
            try
            {
                clsPay objclsPay = new clsPay();
                clsCompanyFourWeek objclsCompanyFourWeek = new clsCompanyFourWeek();
                tblCompanyFourWeekDataTable rdtCompanyFourWeek = new tblCompanyFourWeekDataTable();
                clsEnumConversion objclsEnumConversion = new clsEnumConversion();

                if (objclsCompanyFourWeek.GetRowsByFKCompany(vlngPKCompany, ref rdtCompanyFourWeek))
                {
                    foreach (tblCompanyFourWeekRow row in rdtCompanyFourWeek.Rows)
                    {
                        if (vlngenmPayPeriodPRPType == GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.TaxPeriod)
                        {
                            // Tax periods match on the period's start and end dates, both
                            // inclusive.
                            if (vdtmDate >= row.dtmWeekStartDate && vdtmDate <= row.dtmWeekEndDate)
                            {
                                rintPeriod = row.lngWeekNumber;
                                blnOK = true;
                                break;
                            }
                        }
                        else if (vlngenmPayPeriodPRPType == GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod)
                        {
                            // Pay periods match the seven days ending on the pay date: after
                            // payDate - 7, up to and including payDate. For example, a pay date of
                            // the 28th covers the 22nd to the 28th.
                            if (vdtmDate > row.dtmPayDate.AddDays(-7) && vdtmDate <= row.dtmPayDate)
                            {
                                rintPeriod = row.lngWeekNumber;
                                blnOK = true;
                                break;
                            }
                        }
                        else
                        {
                            // For any other type, the period comes from the pay date alone. This
                            // branch runs on the first row and then leaves the loop, so it needs
                            // the company to have at least one row, or blnOK stays false.
                            blnOK = objclsPay.GetTaxWMFromPayslipDate(vdtmDate, GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly, ref rintPeriod);
                            break;
                        }
                    }
                }
            }
            catch (Exception err)
            {
                throw err;
            }

            return blnOK;
        }

        /// <summary>
        /// This method returns the Pay Period End Date for the period it is passed
        /// </summary>
        /// <param name="vintPKCompany">(long) The Primary Key of the Company</param>
        /// <param name="dtmDateInPeriod">The date the user wants information for</param>
        /// <param name="rdtmPayPeriodEndDate">The Pay Date for that period</param>
        public bool GetPayPeriodEndDateFromDateWithinPeriod(int vintPKCompany, DateTime dtmDateInPeriod, ref DateTime rdtmPayPeriodEndDate)
        {
            bool blnOK = true;
            clsCompanyFourWeek objclsCompanyFourWeek = new clsCompanyFourWeek();
            tblCompanyFourWeekDataTable dtCompanyFourWeek = new tblCompanyFourWeekDataTable();
            try
            {
                // The rows come back in the order the data layer returns them. The "last" row
                // below is whichever row comes last in that order.
                if (objclsCompanyFourWeek.GetRowsByFKCompany(vintPKCompany, ref dtCompanyFourWeek) == true)
                {
                    // For dates on or after clsConstTaxYear.dtmTaxYearEnd, the result is the last
                    // row's end date plus 7 days.
                    if (dtmDateInPeriod >= Convert.ToDateTime(clsConstTaxYear.clsDates.dtmTaxYearEnd))
                    {
                        rdtmPayPeriodEndDate = dtCompanyFourWeek.AsEnumerable().LastOrDefault().dtmWeekEndDate.AddDays(7);
                    }
                    else if (dtmDateInPeriod >= Convert.ToDateTime(dtCompanyFourWeek.AsEnumerable().LastOrDefault().dtmWeekEndDate))
                    {
                        rdtmPayPeriodEndDate = dtCompanyFourWeek.AsEnumerable().LastOrDefault().dtmWeekEndDate;
                    }
                    else
                    {
                        // IndexOf returns -1 when no row has this exact pay date, and 0 for the
                        // first row. Only the first case falls through to the else branch, so a
                        // match on any row, the first included, is taken here.
                        if (dtCompanyFourWeek.Rows.IndexOf(dtCompanyFourWeek.AsEnumerable().Where(d => d.dtmPayDate == dtmDateInPeriod).FirstOrDefault()) >= 0)
                        {
                            // The row was found by an equal pay date, so this test always holds
                            // and the date's own row end date is used.
                            if (dtmDateInPeriod >= Convert.ToDateTime(dtCompanyFourWeek.AsEnumerable().FirstOrDefault(d => d.dtmPayDate == dtmDateInPeriod).dtmPayDate))
                            {
                                rdtmPayPeriodEndDate = dtCompanyFourWeek.AsEnumerable().FirstOrDefault(d => d.dtmPayDate == dtmDateInPeriod).dtmWeekEndDate;
                            }
                            else
                            {
                                rdtmPayPeriodEndDate = dtCompanyFourWeek.AsEnumerable().FirstOrDefault(d => d.dtmWeekStartDate < dtmDateInPeriod && d.dtmWeekEndDate >= dtmDateInPeriod).dtmWeekEndDate;
                            }
                        }
                        else
                        {
                            // Looks for the first row whose pay date is after the given date. A
                            // match on the first row, or no match at all, leaves
                            // rdtmPayPeriodEndDate unchanged while the method still returns true.
                            if (dtCompanyFourWeek.Rows.IndexOf(dtCompanyFourWeek.AsEnumerable().Where(d => d.dtmPayDate > dtmDateInPeriod).FirstOrDefault()) > 0)
                            {
                                // The first row picked has a pay date after the given date, so
                                // this test never holds, and the end date comes from the row whose
                                // start and end dates include the given date.
                                if (dtmDateInPeriod >= Convert.ToDateTime(dtCompanyFourWeek.AsEnumerable().FirstOrDefault(d => d.dtmPayDate > dtmDateInPeriod).dtmPayDate))
                                {
                                    rdtmPayPeriodEndDate = dtCompanyFourWeek.AsEnumerable().FirstOrDefault(d => d.dtmPayDate > dtmDateInPeriod).dtmWeekEndDate;
                                }
                                else
                                {
                                    // Start and end are both inclusive here. In the exact-pay-date
                                    // branch above, the start date is exclusive.
                                    rdtmPayPeriodEndDate = dtCompanyFourWeek.AsEnumerable().FirstOrDefault(d => d.dtmWeekStartDate <= dtmDateInPeriod && d.dtmWeekEndDate >= dtmDateInPeriod).dtmWeekEndDate;
                                }
                            }
                        }
                    }
                }
            }
            catch (SqlException oErr)
            {
                blnOK = false;
                throw oErr;
            }
            catch (Exception err)
            {
                blnOK = false;
                throw err;
            }
            finally
            {
            }

            return blnOK;
        }
        #endregion
        #endregion
    }
}
