/*
 * Puts a business layer over QUAVOLIX.clsDALSelectionKey for selection-key rows: each method
 * creates its own DAL object, returns the DAL's bool and rethrows exceptions. It offers reads,
 * deletes, validated inserts and updates, and a key-driven save, with overloads that join a
 * caller's SqlConnection and SqlTransaction. Rows are grouped by user and by a SelectionOperation
 * value. PopulateSelectionKey rebuilds one user's keys for one operation: it first deletes the
 * existing rows for that pair, then parses a comma-separated ID list and saves one row per ID
 * through SaveRow. Nothing is kept in fields between calls.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DraleRix.Payroll;

namespace OBROTOR
{
    public class clsSelectionKey
    {
        /// <summary>
        /// Fills rdtSelectionKey with the row keyed by vintPK through SelectRow. A SqlException or
        /// any other exception propagates to the caller rather than becoming a false return.
        /// </summary>
        public bool GetSelectionKeyRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();

            try
            {
                blnRetVal = objDALSelectionKey.SelectRow(vintPK, ref rdtSelectionKey);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//GetSelectionKeyRow
        /// <summary>
        /// Loads the DAL SelectRows result; no key or filter is passed from this layer.
        /// </summary>
        public bool GetSelectionKeyRows(ref QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();

            try
            {
                blnRetVal = objDALSelectionKey.SelectRows(ref rdtSelectionKey);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//GetSelectionKeyRows
        /// <summary>
        /// Deletes one row by primary key through DeleteRow and returns the DAL's bool.
        /// </summary>
        public bool DeleteSelectionKeyRow(int vintPK)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();

            try
            {
                blnRetVal = objDALSelectionKey.DeleteRow(vintPK);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//DeleteSelectionKeyRow
        /// <summary>
        /// Calls DeleteRows with no arguments, so this layer applies no filter to what is removed.
        /// </summary>
        public bool DeleteSelectionKeyRows()
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();

            try
            {
                blnRetVal = objDALSelectionKey.DeleteRows();
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//DeleteSelectionKeyRows
        /// <summary>
        /// Runs ValidateSelectionKey first, and only a true result reaches the DAL insert, whose
        /// ref rintPKRowJustInserted carries back any new key. A false result therefore means
        /// either rejected input or a failure the DAL reported.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();
            clsSelectionKeyValidate objSelectionKeyValidate = new clsSelectionKeyValidate();

            try
            {
                if (objSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage)) {
                    blnRetVal = objDALSelectionKey.InsertRow(vdrSelectionKey, ref rintPKRowJustInserted);
                }//if (objSelectionKeyValidate
                else {
                    blnRetVal = false;
                }
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//InsertRow
        /// <summary>
        /// Transactional insert: the caller's rcnn and rtrn go by ref to the DAL, and this method
        /// neither commits nor rolls back.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();
            clsSelectionKeyValidate objSelectionKeyValidate = new clsSelectionKeyValidate();

            try
            {
                if (objSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage)) {
                    blnRetVal = objDALSelectionKey.InsertRow(vdrSelectionKey, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }//if (objSelectionKeyValidate
                else {
                    blnRetVal = false;
                }
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//InsertRow
        /// <summary>
        /// Validates the row and then calls the DAL UpdateRow; if validation fails, no update is
        /// attempted.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();
            clsSelectionKeyValidate objSelectionKeyValidate = new clsSelectionKeyValidate();

            try
            {
                if (objSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage)) {
                    blnRetVal = objDALSelectionKey.UpdateRow(vdrSelectionKey);
                }//if (objSelectionKeyValidate
                else {
                    blnRetVal = false;
                }
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//UpdateRow
        /// <summary>
        /// Transactional UpdateRow that shares the caller's connection and transaction after the
        /// same validation.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, 
            ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();
            clsSelectionKeyValidate objSelectionKeyValidate = new clsSelectionKeyValidate();

            try
            {
                if (objSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage)) {
                    blnRetVal = objDALSelectionKey.UpdateRow(vdrSelectionKey, ref rcnn, ref rtrn);
                }//if (objSelectionKeyValidate
                else {
                    blnRetVal = false;
                }
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//UpdateRow
        /// <summary>
        /// Picks the write from lngPKSelectionKey: a key of 17 updates, while 0 inserts.
        /// ValidateSelectionKey is not called on this path, and this is the path
        /// PopulateSelectionKey uses.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();

            try
            {
                if (vdrSelectionKey.lngPKSelectionKey > 0) {
                    blnRetVal = objDALSelectionKey.UpdateRow(vdrSelectionKey);
                }//if (vdrSelectionKey.lngPKSelectionKey
                else {
                    // Only this branch passes rintPKRowJustInserted to the DAL; after an update it
                    // keeps the caller's value.
                    blnRetVal = objDALSelectionKey.InsertRow(vdrSelectionKey, ref rintPKRowJustInserted);
                }//else
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//SaveRow
        /// <summary>
        /// Uses the same key test as the SaveRow above, with both DAL calls enlisted in the
        /// caller's transaction.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();

            try
            {
                if (vdrSelectionKey.lngPKSelectionKey > 0) {
                    blnRetVal = objDALSelectionKey.UpdateRow(vdrSelectionKey, ref rcnn, ref rtrn);
                }//if (vdrSelectionKey.lngPKSelectionKey
                else {
                    blnRetVal = objDALSelectionKey.InsertRow(vdrSelectionKey, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }//else
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//SaveRow
        /// <summary>
        /// Fills rdtSelectionKey with the DAL SelectByFKUser result for the user foreign key
        /// vintFK.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();

            try
            {
                blnRetVal = objDALSelectionKey.SelectByFKUser(vintFK, ref rdtSelectionKey);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//GetRowsByFKUser
        /// <summary>
        /// Deletes by the user foreign key alone; no operation value is passed to the DAL.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();

            try
            {
                blnRetVal = objDALSelectionKey.DeleteByFKUser(vintFK);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//DeleteRowsByFKUser
        /// <summary>
        /// Narrows the delete to one user and one SelectionOperation value. PopulateSelectionKey
        /// uses it to clear the previous selection before writing the new one.
        /// </summary>
        public bool DeleteRowsByFKUserAndOperation(int vintFK, DraleRix.Payroll.Enums.SelectionOperation vintenmOperation)
        {
            bool blnRetVal = true;
            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();

            try
            {
                blnRetVal = objDALSelectionKey.DeleteByFKUserAndOperation(vintFK, vintenmOperation);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//DeleteRowsByFKUserAndOperation

        /// <summary>
        /// Replaces the stored selection for vintFKUser and vintSelectionOperation with the IDs in
        /// strKeyPKs. It returns false if any SaveRow reports failure but keeps going, so "5,6,7"
        /// with a failing 6 still writes 5 and 7 and returns false. No transaction wraps the delete
        /// and the saves, so an exception midway leaves the old rows gone and only the earlier IDs
        /// written.
        /// </summary>
        public bool PopulateSelectionKey(string strKeyPKs, int vintFKUser, DraleRix.Payroll.Enums.SelectionOperation vintSelectionOperation, ref List<clsBLLMessage> rlsBLLError) {

            bool blnRetVal = true;
            // Reused by every SaveRow call, so after the loop it holds at most the key from the
            // last insert, and the method does not return it.
            int intPKJustInserted = 0;

            QUAVOLIX.clsDALSelectionKey objDALSelectionKey = new QUAVOLIX.clsDALSelectionKey();
            // Calls go through a separate instance of this class rather than this one; the class
            // holds no state, so the effect is the same.
            OBROTOR.clsSelectionKey objSelectionKey = new OBROTOR.clsSelectionKey();

            QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyDataTable dtbSelectionKey = new QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyDataTable();
            // Each loop pass replaces this row with a fresh one from NewRow.
            QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyRow drwSelectionKey = (QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyRow)(dtbSelectionKey.NewRow());

            try {
                // Clearing runs before the list is parsed, and its bool does not feed blnRetVal;
                // only an exception from it stops the method. A null strKeyPKs therefore fails at
                // Split only after the old rows are removed.
                objSelectionKey.DeleteRowsByFKUserAndOperation(vintFKUser, vintSelectionOperation);
                // RemoveEmptyEntries drops blanks, so "12,,34," yields "12" and "34". An empty
                // string yields no items, which simply clears the selection for this user and
                // operation and returns true.
                string[] items = strKeyPKs.Split(new char[] { ',' }, StringSplitOptions.RemoveEmptyEntries);

                foreach (string strKey in items) {

                    // A new detached row is made on each pass, so values from the previous ID
                    // never carry over; the row is never added to dtbSelectionKey.
                    drwSelectionKey = (QUAVOLIX.Datasets.Standard.dstSelectionKey.tblSelectionKeyRow)(dtbSelectionKey.NewRow());
                    // Convert.ToInt32 accepts surrounding spaces, as in " 34", but throws
                    // FormatException for text like "a" and OverflowException beyond int range.
                    // The catch rethrows that after earlier IDs are already saved.
                    drwSelectionKey.lngID = System.Convert.ToInt32(strKey);
                    drwSelectionKey.lngFKUser = vintFKUser;
                    // The enum is stored as its integer value.
                    drwSelectionKey.lngenmOperation = (int)vintSelectionOperation;
                    // SaveRow picks update or insert from lngPKSelectionKey, which this loop does
                    // not set. A false return marks the overall result but does not stop the loop.
                    if (!objSelectionKey.SaveRow(drwSelectionKey, ref intPKJustInserted, ref rlsBLLError)) {
                        blnRetVal = false;
                    }
                }//foreach (string strKey in items)
            }//try
            catch (Exception exc) {
                // Rethrows whatever failed; rows already deleted or saved are not undone here.
                throw exc;
            }//catch (Exception exc)
            finally {
                // Runs on both the normal and the exception path, dropping the table and row
                // references.
                dtbSelectionKey = null;
                drwSelectionKey = null;
            }

            return blnRetVal;
        }//PopulateSelectionKey

    }//class clsSelectionKey
}//namespace
