using System;
using System.Collections.Generic;
using System.Linq;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Business Logic class for NESTContributionSchedule
    /// </summary>
    public class clsNESTContributionSchedule
    {
        #region Selects
        /// <summary>
        /// Business logic select row for the NESTContributionSchedule table
        /// </summary>
        /// <param name="vintPK">NESTContributionSchedule table primary key.</param>
        /// <param name="rdtNESTContributionSchedule">A NESTContributionSchedule dataset taken by reference. </param>
        /// <returns>Returns true/false depending on the success of selecting the row.</returns>
        public bool GetNESTContributionScheduleRow(int vintPK, ref DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            // Each call builds its own data-layer object, so this class holds no state between
            // calls.
            bool blnAns = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                // A false result comes from the data layer. Exceptions are not turned into false;
                // they reach the caller.
                blnAns = objDALNESTContributionSchedule.SelectRow(vintPK, ref rdtNESTContributionSchedule);
            }
            catch (SqlException ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                // The SqlException is caught separately only so that database errors take their
                // own branch. Both branches rethrow, so no error is swallowed.
                throw ex;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }


        /// <summary>
        /// Select the rows for the NESTContributionSchedule table
        /// </summary>
        /// <param name="rdtNESTContributionSchedule">A NESTContributionSchedule dataset taken by reference. </param>
        /// <returns>Returns true/false depending on the success of the selecting rows for the NESTContributionSchedule dataset</returns>
        public bool GetNESTContributionScheduleRows(ref DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            // No filter is applied, so every contribution schedule row is requested into the
            // caller's table.
            bool blnAns = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                blnAns = objDALNESTContributionSchedule.SelectRows(ref rdtNESTContributionSchedule);
            }
            catch (SqlException ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }
        #endregion
        #region Deletes
        /// <summary>
        /// Business logic delete row for the NESTContributionSchedule table
        /// </summary>
        /// <param name="vintPK">NESTContributionSchedule table primary key.</param>
        /// <returns>Returns true/false depending on the success of the deleteing the row.</returns>
        public bool DeleteNESTContributionScheduleRow(int vintPK)
        {
            // The key is passed to the data layer without a range check. The data layer alone
            // decides what a zero or negative key does.
            bool blnAns = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                // No check is made here for rows that depend on this schedule. Only the data
                // layer's answer decides the result.
                blnAns = objDALNESTContributionSchedule.DeleteRow(vintPK);
            }
            catch (SqlException sqlExp)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlExp;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }

        /// <summary>
        /// Delete the rows for the NESTContributionSchedule table
        /// </summary>
        /// <returns>Returns true/false depending on the success of the deleteing the rows.</returns>
        public bool DeleteNESTContributionScheduleRows()
        {
            // No key or filter is taken, so every contribution schedule row is removed. This must
            // only be called when the whole table is meant to be cleared.
            bool blnAns = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                // This call runs outside any caller-supplied transaction, so the delete cannot be
                // rolled back together with other work done through this class.
                blnAns = objDALNESTContributionSchedule.DeleteRows();
            }
            catch (SqlException ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }

        #endregion
        #region Inserts
        /// <summary>
        /// Business logic save the NESTContributionSchedule record
        /// </summary>
        /// <param name="vdrNESTContributionSchedule">An NESTContributionSchedule datarow. </param>
        /// <param name="rintPKRowJustInserted">An NESTContributionSchedule primary key passed by reference.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <returns>Returns true/false depending on success of inserting the NESTContributionSchedule record.</returns>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation always comes first. If it fails, nothing is written, false is returned,
            // and the reasons are left in rlsBLLMessage.
            bool blnAns = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            clsNESTContributionScheduleValidate objNESTContributionScheduleValidate = new clsNESTContributionScheduleValidate();

            try
            {
                // rlsBLLMessage is passed by reference so the validator's messages reach the
                // caller. The list should already exist when this is called.
                if (objNESTContributionScheduleValidate.ValidateNESTContributionSchedule(vdrNESTContributionSchedule, ref rlsBLLMessage))
                {
                    // The new key comes back through rintPKRowJustInserted from the data layer. On
                    // the validation-failure path the caller's value is left unchanged.
                    blnAns = objDALNESTContributionSchedule.InsertRow(vdrNESTContributionSchedule, ref rintPKRowJustInserted);
                }
                else
                {
                    //Failed validation
                    blnAns = false;
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }


        /// <summary>
        /// Business logic save the NESTContributionSchedule record
        /// </summary>
        /// <param name="vdrNESTContributionSchedule">An NESTContributionSchedule datarow. </param>
        /// <param name="rintPKRowJustInserted">An NESTContributionSchedule primary key passed by reference.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <param name="rcnn">A connection object passed by reference.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>Returns true/false depending on success of inserting the NESTContributionSchedule record.</returns>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This overload joins the caller's connection and transaction. It never commits or
            // rolls back, so the caller owning rtrn must do both.
            bool blnAns = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            clsNESTContributionScheduleValidate objNESTContributionScheduleValidate = new clsNESTContributionScheduleValidate();

            try
            {
                // If validation fails, the transaction is not touched. Earlier work in it stays
                // pending until the caller decides what to do.
                if (objNESTContributionScheduleValidate.ValidateNESTContributionSchedule(vdrNESTContributionSchedule, ref rlsBLLMessage))
                {
                    blnAns = objDALNESTContributionSchedule.InsertRow(vdrNESTContributionSchedule, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    //Failed validation
                    blnAns = false;
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }
        #endregion
        #region Updates
        /// <summary>
        /// Business logic update an NESTContributionSchedule record.
        /// </summary>
        /// <param name="vdrNESTContributionSchedule">An NESTContributionSchedule datarow.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <returns>Returns true/false depending on the success of updating the NESTContributionSchedule record.</returns>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // A row that fails validation is never sent to the data layer. The record to change is
            // the one identified by the key inside the row.
            bool blnAns = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            clsNESTContributionScheduleValidate objNESTContributionScheduleValidate = new clsNESTContributionScheduleValidate();

            try
            {
                if (objNESTContributionScheduleValidate.ValidateNESTContributionSchedule(vdrNESTContributionSchedule, ref rlsBLLMessage))
                {
                    blnAns = objDALNESTContributionSchedule.UpdateRow(vdrNESTContributionSchedule);
                }
                else
                {
                    //Failed validation
                    blnAns = false;
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }


        /// <summary>
        /// Business logic update an NESTContributionSchedule record.
        /// </summary>
        /// <param name="vdrNESTContributionSchedule">An NESTContributionSchedule datarow.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <param name="rcnn">A connection object passed by reference.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>Returns true/false depending on the success of updating the NESTContributionSchedule record.</returns>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This is the transactional form of UpdateRow. The write takes part in rtrn, and its
            // outcome is settled by the caller's commit or rollback.
            bool blnAns = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            clsNESTContributionScheduleValidate objNESTContributionScheduleValidate = new clsNESTContributionScheduleValidate();

            try
            {
                if (objNESTContributionScheduleValidate.ValidateNESTContributionSchedule(vdrNESTContributionSchedule, ref rlsBLLMessage))
                {
                    // If an exception is rethrown from here, the caller's transaction stays open
                    // and must be rolled back by the caller.
                    blnAns = objDALNESTContributionSchedule.UpdateRow(vdrNESTContributionSchedule, ref rcnn, ref rtrn);
                }
                else
                {
                    //Failed validation
                    blnAns = false;
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }
        #endregion
        #region Saves
        /// <summary>
        /// Save i.e. create or update and NESTContributionSchedule record.
        /// </summary>
        /// <param name="vdrNESTContributionSchedule">An NESTContributionSchedule datarow. </param>
        /// <param name="rintPKRowJustInserted">An NESTContributionSchedule primary key passed by reference.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <returns>Returns true/false depending on the success of saving the NESTContributionSchedule record.</returns>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // No validation runs on this path, and rlsBLLMessage is neither read nor written.
            // Callers that need the checks must validate before calling SaveRow.
            bool blnAns = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                // A key above zero updates; zero or below inserts. For example,
                // lngPKNESTContributionSchedule 42 updates record 42, while 0 creates a new
                // schedule.
                if (vdrNESTContributionSchedule.lngPKNESTContributionSchedule > 0)
                {
                    // On the update path rintPKRowJustInserted is not passed on, so it keeps the
                    // caller's value.
                    blnAns = objDALNESTContributionSchedule.UpdateRow(vdrNESTContributionSchedule);
                }
                else
                {
                    blnAns = objDALNESTContributionSchedule.InsertRow(vdrNESTContributionSchedule, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }

        /// <summary>
        /// Save i.e. create or update and NESTContributionSchedule record.
        /// </summary>
        /// <param name="vdrNESTContributionSchedule">An NESTContributionSchedule datarow. </param>
        /// <param name="rintPKRowJustInserted">An NESTContributionSchedule primary key passed by reference.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <param name="rcnn">A connection object passed by reference.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>Returns true/false depending on the success of saving the NESTContributionSchedule record.</returns>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This is the transactional save. It uses the same key rule as the other SaveRow, runs
            // no validation, and leaves commit and rollback to the caller.
            bool blnAns = true;
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                // A key above zero means update. Any other value means insert, with the new key
                // returned through rintPKRowJustInserted.
                if (vdrNESTContributionSchedule.lngPKNESTContributionSchedule > 0)
                {
                    blnAns = objDALNESTContributionSchedule.UpdateRow(vdrNESTContributionSchedule, ref rcnn, ref rtrn);
                }
                else
                {
                    blnAns = objDALNESTContributionSchedule.InsertRow(vdrNESTContributionSchedule, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }
        #endregion
        #region SelectsByFKs
        /// <summary>
        /// Business logic select rows from the table by the foreign key FKCompany
        /// </summary>
        /// <param name="vintFK">Foreign key</param>
        /// <param name="rdtNESTContributionSchedule">Passed by reference, a dataset to populate</param>
        /// <returns>True or false depending on the success of the selects.</returns>
        public bool GetRowsByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            //Calls the datalogic
            bool blnAns = true;
            // Every schedule for the given company key is requested. A company with no schedules
            // is not treated as a failure by this method.
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                // Whether the table is cleared before it is filled is up to the data layer. A
                // table reused across calls may still hold earlier rows.
                blnAns = objDALNESTContributionSchedule.SelectByFKCompany(vintFK, ref rdtNESTContributionSchedule);
            }
            catch (System.Data.SqlClient.SqlException ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            return blnAns;
        }

        /// <summary>
        /// Business logic select rows from the table by the foreign key FKBeneficiary
        /// </summary>
        /// <param name="vintFK">Foreign key</param>
        /// <param name="rdtNESTContributionSchedule">Passed by reference, a dataset to populate</param>
        /// <returns>True or false depending on the success of the selects.</returns>
        public bool GetRowsByFKBeneficiary(int vintFK, ref DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            //Calls the datalogic
            bool blnAns = true;
            // Every schedule for the given beneficiary key is requested, in the same way as the
            // company lookup.
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                // This method does not turn an empty result into false. Only the data layer's
                // return value decides that.
                blnAns = objDALNESTContributionSchedule.SelectByFKBeneficiary(vintFK, ref rdtNESTContributionSchedule);
            }
            catch (System.Data.SqlClient.SqlException ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            return blnAns;
        }
		
		        /// <summary>
        /// Business logic select rows from the table by the foreign key FKPaymentSource
        /// </summary>
        /// <param name="vintFK">Foreign key</param>
        /// <param name="rdtNESTContributionSchedule">Passed by reference, a dataset to populate</param>
        /// <returns>True or false depending on the success of the selects.</returns>
        public bool GetRowsByFKPaymentSource(int vintFK, ref DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            //Calls the datalogic
            bool blnAns = true;
            // Every schedule for the given payment source key is requested, in the same way as the
            // company lookup.
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                // The key goes through unchecked, so a zero or negative value reaches the data
                // layer as it is.
                blnAns = objDALNESTContributionSchedule.SelectByFKPaymentSource(vintFK, ref rdtNESTContributionSchedule);
            }
            catch (System.Data.SqlClient.SqlException ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            return blnAns;
        }
        #endregion

        #region SelectsByParameter
        

        /// <summary>
        /// Gets the row with the same ScheduleReference passed in
        /// </summary>
        /// <param name="vstrScheduleReference">The ScheduleReference to search for</param>
        /// <param name="rdtNESTContributionSchedule">Passed by reference, a dataset of rows</param>
        /// <returns>True or false depending on the success of the selects.</returns>
        public bool GetNESTContributionScheduleRowByScheduleReference(string vstrScheduleReference, ref DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            //Calls the datalogic
            bool blnAns = true;
            // Even though the method is named for a single row, the result is a table. A reference
            // shared by several schedules would fill it with more than one row, so callers should
            // check the row count rather than assume exactly one.
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                // The reference string is passed through with no trimming and no null or empty
                // check. Any such handling is left to the data layer.
                blnAns = objDALNESTContributionSchedule.SelectRowsByScheduleReference(vstrScheduleReference,
                    ref rdtNESTContributionSchedule);
            }
            catch (System.Data.SqlClient.SqlException ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            return blnAns;

        }

        /// <summary>
        /// Gets the contribution schedule rows for a specific company and pay reference period
        /// </summary>
        /// <param name="vlngFKCompany">The company FK</param>
        /// <param name="vdtmPRPStart">Start</param>
        /// <param name="vdtmPRPEnd">End</param>
        /// <param name="rdtNESTContributionSchedule">Passed by reference dataset</param>
        /// <returns>True or false depending on the success of the selects.</returns>
        public bool GetContributionScheduleByPRPAndCompany(int vlngFKCompany, DateTime vdtmPRPStart,
                                        DateTime vdtmPRPEnd, ref DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            //Calls the datalogic
            bool blnAns = true;
            // Although the parameter is named vlngFKCompany, it is an int, and it is passed to the
            // data layer as an int.
            clsDALNESTContributionSchedule objDALNESTContributionSchedule = new clsDALNESTContributionSchedule();

            try
            {
                // The start and end of the pay reference period are passed exactly as given. No
                // check is made here that start is on or before end, and any time-of-day part is
                // not removed. How the bounds are compared, inclusive or not, is decided by the
                // data layer.
                blnAns = objDALNESTContributionSchedule.SelectNESTContributionScheduleByPRPAndCompany(
                    vlngFKCompany,vdtmPRPStart, vdtmPRPEnd, ref rdtNESTContributionSchedule);
            }
            catch (System.Data.SqlClient.SqlException ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            return blnAns;

        }

        #endregion
    }
}
