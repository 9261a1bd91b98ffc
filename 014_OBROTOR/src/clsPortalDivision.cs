/*
 * Applies the portal's per-record upload results to local Division rows, and passes queries for
 * Division rows still pending upload through to the DAL. ProcessDivisionResults reports failed
 * results as Critical messages and sends the rest to UpdateDivisionWPK. That method either writes
 * the web key and SubmittedToPortal status onto the local row found by the result's local ID, or
 * queues the key pair in the temp WPK table for a later pass. Outcomes go back only through the
 * shared message list.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using BRASAVEL.Classes.WebAPI.Responses;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal.Enums;


namespace BRASAVEL
{
    public class clsPortalDivision
    {
        /// <summary>
        /// A null list is ignored. For each Failed result, a Critical "Upload Error" message for
        /// "Division" is added, and the loop moves on without touching the database. Any other
        /// status counts as success.
        /// </summary>
        public void ProcessDivisionResults (List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            if (lsResults != null)
            {
                foreach (clsResult objResult in lsResults)
                {
                    if (objResult.enmStatus == GalneRen.Portal.Enums.RecordStatus.Failed)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "Division", objResult.strMessage, clsEnum.enmMessageType.Critical));
                        continue;
                    }

                    UpdateDivisionWPK(objResult, ref lsBLLMessage);
                }
            }
        }

        /// <summary>
        /// Private here, so ProcessDivisionResults is its only entry. Returns true only when the
        /// local row exists and UpdateRow succeeds. When the row is absent, the result is queued
        /// and false is returned regardless of whether queuing worked.
        /// </summary>
        private bool UpdateDivisionWPK(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            bool blnOk = false;
            DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable dtDivision = new DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable();
            DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drDivision = (DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow)dtDivision.NewRow();
            clsDivision cltDivision = new clsDivision();
            clsTempWPKUpdate cltTempWPKUpdate = new clsTempWPKUpdate();

            //Unsure if this has been saved as temporarily the Division in the Local DB may not exist.
            if (cltDivision.GetDivisionRow(objResult.intLocalID, ref dtDivision) == true)
            {
                blnOk = SetRecordAsSubmittedToPortal(objResult, dtDivision, ref lsBLLMessage);
                return blnOk;
            }

            // The string "Division" is later spliced into tblDivision, lngWPKDivision and
            // lngPKDivision by ProcessTempWPKUpdate, so it must match the table name exactly.
            cltTempWPKUpdate.SaveToTempTableToProcessLater(objResult, "Division", ref lsBLLMessage);            
            return blnOk;
        }

        /// <summary>
        /// Called only after GetDivisionRow returned true, so dtDivision[0] is expected to exist.
        /// Both columns are set on that row and saved in one UpdateRow call. For example, a result
        /// with intWPK 812 sets lngWPKDivision to 812 and marks the row SubmittedToPortal.
        /// </summary>
        private bool SetRecordAsSubmittedToPortal(clsResult objResult, DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable dtDivision, ref List<clsBLLMessage> lsBLLMessage)
        {

            DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drDivision = (DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow)dtDivision.NewRow();
            clsDivision cltDivision = new clsDivision();

            drDivision = dtDivision[0];
            drDivision.lngWPKDivision = (int)objResult.intWPK;
            drDivision.lngenmPortalStatus = (int)BRASAVEL.clsEnum.enmPortalStatus.SubmittedToPortal;

            return cltDivision.UpdateRow(drDivision, ref lsBLLMessage);
        }

        #region Webservice helper methods
        /// <summary>
        /// Explicit-key variant used outside the result loop. It saves through SaveRow and discards
        /// the PK reported for an insert. A local PK with no row returns false without a message
        /// and without queuing anything for later.
        /// </summary>
        public bool SetPortalDivisionAsSubmitted(int vlngPK, long vlngWPK, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDivision cltDivision = new clsDivision();

            DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable dtLocalDivision = new DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable();
            DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drLocalDivision;
            int intPKRowJustInserted=0;

            try
            {
                if (cltDivision.GetDivisionRow(vlngPK, ref dtLocalDivision))
                {
                    drLocalDivision = (DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow)dtLocalDivision.Rows[0];
                    drLocalDivision.lngWPKDivision = (int)vlngWPK;
                    drLocalDivision.lngenmPortalStatus = (int)BRASAVEL.clsEnum.enmPortalStatus.SubmittedToPortal;

                    blnOK = cltDivision.SaveRow(drLocalDivision, ref intPKRowJustInserted, ref rlsBLLMessage);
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
        /// Returns the DAL's bool and leaves rdtPortalDivision filled by it. SqlException and other
        /// exceptions both propagate with their original stack, so the false assignments before
        /// throw; never reach the caller.
        /// </summary>
        public bool GetPortalDivisionRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalDivision.vwPortalDivisionDataTable rdtPortalDivision)
        {
            bool blnOK = true;
            clsDALPortalDivision cltDALPortalDivision = new clsDALPortalDivision();

            try
            {
                blnOK = cltDALPortalDivision.SelectRowsPendingUpload(enmPortalRowStatus, ref rdtPortalDivision);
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

        /// <summary>
        /// Same contract as GetPortalDivisionRowsPendingUpload. The row selection lives entirely in
        /// the DAL's SelectRowsPendingUploadWhereParentSent query.
        /// </summary>
        public bool GetPortalDivisionRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalDivision.vwPortalDivisionDataTable rdtPortalDivision)
        {
            bool blnOK = true;
            clsDALPortalDivision cltDALPortalDivision = new clsDALPortalDivision();

            try
            {
                blnOK = cltDALPortalDivision.SelectRowsPendingUploadWhereParentSent(enmPortalRowStatus, ref rdtPortalDivision);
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

        /// <summary>
        /// vlngFKCompany is passed through unchanged to the DAL, so any company filtering happens
        /// there.
        /// </summary>
        public bool GetPortalDivisionRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalDivision.vwPortalDivisionDataTable rdtPortalDivision)
        {
            bool blnOK = true;
            clsDALPortalDivision cltDALPortalDivision = new clsDALPortalDivision();

            try
            {
                blnOK = cltDALPortalDivision.SelectRowsPendingUploadByCompany(enmPortalRowStatus, vlngFKCompany, ref rdtPortalDivision);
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
