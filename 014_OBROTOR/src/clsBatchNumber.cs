/*
 * Wraps the batch number data access class with one public method per operation: read one or all
 * rows into a table the caller supplies, delete one or all rows, and insert, update or save a row.
 * Every call builds a fresh clsDALBatchNumber, so no state is kept between calls. Insert and
 * update run clsBatchNumberValidate first and touch the database only when it passes. SaveRow
 * picks insert or update from the row's key and goes through those same methods. Overloads that
 * take a connection and transaction pass them on, so the work can join the caller's transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsBatchNumber
    {
        /// <summary>
        /// Returns the DAL's own success flag. The table is passed by reference so the DAL fills
        /// the caller's instance. Both catch blocks rethrow, so exceptions reach the caller and a
        /// false result can only come from the DAL itself.
        /// </summary>
        public bool GetBatchNumberRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstBatchNumber.tblBatchNumberDataTable rdtBatchNumber)
        {
            bool bln = true;
            QUAVOLIX.clsDALBatchNumber dal = new QUAVOLIX.clsDALBatchNumber();

            try
            {
                bln = dal.SelectRow(vintPK, ref rdtBatchNumber);
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Unfiltered read: the DAL's SelectRows fills the caller's table. It differs from the
        /// single-row read above only in taking no key.
        /// </summary>
        public bool GetBatchNumberRows(ref QUAVOLIX.Datasets.Standard.dstBatchNumber.tblBatchNumberDataTable rdtBatchNumber)
        {
            bool bln = true;
            QUAVOLIX.clsDALBatchNumber dal = new QUAVOLIX.clsDALBatchNumber();

            try
            {
                bln = dal.SelectRows(ref rdtBatchNumber);
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Removes the row whose key is vintPK, with no validation step. A database failure reaches
        /// the caller as an exception rather than as false.
        /// </summary>
        public bool DeleteBatchNumberRow(int vintPK)
        {
            bool bln = true;
            QUAVOLIX.clsDALBatchNumber dal = new QUAVOLIX.clsDALBatchNumber();

            try
            {
                bln = dal.DeleteRow(vintPK);
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Takes no key or filter and hands straight to the DAL's DeleteRows, so which rows go is
        /// decided there.
        /// </summary>
        public bool DeleteBatchNumberRows()
        {
            bool bln = true;
            QUAVOLIX.clsDALBatchNumber dal = new QUAVOLIX.clsDALBatchNumber();

            try
            {
                bln = dal.DeleteRows();
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Validates, then writes a new row without an outside transaction. The DAL gets
        /// rintPKRowJustInserted by reference to return the new key. If validation rejects the row,
        /// that value stays as the caller passed it.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            QUAVOLIX.clsDALBatchNumber dal = new QUAVOLIX.clsDALBatchNumber();
            clsBatchNumberValidate validate = new clsBatchNumberValidate();

            try
            {
                // Validation runs before any database work. The DAL never receives rlsBLLMessage,
                // so any entries in it after this call can only come from this check.
                if (validate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    bln = dal.InsertRow(vdrBatchNumber, ref rintPKRowJustInserted);
                }
                else
                {
                    // A rejected row returns false with no exception. A failed DAL insert can also
                    // return false, so the message list is the way to tell the two apart.
                    bln = false;
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Works like the insert above, but the DAL uses the caller's connection and transaction.
        /// Nothing here opens, commits, rolls back or closes them, so the caller owns that
        /// lifecycle and must decide what to do after a false result.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bln = true;
            QUAVOLIX.clsDALBatchNumber dal = new QUAVOLIX.clsDALBatchNumber();

            clsBatchNumberValidate validate = new clsBatchNumberValidate();

            try
            {
                if (validate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    bln = dal.InsertRow(vdrBatchNumber, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    bln = false;
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Validates, then updates through the DAL. Unlike insert there is no key output, because
        /// the row already carries its key.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            QUAVOLIX.clsDALBatchNumber dal = new QUAVOLIX.clsDALBatchNumber();

            clsBatchNumberValidate validate = new clsBatchNumberValidate();

            try
            {
                if (validate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    bln = dal.UpdateRow(vdrBatchNumber);
                }
                else
                {
                    bln = false;
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Transactional form of the update above. The connection and transaction pass through by
        /// reference and this class does nothing else with them.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bln = true;
            QUAVOLIX.clsDALBatchNumber dal = new QUAVOLIX.clsDALBatchNumber();

            clsBatchNumberValidate validate = new clsBatchNumberValidate();

            try
            {
                if (validate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    bln = dal.UpdateRow(vdrBatchNumber, ref rcnn, ref rtrn);
                }
                else
                {
                    bln = false;
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Chooses between update and insert by the row's key, then calls this class's own
        /// UpdateRow or InsertRow. Validation therefore runs on either branch.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            try
            {
                // A positive key means the row already exists. Example: lngPKBatchNumber 42 goes
                // to UpdateRow and leaves rintPKRowJustInserted unchanged. A key of 0 or any
                // negative value goes to InsertRow instead.
                if (vdrBatchNumber.lngPKBatchNumber > 0)
                {
                    bln = UpdateRow(vdrBatchNumber, ref rlsBLLMessage);
                }
                else
                {
                    bln = InsertRow(vdrBatchNumber, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Same key-based routing as the SaveRow above. The caller's connection and transaction are
        /// carried into whichever transactional overload is picked, so validation still runs.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bln = true;
            try
            {
                if (vdrBatchNumber.lngPKBatchNumber > 0)
                {
                    bln = UpdateRow(vdrBatchNumber, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    bln = InsertRow(vdrBatchNumber, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
    }
}
