/*
 * Reads portal pay records through DORVAVO.clsDALPortalPaySPP and saves a PaySPP record from a
 * portal row inside one SQL transaction. The read methods fill a typed table that the caller
 * passes by ref, and they return the data layer's success flag. SavePortalPaySPP opens its own
 * connection and begins a transaction. It then loads the existing PaySPP row or builds a new one,
 * passes it through TransferPortalPaySPPToPaySPP, and hands it to clsPaySPP.SaveRow on that same
 * connection and transaction before committing or rolling back. Every method rethrows SQL and
 * other exceptions to the caller instead of reporting them through the return value.
 */
using System.Collections.Generic;
using System.Windows.Forms;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields; each method creates its own data-layer objects, so one instance can serve any
    /// number of calls.
    /// </summary>
    public class clsPortalPaySPP
    {
        /// <summary>
        /// Returns the paysppportal record by its PK
        /// </summary>
        public bool GetPortalPaySPPRow(int vintPK,
            ref DORVAVO.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP)
        {
            // Starts true and is replaced by the data layer's result; on an exception the catch
            // rethrows, so the caller gets the exception and not a false.
            bool blnFunctionOk = true;
            DORVAVO.clsDALPortalPaySPP clsDALPortalPaySPP = new DORVAVO.clsDALPortalPaySPP();
            
            try
            {
                // The data layer fills rdtPortalPaySPP in place, and its result is returned
                // unchanged, so an unknown PK is not turned into an error here.
                blnFunctionOk = clsDALPortalPaySPP.SelectRow(vintPK, ref rdtPortalPaySPP);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

        /// <summary>
        /// Returns the paysppportal record by its FK to pay
        /// </summary>
        public bool GetPortalPaySPPRowByPay(int vintFK,
            ref DORVAVO.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP)
        {
            bool blnFunctionOk = true;
            DORVAVO.clsDALPortalPaySPP clsDALPortalPaySPP = new DORVAVO.clsDALPortalPaySPP();

            try
            {
                // Looks up by the pay foreign key and not by the portal record's own PK, so vintFK
                // is the pay record's key.
                blnFunctionOk = clsDALPortalPaySPP.SelectRowByPay(vintFK, ref rdtPortalPaySPP);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

        /// <summary>
        /// Returns all paysppportal records
        /// </summary>
        public bool GetPortalPaySPPRows(ref DORVAVO.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP)
        {
            bool blnFunctionOk = true;
            DORVAVO.clsDALPortalPaySPP clsDALPortalPaySPP = new DORVAVO.clsDALPortalPaySPP();

            try
            {
                // No filter is passed, so which rows come back depends only on SelectRows.
                blnFunctionOk = clsDALPortalPaySPP.SelectRows(ref rdtPortalPaySPP);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        /// <summary>
        /// Transfers the PortalPaySPP to PaySPP
        /// </summary>
        public bool TransferPortalPaySPPToPaySPP(
            ref DORVAVO.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPRow rdrPaySPPPortal,
            ref DORVAVO.Datasets.Standard.dstPaySPP.tblPaySPPRow rdrPaySPP)
        {
            bool blnFunctionOk = true;

            try
            {
                //None required
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

        /// <summary>
        /// Saves the portalpaySPP. This requires starting a transaction so that pay record and PortalPaySPP records for
        /// new pay can be saved together.
        ///
        /// </summary>
        public bool SavePortalPaySPP(DORVAVO.Datasets.Extended.dstxPortalPaySPP.vwPortalPaySPPRow vdrPortalPaySPP,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionOk = true;
            DORVAVO.clsDALPaySPP clsDALPaySPP = new DORVAVO.clsDALPaySPP();
            clsPaySPP clsPaySPP = new clsPaySPP();

            // Supplies the connection string; the connection built from it is opened and closed by
            // this method, not by clsPaySPP.
            clsConnection clsConnection = new clsConnection();

            DORVAVO.Datasets.Standard.dstPaySPP.tblPaySPPDataTable tblPaySPP
            = new DORVAVO.Datasets.Standard.dstPaySPP.tblPaySPPDataTable();

            DORVAVO.Datasets.Standard.dstPaySPP.tblPaySPPRow rdrPaySPP;
            string strConnection = "";

            // Declared outside the try and left null until BeginTransaction succeeds, so the catch
            // blocks can tell whether there is a transaction to roll back.
            System.Data.SqlClient.SqlTransaction rtrn = null;

            int intPKRowJustInserted = 0;

            int lngPKPaySPP = 0;

            try
            {
                clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection rcnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand mcmdInsert = rcnn.CreateCommand();

                // The transaction must begin after Open, because BeginTransaction on a closed
                // SqlConnection throws InvalidOperationException.
                rcnn.Open();
                rtrn = rcnn.BeginTransaction();
                mcmdInsert.Transaction = rtrn;

                // A positive lngPKPaySPP edits an existing PaySPP record, and zero or a negative
                // value creates a new row from NewRow; for example, 57 loads PaySPP 57 while 0
                // builds a fresh row. Rows[0] assumes GetPaySPPRow found the record; an empty
                // table makes that index throw, and the catch then rolls back and rethrows.
                if (vdrPortalPaySPP.lngPKPaySPP > 0)
                {
                    //PK 
                    lngPKPaySPP = vdrPortalPaySPP.lngPKPaySPP; //needed later for insert

                    //Get a row
                    clsPaySPP.GetPaySPPRow(lngPKPaySPP, ref tblPaySPP);

                    //Transfer portalpayssp to payssp
                    rdrPaySPP = (DORVAVO.Datasets.Standard.dstPaySPP.tblPaySPPRow)tblPaySPP.Rows[0];
                    // Both rows are passed by ref, so TransferPortalPaySPPToPaySPP works directly
                    // on the row that SaveRow writes next.
                    blnFunctionOk = TransferPortalPaySPPToPaySPP(ref vdrPortalPaySPP, ref rdrPaySPP);
                }
                else
                {
                    //NEW
                    rdrPaySPP = (DORVAVO.Datasets.Standard.dstPaySPP.tblPaySPPRow)tblPaySPP.NewRow();

                    //Set new row defaults
                    SetDefaultsForNewPaySPP(ref rdrPaySPP);

                    //Transfer portalpayssp to payssp
                    blnFunctionOk = TransferPortalPaySPPToPaySPP(ref vdrPortalPaySPP, ref rdrPaySPP);
                }

            //Save/insert paysspportal
                if (blnFunctionOk)
                {
                    // Passing rcnn and rtrn makes clsPaySPP.SaveRow write inside this method's
                    // transaction, so nothing is kept unless the Commit below runs; rlsBLLMessage
                    // is handed on so the save can report messages to the caller.
                    if (clsPaySPP.SaveRow(rdrPaySPP, ref intPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn))
                    {
                        rtrn.Commit();
                        blnFunctionOk = true;
                    }
                    else
                    {
                        // A false result from SaveRow undoes everything done in the transaction,
                        // and the method then returns false.
                        rtrn.Rollback();
                        blnFunctionOk = false;
                    }
                }
                // Runs on the normal path whether the save was committed or rolled back.
                rcnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // rtrn is still null if the failure came from reading the connection string,
                // building the connection or Open, and then there is nothing to roll back.
                if (rtrn != null)
                {
                    rtrn.Rollback();
                }
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                if (rtrn != null)
                {
                    rtrn.Rollback();
                }
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

        /// <summary>
        /// Called when creating a new PaySSP record. This is done so that when saving additional mandatory data can be 
        /// added automatically. 
        /// </summary>
        public bool SetDefaultsForNewPaySPP(ref DORVAVO.Datasets.Standard.dstPaySPP.tblPaySPPRow rdrPaySPP)
        {
            bool blnFunctionOk = true;

            try
            {
                //None required
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {

                throw SQLex;
            }
            catch (System.Exception ex)
            {

                throw ex;
            }
            return blnFunctionOk;
        }
    }
}
