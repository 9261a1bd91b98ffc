/*
 * Business-layer wrapper over clsDALPapdisTransaction for Papdis transaction rows. It offers reads
 * and deletes by key or without one, plus validated insert, update and save. Each call builds its
 * own DAL object, and each write also builds its own clsPapdisTransactionValidate; the class holds
 * no fields. Writes reach the DAL only after validation passes. SaveRow routes by the row's key,
 * and the connection-and-transaction overloads forward rcnn and rtrn to the DAL.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using static QUAVOLIX.Datasets.Standard.dstPapdisTransaction;

namespace OBROTOR
{
    public class clsPapdisTransaction
    {
        /// <summary>
        /// Reads one row by key vintPK. The DAL fills rdtPapdisTransaction as an out argument, so
        /// whatever table the caller passed is not read, and afterwards the variable refers to the
        /// DAL's table.
        /// </summary>
        public bool GetPapdisTransactionRow(int vintPK, ref tblPapdisTransactionDataTable rdtPapdisTransaction)
        {
            bool blnSucceeded = true;
            clsDALPapdisTransaction objPapdisTransaction = new clsDALPapdisTransaction();

            try
            {
                blnSucceeded = objPapdisTransaction.SelectRow
                (
                    vintPK
                    , out rdtPapdisTransaction
                );
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            // Only reached without an exception, so this is the DAL's own result.
            return blnSucceeded;
        }

        /// <summary>
        /// Keyless read through SelectRows; which rows are included is decided inside the DAL, and
        /// the caller's table variable is replaced.
        /// </summary>
        public bool GetPapdisTransactionRows(ref tblPapdisTransactionDataTable rdtPapdisTransaction)
        {
            bool blnSucceeded = true;
            clsDALPapdisTransaction objPapdisTransaction = new clsDALPapdisTransaction();

            try
            {
                blnSucceeded = objPapdisTransaction.SelectRows
                (
                    out rdtPapdisTransaction
                );
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Single-row delete by vintPK; deletes skip validation and take no message list.
        /// </summary>
        public bool DeletePapdisTransactionRow(int vintPK)
        {
            bool blnSucceeded = true;
            clsDALPapdisTransaction objPapdisTransaction = new clsDALPapdisTransaction();

            try
            {
                blnSucceeded = objPapdisTransaction.DeleteRow
                (
                    vintPK
                );
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// DeleteRows is called with no argument, so this class puts no limit on what the DAL
        /// removes.
        /// </summary>
        public bool DeletePapdisTransactionRows()
        {
            bool blnSucceeded = true;
            clsDALPapdisTransaction objPapdisTransaction = new clsDALPapdisTransaction();

            try
            {
                blnSucceeded = objPapdisTransaction.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Non-transactional insert with validation gating the DAL call. On failure the method
        /// returns false and rintPKRowJustInserted is not assigned, so it still holds the caller's
        /// value. On success the DAL writes the new key into it.
        /// </summary>
        public bool InsertRow
        (
            tblPapdisTransactionRow vdrPapdisTransaction
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnSucceeded = true;
            clsDALPapdisTransaction objPapdisTransaction = new clsDALPapdisTransaction();
            clsPapdisTransactionValidate objValidate = new clsPapdisTransactionValidate();

            try
            {
                // The validator receives the caller's list by reference, so any messages it
                // records are seen by the caller, whichever branch follows.
                if (objValidate.ValidatePapdisTransaction(vdrPapdisTransaction, ref rlsBLLMessage))
                {
                    blnSucceeded = objPapdisTransaction.InsertRow
                    (
                        vdrPapdisTransaction
                        , out rintPKRowJustInserted
                    );
                }
                else
                {
                    // A failed validation is signalled by false, not by an exception.
                    blnSucceeded = false;
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Same as the plain insert, but it forwards rcnn and rtrn by reference to the DAL; no
        /// commit or rollback happens in this method.
        /// </summary>
        public bool InsertRow
        (
            tblPapdisTransactionRow vdrPapdisTransaction
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
        )
        {
            bool blnSucceeded = true;
            clsDALPapdisTransaction objPapdisTransaction = new clsDALPapdisTransaction();
            clsPapdisTransactionValidate objValidate = new clsPapdisTransactionValidate();

            try
            {
                if (objValidate.ValidatePapdisTransaction(vdrPapdisTransaction, ref rlsBLLMessage))
                {
                    blnSucceeded = objPapdisTransaction.InsertRow
                    (
                        vdrPapdisTransaction
                        , out rintPKRowJustInserted
                        , ref rcnn
                        , ref rtrn
                    );
                }
                else
                {
                    // The DAL was not reached, so nothing was done on the caller's connection or
                    // transaction.
                    blnSucceeded = false;
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Validated update without a transaction; the row itself is the only input the DAL gets.
        /// </summary>
        public bool UpdateRow
        (
            tblPapdisTransactionRow vdrPapdisTransaction
            , ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnSucceeded = true;
            clsDALPapdisTransaction objPapdisTransaction = new clsDALPapdisTransaction();
            clsPapdisTransactionValidate objValidate = new clsPapdisTransactionValidate();

            try
            {
                if (objValidate.ValidatePapdisTransaction(vdrPapdisTransaction, ref rlsBLLMessage))
                {
                    blnSucceeded = objPapdisTransaction.UpdateRow(vdrPapdisTransaction);
                }
                else
                {
                    // Skips the DAL entirely, so a row that fails validation is never written.
                    blnSucceeded = false;
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Transactional update: validation runs first, then the DAL runs on rcnn and rtrn.
        /// Completing or undoing the transaction stays outside this method.
        /// </summary>
        public bool UpdateRow
        (
            tblPapdisTransactionRow vdrPapdisTransaction
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
        )
        {
            bool blnSucceeded = true;
            clsDALPapdisTransaction objPapdisTransaction = new clsDALPapdisTransaction();
            clsPapdisTransactionValidate objValidate = new clsPapdisTransactionValidate();

            try
            {
                if (objValidate.ValidatePapdisTransaction(vdrPapdisTransaction, ref rlsBLLMessage))
                {
                    blnSucceeded = objPapdisTransaction.UpdateRow(vdrPapdisTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSucceeded = false;
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Chooses between update and insert from the row's own key. Both go through UpdateRow or
        /// InsertRow, so clsPapdisTransactionValidate runs first and any messages go to
        /// rlsBLLMessage.
        /// </summary>
        public bool SaveRow
        (
            tblPapdisTransactionRow vdrPapdisTransaction
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnSucceeded = true;

            try
            {
                // Worked cases: a key of 12 calls UpdateRow and leaves rintPKRowJustInserted
                // alone. A key of 0 or below calls InsertRow, which fills rintPKRowJustInserted
                // only when validation succeeds.
                if (vdrPapdisTransaction.lngPKPapdisTransaction > 0)
                {
                    blnSucceeded = UpdateRow(vdrPapdisTransaction, ref rlsBLLMessage);
                }
                else
                {
                    blnSucceeded = InsertRow
                    (
                        vdrPapdisTransaction
                        , ref rintPKRowJustInserted
                        , ref rlsBLLMessage
                    );
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Transactional form of SaveRow. It follows the same key-based insert-or-update rule and
        /// also validates first.
        /// </summary>
        public bool SaveRow
        (
            tblPapdisTransactionRow vdrPapdisTransaction
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
        )
        {
            bool blnSucceeded = true;

            try
            {
                // Same key rule as the plain SaveRow. Whichever branch runs, rcnn and rtrn are
                // passed on, so both update and insert use the caller's connection and
                // transaction.
                if (vdrPapdisTransaction.lngPKPapdisTransaction > 0)
                {
                    blnSucceeded = UpdateRow(vdrPapdisTransaction, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSucceeded = InsertRow
                    (
                        vdrPapdisTransaction
                        , ref rintPKRowJustInserted
                        , ref rlsBLLMessage
                        , ref rcnn
                        , ref rtrn
                    );
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

    }
}
