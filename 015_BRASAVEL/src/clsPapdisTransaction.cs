using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Class containing methods to access the database and 
    /// manipulate Papdis transaction data in the database.
    /// This class is specific to the table tblPapdisTransaction
    /// and its purpose is to read data from the table and delete 
    /// and insert PapdisTransaction rows.
    /// This class calls a DAL object to read and 
    /// write the data to and from the database using Command and DataAdapter objects.
    /// This class is located on the business-rule layer (BLL).
    /// The data-access layer (DAL) contains the low-level data-access code.
    /// </summary>
    public class clsPapdisTransaction
    {
        /// <summary>
        /// This method is used to select a row from the table tblPapdisTransaction
        /// by specifying the primary-key.
        /// Each business logic and data access layer has its own folder
        /// and all the classes in this layer must have the same namespace
        /// to have correct access to typed data sets in this layer and lower layers.
        /// The BRASAVEL is the name of folder containing business-rule layer classes
        /// that are specific this payment method.
        /// This name-space has 1718 suffix to differentiate it 
        /// from other TALMEVIK financial-year versions.
        /// The configuration data for each financial year is
        /// stored in a separate version of the SQL-Server database like NORSAVEL, NORSAVEL.
        /// The 1718 suffix shows this payment class is for 2017/2018 financial year.
        /// </summary>
        /// <param name="vintPK">The primary key for the table PapdisTransaction</param>
        /// <param name="rdtPapdisTransaction">
        /// A typed data set that has a PapdisTransaction
        /// table of rows in it for specific primary key.
        /// Each class in the business rule layer has a typed dataset.
        /// </param>
        /// <returns>True if no error occurs when getting the database row or false otherwise.</returns>
        public bool GetPapdisTransactionRow(int vintPK, ref dstPapdisTransaction.tblPapdisTransactionDataTable rdtPapdisTransaction)
        {
            // The flag starts true and is only overwritten by the DAL result, so the return value
            // is whatever the DAL select reports.
            bool blnSuccessful = true;

            // A new DAL object is created per call, so no state is shared between calls on this
            // class.
            var objclsDALPapdisTransaction = new clsDALPapdisTransaction();

            try
            {
                // The data table is passed by ref, so the DAL fills the caller's table; the caller
                // must supply a table instance of the typed dataset.
                blnSuccessful = objclsDALPapdisTransaction.SelectRow(vintPK, ref rdtPapdisTransaction);
            }
            catch (SqlException SQLex)
            {
                // Setting the flag here has no effect on the caller, because the exception is
                // rethrown before the return is reached.
                blnSuccessful = false;
                // Rethrowing with throw SQLex resets the stack trace to this line, so the original
                // DAL frame is lost from the trace the caller sees.
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                // Any other exception is rethrown the same way, so this method never turns an
                // exception into a false return.
                throw ex;
            }
            return (blnSuccessful);
        }
        /// <summary>
        /// This method gets all rows from the table tblPapdisTransaction that are in the database.
        /// </summary>
        /// <param name="rdtPapdisTransaction">
        /// A typed dataset that will have the table of rows in it.
        /// Each BLL module has a typed dataset class 
        /// associated to it for database access.
        /// </param>
        /// <returns>True if no error occurs when getting the database rows or false otherwise.</returns>
        public bool GetPapdisTransactionRows(ref dstPapdisTransaction.tblPapdisTransactionDataTable rdtPapdisTransaction)
        {
            bool blnSuccessful = true;

            var objclsDALPapdisTransaction = new clsDALPapdisTransaction();

            try
            {
                // Reads every row of the table with no filter, so the size of the result grows
                // with the whole table.
                blnSuccessful = objclsDALPapdisTransaction.SelectRows(ref rdtPapdisTransaction);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            return (blnSuccessful);
        }
        /// <summary>
        /// This method deletes from a table tblPapdisTransaction a row 
        /// by specifying the primary-key.
        /// </summary>
        /// <param name="vintPK">The primary key column for the table tblPapdisTransaction</param>
        /// <returns>True if no error occurs when deleting the database row or false otherwise.</returns>
        public bool DeletePapdisTransactionRow(int vintPK)
        {
            bool blnSuccessful = true;

            var objclsDALPapdisTransaction = new clsDALPapdisTransaction();

            try
            {
                // Only the row with this primary key is removed; no validation runs before the
                // delete.
                blnSuccessful = objclsDALPapdisTransaction.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            return (blnSuccessful);
        }
        /// <summary>
        /// This method deletes all the rows in a table tblPapdisTransaction.
        /// </summary>
        /// <returns>True if no error occurs when deleting the database table or false otherwise.</returns>
        public bool DeletePapdisTransactionRows()
        {
            bool blnSuccessful = true;

            var objclsDALPapdisTransaction = new clsDALPapdisTransaction();

            try
            {
                // Every row in the table is removed with no filter and no validation, so callers
                // must be sure a full clear is intended.
                blnSuccessful = objclsDALPapdisTransaction.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            return (blnSuccessful);
        }
        /// <summary>
        /// This method inserts a row into the table tblPapdisTransaction.
        /// </summary>
        /// <param name="vdrPapdisTransaction">
        /// A typed data set row object containing the 
        /// PapdisTransaction table of rows in it.
        /// </param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <returns>True if no error occurs when inserting a row or false otherwise.</returns>
        public bool InsertRow(dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            var objclsDALPapdisTransaction = new clsDALPapdisTransaction();
            // Validation runs before any database call, so an invalid row never reaches the DAL
            // insert.
            var objclsPapdisTransactionValidate = new clsPapdisTransactionValidate();

            try
            {
                // The validator adds its messages to the caller's list through the ref parameter,
                // so the caller reads the reasons for a false return from that list.
                if (objclsPapdisTransactionValidate.ValidatePapdisTransaction(vdrPapdisTransaction, ref rlsBLLMessage))
                {
                    // The new primary key comes back only through the ref parameter and is set
                    // only when this branch runs.
                    blnSuccessful = objclsDALPapdisTransaction.InsertRow
                    (vdrPapdisTransaction, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure returns false without throwing, unlike a database
                    // failure, which throws.
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            return (blnSuccessful);
        }
        /// <summary>
        /// This method inserts a row into the table tblPapdisTransaction.
        /// </summary>
        /// <param name="vdrPapdisTransaction">
        /// A typed data set row object containing the 
        /// PapdisTransaction table of rows in it.
        /// </param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <param name="rcnn">The data adapter connection.</param>
        /// <param name="rtrn">The data adapter transaction.</param>
        /// <returns>True if no error occurs when inserting a row or false otherwise.</returns>
        public bool InsertRow(dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;

            var objclsDALPapdisTransaction = new clsDALPapdisTransaction();
            var objclsPapdisTransactionValidate = new clsPapdisTransactionValidate();

            try
            {
                // Same validation gate as the non-transactional insert; a false here leaves the
                // shared transaction untouched, so the caller decides whether to roll back.
                if (objclsPapdisTransactionValidate.ValidatePapdisTransaction(vdrPapdisTransaction, ref rlsBLLMessage))
                {
                    // The caller's connection and transaction are passed through, so this insert
                    // commits or rolls back together with the other work in that transaction.
                    blnSuccessful = objclsDALPapdisTransaction.InsertRow
                        (vdrPapdisTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            return (blnSuccessful);
        }
        /// <summary>
        /// This method updates a row in the table tblPapdisTransaction.  
        /// The row to update is located by its primary key.
        /// </summary>
        /// <param name="vdrPapdisTransaction">
        /// A typed data set row object containing the PapdisTransaction 
        /// table of rows in it.
        /// </param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <returns>True if no error occurs when updating a row or false otherwise.</returns>
        public bool UpdateRow(dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            var objclsDALPapdisTransaction = new clsDALPapdisTransaction();
            var objclsPapdisTransactionValidate = new clsPapdisTransactionValidate();

            try
            {
                // The row is validated before update, so an invalid row leaves the stored row
                // unchanged.
                if (objclsPapdisTransactionValidate.ValidatePapdisTransaction(vdrPapdisTransaction, ref rlsBLLMessage))
                {
                    // The DAL locates the row to update by the primary key held in the row itself.
                    blnSuccessful = objclsDALPapdisTransaction.UpdateRow
                        (vdrPapdisTransaction);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            return (blnSuccessful);
        }
        /// <summary>
        /// This method updates a row in the table tblPapdisTransaction.  
        /// The row to update is located by its primary key.
        /// </summary>
        /// <param name="vdrPapdisTransaction">
        /// A typed data set row object containing the PapdisTransaction 
        /// table of rows in it.
        /// </param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <param name="rcnn">The data adapter connection.</param>
        /// <param name="rtrn">The data adapter transaction.</param>
        /// <returns>True if no error occurs when updating a row or false otherwise.</returns>
        public bool UpdateRow(dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;

            var objclsDALPapdisTransaction = new clsDALPapdisTransaction();
            var objclsPapdisTransactionValidate = new clsPapdisTransactionValidate();

            try
            {
                // On validation failure nothing is written inside the caller's transaction and
                // false is returned.
                if (objclsPapdisTransactionValidate.ValidatePapdisTransaction(vdrPapdisTransaction, ref rlsBLLMessage))
                {
                    // The update joins the caller's transaction, so it is not committed until the
                    // caller commits.
                    blnSuccessful = objclsDALPapdisTransaction.UpdateRow
                        (vdrPapdisTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            return (blnSuccessful);
        }
        /// <summary>
        /// This method saves (inserts or updates) a row in the table tblPapdisTransaction.  
        /// </summary>
        /// <param name="vdrPapdisTransaction">
        /// A typed data set row object containing the PapdisTransaction 
        /// table of rows in it.
        /// </param>
        /// <param name="rintPKRowJustInserted">
        /// Set the PK for the row just inserted (used by insert function only).
        /// </param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <returns>True if no error given when saving a row or false otherwise.</returns>
        public bool SaveRow(dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            try
            {
                // A primary key above zero means the row already exists and is updated; zero or
                // negative means a new row, which is inserted.
                if (vdrPapdisTransaction.lngPKPapdisTransaction > 0)
                {
                    // This path goes through UpdateRow, so the validator runs and fills the
                    // message list before any write.
                    blnSuccessful = UpdateRow(vdrPapdisTransaction, ref rlsBLLMessage);
                }
                else
                {
                    // The insert also runs validation; rintPKRowJustInserted is set only on this
                    // branch and is left unchanged on an update.
                    blnSuccessful = InsertRow(vdrPapdisTransaction, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            return (blnSuccessful);
        }
        /// <summary>
        /// This method saves (inserts or updates) a row in the table tblPapdisTransaction.  
        /// </summary>
        /// <param name="vdrPapdisTransaction">
        /// A typed data set row object containing the PapdisTransaction 
        /// table of rows in it.
        /// </param>
        /// <param name="rintPKRowJustInserted">
        /// Set the PK for the row just inserted (used by insert function only).
        /// </param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <param name="rcnn">The data adapter connection.</param>
        /// <param name="rtrn">The data adapter transaction.</param>
        /// <returns>True if no error given when saving a row or false otherwise.</returns>
        public bool SaveRow(dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;

            try
            {
                // Same update-or-insert rule by primary key, but both branches run inside the
                // caller's connection and transaction.
                if (vdrPapdisTransaction.lngPKPapdisTransaction > 0)
                {
                    blnSuccessful = UpdateRow(vdrPapdisTransaction, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // Validation runs here too, so a row with a primary key of zero or
                    // less is written only if it passes.
                    blnSuccessful = InsertRow(vdrPapdisTransaction, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }
            return (blnSuccessful);
        }
    }
}
