/*
 * Saves a pay addition or deduction, entered through a portal view row, into the standard pay
 * addition/deduction table inside one database transaction. SavePortalPayAdditionDeduction loads
 * the existing target row when the portal row carries a positive key, or creates a new row and
 * applies defaults. It then copies the portal values across with
 * TransferPortalPayAdditionDeductionToPayAdditionDeduction and writes the row through
 * clsPayAdditionDeduction.SaveRow on the shared connection and transaction. The remaining methods
 * read portal view rows through the portal data layer.
 */
using System;
using System.Collections.Generic;

namespace OBROTOR
{

    public class clsPortalPayAdditionDeduction
    {
        /// <summary>
        /// SavePortalPayAdditionDeduction calls this after the target row is loaded or defaulted
        /// and before it is saved. Both rows are passed by ref, and a false result stops the save
        /// before SaveRow runs.
        /// </summary>
        public bool TransferPortalPayAdditionDeductionToPayAdditionDeduction(
        ref QUAVOLIX.Datasets.Extended.dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionRow rdrPayAdditionDeductionPortal,
        ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow rdrPayAdditionDeduction)
        {
            bool success = true;
            try
            {
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }
        public bool SavePortalPayAdditionDeduction(
        QUAVOLIX.Datasets.Extended.dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionRow vdrPortalPayAdditionDeduction,
        ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            QUAVOLIX.clsDALPayAdditionDeduction clsDALPayAdditionDeduction = new QUAVOLIX.clsDALPayAdditionDeduction();
            clsPayAdditionDeduction clsPayAdditionDeduction = new clsPayAdditionDeduction();
            clsConnection clsConnection = new clsConnection();
            QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction = new QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable();
            QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow rdrPayAdditionDeduction;
            String strConn = "";
            System.Data.SqlClient.SqlTransaction trn = null;
            int i = 0;
            int vintPK = 0;
            try
            {
                // The connection string comes from clsConnection. The transaction begins before
                // the save so that the SaveRow call below can run inside it.
                clsConnection.GetConnectionString(ref strConn);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
                System.Data.SqlClient.SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();
                trn = cnn.BeginTransaction();
                cmd.Transaction = trn;

                // A positive lngPKPayAdditionDeduction means the portal entry edits an existing
                // row. For example, key 40 loads row 40 and overwrites its values, while a key of
                // 0 or below builds a new row.
                if (vdrPortalPayAdditionDeduction.lngPKPayAdditionDeduction > 0)
                {
                    vintPK = vdrPortalPayAdditionDeduction.lngPKPayAdditionDeduction;
                    clsPayAdditionDeduction.GetPayAdditionDeductionRow(vintPK, ref rdtPayAdditionDeduction);
                    // Rows[0] assumes the lookup found the row. If the table is empty, this line
                    // throws IndexOutOfRangeException, which the general catch rolls back and
                    // rethrows.
                    rdrPayAdditionDeduction = (QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow)rdtPayAdditionDeduction.Rows[0];
                    success = TransferPortalPayAdditionDeductionToPayAdditionDeduction(
                        ref vdrPortalPayAdditionDeduction,
                        ref rdrPayAdditionDeduction);
                }
                else
                {
                    // NewRow builds a row with the table's schema and column defaults. The row is
                    // not added to rdtPayAdditionDeduction here; it is only filled and passed on
                    // to SaveRow.
                    rdrPayAdditionDeduction = (QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow)rdtPayAdditionDeduction.NewRow();
                    SetDefaultsForNewPayAdditionDeduction(ref rdrPayAdditionDeduction);
                    success = TransferPortalPayAdditionDeductionToPayAdditionDeduction(
                        ref vdrPortalPayAdditionDeduction,
                        ref rdrPayAdditionDeduction);
                }

                // If the transfer reports false, nothing is written, and neither Commit nor
                // Rollback is called on this path.
                if (success)
                {
                    // The connection and transaction are passed by ref so that SaveRow writes
                    // inside this method's transaction. Any messages SaveRow produces are added to
                    // the caller's rlsBLLMessage.
                    if (clsPayAdditionDeduction.SaveRow(rdrPayAdditionDeduction, ref i, ref rlsBLLMessage, ref cnn, ref trn))
                    {
                        trn.Commit();
                        success = true;
                    }
                    else
                    {
                        // A false result from SaveRow undoes anything written in this transaction
                        // before the method returns false.
                        trn.Rollback();
                        success = false;
                    }
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                // trn is still null only if the failure happened before BeginTransaction, for
                // example while getting the connection string or opening the connection.
                // Otherwise, the pending work is rolled back before the exception propagates.
                if (trn != null) trn.Rollback();
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                if (trn != null) trn.Rollback();
                success = false;
                throw Excep;
            }
            finally
            {
            }
            return success;
        }

        /// <summary>
        /// SavePortalPayAdditionDeduction calls this only for new rows, between NewRow and the
        /// transfer. Values copied from the portal therefore take precedence over any defaults set
        /// here.
        /// </summary>
        public bool SetDefaultsForNewPayAdditionDeduction(
        ref QUAVOLIX.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow rdrPayAdditionDeduction)
        {
            bool success = true;
            try
            {
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                throw Excep;
            }
            return success;
        }
        /// <summary>
        /// Loads one portal view row, chosen by its own key, into the caller's table.
        /// </summary>
        public bool GetPortalPayAdditionDeductionRow(
        int vintPK,
        ref QUAVOLIX.Datasets.Extended.dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool success = true;
            QUAVOLIX.clsDALPortalPayAdditionDeduction clsDALPortalPayAdditionDeduction = new QUAVOLIX.clsDALPortalPayAdditionDeduction();
            try
            {
                success = clsDALPortalPayAdditionDeduction.SelectRow(vintPK, ref rdtPortalPayAdditionDeduction);
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

        /// <summary>
        /// Reads portal rows by the pay foreign key vintFK rather than by the view row's own key.
        /// </summary>
        public bool GetPortalPayAdditionDeductionRowByPay(
        int vintFK,
        ref QUAVOLIX.Datasets.Extended.dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool success = true;
            QUAVOLIX.clsDALPortalPayAdditionDeduction clsDALPortalPayAdditionDeduction = new QUAVOLIX.clsDALPortalPayAdditionDeduction();
            try
            {
                success = clsDALPortalPayAdditionDeduction.SelectRowByPay(vintFK, ref rdtPortalPayAdditionDeduction);
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }

        /// <summary>
        /// Fills the caller's table through the portal data layer's SelectRows, which takes no key
        /// or filter.
        /// </summary>
        public bool GetPortalPayAdditionDeductionRows(
        ref QUAVOLIX.Datasets.Extended.dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool success = true;
            QUAVOLIX.clsDALPortalPayAdditionDeduction clsDALPortalPayAdditionDeduction = new QUAVOLIX.clsDALPortalPayAdditionDeduction();
            try
            {
                success = clsDALPortalPayAdditionDeduction.SelectRows(ref rdtPortalPayAdditionDeduction);
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                success = false;
                throw SQLExcep;
            }
            catch (System.Exception Excep)
            {
                success = false;
                throw Excep;
            }
            return success;
        }
    }
}
