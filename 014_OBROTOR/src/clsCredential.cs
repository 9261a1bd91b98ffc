/*
 * Business-layer access to credential rows. Every method except SaveRow creates a new
 * clsDALCredential and returns the boolean its data-layer call gives back. Insert and update first
 * pass the row to clsCredentialValidate, which can add messages to the caller's list; when
 * validation fails the method returns false and the data layer is not called. SaveRow picks update
 * or insert from the row's key. Overloads that take a SqlConnection and SqlTransaction by
 * reference pass them to the data layer, so the write runs on the caller's connection inside the
 * caller's transaction.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using System.Data.SqlClient;
using Datasets = QUAVOLIX.Datasets;

namespace OBROTOR
{
    /// <summary>
    /// Keeps no state between calls, since each method builds the objects it needs, so one instance
    /// can serve any number of calls.
    /// </summary>
    public class clsCredential
    {
        /// <summary>
        /// Loads the credential with key vintPK into the caller's table through SelectRow. A
        /// database error reaches the caller as a rethrown exception, not as a false result.
        /// </summary>
        public bool GetCredentialRow(int vintPK, ref Datasets.Standard.dstCredential.tblCredentialDataTable rdtCredential)
        {
            bool blnResult = true;
            clsDALCredential dalCredential = new clsDALCredential();

            try
            {
                blnResult = dalCredential.SelectRow(vintPK, ref rdtCredential);
            }
            catch (System.Data.SqlClient.SqlException SQLex) { blnResult = false; throw SQLex; }
            catch (System.Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        }

        /// <summary>
        /// Fills the caller's table through SelectRows. The table is passed by ref, so the data
        /// layer may fill it or replace it.
        /// </summary>
        public bool GetCredentialRows(ref Datasets.Standard.dstCredential.tblCredentialDataTable rdtCredential)
        {
            bool blnResult = true;
            clsDALCredential dalCredential = new clsDALCredential();

            try
            {
                blnResult = dalCredential.SelectRows(ref rdtCredential);
            }
            catch (System.Data.SqlClient.SqlException SQLex) { blnResult = false; throw SQLex; }
            catch (System.Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        }

        /// <summary>
        /// Removes the single row keyed by vintPK; the result is whatever DeleteRow reports.
        /// </summary>
        public bool DeleteCredentialRow(int vintPK)
        {
            bool blnResult = true;
            clsDALCredential dalCredential = new clsDALCredential();

            try
            {
                blnResult = dalCredential.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLex) { blnResult = false; throw SQLex; }
            catch (System.Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        }

        /// <summary>
        /// Calls DeleteRows with no key or filter, so which rows are removed is decided entirely by
        /// the data layer.
        /// </summary>
        public bool DeleteCredentialRows()
        {
            bool blnResult = true;
            clsDALCredential dalCredential = new clsDALCredential();

            try
            {
                blnResult = dalCredential.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLex) { blnResult = false; throw SQLex; }
            catch (System.Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        }

        /// <summary>
        /// When ValidateCredential returns false, this returns false, rintPKRowJustInserted is not
        /// handed to the data layer, and rlsBLLMessage holds whatever the validator added.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref int rintPKRowJustInserted,
                                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALCredential dalCredential = new clsDALCredential();
            clsCredentialValidate bllValidate = new clsCredentialValidate();

            try
            {
                if (bllValidate.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                    blnResult = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted);
                else blnResult = false;
            }
            catch (System.Data.SqlClient.SqlException SQLex) { blnResult = false; throw SQLex; }
            catch (System.Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        }

        /// <summary>
        /// Follows the same validate-then-insert flow, but the insert runs on rcnn and rtrn, so
        /// committing or rolling back is left to the caller. A validation failure sends nothing
        /// over the connection.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref int rintPKRowJustInserted,
                                    ref List<clsBLLMessage> rlsBLLMessage,
                                    ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALCredential dalCredential = new clsDALCredential();
            clsCredentialValidate bllValidate = new clsCredentialValidate();

            try
            {
                if (bllValidate.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                    blnResult = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                else blnResult = false;
            }
            catch (System.Data.SqlClient.SqlException SQLex) { blnResult = false; throw SQLex; }
            catch (System.Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        }

        /// <summary>
        /// Validates, then updates the row identified by its own lngPKCredential; no key comes
        /// back, unlike the insert path.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALCredential dalCredential = new clsDALCredential();
            clsCredentialValidate bllValidate = new clsCredentialValidate();

            try
            {
                if (bllValidate.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                    blnResult = dalCredential.UpdateRow(vdrCredential);
                else blnResult = false;
            }
            catch (System.Data.SqlClient.SqlException SQLex) { blnResult = false; throw SQLex; }
            catch (System.Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        }

        /// <summary>
        /// Works like the other UpdateRow, except that rcnn and rtrn are passed on to the data
        /// layer so the update joins the caller's transaction.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref List<clsBLLMessage> rlsBLLMessage,
                                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALCredential dalCredential = new clsDALCredential();
            clsCredentialValidate bllValidate = new clsCredentialValidate();

            try
            {
                if (bllValidate.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                    blnResult = dalCredential.UpdateRow(vdrCredential, ref rcnn, ref rtrn);
                else blnResult = false;
            }
            catch (System.Data.SqlClient.SqlException SQLex) { blnResult = false; throw SQLex; }
            catch (System.Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        }

        /// <summary>
        /// For example, a row with lngPKCredential 42 goes to UpdateRow, while a row holding 0 or
        /// -1 goes to InsertRow.
        /// </summary>
        public bool SaveRow(Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref int rintPKRowJustInserted,
                                ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
                // A positive lngPKCredential means the row already exists and is updated; zero or
                // a negative value sends it to insert, and only the insert path writes
                // rintPKRowJustInserted. Both paths validate through UpdateRow or InsertRow, which
                // add any messages to rlsBLLMessage.
                if (vdrCredential.lngPKCredential > 0)
                    blnResult = UpdateRow(vdrCredential, ref rlsBLLMessage);
                else
                    blnResult = InsertRow(vdrCredential, ref rintPKRowJustInserted, ref rlsBLLMessage);

            }
            catch (System.Data.SqlClient.SqlException SQLex) { blnResult = false; throw SQLex; }
            catch (System.Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        }

        /// <summary>
        /// Uses the same key test as the other SaveRow, but both branches call the transactional
        /// overloads, so several saves can share one rtrn and succeed or fail together when the
        /// caller commits or rolls back.
        /// </summary>
        public bool SaveRow(Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref int rintPKRowJustInserted,
                                ref List<clsBLLMessage> rlsBLLMessage,
                                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            try
            {
                if (vdrCredential.lngPKCredential > 0)
                    blnResult = UpdateRow(vdrCredential, ref rlsBLLMessage, ref rcnn, ref rtrn);
                else
                    blnResult = InsertRow(vdrCredential, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);

            }
            catch (System.Data.SqlClient.SqlException SQLex) { blnResult = false; throw SQLex; }
            catch (System.Exception Ex) { blnResult = false; throw Ex; }

            return blnResult;
        }
    }
}
