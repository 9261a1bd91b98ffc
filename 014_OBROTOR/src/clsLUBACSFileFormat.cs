/*
 * Business-layer access to the LUBACSFileFormat table: each method creates a new
 * DORVAVO.clsDALLUBACSFileFormat, passes its arguments through, and returns that call's boolean.
 * Reads fill a caller-owned typed DataTable by reference, and deletes target one primary key or
 * run with no filter. Inserts and updates run clsLUBACSFileFormatValidate.ValidateLUBACSFileFormat
 * first and reach the data layer only on true. SaveRow goes straight to the data layer, choosing
 * update or insert from lngPKLUBACSFileFormat. Overloads with a SqlConnection and SqlTransaction
 * forward both by reference and leave commit and rollback to the caller.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// No fields are declared, so an instance holds nothing between calls; creating a new one per
    /// use or reusing one behaves the same.
    /// </summary>
    public class clsLUBACSFileFormat
    {
        // get row by PK or all rows
        public bool GetLUBACSFileFormatRow(int vintPK, 
                ref dstLUBACSFileFormat.tblLUBACSFileFormatDataTable rdtLUBACSFileFormat)
        {
            // Overwritten by SelectRow's result inside the try, so the initial true is never
            // returned unchanged.
            bool getLUBACSFileFormat = true;

            var objDALLUBACSFileFormat = new DORVAVO.clsDALLUBACSFileFormat();
            // Both catch blocks rethrow, so a database or other failure reaches the caller as an
            // exception rather than as false.
            try

            { getLUBACSFileFormat = objDALLUBACSFileFormat.SelectRow(vintPK, ref rdtLUBACSFileFormat); }
            catch (SqlException sqlEx)
            {
                getLUBACSFileFormat = false;
                throw sqlEx;
            }
            catch (Exception ex)
            { 
                getLUBACSFileFormat = false;
                throw ex; 
            }

            return getLUBACSFileFormat;
        } // end GetLUBACSFileFormatRow
        
        /// <summary>
        /// Reads rows through SelectRows into rdtLUBACSFileFormat; with no key argument, what gets
        /// loaded depends only on the data layer.
        /// </summary>
        public bool GetLUBACSFileFormatRows(
                ref dstLUBACSFileFormat.tblLUBACSFileFormatDataTable rdtLUBACSFileFormat)
        {
            bool getLUBACSFileFormatRows = true;

            var objDALLUBACSFileFormat = new DORVAVO.clsDALLUBACSFileFormat();
            try
            {
                getLUBACSFileFormatRows = objDALLUBACSFileFormat.SelectRows(ref rdtLUBACSFileFormat);
            }
            catch (SqlException sqlEx)
            {
                getLUBACSFileFormatRows = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                getLUBACSFileFormatRows = false;
                throw ex;
            }

            return getLUBACSFileFormatRows;
        } // end GetLUBACSFileFormatRows


        // delete row by PK or all rows
        public bool DeleteLUBACSFileFormatRow(int vintPK)
        {
            // A single-key delete with no validation and no message list; its result is
            // DeleteRow's boolean unless an exception is rethrown.
            bool deleteLUBACSFileFormat = true;

            var objDALLUBACSFileFormat = new DORVAVO.clsDALLUBACSFileFormat();
            try

            { deleteLUBACSFileFormat = objDALLUBACSFileFormat.DeleteRow(vintPK); }
            catch (SqlException sqlEx)
            {
                deleteLUBACSFileFormat = false;
                throw sqlEx;
            }
            catch (Exception ex)
            { 
                deleteLUBACSFileFormat = false;
                throw ex; 
            }

            return deleteLUBACSFileFormat;
        } // end DeleteLUBACSFileFormatRow

        /// <summary>
        /// Runs the data layer's DeleteRows with no key, filter or guard in between, so calling
        /// this method is enough to trigger the unfiltered delete.
        /// </summary>
        public bool DeleteLUBACSFileFormatRows()
        {
            bool deleteLUBACSFileFormat = true;

            var objDALLUBACSFileFormat = new DORVAVO.clsDALLUBACSFileFormat();
            try { deleteLUBACSFileFormat = objDALLUBACSFileFormat.DeleteRows(); }
            catch (SqlException sqlEx)
            {
                deleteLUBACSFileFormat = false;
                throw sqlEx;
            }
            catch (Exception ex)
            { 
                deleteLUBACSFileFormat = false;
                throw ex; 
            }

            return deleteLUBACSFileFormat;
        } // end DeleteLUBACSFileFormatRows

        // insert row with Validation & Data Rules
        public bool InsertRow(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat,
                ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Worked case: when ValidateLUBACSFileFormat returns false the data layer is skipped,
            // rintPKRowJustInserted stays as passed in, and the method returns false.
            bool insertLUBACSFileFormat = true;
            var objDALLUBACSFileFormat = new DORVAVO.clsDALLUBACSFileFormat();
            var objValidLUBACSFileFormat = new clsLUBACSFileFormatValidate();
            try
            {
                // Run Validate/Data Rules Here:
                if (objValidLUBACSFileFormat.ValidateLUBACSFileFormat(vdrLUBACSFileFormat, ref  rlsBLLMessage))
                {
                    // Runs only after validation passes; the new key comes back through
                    // rintPKRowJustInserted, which goes by reference.
                    insertLUBACSFileFormat = objDALLUBACSFileFormat.InsertRow(
                        vdrLUBACSFileFormat, ref rintPKRowJustInserted);
                }
                else 
                { insertLUBACSFileFormat = false; }
            }
            catch (SqlException sqlEx)
            {
                insertLUBACSFileFormat = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                insertLUBACSFileFormat = false;
                throw ex;
            }

            return insertLUBACSFileFormat;
        } // end InsertLUBACSFileFormat

        /// <summary>
        /// Validation still runs before any database work. On success the caller's connection and
        /// transaction are forwarded by reference to the data layer's InsertRow, and this method
        /// never commits or rolls back.
        /// </summary>
        public bool InsertRow(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat,
                ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Overloaded for use with transactioning
            bool insertLUBACSFileFormat = true;
            var objDALLUBACSFileFormat =
                        new DORVAVO.clsDALLUBACSFileFormat();
            var objValidLUBACSFileFormat = new clsLUBACSFileFormatValidate();
            try
            {
                // Run Validate/Data Rules Here:
                if (objValidLUBACSFileFormat.ValidateLUBACSFileFormat(vdrLUBACSFileFormat, ref  rlsBLLMessage))
                {
                    insertLUBACSFileFormat = objDALLUBACSFileFormat.InsertRow(
                                vdrLUBACSFileFormat, ref rintPKRowJustInserted,
                                ref rcnn, ref rtrn);
                }
                else { insertLUBACSFileFormat = false; }
            }
            catch (SqlException sqlEx)
            {
                insertLUBACSFileFormat = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                insertLUBACSFileFormat = false;
                throw ex;
            }

            return insertLUBACSFileFormat;
        } // end InsertLUBACSFileFormat Overload for use with transactioning

        // update row with Validation & Data Rules
        public bool UpdateRow(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // A false from ValidateLUBACSFileFormat ends the method with false before the data
            // layer's UpdateRow is called.
            bool updateLUBACSFileFormat = true;
            var objDALLUBACSFileFormat = new DORVAVO.clsDALLUBACSFileFormat();
            var objValidLUBACSFileFormat = new clsLUBACSFileFormatValidate();
            try
            {
                if (objValidLUBACSFileFormat.ValidateLUBACSFileFormat(vdrLUBACSFileFormat, ref  rlsBLLMessage))
                {
                    // The whole row goes to the data layer, with no separate key argument.
                    updateLUBACSFileFormat = objDALLUBACSFileFormat.UpdateRow(vdrLUBACSFileFormat);
                }
                else
                { updateLUBACSFileFormat = false; }
            }
            catch (SqlException sqlEx)
            {
                updateLUBACSFileFormat = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                updateLUBACSFileFormat = false;
                throw ex;
            }

            return updateLUBACSFileFormat;
        } // end bool UpdateRow

        /// <summary>
        /// Same validation gate as the UpdateRow above; the only difference is that the caller's
        /// connection and transaction are passed through by reference.
        /// </summary>
        public bool UpdateRow(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat, 
                ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // overloaded for transactioning
            bool updateLUBACSFileFormat = true;
            var objDALLUBACSFileFormat = new DORVAVO.clsDALLUBACSFileFormat();
            var objValidLUBACSFileFormat = new clsLUBACSFileFormatValidate();
            try
            {
                if (objValidLUBACSFileFormat.ValidateLUBACSFileFormat(vdrLUBACSFileFormat, ref  rlsBLLMessage))
                {
                    updateLUBACSFileFormat = objDALLUBACSFileFormat.UpdateRow(
                            vdrLUBACSFileFormat, ref rcnn, ref rtrn);
                }
                else
                { updateLUBACSFileFormat = false; }
            }
            catch (SqlException sqlEx)
            {
                updateLUBACSFileFormat = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                updateLUBACSFileFormat = false;
                throw ex;
            }

            // Either the data layer's result or false from a failed validation; exceptions skip
            // this line.
            return updateLUBACSFileFormat;
        } // end bool UpdateRow -- overloaded for transactioning


        /// <summary>
        /// Picks the write from the row's key and calls the data layer directly, with no validator
        /// run first.
        /// </summary>
        public bool SaveRow(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat,
        ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool saveLUBACSFileFormat = true;
            var objDALLUBACSFileFormat = new DORVAVO.clsDALLUBACSFileFormat();
            try
            {
                // Worked case: a key of 12 means an existing row and calls UpdateRow, leaving
                // rintPKRowJustInserted unchanged, while a key of 0 or below calls InsertRow,
                // which gets rintPKRowJustInserted by reference.
                if (vdrLUBACSFileFormat.lngPKLUBACSFileFormat > 0)
                { saveLUBACSFileFormat = objDALLUBACSFileFormat.UpdateRow(vdrLUBACSFileFormat); }
                else
                {
                    saveLUBACSFileFormat = objDALLUBACSFileFormat.InsertRow(
                            vdrLUBACSFileFormat, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlEx)
            {
                saveLUBACSFileFormat = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                saveLUBACSFileFormat = false;
                throw ex;
            }

            return saveLUBACSFileFormat;
        } // end SaveLUBACSFileFormat

        /// <summary>
        /// Transaction form of SaveRow: the same key test decides the branch, and both the update
        /// and the insert receive the caller's connection and transaction by reference.
        /// </summary>
        public bool SaveRow(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat,
                ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool saveLUBACSFileFormat = true;
            var objDALLUBACSFileFormat = new DORVAVO.clsDALLUBACSFileFormat();
            try
            {
                if (vdrLUBACSFileFormat.lngPKLUBACSFileFormat > 0)
                {
                    saveLUBACSFileFormat = objDALLUBACSFileFormat.UpdateRow(
                            vdrLUBACSFileFormat, ref rcnn, ref rtrn);
                }
                else
                {
                    saveLUBACSFileFormat = objDALLUBACSFileFormat.InsertRow(
                            vdrLUBACSFileFormat, ref rintPKRowJustInserted,
                            ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlEx)
            {
                saveLUBACSFileFormat = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                saveLUBACSFileFormat = false;
                throw ex;
            }

            // Reached only on a normal exit, so this is the result of whichever data-layer call
            // the branch made.
            return saveLUBACSFileFormat;
        } // end SaveLUBACSFileFormat

    }  // end class
} // end namespace
