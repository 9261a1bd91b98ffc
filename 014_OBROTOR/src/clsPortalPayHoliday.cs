/*
 * Copies a portal pay holiday view row into a standard pay holiday table row and saves it under
 * one SQL transaction, and reads portal pay holiday rows through clsDALPortalPayHoliday.
 * SavePortalPayHoliday runs the steps in order: it opens a connection and transaction, loads the
 * existing row by key or creates a new row with defaults, calls the transfer step, then hands the
 * row, connection and transaction to SaveRow and commits or rolls back on its result. The three
 * Get methods fill a caller-supplied view table. Every method rethrows any exception it catches.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using System.Windows.Forms;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsPortalPayHoliday
    {
        /// <summary>
        /// SavePortalPayHoliday calls this on both the update and the insert path, and skips
        /// SaveRow when it returns false.
        /// </summary>
        public bool TransferPortalPayHolidayToPayHoliday(ref QUAVOLIX.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayRow rdrPayHolidayPortal, ref QUAVOLIX.Datasets.Standard.dstPayHoliday.tblPayHolidayRow rdrPayHoliday)
        {
            bool success = true;
            try
            {
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// Returns true only when SaveRow succeeds and the transaction commits. A false from
        /// SaveRow rolls back and returns false. Any exception rolls back, if a transaction exists,
        /// and is rethrown.
        /// </summary>
        public bool SavePortalPayHoliday(QUAVOLIX.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayRow vdrPortalPayHoliday, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            clsPayHoliday clsPayHoliday = new clsPayHoliday();
            clsConnection clsConnection = new clsConnection();
            dstPayHoliday.tblPayHolidayDataTable tblPayHoliday = new dstPayHoliday.tblPayHolidayDataTable();
            dstPayHoliday.tblPayHolidayRow rdrPayHoliday;
            string strConnect = "";
            // Stays null until BeginTransaction succeeds, so the catch blocks roll back only a
            // transaction that exists.
            SqlTransaction trnsPayHoliday = null;
            int intPK = 0;
            int intPKRowJustInserted = 0;
            // Declared outside the try block so that finally can still reach the connection after
            // an exception.
            SqlConnection cnnPayHoliday = null;

            try
            {
                clsConnection.GetConnectionString(ref strConnect);
                cnnPayHoliday = new SqlConnection(strConnect);
                SqlCommand cmmPayHoliday = cnnPayHoliday.CreateCommand();
                cnnPayHoliday.Open();
                // BeginTransaction needs the connection opened above. This same connection and
                // transaction are later passed to SaveRow, so the commit or rollback here decides
                // whether that write persists.
                trnsPayHoliday = cnnPayHoliday.BeginTransaction();
                cmmPayHoliday.Transaction = trnsPayHoliday;

                // A positive key means the portal row refers to an existing pay holiday. For
                // example, lngPKPayHoliday = 42 loads row 42 for update, while 0 or a negative key
                // builds a new row.
                if (vdrPortalPayHoliday.lngPKPayHoliday > 0)
                {
                    intPK = vdrPortalPayHoliday.lngPKPayHoliday;
                    clsPayHoliday.GetPayHolidayRow(intPK, ref tblPayHoliday);
                    // An empty lookup result makes this indexer throw, and the general catch turns
                    // that into a rollback and rethrow.
                    rdrPayHoliday = tblPayHoliday[0];
                    success = TransferPortalPayHolidayToPayHoliday(ref vdrPortalPayHoliday, ref rdrPayHoliday);
                }
                else
                {
                    // Defaults are set before the transfer, so values copied from the portal row
                    // take precedence over them.
                    rdrPayHoliday = tblPayHoliday.NewtblPayHolidayRow();
                    SetDefaultsForNewPayHoliday(ref rdrPayHoliday);
                    success = TransferPortalPayHolidayToPayHoliday(ref vdrPortalPayHoliday, ref rdrPayHoliday);
                }

                if (success)
                {
                    if (clsPayHoliday.SaveRow(rdrPayHoliday, ref intPKRowJustInserted, ref rlsBLLMessage,
                        ref cnnPayHoliday, ref trnsPayHoliday))
                    {
                        trnsPayHoliday.Commit();
                        success = true;
                    }
                    else
                    {
                        trnsPayHoliday.Rollback();
                        success = false;
                    }
                }
                cnnPayHoliday.Close();
            }
            catch (SqlException sqlerr)
            {
                // The exception may come before BeginTransaction, for example from
                // GetConnectionString or Open, so Rollback is guarded.
                if (trnsPayHoliday != null)
                {
                    trnsPayHoliday.Rollback();
                }
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                if (trnsPayHoliday != null)
                {
                    trnsPayHoliday.Rollback();
                }
                success = false;
                throw err;
            }
            finally
            {
                // On the normal path Close has already run, and Dispose afterwards is harmless.
                // After an exception this is the only release of the connection.
                if (cnnPayHoliday != null)
                {
                    cnnPayHoliday.Dispose();
                }
            }

            return success;
        }

        /// <summary>
        /// Prepares a newly created row before portal data is copied in. Only the insert path of
        /// SavePortalPayHoliday calls it, and that call ignores the returned flag.
        /// </summary>
        public bool SetDefaultsForNewPayHoliday(ref QUAVOLIX.Datasets.Standard.dstPayHoliday.tblPayHolidayRow rdrPayHoliday)
        {
            bool success = true;

            try
            {


            }
            catch (SqlException sqlerr)
            {
                throw sqlerr;
            }
            catch (Exception err)
            {
                throw err;
            }
            return success;
        }
        #region  document specific
        /// <summary>
        /// Returns SelectRow's flag after it fills rdtPortalPayHoliday for key vintPK.
        /// </summary>
        public bool GetPortalPayHolidayRow(int vintPK, ref QUAVOLIX.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayDataTable rdtPortalPayHoliday)
        {
            bool success = true;
            clsDALPortalPayHoliday clsDALPortalPayHoliday = new clsDALPortalPayHoliday();
            try
            {
                success = clsDALPortalPayHoliday.SelectRow(vintPK, ref rdtPortalPayHoliday);
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// Like GetPortalPayHolidayRow, but looks up through SelectRowByPay using vintFK.
        /// </summary>
        public bool GetPortalPayHolidayRowByPay(int vintFK, ref QUAVOLIX.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayDataTable rdtPortalPayHoliday)
        {
            bool success = true;
            clsDALPortalPayHoliday clsDALPortalPayHoliday = new clsDALPortalPayHoliday();
            try
            {
                success = clsDALPortalPayHoliday.SelectRowByPay(vintFK, ref rdtPortalPayHoliday);
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// Passes no filter, so the table receives whatever SelectRows returns.
        /// </summary>
        public bool GetPortalPayHolidayRows(ref QUAVOLIX.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayDataTable rdtPortalPayHoliday)
        {
            bool success = true;
            clsDALPortalPayHoliday clsDALPortalPayHoliday = new clsDALPortalPayHoliday();
            try
            {
                success = clsDALPortalPayHoliday.SelectRows(ref rdtPortalPayHoliday);
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }
        #endregion
    }
}
