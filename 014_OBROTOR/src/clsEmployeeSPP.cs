using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using QUAVOLIX;
using QUAVOLIX.Datasets;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Standard.dstEmployeeSPPTableAdapters;
using QPAYE1617; // PAYEX
using DraleRix.Payroll;


namespace OBROTOR
{
    /// <summary>
    /// Business-layer wrapper over clsDALEmployeeSPP. Each method builds its own DAL object, so
    /// calls share no state unless a connection and transaction are passed in.
    /// </summary>
    public class clsEmployeeSPP
    {
        /// <summary>
        /// Codes read from and written to PAYEX.PAYErr. Initialised is stored before the NIC call
        /// so a leftover Okay cannot pass for success.
        /// </summary>
        private enum EnumPayErr : short
        {
            Okay = 0,
            Initialised = 32767
        }

        /// <summary>
        /// Index into PAYEX.mintNICBandW. LNE at index 0 is the band read as the lower earnings
        /// limit.
        /// </summary>
        private enum EnumNATCODEBands : short
        {
            LNE = 0
        }

        #region SPP Related Methods
        /// <summary>
        /// Takes a row (null will pass back a dataset populated with default values) and sets the 
        /// attributes of the row depending upon whether the table has constraints or not.
        /// </summary>
        /// <param name="rdrEmployeeSPP">Datarow required.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool SetRowDefaults(ref dstEmployeeSPP.tblEmployeeSPPRow rdrEmployeeSPP)
        {
            // Starts true, so the method returns true whenever no exception is thrown.
            bool blnRecordpresent = true;

            try
            {
                
                // Every column is set explicitly, so the row has no DBNull values left and the
                // typed property getters will not throw on it afterwards.
                rdrEmployeeSPP.lngFKEmployee = 0;
                rdrEmployeeSPP.blnAdoption = false;
                // Dates use the shared default value rather than null. ReturnQualifyingWeek treats
                // any date not later than this default as "not entered".
                rdrEmployeeSPP.dtmMatchNotified = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeeSPP.dtmExpectedDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeeSPP.dtmActualDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeeSPP.blnStillBirth = false;
                rdrEmployeeSPP.dtmNotifiedLeaveStart = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeeSPP.dtmSPPStop = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeeSPP.lngBasicAdjustment = 0;
                rdrEmployeeSPP.dblAverageWeeklyEarnings = 0d;
                rdrEmployeeSPP.blnSC3Provided = false;
                rdrEmployeeSPP.dblLEL = 0d;
            }
            catch (SqlException e)
            {
                // The flag is reset but never returned, because the exception is rethrown straight
                // away. The same pattern repeats in every catch block in these files.
                blnRecordpresent = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRecordpresent = false;
                throw e;
            } 
             
            return blnRecordpresent;
        }
            
        /// <summary>
        /// Select a row.
        /// </summary>
        /// <param name="vintPK">The Integer Primary key.</param>
        /// <param name="rdtEmployeeSPP">A datatable of the data selected. Datatable is always returned (sometimes
        /// of 0 rows).</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool GetEmployeeSPPRow(int vintPK, ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
        {
            bool blnRecordpresent = true;
            clsDALEmployeeSPP dalEmployeeSPP = new clsDALEmployeeSPP();

            try
            {
                // The DAL fills the caller's table through the ref parameter, and its return value
                // becomes this method's result.
                blnRecordpresent = dalEmployeeSPP.SelectRow(vintPK, ref rdtEmployeeSPP);
            }
            catch (SqlException e)
            {
                blnRecordpresent = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRecordpresent = false;
                throw e;
            } 
             
            return blnRecordpresent;
        }
        
        /// <summary>
        /// Select rows.
        /// </summary>
        /// <param name="rdtEmployeeSPP">A datatable of the data selected. Datatable is always returned (sometimes
        /// of 0 rows).</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool GetEmployeeSPPRows(ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
        {
            bool blnRecordpresent = true;
            clsDALEmployeeSPP dalEmployeeSPP = new clsDALEmployeeSPP();
            try
            {
                blnRecordpresent = dalEmployeeSPP.SelectRows(ref rdtEmployeeSPP);
            }
            catch (SqlException e)
            {
                blnRecordpresent = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRecordpresent = false;
                throw e;
            } 
             
            return blnRecordpresent;
        }
        
