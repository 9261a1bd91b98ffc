/*
 * Business-layer wrapper for company email message rows: every public method creates a fresh
 * clsDALCompanyEmailMessage, passes it the caller's typed DataTable or row, and returns the DAL's
 * boolean. Inserts and updates go through clsCompanyEmailMessageValidate first, so the DAL writes
 * only when validation passes, and validation messages go into the caller's list. SaveRow picks
 * insert or update from the row's primary key. The overloads that take a SqlConnection and
 * SqlTransaction pass them on unchanged, so several saves can share one transaction the caller
 * controls. No fields are kept, so calls carry no state between them and may come in any order.
 */
using System;
using Microsoft.Win32;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields; each method works only on its arguments and on objects it creates during the
    /// call, so one instance can be reused or a new one made per call.
    /// </summary>
    public class clsCompanyEmailMessage
    {
        /// <summary>
        /// Calls GetCompanyEmailMessageByRecipientAndFeature for the recipient, feature and company
        /// triple and returns its result. The table it fills is local and discarded, so callers
        /// that need the rows must call that method directly. The answer is exactly what the DAL
        /// select reports, so what happens when no row matches depends on that select.
        /// </summary>
        public bool IsCompanyEmailMessageExistingForRecipientAndFeature(int lngenmRecipient, int lngenmFeature, int lngFKCompany)
        {
            bool blnSuccess = false;
            dstCompanyEmailMessage.tblCompanyEmailMessageDataTable dtCompanyEmailMessage = new dstCompanyEmailMessage.tblCompanyEmailMessageDataTable();
            // The lookup runs on a second, newly created instance rather than on this one; the
            // class has no fields, so the outcome is the same.
            clsCompanyEmailMessage classCompanyEmailMessage = new clsCompanyEmailMessage();

            try
            {
                if (classCompanyEmailMessage.GetCompanyEmailMessageByRecipientAndFeature(lngenmRecipient, lngenmFeature, lngFKCompany, ref dtCompanyEmailMessage))
                {
                    blnSuccess = true;
                }
            }
            catch (Exception Exc)
            {
                // Exceptions from the lookup reach the caller; false is returned only when the
                // lookup itself returns false.
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fills the caller's grid-oriented table for one company through the extended dataset's
        /// select. The table is passed by ref, so the DAL works on the very table reference the
        /// caller holds.
        /// </summary>
        public bool CompanyEmailMessagesForDGV(int lngFKCompany, ref dstxCompanyEmailMessageForDGV.spxSelectCompanyEmailMessagesForDGVDataTable rdtEmailMessage)
        {
            // Starts true, but the DAL result overwrites it unless an exception is thrown first.
            bool blnSuccess = true;
            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            try
            {
                blnSuccess = DALCompanyEmailMessage.SelectCompanyEmailMessagesForDGV(lngFKCompany, ref rdtEmailMessage);
            }
            catch (SqlException SQLExc)
            {
                // Both catch blocks rethrow, so a database error reaches the caller as an
                // exception, never as a false return.
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fetches the rows matching recipient, feature and company into the caller's table;
        /// IsCompanyEmailMessageExistingForRecipientAndFeature uses only this method's boolean.
        /// </summary>
        public bool GetCompanyEmailMessageByRecipientAndFeature(int lngenmRecipient, int lngenmFeature, int lngFKCompany, ref dstCompanyEmailMessage.tblCompanyEmailMessageDataTable rdtEmailMessage)
        {
            bool blnSuccess = true;
            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            try
            {
                blnSuccess = DALCompanyEmailMessage.SelectCompanyEmailMessageByRecipientAndFeature(lngenmRecipient, lngenmFeature, lngFKCompany, ref rdtEmailMessage);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }
            
            return blnSuccess;
        }

        /// <summary>
        /// Zeroes the company, email message, recipient and feature-action columns of a row the
        /// caller has already created. The primary key column is not touched, so a later SaveRow
        /// still chooses insert or update from whatever key the row holds.
        /// </summary>
        public bool SetRowDefaults(ref dstCompanyEmailMessage.tblCompanyEmailMessageRow rdrCompanyEmailMessage)
        {
            bool blnSuccess = true;

            try
            {
                // These assignments act on the row object passed in, so the caller sees them after
                // the call.
                rdrCompanyEmailMessage.lngFKCompany = 0;
                rdrCompanyEmailMessage.lngFKEmailMessage = 0;
                rdrCompanyEmailMessage.lngenmRecipient = 0;
                rdrCompanyEmailMessage.lngenmFeatureAction = 0;
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table through the DAL's SelectRow.
        /// </summary>
        public bool GetCompanyEmailMessageRow(int vintPK, ref dstCompanyEmailMessage.tblCompanyEmailMessageDataTable rdtCompanyEmailMessage)
        {
            bool blnSuccess = true;

            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            try
            {
                blnSuccess = DALCompanyEmailMessage.SelectRow(vintPK, ref rdtCompanyEmailMessage);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads every row that the DAL's SelectRows returns, with no filter applied here.
        /// </summary>
        public bool GetCompanyEmailMessageRows(ref dstCompanyEmailMessage.tblCompanyEmailMessageDataTable rdtCompanyEmailMessage)
        {
            bool blnSuccess = true;

            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            try
            {
                blnSuccess = DALCompanyEmailMessage.SelectRows(ref rdtCompanyEmailMessage);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Deletes by primary key with no validation step, unlike inserts and updates.
        /// </summary>
        public bool DeleteCompanyEmailMessageRow(int vintPK)
        {
            bool blnSuccess = true;

            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            try
            {
                blnSuccess = DALCompanyEmailMessage.DeleteRow(vintPK);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Calls the DAL's DeleteRows with no company or key filter, so only that DAL method
        /// decides what the delete covers.
        /// </summary>
        public bool DeleteCompanyEmailMessageRows()
        {
            bool blnSuccess = true;

            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            try
            {
                blnSuccess = DALCompanyEmailMessage.DeleteRows();
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validates first and calls the DAL insert only on success. When validation fails, the
        /// method returns false, the database is not touched, and rintPKRowJustInserted keeps the
        /// value the caller passed in. For example, a row that fails validation returns false,
        /// leaves the validator's messages in rlsBLLMessage and produces no new key.
        /// </summary>
        public bool InsertRow(dstCompanyEmailMessage.tblCompanyEmailMessageRow vdrCompanyEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            clsCompanyEmailMessageValidate classCompanyEmailMessageValidate = new clsCompanyEmailMessageValidate();

            try
            {
                if (classCompanyEmailMessageValidate.ValidateCompanyEmailMessage(vdrCompanyEmailMessage, ref rlsBLLMessage))
                {
                    // The DAL receives rintPKRowJustInserted by ref, which is how the new key gets
                    // back to the caller.
                    blnSuccess = DALCompanyEmailMessage.InsertRow(vdrCompanyEmailMessage, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }

            }

            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same validate-then-insert path, but the DAL works on the caller's connection and
        /// transaction. This method neither commits nor rolls back, so the caller decides the
        /// outcome of the whole unit of work.
        /// </summary>
        public bool InsertRow(dstCompanyEmailMessage.tblCompanyEmailMessageRow vdrCompanyEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            clsCompanyEmailMessageValidate classCompanyEmailMessageValidate = new clsCompanyEmailMessageValidate();

            try
            {
                if (classCompanyEmailMessageValidate.ValidateCompanyEmailMessage(vdrCompanyEmailMessage, ref rlsBLLMessage))
                {
                    blnSuccess = DALCompanyEmailMessage.InsertRow(vdrCompanyEmailMessage, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }

            }

            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validates, then updates through the DAL on its own; no key comes back, because the row
        /// already carries one.
        /// </summary>
        public bool UpdateRow(dstCompanyEmailMessage.tblCompanyEmailMessageRow vdrCompanyEmailMessage, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            clsCompanyEmailMessageValidate classCompanyEmailMessageValidate = new clsCompanyEmailMessageValidate();

            try
            {
                if (classCompanyEmailMessageValidate.ValidateCompanyEmailMessage(vdrCompanyEmailMessage, ref rlsBLLMessage))
                {
                    blnSuccess = DALCompanyEmailMessage.UpdateRow(vdrCompanyEmailMessage);
                }
                else
                { blnSuccess = false; }

            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow: the caller's connection and transaction go to the DAL
        /// by ref and stay under the caller's control.
        /// </summary>
        public bool UpdateRow(dstCompanyEmailMessage.tblCompanyEmailMessageRow vdrCompanyEmailMessage, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            clsCompanyEmailMessageValidate classCompanyEmailMessageValidate = new clsCompanyEmailMessageValidate();

            try
            {
                if (classCompanyEmailMessageValidate.ValidateCompanyEmailMessage(vdrCompanyEmailMessage, ref rlsBLLMessage))
                {
                    blnSuccess = DALCompanyEmailMessage.UpdateRow(vdrCompanyEmailMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Chooses the operation from lngPKCompanyEmailMessage. A key of 17 goes to UpdateRow and
        /// leaves rintPKRowJustInserted alone, while 0 or any negative key goes to InsertRow, which
        /// reports the new key. Both branches validate first.
        /// </summary>
        public bool SaveRow(dstCompanyEmailMessage.tblCompanyEmailMessageRow vdrCompanyEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {
                if (vdrCompanyEmailMessage.lngPKCompanyEmailMessage > 0)
                {
                    blnSuccess = this.UpdateRow(vdrCompanyEmailMessage, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrCompanyEmailMessage, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same key test as the other SaveRow, but it routes to the transactional overloads, so the
        /// insert or update joins the caller's transaction.
        /// </summary>
        public bool SaveRow(dstCompanyEmailMessage.tblCompanyEmailMessageRow vdrCompanyEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            try
            {
                if (vdrCompanyEmailMessage.lngPKCompanyEmailMessage > 0)
                {
                    blnSuccess = this.UpdateRow(vdrCompanyEmailMessage, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrCompanyEmailMessage, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fills the caller's table with the rows that SelectByFKCompany returns for company key
        /// vintFK.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyEmailMessage.tblCompanyEmailMessageDataTable rdtCompanyEmailMessage)
        {
            bool blnSuccess = true;

            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            try
            {
                blnSuccess = DALCompanyEmailMessage.SelectByFKCompany(vintFK, ref rdtCompanyEmailMessage);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fills the caller's table with the rows that SelectByFKEmailMessage returns for email
        /// message key vintFK.
        /// </summary>
        public bool GetRowsByFKEmailMessage(int vintFK, ref dstCompanyEmailMessage.tblCompanyEmailMessageDataTable rdtCompanyEmailMessage)
        {
            bool blnSuccess = true;

            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            try
            {
                blnSuccess = DALCompanyEmailMessage.SelectByFKEmailMessage(vintFK, ref rdtCompanyEmailMessage);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;

        }

        /// <summary>
        /// Removes the rows tied to one company through the DAL, with no validation and no caller
        /// transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccess = true;

            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            try
            {
                blnSuccess = DALCompanyEmailMessage.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Takes no connection or transaction, so this delete cannot be enlisted in one the caller
        /// holds.
        /// </summary>
        public bool DeleteRowsByFKEmailMessage(int vintFK)
        {
            bool blnSuccess = true;

            clsDALCompanyEmailMessage DALCompanyEmailMessage = new clsDALCompanyEmailMessage();

            try
            {
                blnSuccess = DALCompanyEmailMessage.DeleteByFKEmailMessage(vintFK);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

    }
}
