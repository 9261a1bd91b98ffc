/*
 * Business layer for credential-company rows, sitting between callers and clsDALCredentialCompany.
 * Each method builds a fresh DAL object, forwards its arguments and returns the DAL's success
 * flag, so nothing is kept between calls. InsertRow and UpdateRow first run
 * clsCredentialCompanyValidate.ValidateCredentialCompany and only reach the database when it
 * passes, while SaveRow picks insert or update from the row key and calls the DAL directly.
 * Insert, update and save each come in two forms: one without connection arguments, and one that
 * hands the caller's SqlConnection and SqlTransaction on to the DAL.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so every method stands alone and can be called on any instance in any
    /// order.
    /// </summary>
    public class clsCredentialCompany
    {
        /// <summary>
        /// Passes vintPK to the DAL's SelectRow, which gets rdtCredentialCompany by ref and can
        /// fill or replace it. The flag returned is the DAL's own.
        /// </summary>
        public bool GetCredentialCompanyRow(int vintPK, ref dstCredentialCompany.tblCredentialCompanyDataTable rdtCredentialCompany)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            try
            {
                blnIsSuccessful = odalCredentialCompany.SelectRow(vintPK, ref rdtCredentialCompany);
            }
            catch (SqlException Sex)
            {
                // Setting false here is never seen by the caller, because the rethrow leaves the
                // method at once and the caller gets the exception instead. Every catch pair in
                // this class works the same way, so false only ever means the DAL or the validator
                // said no.
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// No key or filter is passed, so which rows end up in rdtCredentialCompany is decided
        /// entirely by the DAL's SelectRows.
        /// </summary>
        public bool GetCredentialCompanyRows(ref dstCredentialCompany.tblCredentialCompanyDataTable rdtCredentialCompany)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            try
            {
                blnIsSuccessful = odalCredentialCompany.SelectRows(ref rdtCredentialCompany);
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Deletes by key with no validation and no message list, so a false result comes back
        /// without any reason attached.
        /// </summary>
        public bool DeleteCredentialCompanyRow(int vintPK)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            try
            {
                blnIsSuccessful = odalCredentialCompany.DeleteRow(vintPK);
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Nothing limits this delete, so its scope is whatever the DAL's DeleteRows removes. No
        /// validation runs first.
        /// </summary>
        public bool DeleteCredentialCompanyRows()
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            try
            {
                blnIsSuccessful = odalCredentialCompany.DeleteRows();
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Validate, then insert. The row and rlsBLLMessage go to the validator, and only a true
        /// result leads to the DAL insert, which also receives rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            clsCredentialCompanyValidate odlvCredentialCompany = new clsCredentialCompanyValidate();
            try
            {
            // business logic validations and other stuff goes here
                if (odlvCredentialCompany.ValidateCredentialCompany(vdrCredentialCompany,ref rlsBLLMessage))
                {
                   // Even after validation passes, the DAL's flag decides the result, so true
                   // needs both steps to succeed.
                   blnIsSuccessful = odalCredentialCompany.InsertRow(vdrCredentialCompany, ref rintPKRowJustInserted);                    
                }
                else
                {
                    // Validation said no, so nothing is written and rintPKRowJustInserted keeps
                    // the value the caller passed in.
                    blnIsSuccessful = false;
                }
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Same validate-then-insert as above, but it runs within the caller's connection and
        /// transaction. This method neither commits, rolls back nor closes them, so the caller must
        /// do that for both true and false results.
        /// </summary>
        public bool InsertRow(dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            clsCredentialCompanyValidate odlvCredentialCompany = new clsCredentialCompanyValidate();
            try
            {
                // business logic validations and other stuff goes here
                if (odlvCredentialCompany.ValidateCredentialCompany(vdrCredentialCompany,ref rlsBLLMessage))
                {
                     // A failed validation returns false before this call and leaves the
                     // transaction as it was. Whether to roll back is the caller's decision.
                     blnIsSuccessful = odalCredentialCompany.InsertRow(vdrCredentialCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnIsSuccessful = false;
                }
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Validate, then update. No key check happens here, so the DAL's UpdateRow decides from
        /// the row alone which record changes. A failed validation returns false without any DAL
        /// call.
        /// </summary>
        public bool UpdateRow(dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany  odalCredentialCompany = new clsDALCredentialCompany();
            clsCredentialCompanyValidate odlvCredentialCompany = new clsCredentialCompanyValidate();
            try
            {
                // business logic validations and other stuff goes here
                if (odlvCredentialCompany.ValidateCredentialCompany(vdrCredentialCompany,ref rlsBLLMessage))
                {
                    blnIsSuccessful = odalCredentialCompany.UpdateRow(vdrCredentialCompany);                    
                }
                else
                {
                    blnIsSuccessful = false;
                }
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Transactional update: validation comes first, then the DAL update with rcnn and rtrn
        /// passed by ref. Nothing here commits, rolls back or closes them.
        /// </summary>
        public bool UpdateRow(dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            clsCredentialCompanyValidate odlvCredentialCompany = new clsCredentialCompanyValidate();
            try
            {
                // business logic validations and other stuff goes here
                if (odlvCredentialCompany.ValidateCredentialCompany(vdrCredentialCompany,ref rlsBLLMessage))
                {
                     blnIsSuccessful = odalCredentialCompany.UpdateRow(vdrCredentialCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnIsSuccessful = false;
                }

            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Upsert by key. A lngPKCredentialCompany above zero means update, and zero or below means
        /// insert. It calls the DAL directly, so unlike InsertRow and UpdateRow no validation runs
        /// and rlsBLLMessage is left untouched.
        /// </summary>
        public bool SaveRow(dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            try
            {
                // if record already exists then update, else insert
                if (vdrCredentialCompany.lngPKCredentialCompany > 0)
                {
                  // Example: a row with key 42 takes this branch, and rintPKRowJustInserted stays
                  // as passed in.
                  blnIsSuccessful =   odalCredentialCompany.UpdateRow(vdrCredentialCompany);
                }
                else
                {
                    // Example: a new row with key 0, or a negative key, comes here, and
                    // rintPKRowJustInserted is handed to the DAL insert.
                    blnIsSuccessful = odalCredentialCompany.InsertRow(vdrCredentialCompany, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }
        /// <summary>
        /// Transactional form of SaveRow. It uses the same key rule and the same direct DAL calls
        /// without validation. Commit, rollback and closing stay with the caller.
        /// </summary>
        public bool SaveRow(dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            try
            {
              // if record already exists then update, else insert
                if (vdrCredentialCompany.lngPKCredentialCompany > 0)
                {
                    // Key above zero: the row is updated through the caller's connection and
                    // transaction.
                    blnIsSuccessful = odalCredentialCompany.UpdateRow(vdrCredentialCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    // Key zero or below: the row is inserted through the caller's connection and
                    // transaction, and rintPKRowJustInserted goes along to the DAL.
                    blnIsSuccessful = odalCredentialCompany.InsertRow(vdrCredentialCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }
        /// <summary>
        /// Passes vintFK to the DAL's SelectByFKAccount and fills rdtCredentialCompany with what it
        /// returns. What an unmatched key yields is up to the DAL.
        /// </summary>
        public bool GetRowsByFKAccount(int vintFK, ref dstCredentialCompany.tblCredentialCompanyDataTable rdtCredentialCompany)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            try
            {
                blnIsSuccessful = odalCredentialCompany.SelectByFKAccount(vintFK, ref rdtCredentialCompany);
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Same as GetRowsByFKAccount but goes through SelectByFKCompany. The result is the DAL's
        /// flag, and any exception is rethrown.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCredentialCompany.tblCredentialCompanyDataTable rdtCredentialCompany)
        {
            bool blnIsSuccessful = true;
            clsDALCredentialCompany odalCredentialCompany = new clsDALCredentialCompany();
            try
            {
                blnIsSuccessful = odalCredentialCompany.SelectByFKCompany(vintFK, ref rdtCredentialCompany);
            }
            catch (SqlException Sex)
            {
                blnIsSuccessful = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnIsSuccessful = false;
                throw Ex;
            }
            return blnIsSuccessful;
        }

    }
}
