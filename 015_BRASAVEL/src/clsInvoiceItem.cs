using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Class containing methods to access the database and 
    /// manipulate invoice item data in the database.
    /// This class is specific to the table tblInvoiceItem
    /// and its purpose is to read data from the table and delete 
    /// and insert InvoiceItem rows.
    /// This class calls a DAL object to read and 
    /// write the data to and from the database using Command and DataAdapter objects.
    /// This class is located on the business-rule layer (BLL).
    /// The data-access layer (DAL) contains the low-level data-access code.
    /// </summary>
    public class clsInvoiceItem
    {
        /// <summary>
        /// This method sets the row defaults by setting all columns to a default value.
        /// </summary>
        /// <param name="rdrInvoiceItem">
        /// The typed dataset row to set the defaults.
        /// </param>
        /// <returns>True if no error occurs when setting defaults or false otherwise.</returns> 
        public bool SetRowDefaults(ref dstInvoiceItem.tblInvoiceItemRow rdrInvoiceItem)
        {
            // The flag stays true unless an exception occurs, and an exception is rethrown, so a
            // normal return is always true.
            bool blnSuccessful = true;

            try
            {
                // The invoice foreign key is zeroed, so the caller must set a real invoice key
                // before saving.
                rdrInvoiceItem.lngFKInvoice = 0;
                // Setting an empty string instead of leaving the column null lets the typed
                // accessor read it without a null exception.
                rdrInvoiceItem.strName = "";
                rdrInvoiceItem.dblVATRate = 0;
                rdrInvoiceItem.dblRate = 0;
                rdrInvoiceItem.dblQuantity = 0;
                rdrInvoiceItem.dblAmount = 0;
                // The amount type is stored as a number and defaults to the value 0.
                rdrInvoiceItem.lngenmAmountType = 0;
                // The subtotal and VAT default to zero and are not calculated here from rate,
                // quantity or VAT rate.
                rdrInvoiceItem.dblSubTotal = 0;
                rdrInvoiceItem.dblVAT = 0;
                // New items default to not discountable.
                rdrInvoiceItem.blnDiscountable = false;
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
        /// This method is used to select a row from the table tblInvoiceItem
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
        /// <param name="vintPK">The primary key for the table InvoiceItem</param>
        /// <param name="rdtInvoiceItem">
        /// A typed data set that has a InvoiceItem
        /// table of rows in it for specific primary key.
        /// Each class in the business rule layer has a typed dataset.
        /// </param>
        /// <returns>True if no error occurs when getting the database row or false otherwise.</returns>
        public bool GetInvoiceItemRow(int vintPK, ref dstInvoiceItem.tblInvoiceItemDataTable rdtInvoiceItem)
        {
            bool blnSuccessful = true;

            var objclsDALInvoiceItem = new clsDALInvoiceItem();

            try
            {
                // The caller's typed table receives the row with this primary key.
                blnSuccessful = objclsDALInvoiceItem.SelectRow(vintPK, ref rdtInvoiceItem);
            }
            catch (SqlException SQLex)
            {
                // The flag change is lost because the exception is rethrown at once.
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
        /// This method gets all rows from the table tblInvoiceItem that are in the database.
        /// </summary>
        /// <param name="rdtInvoiceItem">
        /// A typed dataset that will have the table of rows in it.
        /// Each BLL module has a typed dataset class 
        /// associated to it for database access.
        /// </param>
        /// <returns>True if no error occurs when getting the database rows or false otherwise.</returns>
        public bool GetInvoiceItemRows(ref dstInvoiceItem.tblInvoiceItemDataTable rdtInvoiceItem)
        {
            bool blnSuccessful = true;

            var objclsDALInvoiceItem = new clsDALInvoiceItem();

            try
            {
                // Reads all invoice items for every invoice; GetRowsByFKInvoice limits the read to
                // one invoice.
                blnSuccessful = objclsDALInvoiceItem.SelectRows(ref rdtInvoiceItem);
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
        /// This method deletes from a table tblInvoiceItem a row 
        /// by specifying the primary-key.
        /// </summary>
        /// <param name="vintPK">The primary key column for the table tblInvoiceItem</param>
        /// <returns>True if no error occurs when deleting the database row or false otherwise.</returns>
        public bool DeleteInvoiceItemRow(int vintPK)
        {
            bool blnSuccessful = true;

            var objclsDALInvoiceItem = new clsDALInvoiceItem();

            try
            {
                // Deletes one item by primary key with no validation or check on the parent
                // invoice.
                blnSuccessful = objclsDALInvoiceItem.DeleteRow(vintPK);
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
        /// This method deletes all the rows in a table tblInvoiceItem.
        /// </summary>
        /// <returns>True if no error occurs when deleting the database table or false otherwise.</returns>
        public bool DeleteInvoiceItemRows()
        {
            bool blnSuccessful = true;

            var objclsDALInvoiceItem = new clsDALInvoiceItem();

            try
            {
                // Removes every invoice item for all invoices.
                blnSuccessful = objclsDALInvoiceItem.DeleteRows();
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
        /// This method inserts a row into the table tblInvoiceItem.
        /// </summary>
        /// <param name="vdrInvoiceItem">
        /// A typed data set row object containing the 
        /// InvoiceItem table of rows in it.
        /// </param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <returns>True if no error occurs when inserting a row or false otherwise.</returns>
        public bool InsertRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            var objclsDALInvoiceItem = new clsDALInvoiceItem();
            var objclsInvoiceItemValidate = new clsInvoiceItemValidate();

            try
            {
                // Validation messages go into the caller's list; the insert is skipped when
                // validation fails.
                if (objclsInvoiceItemValidate.ValidateInvoiceItem(vdrInvoiceItem, ref rlsBLLMessage))
                {
                    // The new key is returned through rintPKRowJustInserted only after a
                    // successful validation.
                    blnSuccessful = objclsDALInvoiceItem.InsertRow
                    (vdrInvoiceItem, ref rintPKRowJustInserted);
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
        /// This method inserts a row into the table tblInvoiceItem.
        /// </summary>
        /// <param name="vdrInvoiceItem">
        /// A typed data set row object containing the 
        /// InvoiceItem table of rows in it.
        /// </param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <param name="rcnn">The data adapter connection.</param>
        /// <param name="rtrn">The data adapter transaction.</param>
        /// <returns>True if no error occurs when inserting a row or false otherwise.</returns>
        public bool InsertRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;

            var objclsDALInvoiceItem = new clsDALInvoiceItem();
            var objclsInvoiceItemValidate = new clsInvoiceItemValidate();

            try
            {
                // A failed validation returns false without touching the caller's transaction.
                if (objclsInvoiceItemValidate.ValidateInvoiceItem(vdrInvoiceItem, ref rlsBLLMessage))
                {
                    // The insert runs on the caller's connection and transaction so it commits
                    // with the rest of that work.
                    blnSuccessful = objclsDALInvoiceItem.InsertRow
                        (vdrInvoiceItem, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// This method updates a row in the table tblInvoiceItem.  
        /// The row to update is located by its primary key.
        /// </summary>
        /// <param name="vdrInvoiceItem">
        /// A typed data set row object containing the InvoiceItem 
        /// table of rows in it.
        /// </param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <returns>True if no error occurs when updating a row or false otherwise.</returns>
        public bool UpdateRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            var objclsDALInvoiceItem = new clsDALInvoiceItem();
            var objclsInvoiceItemValidate = new clsInvoiceItemValidate();

            try
            {
                // The update is guarded by validation, so a rejected row is never written.
                if (objclsInvoiceItemValidate.ValidateInvoiceItem(vdrInvoiceItem, ref rlsBLLMessage))
                {
                    blnSuccessful = objclsDALInvoiceItem.UpdateRow
                        (vdrInvoiceItem);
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
        /// This method updates a row in the table tblInvoiceItem.  
        /// The row to update is located by its primary key.
        /// </summary>
        /// <param name="vdrInvoiceItem">
        /// A typed data set row object containing the InvoiceItem 
        /// table of rows in it.
        /// </param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <param name="rcnn">The data adapter connection.</param>
        /// <param name="rtrn">The data adapter transaction.</param>
        /// <returns>True if no error occurs when updating a row or false otherwise.</returns>
        public bool UpdateRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;

            var objclsDALInvoiceItem = new clsDALInvoiceItem();
            var objclsInvoiceItemValidate = new clsInvoiceItemValidate();

            try
            {
                if (objclsInvoiceItemValidate.ValidateInvoiceItem(vdrInvoiceItem, ref rlsBLLMessage))
                {
                    // Runs inside the caller's transaction; nothing is committed here.
                    blnSuccessful = objclsDALInvoiceItem.UpdateRow
                        (vdrInvoiceItem, ref rcnn, ref rtrn);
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
        /// This method saves (inserts or updates) a row in the table tblInvoiceItem.  
        /// </summary>
        /// <param name="vdrInvoiceItem">
        /// A typed data set row object containing the InvoiceItem 
        /// table of rows in it.
        /// </param>
        /// <param name="rintPKRowJustInserted">
        /// Set the PK for the row just inserted (used by insert function only).
        /// </param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <returns>True if no error given when saving a row or false otherwise.</returns>
        public bool SaveRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            try
            {
                // A primary key above zero means update, otherwise insert; zero is the value a new
                // row carries before saving.
                if (vdrInvoiceItem.lngPKInvoiceItem > 0)
                {
                    // Unlike the other classes' SaveRow, this calls this class's own UpdateRow, so
                    // validation runs and messages reach the caller's list.
                    blnSuccessful = UpdateRow(vdrInvoiceItem, ref rlsBLLMessage);
                }
                else
                {
                    // Going through InsertRow validates the row first and sets
                    // rintPKRowJustInserted only when the insert runs.
                    blnSuccessful = InsertRow(vdrInvoiceItem, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// This method saves (inserts or updates) a row in the table tblInvoiceItem.  
        /// </summary>
        /// <param name="vdrInvoiceItem">
        /// A typed data set row object containing the InvoiceItem 
        /// table of rows in it.
        /// </param>
        /// <param name="rintPKRowJustInserted">
        /// Set the PK for the row just inserted (used by insert function only).
        /// </param>
        /// <param name="rlsBLLMessage">List of business rule error message.</param>
        /// <param name="rcnn">The data adapter connection.</param>
        /// <param name="rtrn">The data adapter transaction.</param>
        /// <returns>True if no error given when saving a row or false otherwise.</returns>
        public bool SaveRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;

            try
            {
                // Same update-or-insert rule by primary key, inside the caller's transaction.
                if (vdrInvoiceItem.lngPKInvoiceItem > 0)
                {
                    // Calls the validating transactional UpdateRow, so a rejected row returns
                    // false without writing.
                    blnSuccessful = UpdateRow(vdrInvoiceItem, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // Calls the validating transactional InsertRow; the new key comes back by ref
                    // only on this branch.
                    blnSuccessful = InsertRow(vdrInvoiceItem, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// This method gets all the rows in a table tblInvoiceItem by a specific foreign key.
        /// </summary>
        /// <param name="vintFK">
        /// The foreign key that links this table to the invoice table so the FK of the invoice 
        /// must be passed in to be able to find the invoice item rows for an invoice.
        /// </param>
        /// <param name="rdtInvoiceItem">
        /// The typed data set that will have the the database rows in it.
        /// Each class in the BLL should have its typed dataset that it uses.
        /// </param>
        /// <returns>True if no error occurs when getting the database row or false otherwise.</returns>
        public bool GetRowsByFKInvoice(int vintFK, ref dstInvoiceItem.tblInvoiceItemDataTable rdtInvoiceItem)
        {
            bool blnSuccessful = true;

            var objclsDALInvoiceItem = new clsDALInvoiceItem();

            try
            {
                // Fills the table with every item whose invoice foreign key equals vintFK; an
                // invoice with no items adds no rows.
                blnSuccessful = objclsDALInvoiceItem.SelectByFKInvoice(vintFK, ref rdtInvoiceItem);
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
        /// This method deletes all the rows in a table tblInvoiceItem by a specific foreign key.
        /// Because invoice item rows are dependents on a invoice, this method is useful
        /// for deleting multiple invoice item rows with a specific foreign key without
        /// deleting each invoice item row.  Foreign keys do not total uniquely identify
        /// a row in the database so a specific foreign key could be used to delete multiple rows.
        /// </summary>
        /// <param name="vintFK">
        /// This foreign key that links this table to the invoice table so the FK of the invoice 
        /// must be passed in to be able to find the invoice item rows for an invoice.
        /// </param>
        /// <returns>True if no error occurs when deleting all the rows or false otherwise.</returns>
        public bool DeleteRowsByFKInvoice(int vintFK)
        {
            bool blnSuccessful = true;

            var objclsDALInvoiceItem = new clsDALInvoiceItem();

            try
            {
                // Deletes every item belonging to the given invoice in one call, whether that is
                // none, one or many.
                blnSuccessful = objclsDALInvoiceItem.DeleteByFKInvoice(vintFK);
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
