/*
 * Provides the business-layer operations for a company's two-weekly pay calendar, whose rows each
 * hold a company key, a week number, a pay date, and a period start and end date. Plain reads,
 * writes and deletes go straight to a new clsDALCompanyTwoWeek on each call. Inserts and updates
 * are first checked by clsCompanyTwoWeekValidate, and the overloads that take a SqlConnection and
 * SqlTransaction pass them on so the write joins the caller's transaction. GenerateTaxTwoWeeks
 * builds a year of rows in memory from week 2's dates, and the lookup methods read stored rows
 * back per company to turn a date into a pay date, period number or period end date. Each method
 * returns a success flag and rethrows whatever it catches, so a database failure reaches the
 * caller as an exception rather than as false.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using System.Data.SqlClient;

using DORVAVO;
using Datasets = DORVAVO.Datasets;

using GalneRen.Generic;
using GalneRen.Payroll;
using GalneRen.AutoEnrolment;

namespace BRASAVEL
{
    /// <summary>
    /// An instance carries only the cached table in dtCompanyTwoWeek; every method builds its own
    /// data-layer and helper objects per call, which is why several methods here can simply create
    /// a fresh clsCompanyTwoWeek for themselves.
    /// </summary>
    public class clsCompanyTwoWeek
    {

		/// <summary>
		/// Cache for GetPayslipDateFromDateWithinPeriod: it is filled with every stored row, for
		/// all companies, on that method's first call on this instance and is never refreshed, so
		/// rows saved afterwards are not seen by the same instance.
		/// </summary>
		private Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek;

		#region "Select queries"
		/// <summary>
		/// Fills rdtCompanyTwoWeek with the row whose key is vintPK; the flag returned is the data
		/// layer's own result.
		/// </summary>
		public bool GetCompanyTwoWeekRow(int vintPK, ref Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {
                flgSuccessfullyProcessed = objDALCompanyTwoWeek.SelectRow(vintPK, ref rdtCompanyTwoWeek);
            }
            catch (SqlException sqlexError)
            {
                // Setting the flag here cannot change the result, because the exception is
                // rethrown before the return is reached; the same holds for every catch block in
                // this class.
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }
        /// <summary>
        /// Loads every stored row, with no company filter, into rdtCompanyTwoWeek;
        /// GetPayslipDateFromDateWithinPeriod uses this to fill its cache and then filters by
        /// company itself.
        /// </summary>
        public bool GetCompanyTwoWeekRows(ref Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {
                flgSuccessfullyProcessed = objDALCompanyTwoWeek.SelectRows(ref rdtCompanyTwoWeek);
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }
        #endregion

        #region "Delete queries"
        /// <summary>
        /// Deletes the single row with key vintPK, reporting whatever the data layer returns.
        /// </summary>
        public bool DeleteCompanyTwoWeekRow(int vintPK)
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {
                flgSuccessfullyProcessed = objDALCompanyTwoWeek.DeleteRow(vintPK);
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }
        /// <summary>
        /// Removes rows through the data layer with no company argument, unlike
        /// DeleteRowsByFKCompany, which limits the delete to one company.
        /// </summary>
        public bool DeleteCompanyTwoWeekRows()
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {
                flgSuccessfullyProcessed = objDALCompanyTwoWeek.DeleteRows();
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }
        #endregion

        #region "Insert queries"
        /// <summary>
        /// The row is validated first and inserted only if validation passes; on failure the
        /// validator's messages are left in rlsBLLMessage and false is returned without touching
        /// the database. On success the data layer sets rintPKRowJustInserted to the new key.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();
            clsCompanyTwoWeekValidate objClsCompanyTwoWeekValidate = new clsCompanyTwoWeekValidate();

            try
            {
                if (objClsCompanyTwoWeekValidate.ValidateCompanyTwoWeek(vdrCompanyTwoWeek, ref rlsBLLMessage))
                {
                    flgSuccessfullyProcessed = objDALCompanyTwoWeek.InsertRow(vdrCompanyTwoWeek, ref rintPKRowJustInserted);
                }
                else
                {
                    flgSuccessfullyProcessed = false;
                }
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }

        /// <summary>
        /// Same check-then-insert as the overload above, but the insert runs on the caller's
        /// connection and transaction, so it stands or falls with the caller's other work; this
        /// method neither commits nor closes them.
        /// </summary>
        public bool InsertRow(
            Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, 
            ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn
            )
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();
            clsCompanyTwoWeekValidate objClsCompanyTwoWeekValidate = new clsCompanyTwoWeekValidate();

            try
            {
                if (objClsCompanyTwoWeekValidate.ValidateCompanyTwoWeek(vdrCompanyTwoWeek, ref rlsBLLMessage))
                {
                    flgSuccessfullyProcessed = objDALCompanyTwoWeek.InsertRow(
                        vdrCompanyTwoWeek, 
                        ref rintPKRowJustInserted, 
                        ref rcnn,
                        ref rtrn
                        );
                }
                else
                {
                    flgSuccessfullyProcessed = false;
                }
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }
        #endregion

        #region "Update queries"
        /// <summary>
        /// Validates, then updates the stored row matching the row's key; when validation fails,
        /// false is returned with the messages in rlsBLLMessage and no update is made.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();
            clsCompanyTwoWeekValidate objClsCompanyTwoWeekValidate = new clsCompanyTwoWeekValidate();

            try
            {
                if (objClsCompanyTwoWeekValidate.ValidateCompanyTwoWeek(vdrCompanyTwoWeek, ref rlsBLLMessage))
                {
                    flgSuccessfullyProcessed = objDALCompanyTwoWeek.UpdateRow(vdrCompanyTwoWeek);
                }
                else
                {
                    flgSuccessfullyProcessed = false;
                }
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }

        /// <summary>
        /// Transactional form of UpdateRow: after the same validation, the caller's connection and
        /// transaction are handed to the data layer, and committing stays with the caller.
        /// </summary>
        public bool UpdateRow(
            Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, 
            ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn
            )
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();
            clsCompanyTwoWeekValidate objClsCompanyTwoWeekValidate = new clsCompanyTwoWeekValidate();

            try
            {
                if (objClsCompanyTwoWeekValidate.ValidateCompanyTwoWeek(vdrCompanyTwoWeek, ref rlsBLLMessage))
                {
                    flgSuccessfullyProcessed = objDALCompanyTwoWeek.UpdateRow(vdrCompanyTwoWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    flgSuccessfullyProcessed = false;
                }
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }
        #endregion

        #region "Save Function"
        /// <summary>
        /// Chooses update or insert from the row's key: a key above zero, such as 12, updates that
        /// row, while 0 or a negative key inserts and reports the new key in rintPKRowJustInserted.
        /// No validation runs here, so rlsBLLMessage is not filled, unlike in InsertRow and
        /// UpdateRow.
        /// </summary>
        public bool SaveRow(Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();
            try
            {
                if (vdrCompanyTwoWeek.lngPKCompanyTwoWeek > 0)
                {
                    flgSuccessfullyProcessed = objDALCompanyTwoWeek.UpdateRow(vdrCompanyTwoWeek);
                }
                else
                {
                    flgSuccessfullyProcessed = objDALCompanyTwoWeek.InsertRow(vdrCompanyTwoWeek, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }

        /// <summary>
        /// Same key test as the overload above, carried out on the caller's connection and
        /// transaction; an update leaves rintPKRowJustInserted as it was passed in.
        /// </summary>
        public bool SaveRow(
            Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, 
            ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn
            )
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();
            try
            {
                if (vdrCompanyTwoWeek.lngPKCompanyTwoWeek > 0)
                {
                    flgSuccessfullyProcessed = objDALCompanyTwoWeek.UpdateRow(vdrCompanyTwoWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    flgSuccessfullyProcessed = objDALCompanyTwoWeek.InsertRow(vdrCompanyTwoWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }
        #endregion

        #region "Select by foreign keys"
        /// <summary>
        /// Loads one company's rows in the order the data layer returns them; GetPeriodFromDate
        /// scans that order and GetPayPeriodEndDateFromDateWithinPeriod takes its last row from it.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {
                flgSuccessfullyProcessed = objDALCompanyTwoWeek.SelectByFKCompany(vintFK, ref rdtCompanyTwoWeek);
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }
        #endregion

        #region "Delete by foreign keys"
        /// <summary>
        /// Removes every row belonging to one company through the data layer and reports its
        /// result.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {
                flgSuccessfullyProcessed = objDALCompanyTwoWeek.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }
        #endregion

        #region "Generate Tax Weeks"
        /// <summary>
        /// Generates the two-weekly pay period dataset to be stored on each company.
        /// </summary>
        public bool GenerateTaxTwoWeeks(
            DateTime vdtmPayslipDateForWeek2,
            DateTime vdtmPayPeriodEndDateForWeek2,
            ref Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek, 
            int vintFKCompany
            )
        {
            bool flgSuccessfullyProcessed = true;
            string strDateToYearFrom10;
            string strLastday;
            DateTime dtmLastday;

            try 
            {
                // Clearing first leaves the table with 27 rows for this company once the method
                // finishes: week 2 here, plus weeks 4 to 54 from the loop. Nothing is written to
                // the database, so the caller has to save the rows.
                rdtCompanyTwoWeek.Clear();

                //create the first two-week period (week 2).
                Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow drWeek = (Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow)rdtCompanyTwoWeek.NewRow();
                drWeek.lngFKCompany = vintFKCompany;
                drWeek.lngWeekNumber = 2;
                drWeek.dtmPayDate = vdtmPayslipDateForWeek2;
                drWeek.dtmWeekEndDate = vdtmPayPeriodEndDateForWeek2;
                // Each period spans 14 days inclusive, so the start is 13 days before the end; an
                // end on day E gives a start on day E-13.
                drWeek.dtmWeekStartDate = drWeek.dtmWeekEndDate.AddDays(-13);
                rdtCompanyTwoWeek.Rows.Add(drWeek);

                //now start main week generation
                for (int i = 2; i <= 27; i++)
                {
                    // Pass i gives week number 2i and moves both of week 2's dates forward by i-1
                    // fortnights: i = 3 gives week 6, 28 days after week 2, and i = 27 gives week
                    // 54, 364 days after week 2.
                    drWeek = (Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow)rdtCompanyTwoWeek.NewRow();
                    drWeek.lngFKCompany = vintFKCompany;
                    drWeek.lngWeekNumber = i * 2;
                    drWeek.dtmPayDate = vdtmPayslipDateForWeek2;
                    drWeek.dtmPayDate = drWeek.dtmPayDate.AddDays((i - 1) * 14);
                    drWeek.dtmWeekEndDate = vdtmPayPeriodEndDateForWeek2;
                    drWeek.dtmWeekEndDate = drWeek.dtmWeekEndDate.AddDays((i - 1) * 14);
                    drWeek.dtmWeekStartDate = drWeek.dtmWeekEndDate;
                    drWeek.dtmWeekStartDate = drWeek.dtmWeekStartDate.AddDays(-13);

                    //ensure that the final pay date never falls into the next tax year.
                    if (i == 27)
                    {
                        // For the last row, the year is taken as the last four characters of the
                        // pay date written as dd/MM/yyyy, and the cut-off is the date parsed from
                        // "05/04/" followed by that year. A pay date later than the cut-off is
                        // pulled back to it, and an earlier one is kept; the start and end dates
                        // are never moved.
                        strDateToYearFrom10 = drWeek.dtmPayDate.ToString("dd/MM/yyyy");
                        strDateToYearFrom10 = strDateToYearFrom10.Substring(strDateToYearFrom10.Length - 4);
                        strLastday = "05/04/" + strDateToYearFrom10;
                        dtmLastday = Convert.ToDateTime(strLastday);
                        if (drWeek.dtmPayDate > dtmLastday)
                        {
                            drWeek.dtmPayDate = dtmLastday;
                        }
                    }

                    rdtCompanyTwoWeek.Rows.Add(drWeek);
                }

            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }
            finally
            { }

            return flgSuccessfullyProcessed;
        }
        #endregion
        
        #region "Date within period functions"

        /// <summary>
        /// Maps a date to the pay date of the two-week period containing it, for one company. Dates
        /// on or after one year past the tax year start constant get the date plus 14 days, with no
        /// table lookup. Other dates have their tax week from clsDate rounded up to even, because
        /// the rows carry only even week numbers, and that row's pay date is returned with the
        /// input's hour and minute added.
        /// </summary>
        public bool GetPayslipDateFromDateWithinPeriod(DateTime dtmDateInPeriod, ref DateTime dtmPayslipDate, int vintPKLUTaxYear, int vintPKCompany)
        {
            bool flgSuccessfullyProcessed = true;
            clsCompanyTwoWeek objClsCompanyTwoWeek = new clsCompanyTwoWeek();
            clsDate objClsDate = new clsDate();
            int intTaxWeek = 0;

            try
            {

                // The table is loaded once per instance through a fresh clsCompanyTwoWeek; later
                // calls skip the load and leave the flag true, so a failed first load is reported
                // only on that first call.
                if (dtCompanyTwoWeek == null)
                {
                    dtCompanyTwoWeek = new Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
                    flgSuccessfullyProcessed = objClsCompanyTwoWeek.GetCompanyTwoWeekRows(ref dtCompanyTwoWeek);
                }

                // A date D on or after that point gives D+14 with D's full time of day kept, and
                // the flag then reflects only the load.
                if (dtmDateInPeriod >= Convert.ToDateTime(clsConstTaxYear.clsDates.dtmTaxYearStart.AddYears(1)))
                {
                    //If tax year has just ended
                    dtmPayslipDate = dtmDateInPeriod.AddDays(14);
                }
                else
                {
                    // If the load reported false, the lookup is skipped and dtmPayslipDate keeps
                    // the value passed in.
                    if (flgSuccessfullyProcessed)
                    {
                        //Only updates if this return results

                        intTaxWeek = objClsDate.GetTaxWeekNumberFromDate(dtmDateInPeriod);

                        // An odd week such as 5 becomes 6 and week 6 stays 6, so weeks 5 and 6
                        // both map to the week 6 row.
                        if ((intTaxWeek % 2) > 0)
                        {
                            //if odd number, increment by 1
                            intTaxWeek++;
                        }

                        // The cached table holds every company, so the company filter is needed.
                        // If no row has that week for that company, FirstOrDefault yields null and
                        // reading dtmPayDate throws, which the catch rethrows.
                        dtmPayslipDate = (
                                from d in dtCompanyTwoWeek.AsEnumerable()
                                    where d.lngWeekNumber == intTaxWeek
                                        && d.lngFKCompany == vintPKCompany
                                    select d
                        ).FirstOrDefault().dtmPayDate;

                        // Only hours and minutes are carried over, added on top of whatever time
                        // the stored pay date already has; the input's seconds are dropped.
                        dtmPayslipDate = dtmPayslipDate.AddHours(dtmDateInPeriod.Hour);
                        dtmPayslipDate = dtmPayslipDate.AddMinutes(dtmDateInPeriod.Minute);
                    }
                }


            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }
            finally
            { }

            return flgSuccessfullyProcessed;
        }
        #endregion

        #region "Get single week by week number"
        /// <summary>
        /// Get Company Two week records by week number.
        /// </summary>
        public bool GetCompanyTwoWeekByCompanyWeekNumber(ref Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek, int vlngFKCompany, int vlngWeekNumber)
        {

            // The data layer fills rdtCompanyTwoWeek with the matching rows; callers in this class
            // read Rows[0] whenever this returns true.
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {

                flgSuccessfullyProcessed = objDALCompanyTwoWeek.SelectCompanyTwoWeekByCompanyWeekNumber(vlngFKCompany, vlngWeekNumber, ref rdtCompanyTwoWeek);

            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;

        }
        #endregion


        /// <summary>
        /// Returns the pay date of the period before vintPayPeriod by reading the stored row two
        /// week numbers earlier, so period 8 reads week 6. Period 2 has no earlier row, so week 2's
        /// own pay date is stepped back by the increment clsEnumConversion gives for the frequency.
        /// </summary>
        public bool GetPayslipDateForPreviousTwoWeekFromPayPeriod(
            int vlngPKCompany, 
            int vintPayPeriod, 
            GalneRen.Payroll.Enums.PayFrequency venmPayFrequency, 
            ref DateTime rdtmPayslipDate
            )
        {

            bool flgSuccessfullyProcessed = true;

            try 
            { 
                int intPayPeriod;
                clsCompanyTwoWeek objClsCompanyTwoWeek = new clsCompanyTwoWeek();
                Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
                Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow drCompanyTwoWeek;
                GalneRen.Payroll.EnumConversion.clsEnumConversion objClsEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
                int intPayFrequencyIncrement = 0;

                intPayPeriod = vintPayPeriod - 2;

                // For any frequency other than two-weekly the flag becomes false, yet the lookups
                // below still run and may set rdtmPayslipDate; their success never sets the flag
                // back to true.
                if (venmPayFrequency != GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly)
                {
                    flgSuccessfullyProcessed = false;
                }


                // Generated calendars start at week 2, so the general rule would look for week 0;
                // period 2 is handled instead by stepping back from week 2's own pay date.
                if (vintPayPeriod == 2)
                {
                    //No previous period exists, therefore step back from this period's pay date by the pay frequency increment
                    if (objClsEnumConversion.GetIncrementFromPayFrequencyEnum(venmPayFrequency, ref intPayFrequencyIncrement))
                    {
                        if (objClsCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vlngPKCompany, vintPayPeriod))
                        {
                            // The first returned row is read directly, relying on the lookup
                            // returning at least one row whenever it reports success.
                            drCompanyTwoWeek = (Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow)dtCompanyTwoWeek.Rows[0];
                            rdtmPayslipDate = drCompanyTwoWeek.dtmPayDate;
                            // Negating the increment makes the addition below move the date
                            // backwards rather than forwards.
                            intPayFrequencyIncrement *= -1;
                            rdtmPayslipDate = rdtmPayslipDate.AddMonths(intPayFrequencyIncrement);
                        }
                        else
                        {
                            flgSuccessfullyProcessed = false;
                        }
                    }
                    else
                    {
                        flgSuccessfullyProcessed = false;
                    }
                }
                else
                {
                    // Any other period looks up week vintPayPeriod-2 exactly. For an odd period
                    // such as 7 that is week 5, which generated calendars do not contain, so the
                    // outcome depends on what the data layer finds.
                    if (objClsCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek, vlngPKCompany, intPayPeriod))
                    {
                        drCompanyTwoWeek = (Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow)dtCompanyTwoWeek.Rows[0];
                        rdtmPayslipDate = drCompanyTwoWeek.dtmPayDate;

                    }
                    else
                    {
                        flgSuccessfullyProcessed = false;
                    }
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return flgSuccessfullyProcessed;

        }

        /// <summary>
        /// Fills rdtCompanyTwoWeek with the company's row that the data layer picks as the next one
        /// relative to vdtmDate; the choice of row is made entirely in
        /// SelectNextByFKCompanyAndDate.
        /// </summary>
        public bool GetNextCompanyTwoWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {
                flgSuccessfullyProcessed = objDALCompanyTwoWeek.SelectNextByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyTwoWeek);
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }

        /// <summary>
        /// Counterpart of GetNextCompanyTwoWeekRowByDate, with the choice of row made by
        /// SelectLastByFKCompanyAndDate.
        /// </summary>
        public bool GetLastCompanyTwoWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool flgSuccessfullyProcessed = true;
            clsDALCompanyTwoWeek objDALCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {
                flgSuccessfullyProcessed = objDALCompanyTwoWeek.SelectLastByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyTwoWeek);
            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }

        /// <summary>
        /// Finds the period number a date belongs to, for one company, by scanning its rows in load
        /// order and stopping at the first match. The flag starts false and becomes true only on a
        /// match, so a date outside every row, or a company with no rows, returns false and leaves
        /// rintPeriod unchanged.
        /// </summary>
        public bool GetPeriodFromDate(
            int vlngPKCompany,
            GalneRen.AutoEnrolment.Enums.PayPeriodPRPType vlngenmPayPeriodPRPType,
            DateTime vdtmDate,
            ref int rintPeriod)
        {
            bool flgSuccessfullyProcessed = false;

            try
            {
                clsPay objClsPay = new clsPay();
                clsCompanyTwoWeek objClsCompanyTwoWeek = new clsCompanyTwoWeek();
                Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
                GalneRen.Payroll.EnumConversion.clsEnumConversion objClsEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();

                if (objClsCompanyTwoWeek.GetRowsByFKCompany(vlngPKCompany, ref dtCompanyTwoWeek))
                {
                    foreach (Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow drCompanyTwoWeek in dtCompanyTwoWeek.Rows)
                    {
                        if (vlngenmPayPeriodPRPType == GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.TaxPeriod)
                        {
                            // Tax periods match on the inclusive start-to-end range: with a row
                            // running from day S to day S+13, both S and S+13 give that row's week
                            // number.
                            if (vdtmDate >= drCompanyTwoWeek.dtmWeekStartDate && vdtmDate <= drCompanyTwoWeek.dtmWeekEndDate)
                            {
                                rintPeriod = drCompanyTwoWeek.lngWeekNumber;
                                flgSuccessfullyProcessed = true;
                                break;
                            }
                        }
                        else if (vlngenmPayPeriodPRPType == GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod)
                        {
                            // Pay periods match only the seven days ending on the pay date: with
                            // pay date P, dates after P-7 up to and including P match. With rows
                            // 14 days apart, a date from P-13 to P-7 matches no row through this
                            // test.
                            if (vdtmDate > drCompanyTwoWeek.dtmPayDate.AddDays(-7)
                                && vdtmDate <= drCompanyTwoWeek.dtmPayDate)
                            {
                                rintPeriod = drCompanyTwoWeek.lngWeekNumber;
                                flgSuccessfullyProcessed = true;
                                break;
                            }
                        }
                        else
                        {
                            //In the future other period types may be supported

                            flgSuccessfullyProcessed = objClsPay.GetTaxWMFromPayslipDate(vdtmDate, GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly, ref rintPeriod);
                            // Other period types ignore the rows and take the period from clsPay's
                            // two-weekly conversion. Because the loop stops after the first row,
                            // that call runs once, and only when the company has at least one row.
                            break;
                        }
                    }
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return flgSuccessfullyProcessed;
        }

        /// <summary>
        /// This returns the pay period end date from a company two week table for a date which falls inside the pay period
        /// </summary>
        public bool GetPayPeriodEndDateFromDateWithinPeriod(int vintPKCompany, DateTime dtmDateInPeriod, ref DateTime rdtmPayPeriodEndDate)
        {
            // The flag is set false only in the catch blocks, so the method returns true even when
            // the company has no rows or no branch below assigns a value; in those cases
            // rdtmPayPeriodEndDate keeps the value passed in.
            bool flgSuccessfullyProcessed = true;
            clsCompanyTwoWeek objClsCompanyTwoWeek = new clsCompanyTwoWeek();
            Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek = new Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            try
            {
                if (objClsCompanyTwoWeek.GetRowsByFKCompany(vintPKCompany, ref dtCompanyTwoWeek))
                {
                    // The last row in the data layer's order anchors both end cases: a date on or
                    // after the tax year end constant gets that row's end date plus 7 days, and a
                    // date on or after that row's own end date gets the end date itself.
                    if(dtmDateInPeriod>=Convert.ToDateTime(clsConstTaxYear.clsDates.dtmTaxYearEnd))
                    {
                        rdtmPayPeriodEndDate = dtCompanyTwoWeek.AsEnumerable().LastOrDefault().dtmWeekEndDate.AddDays(7);
                    } else if (dtmDateInPeriod>=Convert.ToDateTime(dtCompanyTwoWeek.AsEnumerable().LastOrDefault().dtmWeekEndDate))
                    {
                        rdtmPayPeriodEndDate = dtCompanyTwoWeek.AsEnumerable().LastOrDefault().dtmWeekEndDate;
                    }
                    else
                    {
                        // IndexOf gives -1 when there is no match and 0 for the first row, so this
                        // branch runs when any row, the first included, has a pay date equal to the
                        // date.
                        if (dtCompanyTwoWeek.Rows.IndexOf(dtCompanyTwoWeek.AsEnumerable().Where(d => d.dtmPayDate == dtmDateInPeriod).FirstOrDefault()) >= 0)
                        {
                            // The matched pay date equals the date, so this test holds and the end
                            // date comes from that same row.
                            if (dtmDateInPeriod >= Convert.ToDateTime(dtCompanyTwoWeek.AsEnumerable().Where(d => d.dtmPayDate == dtmDateInPeriod).FirstOrDefault().dtmPayDate))
                            {
                                rdtmPayPeriodEndDate = dtCompanyTwoWeek.AsEnumerable().Where(d => d.dtmPayDate == dtmDateInPeriod).FirstOrDefault().dtmWeekEndDate;
                            }
                            else
                            {
                                rdtmPayPeriodEndDate = dtCompanyTwoWeek.AsEnumerable().Where(d => d.dtmWeekStartDate < dtmDateInPeriod && d.dtmWeekEndDate >= dtmDateInPeriod).FirstOrDefault().dtmWeekEndDate;
                            }
                        }
                        else
                        {
                            // Otherwise the first row whose pay date is after the date is found.
                            // Its index must be above 0, so nothing is assigned when that row is
                            // the table's first row or no later pay date exists.
                            if (dtCompanyTwoWeek.Rows.IndexOf(dtCompanyTwoWeek.AsEnumerable().Where(d => d.dtmPayDate > dtmDateInPeriod).FirstOrDefault()) > 0)
                            {
                                // That row's pay date is later than the date, so this test fails
                                // and the end date comes from the row whose start-to-end range
                                // contains the date. For example, with a row spanning S to S+13
                                // and paid on S+18, a date of S+15 takes the end date S+27 of the
                                // next row, which spans S+14 to S+27.
                                if (dtmDateInPeriod >= Convert.ToDateTime(dtCompanyTwoWeek.AsEnumerable().Where(d => d.dtmPayDate > dtmDateInPeriod).FirstOrDefault().dtmPayDate))
                                {
                                    rdtmPayPeriodEndDate = dtCompanyTwoWeek.AsEnumerable().Where(d => d.dtmPayDate > dtmDateInPeriod).FirstOrDefault().dtmWeekEndDate;
                                }
                                else
                                {
                                    rdtmPayPeriodEndDate = dtCompanyTwoWeek.AsEnumerable().Where(d => d.dtmWeekStartDate <= dtmDateInPeriod && d.dtmWeekEndDate >= dtmDateInPeriod).FirstOrDefault().dtmWeekEndDate;
                                }
                            }
                        }
                    }
                }

            }
            catch (SqlException sqlexError)
            {
                flgSuccessfullyProcessed = false;
                throw sqlexError;
            }
            catch (Exception ex)
            {
                flgSuccessfullyProcessed = false;
                throw ex;
            }
            finally
            { }

            return flgSuccessfullyProcessed;
        }



    }
}
