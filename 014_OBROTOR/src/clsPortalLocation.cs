/*
 * Turns portal upload results for locations into local row updates and offers queries for
 * locations still waiting to upload. ProcessLocationResults walks the results: failures become
 * critical messages, and the rest go to UpdateLocationWPK. That method loads the local row by its
 * local ID; if found, SetRecordAsSubmittedToPortal stores the portal key and marks the row
 * submitted, and if not, the result is parked through clsTempWPKUpdate for a later pass.
 * SetPortalLocationAsSubmitted does the same marking from a key pair, and the three pending-upload
 * getters forward to clsDALPortalLocation.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;

using DORVAVO;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal;
using Enums = GalneRen.Portal.Enums;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
    public class clsPortalLocation
    {
        /// <summary>
        /// A null result list is ignored. The bool from each UpdateLocationWPK call is discarded,
        /// so only messages added to lsBLLMessage show what went wrong.
        /// </summary>
        public void ProcessLocationResults(List<BRASAVEL.Classes.WebAPI.Responses.clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage) 
        {

            if (lsResults != null)
            {
                foreach (BRASAVEL.Classes.WebAPI.Responses.clsResult Result in lsResults) 
                {
                    // A Failed status is recorded as a Critical message carrying the result's own
                    // text, and no local row is touched. Every other status is handled as a
                    // success.
                    if (Result.enmStatus == Enums.RecordStatus.Failed) { lsBLLMessage.Add(new clsBLLMessage("Upload Error", "Location", Result.strMessage, clsEnum.enmMessageType.Critical)); }
                    else
                        UpdateLocationWPK(Result, ref lsBLLMessage);

                }
            }

        }

        /// <summary>
        /// Returns true only when the local row exists and its update succeeds. The not-found path
        /// returns false even though the result was stored for a retry.
        /// </summary>
        public bool UpdateLocationWPK(BRASAVEL.Classes.WebAPI.Responses.clsResult objResult, ref List<clsBLLMessage> lsBLLMessage) 
        {
            bool blnRtn = false;
            dstLocation.tblLocationDataTable dtLocation = new dstLocation.tblLocationDataTable();
            dstLocation.tblLocationRow drLocation = dtLocation.NewtblLocationRow();
            clsLocation objLocation = new clsLocation();
            clsTempWPKUpdate objTempWPKUpdate = new clsTempWPKUpdate();

            //First Get the Row from the DB 
            if (objLocation.GetLocationRow(objResult.intLocalID, ref dtLocation))
            {
                blnRtn = SetRecordAsSubmittedToPortal(objResult, dtLocation, ref lsBLLMessage);
            }
            else 
            {
                //If row not found, create a row in the temp table so this can be processed again when row is uploaded
                objTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "Location", ref lsBLLMessage);
            }

            return blnRtn;
        }

        /// <summary>
        /// Called only after GetLocationRow returned true. It reads index 0, so it relies on that
        /// call having put a row into dtLocation, and changes that row.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(BRASAVEL.Classes.WebAPI.Responses.clsResult objResult, dstLocation.tblLocationDataTable dtLocation, ref List<clsBLLMessage> lsBLLMessage) 
        {
            dstLocation.tblLocationRow drLocation = dtLocation.NewtblLocationRow();
            clsLocation objLocation = new clsLocation();

            //Then update the portal status fields
            drLocation = dtLocation[0];
            drLocation.lngWPKLocation = (int)objResult.intWPK;
            drLocation.lngenmPortalStatus = (int)clsEnum.enmPortalStatus.SubmittedToPortal;

            // The write goes through clsLocation.UpdateRow with the shared message list, so its
            // messages reach whoever called ProcessLocationResults.
            return objLocation.UpdateRow(drLocation, ref lsBLLMessage); 
        }

        /// <summary>
        /// Marks a location as submitted from its local key and portal key, saving through SaveRow
        /// with a throwaway intPK. Returns false without writing when the row is not found.
        /// </summary>
        public bool SetPortalLocationAsSubmitted(int vlngPK, long vlngWPK, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsLocation objLocation = new clsLocation();
            dstLocation.tblLocationDataTable dtLocation = new dstLocation.tblLocationDataTable();
            dstLocation.tblLocationRow drLocation;
            int intPK = 0;

            try
            {
                if (objLocation.GetLocationRow(vlngPK, ref dtLocation))
                {
                    drLocation = (dstLocation.tblLocationRow)dtLocation.Rows[0];
                    // vlngWPK is narrowed to int. Unless the build uses checked arithmetic, a
                    // value above 2,147,483,647 wraps instead of throwing.
                    drLocation.lngWPKLocation = (int)vlngWPK;  
                    drLocation.lngenmPortalStatus = (int)clsEnum.enmPortalStatus.SubmittedToPortal;  
                    blnRtn = objLocation.SaveRow(drLocation, ref intPK, ref rlsBLLMessage);
                }
                else
                    blnRtn = false;
            }
            catch (Exception err)
            {
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Fills the caller's view table with the company's portal locations in the given status.
        /// The bare throw keeps the original stack trace.
        /// </summary>
        public bool GetPortalLocationRowsPendingUploadByCompany(Enums.PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalLocation.vwPortalLocationDataTable rdtPortalLocation)
        {
            bool blnRtn = true;

            clsDALPortalLocation objDALPortalLocation = new clsDALPortalLocation();
            try
            {

                blnRtn = objDALPortalLocation.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalLocation);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }

        /// <summary>
        /// Same query as the company form, without the company filter.
        /// </summary>
        public bool GetPortalLocationRowsPendingUpload(Enums.PortalRowStatus enmPortalRowStatus,  ref dstxPortalLocation.vwPortalLocationDataTable rdtPortalLocation)
        {
            bool blnRtn = true;

            clsDALPortalLocation objDALPortalLocation = new clsDALPortalLocation();
            try
            {

                blnRtn = objDALPortalLocation.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalLocation);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }

        /// <summary>
        /// Pending-upload query whose row selection, including the parent condition, is decided by
        /// SelectRowsPendingUploadWhereParentSent.
        /// </summary>
        public bool GetPortalLocationRowsPendingUploadWhereParentSent(Enums.PortalRowStatus enmPortalRowStatus, ref dstxPortalLocation.vwPortalLocationDataTable rdtPortalLocation)
        {
            bool blnRtn = true;

            clsDALPortalLocation objDALPortalLocation = new clsDALPortalLocation();
            try
            {

                blnRtn = objDALPortalLocation.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalLocation);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }
    }
}
