/*
 * Gives the business layer for the bank lookup table. Each public method creates a fresh
 * clsDALLUBank, passes its arguments through and returns that object's bool, while rows come back
 * through the typed DataTable the caller supplies by ref. InsertRow and UpdateRow first run
 * clsLUBankValidate.ValidateLUBank, which adds its reasons to the caller's message list, and touch
 * the database only when it returns true. SaveRow chooses insert or update from the key and calls
 * the data layer directly. Overloads ending in a SqlConnection and SqlTransaction pass both on, so
 * the write joins a transaction the caller opened and must commit or roll back.
 */
using System;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using System.Collections.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so nothing carries over from one call to the next and an instance can be
    /// created per call or reused.
    /// </summary>
    public class clsLUBank
    {
        /// <summary>
        /// Looks up a bank by name and writes its key into rlngPKLUBank, while the filled table
        /// also stays in rdtLUBank for the caller. When the select reports false, rlngPKLUBank
        /// keeps whatever value the caller passed in, so callers should test the return value
        /// before trusting the key.
        /// </summary>
        public bool GetPKFromBankName(ref dstLUBank.tblLUBankDataTable rdtLUBank, string vstrBankName, ref int rlngPKLUBank)
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();

            try
            {
                string vstrBankNameLocal = vstrBankName;
                dstLUBank.tblLUBankRow drLUBank;

                // A true result from the select is taken to mean the table holds at least one row.
                // Only the first row's key is read, so if several rows share the name, the first
                // one returned wins.
                blnSuccess = clsDALLUBank.SelectPKFromBankName(ref rdtLUBank, vstrBankNameLocal);
                if (blnSuccess == true)
                {
                    //We got one - jam the pk in the return var
                    drLUBank = (dstLUBank.tblLUBankRow)rdtLUBank.Rows[0];
                    rlngPKLUBank = drLUBank.lngPKLUBank;
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                // Both handlers rethrow at once, so an exception always propagates to the caller
                // and never becomes a false return; false comes only from the data layer's own
                // result.
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        //Custom select methods here
        public bool GetLUBankWherestrBankSortCodeEqualsRows(string vstrBankSortCode, ref dstLUBank.tblLUBankDataTable rdtLUBank)
        {
            // Fills rdtLUBank with the rows whose sort code equals vstrBankSortCode. How the match
            // is made is decided by the data layer's select, not here.
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();

            try
            {
                string vstrBankSortCodeLocal = vstrBankSortCode;

                blnSuccess = clsDALLUBank.SelectLUBankWherestrBankSortCodeEquals(vstrBankSortCode, ref rdtLUBank);
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        } 

        /// <summary>
        /// Loads the row with key vintPK into rdtLUBank. A missing key is reported through the data
        /// layer's bool and is not checked here.
        /// </summary>
        public bool GetLUBankRow(int vintPK, ref dstLUBank.tblLUBankDataTable rdtLUBank)
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();

            try
            {
                int vintPKLocal = vintPK;

                blnSuccess = clsDALLUBank.SelectRow(vintPKLocal, ref rdtLUBank);
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        } 

        /// <summary>
        /// Loads every bank row into the table the caller created. Whether rows already in that
        /// table are kept depends on the data layer's fill.
        /// </summary>
        public bool GetLUBankRows(ref dstLUBank.tblLUBankDataTable rdtLUBank)
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();

            try
            {
                blnSuccess = clsDALLUBank.SelectRows(ref rdtLUBank);
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Deletes one bank by key. No validation runs and no message list is taken, so the bool
        /// and any exception are the caller's only feedback.
        /// </summary>
        public bool DeleteLUBankRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();

            try
            {
                int vintPKLocal = vintPK;

                blnSuccess = clsDALLUBank.DeleteRow(vintPKLocal);
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        } 

        /// <summary>
        /// Removes all bank rows in one call. No connection or transaction is passed in, so this
        /// cannot be rolled back together with the caller's other work.
        /// </summary>
        public bool DeleteLUBankRows()
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();

            try
            {
                blnSuccess = clsDALLUBank.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validates first. When ValidateLUBank returns false the row is not sent, false is
        /// returned and the reasons are left in rlsBLLMessage. On success the data layer writes the
        /// new key into rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstLUBank.tblLUBankRow vdrLUBank, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();
            clsLUBankValidate clsLUBankValidate = new clsLUBankValidate();

            try
            {
                if (clsLUBankValidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same flow as the other InsertRow, but the insert runs on the caller's connection and
        /// transaction. This method neither commits nor rolls back, so the caller must do so after
        /// checking the result.
        /// </summary>
        public bool InsertRow(dstLUBank.tblLUBankRow vdrLUBank, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();
            clsLUBankValidate clsLUBankValidate = new clsLUBankValidate();

            try
            {
                if (clsLUBankValidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validates and then updates the row identified by its own key. A rejected row leaves the
        /// database untouched and returns false.
        /// </summary>
        public bool UpdateRow(dstLUBank.tblLUBankRow vdrLUBank, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();
            clsLUBankValidate clsLUBankValidate = new clsLUBankValidate();

            try
            {
                if (clsLUBankValidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALLUBank.UpdateRow(vdrLUBank);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow. Validation runs before anything touches the database,
        /// and only the update itself runs inside rtrn.
        /// </summary>
        public bool UpdateRow(dstLUBank.tblLUBankRow vdrLUBank, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();
            clsLUBankValidate clsLUBankValidate = new clsLUBankValidate();

            try
            {
                if (clsLUBankValidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALLUBank.UpdateRow(vdrLUBank, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Picks the operation from the key: lngPKLUBank above zero updates, and zero or negative
        /// inserts. For example, a row with key 0 is inserted and rintPKRowJustInserted receives
        /// the new key, while a row with key 12 updates row 12 and leaves rintPKRowJustInserted
        /// unchanged. It calls clsDALLUBank directly, so ValidateLUBank does not run and nothing is
        /// added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstLUBank.tblLUBankRow vdrLUBank, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();

            try
            {
                if (vdrLUBank.lngPKLUBank > 0)
                {
                    blnSuccess = clsDALLUBank.UpdateRow(vdrLUBank);
                }
                else
                {
                    blnSuccess = clsDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same key rule as the other SaveRow, run on the caller's connection and transaction, and
        /// likewise without calling ValidateLUBank.
        /// </summary>
        public bool SaveRow(dstLUBank.tblLUBankRow vdrLUBank, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALLUBank clsDALLUBank = new clsDALLUBank();

            try
            {
                if (vdrLUBank.lngPKLUBank > 0)
                {
                    blnSuccess = clsDALLUBank.UpdateRow(vdrLUBank, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = clsDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }
    }
}
