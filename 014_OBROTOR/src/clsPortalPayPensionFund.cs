/*
 * Reads portal pay pension fund view rows through clsDALPortalPayPensionFund, and saves one of
 * them as a standard pay pension fund row under a single SQL transaction. SavePortalPayPensionFund
 * opens the connection and transaction, loads the target row by key or creates one with defaults,
 * runs the transfer step, then gives the row, connection and transaction to
 * clsPayPensionFund.SaveRow and commits or rolls back on its result. The Get methods only forward
 * to the data-access class and return its flag. Every method rethrows any exception it catches.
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
    public class clsPortalPayPensionFund
    {
        /// <summary>
        /// Fills rdtPortalPayPensionFund for key vintPK through SelectRow and returns that call's
        /// flag.
        /// </summary>
        public bool GetPortalPayPensionFundRow(int vintPK, ref QUAVOLIX.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
        {
            bool success = true;
            clsDALPortalPayPensionFund clsDALPortalPayPensionFund = new clsDALPortalPayPensionFund();
            try
            {
                success = clsDALPortalPayPensionFund.SelectRow(vintPK, ref rdtPortalPayPensionFund);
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
        /// Looks up through SelectRowByPay with vintFK, not with the row's own key.
        /// </summary>
        public bool GetPortalPayPensionFundRowByPay(int vintFK, ref QUAVOLIX.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
        {
            bool success = true;
            clsDALPortalPayPensionFund clsDALPortalPayPensionFund = new clsDALPortalPayPensionFund();
            try
            {
                success = clsDALPortalPayPensionFund.SelectRowByPay(vintFK, ref rdtPortalPayPensionFund);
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
        /// Loads what SelectRows returns into the caller's table, with no key or filter.
        /// </summary>
        public bool GetPortalPayPensionFundRows(ref QUAVOLIX.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
        {
            bool success = true;
            clsDALPortalPayPensionFund clsDALPortalPayPensionFund = new clsDALPortalPayPensionFund();
            try
            {
                success = clsDALPortalPayPensionFund.SelectRows(ref rdtPortalPayPensionFund);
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
        /// Called on both the update and the insert path of SavePortalPayPensionFund. A false
        /// result there skips SaveRow.
        /// </summary>
        public bool TransferPortalPayPensionFundToPayPensionFund(ref QUAVOLIX.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundRow rdrPayPensionFundPortal, ref QUAVOLIX.Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow rdrPayPensionFund)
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
        /// Returns true only if SaveRow succeeds and the commit runs. A SaveRow failure rolls back
        /// and returns false. Exceptions roll back, if a transaction was begun, and are rethrown.
        /// </summary>
        public bool SavePortalPayPensionFund(QUAVOLIX.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundRow vdrPortalPayPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPayPensionFund clsDALPayPensionFund = new clsDALPayPensionFund();
            clsPayPensionFund clsPayPensionFund = new clsPayPensionFund();
            clsConnection clsConnection = new clsConnection();
            dstPayPensionFund.tblPayPensionFundDataTable tblPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();
            dstPayPensionFund.tblPayPensionFundRow rdrPayPensionFund;
            string strConnect = "";
            // Null until BeginTransaction succeeds, which lets the catch blocks tell whether there
            // is anything to roll back.
            SqlTransaction trnsPayPensionFund = null;
            int intPK = 0;
            int intPKRowJustInserted = 0;

            try
            {
                clsConnection.GetConnectionString(ref strConnect);
                // The connection is declared inside the try block, so the catch blocks can reach
                // only the transaction, not the connection.
                SqlConnection cnnPayPensionFund = new SqlConnection(strConnect);
                SqlCommand cmmPayPensionFund = cnnPayPensionFund.CreateCommand();
                cnnPayPensionFund.Open();
                // The transaction needs the connection opened above. SaveRow later receives both,
                // so its write happens inside this transaction.
                trnsPayPensionFund = cnnPayPensionFund.BeginTransaction();
                cmmPayPensionFund.Transaction = trnsPayPensionFund;

                // A key above 0 selects the update path. For example, lngPKPayPensionFund = 15
                // loads row 15, while 0 or less creates a fresh row.
                if (vdrPortalPayPensionFund.lngPKPayPensionFund > 0)
                {
                    intPK = vdrPortalPayPensionFund.lngPKPayPensionFund;
                    clsPayPensionFund.GetPayPensionFundRow(intPK, ref tblPayPensionFund);
                    // If GetPayPensionFundRow finds nothing, this index throws, and the general
                    // catch rolls back and rethrows.
                    rdrPayPensionFund = tblPayPensionFund[0];
                    success = TransferPortalPayPensionFundToPayPensionFund(ref vdrPortalPayPensionFund, ref rdrPayPensionFund);
                }
                else
                {
                    // The new row gets its defaults first, so the transfer step can overwrite them
                    // with portal values.
                    rdrPayPensionFund = tblPayPensionFund.NewtblPayPensionFundRow();
                    SetDefaultsForNewPayPensionFund(ref rdrPayPensionFund);
                    success = TransferPortalPayPensionFundToPayPensionFund(ref vdrPortalPayPensionFund, ref rdrPayPensionFund);
                }

                if (success)
                {
                    // Connection and transaction go by ref, so the save joins this transaction,
                    // and the commit or rollback below decides its outcome.
                    if (clsPayPensionFund.SaveRow(rdrPayPensionFund, ref intPKRowJustInserted, ref rlsBLLMessage,
                        ref cnnPayPensionFund, ref trnsPayPensionFund))
                    {
                        trnsPayPensionFund.Commit();
                        success = true;
                    }
                    else
                    {
                        trnsPayPensionFund.Rollback();
                        success = false;
                    }
                }
                // Reached only on the normal path, after commit or rollback, or when the transfer
                // step returned false.
                cnnPayPensionFund.Close();
            }
            catch (SqlException sqlerr)
            {
                // The guard covers failures raised before BeginTransaction, such as in
                // GetConnectionString or Open.
                if (trnsPayPensionFund != null)
                {
                    trnsPayPensionFund.Rollback();
                }
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                if (trnsPayPensionFund != null)
                {
                    trnsPayPensionFund.Rollback();
                }
                success = false;
                throw err;
            }
            finally
            {
            }

            return success;
        }

        /// <summary>
        /// Only the insert path of SavePortalPayPensionFund calls this, before the transfer, and
        /// that call ignores the returned flag.
        /// </summary>
        public bool SetDefaultsForNewPayPensionFund(ref QUAVOLIX.Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow rdrPayPensionFund)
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
    }
}
