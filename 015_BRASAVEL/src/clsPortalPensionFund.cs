/*
 * Moves pension fund records between the local tables and a portal upload flow. Reads of the
 * portal view vwPortalPensionFund go straight to clsDALPortalPensionFund, either whole, by key, or
 * filtered by pending status, parent or company. Each read passes the data layer's boolean back
 * and rethrows any exception. After an upload, ProcessPensionFundResults walks the portal's
 * per-record results. Failures become Critical messages; each other result writes its portal key
 * and Sent status to the local tblPensionFund row, or is parked by clsTempWPKUpdate when that row
 * cannot be read. SavePortalPensionFund writes a local row inside its own SqlConnection and
 * SqlTransaction, and messages gather in the caller's List<clsBLLMessage> passed by reference.
 */
using System;
using System.Collections.Generic;
using BRASAVEL.Classes.WebAPI.Responses;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using GalneRen.Portal.Enums;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, and each method creates its own data-layer or business-layer objects, so an
    /// instance carries no state between calls.
    /// </summary>
    public class clsPortalPensionFund
    {
        /// <summary>
        /// Fills rdtPortalPensionFund with the view row keyed by vintPK and returns whatever
        /// clsDALPortalPensionFund.SelectRow returns; exceptions from the data layer reach the
        /// caller.
        /// </summary>
        public bool GetPortalPensionFundRow(int vintPK, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        { 
            bool blnSuccess = true;
            clsDALPortalPensionFund objPortalPensionFund = new clsDALPortalPensionFund();
            try
            {
                blnSuccess = objPortalPensionFund.SelectRow(vintPK, ref rdtPortalPensionFund);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same pattern as GetPortalPensionFundRow but with no key, so the data layer's SelectRows
        /// decides which view rows land in rdtPortalPensionFund.
        /// </summary>
        public bool GetPortalPensionFundRows(ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            clsDALPortalPensionFund objPortalPensionFund = new clsDALPortalPensionFund();
            try
            {
                blnSuccess = objPortalPensionFund.SelectRows(ref rdtPortalPensionFund);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Handles the per-record results of a pension fund upload; a null list does nothing.
        /// Messages are appended, so lsBLLMessage must already exist when any result has Failed
        /// status. The boolean from UpdatePensionFundWPK is ignored, so one failed local update
        /// does not stop the loop.
        /// </summary>
        public void ProcessPensionFundResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            if (lsResults != null)
            {
                foreach (var objResult in lsResults)
                {
                    if (objResult.enmStatus == RecordStatus.Failed)
                    {
                        // A Failed result touches no local row; its portal message is kept as a
                        // Critical message, with Upload Error and PensionFund as the first two
                        // arguments.
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "PensionFund", objResult.strMessage
                            , clsEnum.enmMessageType.Critical));
                    }
                    else
                        UpdatePensionFundWPK(objResult, ref lsBLLMessage);
                }
            }
        }

        /// <summary>
        /// Links one local pension fund row to the portal key in objResult, using intLocalID to
        /// find the row. If the row is read, it gets intWPK and Sent status through
        /// SetRecordAsSubmittedToPortal. Otherwise the result is saved under PensionFund to a temp
        /// table for later processing, and false is returned even when that save succeeds.
        /// </summary>
        public bool UpdatePensionFundWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnSuccess = false;
            dstPensionFund.tblPensionFundDataTable thePensionFundDataTable = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow thePensionFundRow = thePensionFundDataTable.NewtblPensionFundRow();
            clsPensionFund objPensionFund = new clsPensionFund();
            clsTempWPKUpdate objTempWPKUpdate = new clsTempWPKUpdate();

            if (objPensionFund.GetPensionFundRow(objResult.intLocalID, ref thePensionFundDataTable))
            {
                blnSuccess = SetRecordAsSubmittedToPortal(objResult, thePensionFundDataTable, ref lsBLLMessage);
            }
            else
            {
                objTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "PensionFund", ref lsBLLMessage);
            }
            return blnSuccess;
        }

        /// <summary>
        /// Reads dtPensionFund[0], so the table needs at least one row; the only caller shown
        /// reaches here after GetPensionFundRow returned true.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstPensionFund.tblPensionFundDataTable dtPensionFund, ref List<clsBLLMessage> lsBLLMessage)
        {
            dstPensionFund.tblPensionFundRow thePensionFundRow = dtPensionFund.NewtblPensionFundRow();
            clsPensionFund objPensionFund = new clsPensionFund();

            thePensionFundRow = dtPensionFund[0];
            // Both fields are set on the loaded row, so the single UpdateRow call below writes the
            // portal key and the Sent status together.
            thePensionFundRow.lngWPKPensionFund = (int)objResult.intWPK;
            thePensionFundRow.lngenmPortalRowStatus = (int)PortalRowStatus.Sent;

            return objPensionFund.UpdateRow(thePensionFundRow, ref lsBLLMessage);
        }

        /// <summary>
        /// Saves one pension fund row inside a connection and transaction that this method opens
        /// and owns. A positive lngPKPensionFund loads that existing row, while zero or less starts
        /// a new row through SetDefaultsForNewPensionFund. The result is whatever
        /// clsPensionFund.SaveRow returns, with commit on true and rollback on false; any exception
        /// rolls back and is rethrown.
        /// </summary>
        public bool SavePortalPensionFund(dstxPortalPensionFund.vwPortalPensionFundRow vdrPortalPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPensionFund objPensionFund = new clsDALPensionFund();
            clsPensionFund objPensionFundBLL = new clsPensionFund();
            clsConnection objConnection = new clsConnection();

            dstPensionFund.tblPensionFundDataTable tdtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow thePensionFund;
            string strCnn = "";
            SqlTransaction trnPensionFund = null; 
            SqlConnection cnn = null;

            int intRowJustInserted = 0;
            int intPK = 0;

            try
            {
                objConnection.GetConnectionString(ref strCnn);
                // The connection is closed below on the success path and disposed in finally on
                // every path.
                cnn = new SqlConnection(strCnn);
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();
                trnPensionFund = cnn.BeginTransaction();
                cmd.Transaction = trnPensionFund;


                if (vdrPortalPensionFund.lngPKPensionFund > 0)
                {
                    intPK = vdrPortalPensionFund.lngPKPensionFund;
                    // If GetPensionFundRow leaves the table empty, Rows[0] throws, and the general
                    // catch below rolls back and rethrows.
                    objPensionFundBLL.GetPensionFundRow(intPK, ref tdtPensionFund);
                    thePensionFund = (dstPensionFund.tblPensionFundRow)tdtPensionFund.Rows[0];
                }
                else
                {
                    thePensionFund = tdtPensionFund.NewtblPensionFundRow();
                    SetDefaultsForNewPensionFund(ref thePensionFund);
                }
               

                if (blnSuccess)
                {
                    // SaveRow receives the open connection and transaction by reference, so its
                    // writes join this transaction and persist only through the Commit below.
                    if (objPensionFundBLL.SaveRow(thePensionFund, ref intRowJustInserted, ref rlsBLLMessage, ref cnn, ref trnPensionFund))
                    {
                        trnPensionFund.Commit();
                        blnSuccess = true;
                    }
                    else
                    {
                        trnPensionFund.Rollback();
                        blnSuccess = false;
                    }
                }
                cnn.Close();

            }

            catch (SqlException SQLex)
            {
                // trnPensionFund is still null when the failure came before BeginTransaction, for
                // example in GetConnectionString or Open, so there is then nothing to roll back.
                if (trnPensionFund != null)
                    trnPensionFund.Rollback();
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                if (trnPensionFund != null)
                    trnPensionFund.Rollback();
                blnSuccess = false;
                throw ex;
            }

            finally
            {
                if (cnn != null)
                    cnn.Dispose();
            }
            return blnSuccess;
        }

        public bool SetDefaultsForNewPensionFund(ref dstPensionFund.tblPensionFundRow rdrPensionFund)
        {
            bool blnSuccess = true;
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

            return blnSuccess;
        }

        /// <summary>
        /// Marks one local row as sent. It loads the row by vlngPK, stores vlngWPK and
        /// PortalRowStatus.Sent, then saves through clsPensionFund.SaveRow with no caller
        /// transaction. It returns false without saving when the row cannot be read; unlike
        /// UpdatePensionFundWPK, a missing row is not parked in the temp table.
        /// </summary>
        public bool SetPortalPensionFundAsSubmitted(int vlngPK, long vlngWPK, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable tdtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow thePensionFund;
            int intRowsAffected = 0;

            try
            {
                if (objPensionFund.GetPensionFundRow(vlngPK, ref tdtPensionFund))
                {
                    thePensionFund = (dstPensionFund.tblPensionFundRow)tdtPensionFund.Rows[0];
                    // vlngWPK is a long, and a value above int.MaxValue does not keep its value
                    // through this cast.
                    thePensionFund.lngWPKPensionFund = (int)vlngWPK;
                    thePensionFund.lngenmPortalRowStatus = (int)PortalRowStatus.Sent;
                    blnSuccess = objPensionFund.SaveRow(thePensionFund, ref intRowsAffected, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = false;
                }
                   
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Passes the status filter to the data layer's SelectRowsPendingUpload; the bare throw
        /// statements rethrow the caught exception unchanged.
        /// </summary>
        public bool GetPortalPensionFundRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            clsDALPortalPensionFund objPensionFund = new clsDALPortalPensionFund();
            try
            {
                blnSuccess = objPensionFund.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalPensionFund);
            }

            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess; 
        }

        /// <summary>
        /// Same shape as GetPortalPensionFundRowsPendingUpload, with the selection made by the data
        /// layer's SelectRowsPendingUploadWhereParentSent.
        /// </summary>
        public bool GetPortalPensionFundRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            clsDALPortalPensionFund objPensionFund = new clsDALPortalPensionFund();
            try
            {
                blnSuccess = objPensionFund.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalPensionFund);
            }

            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess; 
        }
 
        /// <summary>
        /// Takes the company key as a long and passes it to
        /// SelectRowsPendingUploadByWFKPortalCompany; the ByCompany variant below takes an int key
        /// and calls a different data-layer method.
        /// </summary>
        public bool GetPortalPensionFundRowsPendingUploadByWFKCompany(PortalRowStatus enmPortalRowStatus, long vlngWFKCompany, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            clsDALPortalPensionFund objPensionFund = new clsDALPortalPensionFund();
            try
            {
                blnSuccess = objPensionFund.SelectRowsPendingUploadByWFKPortalCompany(enmPortalRowStatus, vlngWFKCompany, ref rdtPortalPensionFund);
            }

            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess; 
        }

        /// <summary>
        /// Passes the int vlngFKCompany with the status to SelectRowsPendingUploadByCompany; as
        /// with the other pending-upload reads, the boolean returned is the data layer's.
        /// </summary>
        public bool GetPortalPensionFundRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnSuccess = true;
            clsDALPortalPensionFund objPensionFund = new clsDALPortalPensionFund();
            try
            {
                blnSuccess = objPensionFund.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalPensionFund);
            }

            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess; 
        }
    }
}
