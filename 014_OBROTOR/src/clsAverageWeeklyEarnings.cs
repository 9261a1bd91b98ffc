using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer wrapper over clsDALAverageWeeklyEarnings. Rows can be selected or deleted by
    /// employee or by user foreign key.
    /// </summary>
    public class clsAverageWeeklyEarnings
    {
        /// <summary>
        /// Select a row.
        /// </summary>
        /// <param name="vintPK">The Integer Primary key.</param>
        /// <param name="rdtAverageWeeklyEarnings">A datatable of the data selected. Datatable is always returned (sometimes
        /// of 0 rows).</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool GetAverageWeeklyEarningsRow(int vintPK, 
                                        ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings)
        {
            // Starts true, but the DAL result replaces it. An exception is rethrown, not reported
            // as false.
            bool blnRecordpresent = true;
            clsDALAverageWeeklyEarnings dalAverageWeeklyEarnings = new clsDALAverageWeeklyEarnings();

            try
            {
                // The DAL fills the caller's table through the ref parameter. The table can come
                // back with zero rows.
                blnRecordpresent = dalAverageWeeklyEarnings.SelectRow(vintPK, 
                                                              ref rdtAverageWeeklyEarnings);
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
        /// <param name="rdtAverageWeeklyEarnings">A datatable of the data selected. Datatable is always returned (sometimes
        /// of 0 rows).</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool GetAverageWeeklyEarningsRows(ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings)
        {
            bool blnRecordpresent = true;
            clsDALAverageWeeklyEarnings dalAverageWeeklyEarnings = new clsDALAverageWeeklyEarnings();
            try
            {
                // Loads every row in the table with no filter.
                blnRecordpresent = dalAverageWeeklyEarnings.SelectRows(ref rdtAverageWeeklyEarnings);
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
        public bool DeleteAverageWeeklyEarningsRow(int vintPK)
        {
            bool blnRecordpresent = true;
            clsDALAverageWeeklyEarnings dalAverageWeeklyEarnings = new clsDALAverageWeeklyEarnings();

            try
            {
                // The DAL result is returned as it is.
                blnRecordpresent = dalAverageWeeklyEarnings.DeleteRow(vintPK);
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
		public bool DeleteAverageWeeklyEarningsRows()
		{
			bool blnRecordpresent = true;
            clsDALAverageWeeklyEarnings dalAverageWeeklyEarnings = new clsDALAverageWeeklyEarnings();

			try
			{
				// Removes every row in the table for all employees and users.
				blnRecordpresent = dalAverageWeeklyEarnings.DeleteRows();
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
        /// <param name="vdrAverageWeeklyEarnings">A datarow containing the data to be validated and inserted.</param>
        /// <param name="rintPKRowJustInserted">The Integer Primary Key of the record just inserted.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool InsertRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref int rintPKRowJustInserted, 
			                  ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRecordInserted = true;
            clsDALAverageWeeklyEarnings dalAverageWeeklyEarnings = new clsDALAverageWeeklyEarnings();
            // The validator collects every error into rlsBLLMessage, so the caller sees all
            // problems at once.
            clsAverageWeeklyEarningsValidate valAverageWeeklyEarnings = new clsAverageWeeklyEarningsValidate();

            // We do not want to issue an exception for each error here. The client needs a list<T> 
            // of all errors.
            
            try
            {
                // Validate first
                if (valAverageWeeklyEarnings.ValidateAverageWeeklyEarnings(vdrAverageWeeklyEarnings, ref rlsBLLMessage))
                {
                    // Runs only after validation passes. On failure nothing is written and the ref
                    // key is left unchanged.
                    blnRecordInserted = dalAverageWeeklyEarnings.InsertRow(vdrAverageWeeklyEarnings,  ref rintPKRowJustInserted);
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
        /// <param name="vdrAverageWeeklyEarnings">A datarow containing the data to be validated and inserted.</param>
        /// <param name="rintPKRowJustInserted">The Integer Primary Key of the record just inserted.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <param name="rcnn">A connection object to be used within a transaction.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool InsertRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref int rintPKRowJustInserted, 
			ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRecordInserted = true;
            clsDALAverageWeeklyEarnings dalAverageWeeklyEarnings = new clsDALAverageWeeklyEarnings();
            clsAverageWeeklyEarningsValidate valAverageWeeklyEarnings = new clsAverageWeeklyEarningsValidate();

            try
            {
                // Validate first
                if (valAverageWeeklyEarnings.ValidateAverageWeeklyEarnings(vdrAverageWeeklyEarnings, ref rlsBLLMessage))
                {
                    // Runs in the caller's transaction, and the caller is responsible for
                    // committing or rolling back.
                    blnRecordInserted = dalAverageWeeklyEarnings.InsertRow(vdrAverageWeeklyEarnings, ref rintPKRowJustInserted, 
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
        /// <param name="vdrAverageWeeklyEarnings">A datarow containing the data to be validated and updated.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool UpdateRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRecordUpdated = true;
            clsDALAverageWeeklyEarnings dalAverageWeeklyEarnings = new clsDALAverageWeeklyEarnings();
            clsAverageWeeklyEarningsValidate valAverageWeeklyEarnings = new clsAverageWeeklyEarningsValidate();
            
            // We do not want to issue an exception for each error here. The client needs a list<T> 
            // of all errors.

            try
            {
                // Validate first
                if (valAverageWeeklyEarnings.ValidateAverageWeeklyEarnings(vdrAverageWeeklyEarnings, ref rlsBLLMessage))
                {
                    // Runs only after validation passes. Otherwise false is returned and the
                    // reasons are in rlsBLLMessage.
                    blnRecordUpdated = dalAverageWeeklyEarnings.UpdateRow(vdrAverageWeeklyEarnings);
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
        /// <param name="vdrAverageWeeklyEarnings">A datarow containing the data to be validated and updated.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        ///   /// <param name="rcnn">A connection object to be used within a transaction.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool UpdateRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, 
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRecordUpdated = true;
            clsDALAverageWeeklyEarnings dalAverageWeeklyEarnings = new clsDALAverageWeeklyEarnings();
            clsAverageWeeklyEarningsValidate valAverageWeeklyEarnings = new clsAverageWeeklyEarningsValidate();
            
            try
            {
                // Validate first
                if (valAverageWeeklyEarnings.ValidateAverageWeeklyEarnings(vdrAverageWeeklyEarnings, ref rlsBLLMessage))
                {
                    // The update joins the caller's transaction and is committed or rolled back
                    // with the caller's other work.
                    blnRecordUpdated = dalAverageWeeklyEarnings.UpdateRow(vdrAverageWeeklyEarnings, ref rcnn, ref rtrn);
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
        /// <param name="vdrAverageWeeklyEarnings">The datarow to process.</param>
        /// <param name="rintPKRowJustInserted">Integer Primary Key of record just inserted.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool SaveRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref int rintPKRowJustInserted,
												   ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            // SaveRow goes through InsertRow and UpdateRow, so the row is checked by
            // clsAverageWeeklyEarningsValidate and any errors are collected in rlsBLLMessage.

            try
            {
                // Is it an existing record or a new one?
                if (vdrAverageWeeklyEarnings.lngPKAverageWeeklyEarnings > 0)
                {
                    // Update the record.
                    blnSuccessful = UpdateRow(vdrAverageWeeklyEarnings, ref rlsBLLMessage);
                }
                else
                {
                    // Insert the record.
                    blnSuccessful = InsertRow(vdrAverageWeeklyEarnings, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// <param name="vdrAverageWeeklyEarnings">The datarow to process.</param>
        /// <param name="rintPKRowJustInserted">Integer Primary Key of record just inserted.</param>
        /// <param name="rlsBLLMessage">A list object containing BLL errors.</param>
        /// <param name="rcnn">A connection object to be used within a transaction.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool SaveRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref int rintPKRowJustInserted,
					ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            // The transactional save also validates the row and writes through the caller's
            // connection and transaction.

            try
            {
                // Is it an existing record or a new one?
                if (vdrAverageWeeklyEarnings.lngPKAverageWeeklyEarnings > 0)
                {
                    // Update the record.
                    blnSuccessful = UpdateRow(vdrAverageWeeklyEarnings, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert the record.
                    blnSuccessful = InsertRow(vdrAverageWeeklyEarnings, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// <param name="rdtAverageWeeklyEarnings">A datatable of the data selected. Datatable is always returned (sometimes
        /// of 0 rows).</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool GetRowsByFKEmployee(int vintFK, ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings)
        {
            bool blnRecordpresent = true;
            clsDALAverageWeeklyEarnings dalAverageWeeklyEarnings = new clsDALAverageWeeklyEarnings();
            try
            {
                // Filters by employee key. Compare GetRowsByFKUser, which filters by user key.
                blnRecordpresent = dalAverageWeeklyEarnings.SelectByFKEmployee(vintFK, ref rdtAverageWeeklyEarnings);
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
        /// Select rows by Foreign Key.
        /// </summary>
        /// <param name="vintFK">The Foreign Key.</param>
        /// <param name="rdtAverageWeeklyEarnings">A datatable of the data selected. Datatable is always returned (sometimes
        /// of 0 rows).</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool GetRowsByFKUser(int vintFK, ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings)
        {
            bool blnRecordpresent = true;
            clsDALAverageWeeklyEarnings dalAverageWeeklyEarnings = new clsDALAverageWeeklyEarnings();
            try
            {
                // Filters by user key rather than employee key. The table may come back with zero
                // rows.
                blnRecordpresent = dalAverageWeeklyEarnings.SelectByFKUser(vintFK, ref rdtAverageWeeklyEarnings);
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
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnRowsDeleted = true;
            clsDALAverageWeeklyEarnings dalMessages = new clsDALAverageWeeklyEarnings();
            try
            {
                // Deletes all average-earnings rows for the employee in one call.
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
        /// Delete rows by Foreign Key.
        /// </summary>
        /// <param name="vintFK">The Foreign Key.</param>
        /// <returns>True/False depending upon success or failure.</returns>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnRowsDeleted = true;
            clsDALAverageWeeklyEarnings dalMessages = new clsDALAverageWeeklyEarnings();
            try
            {
                // Deletes by user key, so rows for every employee linked to that user are removed.
                blnRowsDeleted = dalMessages.DeleteByFKUser(vintFK);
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
    }
}
