/*
 * Business-layer access to pension-sync submission pay-link rows; each method builds its own
 * clsDALPensionSyncSubmissionPayLink and returns the DAL's bool. Reads and deletes go straight
 * through: by primary key, for all rows, or by either foreign key (pay or pension-sync
 * transaction). Inserts and updates call ValidatePensionSyncSubmissionPayLink first and write only
 * when it passes, collecting messages in the caller's list. SaveRow chooses insert or update from
 * the row's key without that check. Overloads carrying a SqlConnection and SqlTransaction forward
 * them untouched, so the caller controls the transaction.
 */
using System;
using System.Collections.Generic;
using Microsoft.VisualBasic;
using System.Data.SqlClient;
using GalneRen.Portal;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// No fields, and every method creates its own data-access object, so calls on one instance
    /// share nothing held here.
    /// </summary>
    public class clsPensionSyncSubmissionPayLink
    {
        

        /// <summary>
        /// Single-row read keyed by vintPK. The result goes into the table the caller passes by
        /// ref, and SelectRow's bool is returned as is, however it reports a missing row.
        /// </summary>
        public bool GetPensionSyncSubmissionPayLinkRow
                   (int vintPK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();

            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.SelectRow(vintPK, ref rdtPensionSyncSubmissionPayLink);
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Whole-table read into the caller's DataTable. Whether rows already in that table are
        /// kept or replaced is left to SelectRows.
        /// </summary>
        public bool GetPensionSyncSubmissionPayLinkRows(ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();

            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.SelectRows(ref rdtPensionSyncSubmissionPayLink);
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Removes one link row by primary key in a standalone DAL call, with no caller connection
        /// or transaction involved.
        /// </summary>
        public bool DeletePensionSyncSubmissionPayLinkRow(int vintPK)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();

            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.DeleteRow(vintPK);
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Calls DeleteRows with no key or filter. The extent of the delete is whatever that DAL
        /// method does, and no validation or confirmation happens first.
        /// </summary>
        public bool DeletePensionSyncSubmissionPayLinkRows()
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();

            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.DeleteRows();
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Insert without a caller transaction: validate, then insert. Any generated key is handed
        /// back through rintPKRowJustInserted by the DAL.
        /// </summary>
        public bool InsertRow
                  (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted
                  , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            clsPensionSyncSubmissionPayLinkValidate objPensionSyncSubmissionPayLinkValidate = new clsPensionSyncSubmissionPayLinkValidate();

            try
            {
                // If validation returns false, the DAL is never reached: no row is written, and
                // whatever the validator recorded in rlsBLLMessage is left for the caller.
                if (objPensionSyncSubmissionPayLinkValidate.ValidatePensionSyncSubmissionPayLink
                   (vdrPensionSyncSubmissionPayLink, ref rlsBLLMessage))
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.InsertRow(vdrPensionSyncSubmissionPayLink, ref rintPKRowJustInserted);
                }
                else blnRtn = false;
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Transactional insert. rcnn and rtrn are passed on only after validation succeeds, and
        /// this method never commits, rolls back or closes them.
        /// </summary>
        public bool InsertRow
                   (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted
                    , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            clsPensionSyncSubmissionPayLinkValidate objPensionSyncSubmissionPayLinkValidate = new clsPensionSyncSubmissionPayLinkValidate();

            try
            {
                if (objPensionSyncSubmissionPayLinkValidate.ValidatePensionSyncSubmissionPayLink
                    (vdrPensionSyncSubmissionPayLink, ref rlsBLLMessage))
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.InsertRow(vdrPensionSyncSubmissionPayLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else blnRtn = false;
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Validates, then updates, outside any caller transaction. The DAL identifies the record
        /// from the row's own fields, not from a separate key parameter.
        /// </summary>
        public bool UpdateRow
                    (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink
                     , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            clsPensionSyncSubmissionPayLinkValidate objPensionSyncSubmissionPayLinkValidate = new clsPensionSyncSubmissionPayLinkValidate();

            try
            {
                if (objPensionSyncSubmissionPayLinkValidate.ValidatePensionSyncSubmissionPayLink(vdrPensionSyncSubmissionPayLink, ref rlsBLLMessage))
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.UpdateRow(vdrPensionSyncSubmissionPayLink);
                }
                else blnRtn = false;
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Transactional update, matching the insert overload. A failed validation returns false
        /// before rcnn or rtrn are used, leaving the caller's transaction as it was.
        /// </summary>
        public bool UpdateRow
                    (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink
                    , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            clsPensionSyncSubmissionPayLinkValidate objPensionSyncSubmissionPayLinkValidate = new clsPensionSyncSubmissionPayLinkValidate();

            try
            {
                if (objPensionSyncSubmissionPayLinkValidate.ValidatePensionSyncSubmissionPayLink(vdrPensionSyncSubmissionPayLink, ref rlsBLLMessage))
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.UpdateRow(vdrPensionSyncSubmissionPayLink, ref rcnn, ref rtrn);
                }
                else blnRtn = false;
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }
        /// <summary>
        /// Upsert by key without calling the validator. rlsBLLMessage comes in by ref but is never
        /// touched here.
        /// </summary>
        public bool SaveRow
                    (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted
                     , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();

            try
            {
                // For example, a key of 250 routes to UpdateRow and leaves rintPKRowJustInserted
                // alone, while a key of 0 routes to InsertRow.
                if (vdrPensionSyncSubmissionPayLink.lngPKPensionSyncSubmissionPayLink > 0)
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.UpdateRow(vdrPensionSyncSubmissionPayLink);
                }
                else
                {
                    // This is the only branch that passes rintPKRowJustInserted on, so its value
                    // means something only after saving a row whose key was not positive.
                    blnRtn = objDALPensionSyncSubmissionPayLink.InsertRow(vdrPensionSyncSubmissionPayLink, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Same key-based choice as the SaveRow above, with the caller's connection and transaction
        /// forwarded to whichever DAL call runs.
        /// </summary>
        public bool SaveRow
                    (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted
                    , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();

            try
            {
                if (vdrPensionSyncSubmissionPayLink.lngPKPensionSyncSubmissionPayLink > 0)
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.UpdateRow(vdrPensionSyncSubmissionPayLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.InsertRow
                             (vdrPensionSyncSubmissionPayLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }


        /// <summary>
        /// Fetches the link rows whose pay foreign key equals vintFK into the caller's table via
        /// SelectByFKPay. What an unmatched key yields is decided by the DAL.
        /// </summary>
        public bool GetRowsByFKPay
        (int vintFK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();

            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.SelectByFKPay(vintFK, ref rdtPensionSyncSubmissionPayLink);
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Same read as GetRowsByFKPay, filtered on the pension-sync transaction foreign key
        /// instead.
        /// </summary>
        public bool GetRowsByFKPensionSyncTransaction
        (int vintFK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();

            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.SelectByFKPensionSyncTransaction(vintFK, ref rdtPensionSyncSubmissionPayLink);
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Bulk delete of the link rows tied to one pay key. No connection or transaction is
        /// passed, so this delete cannot join one held by the caller.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();

            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.DeleteByFKPay(vintFK);
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Bulk delete keyed on the pension-sync transaction foreign key, standing alone in the
        /// same way as DeleteRowsByFKPay.
        /// </summary>
        public bool DeleteRowsByFKPensionSyncTransaction(int vintFK)
        {
            bool blnRtn = true;

            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();

            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.DeleteByFKPensionSyncTransaction(vintFK);
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

    }
}
