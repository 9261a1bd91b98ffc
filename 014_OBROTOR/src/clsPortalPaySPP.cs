/*
 * Reads portal pay SPP view rows through clsDALPortalPaySPP, and saves one of them as a standard
 * pay SPP row inside one SQL transaction. SavePortalPaySPP opens a connection and transaction,
 * loads the target row by key or creates one with defaults, applies the transfer step, then passes
 * the row, connection and transaction to clsPaySPP.SaveRow and commits or rolls back on its
 * result. Every method rethrows any exception it catches.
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
    public class clsPortalPaySPP
    {
        /// <summary>
        /// Returns SelectRow's flag after it fills rdtPortalPaySPP for key vintPK.
        /// </summary>
        public bool GetPortalPaySPPRow(int vintPK, ref QUAVOLIX.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP)
        {
            bool success = true;
            clsDALPortalPaySPP clsDALPortalPaySPP = new clsDALPortalPaySPP();
            try
            {
                success = clsDALPortalPaySPP.SelectRow(vintPK, ref rdtPortalPaySPP);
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
        /// Uses SelectRowByPay with vintFK in place of the row's own key.
        /// </summary>
        public bool GetPortalPaySPPRowByPay(int vintFK, ref QUAVOLIX.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP)
        {
            bool success = true;
            clsDALPortalPaySPP clsDALPortalPaySPP = new clsDALPortalPaySPP();
            try
            {
                success = clsDALPortalPaySPP.SelectRowByPay(vintFK, ref rdtPortalPaySPP);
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
        /// No filter is passed, so the table gets every row SelectRows yields.
        /// </summary>
        public bool GetPortalPaySPPRows(ref QUAVOLIX.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP)
        {
            bool success = true;
            clsDALPortalPaySPP clsDALPortalPaySPP = new clsDALPortalPaySPP();
            try
            {
                success = clsDALPortalPaySPP.SelectRows(ref rdtPortalPaySPP);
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
        /// SavePortalPaySPP calls this on both paths. A false result there skips SaveRow.
        /// </summary>
        public bool TransferPortalPaySPPToPaySPP(ref QUAVOLIX.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPRow rdrPaySPPPortal, ref QUAVOLIX.Datasets.Standard.dstPaySPP.tblPaySPPRow rdrPaySPP)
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
        /// Returns true only after SaveRow succeeds and the transaction commits. Exceptions trigger
        /// a rollback, when a transaction exists, and are rethrown.
        /// </summary>
        public bool SavePortalPaySPP(QUAVOLIX.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPRow vdrPortalPaySPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPaySPP clsDALPaySPP = new clsDALPaySPP();
            clsPaySPP clsPaySPP = new clsPaySPP();
            clsConnection clsConnection = new clsConnection();
            dstPaySPP.tblPaySPPDataTable tblPaySPP = new dstPaySPP.tblPaySPPDataTable();
            dstPaySPP.tblPaySPPRow rdrPaySPP;
            string strConnect = "";
            // Left null until BeginTransaction succeeds, so the catch blocks can skip Rollback for
            // early failures.
            SqlTransaction trnsPaySPP = null;
            int intPK = 0;
            int intPKRowJustInserted = 0;

            try
            {
                clsConnection.GetConnectionString(ref strConnect);
                // The connection is declared inside the try block, so the catch blocks can reach
                // only the transaction.
                SqlConnection cnnPaySPP = new SqlConnection(strConnect);
                SqlCommand cmmPaySPP = cnnPaySPP.CreateCommand();
                cnnPaySPP.Open();
                trnsPaySPP = cnnPaySPP.BeginTransaction();
                cmmPaySPP.Transaction = trnsPaySPP;

                // A positive lngPKPaySPP, for example 8, loads row 8 for update. A value of 0 or
                // less builds a new row.
                if (vdrPortalPaySPP.lngPKPaySPP > 0)
                {
                    intPK = vdrPortalPaySPP.lngPKPaySPP;
                    clsPaySPP.GetPaySPPRow(intPK, ref tblPaySPP);
                    // An empty lookup makes this index throw, and the catch rolls back and
                    // rethrows.
                    rdrPaySPP = tblPaySPP[0];
                    success = TransferPortalPaySPPToPaySPP(ref vdrPortalPaySPP, ref rdrPaySPP);
                }
                else
                {
                    // Defaults are applied before the transfer, so copied portal values win over
                    // them.
                    rdrPaySPP = tblPaySPP.NewtblPaySPPRow();
                    SetDefaultsForNewPaySPP(ref rdrPaySPP);
                    success = TransferPortalPaySPPToPaySPP(ref vdrPortalPaySPP, ref rdrPaySPP);
                }

                if (success)
                {
                    // SaveRow writes on this connection and under this transaction, so the commit
                    // or rollback here settles it.
                    if (clsPaySPP.SaveRow(rdrPaySPP, ref intPKRowJustInserted, ref rlsBLLMessage,
                        ref cnnPaySPP, ref trnsPaySPP))
                    {
                        trnsPaySPP.Commit();
                        success = true;
                    }
                    else
                    {
                        trnsPaySPP.Rollback();
                        success = false;
                    }
                }
                cnnPaySPP.Close();
            }
            catch (SqlException sqlerr)
            {
                // Failures in GetConnectionString or Open happen before any transaction exists,
                // hence the null check.
                if (trnsPaySPP != null)
                {
                    trnsPaySPP.Rollback();
                }
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                if (trnsPaySPP != null)
                {
                    trnsPaySPP.Rollback();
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
        /// Called only for new rows on the insert path of SavePortalPaySPP, and that call ignores
        /// the returned flag.
        /// </summary>
        public bool SetDefaultsForNewPaySPP(ref QUAVOLIX.Datasets.Standard.dstPaySPP.tblPaySPPRow rdrPaySPP)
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
