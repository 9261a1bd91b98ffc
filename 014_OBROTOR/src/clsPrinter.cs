/*
 * Business-layer front for printer rows. Each read, delete, insert and update method creates its
 * own QUAVOLIX.clsDALPrinter and returns that object's bool. Insert and update first pass the row
 * to clsPrinterValidate.ValidatePrinter, and they reach the DAL only when it returns true. SaveRow
 * routes through those two methods, so it inherits the same check. The class has no fields, so
 * calls share no state and may come in any order. Insert, update and save each have a second
 * overload that forwards a caller's SqlConnection and SqlTransaction to the DAL, so several writes
 * can share one transaction.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;

namespace OBROTOR
{
    /// <summary>
    /// Wraps the tblPrinter data table and has methods for Create, Read, Update, Delete (CRUD) operations
    /// </summary>
    public class clsPrinter
    {
        #region Property Methods

        /// <summary>
        /// Reads one row by primary key into the caller's table. The table is a ref parameter, so
        /// anything the DAL assigns to it, even a different table instance, is what the caller ends
        /// up holding. The returned bool is the DAL's own result, unchanged.
        /// </summary>
        public bool GetPrinterRow(int vintPK,
                                    ref QUAVOLIX.Datasets.Standard.dstPrinter.tblPrinterDataTable rdtPrinter)
        {
            bool lblnSuccessful = true;
            QUAVOLIX.clsDALPrinter lobjDALPrinter = new QUAVOLIX.clsDALPrinter();
            // Both catch blocks rethrow, so no exception is swallowed here. A false return
            // therefore only ever comes from the DAL or validator result, never from a database or
            // other error.
            try
            {
                lblnSuccessful = lobjDALPrinter.SelectRow(vintPK, ref rdtPrinter);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Loads whatever the DAL's SelectRows returns into rdtPrinter, with no filter applied
        /// here. The same ref and result rules as GetPrinterRow apply.
        /// </summary>
        public bool GetPrinterRows(ref QUAVOLIX.Datasets.Standard.dstPrinter.tblPrinterDataTable rdtPrinter)
        {
            bool lblnSuccessful = true;
            QUAVOLIX.clsDALPrinter lobjDALPrinter = new QUAVOLIX.clsDALPrinter();
            try
            {
                lblnSuccessful = lobjDALPrinter.SelectRows(ref rdtPrinter);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Deletes by key with no validation and no check on vintPK, so a key of 0 or a negative
        /// key reaches the DAL as it is.
        /// </summary>
        public bool DeletePrinterRow(int vintPK)
        {
            bool lblnSuccessful = true;
            QUAVOLIX.clsDALPrinter lobjDALPrinter = new QUAVOLIX.clsDALPrinter();
            try
            {

                lblnSuccessful = lobjDALPrinter.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Takes no key, filter or transaction. Since this class has no transactional delete, this
        /// call cannot be grouped with other writes through it.
        /// </summary>
        public bool DeletePrinterRows()
        {
            bool lblnSuccessful = true;
            QUAVOLIX.clsDALPrinter lobjDALPrinter = new QUAVOLIX.clsDALPrinter();
            try
            {
                lblnSuccessful = lobjDALPrinter.DeleteRows();
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion
        #region Insert

        /// <summary>
        /// Validate, then insert. If ValidatePrinter returns false, the DAL is never called and
        /// rintPKRowJustInserted keeps the caller's value. The method then returns false, and
        /// rlsBLLMessage holds whatever the validator added.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter,
                              ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnSuccessful = true;
            QUAVOLIX.clsDALPrinter lobjDALPrinter = new QUAVOLIX.clsDALPrinter();
            clsPrinterValidate lobjPrinterValidate = new clsPrinterValidate();
            try
            {
                // The order matters: the DAL insert is only reached on a true result, so putting
                // the insert before this check would store rows that fail validation.
                if (lobjPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted goes by ref so the DAL's value for it reaches the
                    // caller; this is the only place it is passed on.
                    lblnSuccessful = lobjDALPrinter.InsertRow(vdrPrinter, ref rintPKRowJustInserted);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Same validate-then-insert path, but rcnn and rtrn are passed by ref to the DAL. This
        /// method neither opens, commits nor rolls them back, so after a false return or an
        /// exception the caller decides what happens to the transaction.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter,
                              ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccessful = true;
            QUAVOLIX.clsDALPrinter lobjDALPrinter = new QUAVOLIX.clsDALPrinter();
            clsPrinterValidate lobjPrinterValidate = new clsPrinterValidate();
            try
            {
                if (lobjPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    lblnSuccessful = lobjDALPrinter.InsertRow(vdrPrinter, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion

        #region Update

        /// <summary>
        /// Validate, then update. There is no separate key argument; the DAL receives only the row.
        /// A failed validation returns false without any database call.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnSuccessful = true;
            QUAVOLIX.clsDALPrinter lobjDALPrinter = new QUAVOLIX.clsDALPrinter();
            clsPrinterValidate lobjPrinterValidate = new clsPrinterValidate();
            try
            {

                if (lobjPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    lblnSuccessful = lobjDALPrinter.UpdateRow(vdrPrinter);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Transactional update with the same gate. A validation failure returns before rcnn or
        /// rtrn are used, leaving them untouched for the caller to commit or roll back.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccessful = true;
            QUAVOLIX.clsDALPrinter lobjDALPrinter = new QUAVOLIX.clsDALPrinter();
            clsPrinterValidate lobjPrinterValidate = new clsPrinterValidate();
            try
            {

                if (lobjPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    lblnSuccessful = lobjDALPrinter.UpdateRow(vdrPrinter, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion

        #region Save

        /// <summary>
        /// Update when lngPKPrinter is above zero, else insert. For example, key 0 inserts and key
        /// 7 updates. Both go through UpdateRow or InsertRow, so ValidatePrinter is called first.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter,
                            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnSuccessful = true;
            try
            {

                // rintPKRowJustInserted is only handed down the insert branch, so after an update
                // it still holds whatever the caller passed in.
                if (vdrPrinter.lngPKPrinter > 0)
                {
                    lblnSuccessful = UpdateRow(vdrPrinter, ref rlsBLLMessage);
                }
                else
                {
                    lblnSuccessful = InsertRow(vdrPrinter, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }

            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Transactional SaveRow with the same key rule and validation. The caller owns the
        /// transaction.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter,
                            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccessful = true;
            try
            {
                // Both branches carry rcnn and rtrn, so a mix of inserts and updates issued
                // through this method can share one caller transaction, each still validated
                // first.
                if (vdrPrinter.lngPKPrinter > 0)
                {
                    lblnSuccessful = UpdateRow(vdrPrinter, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnSuccessful = InsertRow(vdrPrinter, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion Save
    }
}
