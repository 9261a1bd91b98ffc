/*
 * Saves a portal PayASPP view row as a tblPayASPP row inside one SQL transaction.
 * SavePortalPayASPP opens its own connection and begins a transaction. If the portal row carries a
 * key it loads the existing row; otherwise it creates a new row and passes it to
 * SetDefaultsForNewPayASPP. It then hands both rows to TransferPortalPayASPPToPayASPP, whose bool
 * decides whether clsPayASPP.SaveRow is called on that connection and transaction. SaveRow's
 * result decides between commit and rollback. The two Get methods read portal view rows through
 * clsDALPortalPayASPP.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using DORVAVO.Datasets.Extended;

namespace BRASAVEL
{
    public class clsPortalPayASPP
    {
        /// <summary>
        /// Takes both rows by ref. SavePortalPayASPP goes on to save only when this returns true.
        /// </summary>
        public bool TransferPortalPayASPPToPayASPP(ref dstxPortalPayASPP.vwPortalPayASPPRow rdrPayASPPPortal, ref dstPayASPP.tblPayASPPRow rdrPayASPP)
        {
            bool blnSuccess = true;
            try
            {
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
        /// Returns true only when SaveRow succeeded and the transaction was committed. A false from
        /// the transfer step returns false without calling SaveRow.
        /// </summary>
        public bool SavePortalPayASPP(dstxPortalPayASPP.vwPortalPayASPPRow vdrPortalPayASPP
                                        , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            clsPayASPP clsPayASPP = new clsPayASPP();
            clsConnection clsConnection = new clsConnection();
            dstPayASPP.tblPayASPPDataTable dtPayASPP = new dstPayASPP.tblPayASPPDataTable();
            dstPayASPP.tblPayASPPRow drPayASPP;

            string strConnectionString = "";
            System.Data.SqlClient.SqlTransaction vtrn = null;
            int vintPKRowJustInserted = 0;
            int intPKPayASPP = 0;

            try
            {
                // The connection string comes from clsConnection. The connection and transaction
                // created below belong to this method, which commits or rolls back itself.
                clsConnection.GetConnectionString(ref strConnectionString);
                System.Data.SqlClient.SqlConnection vcnn = new System.Data.SqlClient.SqlConnection(strConnectionString);
                System.Data.SqlClient.SqlCommand vcmd = vcnn.CreateCommand();
                vcnn.Open();
                vtrn = vcnn.BeginTransaction();
                vcmd.Transaction = vtrn;
                // A key above zero means the portal row edits an existing PayASPP row, and zero or
                // less means a new one; this matches the rule SaveRow uses later to choose update
                // or insert.
                if (vdrPortalPayASPP.lngPKPayASPP > 0)
                {
                    //Update
                    intPKPayASPP = vdrPortalPayASPP.lngPKPayASPP;
                    // This read is not given vcnn or vtrn. The next line expects it to have loaded
                    // at least one row for intPKPayASPP.
                    clsPayASPP.GetPayASPPRow(intPKPayASPP, ref dtPayASPP);
                    drPayASPP = (dstPayASPP.tblPayASPPRow)dtPayASPP.Rows[0];
                    //then overwrite all the fields
                    blnSuccess = TransferPortalPayASPPToPayASPP(ref vdrPortalPayASPP, ref drPayASPP);
                }
                else
                {
                    //New
                    drPayASPP = (dstPayASPP.tblPayASPPRow)dtPayASPP.NewRow();
                    // NewRow gives a detached row with the table's columns and default values.
                    // Defaults are applied before the transfer, so values the transfer copies in
                    // take precedence.
                    SetDefaultsForNewPayASPP(ref drPayASPP);
                    blnSuccess = TransferPortalPayASPPToPayASPP(ref vdrPortalPayASPP, ref drPayASPP);
                }
                //Save
                if (blnSuccess)
                {
                    // The save runs on vcnn inside vtrn. The new key written into
                    // vintPKRowJustInserted on insert is not passed back to the caller.
                    if (clsPayASPP.SaveRow(drPayASPP, ref vintPKRowJustInserted, ref rlsBLLMessage, ref vcnn, ref vtrn))
                    {
                        vtrn.Commit();
                        blnSuccess = true;
                    }
                    else
                    {
                        vtrn.Rollback();
                        blnSuccess = false;
                    }
                }

                vcnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                // vtrn is still null only if the failure came before BeginTransaction, for example
                // when the connection string could not be read or the connection could not open.
                // Otherwise the transaction is rolled back before the exception is rethrown.
                if (vtrn != null) vtrn.Rollback();
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                if (vtrn != null) vtrn.Rollback();
                blnSuccess = false;
                throw exception;
            }
            finally
            {
            }
            return blnSuccess;
        }

        public bool SetDefaultsForNewPayASPP(ref dstPayASPP.tblPayASPPRow rdrPayASPP)
        {
            bool blnSuccess = true;
            try
            {                
            }
            catch (Exception X)
            {
                throw X;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads one portal PayASPP view row by key into rdtPortalPayASPP and returns the data
        /// layer's result.
        /// </summary>
        public bool GetPortalPayASPPRow(int vintPK, ref dstxPortalPayASPP.vwPortalPayASPPDataTable rdtPortalPayASPP)
        {
            bool blnSuccess = true;
            clsDALPortalPayASPP clsDALPortalPayASPP = new clsDALPortalPayASPP();

            try
            {
                int vintPKLocal = vintPK;

                blnSuccess = clsDALPortalPayASPP.SelectRow(vintPK, ref rdtPortalPayASPP);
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
        /// Loads all portal PayASPP view rows into the caller's table.
        /// </summary>
        public bool GetPortalPayASPPRows(ref dstxPortalPayASPP.vwPortalPayASPPDataTable rdtPortalPayASPP)
        {
            bool blnSuccess = true;
            clsDALPortalPayASPP clsDALPortalPayASPP = new clsDALPortalPayASPP();

            try
            {
                blnSuccess = clsDALPortalPayASPP.SelectRows(ref rdtPortalPayASPP);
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
