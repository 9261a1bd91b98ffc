/*
 * Gives business-layer access to tblQPortalTransaction rows, handing each read, delete and write
 * to a new clsDALQPortalTransaction. Every write path (UpdateRow, InsertRow, SaveRow) first runs
 * clsQPortalTransactionValidate.ValidateQPortalTransaction, which can add to the caller's message
 * list. The database is touched only when that check returns true. Each write has two forms: one
 * where the data layer works alone, and one that forwards a caller's SqlConnection and
 * SqlTransaction by reference so several writes can commit or roll back together. Exceptions from
 * the data layer are rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, and each call builds its own data-layer and validator objects, so nothing is
    /// kept between calls.
    /// </summary>
    public class clsQPortalTransaction
    {
        /// <summary>
        /// Fills rdtQPortalTransaction with the row keyed by vintPK and returns SelectRow's result;
        /// reads skip validation.
        /// </summary>
        public bool GetQPortalTransactionRow(int vintPK, ref dstQPortalTransaction.tblQPortalTransactionDataTable rdtQPortalTransaction)
        { 
            bool blnSuccess = true;
            clsDALQPortalTransaction objQPortalTransaction = new clsDALQPortalTransaction();
            try
            {
                blnSuccess = objQPortalTransaction.SelectRow(vintPK, ref rdtQPortalTransaction);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads rows with no filter argument into rdtQPortalTransaction, so the data layer's
        /// SelectRows decides which rows come back.
        /// </summary>
        public bool GetQPortalTransactionRows(ref dstQPortalTransaction.tblQPortalTransactionDataTable rdtQPortalTransaction)
        {
            bool blnSuccess = true;
            clsDALQPortalTransaction objQPortalTransaction = new clsDALQPortalTransaction();
            try
            {
                blnSuccess = objQPortalTransaction.SelectRows(ref rdtQPortalTransaction);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes by key without validation; the boolean returned is the data layer's, so what a
        /// key matching no row yields depends on DeleteRow.
        /// </summary>
        public bool DeleteQPortalTransactionRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALQPortalTransaction objQPortalTransaction = new clsDALQPortalTransaction();
            try
            {
                blnSuccess = objQPortalTransaction.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Takes no key, so the rows removed are chosen entirely by the data layer's DeleteRows.
        /// </summary>
        public bool DeleteQPortalTransactionRows()
        {
            bool blnSuccess = true;
            clsDALQPortalTransaction objQPortalTransaction = new clsDALQPortalTransaction();
            try
            {
                blnSuccess = objQPortalTransaction.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        
        /// <summary>
        /// Validation runs before the update. When it fails, the method returns false with the
        /// reasons in rlsBLLMessage, and the row never reaches the data layer.
        /// </summary>
        public bool UpdateRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALQPortalTransaction objQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objQPortalTransactionValidate = new clsQPortalTransactionValidate();
               
            try
            {
                if (objQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                {
                   blnSuccess = objQPortalTransaction.UpdateRow(vdrQPortalTransaction);
                }
                else
                    blnSuccess = false;
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional update: rcnn and rtrn are passed through by reference, so the caller opens
        /// the connection, begins the transaction and commits or rolls back; this method does none
        /// of these.
        /// </summary>
        public bool UpdateRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALQPortalTransaction objQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objQPortalTransactionValidate = new clsQPortalTransactionValidate();
               
            try
            {
                // When the validator returns false, rtrn is left untouched, so the caller's
                // transaction stays open for the caller to roll back or continue.
                if (objQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                {
                   blnSuccess = objQPortalTransaction.UpdateRow(vdrQPortalTransaction,ref rcnn, ref rtrn);
                }
                else
                    blnSuccess = false;
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Inserts after validation. rintPKRowJustInserted is set only by the data layer's
        /// InsertRow and is left as the caller passed it when validation fails; for example, a
        /// caller passing 0 still sees 0.
        /// </summary>
        public bool InsertRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALQPortalTransaction objQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objQPortalTransactionValidate = new clsQPortalTransactionValidate();
               
            try
            {
                if (objQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                {
                   blnSuccess = objQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted);
                }
                else
                    blnSuccess = false;
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional insert. As with the transactional UpdateRow, the caller owns the
        /// connection and transaction, and the new key comes back through rintPKRowJustInserted
        /// from the data layer.
        /// </summary>
        public bool InsertRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALQPortalTransaction objQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objQPortalTransactionValidate = new clsQPortalTransactionValidate();
               
            try
            {
                if (objQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                {
                   blnSuccess = objQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                    blnSuccess = false;
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Chooses update or insert by the key: a key above zero means an existing row, and zero or
        /// a negative key means a new one. Like UpdateRow and InsertRow, this path calls the
        /// validator first, so rlsBLLMessage is filled when validation fails.
        /// </summary>
        public bool SaveRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALQPortalTransaction objQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objQPortalTransactionValidate = new clsQPortalTransactionValidate();
               
            try
            {
                // For example, a valid row with lngPKQPortalTransaction 42 goes to UpdateRow and
                // rintPKRowJustInserted is left unchanged, while a valid row with 0 goes to
                // InsertRow, which fills rintPKRowJustInserted.
                if (!objQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                    blnSuccess = false;
                else if (vdrQPortalTransaction.lngPKQPortalTransaction > 0)
                    blnSuccess = objQPortalTransaction.UpdateRow(vdrQPortalTransaction);
                else
                    blnSuccess = objQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional form of SaveRow with the same key rule and the same validation step.
        /// </summary>
        public bool SaveRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALQPortalTransaction objQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objQPortalTransactionValidate = new clsQPortalTransactionValidate();
               
            try
            {
                // Branches the same way as the plain SaveRow, but UpdateRow and InsertRow both
                // receive rcnn and rtrn, so updates and inserts made in one caller transaction
                // commit or roll back together.
                if (!objQPortalTransactionValidate.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                    blnSuccess = false;
                else if (vdrQPortalTransaction.lngPKQPortalTransaction > 0)
                    blnSuccess = objQPortalTransaction.UpdateRow(vdrQPortalTransaction, ref rcnn, ref rtrn);
                else
                    blnSuccess = objQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
