/*
 * Saves a portal pay holiday view row as a pay holiday table row inside one database transaction,
 * and reads portal pay holiday view rows through clsDALPortalPayHoliday. The select methods fill a
 * data table the caller passes by ref and return the data layer's flag. SavePortalPayHoliday opens
 * its own connection and transaction. It then loads the existing pay holiday row by key, or makes
 * a new one with defaults, and passes it to TransferPortalPayHolidayToPayHoliday. Finally it saves
 * the row through clsPayHoliday.SaveRow on that same connection and transaction, and commits or
 * rolls back itself.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using BELDAVO;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using BRASAVEL;
namespace BRASAVEL
{
    public class clsPortalPayHoliday
    {
        #region "Selects"

        /// <summary>
        /// Fills rdtPortalPayHoliday with the view row for key vintPK. The returned flag is the
        /// data layer's result, and any exception, SQL or otherwise, is rethrown to the caller
        /// rather than turned into false.
        /// </summary>
        public bool GetPortalPayHolidayRow(int vintPK, ref DORVAVO.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayDataTable rdtPortalPayHoliday)
        {
            bool success = true;
            clsDALPortalPayHoliday clsDALReport = new clsDALPortalPayHoliday();

            try
            {
                success = clsDALReport.SelectRow(vintPK, ref rdtPortalPayHoliday);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Works like GetPortalPayHolidayRow but selects through SelectRowByPay, keyed on vintFK
        /// instead of the row's own key.
        /// </summary>
        public bool GetPortalPayHolidayRowByPay(int vintFK, ref DORVAVO.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayDataTable rdtPortalPayHoliday)
        {
            bool success = true;
            clsDALPortalPayHoliday clsDALReport = new clsDALPortalPayHoliday();

            try
            {
                success = clsDALReport.SelectRowByPay(vintFK, ref rdtPortalPayHoliday);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Fills rdtPortalPayHoliday through SelectRows; no key or filter value is passed.
        /// </summary>
        public bool GetPortalPayHolidayRows(ref DORVAVO.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayDataTable rdtPortalPayHoliday)
        {
            bool success = true;
            clsDALPortalPayHoliday clsDALReport = new clsDALPortalPayHoliday();
            try
            {
                success = clsDALReport.SelectRows(ref rdtPortalPayHoliday);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }
        #endregion

        #region "Transfers"

        /// <summary>
        /// SavePortalPayHoliday calls this on both of its paths and saves only when it returns
        /// true. The table row it receives is either the row loaded for an existing key or a new
        /// row from NewRow.
        /// </summary>
        public bool TransferPortalPayHolidayToPayHoliday(ref DORVAVO.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayRow rdrPayHolidayPortal, ref DORVAVO.Datasets.Standard.dstPayHoliday.tblPayHolidayRow rdrPayHoliday)
        {
            bool success = true;

            try
            {

            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }
        #endregion

        #region "Saves"

        /// <summary>
        /// Returns true only when the transfer succeeds, the save succeeds and the transaction is
        /// committed. A false from the transfer or the save gives false, and any exception is
        /// rethrown after a rollback.
        /// </summary>
        public bool SavePortalPayHoliday(DORVAVO.Datasets.Extended.dstxPortalPayHoliday.vwPortalPayHolidayRow vdrPortalPayHoliday, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            clsPayHoliday clsPayHoliday = new clsPayHoliday();
            clsConnection clsConnection = new clsConnection();
            dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday = new dstPayHoliday.tblPayHolidayDataTable();
            dstPayHoliday.tblPayHolidayRow rdrPayHoliday;
            string connStr = "";
            SqlTransaction trn = null;
            int intPKRowJustInserted = 0;
            int PKRow = 0;
            SqlConnection cnn = null;

            try
            {
                // The connection string is filled by ref, and the transaction is begun before any
                // read or write so that the save below runs inside it.
                clsConnection.GetConnectionString(ref connStr);

                cnn = new SqlConnection(connStr);
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();
                trn = cnn.BeginTransaction();
                cmd.Transaction = trn;

                // A key above zero means the portal row points at an existing pay holiday. For
                // example, 12 loads row 12 and updates it, while 0 or less builds a new row.
                if (vdrPortalPayHoliday.lngPKPayHoliday > 0)
                {
                    //Pay Holiday Item Already Exists
                    //Then Update This Record

                    PKRow = vdrPortalPayHoliday.lngPKPayHoliday;
                    // The lookup is called without cnn or trn; the first row of the filled table
                    // is then used as the row to update.
                    clsPayHoliday.GetPayHolidayRow(PKRow, ref rdtPayHoliday);
                    rdrPayHoliday = (dstPayHoliday.tblPayHolidayRow)rdtPayHoliday.Rows[0];
                    success = TransferPortalPayHolidayToPayHoliday(ref vdrPortalPayHoliday, ref rdrPayHoliday);

                }
                else
                {
                    // NewRow gives a row with the table's schema that has not been added to
                    // rdtPayHoliday; it goes to SaveRow on its own.
                    rdrPayHoliday = (dstPayHoliday.tblPayHolidayRow)rdtPayHoliday.NewRow();

                    //Defaults for new Pay Holiday line.
                    SetDefaultsForNewPayHoliday(ref rdrPayHoliday);

                    success = TransferPortalPayHolidayToPayHoliday(ref vdrPortalPayHoliday, ref rdrPayHoliday);
                }

                // If the transfer reports false, neither Commit nor Rollback runs here, and the
                // open transaction ends when the connection closes below.
                if (success)
                {
                    // The connection and transaction go by ref into clsPayHoliday.SaveRow, so its
                    // write belongs to this transaction; a false result from it becomes a rollback
                    // here.
                    if (clsPayHoliday.SaveRow(rdrPayHoliday, ref intPKRowJustInserted, ref rlsBLLMessage, ref cnn, ref trn))
                    {
                        trn.Commit();
                        success = true;
                    }
                    else
                    {
                        trn.Rollback();
                        success = false;
                    }
                }

                // The connection is closed here on the normal path and disposed in finally on
                // every path.
                cnn.Close();

            }
            catch (SqlException xec)
            {
                // trn is still null if the failure happened before BeginTransaction, so there is
                // nothing to roll back.
                if (trn != null) trn.Rollback();
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                if (trn != null) trn.Rollback();
                success = false;
                throw ex;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Dispose();
                }
            }

            return success;
        }

        /// <summary>
        /// SavePortalPayHoliday calls this only for a new row, after NewRow and before the transfer
        /// step. The row is changed through the ref parameter, and the method returns true unless
        /// it throws.
        /// </summary>
        public bool SetDefaultsForNewPayHoliday(ref DORVAVO.Datasets.Standard.dstPayHoliday.tblPayHolidayRow rdrPayHoliday)
        {
            bool success = true;

            try
            {


            }
            catch (SqlException xec)
            {
                throw xec;
            }
            catch (Exception ex)
            {

                throw ex;
            }

            return success;
        }
        #endregion

    }
}
