using System;
using System.Data.SqlClient;
using DORVAVO;
using System.Xml.Serialization;
using System.Collections.Generic;
using Newtonsoft.Json;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer wrapper over clsDALNextInvoiceNumber. It follows the same pattern as
    /// clsPayASPP, with a new data-access object per call.
    /// </summary>
    public class clsNextInvoiceNumber
    {
        /// <summary>
        /// Fills rdtNextInvoiceNumber with the row keyed by vintPK.
        /// </summary>
        public bool GetNextInvoiceNumberRow(
            int vintPK,
            ref dstNextInvoiceNumber.tblNextInvoiceNumberDataTable rdtNextInvoiceNumber)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();

            // Attempt to call DALNextInvoiceNumber's SelectRow() with the given params
            // Catch errors
            try
            {
                // The table is passed by ref, and its contents are set by SelectRow.
                blnReturnValue = clsDALNextInvoiceNumberObject.SelectRow(
                    vintPK, ref rdtNextInvoiceNumber);
            }
            catch (SqlException SQLExceptionError)
            {
                // The false assignment is never seen by the caller, because the exception is
                // rethrown.
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Fills rdtNextInvoiceNumber with every row SelectRows returns.
        /// </summary>
        public bool GetNextInvoiceNumberRows(
            ref dstNextInvoiceNumber.tblNextInvoiceNumberDataTable rdtNextInvoiceNumber)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();

            // Attempt to call DALNextInvoiceNumber's SelectRows() with the given params
            // Catch errors
            try
            {
                // Whether an empty table counts as success depends on SelectRows.
                blnReturnValue = clsDALNextInvoiceNumberObject.SelectRows(
                    ref rdtNextInvoiceNumber);
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Deletes the single settings row keyed by vintPK. It runs no validation.
        /// </summary>
        public bool DeleteNextInvoiceNumberRow(int vintPK)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();

            // Attempt to call DALNextInvoiceNumber's DeleteRow()
            // with the given params
            // Catch errors
            try
            {
                // The result is only what DeleteRow reports.
                blnReturnValue = clsDALNextInvoiceNumberObject.DeleteRow(vintPK);
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Removes every row DeleteRows covers, with no filter.
        /// </summary>
        public bool DeleteNextInvoiceNumberRows()
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();

            // Attempt to call DALNextInvoiceNumber's DeleteRows()
            // with the given params
            // Catch errors
            try
            {
                // No validation or confirmation happens before this call.
                blnReturnValue = clsDALNextInvoiceNumberObject.DeleteRows();
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Validates first and inserts only if no check fails. The messages go into rlsBLLMessage.
        /// </summary>
        public bool InsertRow(
            dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();
            // Create a validator object
            clsNextInvoiceNumberValidate clsNextInvoiceNumberValidateObject = new clsNextInvoiceNumberValidate();

            // Attempt to call DALNextInvoiceNumber's InsertRow()
            // if validation succeeds
            // with the given params
            // Catch errors
            try
            {
                // Call validator
                if (clsNextInvoiceNumberValidateObject.ValidateNextInvoiceNumber(vdrNextInvoiceNumber, ref rlsBLLMessage))
                {
                    // The new key comes back in rintPKRowJustInserted. It is left unchanged when
                    // validation fails.
                    blnReturnValue = clsDALNextInvoiceNumberObject.InsertRow(vdrNextInvoiceNumber, ref rintPKRowJustInserted);
                }
                // Validator failed
                else
                {
                    // Invalid data returns false rather than throwing.
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Insert on the caller's connection and transaction. The caller commits or rolls back.
        /// </summary>
        public bool InsertRow(
            dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();
            // Create a validator object
            clsNextInvoiceNumberValidate clsNextInvoiceNumberValidateObject = new clsNextInvoiceNumberValidate();

            // Attempt to call DALNextInvoiceNumber's InsertRow()
            // if validation succeeds
            // with the given params
            // Catch errors
            try
            {
                // Call validator
                if (clsNextInvoiceNumberValidateObject.ValidateNextInvoiceNumber(vdrNextInvoiceNumber, ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by ref, so the caller keeps
                    // control of them.
                    blnReturnValue = clsDALNextInvoiceNumberObject.InsertRow(vdrNextInvoiceNumber, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                // Validator failed
                else
                {
                    // The transaction is left untouched on a validation failure.
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }



        /// <summary>
        /// Validates, then updates the row identified by its own key.
        /// </summary>
        public bool UpdateRow(
            dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();
            // Create a validator object
            clsNextInvoiceNumberValidate clsNextInvoiceNumberValidateObject = new clsNextInvoiceNumberValidate();

            // Attempt to call DALNextInvoiceNumber's UpdateRow()
            // if validation succeeds
            // with the given params
            // Catch errors
            try
            {
                // Call validator
                if (clsNextInvoiceNumberValidateObject.ValidateNextInvoiceNumber(vdrNextInvoiceNumber, ref rlsBLLMessage))
                {
                    // Runs only when the validator returns true.
                    blnReturnValue = clsDALNextInvoiceNumberObject.UpdateRow(vdrNextInvoiceNumber);
                }
                // Validator failed
                else
                {
                    // The reasons for failure are in rlsBLLMessage.
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Transactional update. rcnn and rtrn stay owned by the caller.
        /// </summary>
        public bool UpdateRow(
            dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();
            // Create a validator object
            clsNextInvoiceNumberValidate clsNextInvoiceNumberValidateObject = new clsNextInvoiceNumberValidate();

            // Attempt to call DALNextInvoiceNumber's UpdateRow()
            // if validation succeeds
            // with the given params
            // Catch errors
            try
            {
                // Call validator
                if (clsNextInvoiceNumberValidateObject.ValidateNextInvoiceNumber(vdrNextInvoiceNumber, ref rlsBLLMessage))
                {
                    // The change becomes permanent only when the caller commits rtrn.
                    blnReturnValue = clsDALNextInvoiceNumberObject.UpdateRow(vdrNextInvoiceNumber, ref rcnn, ref rtrn);
                }
                // Validator failed
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// A key greater than zero means update, and zero or less means insert. No validator runs,
        /// and rlsBLLMessage is not used.
        /// </summary>
        public bool SaveRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();


            // Attempt to call DALNextInvoiceNumber's UpdateRow() or InsertRow()
            // for the insert or update that takes
            // a row as a param
            // Catch errors
            try
            {
                // If it's a positive number, update
                if (vdrNextInvoiceNumber.lngPKNextInvoiceNumber > 0)
                {
                    // Record exists, update
                    blnReturnValue = clsDALNextInvoiceNumberObject.UpdateRow(vdrNextInvoiceNumber);
                }
                // Otherwise, insert
                else
                {
                    // Record doesn't already exist, insert
                    blnReturnValue = clsDALNextInvoiceNumberObject.InsertRow(vdrNextInvoiceNumber, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLExceptionError)
            {
                // Exceptions from either branch are rethrown unchanged.
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Transactional insert-or-update, using the same key rule and no validation.
        /// </summary>
        public bool SaveRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Create a database helper object
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();

            // Attempt to call DALNextInvoiceNumber's UpdateRow() or InsertRow()
            // for the insert or update that takes
            // a row as a param
            // Catch errors
            try
            {
                // If it's a positive number, update
                if (vdrNextInvoiceNumber.lngPKNextInvoiceNumber > 0)
                {
                    // Record exists, update
                    blnReturnValue = clsDALNextInvoiceNumberObject.UpdateRow(vdrNextInvoiceNumber, ref rcnn, ref rtrn);
                }
                // Otherwise, insert
                else
                {
                    // Record doesn't already exist, insert
                    blnReturnValue = clsDALNextInvoiceNumberObject.InsertRow(vdrNextInvoiceNumber, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLExceptionError)
            {
                // The caller's transaction is not rolled back here.
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }



        /// <summary>
        /// Fills rdtNextInvoiceNumber with the rows belonging to company vintFK.
        /// </summary>
        public bool GetRowsByFKCompany(
            int vintFK,
            ref dstNextInvoiceNumber.tblNextInvoiceNumberDataTable rdtNextInvoiceNumber)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();

            // Attempt to call DALNextInvoiceNumber's SelectByFKCompany() with the given params
            // Catch errors
            try
            {
                // Matching is done by SelectByFKCompany.
                blnReturnValue = clsDALNextInvoiceNumberObject.SelectByFKCompany(
                    vintFK, ref rdtNextInvoiceNumber);
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }


        /// <summary>
        /// Deletes every row for company vintFK. There is no validation.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // Create a return value, boolean type
            bool blnReturnValue = true;
            // Get the database helper object ready
            clsDALNextInvoiceNumber clsDALNextInvoiceNumberObject = new clsDALNextInvoiceNumber();

            // Attempt to call DALNextInvoiceNumber's DeleteByFKCompany()
            // with the given params
            // Catch errors
            try
            {
                // No rows matching is handled inside DeleteByFKCompany.
                blnReturnValue = clsDALNextInvoiceNumberObject.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLExceptionError)
            {
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }
            // Return true if we were able to get the record,
            // otherwise, return false
            return blnReturnValue;
        }

    }
}
