/*
 * Writes one portal pay-AEO view row into the pay-AEO table inside a transaction that this class
 * opens and owns. SavePortalPayAEO opens a connection from clsConnection and starts a transaction.
 * It then loads the existing pay-AEO row or builds a new one and runs the transfer step into it.
 * Next it calls clsPayAEO.SaveRow on the same connection and transaction, committing on true and
 * rolling back on false. The select methods pass the caller's view table to clsDALPortalPayAEO to
 * fill.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace BRASAVEL
{
    public class clsPortalPayAEO
    {
        #region Transfer and Save Methods

        public Boolean TransferPortalPayAEOToPayAEO(ref dstxPortalPayAEO.vwPortalPayAEORow rdrPayAEOPortal,
                                            ref dstPayAEO.tblPayAEORow rdrPayAEO)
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
        /// True means the save committed. False means the transfer step reported false or
        /// clsPayAEO.SaveRow returned false; any messages from the save stay in rlsBLLMessage.
        /// </summary>
        public Boolean SavePortalPayAEO(dstxPortalPayAEO.vwPortalPayAEORow vdrPortalPayAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOK = true;
            clsDALPayAEO objDALLPayAEO = new clsDALPayAEO();
            clsPayAEO objPayAEO = new clsPayAEO();
            clsConnection objConn = new clsConnection();
            dstPayAEO.tblPayAEODataTable dtbPayAEO = new dstPayAEO.tblPayAEODataTable();
            dstPayAEO.tblPayAEORow drPayAEO;
            String strConn = "";
            SqlTransaction trnPayAEO = null;
            Int32 intReturnErrorNumber = 0;
            Int32 intPKPayAEO = 0;

            try
            {
                objConn.GetConnectionString(ref strConn);
                SqlConnection cnnPayAEO = new SqlConnection(strConn);
                SqlCommand cmdPayAEO = cnnPayAEO.CreateCommand();

                cnnPayAEO.Open();
                trnPayAEO = cnnPayAEO.BeginTransaction();
                cmdPayAEO.Transaction = trnPayAEO;

                // A positive lngPKPayAEO means a pay-AEO record already exists. For example, key
                // 42 loads row 42 and edits it, while 0 or less builds a fresh row and applies
                // new-row defaults before the transfer.
                if (vdrPortalPayAEO.lngPKPayAEO > 0)
                {
                    intPKPayAEO = vdrPortalPayAEO.lngPKPayAEO;
                    objPayAEO.GetPayAEORow(intPKPayAEO, ref dtbPayAEO);
                    // Relies on the select having returned a row; an empty table makes Rows[0]
                    // throw IndexOutOfRangeException, which the general catch answers with
                    // rollback and rethrow.
                    drPayAEO = (dstPayAEO.tblPayAEORow)dtbPayAEO.Rows[0];
                    blnFunctionOK = TransferPortalPayAEOToPayAEO(ref vdrPortalPayAEO, ref drPayAEO);
                }
                else
                {
                    // NewRow only creates a row with this table's schema and does not add it to
                    // dtbPayAEO; the later SaveRow call is what writes it.
                    drPayAEO = (dstPayAEO.tblPayAEORow)dtbPayAEO.NewRow();
                    SetDefaultsForNewPayAEO(ref drPayAEO);
                    blnFunctionOK = TransferPortalPayAEOToPayAEO(ref vdrPortalPayAEO, ref drPayAEO);
                }


                // If the transfer reported false, neither Commit nor Rollback runs here, and the
                // Close below rolls back the pending transaction.
                if (blnFunctionOK == true)
                {
                    // The same connection and transaction are handed to clsPayAEO.SaveRow, so its
                    // write is committed or rolled back here as one unit.
                    if (objPayAEO.SaveRow(drPayAEO, ref intReturnErrorNumber, ref rlsBLLMessage, ref cnnPayAEO, ref trnPayAEO) == true)
                    {
                        trnPayAEO.Commit();
                        blnFunctionOK = true;
                    }
                    else
                    {
                        trnPayAEO.Rollback();
                        blnFunctionOK = false;
                    }
                }

                cnnPayAEO.Close();
            }
            catch (SqlException SQLex)
            {
                // trnPayAEO is still null when the failure came before BeginTransaction, for
                // example while opening the connection, so Rollback is attempted only once a
                // transaction exists.
                if (trnPayAEO != null)
                {
                    trnPayAEO.Rollback();
                }
                blnFunctionOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                if (trnPayAEO != null)
                {
                    trnPayAEO.Rollback();
                }
                blnFunctionOK = false;
                throw ex;
            }
            finally
            {
            }

            return blnFunctionOK;
        }

        public Boolean SetDefaultsForNewPayAEO(ref dstPayAEO.tblPayAEORow rdrPayAEO)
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

        public Boolean GetPortalPayAEORow(Int32 vintPK, ref dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO)
        {
            Boolean blnFunctionOK = true;
            clsDALPortalPayAEO objDALPortalPayAEO = new clsDALPortalPayAEO();

            try
            {
                blnFunctionOK = objDALPortalPayAEO.SelectRow(vintPK, ref rdtPortalPayAEO);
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
        /// Finds the portal row by the pay foreign key vintFK rather than by its own key.
        /// </summary>
        public Boolean GetPortalPayAEORowByPay(Int32 vintFK, ref dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO)
        {
            Boolean blnFunctionOK = true;
            clsDALPortalPayAEO objDALPortalPayAEO = new clsDALPortalPayAEO();

            try
            {
                blnFunctionOK = objDALPortalPayAEO.SelectRowByPay(vintFK, ref rdtPortalPayAEO);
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
        /// Loads all portal pay-AEO rows, unfiltered, into the caller's view table.
        /// </summary>
        public Boolean GetPortalPayAEORows(ref dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO)
        {
            Boolean blnFunctionOK = true;
            clsDALPortalPayAEO objDALPortalPayAEO = new clsDALPortalPayAEO();

            try
            {
                blnFunctionOK = objDALPortalPayAEO.SelectRows(ref rdtPortalPayAEO);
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
