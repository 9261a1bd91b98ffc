/*
 * Wraps clsDALQPortalTransaction for the QPortalTransaction table with select, delete, update,
 * insert and save operations. Every write first runs clsQPortalTransactionValidate, which reports
 * problems through the message list, and reaches the DAL only if validation passes. Each write has
 * two overloads: one without connection arguments, and one that passes the caller's SqlConnection
 * and SqlTransaction so several writes can commit or roll back together. SaveRow updates when
 * lngPKQPortalTransaction is positive and inserts otherwise. Exceptions are rethrown, so false
 * means failed validation or a false DAL result.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Holds no fields. Each method creates a fresh DAL object and, for writes, a fresh validator,
    /// so calls do not share state.
    /// </summary>
    public class clsQPortalTransaction
    {
        //------------------------Record Select Methods-----------------------
        public bool GetQPortalTransactionRow(int vintPK, ref dstQPortalTransaction.tblQPortalTransactionDataTable rdtQPortalTransaction)
        {
            bool blnReturn = true;
            clsDALQPortalTransaction objDALQPortalTransaction = new clsDALQPortalTransaction();
            try
            {
                // Returns the DAL's result and fills rdtQPortalTransaction through ref.
                blnReturn = objDALQPortalTransaction.SelectRow(vintPK, ref rdtQPortalTransaction);
            }
            catch (SqlException e)
            {
                // The flag is set before the rethrow but is never returned; callers see the
                // exception instead of false.
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return (blnReturn);
        }

        public bool GetQPortalTransactionRows(ref dstQPortalTransaction.tblQPortalTransactionDataTable rdtQPortalTransaction)
        {
            bool blnReturn = true;
            clsDALQPortalTransaction objDALQPortalTransaction = new clsDALQPortalTransaction();
            try
            {
                // Same pattern as GetQPortalTransactionRow but without a key, so the rows are
                // whatever SelectRows returns.
                blnReturn = objDALQPortalTransaction.SelectRows(ref rdtQPortalTransaction);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return (blnReturn);
        }

        //------------------------Record Delete Methods-----------------------
        public bool DeleteQPortalTransactionRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALQPortalTransaction objDALQPortalTransaction = new clsDALQPortalTransaction();
            try
            {
                // The row to delete is chosen only by vintPK; deletes run without validation.
                blnReturn = objDALQPortalTransaction.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        public bool DeleteQPortalTransactionRows()
        {
            bool blnReturn = true;
            clsDALQPortalTransaction objDALQPortalTransaction = new clsDALQPortalTransaction();
            try
            {
                // Takes no key or filter; which rows are deleted is set entirely by DeleteRows in
                // the DAL.
                blnReturn = objDALQPortalTransaction.DeleteRows();
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        //--------------------------Record Update Methods--------------------------
        public bool UpdateRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALQPortalTransaction objDALQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objValidations = new clsQPortalTransactionValidate();

            try
            {
                // Validation runs first and adds its problems to rlsBLLMessage. On failure the DAL
                // is never called, and the method returns false without an exception.
                if (objValidations.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALQPortalTransaction.UpdateRow(vdrQPortalTransaction);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same as the overload above, but it passes the caller's connection and transaction to the
        /// DAL. It neither commits nor rolls back, so the caller owns both and must finish the
        /// transaction.
        /// </summary>
        public bool UpdateRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALQPortalTransaction objDALQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objValidations = new clsQPortalTransactionValidate();

            try
            {
                if (objValidations.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALQPortalTransaction.UpdateRow(vdrQPortalTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        //---------------------------------Record Insert Methods---------------------------
        public bool InsertRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALQPortalTransaction objDALQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objValidations = new clsQPortalTransactionValidate();

            try
            {
                // The DAL sets rintPKRowJustInserted only when validation passes; otherwise it
                // keeps the value the caller passed in.
                if (objValidations.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional insert: the new key comes back through rintPKRowJustInserted, and the
        /// insert becomes final only when the caller commits rtrn.
        /// </summary>
        public bool InsertRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALQPortalTransaction objDALQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objValidations = new clsQPortalTransactionValidate();

            try
            {
                if (objValidations.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        //------------------------Record Save Methods-----------------------
        public bool SaveRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALQPortalTransaction objDALQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objValidations = new clsQPortalTransactionValidate();

            try
            {
                // Validation is checked before the key, so an invalid row is never written,
                // whether it is new or existing.
                if (!objValidations.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = false;
                }
                else if (vdrQPortalTransaction.lngPKQPortalTransaction > 0)
                {
                    blnReturn = objDALQPortalTransaction.UpdateRow(vdrQPortalTransaction);
                }
                else
                {
                    blnReturn = objDALQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Makes the same insert-or-update choice as the SaveRow above, but on the caller's
        /// connection and transaction. As in the other transactional overloads, committing or
        /// rolling back stays with the caller.
        /// </summary>
        public bool SaveRow(dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALQPortalTransaction objDALQPortalTransaction = new clsDALQPortalTransaction();
            clsQPortalTransactionValidate objValidations = new clsQPortalTransactionValidate();

            try
            {
                if (!objValidations.ValidateQPortalTransaction(vdrQPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = false;
                }
                else if (vdrQPortalTransaction.lngPKQPortalTransaction > 0)
                {
                    blnReturn = objDALQPortalTransaction.UpdateRow(vdrQPortalTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALQPortalTransaction.InsertRow(vdrQPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        //------------------------End of Record Save Methods-------------------------
    }
}
