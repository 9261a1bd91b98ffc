/*
 * Business layer for pension payment due rows. Each method creates a new
 * QUAVOLIX.clsDALPensionPaymentDue, forwards the call and returns its boolean result, with no
 * state kept between calls. Inserts and updates go through
 * clsPensionPaymentDueValidate.ValidatePensionPaymentDue first and stop with false if it fails.
 * Reads and deletes can be narrowed by group key or beneficiary key. The write overloads that take
 * a connection and transaction pass both to the data layer and leave commit or rollback to the
 * caller.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;

namespace OBROTOR
{
    /// <summary>
    /// Has no fields and the constructor does no setup, so an instance can be created per use.
    /// </summary>
    public class clsPensionPaymentDue
    {
        public clsPensionPaymentDue() { }

        /// <summary>
        /// Fills rdtPensionPaymentDue with the row whose key is vintPK and returns the data layer's
        /// result as is.
        /// </summary>
        public bool GetPensionPaymentDueRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            try
            {
                blnRetVal = clsPensionPaymentDue.SelectRow(vintPK, ref rdtPensionPaymentDue);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Loads all rows into rdtPensionPaymentDue; nothing at this level narrows the selection.
        /// </summary>
        public bool GetPensionPaymentDueRows(ref QUAVOLIX.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            try
            {
                blnRetVal = clsPensionPaymentDue.SelectRows(ref rdtPensionPaymentDue);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes one row by key, without validation.
        /// </summary>
        public bool DeletePensionPaymentDueRow(int vintPK)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            try
            {
                blnRetVal = clsPensionPaymentDue.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes every row through DeleteRows; nothing here limits the scope.
        /// </summary>
        public bool DeletePensionPaymentDueRows()
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            try
            {
                blnRetVal = clsPensionPaymentDue.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Runs ValidatePensionPaymentDue before writing. When it returns false, the data layer is
        /// not called, false is returned and rintPKRowJustInserted keeps the caller's value. The
        /// message list is shared with the validator by ref.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            clsPensionPaymentDueValidate clsValidate = new clsPensionPaymentDueValidate();
            try
            {
                if (clsValidate.ValidatePensionPaymentDue(vdrPensionPaymentDue, ref rlsBLLMessage))
                {
                    // The data-layer insert receives rintPKRowJustInserted by ref, and the caller
                    // reads the new key from it.
                    blnRetVal = clsPensionPaymentDue.InsertRow(vdrPensionPaymentDue, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Transactional insert with the same validation. The connection and transaction are handed
        /// to the data layer, and no commit or rollback happens here.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            clsPensionPaymentDueValidate clsValidate = new clsPensionPaymentDueValidate();
            try
            {
                if (clsValidate.ValidatePensionPaymentDue(vdrPensionPaymentDue, ref rlsBLLMessage))
                {
                    blnRetVal = clsPensionPaymentDue.InsertRow(vdrPensionPaymentDue, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Validates and then updates; a failed validation skips the data layer and returns false.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            clsPensionPaymentDueValidate clsValidate = new clsPensionPaymentDueValidate();
            try
            {
                if (clsValidate.ValidatePensionPaymentDue(vdrPensionPaymentDue, ref rlsBLLMessage))
                {
                    blnRetVal = clsPensionPaymentDue.UpdateRow(vdrPensionPaymentDue);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Transactional update with the same validation; the caller still owns the transaction and
        /// its outcome.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            clsPensionPaymentDueValidate clsValidate = new clsPensionPaymentDueValidate();
            try
            {
                if (clsValidate.ValidatePensionPaymentDue(vdrPensionPaymentDue, ref rlsBLLMessage))
                {
                    blnRetVal = clsPensionPaymentDue.UpdateRow(vdrPensionPaymentDue, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Decides between update and insert from the key. A key above 0 means the row already
        /// exists; 0 or a negative key means insert. The row is validated first, and any
        /// validation messages are added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            try
            {
                // Example: a key of 12 takes the update branch and leaves rintPKRowJustInserted
                // alone. A key of 0 inserts, and the new key arrives in rintPKRowJustInserted.
                if (vdrPensionPaymentDue.lngPKPensionPaymentDue > 0)
                {
                    blnRetVal = this.UpdateRow(vdrPensionPaymentDue, ref rlsBLLMessage);
                }
                else
                {
                    blnRetVal = this.InsertRow(vdrPensionPaymentDue, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Transactional form of SaveRow, with the same key rule: above 0 updates, otherwise
        /// inserts. It also validates first and adds any messages to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            try
            {
                // Both branches call the transactional overloads, so either write shares the
                // caller's connection and transaction.
                if (vdrPensionPaymentDue.lngPKPensionPaymentDue > 0)
                {
                    blnRetVal = this.UpdateRow(vdrPensionPaymentDue, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = this.InsertRow(vdrPensionPaymentDue, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Loads into rdtPensionPaymentDue the rows whose group key equals vintFK.
        /// </summary>
        public bool GetRowsByFKGroup(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            try
            {
                blnRetVal = clsPensionPaymentDue.SelectByFKGroup(vintFK, ref rdtPensionPaymentDue);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Loads the rows for one beneficiary key through SelectByFKBeneficiary.
        /// </summary>
        public bool GetRowsByFKBeneficiary(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            try
            {
                blnRetVal = clsPensionPaymentDue.SelectByFKBeneficiary(vintFK, ref rdtPensionPaymentDue);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes all rows of a group in one call, with no validation and no messages.
        /// </summary>
        public bool DeleteRowsByFKGroup(int vintFK)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            try
            {
                blnRetVal = clsPensionPaymentDue.DeleteByFKGroup(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes all rows for one beneficiary. The key is passed through unchecked, so 0 or a
        /// negative value reaches the data layer as given.
        /// </summary>
        public bool DeleteRowsByFKBeneficiary(int vintFK)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALPensionPaymentDue clsPensionPaymentDue = new QUAVOLIX.clsDALPensionPaymentDue();
            try
            {
                blnRetVal = clsPensionPaymentDue.DeleteByFKBeneficiary(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

    }

}
