/*
 * Carries a portal sick-pay view row into the pay-sick table inside a transaction that this class
 * opens and owns. SavePortalPaySick opens a connection from clsConnection and starts a
 * transaction, then either loads the existing pay-sick row or creates a new one with defaults. It
 * runs the transfer step from the portal row into that row and calls clsPaySick.SaveRow with the
 * same connection and transaction. It commits when the save returns true and rolls back when it
 * returns false. The select methods hand the caller's view table to clsDALPortalPaySick to fill.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace BRASAVEL
{
    public class clsPortalPaySick
    {
        #region Transfer and Save Methods

        public Boolean TransferPortalPaySickToPaySick(ref dstxPortalPaySick.vwPortalPaySickRow rdrPaySickPortal,
                                            ref dstPaySick.tblPaySickRow rdrPaySick)
        {
            Boolean blnFunctionOK = true;


            try
            {

            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// True means the sick-pay row was saved and committed. False means the transfer step or
        /// clsPaySick.SaveRow reported failure, with any save messages left in rlsBLLMessage.
        /// </summary>
        public Boolean SavePortalPaySick(dstxPortalPaySick.vwPortalPaySickRow vdrPortalPaySick, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOK = true;
            clsDALPaySick objDALLPaySick = new clsDALPaySick();
            clsPaySick objPaySick = new clsPaySick();
            clsConnection objConn = new clsConnection();
            dstPaySick.tblPaySickDataTable dtbPaySick = new dstPaySick.tblPaySickDataTable();
            dstPaySick.tblPaySickRow drPaySick;
            String strConn = "";
            SqlTransaction trnPaySick = null;
            Int32 intReturnErrorNumber = 0;
            Int32 intPKPaySick = 0;

            try
            {
                objConn.GetConnectionString(ref strConn);
                // The connection is built here, not taken from a caller, so this method owns both
                // it and the transaction started on it.
                SqlConnection cnnPaySick = new SqlConnection(strConn);
                SqlCommand cmdPaySick = cnnPaySick.CreateCommand();
                
                cnnPaySick.Open();
                trnPaySick = cnnPaySick.BeginTransaction();
                cmdPaySick.Transaction = trnPaySick;

                // A positive lngPKPaySick selects the edit path: key 9 reloads row 9 and transfers
                // onto it. 0 or a negative key takes the new-row path with defaults applied first.
                if (vdrPortalPaySick.lngPKPaySick > 0)
                {
                    intPKPaySick = vdrPortalPaySick.lngPKPaySick;
                    objPaySick.GetPaySickRow(intPKPaySick, ref dtbPaySick);
                    // An empty result makes Rows[0] throw IndexOutOfRangeException; the general
                    // catch then rolls the transaction back and rethrows.
                    drPaySick = (dstPaySick.tblPaySickRow)dtbPaySick.Rows[0];
                    blnFunctionOK = TransferPortalPaySickToPaySick(ref vdrPortalPaySick, ref drPaySick);
                }
                else
                {
                    // The new row is detached from dtbPaySick; it only reaches the database
                    // through the SaveRow call below.
                    drPaySick = (dstPaySick.tblPaySickRow)dtbPaySick.NewRow();
                    SetDefaultsForNewPaySick(ref drPaySick);
                    blnFunctionOK = TransferPortalPaySickToPaySick(ref vdrPortalPaySick, ref drPaySick);
                }


                // When the transfer reported false the transaction is neither committed nor rolled
                // back here; the Close below rolls it back.
                if (blnFunctionOK == true)
                {
                    // Passing cnnPaySick and trnPaySick by reference makes the pay-sick write part
                    // of this method's transaction.
                    if (objPaySick.SaveRow(drPaySick, ref intReturnErrorNumber, ref rlsBLLMessage, ref cnnPaySick, ref trnPaySick) == true)
                    {
                        trnPaySick.Commit();
                        blnFunctionOK = true;
                    }
                    else
                    {
                        trnPaySick.Rollback();
                        blnFunctionOK = false;
                    }
                }

                cnnPaySick.Close();
            }
            catch (SqlException SQLex)
            {
                // Rollback runs only when BeginTransaction was reached; a failure while opening
                // the connection leaves trnPaySick null.
                if (trnPaySick != null)
                {
                    trnPaySick.Rollback();
                }
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                if (trnPaySick != null)
                {
                    trnPaySick.Rollback();
                }
                blnFunctionOK = false;
                throw ex;
            }
            finally
            {
            }

            return blnFunctionOK;
        }

        public Boolean SetDefaultsForNewPaySick(ref dstPaySick.tblPaySickRow rdrPaySick)
        {
            Boolean blnFunctionOK = true;

            try
            {

            }
            catch (SqlException SQLex)
            {
                throw SQLex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnFunctionOK;
        }

        #endregion

        #region Select Methods

        public Boolean GetPortalPaySickRow(Int32 vintPK, ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
        {
            Boolean blnFunctionOK = true;
            clsDALPortalPaySick objDALPortalPaySick = new clsDALPortalPaySick();

            try
            {
                blnFunctionOK = objDALPortalPaySick.SelectRow(vintPK, ref rdtPortalPaySick);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }


        /// <summary>
        /// Finds the portal row through the pay foreign key vintFK using SelectRowByPay.
        /// </summary>
        public Boolean GetPortalPaySickRowByPay(Int32 vintFK, ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
        {
            Boolean blnFunctionOK = true;
            clsDALPortalPaySick objDALPortalPaySick = new clsDALPortalPaySick();

            try
            {
                blnFunctionOK = objDALPortalPaySick.SelectRowByPay(vintFK, ref rdtPortalPaySick);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }




        /// <summary>
        /// Fills the caller's view table with every portal sick-pay row, without a filter.
        /// </summary>
        public Boolean GetPortalPaySickRows(ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
        {
            Boolean blnFunctionOK = true;
            clsDALPortalPaySick objDALPortalPaySick = new clsDALPortalPaySick();

            try
            {
                blnFunctionOK = objDALPortalPaySick.SelectRows(ref rdtPortalPaySick);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOK = false;
                throw ex;
            }

            return blnFunctionOK;
        }
        #endregion
    }
}
