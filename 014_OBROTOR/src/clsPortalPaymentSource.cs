/*
 * Links upload results back to local payment-source rows. ProcessPaymentSourceResults walks a
 * batch of results and turns each failed one into a Critical message. Each other result is matched
 * to its local row by local ID, and that row gets the returned WPK and the Synchronised status; if
 * the row cannot be loaded, the result is parked in a temporary table through clsTempWPKUpdate.
 * SetPortalPaymentSourceAsSubmitted does the same update for a known primary key, and the three
 * GetPortal methods hand row selection to clsDALPortalPaymentSource. No state is kept between
 * calls: each helper is created inside the method that uses it, and messages build up in the
 * caller's list.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using OBROTOR;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard.dstPaymentSourceTableAdapters;
using QUAVOLIX.Datasets.Extended;
using OBROTOR.Datasets.Extended;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Portal;
using DraleRix.Portal.Enums;
using OBROTOR.Classes;
using OBROTOR.Classes.WebAPI.Requests;
using OBROTOR.Classes.WebAPI.Responses;
using Newtonsoft.Json;
using OBROTOR.Statics;
using OBROTOR.Datasets;

namespace OBROTOR
{
    public class clsPortalPaymentSource
    {
        #region "Service Methods"
        #region "Json upload processing service methods"

        /// <summary>
        /// A null list is a no-op. lsBLLMessage must be a real list whenever any result has Failed
        /// status, since Add is called on it. The bool returned for each result is discarded, so
        /// the caller learns of per-row failures only through the messages.
        /// </summary>
        public void ProcessPaymentSourceResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            if (lsResults != null)
            {
                foreach (clsResult objResult in lsResults)
                {
                    if (objResult.enmStatus == RecordStatus.Failed)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "PaymentSource", objResult.strMessage, clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        // Every status other than Failed takes this path, not only a success
                        // status.
                        UpdatePaymentSourceWPK(objResult, ref lsBLLMessage);
                    }
                }
            }
        }

        /// <summary>
        /// Returns true only when the local row was found and its update saved. A result deferred
        /// to the temp table returns false even when that save itself succeeded.
        /// </summary>
        public bool UpdatePaymentSourceWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnSuccess = false;
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.NewRow();
            clsPaymentSource clsCompanyBankAccount = new clsPaymentSource();
            clsTempWPKUpdate clsTempWPKUpdate = new clsTempWPKUpdate();


            // If can get
            if (clsCompanyBankAccount.GetPaymentSourceRow(objResult.intLocalID, ref dtPaymentSource))
            {
                // Update Result
                blnSuccess = SetRecordAsSubmittedToPortal(objResult, dtPaymentSource, ref lsBLLMessage);
            }
            else
            {
                // Save to temp wpk table for processing later
                clsTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "PaymentSource", ref lsBLLMessage);
            }

            return blnSuccess;
        }

        /// <summary>
        /// Expects dtPaymentSource to hold at least one row, which holds when the caller's
        /// GetPaymentSourceRow call returned true. An empty table would make the [0] index throw.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource, ref List<clsBLLMessage> lsBLLMessage)
        {
            dstPaymentSource.tblPaymentSourceRow drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.NewRow();
            clsPaymentSource clsPaymentSource = new clsPaymentSource();


            // Set first datarow
            drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource[0];

            // Make changes
            drPaymentSource.lngWPKPaymentSource = (int)objResult.intWPK;
            // The portal WPK and the synchronised status are set on the same row, so the single
            // UpdateRow call below persists them together. intWPK is narrowed to int, so it must
            // lie within the int range.
            drPaymentSource.lngenmPortalStatus = (int)PortalRecordSyncState.Synchronised;

            // Save 
            return clsPaymentSource.UpdateRow(drPaymentSource, ref lsBLLMessage);      //Datarow modified above

        }



        /// <summary>
        /// Looks the row up by its local primary key and writes vlngWPK and the Synchronised status
        /// through SaveRow. A missing row returns false without adding any message. vlngWPK is cast
        /// to int, so only values within the int range are stored unchanged.
        /// </summary>
        public bool SetPortalPaymentSourceAsSubmitted(int vlngPK, long vlngWPK, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsPaymentSource clsPaymentSource = new clsPaymentSource();
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drPaymentSource;
            int intPKRowJustInserted = 0;

            try
            {


                if (clsPaymentSource.GetPaymentSourceRow(vlngPK, ref dtPaymentSource))
                {
                    drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.Rows[0];
                    drPaymentSource.lngWPKPaymentSource = (int)vlngWPK;
                    drPaymentSource.lngenmPortalStatus = (int)PortalRecordSyncState.Synchronised;

                    // Save - collect datatable - no changes
                    blnSuccess = clsPaymentSource.SaveRow(drPaymentSource, ref intPKRowJustInserted, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (Exception Exp)
            {
                throw Exp;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Passes through to the DAL query for rows in the given portal status. Any exception is
        /// rethrown with throw;, so the caller receives it with its stack intact and no false
        /// result is returned in that case.
        /// </summary>
        public bool GetPortalPaymentSourceRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalPaymentSource.vwPortalPaymentSourceDataTable rdtPortalPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPortalPaymentSource clsDALPortalPaymentSource = new clsDALPortalPaymentSource();
            

            try
            {
                blnSuccess = clsDALPortalPaymentSource.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalPaymentSource);
            }
            catch (SqlException)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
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
        /// Works like the method above but delegates to SelectRowsPendingUploadWhereParentSent;
        /// which parent counts as sent is decided by the DAL.
        /// </summary>
        public bool GetPortalPaymentSourceRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalPaymentSource.vwPortalPaymentSourceDataTable rdtPortalPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPortalPaymentSource clsDALPortalPaymentSource = new clsDALPortalPaymentSource();


            try
            {
                blnSuccess = clsDALPortalPaymentSource.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalPaymentSource);
            }
            catch (SqlException)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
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
        /// Narrows the pending-upload query to one company by passing vlngFKCompany as the company
        /// key to SelectRowsPendingUploadByFKPortalCompany.
        /// </summary>
        public bool GetPortalPaymentSourceRowsPendingUploadByWFKCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalPaymentSource.vwPortalPaymentSourceDataTable rdtPortalPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPortalPaymentSource clsDALPortalPaymentSource = new clsDALPortalPaymentSource();


            try
            {
                blnSuccess = clsDALPortalPaymentSource.SelectRowsPendingUploadByFKPortalCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalPaymentSource);
            }
            catch (SqlException)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }


            return blnSuccess;
        }

        #endregion // Json upload processing service methods

        #endregion //


    }
}
