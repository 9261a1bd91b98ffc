/*
 * Reads portal pay AEO view rows through clsDALPortalPayAEO and saves a portal row into the
 * standard pay AEO table inside one SQL transaction. The read methods each create their own
 * data-access object, pass the caller's table by ref for it to fill, and return that object's
 * boolean. SavePortalPayAEO opens a connection and begins a transaction. It gets either the stored
 * tblPayAEORow or a new one and runs TransferPortalPayAEOToPayAEO on it. It then hands the row,
 * the open connection and the transaction to clsPayAEO.SaveRow, and commits or rolls back on its
 * answer. Exceptions are rethrown after any rollback the transaction allows, so callers see either
 * an exception or the boolean.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets;
using Standard = QUAVOLIX.Datasets.Standard;
using Extended = QUAVOLIX.Datasets.Extended;

namespace OBROTOR
{
    public class clsPortalPayAEO
    {
        /// <summary>
        /// Looks up by the view's own primary key; the DAL fills rdtPortalPayAEO and its boolean is
        /// returned as is.
        /// </summary>
        public bool GetPortalPayAEORow(int vintPK, ref Extended.dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO)
        {
            bool blnRtn = true;
            clsDALPortalPayAEO dalPortalPayAEO = new clsDALPortalPayAEO();
            try
            {
                blnRtn = dalPortalPayAEO.SelectRow(vintPK, ref rdtPortalPayAEO);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// Same flow as GetPortalPayAEORow but selects by the pay foreign key vintFK instead of the
        /// view's own key.
        /// </summary>
        public bool GetPortalPayAEORowByPay(int vintFK, ref Extended.dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO)
        {
            bool blnRtn = true;
            clsDALPortalPayAEO dalPortalPayAEO = new clsDALPortalPayAEO();
            try
            {
                blnRtn = dalPortalPayAEO.SelectRowByPay(vintFK, ref rdtPortalPayAEO);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// Fills rdtPortalPayAEO with the rows the DAL's SelectRows returns; no key or filter is
        /// passed.
        /// </summary>
        public bool GetPortalPayAEORows(ref Extended.dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO)
        {
            bool blnRtn = true;
            clsDALPortalPayAEO dalPortalPayAEO = new clsDALPortalPayAEO();
            try
            {
                blnRtn = dalPortalPayAEO.SelectRows(ref rdtPortalPayAEO);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// SavePortalPayAEO calls this on both the loaded row and the new row, and goes on to
        /// SaveRow only when it returns true. Both rows are passed by ref, so the caller's own row
        /// objects are the ones it would write to. Its try block holds no statements, so it returns
        /// true and leaves both rows as they were.
        /// </summary>
        public bool TransferPortalPayAEOToPayAEO(ref Extended.dstxPortalPayAEO.vwPortalPayAEORow rdrPayAEOPortal, ref Standard.dstPayAEO.tblPayAEORow rdrPayAEO)
        {
            bool blnRtn = true;
            try
            {
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// The portal row's lngPKPayAEO picks the path: above zero edits the stored pay AEO row
        /// with that key, and zero or below builds a new row. Returns true only when SaveRow
        /// succeeded and the transaction was committed.
        /// </summary>
        public bool SavePortalPayAEO(Extended.dstxPortalPayAEO.vwPortalPayAEORow vdrPortalPayAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPayAEO dalPayAEO = new clsDALPayAEO();
            clsPayAEO blsPayAEO = new clsPayAEO();
            clsConnection blsConnection = new clsConnection();
            Standard.dstPayAEO.tblPayAEODataTable _tblPayAEO = new Standard.dstPayAEO.tblPayAEODataTable();
            Standard.dstPayAEO.tblPayAEORow _rowPayAEO;
            string strCnn = "";
            System.Data.SqlClient.SqlTransaction rtrn = null;
            int intPayAEOPK = 0;
            int intPayAEOFK = 0;
            try
            {
                // The connection string comes back through the ref argument, so strCnn must be
                // filled before the SqlConnection is built from it.
                blsConnection.GetConnectionString(ref strCnn);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strCnn);
                System.Data.SqlClient.SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();
                // From here on rtrn is non-null, and that is what tells the catch blocks that a
                // rollback is possible.
                rtrn = cnn.BeginTransaction();
                cmd.Transaction = rtrn;
                if (vdrPortalPayAEO.lngPKPayAEO > 0)
                {
                    intPayAEOPK = vdrPortalPayAEO.lngPKPayAEO;
                    // The row is loaded into _tblPayAEO, and Rows[0] below assumes the key matched
                    // a row. If nothing came back, the indexing throws and the general catch rolls
                    // back and rethrows.
                    blsPayAEO.GetPayAEORow(intPayAEOPK, ref _tblPayAEO);
                    _rowPayAEO = (Standard.dstPayAEO.tblPayAEORow)_tblPayAEO.Rows[0];
                    blnRtn = TransferPortalPayAEOToPayAEO(ref vdrPortalPayAEO, ref _rowPayAEO);
                }
                else
                {
                    // NewRow gives a row shaped by the table's schema without adding it to
                    // _tblPayAEO.Rows; the row goes straight to SaveRow.
                    _rowPayAEO = (Standard.dstPayAEO.tblPayAEORow)_tblPayAEO.NewRow();
                    //always need to set fields to defaults
                    SetDefaultsForNewPayAEO(ref _rowPayAEO);
                    blnRtn = TransferPortalPayAEOToPayAEO(ref vdrPortalPayAEO, ref _rowPayAEO);
                }
                // When the transfer returned false, nothing is saved, committed or rolled back
                // here, and the method returns false.
                if (blnRtn)
                {
                    // The open connection and transaction are passed so that the write happens
                    // inside this transaction; intPayAEOFK is handed over by ref for SaveRow to
                    // set.
                    if (blsPayAEO.SaveRow(_rowPayAEO, ref intPayAEOFK, ref rlsBLLMessage, ref cnn, ref rtrn))
                    {
                        rtrn.Commit();
                        blnRtn = true;
                    }
                    else
                    {
                        rtrn.Rollback();
                        blnRtn = false;
                    }
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                // rtrn is still null when the failure came before BeginTransaction, for example
                // when the connection string or Open failed, so there is nothing to roll back.
                if (rtrn != null)
                {
                    rtrn.Rollback();
                }
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                // Same rollback rule for any other failure, including the Rows[0] lookup when no
                // stored row matched.
                if (rtrn != null)
                {
                    rtrn.Rollback();
                }
                blnRtn = false;
                throw exc;
            }
            finally
            {
            }
            return blnRtn;
        }

        public bool SetDefaultsForNewPayAEO(ref Standard.dstPayAEO.tblPayAEORow rdrPayAEO)
        {
            bool blnRtn = true;
            try
            {
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                throw exc;
            }
            return blnRtn;
        }
    }
}