        /// <summary>
        /// Remove a data row by passing the Primary Key.
        /// </summary>
        /// <param name="vintPK">The Integer Primary Key.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool DeleteEmployeeSPPRow(int vintPK)
        {
            bool blnRecordpresent = true;
            clsDALEmployeeSPP dalEmployeeSPP = new clsDALEmployeeSPP();

            try
            {
                // The result comes straight from the DAL. This layer adds no existence check.
                blnRecordpresent = dalEmployeeSPP.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                blnRecordpresent = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRecordpresent = false;
                throw e;
            } 
             
            return blnRecordpresent;
        }

		/// <summary>
        /// Removes all rows from a table.
		/// </summary>
		/// <returns>True/False depending upon success or failure.</returns>
		public bool DeleteEmployeeSPPRows()
		{
			bool blnRecordpresent = true;
            clsDALEmployeeSPP dalEmployeeSPP = new clsDALEmployeeSPP();

			try
			{
				// Removes every row in the table, not only one employee's rows.
				blnRecordpresent = dalEmployeeSPP.DeleteRows();
			}
			catch (SqlException e)
			{
				blnRecordpresent = false;
                throw e;
			}
			catch (Exception e)
			{
				blnRecordpresent = false;
                throw e;
			} 

			return blnRecordpresent;
		}

        /// <summary>
        /// Validate a record set depending upon whether the table has constraints or not, then insert the record.
        /// </summary>
        /// <param name="vdrEmployeeSPP">A datarow containing the data to be validated and inserted.</param>
        /// <param name="rintPKRowJustInserted">The Integer Primary Key of the record just inserted.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool InsertRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted, 
			                  ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRecordInserted = true;
            clsDALEmployeeSPP dalEmployeeSPP = new clsDALEmployeeSPP();
            // The validator adds every problem it finds to rlsBLLMessage, so the caller gets all
            // errors in a single pass instead of only the first.
            clsEmployeeSPPValidate valEmployeeSPP = new clsEmployeeSPPValidate();

            // We do not want to issue an exception for each error here. The client needs a list<T> 
            // of all errors.
            
            try
            {
                // Validate first
                if (valEmployeeSPP.ValidateEmployeeSPP(vdrEmployeeSPP, ref rlsBLLMessage))
                {
                    // Runs only when validation passes. On failure nothing is written and
                    // rintPKRowJustInserted is left as the caller passed it.
                    blnRecordInserted = dalEmployeeSPP.InsertRow(vdrEmployeeSPP,  ref rintPKRowJustInserted);
                }
                else
                {
                    blnRecordInserted = false;
                }


            }
            catch (SqlException e)
            {
                blnRecordInserted = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRecordInserted = false;
                throw e;
            } 

            return blnRecordInserted;
        }
        /// <summary>
        /// Validate a record set depending upon whether the table has constraints or not, then insert the record.
        /// </summary>
        /// <param name="vdrEmployeeSPP">A datarow containing the data to be validated and inserted.</param>
        /// <param name="rintPKRowJustInserted">The Integer Primary Key of the record just inserted.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <param name="rcnn">A connection object to be used within a transaction.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool InsertRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted, 
			ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRecordInserted = true;
            clsDALEmployeeSPP dalEmployeeSPP = new clsDALEmployeeSPP();
            clsEmployeeSPPValidate valEmployeeSPP = new clsEmployeeSPPValidate();

            try
            {
                // Validate first
                if (valEmployeeSPP.ValidateEmployeeSPP(vdrEmployeeSPP, ref rlsBLLMessage))
                {
                    // The caller owns the connection and transaction, so committing or rolling
                    // back is left to the caller.
                    blnRecordInserted = dalEmployeeSPP.InsertRow(vdrEmployeeSPP, ref rintPKRowJustInserted, 
                        ref rcnn , ref rtrn);
                }
                else
                {
                    blnRecordInserted = false;
                }
                    
            }
            catch (SqlException e)
            {
                blnRecordInserted = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRecordInserted = false;
                throw e;
            } 
             
