/*
 * Applies the portal's per-record upload results to local AEGroup rows, and passes queries for
 * AEGroup rows still pending upload through to the DAL. ProcessAEGroupResults sends each
 * non-failed result to UpdateAEGroupWPK. When a local row with the result's local ID exists, that
 * method stamps it with the web key and SubmittedToPortal status. Otherwise it parks the key pair
 * in the temp WPK table through clsTempWPKUpdate for a later pass. Problems reach the caller only
 * as entries appended to the shared message list.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using GalneRen.Portal.Enums;
using BRASAVEL.Classes.WebAPI.Responses;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;


namespace BRASAVEL
{
    public class clsPortalAEGroup
    {
        /// <summary>
        /// A null list does nothing. A Failed result only adds a Critical "Upload Error" message
        /// carrying the portal's text and leaves the local row untouched. Every other status is
        /// treated as success and sent on. The bool from UpdateAEGroupWPK is discarded, so its
        /// failures surface only through lsBLLMessage.
        /// </summary>
        public void ProcessAEGroupResults(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            if (lsResults != null)
            {
                foreach (clsResult objResult in lsResults)
                {
                    if (objResult.enmStatus == GalneRen.Portal.Enums.RecordStatus.Failed)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "AEGroup", objResult.strMessage, clsEnum.enmMessageType.Critical));
                        continue;
                    }

                    UpdateAEGroupWPK(objResult, ref lsBLLMessage);
                }
            }
        }

        /// <summary>
        /// Returns true only when the local row is found and its update succeeds. A row that is not
        /// found is queued instead, and false is returned even when queuing works, so false here
        /// does not by itself mean an error.
        /// </summary>
        public bool UpdateAEGroupWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnOk = false;

            DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable dtAEGroup = new DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable();
            DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow drAEGroup = (DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow)dtAEGroup.NewRow();
            clsAEGroup cltAEGroup = new clsAEGroup();
            clsTempWPKUpdate cltTempWPKUpdate = new clsTempWPKUpdate();

            //Unsure if this has been saved as temporarily the AEGroup in the Local DB may not exist.
            if (cltAEGroup.GetAEGroupRow(objResult.intLocalID, ref dtAEGroup) == true)
            {
                blnOk = SetRecordAsSubmittedToPortal(objResult, dtAEGroup, ref lsBLLMessage);
                return blnOk;
            }

            // "AEGroup" has to follow the local naming pattern, because ProcessTempWPKUpdate later
            // builds tblAEGroup, lngWPKAEGroup and lngPKAEGroup from it.
            cltTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "AEGroup", ref lsBLLMessage);
            return blnOk;
        }

        /// <summary>
        /// Works on row 0 of a table already filled by GetAEGroupRow, so it relies on that call's
        /// true result. It only updates and never inserts, and it returns UpdateRow's result.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable dtAEGroup, ref List<clsBLLMessage> lsBLLMessage)
        {

            DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow drAEGroup = (DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow)dtAEGroup.NewRow();
            clsAEGroup cltAEGroup = new clsAEGroup();

            drAEGroup = dtAEGroup[0];
            drAEGroup.lngWPKAEGroup = (int)objResult.intWPK;
            drAEGroup.lngenmPortalStatus = (int)BRASAVEL.clsEnum.enmPortalStatus.SubmittedToPortal;

            return cltAEGroup.UpdateRow(drAEGroup, ref lsBLLMessage);
        }

        #region Webservice helper methods
        /// <summary>
        /// Same stamping, keyed by an explicit local PK and saved through SaveRow, whose
        /// inserted-PK value is ignored. A missing row returns false with no message and nothing
        /// queued.
        /// </summary>
        public bool SetPortalAEGroupAsSubmitted(int vlngPK, long vlngWPK, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsAEGroup cltAEGroup = new clsAEGroup();

            DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable dtLocalAEGroup = new DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable();
            DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow drLocalAEGroup;
            int intPKRowJustInserted = 0;

            try
            {
                if (cltAEGroup.GetAEGroupRow(vlngPK, ref dtLocalAEGroup))
                {
                    drLocalAEGroup = (DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow)dtLocalAEGroup.Rows[0];
                    drLocalAEGroup.lngWPKAEGroup = (int)vlngWPK;
                    drLocalAEGroup.lngenmPortalStatus = (int)BRASAVEL.clsEnum.enmPortalStatus.SubmittedToPortal;

                    blnOK = cltAEGroup.SaveRow(drLocalAEGroup, ref intPKRowJustInserted, ref rlsBLLMessage);
                }

                else
                {
                    blnOK = false;
                }
            }
            catch (Exception xcpError)
            {
                throw xcpError;
            }
            return blnOK;
        }
        #endregion

        #region Portal DAL Row

        /// <summary>
        /// The result and the filled table come straight from the DAL query. Exceptions propagate
        /// through throw; with their stack intact, so a false return comes only from the DAL. The
        /// two methods below follow the same contract.
        /// </summary>
        public bool GetPortalAEGroupRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalAEGroup.vwPortalAEGroupDataTable rdtPortalAEGroup)
        {
            bool blnOK = true;
            clsDALPortalAEGroup cltDALPortalAEGroup = new clsDALPortalAEGroup();

            try
            {
                blnOK = cltDALPortalAEGroup.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalAEGroup);
            }

            catch (SqlException)
            {
                blnOK = false;

                throw;
            }

            catch (Exception)
            {
                blnOK = false;
                throw;
            }
            return blnOK;
        }

        public bool GetPortalAEGroupRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalAEGroup.vwPortalAEGroupDataTable rdtPortalAEGroup)
        {
            bool blnOK = true;
            clsDALPortalAEGroup cltDALPortalAEGroup = new clsDALPortalAEGroup();

            try
            {
                blnOK = cltDALPortalAEGroup.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalAEGroup);
            }

            catch (SqlException)
            {
                blnOK = false;

                throw;
            }

            catch (Exception)
            {
                blnOK = false;
                throw;
            }
            return blnOK;
        }

        public bool GetPortalAEGroupRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalAEGroup.vwPortalAEGroupDataTable rdtPortalAEGroup)
        {
            bool blnOK = true;
            clsDALPortalAEGroup cltDALPortalAEGroup = new clsDALPortalAEGroup();

            try
            {
                blnOK = cltDALPortalAEGroup.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalAEGroup);
            }

            catch (SqlException)
            {
                blnOK = false;

                throw;
            }

            catch (Exception)
            {
                blnOK = false;
                throw;
            }
            return blnOK;
        }

        #endregion
    }
}
