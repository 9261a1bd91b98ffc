/*
 * Business-layer access to account-bureau link rows. Each public method creates a fresh
 * clsDALAccountBureau, forwards its arguments, returns that call's bool and rethrows any exception
 * it raises. Reads fill a typed table that the caller passes by ref. Inserts and updates first run
 * clsAccountBureauValidate, which can add entries to the caller's message list; when it rejects
 * the row, the data layer is not called and false is returned. SaveRow chooses update or insert
 * from the row's key, and each write path has a second overload that passes the caller's
 * SqlConnection and SqlTransaction to the data layer unchanged.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;

namespace OBROTOR
{
    /// <summary>
    /// The class has no fields, so an instance keeps no state between calls, and any instance
    /// behaves like any other. Every method builds its own data-layer object, and the write methods
    /// also build their own validator.
    /// </summary>
    public class clsAccountBureau
    {
        #region Methods

        #region GetWhereAccountBureau

        /// <summary>
        /// Fills rdtAccountBureau with the row for key vintPK through the data layer's SelectRow.
        /// Because the table is passed by ref, SelectRow can fill it or replace it. The bool
        /// returned is SelectRow's own result.
        /// </summary>
        public bool GetAccountBureauRow(int vintPK,
                   ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            // Errors are not turned into a false result. Both catch clauses rethrow, so a failed
            // query reaches the caller as an exception, and false only comes from the data layer
            // itself.
            try
            {
                blnSuccess = objDALAccountBureau.SelectRow(vintPK, ref rdtAccountBureau);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region GetAccountBureau

        /// <summary>
        /// Asks SelectRows for rows without passing a key or filter, so any limit on which rows
        /// come back is decided inside SelectRows.
        /// </summary>
        public bool GetAccountBureauRows(
                     ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            try
            {
                blnSuccess = objDALAccountBureau.SelectRows(ref rdtAccountBureau);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region DeleteAccountBureau

        /// <summary>
        /// Deletes the row for key vintPK. No validation or existence check runs here, and the
        /// result comes straight from DeleteRow.
        /// </summary>
        public bool DeleteAccountBureauRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            try
            {
                blnSuccess = objDALAccountBureau.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region DeleteAccountBureaus

        /// <summary>
        /// Passes no key or filter to DeleteRows, so any limit on what gets removed is decided
        /// inside the data layer.
        /// </summary>
        public bool DeleteAccountBureauRows()
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            try
            {
                blnSuccess = objDALAccountBureau.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region InsertAccountBureau

        /// <summary>
        /// Validation gates the write. ValidateAccountBureau may add messages to rlsBLLMessage, and
        /// only a true result lets the data layer insert the row and set rintPKRowJustInserted. If
        /// the row is rejected, the key keeps the value the caller passed and false is returned.
        /// </summary>
        public bool InsertRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau,
               ref int rintPKRowJustInserted, ref List<clsBLLMessage> 
               rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objAccountBureauValidate = new clsAccountBureauValidate();
            
            try
            {
                if (objAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref rlsBLLMessage))
                    blnSuccess = objDALAccountBureau.InsertRow(vdrAccountBureau, ref rintPKRowJustInserted);
                else
                    blnSuccess = false;

            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region InsertAccountBureau Dapper

        /// <summary>
        /// Follows the same validate-then-insert steps as the other InsertRow, but also forwards
        /// rcnn and rtrn by ref to the data layer's InsertRow. Nothing in this method opens,
        /// commits or rolls back the connection or transaction; that stays with the caller.
        /// </summary>
        public bool InsertRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau,
               ref int rintPKRowJustInserted, ref List<clsBLLMessage> 
               rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objAccountBureauValidate = new clsAccountBureauValidate();
            try
            {
                if (objAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref rlsBLLMessage))
                    blnSuccess = objDALAccountBureau.InsertRow(vdrAccountBureau, 
                                        ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                else
                    blnSuccess = false;

            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region UpdateAccountBureau

        /// <summary>
        /// Validates the row, then updates it through the data layer's UpdateRow. No separate key
        /// argument is taken; the row itself is passed on. A rejected row returns false without any
        /// call to the data layer.
        /// </summary>
        public bool UpdateRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau,
                         ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objAccountBureauValidate = new clsAccountBureauValidate();
            try
            {
                if (objAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref rlsBLLMessage))
                    blnSuccess = objDALAccountBureau.UpdateRow(vdrAccountBureau);
                else
                    blnSuccess = false;
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region UpdateAccountBureau Dapper

        /// <summary>
        /// Has the same validation gate as the UpdateRow above, with the caller's rcnn and rtrn
        /// forwarded to the data layer's UpdateRow and never committed or rolled back here.
        /// </summary>
        public bool UpdateRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau,
                         ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objAccountBureauValidate = new clsAccountBureauValidate();
            try
            {
                if (objAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref rlsBLLMessage))
                    blnSuccess = objDALAccountBureau.UpdateRow(vdrAccountBureau, ref rcnn, ref rtrn);
                else
                    blnSuccess = false;
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region Save Row
        /// <summary>
        /// Chooses between update and insert by the row's key. A key above zero is treated as an
        /// existing row, so zero or a negative key inserts. For example, lngPKAccountBureau = 12
        /// updates row 12, and 0 inserts and returns the new key. Both paths go through UpdateRow
        /// or InsertRow, which validate first and add any messages to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau,
                       ref int rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            try
            {
                // On the update branch rintPKRowJustInserted is never assigned, so after an update
                // the caller still sees the value it passed in. For example, a key of 12 leaves
                // rintPKRowJustInserted unchanged.
                if (vdrAccountBureau.lngPKAccountBureau > 0)
                    blnSuccess = UpdateRow(vdrAccountBureau, ref rlsBLLMessage);
                else
                    blnSuccess = InsertRow(vdrAccountBureau,
                            ref rintPKRowJustInserted, ref rlsBLLMessage);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region SaveRow
        /// <summary>
        /// Transactional form of SaveRow with the same key-above-zero rule and, likewise, the same
        /// validation. The work runs on the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau,
                       ref int rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            try
            {
                // Both branches call this class's transactional overloads, so the same rcnn and
                // rtrn reach the data layer whichever branch runs.
                if (vdrAccountBureau.lngPKAccountBureau > 0)
                    blnSuccess = UpdateRow(vdrAccountBureau, ref rlsBLLMessage, ref rcnn, ref rtrn);
                else
                    blnSuccess = InsertRow(vdrAccountBureau, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region Additional Methods

        #region GetByFKAccount

        /// <summary>
        /// Fills rdtAccountBureau with the rows that SelectByFKAccount returns for account foreign
        /// key vintFK. No validation runs, and the table is passed by ref as in the other reads.
        /// </summary>
        public bool GetRowsByFKAccount(int vintFK,
                ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            try
            {
                blnSuccess = objDALAccountBureau.SelectByFKAccount(vintFK, ref rdtAccountBureau);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region GetByFKBureau

        /// <summary>
        /// Works like GetRowsByFKAccount but filters on the bureau foreign key, through
        /// SelectByFKBureau.
        /// </summary>
        public bool GetRowsByFKBureau(int vintFK,
                ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            try
            {
                blnSuccess = objDALAccountBureau.SelectByFKBureau(vintFK,
                                                      ref rdtAccountBureau);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region DeleteByFKAccount

        /// <summary>
        /// Removes link rows by account foreign key vintFK through DeleteByFKAccount. No validation
        /// runs, and which rows go is decided by the data layer.
        /// </summary>
        public bool DeleteRowsByFKAccount(int vintFK)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            try
            {
                blnSuccess = objDALAccountBureau.DeleteByFKAccount(vintFK);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion
        #region DeleteByFKBureau

        /// <summary>
        /// Works like DeleteRowsByFKAccount but removes by the bureau foreign key, through
        /// DeleteByFKBureau.
        /// </summary>
        public bool DeleteRowsByFKBureau(int vintFK)
        {
            bool blnSuccess = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            try
            {
                blnSuccess = objDALAccountBureau.DeleteByFKBureau(vintFK);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion
        #endregion
        #endregion

    }
}
