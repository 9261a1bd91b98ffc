/*
 * Wraps the account-bureau data layer for callers. Each method creates a new clsDALAccountBureau,
 * forwards one select, delete, insert or update, and returns that call's bool. Inserts and updates
 * first run clsAccountBureauValidate.ValidateAccountBureau, which can add messages to the caller's
 * list, and reach the database only if it passes. SaveRow chooses between update and insert from
 * the row's primary key. Overloads that take a SqlConnection and SqlTransaction pass them through
 * so several writes can share one transaction, and no state is kept between calls.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using GalneRen;
using GalneRen.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsAccountBureau
    {
        /// <summary>
        /// Fills the caller's table, passed by ref, with the row whose key is vintPK, and returns
        /// the DAL's bool unchanged.
        /// </summary>
        public bool GetAccountBureauRow(int vintPK, ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnResult = true;
            clsDALAccountBureau objclsDALAccountBureau = new clsDALAccountBureau();
            // Any exception is rethrown, so a false result never reaches the caller on error;
            // callers see failures as exceptions, and false only comes from the DAL itself.
            try
            {
                blnResult = objclsDALAccountBureau.SelectRow(vintPK, ref rdtAccountBureau);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Fills the caller's table with every account-bureau row the DAL's SelectRows returns; no
        /// filter is applied at this layer.
        /// </summary>
        public bool GetAccountBureauRows(ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnResult = true;
            clsDALAccountBureau objclsDALAccountBureau = new clsDALAccountBureau();
            try
            {
                blnResult = objclsDALAccountBureau.SelectRows(ref rdtAccountBureau);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Removes the row with key vintPK and returns the DAL's result, with no validation or
        /// dependency check here.
        /// </summary>
        public bool DeleteAccountBureauRow(int vintPK)
        {
            bool blnResult = true;
            clsDALAccountBureau objclsDalAccountBureau = new clsDALAccountBureau();
            try
            {
                blnResult = objclsDalAccountBureau.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Passes no key or filter, so what is removed is decided entirely by the DAL's DeleteRows.
        /// </summary>
        public bool DeleteAccountBureauRows()
        {
            bool blnResult = true;
            clsDALAccountBureau objclsDalAccountBureau = new clsDALAccountBureau();
            try
            {
                blnResult = objclsDalAccountBureau.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        //TO BE USED WHEN NOT USING A TRANSACTION
        public bool InsertRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Non-transactional insert: validation runs before any database work, and the new key
            // comes back through rintPKRowJustInserted.
            bool blnResult = true;
            clsDALAccountBureau objclsDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objclsAccountBureauValidate = new clsAccountBureauValidate();

            try
            {
                // Validation fills rlsBLLMessage with any problems found; the list is shared with
                // the caller, so messages accumulate across calls that reuse it.
                if (objclsAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref  rlsBLLMessage))
                {
                    // rintPKRowJustInserted is written by the DAL; on the validation-failure path
                    // it keeps whatever value the caller passed in.
                    blnResult = objclsDALAccountBureau.InsertRow(vdrAccountBureau, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation returns false without touching the database; the reasons
                    // are in rlsBLLMessage, not in an exception.
                    blnResult = false;
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        //TO BE USED WHEN USING A TRANSACTION
        public bool InsertRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage
                                    , ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional insert: same validation rule as the plain overload, but the caller's
            // connection and transaction go to the DAL. Nothing here commits or rolls back, so the
            // caller must do that after this returns.
            bool blnResult = true;
            clsDALAccountBureau objclsDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objclsAccountBureauValidate = new clsAccountBureauValidate();

            try
            {
                if (objclsAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref  rlsBLLMessage))
                {
                    // Because rcnn and rtrn are passed by ref, the DAL can replace either object
                    // and the caller will see the change.
                    blnResult = objclsDALAccountBureau.InsertRow(vdrAccountBureau, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        //TO BE USED WHEN NOT USING A TRANSACTION
        public bool UpdateRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Non-transactional update: the row is validated first, then written with the DAL's
            // single-argument UpdateRow; no key is returned.
            bool blnResult = true;
            clsDALAccountBureau objclsDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objclsAccountBureauValidate = new clsAccountBureauValidate();

            try
            {
                if (objclsAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref  rlsBLLMessage))
                {
                    blnResult = objclsDALAccountBureau.UpdateRow(vdrAccountBureau);
                }
                else
                {
                    // On invalid data the row is not written, and false is returned with the
                    // messages left in rlsBLLMessage.
                    blnResult = false;
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        //TO BE USED WHEN USING A TRANSACTION
         public bool UpdateRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref List<clsBLLMessage> rlsBLLMessage
                                    , ref SqlConnection rcnn, ref SqlTransaction rtrn)         
        {
            // Transactional update: validation, then the DAL update inside the caller's connection
            // and transaction, which this method leaves open.
            bool blnResult = true;
            clsDALAccountBureau objclsDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objclsAccountBureauValidate = new clsAccountBureauValidate();

            try
            {
                if (objclsAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref  rlsBLLMessage))
                {
                    blnResult = objclsDALAccountBureau.UpdateRow(vdrAccountBureau, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        //HANDLE INSERT & UPDATE HERE
        public bool SaveRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage)      
        {
            // Routes one row to update or insert using its primary key, with no transaction; both
            // paths validate, so messages and false come back the same way.
            bool blnResult = true;

            try
            {
                // A key above zero means an existing row, so it is updated; zero or negative is
                // treated as new, e.g. lngPKAccountBureau = 0 goes to InsertRow and its new key is
                // returned. On the update path rintPKRowJustInserted is left unchanged.
                if (vdrAccountBureau.lngPKAccountBureau > 0)
                {
                    //update
                    blnResult = UpdateRow(vdrAccountBureau, ref rlsBLLMessage);
                }
                else
                {

                    //insert
                    blnResult = InsertRow(vdrAccountBureau, ref rintPKRowJustInserted, ref rlsBLLMessage);

                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        //HANDLE INSERT & UPDATE HERE
        public bool SaveRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same insert-or-update choice as the plain SaveRow, but both branches use the
            // transactional overloads so the write joins the caller's transaction.
            bool blnResult = true;

            try
            {
                // A positive key updates and any other value inserts, exactly as in the
                // non-transactional version.
                if (vdrAccountBureau.lngPKAccountBureau > 0)
                {
                    //update
                    blnResult = UpdateRow(vdrAccountBureau, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {

                    //insert
                    blnResult = InsertRow(vdrAccountBureau, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);

                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Fills the table with rows linked to the account key vintFK through the DAL's
        /// SelectByFKAccount.
        /// </summary>
        public bool GetRowsByFKAccount(int vintFK, ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnResult = true;
            clsDALAccountBureau objclsDALAccountBureau = new clsDALAccountBureau();
            try
            {
                blnResult = objclsDALAccountBureau.SelectByFKAccount(vintFK, ref rdtAccountBureau);

            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Same as GetRowsByFKAccount but filters on the bureau foreign key instead.
        /// </summary>
        public bool GetRowsByFKBureau(int vintFK, ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnResult = true;
            clsDALAccountBureau objclsDALAccountBureau = new clsDALAccountBureau();
            try
            {
                blnResult = objclsDALAccountBureau.SelectByFKBureau(vintFK, ref rdtAccountBureau);

            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Deletes every row linked to the account key vintFK in one DAL call, outside any
        /// transaction.
        /// </summary>
        public bool DeleteRowsByFKAccount(int vintFK)
        {
            bool blnResult = true;
            clsDALAccountBureau objclsDalAccountBureau = new clsDALAccountBureau();
            try
            {
                blnResult = objclsDalAccountBureau.DeleteByFKAccount(vintFK);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes every row linked to the bureau key vintFK; nothing else is checked before the
        /// delete.
        /// </summary>
        public bool DeleteRowsByFKBureau(int vintFK)
        {
            bool blnResult = true;
            clsDALAccountBureau objclsDalAccountBureau = new clsDALAccountBureau();
            try
            {
                blnResult = objclsDalAccountBureau.DeleteByFKBureau(vintFK);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
    }
}