            return blnRecordInserted;
        }

        /// <summary>
        /// Validate a record set depending upon whether the table has constraints or not, then update the record.
        /// </summary>
        /// <param name="vdrEmployeeSPP">A datarow containing the data to be validated and updated.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool UpdateRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRecordUpdated = true;
            clsDALEmployeeSPP dalEmployeeSPP = new clsDALEmployeeSPP();
            clsEmployeeSPPValidate valEmployeeSPP = new clsEmployeeSPPValidate();
            
            // We do not want to issue an exception for each error here. The client needs a list<T> 
            // of all errors.

            try
            {
                // Validate first
                if (valEmployeeSPP.ValidateEmployeeSPP(vdrEmployeeSPP, ref rlsBLLMessage))
                {
                    // Runs only when validation passed. A failed validation returns false with the
                    // reasons in rlsBLLMessage.
                    blnRecordUpdated = dalEmployeeSPP.UpdateRow(vdrEmployeeSPP);
                }
                else
                {
                    blnRecordUpdated = false;
                }
                
            }
            catch (SqlException e)
            {
                blnRecordUpdated = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRecordUpdated = false;
                throw e;
            } 
             
            return blnRecordUpdated;
        }
        /// <summary>
        /// Validate a record set depending upon whether the table has constraints or not, then update the record.
        /// </summary>
        /// <param name="vdrEmployeeSPP">A datarow containing the data to be validated and updated.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        ///   /// <param name="rcnn">A connection object to be used within a transaction.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool UpdateRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, 
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRecordUpdated = true;
            clsDALEmployeeSPP dalEmployeeSPP = new clsDALEmployeeSPP();
            clsEmployeeSPPValidate valEmployeeSPP = new clsEmployeeSPPValidate();
            
            try
            {
                // Validate first
                if (valEmployeeSPP.ValidateEmployeeSPP(vdrEmployeeSPP, ref rlsBLLMessage))
                {
                    // The caller's transaction is used, so this update is committed or rolled back
                    // with the caller's other work.
                    blnRecordUpdated = dalEmployeeSPP.UpdateRow(vdrEmployeeSPP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRecordUpdated = false;
                }
            }
            catch (SqlException e)
            {
                blnRecordUpdated = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRecordUpdated = false;
                throw e;
            } 
             
            return blnRecordUpdated;
        }

        /// <summary>
        /// Takes a datarow and determines whether to insert or update it.
        /// </summary>
        /// <param name="vdrEmployeeSPP">The datarow to process.</param>
        /// <param name="rintPKRowJustInserted">Integer Primary Key of record just inserted.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool SaveRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted,
												   ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The insert or update chosen below is taken as the result.
            bool blnSuccessful = true;

            try
            {
                // Is it an existing record or a new one?
                if (vdrEmployeeSPP.lngPKEmployeeSPP > 0)
                {
                    // Update the record.
                    blnSuccessful = UpdateRow(vdrEmployeeSPP, ref rlsBLLMessage);
                }
                else
                {
                    // Insert the record.
                    blnSuccessful = InsertRow(vdrEmployeeSPP, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccessful = false;
                throw e;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Takes a datarow and determines whether to insert or update it.
        /// </summary>
        /// <param name="vdrEmployeeSPP">The datarow to process.</param>
        /// <param name="rintPKRowJustInserted">Integer Primary Key of record just inserted.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <param name="rcnn">A connection object to be used within a transaction.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool SaveRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted,
					ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;

            try
            {
                // Is it an existing record or a new one?
                if (vdrEmployeeSPP.lngPKEmployeeSPP > 0)
                {
                    // Update the record.
                    blnSuccessful = UpdateRow(vdrEmployeeSPP, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert the record.
                    blnSuccessful = InsertRow(vdrEmployeeSPP, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccessful = false;
                throw e;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Select rows by Foreign Key.
        /// </summary>
        /// <param name="vintFK">The Foreign Key.</param>
        /// <param name="rdtEmployeeSPP">A datatable of the data selected. Datatable is always returned (sometimes
        /// of 0 rows).</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
        {
            bool blnRecordpresent = true;
            clsDALEmployeeSPP dalEmployeeSPP = new clsDALEmployeeSPP();
            try
            {
                // Returns every row linked to the given employee. The table may come back with
                // zero rows.
                blnRecordpresent = dalEmployeeSPP.SelectByFKEmployee(vintFK, ref rdtEmployeeSPP);
            }
            catch (SqlException e)
            {
                blnRecordpresent = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRecordpresent = false;
                throw e;
            } 
             
            return blnRecordpresent;
        }

        /// <summary>
        /// Delete rows by Foreign Key.
        /// </summary>
        /// <param name="vintFK">The Foreign Key.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool DeleteRowsByWFKEmployee(int vintFK)
        {
            bool blnRowsDeleted = true;
            clsDALEmployeeSPP dalMessages = new clsDALEmployeeSPP();
            try
            {
                // Deletes all SPP rows for the employee in one call.
                blnRowsDeleted = dalMessages.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException e)
            {
                blnRowsDeleted = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRowsDeleted = false;
                throw e;
            }
            return blnRowsDeleted;
        }
        /// <summary>
        /// Passing the selection date entered by the user we can establish
        /// the start and end dates of the paternity week and the two week paternity
        /// leave pay period.
        /// </summary>
        /// <param name="vdtmSelectionStart">Selection Start Date.</param>
        /// <param name="rdtmTwoWeekPaternityStartDate">Two Week Paternity Start Date.</param>
        /// <param name="rdtmTwoWeekPaternityEndDate">Two Week Paternity Week End Date.</param>
        /// <param name="rdtmOneWeekPaternityStartDate">One Week Paternity Start Date.</param>
         /// <param name="rdtmOneWeekPaternityEndDate">One Week Paternity End Date.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool ReturnPaternityStartAndEndDates(DateTime vdtmSelectionStart,
                                                    ref DateTime rdtmTwoWeekPaternityStartDate,
                                                    ref DateTime rdtmTwoWeekPaternityEndDate,
                                                    ref DateTime rdtmOneWeekPaternityStartDate,
                                                    ref DateTime rdtmOneWeekPaternityEndDate)
        {
            bool blnSuccessful = true;
           
            try
            {
                // Both paternity periods start on the Monday on or before the selected date. If
                // the selected date is already a Monday, it is used unchanged.
                DateTime dtmStartLoop = vdtmSelectionStart;


                // Select a value backwards until we find the Monday which starts the paternity week
                while (dtmStartLoop.DayOfWeek != DayOfWeek.Monday)
                {
                    // Steps back at most six days. For example, Thursday 10 March 2016 gives
                    // Monday 7 March 2016.
                    dtmStartLoop = dtmStartLoop.AddDays(-1);
                }

                rdtmOneWeekPaternityStartDate = dtmStartLoop;
                rdtmTwoWeekPaternityStartDate = dtmStartLoop;

                // End date is start + 6 days for one week paternity
                // End date is start + 13 days for two week paternity
                rdtmOneWeekPaternityEndDate = dtmStartLoop.AddDays(6);
                // The end dates are inclusive. Monday 7 March gives one-week end Sunday 13 March
                // and two-week end Sunday 20 March.
                rdtmTwoWeekPaternityEndDate = dtmStartLoop.AddDays(13);

            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw e;
            }
            catch (Exception e) 
            {
                blnSuccessful = false;
                throw e;
            }

            return blnSuccessful;
	    }
        #endregion
        #region Maternity Related Methods
        /// <summary>
        /// Passing the Expected Data of Birth in we can establish the Qualifying Week
        /// </summary>
        /// <param name="vdtmExpectedDate">Expected Date of Birth.</param>
        /// <param name="rdtmQualifyingWeek">Qualifyng Week.</param>
         /// <returns>True/False depending upon success or failure.</returns>
        public bool ReturnQualifyingWeek(DateTime vdtmExpectedDate, ref DateTime rdtmQualifyingWeek)
        {
            // Starts false, so a date not after the default value returns false and leaves
            // rdtmQualifyingWeek unchanged.
            bool blnSuccessful = false;

            try
            {
                // The shared default date means "not entered". Such dates, and anything earlier,
                // are rejected without any calculation.
                if (vdtmExpectedDate > DraleRix.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    // Step back to the previous Sunday. 
                    DateTime dtmRunner = vdtmExpectedDate;
                    // The loop stops on the Sunday on or before the EDD, so an EDD that falls on
                    // a Sunday keeps itself.
                    while (dtmRunner.DayOfWeek != DayOfWeek.Sunday)
                    {
                        // For example, an EDD of Wednesday 15 June 2016 lands on Sunday 12 June
                        // 2016.
                        dtmRunner = dtmRunner.AddDays(-1);
                    }

                    // Minus 15 Weeks from EDD gives the start of the Maternity Allowance (MA) Qualifying Week
                    dtmRunner = dtmRunner.AddDays(-105);
                    // The first seven days give the start of the Qualifying Week
                    rdtmQualifyingWeek = dtmRunner.AddDays(6);
                    blnSuccessful = true;
                }
            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw e;
            }
            catch (Exception e) 
            {
                blnSuccessful = false;
                throw e;
            }

            return blnSuccessful;
	    }

        /// <summary>
        /// Passing the Qualifying Week in we can establish the Lower Earnings Limit.
        /// </summary>
        /// <param name="vdtmQualifyingWeekDate">Qualifying Week.</param>
        /// <param name="rdblLEL">Lower Earnings Limit.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool ReturnLELFromQualifyingWeek(DateTime vdtmQualifyingWeekDate, ref double rdblLEL)
        {
            bool blnsuccessful = false;

            // The tax year is the year of the tax year start, so 2016.
            short intTaxYear = (short)clsConstTaxYear.dtmTaxYearStart.Year;

            // Dates before this boundary (the previous tax year's start) are treated as two tax
            // years back, and dates before the current year's start as one year back.
            DateTime dtmLastTaxYearStart = clsConstTaxYear.dtmTaxYearStart.AddYears(-1);

            try
            {
                // Calculate the tax year to fuse into PAYE.dll as its date functions do not work
                if (vdtmQualifyingWeekDate < dtmLastTaxYearStart)
                {
                    // Any date earlier than one year before the current start maps to 2014. Dates
                    // further back are not stepped any further.
                    intTaxYear -= 2;
                }
                else if (vdtmQualifyingWeekDate < clsConstTaxYear.dtmTaxYearStart)
                {
                    intTaxYear--;
                }
                else
                {
                    // Grab the current tax year as the week date can be ignored.
                    intTaxYear = (short)clsConstTaxYear.dtmTaxYearStart.Year;
                }

                QPAYE1617.PAYEX objPayEx = new PAYEX();
                // The value is a fixed string because only the NIC calculation is used here.
                objPayEx.PIN = "100000BP7004PX01"; // 100000BP7004PX01 gets any pin as all we use it for is the nic function
                objPayEx.TaxYear = intTaxYear;   
                // Set to Initialised so that only a clean NIC run can change it to Okay. The
                // assignment below repeats this after PayDate is set.
                objPayEx.PAYErr = (short)EnumPayErr.Initialised;
                // PayDate is fixed at 1 because a band threshold for the year is needed, not a
                // figure for a particular pay period.
                objPayEx.PayDate = 1;
                objPayEx.PAYErr = (short)EnumPayErr.Initialised;

                objPayEx.NIC();

                // Any code other than Okay, including Initialised left unchanged, is turned into
                // an exception carrying that code.
                if (objPayEx.PAYErr != (short)EnumPayErr.Okay)
                {
                    blnsuccessful = false;
                    throw new InvalidOperationException ("Error " + objPayEx.PAYErr + " occured in PAYE1617.dll");
                }
           
                // Extract the LEL (LNE)
                rdblLEL = (double)objPayEx.mintNICBandW[(short)EnumNATCODEBands.LNE];

                blnsuccessful = true;
            }
            catch (SqlException e)
            {
                blnsuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                blnsuccessful = false;
                throw e;
            }

            return blnsuccessful;
        }
        #endregion
    }
}
