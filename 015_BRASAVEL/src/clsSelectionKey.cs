/*
 * Manages selection-key rows, each linking an ID to a user and a SelectionOperation value. Most
 * methods wrap clsDALSelectionKey, return its success flag and rethrow any exception. InsertRow
 * and UpdateRow first run clsSelectionKeyValidate, which adds to the caller's message list, and
 * reach the DAL only when validation passes. SaveRow picks update or insert from lngPKSelectionKey
 * and goes straight to the DAL. The overloads that take a SqlConnection and SqlTransaction pass
 * them on to the DAL, so the caller decides commit or rollback. PopulateSelectionKey deletes a
 * user's rows for one operation, then saves one row per ID in a comma-separated list.
 */
using System.Collections.Generic;
using System.Linq;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using GalneRen.Payroll;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields; each method creates its own DAL or validator, so calls do not affect one
    /// another.
    /// </summary>
    public class clsSelectionKey
    {
        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK; the flag is SelectRow's
        /// result.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Select)]
        public bool GetSelectionKeyRow(int vintPK, ref dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            try
            {
                blnOK = objDALSelectionKey.SelectRow(vintPK, ref rdtSelectionKey);
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//GetSelectionKeyRow

        /// <summary>
        /// Loads every selection-key row into the caller's table, with no user or operation filter.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Select)]
        public bool GetSelectionKeyRows(ref dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            try
            {
                blnOK = objDALSelectionKey.SelectRows(ref rdtSelectionKey);
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//GetSelectionKeyRows

        /// <summary>
        /// Deletes the single row with key vintPK through the DAL's DeleteRow.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Delete)]
        public bool DeleteSelectionKeyRow(int vintPK)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            try
            {
                blnOK = objDALSelectionKey.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//DeleteSelectionKeyRow

        /// <summary>
        /// Calls DeleteRows with no arguments, so no user or operation narrows what is removed.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Delete)]
        public bool DeleteSelectionKeyRows()
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            try
            {
                blnOK = objDALSelectionKey.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//DeleteSelectionKeyRows

        /// <summary>
        /// When validation fails this returns false without a database call, and the reasons are in
        /// rlsBLLMessage. On success the DAL reports the new key through rintPKRowJustInserted.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Insert, true)]
        public bool InsertRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref int rintPKRowJustInserted,
                                ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            clsSelectionKeyValidate objBLLSelectionKeyValidate = new clsSelectionKeyValidate();
            try
            {
                if (objBLLSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage))
                {
                    blnOK = objDALSelectionKey.InsertRow(vdrSelectionKey, ref rintPKRowJustInserted);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//InsertRow

        /// <summary>
        /// Same validation gate as the other InsertRow, but the insert runs on the caller's
        /// connection and transaction.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Insert, true)]
        public bool InsertRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref int rintPKRowJustInserted,
                                ref List<clsBLLMessage> rlsBLLMessage,
                                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            clsSelectionKeyValidate objBLLSelectionKeyValidate = new clsSelectionKeyValidate();
            try
            {
                if (objBLLSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage))
                {
                    blnOK = objDALSelectionKey.InsertRow(vdrSelectionKey, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//InsertRow

        /// <summary>
        /// Validates first, and an invalid row returns false with messages added and nothing
        /// written. A valid row goes to the DAL's UpdateRow.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Update, true)]
        public bool UpdateRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey,
                                ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            clsSelectionKeyValidate objBLLSelectionKeyValidate = new clsSelectionKeyValidate();
            try
            {
                if (objBLLSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage))
                {
                    blnOK = objDALSelectionKey.UpdateRow(vdrSelectionKey);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//UpdateRow 

        /// <summary>
        /// Transactional form of UpdateRow; the caller's connection and transaction reach the DAL
        /// unchanged.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Update, true)]
        public bool UpdateRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey,
                                ref List<clsBLLMessage> rlsBLLMessage,
                                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            clsSelectionKeyValidate objBLLSelectionKeyValidate = new clsSelectionKeyValidate();
            try
            {
                if (objBLLSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage))
                {
                    blnOK = objDALSelectionKey.UpdateRow(vdrSelectionKey, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = false;
                }
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//UpdateRow 

        /// <summary>
        /// Chooses the operation by key: lngPKSelectionKey 7 updates row 7, while 0 or less inserts
        /// and returns the new key in rintPKRowJustInserted. Neither path runs the validation that
        /// InsertRow and UpdateRow perform.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Update, true)]
        public bool SaveRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            try
            {
                if (vdrSelectionKey.lngPKSelectionKey > 0)
                {
                    blnOK = objDALSelectionKey.UpdateRow(vdrSelectionKey);
                }
                else
                {
                    blnOK = objDALSelectionKey.InsertRow(vdrSelectionKey, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//SaveRow 

        /// <summary>
        /// Same key test as the other SaveRow, but both branches run on the caller's connection and
        /// transaction.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Update, true)]
        public bool SaveRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            try
            {
                if (vdrSelectionKey.lngPKSelectionKey > 0)
                {
                    blnOK = objDALSelectionKey.UpdateRow(vdrSelectionKey, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = objDALSelectionKey.InsertRow(vdrSelectionKey, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//SaveRow 

        /// <summary>
        /// Fills the caller's table with the rows whose user foreign key equals vintFK.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Select)]
        public bool GetRowsByFKUser(int vintFK, ref dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            try
            {
                blnOK = objDALSelectionKey.SelectByFKUser(vintFK, ref rdtSelectionKey);
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//GetRowsByFKUser

        /// <summary>
        /// Deletes every row for user vintFK, whatever its operation.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Delete)]
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            try
            {
                blnOK = objDALSelectionKey.DeleteByFKUser(vintFK);
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//DeleteRowsByFKUser

        /// <summary>
        /// Deletes only the rows matching both user vintFK and the given operation, leaving that
        /// user's rows for other operations.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Delete)]
        public bool DeleteRowsByFKUserAndOperation(int vintFK, GalneRen.Payroll.Enums.SelectionOperation vintenmOperation)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            try
            {
                blnOK = objDALSelectionKey.DeleteByFKUserAndOperation(vintFK, vintenmOperation);
            }
            catch (SqlException ex)
            {
                blnOK = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnOK = false;
                throw ex;
            }
            return blnOK;
        }//DeleteRowsByFKUserAndOperation

        /// <summary>
        /// Replaces the selection for one user and operation. For example, "12,15" for user 3
        /// deletes user 3's rows for that operation, then saves two rows with IDs 12 and 15.
        /// Returns false if any save reports failure; exceptions are rethrown.
        /// </summary>
        [System.ComponentModel.DataObjectMethod(System.ComponentModel.DataObjectMethodType.Update, true)]
        public bool PopulateSelectionKey(string strKeyPKs, int vintFKUser, GalneRen.Payroll.Enums.SelectionOperation vintSelectionOperation, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnOK = true;
            clsDALSelectionKey objDALSelectionKey = new clsDALSelectionKey();
            clsSelectionKey objSelectionKey = new clsSelectionKey();
            dstSelectionKey.tblSelectionKeyDataTable dtblSelectionKey = new dstSelectionKey.tblSelectionKeyDataTable();
            dstSelectionKey.tblSelectionKeyRow drwSelectionKey = (dstSelectionKey.tblSelectionKeyRow)dtblSelectionKey.NewRow();
            int intPKSelectionKey = 0;
            try
            {
                // Clearing first makes the list a replacement rather than an addition. This delete
                // and each later save are separate DAL calls with no transaction passed.
                objSelectionKey.DeleteRowsByFKUserAndOperation(vintFKUser,vintSelectionOperation);

                // RemoveEmptyEntries drops blank items, so "12,,15," gives two keys. An empty
                // string gives none, leaving only the delete done. A null string throws at Split.
                string[] sarrKeys = strKeyPKs.Split(new char[] { ',' }, System.StringSplitOptions.RemoveEmptyEntries);
                foreach (string strKey in sarrKeys)
                {
                    // A fresh row is made for every key. Its lngPKSelectionKey is not set here, so
                    // SaveRow's choice between insert and update rests on that column's default.
                    drwSelectionKey = (dstSelectionKey.tblSelectionKeyRow)dtblSelectionKey.NewRow();
                    // A key that is not a valid integer makes Convert.ToInt32 throw
                    // FormatException, which is rethrown after the keys before it have already
                    // been saved.
                    drwSelectionKey.lngID = System.Convert.ToInt32(strKey);
                    drwSelectionKey.lngFKUser = vintFKUser;
                    // The enum is stored as its integer value, matching the integer the delete
                    // step filters on.
                    drwSelectionKey.lngenmOperation = (int)vintSelectionOperation;
                    // A failed save only clears blnOK; the loop goes on with the remaining keys.
                    // intPKSelectionKey is overwritten on each pass, so only the last inserted key
                    // remains in it.
                    if (!objSelectionKey.SaveRow(drwSelectionKey, ref intPKSelectionKey, ref rlsBLLError))
                    {
                        blnOK = false;
                    }
                }
            }
            catch (System.Exception ex)
            {
                throw ex;
            }
            finally { }
            return blnOK;
        }//PopulateSelectionKey
    }
}
