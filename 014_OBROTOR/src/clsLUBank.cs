/*
 * Business-layer access to bank lookup rows: each public method creates its own clsDALLUBank,
 * forwards its arguments and returns the success flag the data layer reports. Insert and update
 * first run clsLUBankValidate, which may append messages to the caller's list, and reach the
 * database only if it returns true. SaveRow picks insert or update from the row's key and calls
 * the data layer directly, without that check. Overloads taking a connection and transaction pass
 * both on by reference, so several writes can run on one caller-supplied transaction. Errors reach
 * the caller as rethrown exceptions, not as false.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsLUBank
    {
        /// <summary>
        /// Fills rdtLUBank with the row keyed by vintPK. The table is passed by reference, the key
        /// is not checked here, and the result is exactly what SelectRow returns.
        /// </summary>
        public bool GetLUBankRow(int vintPK, ref dstLUBank.tblLUBankDataTable rdtLUBank)
        {
            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {
                blnSuccess = objDALLUBank.SelectRow(vintPK, ref rdtLUBank);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // SQL errors are rethrown to the caller rather than reported as false, and the
                // general catch below does the same for every other exception; all methods in this
                // class follow this pattern.
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads all bank rows into the caller's table through a single SelectRows call.
        /// </summary>
        public bool GetLUBankRows(ref dstLUBank.tblLUBankDataTable rdtLUBank)
        {
            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {
                blnSuccess = objDALLUBank.SelectRows(ref rdtLUBank);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes the one row keyed by vintPK; nothing here checks that it exists, so the result
        /// is whatever DeleteRow reports.
        /// </summary>
        public bool DeleteLUBankRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {
                blnSuccess = objDALLUBank.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Removes every bank row in one call, with no filter or confirmation in this layer.
        /// </summary>
        public bool DeleteLUBankRows()
        {
            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {
                blnSuccess = objDALLUBank.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validates, then inserts on the data layer's own connection. When validation passes, the
        /// new key is written to rintPKRowJustInserted. When it fails, InsertRow is never called,
        /// the key variable keeps the caller's value and the reasons stay in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstLUBank.tblLUBankRow vdrLUBank, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();
            clsLUBankValidate clsvalidate = new clsLUBankValidate();

            try
            {
                //Validate the table before the insert and if valid do the insert.
                if (clsvalidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage))
                {
                    blnSuccess = objDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted);
                }
                else
                {
                    // The row was rejected, so failure is reported without touching the database.
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Uses the same validation gate as the insert above, but the write runs on the caller's
        /// connection and transaction. A rejected row returns false without using either, and this
        /// method itself does not commit or roll back.
        /// </summary>
        public bool InsertRow(dstLUBank.tblLUBankRow vdrLUBank, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn,
                              ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();
            clsLUBankValidate clsvalidate = new clsLUBankValidate();

            try
            {
                //Validate the table before the insert and if valid do the insert.
                if (clsvalidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage))
                {
                    blnSuccess = objDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validates, then updates the stored row matching the key held in vdrLUBank, using the
        /// data layer's own connection; a rejected row skips UpdateRow and returns false.
        /// </summary>
        public bool UpdateRow(dstLUBank.tblLUBankRow vdrLUBank, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();
            clsLUBankValidate clsvalidate = new clsLUBankValidate();

            try
            {
                //Validate the table before the update and if valid do the update.
                if (clsvalidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage))
                {
                    blnSuccess = objDALLUBank.UpdateRow(vdrLUBank);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;



        }

        /// <summary>
        /// Transactional form of the update: once validation passes, UpdateRow receives the
        /// caller's connection and transaction by reference, so the change belongs to whatever unit
        /// of work the caller has open.
        /// </summary>
        public bool UpdateRow(dstLUBank.tblLUBankRow vdrLUBank, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn,
                              ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();
            clsLUBankValidate clsvalidate = new clsLUBankValidate();

            try
            {
                //Validate the table before the update and if valid do the update.
                if (clsvalidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage))
                {
                    blnSuccess = objDALLUBank.UpdateRow(vdrLUBank, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Routes the row by lngPKLUBank: a key of 12 updates row 12, while 0 inserts and returns
        /// the new key through rintPKRowJustInserted. No validator runs here and rlsBLLMessage is
        /// neither read nor written, so the checks done by InsertRow and UpdateRow are not applied.
        /// </summary>
        public bool SaveRow(dstLUBank.tblLUBankRow vdrLUBank, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {

                //the Row is already in the database and should be updated.
                if (vdrLUBank.lngPKLUBank > 0)
                {
                    // Reached for any positive key; zero and negative keys take the insert branch.
                    blnSuccess = objDALLUBank.UpdateRow(vdrLUBank);
                }
                else
                {
                    //the Row is new (as PK = 0) and needs to be inserted.
                    blnSuccess = objDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same routing as the overload above, with both branches using the caller's connection and
        /// transaction so an update or insert can join a larger transaction. Again, no validation
        /// is done.
        /// </summary>
        public bool SaveRow(dstLUBank.tblLUBankRow vdrLUBank, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {

                //the Row is already in the database and should be updated.
                if (vdrLUBank.lngPKLUBank > 0)
                {
                    blnSuccess = objDALLUBank.UpdateRow(vdrLUBank, ref rcnn, ref rtrn);
                }
                else
                {
                    //the Row is new (as PK = 0) and needs to be inserted.
                    blnSuccess = objDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Finds a bank by name: SelectPKFromBankName fills rdtLUBank, and on success the key of
        /// its first row is copied into rlngPKLUBank. If more than one row comes back, only the
        /// first key is used; on false the key variable keeps its previous value.
        /// </summary>
        public bool GetPKFromBankName(ref dstLUBank.tblLUBankDataTable rdtLUBank, String vstrBankName, ref Int32 rlngPKLUBank)
        {

            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {
                blnSuccess = objDALLUBank.SelectPKFromBankName(ref rdtLUBank, vstrBankName);

                if (blnSuccess)
                {
                    // Success is taken to mean at least one row; an empty table would make Rows[0]
                    // throw, and that exception is rethrown to the caller.
                    dstLUBank.tblLUBankRow drLUBank = (dstLUBank.tblLUBankRow)rdtLUBank.Rows[0];
                    rlngPKLUBank = drLUBank.lngPKLUBank;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fills the caller's table with the banks whose sort code equals vstrBankSortCode; the
        /// match itself is made by the data layer and its flag is passed straight back.
        /// </summary>
        public bool GetLUBankWherestrBankSortCodeEqualsRows(string vstrBankSortCode, ref dstLUBank.tblLUBankDataTable rdtLUBank)
        {

            bool blnSuccess = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {
                blnSuccess = objDALLUBank.SelectLUBankWherestrBankSortCodeEquals(vstrBankSortCode, ref rdtLUBank);

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

    }
}
