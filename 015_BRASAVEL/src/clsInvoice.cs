/*
 * Applies business rules to invoices on top of clsDALInvoice: inserts and updates are first
 * checked by clsInvoiceValidate, and SaveRow chooses between them from the row's key.
 * BuildInvoiceForCompany inserts a blank invoice and adds payroll processing, reprocessing and
 * nil-return items. The payslip counts from those items then size the company's regular charges.
 * It then sums the items, applies discount and VAT, numbers the invoice, and either updates or
 * deletes the blank row. Other methods change invoice status, copy an invoice into a negated
 * credit, and write exportable invoices to two CSV export layouts.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using GalneRen.Invoicing;
using GalneRen.Invoicing.Enums;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so every instance behaves the same. Several methods create a fresh
    /// clsInvoice just to call sibling methods, and each data call builds its own clsDALInvoice.
    /// Results go back as a bool for success plus ref parameters for the data, and exceptions are
    /// rethrown to the caller.
    /// </summary>
    public class clsInvoice
    {
        #region Property Row Defaults

        /// <summary>
        /// Writes an empty string, zero or the shared default date into each column it names, so a
        /// freshly created row has a value in those columns before it is saved or read.
        /// lngPKInvoice is not assigned here. Whether SaveRow later inserts or updates therefore
        /// depends on the key the row already carries. The row object is changed in place; the ref
        /// only lets the caller's variable be reassigned, which this method does not do.
        /// </summary>
        public bool SetRowDefaults(ref dstInvoice.tblInvoiceRow rdrInvoice)
        {
            // Starts true and is only cleared on the exception paths, which rethrow, so a caller
            // gets either true or an exception from this method.
            bool blnSettingDefaultsSuccessful = true;

            try
            {
                rdrInvoice.strInvoiceNumber = "";
                rdrInvoice.dblVATRate = 0;
                rdrInvoice.dblVAT = 0;
                rdrInvoice.dblDiscountAmount = 0;
                rdrInvoice.dblTotalGross = 0;
                rdrInvoice.dblTotalNet = 0;
                // Date columns get the data layer's default date as their "not set" value. Later
                // checks in this class compare dates against the GalneRen default-date constant of
                // the same name.
                rdrInvoice.dtmInvoiceDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrInvoice.dtmPaymentDueDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrInvoice.dtmDateSent = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // Enum-backed columns are stored as plain ints and start at 0 here until a caller
                // assigns a status, send method or invoice type.
                rdrInvoice.lngenmStatus = 0;
                rdrInvoice.lngenmSendMethod = 0;
                rdrInvoice.lngenmInvoiceType = 0;
                rdrInvoice.strInvoiceMessage = "";
                rdrInvoice.strCreditedInvoiceNumber = "";
                rdrInvoice.lngFKCompany = 0;
                rdrInvoice.strInvoicePrefix = "";
                rdrInvoice.strInvoiceSuffix = "";
                rdrInvoice.lngFKUserApproved = 0;
                rdrInvoice.lngFKUserSent = 0;
                rdrInvoice.lngFKUserCancelled = 0;
                rdrInvoice.dtmApproved = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrInvoice.dtmSent = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrInvoice.dtmPaid = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrInvoice.dtmCancelled = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrInvoice.lngFKUserPaid = 0;
                rdrInvoice.dtmDateCreated = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            }
            catch (SqlException err)
            {
                blnSettingDefaultsSuccessful = false;
                // A bare throw rethrows the caught exception with its original stack trace, so a
                // database error reaches the caller unchanged rather than being turned into a
                // false return.
                throw;
            }
            catch (Exception err)
            {
                blnSettingDefaultsSuccessful = false;
                throw;
            }

            return blnSettingDefaultsSuccessful;
        }
        #endregion

        #region General Row Retrieval Methods
        /// <summary>
        /// Loads one invoice by key into the caller's table through a new clsDALInvoice, and
        /// returns SelectRow's bool as it comes. Callers in this class index Rows[0] only after a
        /// true result, so true has to mean at least one row was loaded.
        /// </summary>
        public bool GetInvoiceRow(int vintPK, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new clsDALInvoice();

            try
            {
                // Passing the table by ref lets SelectRow fill it or replace the caller's table
                // object; callers read the result from the variable they passed in.
                blnFoundRows = clsInvoice.SelectRow(vintPK, ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Fills the caller's table with whatever SelectRows returns; no filter or paging is
        /// applied at this layer.
        /// </summary>
        public bool GetInvoiceRows(ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectRows(ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Deletes one invoice by key with no validation or status check at this layer.
        /// BuildInvoiceForCompany uses it to discard its blank invoice when the build is marked as
        /// failed.
        /// </summary>
        public bool DeleteInvoiceRow(int vintPK)
        {
            bool blnDeleted = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnDeleted = clsInvoice.DeleteRow(vintPK);
            }
            catch (SqlException err)
            {
                blnDeleted = false;
                throw;
            }
            catch (Exception err)
            {
                blnDeleted = false;
                throw;
            }

            return blnDeleted;
        }

        /// <summary>
        /// Calls DeleteRows with no arguments, so whatever that data-access method removes is
        /// removed without any check or filter here.
        /// </summary>
        public bool DeleteInvoiceRows()
        {
            bool blnDeleted = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnDeleted = clsInvoice.DeleteRows();
            }
            catch (SqlException err)
            {
                blnDeleted = false;
                throw;
            }
            catch (Exception err)
            {
                blnDeleted = false;
                throw;
            }

            return blnDeleted;
        }
        #endregion

        #region Row Storage Methods

        /// <summary>
        /// Validation runs first. ValidateInvoice receives the message list by ref, and when it
        /// returns false the DAL is never called, so the result is false and rintPKRowJustInserted
        /// keeps its incoming value. Only a row that passes reaches clsDALInvoice.InsertRow, which
        /// reports the new key through the ref parameter.
        /// </summary>
        public bool InsertRow(dstInvoice.tblInvoiceRow vdrInvoice, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowInserted = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();
            clsInvoiceValidate clsValidate = new clsInvoiceValidate();

            try
            {
                if (clsValidate.ValidateInvoice(vdrInvoice, ref rlsBLLMessage))
                {
                    blnRowInserted = clsInvoice.InsertRow(vdrInvoice, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRowInserted = false;
                }
            }
            catch (SqlException err)
            {
                blnRowInserted = false;
                throw;
            }
            catch (Exception err)
            {
                blnRowInserted = false;
                throw;
            }

            return blnRowInserted;
        }

        /// <summary>
        /// Uses the same validate-then-insert path as the overload above, but hands the caller's
        /// connection and transaction to the DAL so the insert joins a unit of work the caller
        /// owns. Nothing here commits or rolls back; after a false return or an exception, the
        /// caller decides what happens to the transaction.
        /// </summary>
        public bool InsertRow(dstInvoice.tblInvoiceRow vdrInvoice, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRowInserted = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();
            clsInvoiceValidate clsValidate = new clsInvoiceValidate();

            try
            {
                if (clsValidate.ValidateInvoice(vdrInvoice, ref rlsBLLMessage))
                {
                    blnRowInserted = clsInvoice.InsertRow(vdrInvoice, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRowInserted = false;
                }
            }
            catch (SqlException err)
            {
                blnRowInserted = false;
                throw;
            }
            catch (Exception err)
            {
                blnRowInserted = false;
                throw;
            }

            return blnRowInserted;
        }

        /// <summary>
        /// Validates before writing. An invalid row leaves the database untouched and returns
        /// false, with the validator's messages in rlsBLLMessage. The DAL receives the whole row,
        /// and no key is passed separately.
        /// </summary>
        public bool UpdateRow(dstInvoice.tblInvoiceRow vdrInvoice, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowUpdated = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();
            clsInvoiceValidate clsValidate = new clsInvoiceValidate();

            try
            {
                if (clsValidate.ValidateInvoice(vdrInvoice, ref rlsBLLMessage))
                {
                    blnRowUpdated = clsInvoice.UpdateRow(vdrInvoice);
                }
                else
                {
                    blnRowUpdated = false;
                }
            }
            catch (SqlException err)
            {
                blnRowUpdated = false;
                throw;
            }
            catch (Exception err)
            {
                blnRowUpdated = false;
                throw;
            }

            return blnRowUpdated;
        }

        /// <summary>
        /// Transaction-aware update. Like the matching insert overload, it neither opens, commits
        /// nor rolls back the transaction passed in.
        /// </summary>
        public bool UpdateRow(dstInvoice.tblInvoiceRow vdrInvoice, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRowUpdated = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();
            clsInvoiceValidate clsValidate = new clsInvoiceValidate();

            try
            {
                if (clsValidate.ValidateInvoice(vdrInvoice, ref rlsBLLMessage))
                {
                    blnRowUpdated = clsInvoice.UpdateRow(vdrInvoice, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRowUpdated = false;
                }
            }
            catch (SqlException err)
            {
                blnRowUpdated = false;
                throw;
            }
            catch (Exception err)
            {
                blnRowUpdated = false;
                throw;
            }

            return blnRowUpdated;
        }

        /// <summary>
        /// Chooses the write from the row's key: a lngPKInvoice of 57 goes to UpdateRow, while 0 or
        /// a negative value goes to InsertRow. rintPKRowJustInserted is only written on the insert
        /// path, so after an update it still holds whatever the caller passed.
        /// </summary>
        public bool SaveRow(dstInvoice.tblInvoiceRow vdrInvoice, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowSaved = true;

            try
            {
                if (vdrInvoice.lngPKInvoice > 0)
                {
                    blnRowSaved = UpdateRow(vdrInvoice, ref rlsBLLMessage);
                }
                else
                {
                    blnRowSaved = InsertRow(vdrInvoice, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException err)
            {
                blnRowSaved = false;
                throw;
            }
            catch (Exception err)
            {
                blnRowSaved = false;
                throw;
            }

            return blnRowSaved;
        }

        /// <summary>
        /// Transactional form of the same key-based choice. Both branches forward the caller's
        /// connection and transaction, so inserts and updates made through it can share one
        /// transaction.
        /// </summary>
        public bool SaveRow(dstInvoice.tblInvoiceRow vdrInvoice, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRowSaved = true;

            try
            {
                if (vdrInvoice.lngPKInvoice > 0)
                {
                    blnRowSaved = UpdateRow(vdrInvoice, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRowSaved = InsertRow(vdrInvoice, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException err)
            {
                blnRowSaved = false;
                throw;
            }
            catch (Exception err)
            {
                blnRowSaved = false;
                throw;
            }

            return blnRowSaved;
        }
        #endregion

        #region Foreign Key Row Retrieval Methods

        /// <summary>
        /// Thin pass-through: the bool and the filled table come straight from SelectByFKCompany,
        /// and no extra filtering happens here.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectByFKCompany(vintFK, ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Returns the invoices linked to one approving user, exactly as SelectByFKUserApproved
        /// reports them.
        /// </summary>
        public bool GetRowsByFKUserApproved(int vintFK, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectByFKUserApproved(vintFK, ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Returns the invoices linked to one sending user through SelectByFKUserSent, unchanged.
        /// </summary>
        public bool GetRowsByFKUserSent(int vintFK, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectByFKUserSent(vintFK, ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Returns the invoices linked to one cancelling user. The credit status change writes the
        /// same user column, so credited invoices can also match.
        /// </summary>
        public bool GetRowsByFKUserCancelled(int vintFK, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectByFKUserCancelled(vintFK, ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Returns the invoices linked to one paying user. The exports set this column when they
        /// mark invoices as transferred, so exported invoices match their exporting user.
        /// </summary>
        public bool GetRowsByFKUserPaid(int vintFK, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectByFKUserPaid(vintFK, ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }
        #endregion

        #region Delete Rows by Foreign Key

        /// <summary>
        /// Deletes all invoices of one company through DeleteByFKCompany, with no status check or
        /// validation at this layer.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnDeleted = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnDeleted = clsInvoice.DeleteByFKCompany(vintFK);
            }
            catch (SqlException err)
            {
                blnDeleted = false;
                throw;
            }
            catch (Exception err)
            {
                blnDeleted = false;
                throw;
            }

            return blnDeleted;
        }

        /// <summary>
        /// Deletes the invoices whose approving-user column matches the key, through
        /// DeleteByFKUserApproved.
        /// </summary>
        public bool DeleteRowsByFKUserApproved(int vintFK)
        {
            bool blnDeleted = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnDeleted = clsInvoice.DeleteByFKUserApproved(vintFK);
            }
            catch (SqlException err)
            {
                blnDeleted = false;
                throw;
            }
            catch (Exception err)
            {
                blnDeleted = false;
                throw;
            }

            return blnDeleted;
        }

        /// <summary>
        /// Deletes the invoices whose sending-user column matches the key, through
        /// DeleteByFKUserSent.
        /// </summary>
        public bool DeleteRowsByFKUserSent(int vintFK)
        {
            bool blnDeleted = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnDeleted = clsInvoice.DeleteByFKUserSent(vintFK);
            }
            catch (SqlException err)
            {
                blnDeleted = false;
                throw;
            }
            catch (Exception err)
            {
                blnDeleted = false;
                throw;
            }

            return blnDeleted;
        }

        /// <summary>
        /// Deletes the invoices whose cancelling-user column matches the key. That column is shared
        /// by cancelled and credited invoices.
        /// </summary>
        public bool DeleteRowsByFKUserCancelled(int vintFK)
        {
            bool blnDeleted = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnDeleted = clsInvoice.DeleteByFKUserCancelled(vintFK);
            }
            catch (SqlException err)
            {
                blnDeleted = false;
                throw;
            }
            catch (Exception err)
            {
                blnDeleted = false;
                throw;
            }

            return blnDeleted;
        }

        /// <summary>
        /// Deletes the invoices whose paying-user column matches the key, through
        /// DeleteByFKUserPaid.
        /// </summary>
        public bool DeleteRowsByFKUserPaid(int vintFK)
        {
            bool blnDeleted = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnDeleted = clsInvoice.DeleteByFKUserPaid(vintFK);
            }
            catch (SqlException err)
            {
                blnDeleted = false;
                throw;
            }
            catch (Exception err)
            {
                blnDeleted = false;
                throw;
            }

            return blnDeleted;
        }
        #endregion

        #region Data Retrieval

        /// <summary>
        /// Gets the current VAT rate as at the date provided.
        /// </summary>
        /// <param name="vdtmInvoiceDate">Invoice date to determine the rate.</param>
        /// <param name="rdblVATRate">Current VAT rate.</param>
        /// <returns>True if successful otherwise false.</returns>
        public bool GetCurrentVATRate(DateTime vdtmInvoiceDate, ref double rdblVATRate)
        {
            // Maps the date to a percentage through three consecutive ranges. Each range includes
            // its start and excludes its end, so a date exactly on a boundary takes the later
            // range's rate. The result is a percentage (20 means 20%), and callers divide it by
            // 100. A date before the first range gives 0 and false.
            bool blnTaskSuccessful = true;

            try
            {
                //01-12-2008 to 31-12-2009
                if (vdtmInvoiceDate >= new DateTime(2008, 12, 1) && vdtmInvoiceDate < new DateTime(2010, 1, 1))
                {
                    rdblVATRate = 15;
                }

                //01-01-2010 to 03-01-2011
                else if (vdtmInvoiceDate >= new DateTime(2010, 1, 1) && vdtmInvoiceDate < new DateTime(2011, 1, 4))
                {
                    rdblVATRate = 17.5;
                }

                //04-01-2011 to 
                else if (vdtmInvoiceDate >= new DateTime(2011, 1, 4))
                {
                    // The last range has no upper bound, so every date from its start onward gets
                    // 20.
                    rdblVATRate = 20;
                }
                else
                {
                    // Dates before the first range still write 0 into the ref parameter, so the
                    // caller does not keep an earlier rate.
                    rdblVATRate = 0;
                    blnTaskSuccessful = false;
                }
            }
            catch (Exception err)
            {
                blnTaskSuccessful = false;

                throw;
            }

            return blnTaskSuccessful;

        }
        /// <summary>
        /// Gets the invoice status by section.
        /// </summary>
        /// <param name="vobjPagingFilters">The paging filters.</param>
        /// <param name="rdtInvoiceStatus">The results of the query.</param>
        /// <returns></returns>
        public bool GetCompanyInvoiceStatusBySection(DORVAVO.clsDALFilters vobjPagingFilters, ref DORVAVO.Datasets.Extended.dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable rdtInvoiceStatus)
        {
            // Paging and filtering are done by the DAL from vobjPagingFilters; this method only
            // forwards the filters and the result table.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectCompanyInvoiceStatusBySection(vobjPagingFilters, ref rdtInvoiceStatus);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }


        /// <summary>
        /// Gets the latest invoice record
        /// </summary>
        /// <param name="rdtInvoice">Results of the query.</param>
        /// <returns>True if succesful otherwise false.</returns>
        public bool GetInvoiceLatestRecord(ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            // Forwards to SelecInvoiceLatestRecord. What counts as the latest row is decided by
            // that query, not here.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelecInvoiceLatestRecord(ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Gets the invoice latest invoice record for a company.
        /// </summary>
        /// <param name="vlngFKCompany">The company we are to get the invoiec for.</param>
        /// <param name="rdtInvoice">The invoice.</param>
        /// <returns></returns>
        public bool GetInvoiceLatestRecordForCompany(int vlngFKCompany, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            // GetLastInvoiceDateForCompany reads the invoice date from the first row this fills,
            // so that row is taken as the company's newest invoice.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectInvoiceLatestRecordForCompany(vlngFKCompany, ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Gets the latest invoice record by bureau.
        /// </summary>
        /// <param name="vlngPKContactBureau">The contact bureau PK.</param>
        /// <param name="rdtInvoice">The invoice.</param>
        /// <returns></returns>
        public bool GetInvoiceLatestRecordByBureau(int vlngPKContactBureau, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            // Feeds GetLatestInvoiceNumberByBureau, which reads the invoice number from Rows[0] of
            // the table filled here.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelecInvoiceLatestRecordByBureau(vlngPKContactBureau, ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Gets the invoice by invoice number.
        /// </summary>
        /// <param name="strInvoiceNumber">The invoice number.</param>
        /// <param name="rdtInvoice">The invoice.</param>
        /// <returns></returns>
        public bool GetInvoiceByInvoiceNumber(string strInvoiceNumber, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            // Passes the number as given, with no prefix or suffix handling at this layer; how the
            // match is made is up to SelectInvoiceByInvoiceNumber.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectInvoiceByInvoiceNumber(strInvoiceNumber, ref rdtInvoice);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Gets the invoice dashboard.
        /// </summary>
        /// <param name="rdtInvoiceDashboard">The table of results.</param>
        /// <returns></returns>
        public bool GetInvoiceDashboard(ref DORVAVO.Datasets.Extended.dstxInvoiceDashboard.vwInvoiceDashboardDataTable rdtInvoiceDashboard)
        {
            // Fills the dashboard view table straight from SelectInvoiceDashboard, with no filter
            // arguments.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectInvoiceDashboard(ref rdtInvoiceDashboard);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Gets the invoice distribution.
        /// </summary>
        /// <param name="rdtInvoiceDistribution">The table containing the results.</param>
        /// <returns></returns>
        public bool GetInvoiceDistribution(ref DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionDataTable rdtInvoiceDistribution)
        {
            // Fills the distribution view table straight from SelectInvoiceDistribution, with no
            // filter arguments.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectInvoiceDistribution(ref rdtInvoiceDistribution);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Gets the latest invoice number by bureau.
        /// </summary>
        /// <param name="vlngPKContactBureau">The contact bureau PK.</param>
        /// <param name="rstrInvoiceNumber">The latest invoice number.</param>
        /// <returns></returns>
        public bool GetLatestInvoiceNumberByBureau(int vlngPKContactBureau, ref string rstrInvoiceNumber)
        {
            // Returns only the bare strInvoiceNumber of the bureau's newest invoice, without
            // prefix or suffix, so GetNextInvoiceNumberByBureau can parse it as a number. When no
            // invoice is found the result is false and rstrInvoiceNumber keeps whatever the caller
            // passed.
            bool blnFoundRows = true;
            dstInvoice.tblInvoiceDataTable drLatestInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (GetInvoiceLatestRecordByBureau(vlngPKContactBureau, ref drLatestInvoice))
                {
                    dstInvoice.tblInvoiceRow drCurrentInvoice = (dstInvoice.tblInvoiceRow)drLatestInvoice.Rows[0];
                    rstrInvoiceNumber = drCurrentInvoice.strInvoiceNumber;
                }
                else
                {
                    blnFoundRows = false;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnFoundRows;
        }


        /// <summary>
        /// Gets the next invoice number by bureau.
        /// </summary>
        /// <param name="vlngPKContactBureau">The contact bureau PK.</param>
        /// <param name="rstrInvoiceNumber">The next invoice number.</param>
        /// <param name="rstrPrefix">The prefix for the bureau.</param>
        /// <param name="rstrSuffix">The suffix for the bureau.</param>
        /// <returns></returns>
        public bool GetNextInvoiceNumberByBureau(int vlngPKContactBureau, ref string rstrInvoiceNumber, ref string rstrPrefix, ref string rstrSuffix)
        {
            // The next number is the larger of the latest used number and the bureau's
            // lngInvoiceNumberSeed, plus one, zero-padded to the width of the latest number.
            // Example: latest "00123" with seed 50 gives 124, formatted with "D5" as "00124"; with
            // seed 200 it gives "00201". Prefix and suffix come from the bureau contact row, not
            // from the previous invoice.
            bool blnFoundRows = true;
            string strLatestInvoiceNumber = "";
            int intNextInvoiceNumber = 0;
            clsContact clsContact = new clsContact();
            dstContact.tblContactDataTable drContact = new dstContact.tblContactDataTable();

            try
            {
                if (GetLatestInvoiceNumberByBureau(vlngPKContactBureau, ref strLatestInvoiceNumber))
                {
                    // Only a latest number that IsNumber accepts is incremented. Otherwise the ref
                    // outputs keep their incoming values and the method still returns true.
                    if (GalneRen.Generic.clsMath.IsNumber(strLatestInvoiceNumber))
                    {
                        // Convert.ToInt32 throws OverflowException for values above 2147483647,
                        // and that exception leaves through the rethrowing catch below.
                        intNextInvoiceNumber = Convert.ToInt32(strLatestInvoiceNumber);

                        // A bureau key of 0 or less skips the seed and prefix lookup, so the
                        // number is just the latest plus one and the prefix and suffix stay as
                        // passed in.
                        if (vlngPKContactBureau > 0)
                        {
                            if (clsContact.GetContactRow(vlngPKContactBureau, ref drContact))
                            {
                                dstContact.tblContactRow drBureau = (dstContact.tblContactRow)drContact.Rows[0];

                                // The seed acts as a floor. It only replaces the parsed number
                                // when it is larger, so raising the seed moves the sequence
                                // forward, while a seed below the latest number has no effect.
                                if (drBureau.lngInvoiceNumberSeed > intNextInvoiceNumber)
                                {
                                    intNextInvoiceNumber = drBureau.lngInvoiceNumberSeed;
                                }

                                rstrPrefix = drBureau.strInvoicePrefix;
                                rstrSuffix = drBureau.strInvoiceSuffix;
                            }
                        }

                        intNextInvoiceNumber++;
                        // The "D" format pads with leading zeros to the given width and never
                        // truncates: 999 with "D3" becomes 1000 and is written as "1000".
                        rstrInvoiceNumber = intNextInvoiceNumber.ToString("D" + strLatestInvoiceNumber.Length);
                    }
                }
                else if (vlngPKContactBureau > 0)
                {
                    // With no earlier invoice, numbering starts at the bureau seed plus one.
                    // strLatestInvoiceNumber is still empty here, so the format is "D0" and no
                    // padding is added: seed 0 gives "1", and seed 41 gives "42".
                    if (clsContact.GetContactRow(vlngPKContactBureau, ref drContact))
                    {
                        dstContact.tblContactRow drBureau = (dstContact.tblContactRow)drContact.Rows[0];

                        intNextInvoiceNumber = drBureau.lngInvoiceNumberSeed;
                        intNextInvoiceNumber++;
                        rstrInvoiceNumber = intNextInvoiceNumber.ToString("D" + strLatestInvoiceNumber.Length);
                        rstrPrefix = drBureau.strInvoicePrefix;
                        rstrSuffix = drBureau.strInvoiceSuffix;
                    }
                }
                else
                {
                    // With no earlier invoice and no bureau key there is nothing to derive from,
                    // so false is returned; CopyInvoiceToCreditedInvoice then falls back to "001".
                    blnFoundRows = false;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnFoundRows;
        }


        #endregion

        #region Methods

        /// <summary>
        /// Gets the payment due date.
        /// </summary>
        /// <param name="vdtmInvoiceDate">The invoice date.</param>
        /// <param name="vintPaymentDueDays">The payment due days for the bureau.</param>
        /// <param name="rdtmPaymentDueDate">The due date.</param>
        /// <returns></returns>
        public bool GetPaymentDueDate(DateTime vdtmInvoiceDate, int vintPaymentDueDays, ref DateTime rdtmPaymentDueDate)
        {
            // Adds the due-day count to the invoice date and keeps the time of day. For example,
            // 30 days after the 15th of a 31-day month lands on the 14th of the next month. A
            // negative count moves the date earlier, and a result outside DateTime's range throws
            // ArgumentOutOfRangeException, which is rethrown. BuildInvoiceForCompany sets its due
            // date separately, one calendar month after the invoice date.
            bool blnActionSuccessful = true;

            try
            {
                rdtmPaymentDueDate = vdtmInvoiceDate.AddDays(vintPaymentDueDays);
            }
            catch (Exception err)
            {
                throw;
            }

            return blnActionSuccessful;
        }


        /// <summary>
        /// Gets the invoice items sum by invoice.
        /// </summary>
        /// <param name="lngFKInvoice">The FK of the invoice table.</param>
        /// <param name="rdtInvoiceItemsSum">The results of the sum query.</param>
        /// <returns></returns>
        public bool GetInvoiceItemsSumByInvoice(int lngFKInvoice, ref DORVAVO.Datasets.Extended.dstxInvoiceItemsSumByInvoice.spxSelectInvoiceItemsSumByInvoiceDataTable rdtInvoiceItemsSum)
        {
            // Table-returning form: hands the sum row to the caller as the DAL produced it,
            // without reading any values.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectInvoiceItemsSumByInvoice(lngFKInvoice, ref rdtInvoiceItemsSum);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }


        /// <summary>
        /// Gets the invoice items sum by invoice.
        /// </summary>
        /// <param name="lngFKInvoice">The FK of the invoice table.</param>
        /// <param name="dblSum">The results of the sum query.</param>
        /// <param name="dblDiscountableSum">The results of the discountable sum query.</param>
        /// <returns></returns>
        public bool GetInvoiceItemsSumByInvoice(int lngFKInvoice, ref double dblSum, ref double dblDiscountableSum)
        {
            // Scalar form: the result starts false and becomes true only when the sum query
            // succeeds, after which both totals are read from the first row. On failure dblSum and
            // dblDiscountableSum keep their incoming values, so in BuildInvoiceForCompany they
            // stay 0.
            bool blnFoundRows = false;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();
            DORVAVO.Datasets.Extended.dstxInvoiceItemsSumByInvoice.spxSelectInvoiceItemsSumByInvoiceDataTable drInvoiceItemsSum = new DORVAVO.Datasets.Extended.dstxInvoiceItemsSumByInvoice.spxSelectInvoiceItemsSumByInvoiceDataTable();

            try
            {
                if (clsInvoice.SelectInvoiceItemsSumByInvoice(lngFKInvoice, ref drInvoiceItemsSum))
                {
                    DORVAVO.Datasets.Extended.dstxInvoiceItemsSumByInvoice.spxSelectInvoiceItemsSumByInvoiceRow drSum = (DORVAVO.Datasets.Extended.dstxInvoiceItemsSumByInvoice.spxSelectInvoiceItemsSumByInvoiceRow)drInvoiceItemsSum.Rows[0];
                    dblSum = drSum.dblSumSubTotal;
                    // dblSumSubTotalDiscountable is the part of the item total that the company
                    // discount may apply to; BuildInvoiceForCompany takes its percentage of this
                    // figure only.
                    dblDiscountableSum = drSum.dblSumSubTotalDiscountable;
                    blnFoundRows = true;
                }
            }
            catch (SqlException err)
            {
                throw;
            }
            catch (Exception err)
            {
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Gets the invoice price list most popular.
        /// </summary>
        /// <param name="rdtInvoicePriceListMostPopular">The popular price list table.</param>
        /// <returns></returns>
        public bool GetMostPopularPriceList(ref DORVAVO.Datasets.Extended.dstxInvoicePriceListMostPopular.spxSelectInvoicePriceListMostPopularDataTable rdtInvoicePriceListMostPopular)
        {
            // Fills the most-popular price list table straight from SelectMostPopularPriceList.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectMostPopularPriceList(ref rdtInvoicePriceListMostPopular);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }


        /// <summary>
        /// Gets the number of payslips for frequency by company and invoice period.
        /// </summary>
        /// <param name="vdtmInvoiceDate">The invoice date.</param>
        /// <param name="vintFKCompany">The FK company.</param>
        /// <param name="rdtInvoicePayRecordCount">The invoice pay record count.</param>
        /// <returns></returns>
        public bool GetNumberOfPayslipsForFrequencyByCompanyAndInvoicePeriod(DateTime vdtmInvoiceDate, int vintFKCompany, ref DORVAVO.Datasets.Extended.dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountDataTable rdtInvoicePayRecordCount)
        {
            // Counts payslips per pay frequency for the company up to the end of the invoice day.
            // PopulatePayslipCharges turns each returned row into one payroll processing item.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                // The time of day is replaced with 23:59:59 before the query. A date at 14:30
                // becomes 23:59:59 the same day, so records stamped up to the last whole second of
                // that day fall within the period end.
                vdtmInvoiceDate = vdtmInvoiceDate.Date.Add(new TimeSpan(23, 59, 59));
                blnFoundRows = clsInvoice.SelectNumberOfPayslipsForFrequencyByCompanyAndInvoicePeriod(vdtmInvoiceDate, vintFKCompany, ref rdtInvoicePayRecordCount);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Gets the number of reprocessed payslips for frequency by company and invoice period and reprocessing charge.
        /// </summary>
        /// <param name="vdtmInvoiceDate">The invoice date.</param>
        /// <param name="vintFKCompany">The FK company.</param>
        /// <param name="vintReprocessingCharge">The reprocessing chargable field.</param>
        /// <param name="rdtInvoicePayRecordCount">The invoice pay record count.</param>
        /// <returns></returns>
        public bool GetNumberOfReprocessedPayslipsForFrequencyByCompanyAndInvoicePeriodAndReprocessingReason(DateTime vdtmInvoiceDate, int vintFKCompany, GalneRen.Invoicing.Enums.ReprocessingChargable vintReprocessingCharge, ref DORVAVO.Datasets.Extended.dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountDataTable rdtInvoicePayRecordCount)
        {
            // Uses the same end-of-day adjustment as the payslip count and adds the
            // reprocessing-chargeable flag, so PopulateReprocessingFees can ask only for
            // reprocessed payslips marked Chargeable.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                vdtmInvoiceDate = vdtmInvoiceDate.Date.Add(new TimeSpan(23, 59, 59));
                blnFoundRows = clsInvoice.SelectNumberOfReprocessedPayslipsForFrequencyByCompanyAndInvoicePeriodAndReprocessingReason(vdtmInvoiceDate, vintFKCompany, vintReprocessingCharge, ref rdtInvoicePayRecordCount);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Gets the number of nil returns for company.
        /// </summary>
        /// <param name="vdtmInvoiceDate">The invoice date.</param>
        /// <param name="vintFKCompany">The FK company.</param>
        /// <param name="rdtInvoiceNilReturns">The invoice nil returns.</param>
        /// <returns></returns>
        public bool GetNumberOfNilReturnsForCompany(DateTime vdtmInvoiceDate, int vintFKCompany, ref DORVAVO.Datasets.Extended.dstxInvoiceNilReturnCount.spxSelectInvoiceNilReturnCountDataTable rdtInvoiceNilReturns)
        {
            // Returns the company's nil-return rows up to the end of the given day.
            // PopulateNilReturnFees charges one fee for each row.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                vdtmInvoiceDate = vdtmInvoiceDate.Date.Add(new TimeSpan(23, 59, 59));
                blnFoundRows = clsInvoice.SelectNumberOfNilReturnsForCompany(vdtmInvoiceDate, vintFKCompany, ref rdtInvoiceNilReturns);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Gets the next invoice date for the specified company.
        /// </summary>
        /// <param name="vdtmLastInvoiceDate">The last invoice date.</param>
        /// <param name="vlngFKLUInvoiceFrequnecy">The FK invoice frequncy for the company.</param>
        /// <param name="rdtmNextInvoiceDate">The result of the operation i.e. the date the next invoice should be prepared.</param>
        /// <returns></returns>
        public bool GetCompanyNextInvoiceDate(DateTime vdtmLastInvoiceDate, int vlngFKLUInvoiceFrequnecy, ref DateTime rdtmNextInvoiceDate)
        {
            // Both inputs must be usable: a frequency key above 0 and a last invoice date later
            // than the default date. Otherwise the result is false and rdtmNextInvoiceDate is not
            // written. The key is mapped to a PayFrequency through clsLUPayFrequency, and the
            // matching interval is added to the last invoice date.
            bool blnconversionSuccesful = true;
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();
            GalneRen.Payroll.Enums.PayFrequency enmPayFrequency = new GalneRen.Payroll.Enums.PayFrequency();

            try
            {
                if (vlngFKLUInvoiceFrequnecy > 0 && vdtmLastInvoiceDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    if (clsLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vlngFKLUInvoiceFrequnecy))
                    {
                        switch (enmPayFrequency)
                        {
                            case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                                // Week-based frequencies add fixed day counts, so the weekday is
                                // kept: a Tuesday maps to the Tuesday 14 days later.
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddDays(14);
                                break;
                            case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddDays(28);
                                break;
                            case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddYears(1);
                                break;
                            case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddMonths(6);
                                break;
                            case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly:
                                // AddMonths clamps to the last valid day of the target month. A
                                // monthly step from the 31st lands on the 30th in a 30-day month,
                                // and on the 28th or 29th in February, and the following step
                                // starts from that earlier day.
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddMonths(1);
                                break;
                            case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddMonths(3);
                                break;
                            case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddDays(7);
                                break;
                        }
                    }
                    else
                    {
                        blnconversionSuccesful = false;
                    }
                }
                else
                {
                    blnconversionSuccesful = false;
                }
            }
            catch (SqlException err)
            {
                blnconversionSuccesful = false;
                throw;
            }
            catch (Exception err)
            {
                blnconversionSuccesful = false;
                throw;
            }

            return blnconversionSuccesful;
        }
        #endregion

        #region Status Change Methods

        /// <summary>
        /// Sets the invoice status to approved.
        /// </summary>
        /// <param name="vlngFKInvoice">The FK of the invoice table.</param>
        /// <param name="vlngFKUser">The FK user.</param>
        /// <param name="vdtmApproved">The date approved.</param>
        /// <param name="rlsBLLMessage">The BLL message.</param>
        /// <returns></returns>
        public bool SetInvoiceStatusToApproved(int vlngFKInvoice, int vlngFKUser, DateTime vdtmApproved, List<clsBLLMessage> rlsBLLMessage)
        {
            // Loads the current row, stamps the approving user, the approval date and Approved
            // status on it, then writes it back through SaveRow, which validates the whole row
            // again. rlsBLLMessage is taken by value, but a List is a reference type, so messages
            // added during the save show up in the caller's list.
            bool blnSuccesfullTask = true;
            int intPK = 0;
            clsInvoiceValidate clsValidate = new clsInvoiceValidate();
            // The class has no state, so this fresh instance gives the same results as calling the
            // methods on the current one.
            clsInvoice clsInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                // The user, invoice and date are validated before the row is loaded. If the row
                // cannot be found, no save happens and the method returns false.
                if (clsValidate.ValidateInvoiceStatusChange(vlngFKInvoice, vlngFKUser, vdtmApproved, rlsBLLMessage))
                {
                    if (clsInvoice.GetInvoiceRow(vlngFKInvoice, ref drInvoice))
                    {
                        dstInvoice.tblInvoiceRow drApproveInvoice = (dstInvoice.tblInvoiceRow)drInvoice.Rows[0];
                        drApproveInvoice.lngFKUserApproved = vlngFKUser;
                        drApproveInvoice.dtmApproved = vdtmApproved;
                        drApproveInvoice.lngenmStatus = (int)InvoiceStatus.Approved;
                        // The loaded row carries its database key, so SaveRow takes the update
                        // path when that key is above 0. intPK would only be written by an insert.
                        blnSuccesfullTask = clsInvoice.SaveRow(drApproveInvoice, ref intPK, ref rlsBLLMessage);
                    }
                    else
                    {
                        blnSuccesfullTask = false;
                    }
                }
                else
                {
                    blnSuccesfullTask = false;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnSuccesfullTask;
        }

        /// <summary>
        /// Sets the invoice status to sent.
        /// </summary>
        /// <param name="vlngFKInvoice">The FK of the invoice table.</param>
        /// <param name="vlngFKUser">The FK user.</param>
        /// <param name="vdtmSent">The date sent.</param>
        /// <param name="rlsBLLMessage">The BLL message.</param>
        /// <returns></returns>
        public bool SetInvoiceStatusToSent(int vlngFKInvoice, int vlngFKUser, DateTime vdtmSent, List<clsBLLMessage> rlsBLLMessage)
        {
            // Follows the same load, stamp and save sequence as approval. The send date is written
            // to dtmDateSent, and the separate dtmSent column is left as it was.
            bool blnSuccesfullTask = true;
            int intPK = 0;
            clsInvoiceValidate clsValidate = new clsInvoiceValidate();
            clsInvoice clsInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                // Validation is given the user, the invoice key and the send date before anything
                // is loaded; when it fails, nothing is read or written and the result is false.
                if (clsValidate.ValidateInvoiceStatusChange(vlngFKInvoice, vlngFKUser, vdtmSent, rlsBLLMessage))
                {
                    if (clsInvoice.GetInvoiceRow(vlngFKInvoice, ref drInvoice))
                    {
                        dstInvoice.tblInvoiceRow drSentInvoice = (dstInvoice.tblInvoiceRow)drInvoice.Rows[0];
                        drSentInvoice.lngFKUserSent = vlngFKUser;
                        drSentInvoice.dtmDateSent = vdtmSent;
                        drSentInvoice.lngenmStatus = (int)InvoiceStatus.Sent;
                        blnSuccesfullTask = clsInvoice.SaveRow(drSentInvoice, ref intPK, ref rlsBLLMessage);
                    }
                    else
                    {
                        blnSuccesfullTask = false;
                    }
                }
                else
                {
                    blnSuccesfullTask = false;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnSuccesfullTask;
        }

        /// <summary>
        /// Sets the invoice status to generated.
        /// </summary>
        /// <param name="vlngFKInvoice">The FK of the invoice table.</param>
        /// <param name="rlsBLLMessage">The BLL message.</param>
        /// <returns></returns>
        public bool SetInvoiceStatusToGenerated(int vlngFKInvoice, List<clsBLLMessage> rlsBLLMessage)
        {
            // Unlike the other status changes, no validation call is made and no user or date is
            // stamped. Only lngenmStatus is changed before the row is saved.
            bool blnSuccesfullTask = true;
            int intPK = 0;
            clsInvoiceValidate clsValidate = new clsInvoiceValidate();
            clsInvoice clsInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (clsInvoice.GetInvoiceRow(vlngFKInvoice, ref drInvoice))
                {
                    dstInvoice.tblInvoiceRow drGeneratedInvoice = (dstInvoice.tblInvoiceRow)drInvoice.Rows[0];
                    drGeneratedInvoice.lngenmStatus = (int)InvoiceStatus.Generated;
                    clsInvoice.SaveRow(drGeneratedInvoice, ref intPK, ref rlsBLLMessage);
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnSuccesfullTask;
        }


        /// <summary>
        /// Sets the invoice status to cancelled.
        /// </summary>
        /// <param name="vlngFKInvoice">The FK of the invoice table.</param>
        /// <param name="vlngFKUser">The FK user.</param>
        /// <param name="vdtmCancelled">The date cancelled.</param>
        /// <param name="rlsBLLMessage">The BLL message.</param>
        /// <returns></returns>
        public bool SetInvoiceStatusToCancelled(int vlngFKInvoice, int vlngFKUser, DateTime vdtmCancelled, List<clsBLLMessage> rlsBLLMessage)
        {
            // Validates first, then stamps the cancelling user, the cancellation date and
            // Cancelled status on the loaded row before saving it.
            bool blnSuccesfullTask = true;
            int intPK = 0;
            clsInvoiceValidate clsValidate = new clsInvoiceValidate();
            clsInvoice clsInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (clsValidate.ValidateInvoiceStatusChange(vlngFKInvoice, vlngFKUser, vdtmCancelled, rlsBLLMessage))
                {
                    if (clsInvoice.GetInvoiceRow(vlngFKInvoice, ref drInvoice))
                    {
                        dstInvoice.tblInvoiceRow drCancelledInvoice = (dstInvoice.tblInvoiceRow)drInvoice.Rows[0];
                        drCancelledInvoice.lngFKUserCancelled = vlngFKUser;
                        drCancelledInvoice.dtmCancelled = vdtmCancelled;
                        drCancelledInvoice.lngenmStatus = (int)InvoiceStatus.Cancelled;
                        clsInvoice.SaveRow(drCancelledInvoice, ref intPK, ref rlsBLLMessage);
                    }
                }
                else
                {
                    blnSuccesfullTask = false;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnSuccesfullTask;
        }

        /// <summary>
        /// Sets the invoice status to credited.
        /// </summary>
        /// <param name="vlngFKInvoice">The FK of the invoice table.</param>
        /// <param name="vlngFKUser">The FK user.</param>
        /// <param name="vdtmCancelled">The date cancelled.</param>
        /// <param name="rlsBLLMessage">The BLL message.</param>
        /// <returns></returns>
        public bool SetInvoiceStatusToCredited(int vlngFKInvoice, int vlngFKUser, DateTime vdtmCancelled, List<clsBLLMessage> rlsBLLMessage)
        {
            // Records the crediting user and date in the cancellation columns, lngFKUserCancelled
            // and dtmCancelled. Only the Credited status value tells it apart from
            // SetInvoiceStatusToCancelled.
            bool blnSuccesfullTask = true;
            int intPK = 0;
            clsInvoiceValidate clsValidate = new clsInvoiceValidate();
            clsInvoice clsInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (clsValidate.ValidateInvoiceStatusChange(vlngFKInvoice, vlngFKUser, vdtmCancelled, rlsBLLMessage))
                {
                    if (clsInvoice.GetInvoiceRow(vlngFKInvoice, ref drInvoice))
                    {
                        dstInvoice.tblInvoiceRow drCancelledInvoice = (dstInvoice.tblInvoiceRow)drInvoice.Rows[0];
                        drCancelledInvoice.lngFKUserCancelled = vlngFKUser;
                        drCancelledInvoice.dtmCancelled = vdtmCancelled;
                        drCancelledInvoice.lngenmStatus = (int)InvoiceStatus.Credited;
                        clsInvoice.SaveRow(drCancelledInvoice, ref intPK, ref rlsBLLMessage);
                    }
                }
                else
                {
                    blnSuccesfullTask = false;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnSuccesfullTask;
        }

        /// <summary>
        /// Sets the invoice status to paid.
        /// </summary>
        /// <param name="vlngFKInvoice">The FK of the invoice table.</param>
        /// <param name="vlngFKUser">The FK user.</param>
        /// <param name="vdtmPaid">The date paid.</param>
        /// <param name="rlsBLLMessage">The BLL message.</param>
        /// <returns></returns>
        public bool SetInvoiceStatusToPaid(int vlngFKInvoice, int vlngFKUser, DateTime vdtmPaid, List<clsBLLMessage> rlsBLLMessage)
        {
            // Stamps the paying user, the payment date and Paid status. Both export methods call
            // this with the current time when asked to mark exported invoices as transferred. An
            // exported Sent or Credited invoice therefore becomes Paid during the export loop,
            // before any file is written.
            bool blnSuccesfullTask = true;
            int intPK = 0;
            clsInvoiceValidate clsValidate = new clsInvoiceValidate();
            clsInvoice clsInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (clsValidate.ValidateInvoiceStatusChange(vlngFKInvoice, vlngFKUser, vdtmPaid, rlsBLLMessage))
                {
                    if (clsInvoice.GetInvoiceRow(vlngFKInvoice, ref drInvoice))
                    {
                        dstInvoice.tblInvoiceRow drPaidInvoice = (dstInvoice.tblInvoiceRow)drInvoice.Rows[0];
                        drPaidInvoice.lngFKUserPaid = vlngFKUser;
                        drPaidInvoice.dtmPaid = vdtmPaid;
                        drPaidInvoice.lngenmStatus = (int)InvoiceStatus.Paid;
                        blnSuccesfullTask = clsInvoice.SaveRow(drPaidInvoice, ref intPK, ref rlsBLLMessage);
                    }
                    else
                    {
                        blnSuccesfullTask = false;
                    }
                }
                else
                {
                    blnSuccesfullTask = false;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnSuccesfullTask;
        }
        #endregion

        #region Invoice Item Creation Methods
        /// <summary>
        /// Saves the company regular charges for invoice.
        /// </summary>
        /// <param name="vintFKCompany">The FK of the company table.</param>
        /// <param name="vintFKInvoice">The FK of the invoice table.</param>
        /// <param name="vintQuantity">The quantity.</param>
        /// <param name="rlsMessage">The result of the operation.</param>
        /// <returns></returns>
        public bool SaveCompanyRegularChargesForInvoice(int vintFKCompany, int vintFKInvoice, int vintQuantity, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            // Turns each configured regular charge of the company into one item on the given
            // invoice. vintQuantity is the payslip total gathered by the automatic charges, and it
            // is used only for per-instance charges whose configured amount is 0. A failed item
            // save makes the result false and copies the messages into the shared list, but the
            // loop goes on with the remaining charges. A company with no regular charges returns
            // true with nothing saved.
            bool blnTaskSuccessful = true;
            clsCompanyRegularCharge clsCompanyRegularCharge = new clsCompanyRegularCharge();
            dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable drCompanyRegularCharges = new dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable();
            clsInvoiceItem clsInvoiceItem = new clsInvoiceItem();
            dstInvoiceItem.tblInvoiceItemDataTable drInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();
            // A fresh item row object is made for each charge in the loop, so no field carries
            // over from the previous one.
            dstInvoiceItem.tblInvoiceItemRow drInvoiceItemInsert = drInvoiceItem.NewtblInvoiceItemRow();
            clsBLLMessage clsBLLMessage = new clsBLLMessage();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            int intPKInvoiceItemJustInserted = 0;
            // Held as a double so a configured fractional amount, such as 1.5, can serve as the
            // quantity.
            double dblQuantity = 0;

            try
            {
                if (clsCompanyRegularCharge.GetCompanyRegularChargesByCompany(vintFKCompany, ref drCompanyRegularCharges))
                {
                    foreach (dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyRow drCompanyRegularCharge in drCompanyRegularCharges)
                    {
                        // The new row is detached from drInvoiceItem, so the table itself stays
                        // empty and only clsInvoiceItem.SaveRow stores the item.
                        drInvoiceItemInsert = drInvoiceItem.NewtblInvoiceItemRow();

                        /// Per set charges
                        if (drCompanyRegularCharge.lngenmAmountType == (int)clsEnum.enmAmountType.PerSet)
                        {
                            // A per-set charge is a flat sum: an amount of 25 becomes both
                            // dblAmount and dblSubTotal of 25, with no quantity or rate set. The
                            // amount type is written as the literal 1 rather than copied from the
                            // charge.
                            drInvoiceItemInsert.dblAmount = drCompanyRegularCharge.dblAmount;
                            drInvoiceItemInsert.dblSubTotal = drCompanyRegularCharge.dblAmount;
                            drInvoiceItemInsert.lngenmAmountType = 1;
                        }
                        else
                        {
                            // Per-instance charges use the configured amount as the quantity,
                            // except that an amount of 0 takes the payslip total instead. Amount
                            // 0, 42 payslips and rate 0.50 give quantity 42 and subtotal 21;
                            // amount 3 and rate 10 give quantity 3 and subtotal 30.
                            if (drCompanyRegularCharge.dblAmount == 0)
                            {
                                dblQuantity = vintQuantity;
                            }
                            else
                            {
                                dblQuantity = drCompanyRegularCharge.dblAmount;
                            }

                            /// charges per instance
                            drInvoiceItemInsert.dblQuantity = dblQuantity;
                            drInvoiceItemInsert.dblRate = drCompanyRegularCharge.dblRate;
                            drInvoiceItemInsert.dblSubTotal = dblQuantity * drCompanyRegularCharge.dblRate;
                            drInvoiceItemInsert.lngenmAmountType = drCompanyRegularCharge.lngenmAmountType;
                        }

                        // Every item is tied to the invoice key passed in and named after the
                        // charge. blnDiscountable is not assigned in this method.
                        drInvoiceItemInsert.lngFKInvoice = vintFKInvoice;
                        drInvoiceItemInsert.strName = drCompanyRegularCharge.strName;

                        if (!clsInvoiceItem.SaveRow(drInvoiceItemInsert, ref intPKInvoiceItemJustInserted, ref lsBLLMessage))
                        {
                            blnTaskSuccessful = false;
                            clsBLLMessage.ConvertBLLMessageToSharedMessage(ref rlsMessage, lsBLLMessage);
                        }
                    }
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }

        /// <summary>
        /// Gets the payroll processing charge Name.
        /// </summary>
        /// <param name="venmPayFrequency">The pay frequency the charge applies to.</param>
        /// <returns></returns>
        internal string GetPayrollProcessingChargeName(GalneRen.Payroll.Enums.PayFrequency venmPayFrequency)
        {
            // Appends the frequency in brackets to a fixed base, for example "Payroll Processing
            // (Monthly)", and a frequency not in the switch gets the bare base name.
            // CreateRegularInvoiceChargesForCompany looks up and creates company charges by this
            // text, so changing a label changes which existing charge is matched.
            string strChargeName = "Payroll Processing";

            try
            {
                switch (venmPayFrequency)
                {
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                        strChargeName += " (Two Weekly)";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                        strChargeName += " (Four Weekly)";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually:
                        strChargeName += " (Annual)";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly:
                        strChargeName += " (Half Yearly)";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly:
                        strChargeName += " (Monthly)";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly:
                        strChargeName += " (Quarterly)";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                        strChargeName += " (Weekly)";
                        break;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return strChargeName;
        }

        /// <summary>
        /// Populates the payslip charges.
        /// </summary>
        /// <param name="objInvoiceQueryFilters">The filters used to perform the query such as the company FK etc.</param>
        /// <param name="intPayslipCount">The payslips.</param>
        /// <returns></returns>
        public bool PopulatePayslipCharges(DORVAVO.clsDALInvoiceQueryFilters objInvoiceQueryFilters, ref int intPayslipCount)
        {
            // Adds one payroll processing item for each pay frequency found in the period, and
            // adds each row's payslip count to intPayslipCount. The counter is not reset here, so
            // the total keeps growing through the later reprocessing step. Rows whose frequency
            // key cannot be mapped to the enum are neither charged nor counted. Messages from the
            // saves collect in a local list and are not returned to the caller.
            bool blnTaskSuccessful = true;
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();
            clsInvoice clsInvoice = new clsInvoice();
            DORVAVO.Datasets.Extended.dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountDataTable drInvoicePayRecordCount = new DORVAVO.Datasets.Extended.dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountDataTable();
            GalneRen.Payroll.Enums.PayFrequency enmPayFrequency = new GalneRen.Payroll.Enums.PayFrequency();
            List<clsBLLMessage> lsMessage = new List<clsBLLMessage>();
            clsInvoiceItem clsInvoiceItem = new clsInvoiceItem();
            DateTime dtmFinalDayOfInvoicePeriod;

            try
            {
                if (clsInvoice.GetNumberOfPayslipsForFrequencyByCompanyAndInvoicePeriod(objInvoiceQueryFilters.dtmDateToAutoPopulateFrom, objInvoiceQueryFilters.intFKCompany, ref drInvoicePayRecordCount))
                {
                    foreach (DORVAVO.Datasets.Extended.dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountRow drPayRecordCount in drInvoicePayRecordCount.Rows)
                    {
                        if (clsLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, (int)drPayRecordCount.lngFKLUPayFrequency))
                        {
                            // The filters object carries the frequency into
                            // SavePayrollProcessingCharge, which reads intenmPayFrequency from it
                            // for both the price band lookup and the item name, so it must be set
                            // before each call.
                            objInvoiceQueryFilters.intenmPayFrequency = enmPayFrequency;
                            // The row's lngTaxWM is passed as the period number, so it ends up in
                            // the item name, as in "- Month 7".
                            clsInvoice.SavePayrollProcessingCharge(ref objInvoiceQueryFilters, drPayRecordCount.intCount, objInvoiceQueryFilters.intPKInvoice, drPayRecordCount.lngTaxWM, ref lsMessage);
                            // The count is added whenever the frequency mapped, whether or not the
                            // charge itself was saved.
                            intPayslipCount += drPayRecordCount.intCount;
                        }
                    }
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }

        /// <summary>
        /// Saves the payroll processing charge.
        /// </summary>
        /// <param name="objInvoiceQueryFilters">The filters used to perform the query such as the company FK etc.</param>
        /// <param name="vdblQuantity">The quantity.</param>
        /// <param name="vintFKInvoice">The FK of the invoice table.</param>
        /// <param name="vintPeriodNumber">The period number.</param>
        /// <param name="rlsBLLMessage">The result of the operation.</param>
        /// <returns></returns>
        public bool SavePayrollProcessingCharge(ref DORVAVO.clsDALInvoiceQueryFilters objInvoiceQueryFilters, double vdblQuantity, int vintFKInvoice, int vintPeriodNumber, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Prices one payroll processing line. The charge name and discount flag come from the
            // lookup charge found by the PayrollProcessing system ID, and the unit rate comes from
            // the company's price band for this frequency and quantity. Example: 42 payslips on a
            // band valued 1.25 give rate 1.25, quantity 42 and subtotal 52.5. If either lookup
            // fails, no item is saved and the method returns its initial true.
            bool blnTaskSuccessful = true;
            string strChargeName = "";
            clsInvoice clsInvocie = new clsInvoice();
            clsLURegularCharge clsLURegularCharge = new clsLURegularCharge();
            clsInvoiceItem clsInvoiceItem = new clsInvoiceItem();
            clsCompanyRegularCharge clsCompanyRegularCharge = new clsCompanyRegularCharge();
            clsPriceListBand clsPriceListBand = new clsPriceListBand();
            DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemDataTable drInvoiceItem = new DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemDataTable();
            DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemRow drInvoiceItemInsert = drInvoiceItem.NewtblInvoiceItemRow();
            DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable drLURegularCharge = new DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable();
            DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow drLURegularChargeRow;
            DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable drCompanyRegularCharge = new DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable();
            DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameRow drCompanyRegularChargeRow;
            DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandDataTable drPriceListBand = new DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandDataTable();
            DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandRow drPriceListBandRow;

            int intFKInvoiceItemJustInserted = 0;

            try
            {
                if (clsLURegularCharge.GetLURegularChargeBySystemID(Convert.ToInt32(GalneRen.Invoicing.Enums.RegularChargeSystemID.PayrollProcessing), ref drLURegularCharge))
                {
                    // The quantity selects the band, so the rate can change with volume. The whole
                    // quantity is then charged at that one band's rate, not split across several
                    // bands.
                    if (clsPriceListBand.GetPriceListBandByFrequencyAndQuantity(objInvoiceQueryFilters.intFKCompany, (int)objInvoiceQueryFilters.intenmPayFrequency, vdblQuantity, ref drPriceListBand))
                    {
                        drPriceListBandRow = (DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandRow)drPriceListBand.Rows[0];
                        drLURegularChargeRow = (DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow)drLURegularCharge.Rows[0];

                        strChargeName = drLURegularChargeRow.strName;

                        drInvoiceItemInsert.dblRate = drPriceListBandRow.dblValue;
                        drInvoiceItemInsert.dblQuantity = vdblQuantity;
                        drInvoiceItemInsert.dblSubTotal = vdblQuantity * drInvoiceItemInsert.dblRate;
                        drInvoiceItemInsert.lngFKInvoice = vintFKInvoice;
                        // The name joins the lookup charge name, the frequency label and the
                        // period number, giving a name such as "<charge name> - Week 12".
                        drInvoiceItemInsert.strName = CreateInvoiceItemName(strChargeName, vintPeriodNumber, objInvoiceQueryFilters.intenmPayFrequency);
                        // AmountType.None is written whatever amount type the lookup charge has.
                        drInvoiceItemInsert.lngenmAmountType = (int)GalneRen.Generic.Enums.AmountType.None;
                        drInvoiceItemInsert.blnDiscountable = drLURegularChargeRow.blnDiscountable;

                        blnTaskSuccessful = clsInvoiceItem.SaveRow(drInvoiceItemInsert, ref intFKInvoiceItemJustInserted, ref rlsBLLMessage);
                    }
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }



        /// <summary>
        /// Populates the re processing fees.
        /// </summary>
        /// <param name="objInvoiceQueryFilters">The filters used to perform the query such as the company FK etc.</param>
        /// <param name="intPayslipCount">The payslip count.</param>
        /// <returns></returns>
        public bool PopulateReprocessingFees(DORVAVO.clsDALInvoiceQueryFilters objInvoiceQueryFilters, ref int intPayslipCount)
        {
            // Counts only reprocessed payslips marked Chargeable and saves one reprocessing fee
            // for each pay frequency. Each row's count is also added to intPayslipCount, so the
            // quantity later used for zero-amount regular charges includes reprocessed payslips as
            // well as normal ones.
            bool blnTaskSuccessful = true;
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();
            clsInvoice clsInvoice = new clsInvoice();
            DORVAVO.Datasets.Extended.dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountDataTable drInvoicePayRecordCount = new DORVAVO.Datasets.Extended.dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountDataTable();
            GalneRen.Payroll.Enums.PayFrequency enmPayFrequency = new GalneRen.Payroll.Enums.PayFrequency();
            List<clsBLLMessage> lsMessage = new List<clsBLLMessage>();
            clsInvoiceItem clsInvoiceItem = new clsInvoiceItem();
            DateTime dtmFinalDayOfInvoicePeriod;

            try
            {
                if (clsInvoice.GetNumberOfReprocessedPayslipsForFrequencyByCompanyAndInvoicePeriodAndReprocessingReason(objInvoiceQueryFilters.dtmDateToAutoPopulateFrom, objInvoiceQueryFilters.intFKCompany, ReprocessingChargable.Chargeable, ref drInvoicePayRecordCount))
                {
                    foreach (DORVAVO.Datasets.Extended.dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountRow drPayRecordCount in drInvoicePayRecordCount.Rows)
                    {
                        if (clsLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, (int)drPayRecordCount.lngFKLUPayFrequency))
                        {
                            objInvoiceQueryFilters.intenmPayFrequency = enmPayFrequency;
                            // Unlike the payroll charge, the company key and frequency are passed
                            // as separate arguments rather than read from the filters object.
                            clsInvoice.SaveReProcessingFee(objInvoiceQueryFilters.intFKCompany, enmPayFrequency, drPayRecordCount.intCount, objInvoiceQueryFilters.intPKInvoice, drPayRecordCount.lngTaxWM, ref lsMessage);
                            intPayslipCount += drPayRecordCount.intCount;
                        }
                    }
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }

        /// <summary>
        /// Saves the re processing fee.
        /// </summary>
        /// <param name="vlngFKCompany">The FK of the company table.</param>
        /// <param name="venmPayFrequency">The pay frequency the charge applies to.</param>
        /// <param name="vdblQuantity">The quantity.</param>
        /// <param name="vintFKInvoice">The FK of the invoice table.</param>
        /// <param name="vintPeriodNumber">The period number.</param>
        /// <param name="rlsBLLMessage">The BLL message.</param>
        /// <returns></returns>
        public bool SaveReProcessingFee(int vlngFKCompany, GalneRen.Payroll.Enums.PayFrequency venmPayFrequency, double vdblQuantity, int vintFKInvoice, int vintPeriodNumber, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Looks up the Reprocessing lookup charge and the price band for the company,
            // frequency and count. A per-set lookup charge gives one line of quantity 1 whose
            // subtotal is the lookup amount, so an amount of 30 gives 30 whatever the count.
            // Otherwise the band rate applies per payslip: 5 reprocessed payslips at 2.00 give 10.
            // The band must be found even for a per-set charge, because that branch sits inside
            // the band lookup.
            bool blnTaskSuccessful = true;
            string strChargeName = "";
            clsInvoice clsInvocie = new clsInvoice();
            clsLURegularCharge clsLURegularCharge = new clsLURegularCharge();
            clsInvoiceItem clsInvoiceItem = new clsInvoiceItem();
            dstInvoiceItem.tblInvoiceItemDataTable drInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();
            dstInvoiceItem.tblInvoiceItemRow drInvoiceItemInsert = drInvoiceItem.NewtblInvoiceItemRow();
            dstLURegularCharge.tblLURegularChargeDataTable drLURegularCharge = new dstLURegularCharge.tblLURegularChargeDataTable();
            dstLURegularCharge.tblLURegularChargeRow drLURegularChargeRow;
            clsCompanyRegularCharge clsCompanyRegularCharge = new clsCompanyRegularCharge();
            clsPriceListBand clsPriceListBand = new clsPriceListBand();
            dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable drCompanyRegularCharge = new dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable();
            dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameRow drCompanyRegularChargeRow;
            dstPriceListBand.tblPriceListBandDataTable drPriceListBand = new dstPriceListBand.tblPriceListBandDataTable();
            dstPriceListBand.tblPriceListBandRow drPriceListBandRow;
            int intFKInvoiceItemJustInserted = 0;

            try
            {
                if (clsLURegularCharge.GetLURegularChargeBySystemID(Convert.ToInt32(GalneRen.Invoicing.Enums.RegularChargeSystemID.Reprocessing), ref drLURegularCharge))
                {
                    if (clsPriceListBand.GetPriceListBandByFrequencyAndQuantity(vlngFKCompany, (int)venmPayFrequency, vdblQuantity, ref drPriceListBand))
                    {
                        drPriceListBandRow = (dstPriceListBand.tblPriceListBandRow)drPriceListBand.Rows[0];
                        drLURegularChargeRow = (dstLURegularCharge.tblLURegularChargeRow)drLURegularCharge.Rows[0];

                        strChargeName = drLURegularChargeRow.strName;

                        if (drLURegularChargeRow.lngenmAmountType == (int)clsEnum.enmAmountType.PerSet)
                        {
                            // No rate is written on the per-set path; only quantity 1 and the flat
                            // subtotal are set.
                            drInvoiceItemInsert.dblQuantity = 1;
                            drInvoiceItemInsert.dblSubTotal = drLURegularChargeRow.dblAmount;
                        }
                        else
                        {
                            drInvoiceItemInsert.dblRate = drPriceListBandRow.dblValue;
                            drInvoiceItemInsert.dblQuantity = vdblQuantity;
                            drInvoiceItemInsert.dblSubTotal = vdblQuantity * drInvoiceItemInsert.dblRate;
                        }
                        drInvoiceItemInsert.lngFKInvoice = vintFKInvoice;
                        drInvoiceItemInsert.strName = CreateInvoiceItemName(strChargeName, vintPeriodNumber, venmPayFrequency);
                        drInvoiceItemInsert.lngenmAmountType = (int)GalneRen.Generic.Enums.AmountType.None;
                        drInvoiceItemInsert.blnDiscountable = drLURegularChargeRow.blnDiscountable;
                        blnTaskSuccessful = clsInvoiceItem.SaveRow(drInvoiceItemInsert, ref intFKInvoiceItemJustInserted, ref rlsBLLMessage);
                    }
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }

        /// <summary>
        /// Populates the nil return fees.
        /// </summary>
        /// <param name="objInvoiceQueryFilters">The filters used to perform the query such as the company FK etc.</param>
        /// <returns></returns>
        public bool PopulateNilReturnFees(DORVAVO.clsDALInvoiceQueryFilters objInvoiceQueryFilters)
        {
            // Saves one nil-return fee for each nil-return row of the company up to the population
            // date. It adds nothing to the payslip total.
            bool blnTaskSuccessful = true;
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();
            clsInvoice clsInvoice = new clsInvoice();
            DORVAVO.Datasets.Extended.dstxInvoiceNilReturnCount.spxSelectInvoiceNilReturnCountDataTable drInvoiceNilReturns = new DORVAVO.Datasets.Extended.dstxInvoiceNilReturnCount.spxSelectInvoiceNilReturnCountDataTable();
            GalneRen.Payroll.Enums.PayFrequency enmPayFrequency = new GalneRen.Payroll.Enums.PayFrequency();
            List<clsBLLMessage> lsMessage = new List<clsBLLMessage>();
            clsInvoiceItem clsInvoiceItem = new clsInvoiceItem();
            DateTime dtmFinalDayOfInvoicePeriod;

            try
            {
                if (clsInvoice.GetNumberOfNilReturnsForCompany(objInvoiceQueryFilters.dtmDateToAutoPopulateFrom, objInvoiceQueryFilters.intFKCompany, ref drInvoiceNilReturns))
                {
                    foreach (DORVAVO.Datasets.Extended.dstxInvoiceNilReturnCount.spxSelectInvoiceNilReturnCountRow drInvoiceNilReturnCharge in drInvoiceNilReturns.Rows)
                    {
                        // The quantity is the literal 1 for each row, and the row's lngStartPeriod
                        // becomes the period number, so three nil-return rows give three separate
                        // one-unit items.
                        clsInvoice.SaveNilReturnFee(objInvoiceQueryFilters.intFKCompany, 1, objInvoiceQueryFilters.intPKInvoice, drInvoiceNilReturnCharge.lngStartPeriod, ref lsMessage);
                    }
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }

        /// <summary>
        /// Saves the nil return fee.
        /// </summary>
        /// <param name="vlngFKCompany">The FK of the company table.</param>
        /// <param name="vdblQuantity">The quantity.</param>
        /// <param name="vintFKInvoice">The FK of the invoice table.</param>
        /// <param name="vintPeriodNumber">The period number.</param>
        /// <param name="rlsBLLMessage">The BLL message.</param>
        /// <returns></returns>
        public bool SaveNilReturnFee(int vlngFKCompany, double vdblQuantity, int vintFKInvoice, int vintPeriodNumber, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The price comes straight from the NilReturn lookup charge's dblAmount, with no price
            // band: amount 15 and quantity 1 give subtotal 15. The item name always uses the
            // monthly label, so period 4 is named "<charge name> - Month 4" whatever the company's
            // pay frequency. If the lookup charge is missing, nothing is saved and true is
            // returned.
            bool blnTaskSuccessful = true;
            string strChargeName = "";
            clsInvoice clsInvocie = new clsInvoice();
            clsLURegularCharge clsLURegularCharge = new clsLURegularCharge();
            clsInvoiceItem clsInvoiceItem = new clsInvoiceItem();
            dstInvoiceItem.tblInvoiceItemDataTable drInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();
            dstInvoiceItem.tblInvoiceItemRow drInvoiceItemInsert = drInvoiceItem.NewtblInvoiceItemRow();
            dstLURegularCharge.tblLURegularChargeDataTable drLURegularCharge = new dstLURegularCharge.tblLURegularChargeDataTable();
            dstLURegularCharge.tblLURegularChargeRow drLURegularChargeRow;

            int intFKInvoiceItemJustInserted = 0;

            try
            {
                if (clsLURegularCharge.GetLURegularChargeBySystemID(Convert.ToInt32(GalneRen.Invoicing.Enums.RegularChargeSystemID.NilReturn), ref drLURegularCharge))
                {
                    drLURegularChargeRow = (dstLURegularCharge.tblLURegularChargeRow)drLURegularCharge.Rows[0];
                    strChargeName = drLURegularChargeRow.strName;
                    drInvoiceItemInsert.dblRate = drLURegularChargeRow.dblAmount;
                    drInvoiceItemInsert.dblQuantity = vdblQuantity;
                    drInvoiceItemInsert.dblSubTotal = vdblQuantity * drInvoiceItemInsert.dblRate;
                    drInvoiceItemInsert.lngFKInvoice = vintFKInvoice;
                    drInvoiceItemInsert.strName = CreateInvoiceItemName(strChargeName, vintPeriodNumber, GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly);
                    drInvoiceItemInsert.lngenmAmountType = (int)GalneRen.Generic.Enums.AmountType.None;
                    drInvoiceItemInsert.blnDiscountable = drLURegularChargeRow.blnDiscountable;
                    blnTaskSuccessful = clsInvoiceItem.SaveRow(drInvoiceItemInsert, ref intFKInvoiceItemJustInserted, ref rlsBLLMessage);
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }

        /// <summary>
        /// Deletes the invoice item rows by FK invoice and amount type.
        /// </summary>
        /// <param name="vintFK">The FK of the invoice table.</param>
        /// <param name="vintAmountType">Type of the amount.</param>
        /// <returns></returns>
        public bool DeleteInvoiceItemRowsByFKInvoiceAndAmountType(int vintFK, GalneRen.Generic.Enums.AmountType vintAmountType)
        {
            // Removes the items of one amount type from one invoice through the invoice
            // data-access class rather than through clsInvoiceItem.
            bool blnDeleted = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnDeleted = clsInvoice.DeleteInvoiceItemByFKInvoiceAndAmountType(vintFK, vintAmountType);
            }
            catch (SqlException err)
            {
                blnDeleted = false;
                throw;
            }
            catch (Exception err)
            {
                blnDeleted = false;
                throw;
            }

            return blnDeleted;
        }

        /// <summary>
        /// Creates the regular invoice charges for company.
        /// </summary>
        /// <param name="vlngPKCompany">The FK of the company table.</param>
        /// <returns></returns>
        public bool CreateRegularInvoiceChargesForCompany(int vlngPKCompany)
        {
            // For each pay frequency the company uses, builds the bracketed charge name and
            // creates a payroll service regular charge only when the company has no charge with
            // that name. A frequency description that cannot be mapped, an existing charge with
            // that name, or a query that returns no frequency rows all set the result to false.
            bool blnSuccess = true;
            string strChargeName = "";
            GalneRen.Payroll.Enums.PayFrequency venmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly;
            DORVAVO.Datasets.Extended.dstxCompanyPayFrequencyCount.spxSelectCompanyPayFrequencyCountDataTable vdtCompanyPayFrequencyCount = new DORVAVO.Datasets.Extended.dstxCompanyPayFrequencyCount.spxSelectCompanyPayFrequencyCountDataTable();
            DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable vdtCompanyRegularChargeCharges = new DORVAVO.Datasets.Extended.dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable();
            clsLURegularCharge clsLURegularCharge = new clsLURegularCharge();
            GalneRen.Payroll.clsPayFrequency clsPayFrequency = new GalneRen.Payroll.clsPayFrequency();
            clsCompanyRegularCharge clsCompanyRegularCharge = new clsCompanyRegularCharge();

            try
            {
                if (GetCompanyPayFrequencyCount(vlngPKCompany, ref vdtCompanyPayFrequencyCount))
                {
                    foreach (DORVAVO.Datasets.Extended.dstxCompanyPayFrequencyCount.spxSelectCompanyPayFrequencyCountRow drPayFrequencyCount in vdtCompanyPayFrequencyCount.Rows)
                    {
                        // Descriptions come from the count query as text and must be recognised by
                        // GetPayFrequencyEnumFromDescription; an unrecognised one creates no
                        // charge.
                        if (clsPayFrequency.GetPayFrequencyEnumFromDescription(drPayFrequencyCount.strPayFrequency, true, ref venmPayFrequency))
                        {
                            strChargeName = GetPayrollProcessingChargeName(venmPayFrequency);

                            // The lookup by name also works as a duplicate check: a found charge
                            // means one already exists, so nothing is created for that frequency.
                            if (!clsCompanyRegularCharge.GetCompanyRegularChargesByCompanyAndName(vlngPKCompany, strChargeName, ref vdtCompanyRegularChargeCharges))
                            {
                                blnSuccess = clsCompanyRegularCharge.CreateRegularChargeForPayrollService(vlngPKCompany, strChargeName);
                            }
                            else
                            {
                                blnSuccess = false;
                            }
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (Exception err)
            {
                throw;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Creates the invoice item Name.
        /// </summary>
        /// <param name="vstrChargeName">Name of the charge.</param>
        /// <param name="vintPeriodNumber">The period number.</param>
        /// <param name="venmPayFrequency">The pay frequency the charge applies to.</param>
        /// <returns></returns>
        internal string CreateInvoiceItemName(string vstrChargeName, int vintPeriodNumber, GalneRen.Payroll.Enums.PayFrequency venmPayFrequency)
        {
            // Builds "<charge> - <label> <period>", for example "Payroll Processing - Week 12". A
            // frequency outside the switch gives an empty string, not the bare charge name as
            // GetPayrollProcessingChargeName does. The labels also differ from that method's:
            // "Month" and "Quarter" here, against "(Monthly)" and "(Quarterly)" there.
            string strChargeName = "";

            try
            {
                switch (venmPayFrequency)
                {
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                        strChargeName = vstrChargeName + " - Two Weekly " + vintPeriodNumber;
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                        strChargeName = vstrChargeName + " - Four Weekly " + vintPeriodNumber;
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually:
                        strChargeName = vstrChargeName + " - Annual " + vintPeriodNumber;
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly:
                        strChargeName = vstrChargeName + " - Half Yearly " + vintPeriodNumber;
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly:
                        strChargeName = vstrChargeName + " - Month " + vintPeriodNumber;
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly:
                        strChargeName = vstrChargeName + " - Quarter " + vintPeriodNumber;
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                        strChargeName = vstrChargeName + " - Week " + vintPeriodNumber;
                        break;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return strChargeName;
        }
        #endregion

        #region Invoice Correction Methods

        /// <summary>
        /// Copies the invoice to credited invoice.
        /// </summary>
        /// <param name="vlngPKInvoice">The PK of the invoice table.</param>
        /// <param name="rlngPKCreditedInvoice">The PK of the credited invoice table.</param>
        /// <param name="rlsBLLMessage">The BLL message.</param>
        /// <returns></returns>
        public bool CopyInvoiceToCreditedInvoice(int vlngPKInvoice, ref int rlngPKCreditedInvoice, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Creates a credit invoice that mirrors an existing one. The header money fields are
            // negated, the type becomes Credit, the status becomes GeneratedForCorrectionOnly, and
            // the original's full display number is stored on the credit. Each item of the
            // original is then copied onto the new key through
            // ConvertInvoiceItemToCreditedInvoiceItem. Messages are added when the invoice,
            // company or item set cannot be found, and a failed header save stops before any item
            // is copied.
            bool blnTaskSuccessful = true;
            int intPK = 0;
            string strInvoiceNumber = "";
            string strPrefix = "";
            string strSuffix = "";
            clsInvoice clsInvoice = new clsInvoice();
            clsInvoiceItem clsInvoiceItem = new clsInvoiceItem();
            clsCompany clsCompany = new clsCompany();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();
            dstInvoice.tblInvoiceRow drCurrentInvoice;
            dstInvoice.tblInvoiceDataTable drCreditInvoiceInsert = new dstInvoice.tblInvoiceDataTable();
            // A detached new row. SaveRow decides between insert and update from its lngPKInvoice,
            // and the new key comes back through rlngPKCreditedInvoice.
            dstInvoice.tblInvoiceRow drCreditInvoiceInsertRow = drInvoice.NewtblInvoiceRow();
            dstInvoiceItem.tblInvoiceItemDataTable drInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();
            dstInvoiceItem.tblInvoiceItemRow drCurrentInvoiceItemRow;
            dstInvoiceItem.tblInvoiceItemRow drCreditInvoiceItemUpdateRow = drInvoiceItem.NewtblInvoiceItemRow();
            dstCompany.tblCompanyDataTable drCompany = new dstCompany.tblCompanyDataTable();

            try
            {
                if (clsInvoice.GetInvoiceRow(vlngPKInvoice, ref drInvoice))
                {
                    drCurrentInvoice = (dstInvoice.tblInvoiceRow)drInvoice.Rows[0];

                    if (clsCompany.GetCompanyRow(drCurrentInvoice.lngFKCompany, ref drCompany))
                    {
                        dstCompany.tblCompanyRow drCurrentCompanyRow = (dstCompany.tblCompanyRow)drCompany.Rows[0];
                        // Each of the five money and rate fields is multiplied by -1: gross 1000,
                        // discount 50, VAT 190 and net 1140 become -1000, -50, -190 and -1140. The
                        // VAT rate is negated too, so a 20% invoice gives a credit with rate -20.
                        drCreditInvoiceInsertRow.dblDiscountAmount = drCurrentInvoice.dblDiscountAmount * -1;
                        drCreditInvoiceInsertRow.dblTotalGross = drCurrentInvoice.dblTotalGross * -1;
                        drCreditInvoiceInsertRow.dblTotalNet = drCurrentInvoice.dblTotalNet * -1;
                        drCreditInvoiceInsertRow.dblVAT = drCurrentInvoice.dblVAT * -1;
                        drCreditInvoiceInsertRow.dblVATRate = drCurrentInvoice.dblVATRate * -1;
                        drCreditInvoiceInsertRow.lngenmInvoiceType = (int)GalneRen.Invoicing.Enums.InvoiceType.Credit;
                        drCreditInvoiceInsertRow.lngenmStatus = (int)GalneRen.Invoicing.Enums.InvoiceStatus.GeneratedForCorrectionOnly;
                        drCreditInvoiceInsertRow.strInvoicePrefix = drCurrentInvoice.strInvoicePrefix;
                        drCreditInvoiceInsertRow.strInvoiceSuffix = drCurrentInvoice.strInvoiceSuffix;
                        drCreditInvoiceInsertRow.strInvoiceMessage = drCurrentInvoice.strInvoiceMessage;
                        // The original's full display number links the credit back to it: prefix
                        // "P", number "00124" and suffix "S" give "P00124S".
                        drCreditInvoiceInsertRow.strCreditedInvoiceNumber = drCurrentInvoice.strInvoicePrefix + drCurrentInvoice.strInvoiceNumber + drCurrentInvoice.strInvoiceSuffix;
                        drCreditInvoiceInsertRow.lngFKCompany = drCurrentInvoice.lngFKCompany;

                        // The credit takes the next number in the company's bureau sequence, or
                        // the literal "001" when none can be derived. The prefix and suffix
                        // returned by that lookup are not applied; the credit keeps the original
                        // invoice's prefix and suffix, set above.
                        if (clsInvoice.GetNextInvoiceNumberByBureau(drCurrentCompanyRow.lngFKContactBureau, ref strInvoiceNumber, ref strPrefix, ref strSuffix))
                        {
                            drCreditInvoiceInsertRow.strInvoiceNumber = strInvoiceNumber;
                        }
                        else
                        {
                            drCreditInvoiceInsertRow.strInvoiceNumber = "001";
                        }

                        if (clsInvoice.SaveRow(drCreditInvoiceInsertRow, ref rlngPKCreditedInvoice, ref rlsBLLMessage))
                        {
                            if (clsInvoiceItem.GetRowsByFKInvoice(vlngPKInvoice, ref drInvoiceItem))
                            {
                                // Items are enumerated from drInvoiceItem while new rows are
                                // created from the same table. The new rows are detached, so the
                                // enumeration is not disturbed.
                                foreach (dstInvoiceItem.tblInvoiceItemRow drInvoiceItemRow in drInvoiceItem)
                                {
                                    drCreditInvoiceItemUpdateRow = drInvoiceItem.NewtblInvoiceItemRow();

                                    if (ConvertInvoiceItemToCreditedInvoiceItem(drInvoiceItemRow, rlngPKCreditedInvoice, ref drCreditInvoiceItemUpdateRow))
                                    {
                                        blnTaskSuccessful = clsInvoiceItem.SaveRow(drCreditInvoiceItemUpdateRow, ref intPK, ref rlsBLLMessage);
                                    }
                                    else
                                    {
                                        blnTaskSuccessful = false;
                                    }
                                }
                            }
                            else
                            {
                                blnTaskSuccessful = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Unable to locate invoice items.", clsEnum.enmMessageType.Critical));
                            }
                        }
                        else
                        {
                            blnTaskSuccessful = false;
                        }
                    }
                    else
                    {
                        blnTaskSuccessful = false;
                        rlsBLLMessage.Add(new clsBLLMessage("Unable to locate company.", clsEnum.enmMessageType.Critical));
                    }
                }
                else
                {
                    blnTaskSuccessful = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to locate invoice.", clsEnum.enmMessageType.Critical));
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }

        /// <summary>
        /// Converts the invoice item to credited invoice item.
        /// </summary>
        /// <param name="drInvoiceItem">The invoice item row.</param>
        /// <param name="vlngPKCreditedInvoice">The the PK of the credits invoice that the invoice item should relate to.</param>
        /// <param name="drCreditedInvoiceItem">The table of credit invoice item transformed from the saved invoice item.</param>
        /// <returns></returns>
        internal bool ConvertInvoiceItemToCreditedInvoiceItem(dstInvoiceItem.tblInvoiceItemRow drInvoiceItem, int vlngPKCreditedInvoice, ref dstInvoiceItem.tblInvoiceItemRow drCreditedInvoiceItem)
        {
            // Quantity stays positive while rate, amount, subtotal and VAT are negated, so
            // quantity times rate still equals the subtotal: 10 × 2.50 = 25 becomes 10 × -2.50 =
            // -25. The item VAT rate is copied unchanged, while the header rate is negated by
            // CopyInvoiceToCreditedInvoice. The target row is filled in place, and the result is
            // true unless an exception is thrown.
            bool blnTaskSuccessful = true;

            try
            {
                drCreditedInvoiceItem.dblRate = drInvoiceItem.dblRate * -1;
                drCreditedInvoiceItem.dblQuantity = drInvoiceItem.dblQuantity;
                drCreditedInvoiceItem.dblAmount = drInvoiceItem.dblAmount * -1;
                drCreditedInvoiceItem.blnDiscountable = drInvoiceItem.blnDiscountable;
                drCreditedInvoiceItem.dblSubTotal = drInvoiceItem.dblSubTotal * -1;
                drCreditedInvoiceItem.dblVAT = drInvoiceItem.dblVAT * -1;
                drCreditedInvoiceItem.dblVATRate = drInvoiceItem.dblVATRate;
                drCreditedInvoiceItem.lngenmAmountType = drInvoiceItem.lngenmAmountType;
                drCreditedInvoiceItem.strName = drInvoiceItem.strName;
                drCreditedInvoiceItem.lngFKInvoice = vlngPKCreditedInvoice;
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }
        #endregion

        #region Additional Data Retrieval

        /// <summary>
        /// Gets the company pay frequency count.
        /// </summary>
        /// <param name="lngPKCompany">The PK of the company table.</param>
        /// <param name="rdtCompanyPayFrequencyCount">The table of the company pay frequency count.</param>
        /// <returns></returns>
        public bool GetCompanyPayFrequencyCount(int lngPKCompany, ref DORVAVO.Datasets.Extended.dstxCompanyPayFrequencyCount.spxSelectCompanyPayFrequencyCountDataTable rdtCompanyPayFrequencyCount)
        {
            // Rows from this query carry strPayFrequency descriptions, which
            // CreateRegularInvoiceChargesForCompany maps to PayFrequency values.
            bool blnFoundRows = true;
            DORVAVO.clsDALInvoice clsInvoice = new DORVAVO.clsDALInvoice();

            try
            {
                blnFoundRows = clsInvoice.SelectCompanyPayFrequencyCount(lngPKCompany, ref rdtCompanyPayFrequencyCount);
            }
            catch (SqlException err)
            {
                blnFoundRows = false;
                throw;
            }
            catch (Exception err)
            {
                blnFoundRows = false;
                throw;
            }

            return blnFoundRows;
        }
        #endregion

        #region Enrcore/MSCRM Export Methods

        /// <summary>
        /// Exports to encore using DGV.
        /// </summary>
        /// <param name="vlsInvoicePKs">The invoice PKs.</param>
        /// <param name="vstrFileDirectory">The file directory.</param>
        /// <param name="vblnMarkAsTransferred">if set to <c>true</c> [marks the exported invoices as transferred].</param>
        /// <param name="vlngFKUser">The FK of the user performing the export.</param>
        /// <param name="rlsBLLMessage">The list of messages from this operation.</param>
        /// <returns></returns>
        public bool ExportToEncoreUsingDGV(List<int> vlsInvoicePKs, string vstrFileDirectory, bool vblnMarkAsTransferred, int vlngFKUser, ref List<GalneRen.Generic.clsMessage> rlsBLLMessage)
        {
            // Writes one CSV line per exportable invoice, with no header line, into a file whose
            // name carries the current time to the minute, so two exports in the same minute
            // produce the same name. Only Sent, Credited and Paid invoices are exported; keys that
            // do not load or have other statuses are skipped without a message. With
            // vblnMarkAsTransferred set, each exported invoice is marked Paid straight away,
            // before the file is written.
            bool blnTaskSuccessful = true;
            string strFileName = "";
            clsInvoice clsInvoice = new clsInvoice();
            List<string> lsOrderLines = new List<string>();
            clsBLLMessage clsBLLMessage = new clsBLLMessage();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable(); ;

            try
            {
                // The name stamp is day_month_year_hour-minute in 24-hour time. The CSV extension
                // is passed separately to SaveTextFile as FileExtension.CSV.
                strFileName = "TALMEVIKInvoicing_EncoreExport_Order_" + DateTime.Now.ToString("dd_MM_yyyy_HH-mm");

                /// Insert Order Data
                foreach (int intInvoice in vlsInvoicePKs)
                {
                    if (clsInvoice.GetInvoiceRow(intInvoice, ref drInvoice))
                    {
                        dstInvoice.tblInvoiceRow drInvoiceRow = drInvoice[0];

                        /// Only export sent Invoice Records i.e not Drafts etc.
                        if (drInvoiceRow.lngenmStatus == Convert.ToInt32(InvoiceStatus.Sent) || drInvoiceRow.lngenmStatus == Convert.ToInt32(InvoiceStatus.Credited) || drInvoiceRow.lngenmStatus == Convert.ToInt32(InvoiceStatus.Paid))
                        {
                            // ExportToEncoreCreateOrderRecord reloads the invoice and its company
                            // by key, so the line is built from the stored rows rather than from
                            // drInvoiceRow.
                            lsOrderLines.Add(ExportToEncoreCreateOrderRecord(intInvoice));

                            if (vblnMarkAsTransferred)
                            {
                                blnTaskSuccessful = SetInvoiceStatusToPaid(intInvoice, vlngFKUser, DateTime.Now, lsBLLMessage);
                                clsBLLMessage.ConvertBLLMessageToSharedMessage(ref rlsBLLMessage, lsBLLMessage);
                            }
                        }
                    }
                }

                // SaveTextFile is called even when no invoice qualified, in which case
                // lsOrderLines is empty.
                blnTaskSuccessful = GalneRen.Generic.clsIO.SaveTextFile(vstrFileDirectory, strFileName, GalneRen.Generic.Enums.FileExtension.CSV, lsOrderLines, ref rlsBLLMessage);
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }

        /// <summary>
        /// Exports to MSCRM using DGV.
        /// </summary>
        /// <param name="vlsInvoicePKs">The vls invoice PKs.</param>
        /// <param name="vstrFileDirectory">The file directory.</param>
        /// <param name="vblnMarkAsTransferred">if set to <c>true</c> [marks the exported invoices as transferred].</param>
        /// <param name="vlngFKUser">The FK of the user performing the export.</param>
        /// <param name="rlsBLLMessage">The list of messages from this operation.</param>
        /// <returns></returns>
        public bool ExportToMSCRMUsingDGV(List<int> vlsInvoicePKs, string vstrFileDirectory, bool vblnMarkAsTransferred, int vlngFKUser, List<GalneRen.Generic.clsMessage> rlsBLLMessage)
        {
            // Produces two CSV files, orders and order products, each starting with its header
            // line. Each exportable invoice adds one order line and one product line, and the
            // order name joins the two. The product file is only attempted after the order file
            // has saved. Status filtering and mark-as-paid handling match ExportToEncoreUsingDGV.
            bool blnTaskSuccessful = true;
            string strOrderFilename = "";
            string strOrderProductFilename = "";
            string strOrderName = "";
            double dblGross;
            string strOrderProductName = "";
            clsInvoice clsInvoice = new clsInvoice();
            List<string> lsOrderLines = new List<string>();
            List<string> lsOrderProductLines = new List<string>();
            clsBLLMessage clsBLLMessage = new clsBLLMessage();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable(); ;


            try
            {
                strOrderFilename = "TALMEVIKInvoicing_MSSCRMExport_Order_" + DateTime.Now.ToString("dd_MM_yyyy_HH-mm");
                strOrderProductFilename = "TALMEVIKInvoicing_MSSCRMExport_OrderProduct_" + DateTime.Now.ToString("dd_MM_yyyy_HH-mm");
                lsOrderLines.Add(ExportToMSCRMCreateHeaderForOrderRecord());
                lsOrderProductLines.Add(ExportToMSCRMCreateHeaderForOrderProductRecord());

                /// Insert Order Data
                foreach (int intInvoice in vlsInvoicePKs)
                {
                    if (clsInvoice.GetInvoiceRow(intInvoice, ref drInvoice))
                    {
                        // drInvoice[0] is the row just loaded, because the table is replaced with
                        // a fresh one after each invoice.
                        dstInvoice.tblInvoiceRow drInvoiceRow = drInvoice[0];

                        /// Only export sent Invoice Records i.e not Drafts etc.
                        if (drInvoiceRow.lngenmStatus == Convert.ToInt32(InvoiceStatus.Sent) || drInvoiceRow.lngenmStatus == Convert.ToInt32(InvoiceStatus.Credited) || drInvoiceRow.lngenmStatus == Convert.ToInt32(InvoiceStatus.Paid))
                        {
                            // The product-line gross is after discount but before VAT: gross 1000
                            // and discount 50 give 950, and the VAT is passed separately.
                            dblGross = drInvoiceRow.dblTotalGross - drInvoiceRow.dblDiscountAmount;
                            // The order name built for the order line comes back by ref and
                            // becomes the product line's order reference, which is what links the
                            // two files.
                            lsOrderLines.Add(ExportToMSCRMCreateOrderRecord(intInvoice, ref strOrderName));
                            lsOrderProductLines.AddRange(ExportToMSCRMCreateOrderProductRecords(strOrderName, dblGross, drInvoiceRow.dblVAT));

                            if (vblnMarkAsTransferred)
                            {
                                blnTaskSuccessful = SetInvoiceStatusToPaid(intInvoice, vlngFKUser, DateTime.Now, lsBLLMessage);
                                clsBLLMessage.ConvertBLLMessageToSharedMessage(ref rlsBLLMessage, lsBLLMessage);
                            }
                        }

                        //reinitialize table
                        drInvoice = new dstInvoice.tblInvoiceDataTable();
                    }
                }


                // The product file is written only when the order file saved, so product lines are
                // never written without their orders.
                if (GalneRen.Generic.clsIO.SaveTextFile(vstrFileDirectory, strOrderFilename, GalneRen.Generic.Enums.FileExtension.CSV, lsOrderLines, ref rlsBLLMessage))
                {
                    blnTaskSuccessful = GalneRen.Generic.clsIO.SaveTextFile(vstrFileDirectory, strOrderProductFilename, GalneRen.Generic.Enums.FileExtension.CSV, lsOrderProductLines, ref rlsBLLMessage);
                }
                else
                {
                    blnTaskSuccessful = false;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }

        /// <summary>
        /// Exports to encore create order record.
        /// </summary>
        /// <param name="vlngFKInvoice">The FK of the invoice table.</param>
        /// <returns></returns>
        internal string ExportToEncoreCreateOrderRecord(int vlngFKInvoice)
        {
            // Builds a 12-field line: account reference, period name, start date, end date, an
            // empty field, amount, VAT, order number, period name again, amount again, finance
            // type and product code. The amount is gross minus discount to two decimals, so 1000
            // and 50 give "950.00", and VAT 190 gives "190.00". An unknown key returns an empty
            // string, and a missing company leaves the account reference empty.
            string strOrderRecord = "";
            clsInvoice clsInvoice = new clsInvoice();
            clsCompany clsCompany = new clsCompany();
            /// Objects
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();
            dstInvoice.tblInvoiceRow drInvoiceRow;
            dstCompany.tblCompanyDataTable drCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompanyRow;
            /// Vars
            string strAccountRef = "";
            string strMonthAndYear = "";
            string strStartDate = "";
            string strEndDate = "";
            string strDescription = "";
            string strAmount = "";
            string strVAT = "";
            string strOrderNumber = "";
            string strResource = "";

            /// Static Vars
            string strFinanceType = "A";
            string strProductID = "3200002";

            try
            {
                if (clsInvoice.GetInvoiceRow(vlngFKInvoice, ref drInvoice))
                {
                    drInvoiceRow = (dstInvoice.tblInvoiceRow)drInvoice.Rows[0];

                    if (clsCompany.GetCompanyRow(drInvoiceRow.lngFKCompany, ref drCompany))
                    {
                        drCompanyRow = (dstCompany.tblCompanyRow)drCompany.Rows[0];
                        strAccountRef = drCompanyRow.strAccountingReference;
                    }

                    // "MMMM yyyy" writes the month name in the current culture. The start date is
                    // the invoice date and the end date is one calendar month later, both as
                    // ddMMyyyy.
                    strMonthAndYear = drInvoiceRow.dtmInvoiceDate.ToString("MMMM yyyy");
                    strStartDate = drInvoiceRow.dtmInvoiceDate.ToString("ddMMyyyy");
                    strEndDate = drInvoiceRow.dtmInvoiceDate.AddMonths(1).ToString("ddMMyyyy");
                    strAmount = ((drInvoiceRow.dblTotalGross - drInvoiceRow.dblDiscountAmount)).ToString("0.00");
                    strVAT = (drInvoiceRow.dblVAT).ToString("0.00");
                    // The order number is the number plus the suffix, without the prefix; the
                    // order-record builder for the other export uses prefix, number and suffix.
                    strOrderNumber = drInvoiceRow.strInvoiceNumber + drInvoiceRow.strInvoiceSuffix;

                    strOrderRecord = strAccountRef + "," + strMonthAndYear + "," + strStartDate + "," + strEndDate + ",," + strAmount + "," + strVAT + "," + strOrderNumber + "," + strMonthAndYear + "," + strAmount + "," + strFinanceType + "," + strProductID;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return strOrderRecord;
        }

        /// <summary>
        /// Header for the order file. Its 15 column names must stay in the same order as the fields
        /// ExportToMSCRMCreateOrderRecord writes.
        /// </summary>
        internal string ExportToMSCRMCreateHeaderForOrderRecord()
        {
            string strHeaders = "";

            try
            {
                strHeaders = "Order ID,Invoice Number,Name,Customer,Price List,Order Discount (%),Payment Method,Date Fulfilled,Invoice Date,VAT,Order Date,Currency,Supplementary Additional User Order,VAT Percentage Picklist,Purchase Order Number";
            }
            catch (Exception err)
            {
                throw;
            }

            return strHeaders;
        }

        /// <summary>
        /// Header for the order-product file. Its 9 columns line up with the fields
        /// ExportToMSCRMCreateOrderProductRecords writes.
        /// </summary>
        internal string ExportToMSCRMCreateHeaderForOrderProductRecord()
        {
            string strHeaders = "";

            try
            {
                strHeaders = "Order,Product Description,Quantity,Pricing,Unit,Select Product,Tax,Manual Discount,Price Per Unit";
            }
            catch (Exception err)
            {
                throw;
            }

            return strHeaders;
        }

        /// <summary>
        /// Builds one order line: the leading comma leaves Order ID empty, and 14 values follow in
        /// header order. The order name is "Payroll Services {" plus the full number plus "}", for
        /// example "Payroll Services {P00124S}", and it is returned through rstrOrderName. An
        /// unknown key gives an empty string and leaves rstrOrderName unchanged.
        /// </summary>
        internal string ExportToMSCRMCreateOrderRecord(int vlngFKInvoice, ref string rstrOrderName)
        {
            string strOrderRecord = "";
            clsInvoice clsInvoice = new clsInvoice();
            clsCompany clsCompany = new clsCompany();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();
            dstInvoice.tblInvoiceRow drInvoiceRow;
            dstCompany.tblCompanyDataTable drCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompanyRow;
            string strInvoiceNumber = "";
            string strOrderName = "";
            string strCompanyName = "";
            string strPriceList = "";
            string strOrderDiscount = "";
            string strPaymentMethod = "";
            string strDateFulfilled = "";
            string strInvoiceDate = "";
            string strVAT = "";
            string strOrderDate = "";
            string strCurrency = "";
            string strSupplementaryAdditionalUserOrder = "0";
            string strVATPercentagePicklist = "";
            string strPurchaseOrderNumber = "";

            try
            {
                if (clsInvoice.GetInvoiceRow(vlngFKInvoice, ref drInvoice))
                {
                    drInvoiceRow = (dstInvoice.tblInvoiceRow)drInvoice.Rows[0];

                    if (clsCompany.GetCompanyRow(drInvoiceRow.lngFKCompany, ref drCompany))
                    {
                        drCompanyRow = (dstCompany.tblCompanyRow)drCompany.Rows[0];
                        strCompanyName = drCompanyRow.strCompanyName;
                    }

                    // Unlike the other export's order number, this one includes the prefix, so the
                    // order name carries the full display number.
                    strInvoiceNumber = drInvoiceRow.strInvoicePrefix + drInvoiceRow.strInvoiceNumber + drInvoiceRow.strInvoiceSuffix;
                    strOrderName = "Payroll Services {" + strInvoiceNumber + "}";
                    strPriceList = "Payroll Services";
                    strOrderDiscount = "0";
                    strPaymentMethod = "5";
                    // The fulfilled, invoice and order dates all come from the invoice date as
                    // dd/MM/yyyy, and the purchase order number below is its month and year.
                    strDateFulfilled = drInvoiceRow.dtmInvoiceDate.ToString("dd/MM/yyyy");
                    strInvoiceDate = drInvoiceRow.dtmInvoiceDate.ToString("dd/MM/yyyy");
                    // The format forces at least one integer digit and exactly four decimals; the
                    // leading # signs add no padding, so 190 becomes "190.0000" and 0.5 becomes
                    // "0.5000".
                    strVAT = (drInvoiceRow.dblVAT).ToString("###################0.0000");

                    strOrderDate = drInvoiceRow.dtmInvoiceDate.ToString("dd/MM/yyyy");
                    strCurrency = "UK Pound Sterling";
                    strSupplementaryAdditionalUserOrder = "0";
                    strVATPercentagePicklist = "";
                    strPurchaseOrderNumber = drInvoiceRow.dtmInvoiceDate.ToString("MMMM yyyy");

                    strOrderRecord = "," + strInvoiceNumber + "," + strOrderName + "," + strCompanyName + "," + strPriceList + "," + strOrderDiscount + "," + strPaymentMethod + "," + strDateFulfilled + "," + strInvoiceDate + "," + strVAT + "," + strOrderDate + "," + strCurrency + "," + strSupplementaryAdditionalUserOrder + "," + strVATPercentagePicklist + "," + strPurchaseOrderNumber;
                    rstrOrderName = strOrderName;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return strOrderRecord;
        }

        /// <summary>
        /// Returns one product line per order, not one per invoice item. The line has quantity 1,
        /// the discounted gross as price per unit and the VAT as tax, for example "Payroll Services
        /// {P00124S},Payroll Services {P00124S},1,1,,1,190,0,950". The numbers use
        /// double.ToString() with the current culture, so unlike the order line they have no fixed
        /// number of decimals.
        /// </summary>
        internal List<string> ExportToMSCRMCreateOrderProductRecords(string vstrOrderName, double vdblGross, double vdblVAT)
        {
            List<string> strOrderProductRecords = new List<string>();
            clsInvoiceItem clsInvoiceItem = new clsInvoiceItem();
            dstInvoiceItem.tblInvoiceItemDataTable drInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();

            //headers
            //Order,Product Description,Quantity,Pricing,Unit,Select Product,Tax,Manual Discount,Price Per Unit
            string strOrder = "";
            string strProductDescription = "";
            string strQuantity = "";
            string strPricing = "";
            string strUnit = "";
            string strSelectProduct = "";
            string strTax = "";
            string strManualDiscount = "";
            string strPricePerUnit = "";

            try
            {
                strOrder = vstrOrderName;
                strProductDescription = vstrOrderName;
                strQuantity = "1";
                strPricing = "1";
                strUnit = "";
                strSelectProduct = "1";
                strTax = vdblVAT.ToString();
                strManualDiscount = "0";
                strPricePerUnit = vdblGross.ToString();

                strOrderProductRecords.Add(strOrder + "," + strProductDescription + "," + strQuantity + "," + strPricing + "," + strUnit + "," + strSelectProduct + "," + strTax + "," + strManualDiscount + "," + strPricePerUnit);
            }
            catch (Exception err)
            {
                throw;
            }

            return strOrderProductRecords;
        }
        #endregion

        #region Invoice Auto Population Methods

        /// <summary>
        /// Creates the blank invoice.
        /// </summary>
        /// <param name="lngFKCompany">The FK of the company table.</param>
        /// <param name="drInvoice">The table containing the blank invoice.</param>
        /// <param name="lsMessage">The list of clsMessages from this operation.</param>
        /// <returns></returns>
        public bool CreateBlankInvoice(int lngFKCompany, ref dstInvoice.tblInvoiceRow drInvoice, ref List<GalneRen.Generic.clsMessage> lsMessage)
        {
            // Inserts a placeholder invoice for the company with status GeneratedForCorrectionOnly
            // and an empty number, so items can be saved against its key before any totals exist.
            // The inserted key is copied onto the row, which makes the later SaveRow in
            // BuildInvoiceForCompany update this row instead of inserting another. A company key
            // of 0 or less adds a validation message and makes the result false.
            bool blnSuccess = true;
            clsInvoice clsInvoice = new clsInvoice();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            clsBLLMessage clsBLLMessage = new clsBLLMessage();
            int intPK = 0;

            try
            {
                if (!(lngFKCompany > 0))
                {
                    lsMessage.Add(new GalneRen.Generic.clsMessage("A company must be provided.", GalneRen.Generic.Enums.MessageType.Validation));
                    blnSuccess = false;
                }

                drInvoice.lngFKCompany = lngFKCompany;
                drInvoice.lngenmStatus = (int)InvoiceStatus.GeneratedForCorrectionOnly;
                drInvoice.strInvoiceNumber = "";

                if (!clsInvoice.SaveRow(drInvoice, ref intPK, ref lsBLLMessage))
                {
                    // Validation and save messages from the BLL list are converted into the shared
                    // message type the caller holds.
                    clsBLLMessage.ConvertBLLMessageToSharedMessage(ref lsMessage, lsBLLMessage);
                }

                drInvoice.lngPKInvoice = intPK;
            }
            catch (Exception err)
            {
                throw;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Gets the invoice auto populate date.
        /// </summary>
        /// <param name="objDALInvoiceQueryFilters">The filters used to perform the query such as the company FK etc.</param>
        /// <returns></returns>
        public bool GetInvoiceAutoPopulateDate(ref DORVAVO.clsDALInvoiceQueryFilters objDALInvoiceQueryFilters)
        {
            // Keeps the date part of dtmDateToAutoPopulateFrom and replaces its time with the
            // current clock time, to the whole second. A population date at midnight becomes the
            // same day at, for example, 14:05:09, and fractions of a second are dropped.
            bool blnTaskSuccessful = true;

            try
            {
                objDALInvoiceQueryFilters.dtmDateToAutoPopulateFrom = objDALInvoiceQueryFilters.dtmDateToAutoPopulateFrom.Date.Add(new TimeSpan(DateTime.Now.Hour, DateTime.Now.Minute, DateTime.Now.Second));
            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }

        /// <summary>
        /// Saves the automatic charges for invoice.
        /// </summary>
        /// <param name="objDALInvoiceQueryFilters">The filters used to perform the query such as the company FK etc.</param>
        /// <param name="intPayslipCount">The payslip count.</param>
        /// <returns></returns>
        public bool SaveAutomaticChargesForInvoice(DORVAVO.clsDALInvoiceQueryFilters objDALInvoiceQueryFilters, ref int intPayslipCount)
        {
            // Runs the three automatic charge steps in order: payroll processing, then chargeable
            // reprocessing, then nil returns, each against the invoice key held in the filters.
            // The first two add to intPayslipCount, which the caller then uses as the quantity for
            // zero-amount regular charges, so these steps must run before
            // SaveCompanyRegularChargesForInvoice.
            bool blnTaskSuccessful = false;
            clsInvoice clsInvoice = new clsInvoice();

            try
            {
                GetInvoiceAutoPopulateDate(ref objDALInvoiceQueryFilters);

                if (!clsInvoice.PopulatePayslipCharges(objDALInvoiceQueryFilters, ref intPayslipCount))
                {
                    blnTaskSuccessful = false;
                }

                if (!clsInvoice.PopulateReprocessingFees(objDALInvoiceQueryFilters, ref intPayslipCount))
                {
                    blnTaskSuccessful = false;
                }

                if (!clsInvoice.PopulateNilReturnFees(objDALInvoiceQueryFilters))
                {
                    blnTaskSuccessful = false;
                }


            }
            catch (Exception err)
            {
                throw;
            }

            return blnTaskSuccessful;
        }
        /// <summary>
        /// Builds a complete invoice for one company in a fixed order. It checks the filters,
        /// inserts a blank invoice and adds the automatic charges, then adds company regular
        /// charges sized by the payslip total. Finally it loads the company and works out the
        /// number, VAT rate, totals and dates before updating the blank row. If the build has been
        /// marked as failed by then, the blank invoice row is deleted instead. Validation problems
        /// are added to lsMessage but do not stop the blank invoice from being created.
        /// </summary>
        public bool BuildInvoiceForCompany(DORVAVO.clsDALInvoiceQueryFilters objDALInvoiceQueryFilters, ref List<GalneRen.Generic.clsMessage> lsMessage)
        {
            bool blnSuccess = true;
            int intPayslipCount = 0;
            string strPrefix = "";
            string strSuffix = "";
            string strInvoiceNumber = "";
            DateTime dtmPaymentDate;
            double dblVATRate = 0;
            double dblTotalGross = 0;
            double dblSumDiscountableAmounts = 0;
            int intPK = 0;
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            clsInvoice clsInvoice = new clsInvoice();
            clsCompany clsCompany = new clsCompany();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();
            dstInvoice.tblInvoiceRow drInvoiceRow = drInvoice.NewtblInvoiceRow();
            dstCompany.tblCompanyDataTable drCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompanyRow;
            dstInvoice.tblInvoiceRow drInvoiceInsert;
            dstInvoiceItem.tblInvoiceItemDataTable drInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();
            DORVAVO.Datasets.Extended.dstxInvoiceItemsSumByInvoice.spxSelectInvoiceItemsSumByInvoiceDataTable drInvoiceItemSum = new DORVAVO.Datasets.Extended.dstxInvoiceItemsSumByInvoice.spxSelectInvoiceItemsSumByInvoiceDataTable();
            DORVAVO.Datasets.Extended.dstxInvoiceItemsSumByInvoice.spxSelectInvoiceItemsSumByInvoiceRow drInvoiceItemSumRow;

            try
            {
                /////////////////////////////////
                /// Validation
                /////////////////////////////////
                if (!(objDALInvoiceQueryFilters.intFKCompany > 0))
                {
                    lsMessage.Add(new GalneRen.Generic.clsMessage("A company must be provided.", GalneRen.Generic.Enums.MessageType.Validation));
                    blnSuccess = false;
                }

                // A population date earlier than the default date is rejected; the default date
                // itself passes this check.
                if (objDALInvoiceQueryFilters.dtmDateToAutoPopulateFrom < GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    lsMessage.Add(new GalneRen.Generic.clsMessage("A valid population date must be provided.", GalneRen.Generic.Enums.MessageType.Validation));
                    blnSuccess = false;
                }

                // intenmInvoiceStatus is the status the finished invoice will carry; until then
                // the blank row holds GeneratedForCorrectionOnly.
                if (objDALInvoiceQueryFilters.intenmInvoiceStatus == InvoiceStatus.None)
                {
                    lsMessage.Add(new GalneRen.Generic.clsMessage("You must set a invoice status.", GalneRen.Generic.Enums.MessageType.Validation));
                    blnSuccess = false;
                }



                /////////////////////////////////
                /// Start Processing
                /////////////////////////////////
                if (CreateBlankInvoice(objDALInvoiceQueryFilters.intFKCompany, ref drInvoiceRow, ref lsMessage))
                {
                    // The new key is placed on the filters so every automatic charge is saved
                    // against this invoice.
                    objDALInvoiceQueryFilters.intPKInvoice = drInvoiceRow.lngPKInvoice;

                    if (SaveAutomaticChargesForInvoice(objDALInvoiceQueryFilters, ref intPayslipCount))
                    {
                        blnSuccess = false;
                    }

                    // Messages from the regular charges go straight into lsMessage. The quantity
                    // is the payslip total built up by the automatic steps just above.
                    clsInvoice.SaveCompanyRegularChargesForInvoice(objDALInvoiceQueryFilters.intFKCompany, drInvoiceRow.lngPKInvoice, intPayslipCount, ref lsMessage);

                    if (blnSuccess)
                    {
                        // The company is read again here for its bureau, VAT flag and discount
                        // percentage, all of which feed the totals below.
                        if (clsCompany.GetCompanyRow(objDALInvoiceQueryFilters.intFKCompany, ref drCompany))
                        {
                            drCompanyRow = (dstCompany.tblCompanyRow)drCompany.Rows[0];

                            // The placeholder status is replaced by the requested one and the type
                            // is set to Invoice only at this point, so a build that stops earlier
                            // leaves the row in its placeholder status.
                            drInvoiceRow.lngenmStatus = (int)objDALInvoiceQueryFilters.intenmInvoiceStatus;
                            drInvoiceRow.lngenmInvoiceType = (int)GalneRen.Invoicing.Enums.InvoiceType.Invoice;

                            // Numbering follows the company's bureau sequence, and the prefix and
                            // suffix come from the bureau contact row.
                            clsInvoice.GetNextInvoiceNumberByBureau(drCompanyRow.lngFKContactBureau, ref strInvoiceNumber, ref strPrefix, ref strSuffix);
                            drInvoiceRow.strInvoicePrefix = strPrefix;
                            drInvoiceRow.strInvoiceSuffix = strSuffix;
                            drInvoiceRow.strInvoiceNumber = strInvoiceNumber;
                            drInvoiceRow.lngFKCompany = objDALInvoiceQueryFilters.intFKCompany;

                            //ie don't charge tax to clients.
                            if (drCompanyRow.blnVATApplicable)
                            {
                                // The VAT rate is taken for the population date, not for the
                                // invoice date worked out further down.
                                clsInvoice.GetCurrentVATRate(objDALInvoiceQueryFilters.dtmDateToAutoPopulateFrom, ref dblVATRate);
                                drInvoiceRow.dblVATRate = dblVATRate;
                            }
                            else
                            {
                                drInvoiceRow.dblVATRate = 0;
                            }

                            // If the sums cannot be read, a message is added and the totals below
                            // stay 0; the failed flag then sends the blank invoice to deletion.
                            if (!clsInvoice.GetInvoiceItemsSumByInvoice(objDALInvoiceQueryFilters.intPKInvoice, ref dblTotalGross, ref dblSumDiscountableAmounts))
                            {
                                lsMessage.Add(new GalneRen.Generic.clsMessage("No invoice items for this invoice could be found. Check the payroll has been ran and the company invoice configuration is correct.", GalneRen.Generic.Enums.MessageType.Validation));
                                blnSuccess = false;
                            }

                            drInvoiceRow.dblTotalGross = dblTotalGross;
                            // The company discount is a percentage of the discountable items only,
                            // and VAT is charged on the gross after discount. With gross 1000,
                            // discountable 500, a 10% discount and a 20% VAT rate: discount 50,
                            // VAT (1000 - 50) × 0.20 = 190, and net 1000 - 50 + 190 = 1140.
                            drInvoiceRow.dblDiscountAmount = (dblSumDiscountableAmounts / 100) * drCompanyRow.dblInvoiceDiscountAmount;
                            drInvoiceRow.dblVAT = (drInvoiceRow.dblTotalGross - drInvoiceRow.dblDiscountAmount) * (drInvoiceRow.dblVATRate / 100);
                            drInvoiceRow.dblTotalNet = drInvoiceRow.dblTotalGross - drInvoiceRow.dblDiscountAmount + drInvoiceRow.dblVAT;
                            // dtmDateCreated records the population date from the filters, not the
                            // moment the row is saved.
                            drInvoiceRow.dtmDateCreated = objDALInvoiceQueryFilters.dtmDateToAutoPopulateFrom;
                            drInvoiceRow.dtmInvoiceDate = clsInvoice.GetInvoiceDate(objDALInvoiceQueryFilters.intFKCompany);
                            // The due date is one calendar month after the invoice date; AddMonths
                            // clamps to the last valid day when the next month is shorter.
                            drInvoiceRow.dtmPaymentDueDate = drInvoiceRow.dtmInvoiceDate.AddMonths(1);

                            if (blnSuccess)
                            {
                                // The row already holds the blank invoice's key, so SaveRow takes
                                // the update path and validates the whole row again.
                                if (!clsInvoice.SaveRow(drInvoiceRow, ref intPK, ref lsBLLMessage))
                                {
                                    blnSuccess = false;
                                }
                            }
                            else
                            {
                                // Only the invoice row is deleted here; this method issues no
                                // delete for items already saved against it.
                                clsInvoice.DeleteInvoiceRow(drInvoiceRow.lngPKInvoice);
                            }
                        }
                        else
                        {
                            lsMessage.Add(new GalneRen.Generic.clsMessage("Unable to retrieve company", GalneRen.Generic.Enums.MessageType.Validation));
                            blnSuccess = false;
                        }
                    }
                }

            }
            catch (Exception err)
            {
                throw;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Gets the date of the last invoice created for the company.
        /// </summary>
        /// <param name="intFKCompany">The FK of the company table.</param>
        /// <returns>Date of last invoice.</returns>
        public DateTime GetLastInvoiceDateForCompany(int intFKCompany)
        {
            // Returns the invoice date from the first row of the company's latest-invoice query,
            // or the default date when there is none.
            // SetInvoiceDateToLastDayOfPeriodBasedOnPayFrequency treats that default as "no
            // earlier invoice".
            DateTime dtmInvoiceDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            clsInvoice clsInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable drInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (clsInvoice.GetInvoiceLatestRecordForCompany(intFKCompany, ref drInvoice))
                {
                    dstInvoice.tblInvoiceRow drInvoiceRow = (dstInvoice.tblInvoiceRow)drInvoice.Rows[0];
                    dtmInvoiceDate = drInvoiceRow.dtmInvoiceDate;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return dtmInvoiceDate;
        }

        /// <summary>
        /// Chooses the invoice date from the company's lngenmInvoiceDateOption. GenerationDate uses
        /// now, LastDayOfPeriod uses the computed period end, and LastDayOfPeriodUnlessWithinPeriod
        /// uses whichever of now and the period end is earlier. A missing company, an unlisted
        /// option, or a period end that comes back as the default date all fall back to now.
        /// </summary>
        public DateTime GetInvoiceDate(int lngFKCompany)
        {
            DateTime dtmInvoiceDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmConvert = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            clsCompany clsCompany = new clsCompany();
            clsInvoice clsInvoice = new clsInvoice();
            dstCompany.tblCompanyDataTable drCompany = new dstCompany.tblCompanyDataTable();

            try
            {
                if (clsCompany.GetCompanyRow(lngFKCompany, ref drCompany))
                {
                    dstCompany.tblCompanyRow drCompanyRow = (dstCompany.tblCompanyRow)drCompany.Rows[0];

                    if (drCompanyRow.lngenmInvoiceDateOption == (int)GalneRen.Invoicing.Enums.InvoiceDateOption.GenerationDate)
                    {
                        dtmInvoiceDate = DateTime.Now;
                    }

                    if (drCompanyRow.lngenmInvoiceDateOption == (int)GalneRen.Invoicing.Enums.InvoiceDateOption.LastDayOfPeriod)
                    {
                        dtmInvoiceDate = SetInvoiceDateToLastDayOfPeriodBasedOnPayFrequency(lngFKCompany, drCompanyRow.lngFKLUInvoiceFrequency);
                    }

                    if (drCompanyRow.lngenmInvoiceDateOption == (int)GalneRen.Invoicing.Enums.InvoiceDateOption.LastDayOfPeriodUnlessWithinPeriod)
                    {
                        dtmInvoiceDate = SetInvoiceDateToLastDayOfPeriodBasedOnPayFrequency(lngFKCompany, drCompanyRow.lngFKLUInvoiceFrequency);

                        // Example: with a period end on the 30th and generation on the 12th of the
                        // same month, the invoice is dated the 12th; generating after the period
                        // end keeps the period end.
                        if (DateTime.Now < dtmInvoiceDate)
                        {
                            dtmInvoiceDate = DateTime.Now;
                        }
                    }
                }

                //fall back
                if (dtmInvoiceDate == GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    dtmInvoiceDate = DateTime.Now;
                }
            }
            catch (Exception err)
            {
                throw;
            }

            return dtmInvoiceDate;
        }

        /// <summary>
        /// Projects the next period end from the company's last invoice date, using raw frequency
        /// keys 1 to 7 rather than the PayFrequency enum that GetCompanyNextInvoiceDate maps
        /// through. Month-based keys add months and then pass the result through
        /// GetDateOfLastDayOfTheMonth; week-based keys add 7, 14 or 28 days as they are. A key
        /// outside 1 to 7 returns the default date, which GetInvoiceDate replaces with now.
        /// </summary>
        public DateTime SetInvoiceDateToLastDayOfPeriodBasedOnPayFrequency(int lngFKCompany, int lngFKLUInvoiceFrequency)
        {
            DateTime dtmInvoiceDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmLastInvoiceDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            clsInvoice clsInvoice = new clsInvoice();
            GalneRen.Generic.clsDate clsDate = new GalneRen.Generic.clsDate();

            try
            {

                dtmLastInvoiceDate = clsInvoice.GetLastInvoiceDateForCompany(lngFKCompany);

                //fall back
                if (dtmLastInvoiceDate <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    // With no earlier invoice the start is one month before now, so adding one
                    // month for key 1 lands in the current month.
                    dtmLastInvoiceDate = DateTime.Now.AddMonths(-1);
                }

                // These literal keys must match the invoice frequency lookup keys for the
                // frequencies named in the inline comments.
                if (lngFKLUInvoiceFrequency == 1) //Monthly
                {
                    dtmInvoiceDate = dtmLastInvoiceDate.AddMonths(1);
                    dtmInvoiceDate = clsDate.GetDateOfLastDayOfTheMonth(dtmInvoiceDate);
                }

                if (lngFKLUInvoiceFrequency == 2) //Weekly
                {
                    // Weekly steps keep the weekday and are not moved to a month end: a last
                    // invoice on a Friday gives the following Friday.
                    dtmInvoiceDate = dtmLastInvoiceDate.AddDays(7);
                }


                if (lngFKLUInvoiceFrequency == 3) //2 Weekly
                {
                    dtmInvoiceDate = dtmLastInvoiceDate.AddDays(14);
                }


                if (lngFKLUInvoiceFrequency == 4) //4 Weekly
                {
                    dtmInvoiceDate = dtmLastInvoiceDate.AddDays(28);
                }

                if (lngFKLUInvoiceFrequency == 5) //Quarterly
                {
                    dtmInvoiceDate = dtmLastInvoiceDate.AddMonths(3);
                    dtmInvoiceDate = clsDate.GetDateOfLastDayOfTheMonth(dtmInvoiceDate);
                }

                if (lngFKLUInvoiceFrequency == 6) //Half Yearly
                {
                    dtmInvoiceDate = dtmLastInvoiceDate.AddMonths(6);
                    dtmInvoiceDate = clsDate.GetDateOfLastDayOfTheMonth(dtmInvoiceDate);
                }

                if (lngFKLUInvoiceFrequency == 7) //Annual
                {
                    // AddMonths(12) clamps like AddYears: starting from the 29th of February, it
                    // lands on the 28th of February a year later.
                    dtmInvoiceDate = dtmLastInvoiceDate.AddMonths(12);
                    dtmInvoiceDate = clsDate.GetDateOfLastDayOfTheMonth(dtmInvoiceDate);
                }


            }
            catch (Exception err)
            {
                throw;
            }

            return dtmInvoiceDate;
        }
        #endregion


    }
}
