/*
 * Business layer for rows of the IRRemittanceExcludeCT dataset, built over
 * clsDALIRRemittanceExcludeCT. Each method makes its own DAL object and returns the DAL's success
 * flag, keeping no state between calls. Inserts and updates first call
 * clsIRRemittanceExcludeCTValidate with the caller's message list, and they reach the database
 * only when it returns true. SaveRow picks update or insert from lngPKReportIRRemittance and goes
 * through this class's own UpdateRow and InsertRow. The overloads that take a connection and
 * transaction pass them along and end neither.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
namespace BRASAVEL
{
  /// <summary>
  /// No fields: the methods share nothing, so the SaveRow overloads can call UpdateRow and
  /// InsertRow on the same instance without any ordering concerns.
  /// </summary>
  public class clsIRRemittanceExcludeCT
  {  
        /// <summary>
        /// Passes vintPK to the DAL's SelectRow, which gets rdtIRRemittanceExcludeCT by ref and can
        /// fill or replace it. The flag returned is the DAL's.
        /// </summary>
        public bool GetIRRemittanceExcludeCTRow(int vintPK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.SelectRow(vintPK, ref rdtIRRemittanceExcludeCT);
            }
            catch (SqlException Sex)
            {
                // The false set here never reaches the caller, because the rethrow leaves the
                // method first and the caller sees the exception. Every catch pair in this class
                // behaves this way.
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
        /// No filter is passed, so which rows land in the ref table is up to the DAL's SelectRows.
        /// </summary>
        public bool GetIRRemittanceExcludeCTRows(ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.SelectRows(ref rdtIRRemittanceExcludeCT);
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
        /// Deletes by key with no validation and no message list, so a false result carries no
        /// reason.
        /// </summary>
        public bool DeleteIRRemittanceExcludeCTRow(int vintPK)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.DeleteRow(vintPK);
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
        /// No argument limits this delete, so its scope is set entirely by the DAL's DeleteRows.
        /// Nothing is validated first.
        /// </summary>
        public bool DeleteIRRemittanceExcludeCTRows()
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.DeleteRows();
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
        public bool InsertRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            clsIRRemittanceExcludeCTValidate odlvIRRemittanceExcludeCT = new clsIRRemittanceExcludeCTValidate();
            try
            {
                // business logic validations and other stuff goes here
                if (odlvIRRemittanceExcludeCT.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT,ref rlsBLLMessage))
                {
                    // Even after validation passes, the DAL's flag decides the result, so true
                    // needs both steps to succeed.
                    blnIsSuccessful = odalIRRemittanceExcludeCT.InsertRow(vdrIRRemittanceExcludeCT, ref rintPKRowJustInserted);                    
                }
                else
                {
                    // Validation said no, so nothing is written and rintPKRowJustInserted is never
                    // passed on, keeping the caller's value.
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
        /// Same validate-then-insert within the caller's connection and transaction. A false result
        /// here rolls nothing back, so the caller must check it and then commit or roll back.
        /// </summary>
        public bool InsertRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            clsIRRemittanceExcludeCTValidate odlvIRRemittanceExcludeCT = new clsIRRemittanceExcludeCTValidate();
            try
            {
                // business logic validations and other stuff goes here
                if (odlvIRRemittanceExcludeCT.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT,ref rlsBLLMessage))
                {
                    // rcnn and rtrn go to the DAL by ref, together with the ref key, so the insert
                    // runs under whatever transaction the caller opened.
                    blnIsSuccessful = odalIRRemittanceExcludeCT.InsertRow(vdrIRRemittanceExcludeCT, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validate, then update. No key check happens here, and the DAL's UpdateRow receives only
        /// the row, so it decides from the row which record changes.
        /// </summary>
        public bool UpdateRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT  odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            clsIRRemittanceExcludeCTValidate odlvIRRemittanceExcludeCT = new clsIRRemittanceExcludeCTValidate();
            try
            {
                // business logic validations and other stuff goes here
                if (odlvIRRemittanceExcludeCT.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT,ref rlsBLLMessage))
                {
                    // The update result is the DAL's flag, and no key is returned from an update.
                    blnIsSuccessful = odalIRRemittanceExcludeCT.UpdateRow(vdrIRRemittanceExcludeCT);                    
                }
                else
                {
                    // Validation failed, so the update is skipped and false is returned with the
                    // validator's messages in rlsBLLMessage.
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
        /// Transactional update: validation first, then the DAL update with the caller's connection
        /// and transaction. Nothing here commits, rolls back or closes them.
        /// </summary>
        public bool UpdateRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            clsIRRemittanceExcludeCTValidate odlvIRRemittanceExcludeCT = new clsIRRemittanceExcludeCTValidate();
            try
            {
                // business logic validations and other stuff goes here
                if (odlvIRRemittanceExcludeCT.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT,ref rlsBLLMessage))
                {
                     blnIsSuccessful = odalIRRemittanceExcludeCT.UpdateRow(vdrIRRemittanceExcludeCT, ref rcnn, ref rtrn);
                }
                else
                {
                    // A validation failure leaves the caller's transaction untouched, with no DAL
                    // call inside it.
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
        /// Chooses update or insert from the row's key and goes through UpdateRow or InsertRow, so
        /// the row is validated and any messages are added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsSuccessful = true;
            try
            {
                // if record already exists then update, else insert
                if (vdrIRRemittanceExcludeCT.lngPKReportIRRemittance > 0)
                {
                  // A positive lngPKReportIRRemittance, say 7, takes this path. The row is
                  // validated and updated, and rintPKRowJustInserted is left as passed in.
                  blnIsSuccessful =   UpdateRow(vdrIRRemittanceExcludeCT, ref rlsBLLMessage);
                }
                else
                {
                    // A key of zero or below, as on a new row, takes the insert path. A validation
                    // failure there returns false with nothing written.
                    blnIsSuccessful = InsertRow(vdrIRRemittanceExcludeCT, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException Sex)
            {
                // Exceptions from UpdateRow or InsertRow were already rethrown there, and they are
                // caught and rethrown again here, so the caller still receives them.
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
        /// Transactional form of SaveRow. It also validates and leaves commit, rollback and
        /// closing to the caller.
        /// </summary>
        public bool SaveRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnIsSuccessful = true;
            try
            {
              // if record already exists then update, else insert
                if (vdrIRRemittanceExcludeCT.lngPKReportIRRemittance > 0)
                {
                    // Key 7 updates inside rcnn and rtrn. Nothing here ends the transaction, so
                    // the caller commits or rolls back after reading the result.
                    blnIsSuccessful = UpdateRow(vdrIRRemittanceExcludeCT, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // A key of 0 inserts inside the same transaction, with validation first and
                    // rintPKRowJustInserted passed down through InsertRow.
                    blnIsSuccessful = InsertRow(vdrIRRemittanceExcludeCT, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// Passes vintFK to the DAL's SelectByFKLUPayFrequency and fills the ref table with what
        /// comes back. The flag is the DAL's.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.SelectByFKLUPayFrequency(vintFK, ref rdtIRRemittanceExcludeCT);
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
        /// Same read pattern through SelectByFKCompany. What an unmatched vintFK yields is decided
        /// in the DAL.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.SelectByFKCompany(vintFK, ref rdtIRRemittanceExcludeCT);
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
        /// Same read pattern through SelectByFKLUTaxYear, filling rdtIRRemittanceExcludeCT by ref.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.SelectByFKLUTaxYear(vintFK, ref rdtIRRemittanceExcludeCT);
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
        /// Same read pattern through SelectByFKUser. Any exception from the DAL is rethrown to the
        /// caller.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.SelectByFKUser(vintFK, ref rdtIRRemittanceExcludeCT);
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
        /// Deletes through DeleteByFKLUPayFrequency with vintFK. Like the other deletes, it runs no
        /// validation and fills no message list, so false carries no reason.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.DeleteByFKLUPayFrequency(vintFK);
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
        /// Foreign-key delete through DeleteByFKCompany. Which rows it removes, and whether zero
        /// matches counts as success, is up to the DAL.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.DeleteByFKCompany(vintFK);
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
        /// Foreign-key delete through DeleteByFKLUTaxYear, using the same pattern and result rule
        /// as the other deletes.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.DeleteByFKLUTaxYear(vintFK);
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
        /// Foreign-key delete through DeleteByFKUser. It takes no connection or transaction, so it
        /// cannot join a transaction the caller holds.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnIsSuccessful = true;
            clsDALIRRemittanceExcludeCT odalIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
            try
            {
                blnIsSuccessful = odalIRRemittanceExcludeCT.DeleteByFKUser(vintFK);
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
            // True only when the DAL returned true. Any exception has already left the method
            // before this line.
            return blnIsSuccessful;
        }

    }
}
