using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

// PURPOSE: To provide IO, BLL, and validation functionality for 
// the tblTempBulkEmpAddDed table.
// NOTES: None.

namespace BRASAVEL
{
    /// <summary>
    /// Business layer for tblTempBulkEmpAddDed. Each method builds its own data layer object and
    /// hands the work to it. SqlExceptions and other exceptions are passed back to the caller, so a
    /// false result only ever comes from the data layer or from failed validation, never from an
    /// error.
    /// </summary>
    public class clsTempBulkEmpAddDed
    {
        #region Read metrhods
        /// <summary>
        /// Fills rdtTempBulkEmpAddDed with the row whose key is vintPK. The result is whatever the
        /// data layer's SelectRow reports; this method adds no check of its own on the key.
        /// </summary>
        public bool GetTempBulkEmpAddDedRow(Int32 vintPK,
                                     ref dstTempBulkEmpAddDed.tblTempBulkEmpAddDedDataTable
                                             rdtTempBulkEmpAddDed)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALTempBulkEmpAddDed odx = new clsDALTempBulkEmpAddDed();

            // Set up to catch SQLExceptions.
            try
            {
                // Call the IODAL method
                bolRetVal = odx.SelectRow(vintPK, ref rdtTempBulkEmpAddDed);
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
        /// Fills rdtTempBulkEmpAddDed with every row of the table through the data layer. Because
        /// the table is passed by ref, the data layer may hand back a different table instance.
        /// </summary>
        public bool GetTempBulkEmpAddDedRows(ref dstTempBulkEmpAddDed.tblTempBulkEmpAddDedDataTable
                                            rdtTempBulkEmpAddDed)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALTempBulkEmpAddDed odx = new clsDALTempBulkEmpAddDed();

            // Set up to catch SQLExceptions.
            try
            {
                // Call the IODAL method
                bolRetVal = odx.SelectRows(ref rdtTempBulkEmpAddDed);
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
        public bool DeleteTempBulkEmpAddDedRow(Int32 vintPK)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALTempBulkEmpAddDed odx = new clsDALTempBulkEmpAddDed();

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
        /// Removes every row in the table in one data layer call, with no filter and no validation.
        /// It is usually used to clear the staging data before a new batch is loaded.
        /// </summary>
        public bool DeleteTempBulkEmpAddDedRows()
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALTempBulkEmpAddDed odx = new clsDALTempBulkEmpAddDed();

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
        public bool InsertRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
                                        ref Int32 rintPKRowJustInserted,
                                        ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance variables for working with the IODAL class and the new validation class.
            clsDALTempBulkEmpAddDed odx = new clsDALTempBulkEmpAddDed();
            // Inserts are validated first. If validation returns false, the data layer is not
            // called, rintPKRowJustInserted is left as the caller passed it, and any reasons are
            // in rlsBLLMessage.
            clsTempBulkEmpAddDedValidate orxValidate = new clsTempBulkEmpAddDedValidate();

            // Set up to catch SQLExceptions.
            try
            {
                // Validate the Details.
                if (orxValidate.ValidateTempBulkEmpAddDed(vdrTempBulkEmpAddDed,
                                                           ref rlsBLLMessage) == true)
                {
                    // Pass validated row to IODAL layer for save processing.
                    bolRetVal = odx.InsertRow(vdrTempBulkEmpAddDed,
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
        /// Same as the plain insert, but it runs on the caller's connection and transaction so the
        /// insert can be committed or rolled back with other work. Nothing here commits, rolls back
        /// or closes them; that stays with the caller.
        /// </summary>
        public bool InsertRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
                                        ref Int32 rintPKRowJustInserted,
                                        ref List<clsBLLMessage> rlsBLLMessage,
                                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance variables for working with the IODAL class and the new validation class.
            clsDALTempBulkEmpAddDed odx = new clsDALTempBulkEmpAddDed();
            // Validation runs before the transactional insert too. A failed check returns false
            // without touching the transaction, so the caller decides whether to roll back.
            clsTempBulkEmpAddDedValidate orxValidate = new clsTempBulkEmpAddDedValidate();

            // Set up to catch SQLExceptions.
            try
            {
                // Validate the Details.
                if (orxValidate.ValidateTempBulkEmpAddDed(vdrTempBulkEmpAddDed,
                                                           ref rlsBLLMessage) == true)
                {
                    // Pass validated row to IODAL layer for save processing.
                    bolRetVal = odx.InsertRow(vdrTempBulkEmpAddDed,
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
        public bool UpdateRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
                                       ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance variables for working with the IODAL class and the new validation class.
            clsDALTempBulkEmpAddDed odx = new clsDALTempBulkEmpAddDed();
            // Updates are validated first. The data layer's UpdateRow is reached only when
            // validation returns true; otherwise the result is false and rlsBLLMessage holds any
            // reasons.
            clsTempBulkEmpAddDedValidate orxValidate = new clsTempBulkEmpAddDedValidate();

            // Set up to catch SQLExceptions.
            try
            {
                // Validate the Details.
                if (orxValidate.ValidateTempBulkEmpAddDed(vdrTempBulkEmpAddDed,
                                                           ref rlsBLLMessage) == true)
                {
                    // Pass validated row to IODAL layer for save processing.
                    bolRetVal = odx.UpdateRow(vdrTempBulkEmpAddDed);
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
        /// back; this method only passes them on to the data layer.
        /// </summary>
        public bool UpdateRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
                                       ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn,
                                       ref SqlTransaction rtrn)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance variables for working with the IODAL class and the new validation class.
            clsDALTempBulkEmpAddDed odx = new clsDALTempBulkEmpAddDed();
            // Validation runs before the transactional update. A false result leaves the
            // transaction open and unchanged.
            clsTempBulkEmpAddDedValidate orxValidate = new clsTempBulkEmpAddDedValidate();

            // Set up to catch SQLExceptions.
            try
            {
                // Validate the Details.
                if (orxValidate.ValidateTempBulkEmpAddDed(vdrTempBulkEmpAddDed,
                                                           ref rlsBLLMessage) == true)
                {
                    // Pass validated row to IODAL layer for save processing.
                    bolRetVal = odx.UpdateRow(vdrTempBulkEmpAddDed,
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
        public bool SaveRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
                                    ref Int32 rintPKRowJustInserted,
                                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALTempBulkEmpAddDed odx = new clsDALTempBulkEmpAddDed();

            // SaveRow never calls the validation class and never adds to rlsBLLMessage; the row
            // goes straight to the data layer. Use InsertRow or UpdateRow when the checks must
            // run.
            try
            {
                // Call the appropriate method depending on whether we have a PK value.
                if (vdrTempBulkEmpAddDed.lngPKTempBulkEmpAddDed > 0)
                {
                    // A key greater than zero means the row already exists and is updated;
                    // rintPKRowJustInserted is not touched on this path.
                    bolRetVal = odx.UpdateRow(vdrTempBulkEmpAddDed);
                }
                else
                {
                    // A key of zero or less is treated as a new row. For example, a key of 0 or -1
                    // both lead to an insert, and the new key comes back through
                    // rintPKRowJustInserted.
                    bolRetVal = odx.InsertRow(vdrTempBulkEmpAddDed, ref rintPKRowJustInserted);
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
        public bool SaveRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
                                    ref Int32 rintPKRowJustInserted,
                                    ref List<clsBLLMessage> rlsBLLMessage,
                                    ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Define variables.
            Boolean bolRetVal = true;
            // Instance IODAL layer to do the work.
            clsDALTempBulkEmpAddDed odx = new clsDALTempBulkEmpAddDed();

            // The branch below depends only on lngPKTempBulkEmpAddDed, so a row given a positive
            // key on the client is updated, never inserted.
            try
            {
                // Call the appropriate method depending on whether we have a PK value.
                if (vdrTempBulkEmpAddDed.lngPKTempBulkEmpAddDed > 0)
                {
                    // Update on the caller's transaction; the pass-through key is left unchanged.
                    bolRetVal = odx.UpdateRow(vdrTempBulkEmpAddDed, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert on the caller's transaction; the new key is returned through
                    // rintPKRowJustInserted once the data layer sets it.
                    bolRetVal = odx.InsertRow(vdrTempBulkEmpAddDed, ref rintPKRowJustInserted,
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
    }
}
