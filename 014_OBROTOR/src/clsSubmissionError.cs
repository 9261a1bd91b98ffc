using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

// PURPOSE: To provide IO, BLL, and validation functionality for 
// the tblSubmissionError table.
// NOTES: None.

namespace BRASAVEL
{
    /// <summary>
    /// Business layer for tblSubmissionError, the errors recorded against a filing submission. Each
    /// method builds its own data layer object and passes exceptions back to the caller. A false
    /// result comes only from the data layer or from failed validation.
    /// </summary>
    public class clsSubmissionError
    {
        #region Read methods
        /// <summary>
        /// Fills rdtSubmissionError with the row whose key is vintPK. No check is made on the key
        /// here, so any key that does not exist is handled by the data layer.
        /// </summary>
        public bool GetSubmissionErrorRow(Int32 vintPK,
                                     ref dstSubmissionError.tblSubmissionErrorDataTable
                                             rdtSubmissionError)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALSubmissionError odx = new clsDALSubmissionError();

            // Set up to catch SQLExceptions.
            try
            {
                // Call the IODAL method
                bolRetVal = odx.SelectRow(vintPK, ref rdtSubmissionError);
            }
            catch (SqlException odx1)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx1;
            }
            catch (Exception odx2)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx2;
            }
            // Return our value.
            return bolRetVal;
        }
        /// <summary>
        /// Fills rdtSubmissionError with every submission error row, whatever submission it belongs
        /// to. Use GetRowsByFKSubmissionLink to read the rows of a single submission.
        /// </summary>
        public bool GetSubmissionErrorRows(ref dstSubmissionError.tblSubmissionErrorDataTable
                                            rdtSubmissionError)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALSubmissionError odx = new clsDALSubmissionError();

            // Set up to catch SQLExceptions.
            try
            {
                // Call the IODAL method
                bolRetVal = odx.SelectRows(ref rdtSubmissionError);
            }
            catch (SqlException odx1)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx1;
            }
            catch (Exception odx2)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx2;
            }
            // Return our value.
            return bolRetVal;
        }
        #endregion

        // Delete
        public bool DeleteSubmissionErrorRow(Int32 vintPK)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALSubmissionError odx = new clsDALSubmissionError();

            // Set up to catch SQLExceptions.
            try
            {
                // Call the IODAL method
                bolRetVal = odx.DeleteRow(vintPK);

            }
            catch (SqlException odx1)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx1;
            }
            catch (Exception odx2)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx2;
            }
            // Return our value.
            return bolRetVal;
        }
        /// <summary>
        /// Removes every submission error row for all submissions in one data layer call. To clear
        /// the rows of one submission only, use DeleteRowsByFKSubmissionLink.
        /// </summary>
        public bool DeleteSubmissionErrorRows()
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALSubmissionError odx = new clsDALSubmissionError();

            // Set up to catch SQLExceptions.
            try
            {
                // Call the IODAL method
                bolRetVal = odx.DeleteRows();

            }
            catch (SqlException odx1)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx1;
            }
            catch (Exception odx2)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx2;
            }
            // Return our value.
            return bolRetVal;
        }

        // Create.
        public bool InsertRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError,
                                        ref Int32 rintPKRowJustInserted,
                                        ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance variables for working with the IODAL class and the new validation class.
            clsDALSubmissionError odx = new clsDALSubmissionError();
            // Inserts are validated first. On failure the data layer is not called,
            // rintPKRowJustInserted is left as the caller passed it, and any reasons are in
            // rlsBLLMessage.
            clsSubmissionErrorValidate orxValidate = new clsSubmissionErrorValidate();

            // Set up to catch SQLExceptions.
            try
            {
                // Validate the Details.
                if (orxValidate.ValidateSubmissionError(vdrSubmissionError,
                                                           ref rlsBLLMessage) == true)
                {
                    // Pass validated row to IODAL layer for save processing.
                    bolRetVal = odx.InsertRow(vdrSubmissionError,
                                           ref rintPKRowJustInserted);
                }
                else
                {
                    // Failed validation.
                    bolRetVal = false;
                }
            }
            catch (SqlException odx1)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx1;
            }
            catch (Exception odx2)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx2;
            }
            // Return our value.
            return bolRetVal;
        }
        /// <summary>
        /// Transactional insert that uses the caller's connection and transaction, so the error
        /// rows can be written together with the submission work. This method never commits, rolls
        /// back or closes them.
        /// </summary>
        public bool InsertRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError,
                                        ref Int32 rintPKRowJustInserted,
                                        ref List<clsBLLMessage> rlsBLLMessage,
                                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance variables for working with the IODAL class and the new validation class.
            clsDALSubmissionError odx = new clsDALSubmissionError();
            // Validation runs before the transactional insert. A false result leaves the
            // transaction open and unchanged, so the caller decides what happens next.
            clsSubmissionErrorValidate orxValidate = new clsSubmissionErrorValidate();

            // Set up to catch SQLExceptions.
            try
            {
                // Validate the Details.
                if (orxValidate.ValidateSubmissionError(vdrSubmissionError,
                                                           ref rlsBLLMessage) == true)
                {
                    // Pass validated row to IODAL layer for save processing.
                    bolRetVal = odx.InsertRow(vdrSubmissionError,
                                           ref rintPKRowJustInserted,
                                           ref rcnn,
                                           ref rtrn);
                }
                else
                {
                    // Failed validation.
                    bolRetVal = false;
                }
            }
            catch (SqlException odx1)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx1;
            }
            catch (Exception odx2)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx2;
            }
            // Return our value.
            return bolRetVal;
        }

        // Update.
        public bool UpdateRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError,
                                       ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance variables for working with the IODAL class and the new validation class.
            clsDALSubmissionError odx = new clsDALSubmissionError();
            // Updates are validated first. The data layer's UpdateRow is reached only when
            // validation returns true; otherwise the result is false.
            clsSubmissionErrorValidate orxValidate = new clsSubmissionErrorValidate();

            // Set up to catch SQLExceptions.
            try
            {
                // Validate the Details.
                if (orxValidate.ValidateSubmissionError(vdrSubmissionError,
                                                           ref rlsBLLMessage) == true)
                {
                    // Pass validated row to IODAL layer for save processing.
                    bolRetVal = odx.UpdateRow(vdrSubmissionError);
                }
                else
                {
                    // Failed validation.
                    bolRetVal = false;
                }
            }
            catch (SqlException odx1)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx1;
            }
            catch (Exception odx2)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx2;
            }
            // Return our value.
            return bolRetVal;
        }
        /// <summary>
        /// Transactional form of UpdateRow. The caller owns rcnn and rtrn and must commit or roll
        /// back; this method only passes them on.
        /// </summary>
        public bool UpdateRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError,
                                       ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn,
                                       ref SqlTransaction rtrn)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance variables for working with the IODAL class and the new validation class.
            clsDALSubmissionError odx = new clsDALSubmissionError();
            // Validation runs before the transactional update. A false result leaves the
            // transaction open and unchanged.
            clsSubmissionErrorValidate orxValidate = new clsSubmissionErrorValidate();

            // Set up to catch SQLExceptions.
            try
            {
                // Validate the Details.
                if (orxValidate.ValidateSubmissionError(vdrSubmissionError,
                                                           ref rlsBLLMessage) == true)
                {
                    // Pass validated row to IODAL layer for save processing.
                    bolRetVal = odx.UpdateRow(vdrSubmissionError,
                                           ref rcnn,
                                           ref rtrn);
                }
                else
                {
                    // Failed validation.
                    bolRetVal = false;
                }
            }
            catch (SqlException odx1)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx1;
            }
            catch (Exception odx2)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx2;
            }
            // Return our value.
            return bolRetVal;
        }

        // Save.
        public bool SaveRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError,
                                    ref Int32 rintPKRowJustInserted,
                                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALSubmissionError odx = new clsDALSubmissionError();

            // SaveRow does not call clsSubmissionErrorValidate and never adds to rlsBLLMessage;
            // the row goes straight to the data layer. Use InsertRow or UpdateRow when the checks
            // must run.
            try
            {
                // Call the appropriate method depending on whether we have a PK value.
                if (vdrSubmissionError.lngPKSubmissionError > 0)
                {
                    // A key greater than zero means an existing row, so it is updated and
                    // rintPKRowJustInserted is not touched.
                    bolRetVal = odx.UpdateRow(vdrSubmissionError);
                }
                else
                {
                    // A key of zero or less means a new row, and the new key comes back through
                    // rintPKRowJustInserted. For example, a key of 0 leads to an insert, while a
                    // key of 5 would lead to an update.
                    bolRetVal = odx.InsertRow(vdrSubmissionError, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException odx1)
            {
                bolRetVal = false;
                throw odx1;
            }
            catch (Exception odx2)
            {
                bolRetVal = false;
                throw odx2;
            }
            return bolRetVal;
        }
        /// <summary>
        /// Transactional form of SaveRow with the same key rule: a key above zero updates and
        /// anything else inserts. It does no validation, and the caller owns the connection and
        /// transaction.
        /// </summary>
        public bool SaveRow(dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError,
                                    ref Int32 rintPKRowJustInserted,
                                    ref List<clsBLLMessage> rlsBLLMessage,
                                    ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALSubmissionError odx = new clsDALSubmissionError();

            // The branch below depends only on lngPKSubmissionError, so a row given a positive key
            // is always updated, never inserted.
            try
            {
                // Call the appropriate method depending on whether we have a PK value.
                if (vdrSubmissionError.lngPKSubmissionError > 0)
                {
                    // Update on the caller's transaction; the pass-through key is left unchanged.
                    bolRetVal = odx.UpdateRow(vdrSubmissionError, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert on the caller's transaction; the new key is returned through
                    // rintPKRowJustInserted.
                    bolRetVal = odx.InsertRow(vdrSubmissionError, ref rintPKRowJustInserted, 
                                              ref rcnn, ref rtrn);
                }
            }
            catch (SqlException odx1)
            {
                bolRetVal = false;
                throw odx1;
            }
            catch (Exception odx2)
            {
                bolRetVal = false;
                throw odx2;
            }
            return bolRetVal;
        }
        #region Method to get FKly linked rows
        // Get/Delete rows by FK
        public bool GetRowsByFKSubmissionLink(Int32 vintFK, 
                                     ref dstSubmissionError.tblSubmissionErrorDataTable
                                             rdtSubmissionError)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALSubmissionError odx = new clsDALSubmissionError();

            // Set up to catch SQLExceptions.
            try
            {
                // Call the IODAL method
                bolRetVal = odx.SelectByFKSubmissionLink(vintFK, ref rdtSubmissionError);
            }
            catch (SqlException odx1)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx1;
            }
            catch (Exception odx2)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx2;
            }
            // Return our value.
            return bolRetVal;
        }
        /// <summary>
        /// Deletes every error row linked to the submission key vintFK. This is not part of any
        /// caller transaction: the data layer is called without a connection or transaction, so the
        /// delete cannot be rolled back together with other work.
        /// </summary>
        public bool DeleteRowsByFKSubmissionLink(Int32 vintFK)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALSubmissionError odx = new clsDALSubmissionError();

            // Set up to catch SQLExceptions.
            try
            {
                // Call the IODAL method
                bolRetVal = odx.DeleteByFKSubmissionLink(vintFK);
            }
            catch (SqlException odx1)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx1;
            }
            catch (Exception odx2)
            {
                // Return false on exception.
                bolRetVal = false;
                // Pass back the exception.
                throw odx2;
            }
            // Return our value.
            return bolRetVal;
        }
		#endregion
    }
}
