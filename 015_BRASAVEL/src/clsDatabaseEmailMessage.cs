/*
 * Business-layer wrapper around the database email message table, which links an email message to
 * a recipient and a feature action. Each method creates a fresh DORVAVO.clsDALDatabaseEmailMessage
 * and passes its arguments and ref data tables straight through, returning the data layer's
 * boolean. Insert and update first run clsDatabaseEmailMessageValidate, and the data layer is
 * reached only when validation passes. SaveRow picks insert or update from the row's primary key.
 * Every catch block rethrows, so a false result comes only from failed validation or from the data
 * layer itself.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using GalneRen.Payroll;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields; every method builds its own data-layer and validator objects, so instances
    /// share no state and may be created per call.
    /// </summary>
    public class clsDatabaseEmailMessage
    {
        /// <summary>
        /// Zeroes the email message link and both enum columns on the caller's row; the primary key
        /// column is left as it is. Returns true on every path that does not throw, because both
        /// catch blocks rethrow.
        /// </summary>
        public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageRow rdrDatabaseEmailMessage)
        {
            // Sets the defaults for a single row
            bool blnRetVal = true;
            try
            {
                rdrDatabaseEmailMessage.lngFKEmailMessage = 0;
                rdrDatabaseEmailMessage.lngenmRecipient = 0;
                rdrDatabaseEmailMessage.lngenmFeatureAction = 0;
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
        /// Fills the caller's table with the row whose key is vintPK. The boolean is exactly what
        /// SelectRow returns, since exceptions are rethrown rather than turned into false.
        /// </summary>
        public bool GetDatabaseEmailMessageRow(int vintPK, ref DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable rdtDatabaseEmailMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();

            // Gets 1 or 0 rows - Logic In Data Layer

            try
            {
                blnRetVal = objDALDatabaseEmailMessage.SelectRow(vintPK, ref rdtDatabaseEmailMessage);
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
        /// Loads every row of the table into the caller's table through SelectRows; the result is
        /// the data layer's boolean.
        /// </summary>
        public bool GetDatabaseEmailMessageRows(ref DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable rdtDatabaseEmailMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();

            // Gets 1 or more rows - Logic In Data Layer

            try
            {
                blnRetVal = objDALDatabaseEmailMessage.SelectRows(ref rdtDatabaseEmailMessage);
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
        /// Removes the row keyed by vintPK. What a missing key returns is decided by DeleteRow, not
        /// here.
        /// </summary>
        public bool DeleteDatabaseEmailMessageRow(int vintPK)
        {
            // Deletes a row - Logic In Data Layer
            
            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();

            try
            {
                blnRetVal = objDALDatabaseEmailMessage.DeleteRow(vintPK);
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
        /// Removes every row of the table with no filter and no validation, so callers must not use
        /// it for a single record.
        /// </summary>
        public bool DeleteDatabaseEmailMessageRows()
        {
            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();

            // Deletes all the rows in a table - Logic In Data Layer

            try
            {
                blnRetVal = objDALDatabaseEmailMessage.DeleteRows();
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
        /// Validation runs first and adds its messages to rlsBLLMessage. On failure the method
        /// returns false and the database is not touched. On success the data layer inserts the row
        /// and writes the new key into rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();
            clsDatabaseEmailMessageValidate objValidation = new clsDatabaseEmailMessageValidate();

            // If true Then Insert into database
            // If false then return blnRetVal as false

            // So we call the Validation
            try
            {
                // The validation result decides the branch. Messages gathered in rlsBLLMessage are
                // the only way the caller learns why an insert was refused.
                if (objValidation.ValidateDatabaseEmailMessage(vdrDatabaseEmailMessage, ref rlsBLLMessage))
                {
                    // Insert
                    blnRetVal = objDALDatabaseEmailMessage.InsertRow(vdrDatabaseEmailMessage, ref rintPKRowJustInserted);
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
        /// Same flow as the plain insert, but the caller's connection and transaction go to the
        /// data layer so the insert can run inside a transaction the caller opened. Commit or
        /// rollback stays with the caller, including after a validation failure, which returns
        /// false without writing.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();
            clsDatabaseEmailMessageValidate objValidation = new clsDatabaseEmailMessageValidate();

            // If true Then Insert into database
            // If false then return blnRetVal as false

            // So we call the Validation
            try
            {
                // Validated before the connection is used, so a rejected row never reaches the
                // caller's transaction.
                if (objValidation.ValidateDatabaseEmailMessage(vdrDatabaseEmailMessage, ref rlsBLLMessage))
                {
                    // Insert
                    blnRetVal = objDALDatabaseEmailMessage.InsertRow(vdrDatabaseEmailMessage, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates with the same rules as insert, then updates through the data layer. It neither
        /// reads nor changes rintPKRowJustInserted, which is not a parameter here.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();
            clsDatabaseEmailMessageValidate objValidation = new clsDatabaseEmailMessageValidate();

            // If true Then Update the database
            // If false then return blnRetVal as false

            // So we call the Validation
            try
            {
                // On false, rlsBLLMessage holds the reasons and UpdateRow in the data layer is
                // skipped.
                if (objValidation.ValidateDatabaseEmailMessage(vdrDatabaseEmailMessage, ref rlsBLLMessage))
                {
                    // Update
                    blnRetVal = objDALDatabaseEmailMessage.UpdateRow(vdrDatabaseEmailMessage);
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
        /// Transactional update: same validation, with the caller's connection and transaction
        /// handed on so the update joins work the caller may still roll back.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();
            clsDatabaseEmailMessageValidate objValidation = new clsDatabaseEmailMessageValidate();

            // If true Then Update the database
            // If false then return blnRetVal as false

            // So we call the Validation
            try
            {
                if (objValidation.ValidateDatabaseEmailMessage(vdrDatabaseEmailMessage, ref rlsBLLMessage))
                {
                    // Update
                    blnRetVal = objDALDatabaseEmailMessage.UpdateRow(vdrDatabaseEmailMessage, ref rcnn, ref rtrn);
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
        /// Upsert by key. For example, lngPKDatabaseEmailMessage = 12 goes to UpdateRow and leaves
        /// rintPKRowJustInserted as the caller passed it. A key of 0 or below goes to InsertRow,
        /// which sets the new key.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            try
            {
                // A positive key is taken to mean the row already exists. Zero and negative keys
                // are both treated as new.
                if (vdrDatabaseEmailMessage.lngPKDatabaseEmailMessage > 0)
                {
                    blnRetVal = this.UpdateRow(vdrDatabaseEmailMessage, ref rlsBLLMessage);
                }
                else
                {
                    blnRetVal = this.InsertRow(vdrDatabaseEmailMessage, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// Transactional upsert. Both branches forward rcnn and rtrn, so either path takes part in
        /// the caller's transaction.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            try
            {
                // Same rule as the non-transactional SaveRow: keys above 0 update, all others
                // insert.
                if (vdrDatabaseEmailMessage.lngPKDatabaseEmailMessage > 0)
                {
                    blnRetVal = this.UpdateRow(vdrDatabaseEmailMessage, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = this.InsertRow(vdrDatabaseEmailMessage, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// Loads the child rows that point at the email message vintFK into the caller's table
        /// through SelectByFKEmailMessage.
        /// </summary>
        public bool GetRowsByFKEmailMessage(int vintFK, ref DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable rdtDatabaseEmailMessage)
        {
            // Parent To Children (Data Here) - Without Where Clause

            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();
            try
            {
                blnRetVal = objDALDatabaseEmailMessage.SelectByFKEmailMessage(vintFK, ref rdtDatabaseEmailMessage);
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
        /// Deletes every row pointing at email message vintFK, with no validation. The result is
        /// the data layer's boolean.
        /// </summary>
        public bool DeleteRowsByFKEmailMessage(int vintFK)
        {
            // Works If Parent To Children (Data Here)

            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();

            // Deletes all the rows by FK For Parent/Child

            try
            {
                blnRetVal = objDALDatabaseEmailMessage.DeleteByFKEmailMessage(vintFK);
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
        /// Runs the recipient-and-feature lookup into a local table that is thrown away afterwards,
        /// and returns only the boolean from that lookup. Whether false means "no match" depends on
        /// what the data layer returns for an empty result.
        /// </summary>
        public bool IsDatabaseEmailMessageExistingForRecipientAndFeature(int lngenmRecipient, int lngenmFeature)
        {
            // NOTE: This function doesn't actually return the DatabaseEmailMessage Row, it was the most convenient place
            // to get the initial SELECT to work - we don't need the actual row(s)

            bool blnRetVal = true;
            DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable rdtDatabaseEmailMessage = new DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable();
            // A second instance of this same class; because the class has no state, this behaves
            // the same as calling the method on this.
            clsDatabaseEmailMessage rclsDatabaseEmailMessage = new clsDatabaseEmailMessage();

            try
            {
                // Only a false lookup result changes the answer. Exceptions are rethrown, so they
                // never show up as false.
                if (!rclsDatabaseEmailMessage.GetDatabaseEmailMessageByRecipientAndFeature(lngenmRecipient, lngenmFeature, ref rdtDatabaseEmailMessage))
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
        /// Fills the extended grid-display table, not the standard table type, through
        /// SelectDatabaseEmailMessagesForDGV.
        /// </summary>
        public bool GetDatabaseEmailMessagesForDGV(ref DORVAVO.Datasets.Extended.dstxDatabaseEmailMessagesForDGV.spxSelectDatabaseEmailMessagesForDGVDataTable rdtDatabaseEmailMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALDatabaseEmailMessage = new DORVAVO.clsDALDatabaseEmailMessage();

            try
            {
                blnRetVal = objDALDatabaseEmailMessage.SelectDatabaseEmailMessagesForDGV(ref rdtDatabaseEmailMessage);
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
        /// Filters by recipient and feature enum values, passed as ints, into the caller's standard
        /// table. How many rows come back is left to the data layer.
        /// </summary>
        public bool GetDatabaseEmailMessageByRecipientAndFeature(int lngenmRecipient, int lngenmFeature, 
            ref DORVAVO.Datasets.Standard.dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable rdtEmailMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALDatabaseEmailMessage objDALOvertime = new DORVAVO.clsDALDatabaseEmailMessage();

            // Gets 1 or 0 rows - Logic In Data Layer

            try
            {
                blnRetVal = objDALOvertime.SelectDatabaseEmailMessageByRecipientAndFeature(lngenmRecipient, lngenmFeature, ref rdtEmailMessage);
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
