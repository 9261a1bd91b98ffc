/*
 * Business-layer wrapper around the email message table, which holds subject, message body and
 * name. Read, delete, insert, update and save calls each create a fresh DORVAVO.clsDALEmailMessage
 * and return its boolean. Insert and update run clsEmailMessageValidate first and reach the data
 * layer only when it passes, and SaveRow picks insert or update from the primary key.
 * IsEmailMessageConfigured and the recipient-and-feature lookups answer whether text exists and
 * fetch the subject and body for a given recipient, email function and company. Catch blocks
 * rethrow, so false means failed validation or a false data-layer result.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields; each method makes its own data-layer and validator objects, so calls share no
    /// state.
    /// </summary>
    public class clsEmailMessage
    {
        /// <summary>
        /// Sets subject, message and name to empty strings on the caller's row and leaves its
        /// primary key alone. Returns true unless an exception is rethrown.
        /// </summary>
        public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageRow rdrEmailMessage)
        {
            // Sets the defaults for a single row
            bool blnRetVal = true;
            try
            {
                rdrEmailMessage.strSubject = "";
                rdrEmailMessage.strMessage = "";
                rdrEmailMessage.strName = "";
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Fills the caller's table with the email message keyed by vintPK; the result is the data
        /// layer's boolean.
        /// </summary>
        public bool GetEmailMessageRow(int vintPK, ref DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageDataTable rdtEmailMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALEmailMessage objDALEmailMessage = new DORVAVO.clsDALEmailMessage();

            // Gets 1 or 0 rows - Logic In Data Layer

            try
            {
                blnRetVal = objDALEmailMessage.SelectRow(vintPK, ref rdtEmailMessage);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Loads all email messages into the caller's table through SelectRows.
        /// </summary>
        public bool GetEmailMessageRows(ref DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageDataTable rdtEmailMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALEmailMessage objDALEmailMessage = new DORVAVO.clsDALEmailMessage();

            // Gets 1 or more rows - Logic In Data Layer

            try
            {
                blnRetVal = objDALEmailMessage.SelectRows(ref rdtEmailMessage);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes the email message keyed by vintPK through the data layer, with no validation.
        /// </summary>
        public bool DeleteEmailMessageRow(int vintPK)
        {
            // Deletes a row - Logic In Data Layer
            
            bool blnRetVal = true;
            DORVAVO.clsDALEmailMessage objDALEmailMessage = new DORVAVO.clsDALEmailMessage();

            try
            {
                blnRetVal = objDALEmailMessage.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes every email message row with no filter.
        /// </summary>
        public bool DeleteEmailMessageRows()
        {
            bool blnRetVal = true;
            DORVAVO.clsDALEmailMessage objDALEmailMessage = new DORVAVO.clsDALEmailMessage();

            // Deletes all the rows in a table - Logic In Data Layer

            try
            {
                blnRetVal = objDALEmailMessage.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Validates the row first, and any messages are added to rlsBLLMessage. Only a valid row
        /// is inserted, with the new key written to rintPKRowJustInserted. An invalid row returns
        /// false without a database call.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageRow vdrEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALEmailMessage objDALEmailMessage = new DORVAVO.clsDALEmailMessage();
            clsEmailMessageValidate objValidation = new clsEmailMessageValidate();

            // If true Then Insert into database
            // If false then return blnRetVal as false

            // So we call the Validation
            try
            {
                // This check is the gate: a false result skips the insert entirely.
                if (objValidation.ValidateEmailMessage(vdrEmailMessage, ref rlsBLLMessage))
                {
                    // Insert
                    blnRetVal = objDALEmailMessage.InsertRow(vdrEmailMessage, ref rintPKRowJustInserted);
                }
                else
                {
                    // Fails Validation so send the message back in the session back to the calling form
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Transactional insert. The caller's connection and transaction are passed to the data
        /// layer so the insert belongs to the caller's unit of work, and the caller still decides
        /// commit or rollback.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageRow vdrEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALEmailMessage objDALEmailMessage = new DORVAVO.clsDALEmailMessage();
            clsEmailMessageValidate objValidation = new clsEmailMessageValidate();

            // If true Then Insert into database
            // If false then return blnRetVal as false

            // So we call the Validation
            try
            {
                if (objValidation.ValidateEmailMessage(vdrEmailMessage, ref rlsBLLMessage))
                {
                    // Insert
                    blnRetVal = objDALEmailMessage.InsertRow(vdrEmailMessage, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // Fails Validation so send the message back in the session back to the calling form
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Validates, then updates the existing row through the data layer. rintPKRowJustInserted
        /// is not involved.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageRow vdrEmailMessage, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALEmailMessage objDALEmailMessage = new DORVAVO.clsDALEmailMessage();
            clsEmailMessageValidate objValidation = new clsEmailMessageValidate();

            // If true Then Update the database
            // If false then return blnRetVal as false

            // So we call the Validation
            try
            {
                if (objValidation.ValidateEmailMessage(vdrEmailMessage, ref rlsBLLMessage))
                {
                    // Update
                    blnRetVal = objDALEmailMessage.UpdateRow(vdrEmailMessage);
                }
                else
                {
                    // Fails Validation so send the message back in the session back to the calling form
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Transactional update with the same validation gate, forwarding rcnn and rtrn to the data
        /// layer.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageRow vdrEmailMessage, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALEmailMessage objDALEmailMessage = new DORVAVO.clsDALEmailMessage();
            clsEmailMessageValidate objValidation = new clsEmailMessageValidate();

            // If true Then Update the database
            // If false then return blnRetVal as false

            // So we call the Validation
            try
            {
                if (objValidation.ValidateEmailMessage(vdrEmailMessage, ref rlsBLLMessage))
                {
                    // Update
                    blnRetVal = objDALEmailMessage.UpdateRow(vdrEmailMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // Fails Validation so send the message back in the session back to the calling form
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Upsert by key. For example, lngPKEmailMessage = 5 updates row 5. A key of 0 inserts and
        /// fills rintPKRowJustInserted with the new key.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageRow vdrEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            try
            {
                // Only keys greater than 0 count as existing rows; 0 and negatives insert.
                if (vdrEmailMessage.lngPKEmailMessage > 0)
                {
                    blnRetVal = this.UpdateRow(vdrEmailMessage, ref rlsBLLMessage);
                }
                else
                {
                    blnRetVal = this.InsertRow(vdrEmailMessage, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Transactional upsert. Both branches pass the caller's connection and transaction on.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageRow vdrEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            try
            {
                // Same positive-key rule as the non-transactional SaveRow.
                if (vdrEmailMessage.lngPKEmailMessage > 0)
                {
                    blnRetVal = this.UpdateRow(vdrEmailMessage, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = this.InsertRow(vdrEmailMessage, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Answers true only when SelectEmailMessageConfiguredCheck returns true and fills at least
        /// one row. For example, a true call with 0 rows gives false, and a false call gives false
        /// whatever is in the table.
        /// </summary>
        public bool IsEmailMessageConfigured()
        {
            bool blnRetVal = true;
            DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageDataTable rdtEmailMessage = new DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageDataTable();
            DORVAVO.clsDALEmailMessage rclsDALEmailMessage = new DORVAVO.clsDALEmailMessage();

            try
            {
                // The data layer's boolean is checked before the row count, so a failed query is
                // never treated as configured.
                if (rclsDALEmailMessage.SelectEmailMessageConfiguredCheck(ref rdtEmailMessage))
                {
                    // An empty result means nothing is configured, even though the query itself
                    // succeeded.
                    if (rdtEmailMessage.Count <= 0)
                    {
                        blnRetVal = false;
                    }
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;

            }
            return blnRetVal;
        }

        /// <summary>
        /// Enum-typed convenience overload. It casts recipient and email function to int, runs the
        /// table lookup for the company lngFKCompany, and copies subject and body from the first
        /// returned row into the ref strings. When the lookup returns false, strSubject and
        /// strMessage are left exactly as the caller passed them.
        /// </summary>
        public bool GetEmailMessageByFeatureAndRecipient(GalneRen.Payroll.Enums.Recipient lngenmRecipient, GalneRen.Payroll.Enums.EmailFunction lngenmFeature, int lngFKCompany, ref string strSubject, ref string strMessage)
        {
            bool blnRetVal = true;
            DORVAVO.Datasets.Extended.dstxEmailMessageByFeatureAndRecipient.spxSelectEmailMessageByFeatureAndRecipientDataTable rdtEmailMessage = new DORVAVO.Datasets.Extended.dstxEmailMessageByFeatureAndRecipient.spxSelectEmailMessageByFeatureAndRecipientDataTable();
            DORVAVO.Datasets.Extended.dstxEmailMessageByFeatureAndRecipient.spxSelectEmailMessageByFeatureAndRecipientRow rdrEmailMessage;
            clsEmailMessage rclsEmailMessage = new clsEmailMessage();

            try
            {
                // Calls the int overload on a separate instance; with no shared state this is the
                // same as calling it on this.
                if (rclsEmailMessage.GetEmailMessageByFeatureAndRecipient((int)lngenmRecipient, (int)lngenmFeature, lngFKCompany, ref rdtEmailMessage))
                {
                    // Only the first row is read; any further matching rows are ignored.
                    rdrEmailMessage = (DORVAVO.Datasets.Extended.dstxEmailMessageByFeatureAndRecipient.spxSelectEmailMessageByFeatureAndRecipientRow)(rdtEmailMessage.Rows[0]); // No need to check for rows as the check has already been performed above
                    strSubject = rdrEmailMessage.strSubject;
                    strMessage = rdrEmailMessage.strMessage;
              
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;

            }
            return blnRetVal;
        }

        /// <summary>
        /// Fills the caller's extended table with email messages matching recipient, feature and
        /// company, and returns SelectEmailMessageByFeatureAndRecipient's boolean unchanged. The
        /// enum overload above depends on this result to decide whether Rows[0] may be read.
        /// </summary>
        public bool GetEmailMessageByFeatureAndRecipient(int lngenmRecipient, int lngenmFeature, int lngFKCompany, ref DORVAVO.Datasets.Extended.dstxEmailMessageByFeatureAndRecipient.spxSelectEmailMessageByFeatureAndRecipientDataTable rdtEmailMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALEmailMessage objDALOvertime = new DORVAVO.clsDALEmailMessage();

            // Gets 1 or 0 rows - Logic In Data Layer

            try
            {
                blnRetVal = objDALOvertime.SelectEmailMessageByFeatureAndRecipient(lngenmRecipient, lngenmFeature, lngFKCompany, ref rdtEmailMessage);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }
    }
}
