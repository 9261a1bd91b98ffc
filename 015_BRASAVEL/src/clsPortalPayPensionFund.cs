/*
 * Business-layer wrapper for portal pay pension fund records. The three read methods each create a
 * fresh clsDALPortalPayPensionFund, pass the caller's typed table by ref for it to fill, and
 * return the data layer's boolean, letting any exception reach the caller. The save path takes one
 * portal view row and builds a tblPayPensionFundRow from it. That row is loaded from the existing
 * record when the portal row carries a positive lngPKPayPensionFund, or created new and given
 * defaults otherwise, and the portal values are then copied across. The row is written through
 * clsPayPensionFund.SaveRow on a connection and SQL transaction opened here, and the transaction
 * is committed or rolled back from SaveRow's result.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsPortalPayPensionFund
    {
        /// <summary>
        /// Get Portal Pay Pension Fund Row function
        /// </summary>
        /// <param name="vintPK">The PK of the table</param>
        /// <param name="rdtPortalPayPensionFund">The table</param>
        /// <returns>true is OK false if not</returns>
        public bool GetPortalPayPensionFundRow(int vintPK,
            ref DORVAVO.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
        {
            // Starts as true and is replaced by whatever SelectRow returns; both catch branches
            // rethrow, so a false result comes only from the data layer itself, never from an
            // error.
            bool bolRecordset = true;

            clsDALPortalPayPensionFund clsDALPortalPayPensionFund = new clsDALPortalPayPensionFund();

            try
            {
                // Looks up by the primary key vintPK; the table is passed by ref, so SelectRow may
                // fill the caller's instance or hand back a different one.
                bolRecordset = clsDALPortalPayPensionFund.SelectRow(vintPK,
                    ref rdtPortalPayPensionFund);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolRecordset = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                bolRecordset = false;
                throw exc;
            }
            return bolRecordset;
        }

        /// <summary>
        /// Gets the Portal Pay Pension Fund rows by pay.
        /// </summary>
        /// <param name="vintFK">The vint fk.</param>
        /// <param name="rdtPortalPayPensionFund">The RDT portal pay pension fund.</param>
        /// <returns></returns>
        public bool GetPortalPayPensionFundRowByPay(int vintFK,
            ref DORVAVO.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
        {
            bool bolRecordset = true;

            clsDALPortalPayPensionFund clsDALPortalPayPensionFund = new clsDALPortalPayPensionFund();

            try
            {
                // Selects by vintFK instead of by primary key, passing the same view table type by
                // ref to be filled.
                bolRecordset = clsDALPortalPayPensionFund.SelectRowByPay(vintFK,
                    ref rdtPortalPayPensionFund);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolRecordset = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                bolRecordset = false;
                throw exc;
            }
            return bolRecordset;
        }

        /// <summary>
        /// Get Portal Pay Pension Fund Rows function
        /// </summary>
        /// <param name="rdtPortalPayPensionFund">The RDT portal pay pension fund.</param>
        /// <returns>true is OK false if not</returns>
        public bool GetPortalPayPensionFundRows(ref DORVAVO.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
        {
            bool bolRecordset = true;

            clsDALPortalPayPensionFund clsDALPortalPayPensionFund = new clsDALPortalPayPensionFund();

            try
            {
                // No key is given, so the table holds whatever SelectRows returns for the view as
                // a whole.
                bolRecordset = clsDALPortalPayPensionFund.SelectRows(
                    ref rdtPortalPayPensionFund);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolRecordset = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                bolRecordset = false;
                throw exc;
            }
            return bolRecordset;
        }

        public bool TransferPortalPayPensionFundToPayPensionFund(
            ref DORVAVO.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundRow rdrPayPensionFundPortal,
            ref DORVAVO.Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow rdrPayPensionFund)
        {
            bool bolRecordset = true;

            try
            {
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolRecordset = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                bolRecordset = false;
                throw exc;
            }
            return bolRecordset;
        }

        /// <summary>
        /// Saves the portal pay pension fund.
        /// </summary>
        /// <param name="vdrPortalPayPensionFund">The portal pension fund data row.</param>
        /// <param name="rlsBLLMessage">The BLL Message List</param>
        /// <returns></returns>
        public bool SavePortalPayPensionFund(
            DORVAVO.Datasets.Extended.dstxPortalPayPensionFund.vwPortalPayPensionFundRow vdrPortalPayPensionFund,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Also carries the transfer result, so SaveRow runs only when copying the portal
            // values into the standard row returned true.
            bool bolRecordset = true;

            clsDALPayPensionFund clsDALPayPensionFund = new clsDALPayPensionFund();
            clsPayPensionFund clsPayPensionFund = new clsPayPensionFund();
            clsConnection clsConnection = new clsConnection();
            DORVAVO.Datasets.Standard.dstPayPensionFund.tblPayPensionFundDataTable dtbPensionFund =
                new DORVAVO.Datasets.Standard.dstPayPensionFund.tblPayPensionFundDataTable();
            DORVAVO.Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow rdrPayPensionFund;
            string strConnectionString = "";
            // Declared outside the try so the catch blocks can roll back; it stays null if the
            // failure comes before BeginTransaction, such as while reading the connection string
            // or opening the connection, and then no rollback is attempted.
            SqlTransaction IDbTransactionSMPSave = null;
            int intPK = 0;
            int intFK = 0;

            try
            {
                // Fills strConnectionString by ref; the connection created next depends on it.
                clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection IDbConnection = new SqlConnection(strConnectionString);
                SqlCommand IDbCommand = IDbConnection.CreateCommand();

                IDbConnection.Open();

                // Transaction required
                IDbTransactionSMPSave = IDbConnection.BeginTransaction();

                // Assign transaction object for the open transaction as a transaction parameter to the IDbCommand object.
                IDbCommand.Transaction = IDbTransactionSMPSave;

                // positve PK means its an edit
                if (vdrPortalPayPensionFund.lngPKPayPensionFund > 0)
                {
                    // Example: a portal row whose lngPKPayPensionFund is 42 loads pay pension fund
                    // record 42, and that existing row is edited in place.
                    intFK = vdrPortalPayPensionFund.lngPKPayPensionFund;
                    clsPayPensionFund.GetPayPensionFundRow(intFK,
                        ref dtbPensionFund);
                    // Precondition: the lookup must return at least one row; an empty table makes
                    // Rows[0] throw, which the general catch turns into a rollback and rethrow.
                    rdrPayPensionFund = (DORVAVO.Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow)(
                        (System.Data.DataTable)dtbPensionFund).Rows[0];
                    bolRecordset = TransferPortalPayPensionFundToPayPensionFund(
                        ref vdrPortalPayPensionFund, ref rdrPayPensionFund);
                }
                else
                {
                    // A zero or negative key means a new record: NewRow gives a row with the
                    // table's schema that is not added to the table, and it goes to SaveRow in
                    // that detached state.
                    rdrPayPensionFund =
                        (DORVAVO.Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow)(
                        (System.Data.DataTable)dtbPensionFund).NewRow();
                    // Runs before the transfer, so any column set by both ends up holding the
                    // portal value.
                    SetDefaultsForNewPayPensionFund(ref rdrPayPensionFund);
                    bolRecordset = TransferPortalPayPensionFundToPayPensionFund(
                        ref vdrPortalPayPensionFund, ref rdrPayPensionFund);
                }

                if (bolRecordset)
                {
                    // The open connection and transaction are passed by ref so the write happens
                    // inside this transaction; intPK is passed for SaveRow to set, and messages
                    // from SaveRow come back through the caller's rlsBLLMessage list.
                    if (clsPayPensionFund.SaveRow(rdrPayPensionFund,
                        ref intPK,
                        ref rlsBLLMessage,
                        ref IDbConnection,
                        ref IDbTransactionSMPSave))
                    {
                        IDbTransactionSMPSave.Commit();
                        bolRecordset = true;
                    }
                    else
                    {
                        // A false from SaveRow undoes everything written in this transaction, and
                        // the method then reports false to its caller.
                        IDbTransactionSMPSave.Rollback();
                        bolRecordset = false;
                    }
                }
                IDbConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                // Rolls back only when a transaction was begun; the exception is then rethrown, so
                // the caller sees the error instead of a false return value.
                if (IDbTransactionSMPSave != null)
                {
                    IDbTransactionSMPSave.Rollback();
                }
                bolRecordset = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                if (IDbTransactionSMPSave != null)
                {
                    IDbTransactionSMPSave.Rollback();
                }
                bolRecordset = false;
                throw exc;
            }
            finally
            {
            }
            return bolRecordset;
        }

        /// <summary>
        /// Sets the defaults for new pension fund.
        /// </summary>
        /// <param name="rdrPayPensionFund">The pension fund data row.</param>
        /// <returns></returns>
        public bool SetDefaultsForNewPayPensionFund(
            ref DORVAVO.Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow rdrPayPensionFund)
        {
            bool bolRecordset = true;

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
            return bolRecordset;
        }
    }
}
