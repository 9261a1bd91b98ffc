/*
 * Writes payment-source upload results back into the local tblPaymentSource table and reads the
 * portal rows still waiting to be sent. ProcessPaymentSourceResults walks a list of clsResult.
 * Each failed result becomes a critical message, and each other result goes to
 * UpdatePaymentSourceWPK. That method loads the local row by intLocalID and, when it is found,
 * stores the WPK and sets the status to SubmittedToPortal through SetRecordAsSubmittedToPortal;
 * when it is not found, the result is handed to clsTempWPKUpdate.
 * SetPortalPaymentSourceAsSubmitted makes the same change for a single record given its key and
 * WPK. The query methods pass a PortalRowStatus to clsDALPortalPaymentSource.
 */
using System;
using System.Collections.Generic;
using BRASAVEL.Classes.WebAPI.Responses;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using GalneRen.Portal.Enums;

namespace BRASAVEL
{
    public class clsPortalPaymentSource
    {
        /// <summary>
        /// A null lsResults does nothing. Results are handled one at a time, so a problem with one
        /// does not stop the rest, and everything reported along the way is gathered in
        /// lsBLLMessage.
        /// </summary>
        public void ProcessPaymentSourceResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            if (lsResults != null)
            {
                foreach (clsResult objResult in lsResults)
                {
                    // Only RecordStatus.Failed counts as an error. Every other status is treated
                    // as a record to mark as submitted.
                    if (objResult.enmStatus == RecordStatus.Failed)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "PaymentSource", objResult.strMessage, clsEnum.enmMessageType.Critical));
                    }
                    else
                    {
                        UpdatePaymentSourceWPK(objResult, ref lsBLLMessage);
                    }
                }
            }
        }

        /// <summary>
        /// Returns true only when the local row was found and updated. When the row is not found,
        /// the result goes to the temp table and false is returned, whatever that save did.
        /// </summary>
        public bool UpdatePaymentSourceWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnSuccess = false;
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.NewRow();
            clsPaymentSource clsPaymentSource = new clsPaymentSource();
            clsTempWPKUpdate clsTempWPKUpdate = new clsTempWPKUpdate();

            // intLocalID is used as the local primary key, and GetPaymentSourceRow's bool alone
            // decides which path is taken.
            if (clsPaymentSource.GetPaymentSourceRow(objResult.intLocalID, ref dtPaymentSource))
            {
                blnSuccess = SetRecordAsSubmittedToPortal(objResult, dtPaymentSource, ref lsBLLMessage);
            }
            else
            {
                //The temp table called by the website to retrieve WPKs needs to be updated too.
                clsTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "PaymentSource", ref lsBLLMessage);
            }
            return blnSuccess;
        }

        /// <summary>
        /// Expects dtPaymentSource to hold the loaded row at index 0. It sets the WPK and the
        /// SubmittedToPortal status on that row and saves it with clsPaymentSource.UpdateRow,
        /// passing lsBLLMessage along for any messages.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource
                            , ref List<clsBLLMessage> lsBLLMessage)
        {
            dstPaymentSource.tblPaymentSourceRow drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.NewRow();
            clsPaymentSource clsPaymentSource = new clsPaymentSource();

            drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource[0];
            drPaymentSource.lngWPKPaymentSource = Convert.ToInt32(objResult.intWPK);
            drPaymentSource.lngenmPortalStatus = (int)clsEnum.enmPortalStatus.SubmittedToPortal;
            
            return clsPaymentSource.UpdateRow(drPaymentSource, ref lsBLLMessage);
        }

        public bool SetPortalPaymentSourceAsSubmitted(int vlngPK, long vlngWPK
                                                    , ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Used after upload of a single record.
            //This method saves the WPK and the new upload status back to central office

            bool blnSuccess = true;
            clsPaymentSource clsPaymentSource = new clsPaymentSource();
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drPaymentSource;
            int vintPKPaymentSource = 0;

            try
            {
                // When no row has key vlngPK, the method returns false and nothing is written.
                if (clsPaymentSource.GetPaymentSourceRow(vlngPK, ref dtPaymentSource))
                {
                    drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.Rows[0];
                    // vlngWPK is a long. Convert.ToInt32 throws OverflowException when the value
                    // lies outside the int range, for example 3000000000, and the catch below
                    // rethrows it.
                    drPaymentSource.lngWPKPaymentSource = Convert.ToInt32(vlngWPK);
                    drPaymentSource.lngenmPortalStatus = (int)clsEnum.enmPortalStatus.SubmittedToPortal;
                    blnSuccess = clsPaymentSource.SaveRow(drPaymentSource, ref vintPKPaymentSource, ref rlsBLLMessage);
                }
                else
                {
                    //Not found
                    blnSuccess = false;
                }
            }
            catch (Exception X)
            {
                throw X;
            }

            return blnSuccess;
        }
        
        /// <summary>
        /// Fills rdtPortalPaymentSource with the view rows the data layer selects for
        /// enmPortalRowStatus. These query methods rethrow with a bare throw, so the original
        /// exception and its stack trace reach the caller unchanged.
        /// </summary>
        public bool GetPortalPaymentSourceRowsPendingUpload(PortalRowStatus enmPortalRowStatus
                                                , ref dstxPortalPaymentSource.vwPortalPaymentSourceDataTable rdtPortalPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPortalPaymentSource clsDALPortalPaymentSource = new clsDALPortalPaymentSource();

            try
            {
                blnSuccess = clsDALPortalPaymentSource.SelectRowsPendingUpload(enmPortalRowStatus , ref rdtPortalPaymentSource);
            }
            catch (System.Data.SqlClient.SqlException)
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
        /// Same pattern, but it calls SelectRowsPendingUploadWhereParentSent. Which rows qualify is
        /// decided entirely in that select.
        /// </summary>
        public bool GetPortalPaymentSourceRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus
                                                , ref dstxPortalPaymentSource.vwPortalPaymentSourceDataTable rdtPortalPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPortalPaymentSource clsDALPortalPaymentSource = new clsDALPortalPaymentSource();

            try
            {
                blnSuccess = clsDALPortalPaymentSource.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalPaymentSource);
            }
            catch (System.Data.SqlClient.SqlException)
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
        /// Same pattern with an extra company key, which is passed to
        /// SelectRowsPendingUploadByFKPortalCompany as its second argument.
        /// </summary>
        public bool GetPortalPaymentSourceRowsPendingUploadByWFKCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany
                                                , ref dstxPortalPaymentSource.vwPortalPaymentSourceDataTable rdtPortalPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPortalPaymentSource clsDALPortalPaymentSource = new clsDALPortalPaymentSource();

            try
            {
                blnSuccess = clsDALPortalPaymentSource.SelectRowsPendingUploadByFKPortalCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalPaymentSource);
            }
            catch (System.Data.SqlClient.SqlException)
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
