/*
 * Synchronises local payroll data with a web portal by sending records through clsWebApi and
 * reconciling the portal's replies with local tracking tables. A connection is activated first,
 * and a first-time sync pushes database-level records before companies. The recurring sync in
 * SubmitAllRecordsRequiringSync runs in a fixed order: it applies pending local web-key updates,
 * creates and updates database-level records, sends back-processed keys, creates new records per
 * company, updates existing records once downloaded updates are processed, and finally sends
 * deletions. Back-process and delete work is queued as temp sync rows, and each row is removed
 * only after the portal reports it as not failed. Errors are added to the caller's message list
 * rather than thrown, except for missing arguments.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Newtonsoft.Json;

using CyteFen;

using GalneRen;

using BRASAVEL;
using BRASAVEL.Classes.WebAPI.Complex;
using BRASAVEL.Classes.WebAPI.Responses;

using DORVAVO.Datasets.Standard;

using GalneRen.WebResponse.Enums;
using GalneRen.Portal.Enums;
using GalneRen.Payroll.Enums;
using Action = GalneRen.WebResponse.Enums.Action;

namespace CyteFen.Complex
{
    public partial class clsSync
    {
        /// <summary>
        /// PUTs the connection code to the auth API and returns true only when the transport call
        /// succeeds and the returned enum string is exactly "SUCCESS"; any other status adds an
        /// Activation Error message and returns false.
        /// </summary>
        public bool ActivatePortalConnection(int lngFKSoftwareSubmittingUser, string strConnectionCode, ref List<clsBLLMessage> rlsMessages)
        {
            // A zero user key is rejected before any network call; every submit path in this class
            // repeats this guard.
            if (lngFKSoftwareSubmittingUser == 0) { throw new ArgumentNullException("FK User is not provided."); }

            if (string.IsNullOrEmpty(strConnectionCode))
            {
                throw new ArgumentNullException("Connection code is null.");
            }

            bool blnReturn = true;

            // The product id is fixed at 1 in the query string, and no separator is inserted, so
            // the final URI depends on how GetAuthAPIURI ends.
            string strURI = clsWebApi.GetAuthAPIURI() + "ProductConnection/Activate?intWFKProduct=1";

            string strResponse = "";
            string strEnum = "";

            if (clsWebApi.SubmitObjectToPortal(strConnectionCode, lngFKSoftwareSubmittingUser, strURI, Action.PUT, ref strResponse, ref strEnum, ref rlsMessages))
            {
                // The response is deserialized before the status check so that its first result
                // message can explain a non-success status; that branch reads lsResult[0] and so
                // relies on the portal returning at least one result.
                clsResultResponse objResultResponse = JsonConvert.DeserializeObject<clsResultResponse>(strResponse);
                
                if (strEnum != "SUCCESS")
                {
                    rlsMessages.Add(new clsBLLMessage("Activation Error", "", objResultResponse.lsResult[0].strMessage, clsEnum.enmMessageType.Error));
                    blnReturn = false;
                }
            }
            else
            {
                blnReturn = false;
            }

            return blnReturn;
        }


        /// <summary>
        /// Runs the database-level creation first and stops at its failure, because company records
        /// are created only after the records they depend on exist on the portal.
        /// </summary>
        public bool FirstTimeSyncOfAllCompaniesAfterActivation(bool blnDetailedOutputLog, int lngFKSoftwareSubmittingUser, ref List<clsBLLMessage> lsMessages)
        {
            if (lngFKSoftwareSubmittingUser == 0) { throw new ArgumentNullException("FK User is not provided."); }
            
            // Submit all non database level payroll system and portal records that have not been submitted.
            if (!CreateDBLevelRecordsOnPortal(blnDetailedOutputLog, lngFKSoftwareSubmittingUser, ref lsMessages))
                return false;

            // Companies are created using the SendAndCreate row status, and this call's result
            // becomes the method's result.
            return CreateComplexCompaniesOnPortal(PortalRowStatus.SendAndCreate, lngFKSoftwareSubmittingUser, ref lsMessages);
        }

        // Update the local WPK values based on submissions that have not been processed.
        public bool UpdateLocalWPKUpdatesThatRequireProcessing(ref List<clsBLLMessage> rlsMessages)
        {
            bool blnReturn = true;

            clsTempWPKUpdate objTempWPKUpdate = new clsTempWPKUpdate();
            dstTempWPKUpdate.tblTempWPKUpdateDataTable dtTempWPKUpdate = new dstTempWPKUpdate.tblTempWPKUpdateDataTable();

            if (objTempWPKUpdate.GetRowsByEnumProcessState((int)clsEnum.enmTempWPKUpdateProcessState.NotProcessed, ref dtTempWPKUpdate))
            {
                // The loop continues past a failing row, so one bad key does not block the others,
                // but any single failure makes the method return false.
                foreach (dstTempWPKUpdate.tblTempWPKUpdateRow Row in dtTempWPKUpdate.Rows)
                {
                    if (!objTempWPKUpdate.ProcessTempWPKUpdate(Row, ref rlsMessages))
                    {
                        // The message carries both the web key and the local key so the row that
                        // failed can be found.
                        rlsMessages.Add(new clsBLLMessage("Web ID Update Error", "WPK = " + Row.lngWebPrimaryKey.ToString() + " | PK = " +
                                                         Row.lngLocalPrimaryKey.ToString(),
                                                         "Error updating the web ID for " + Row.strEntityName + ".", clsEnum.enmMessageType.Error));
                        blnReturn = false;
                    }
                }
            }

            return blnReturn;
        }

        /// <summary>
        /// Uploads one company's new records in dependency order: company, then company-level
        /// entities, then employee, then employee-level entities, then pay. The first failing stage
        /// adds a suspension message naming the company and ends the method, so later stages never
        /// run on top of missing parents.
        /// </summary>
        public bool SubmitNewRecordsForCompanyToPortal(int intPKCompany, int intWPKCompany, string strCompanyName, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages, bool blnSubmitPayslips=true)
        {
            if (vlngFKSoftwareSubmittingUser == 0) { 
                throw new ArgumentNullException("FK User is not provided."); 
            }

            // Create the Company and Group Level Entities #########################################################
            if (!CreateComplexCompanyOnPortal(intPKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages, ref intWPKCompany))
            {
                rlsMessages.Add(new clsBLLMessage("Upload Error", "Company: " + strCompanyName, "Upload of company " + strCompanyName + " has been suspended due to the errors above. Please correct these errors and then resubmit this company.", clsEnum.enmMessageType.Error));
                return false;
            }


            if (!CreateAllRemainingCompanyEntities(intPKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                rlsMessages.Add(new clsBLLMessage("Upload Error", "Company: " + strCompanyName, "Upload of company " + strCompanyName + " has been suspended due to the errors above. Please correct these errors and then resubmit this company.", clsEnum.enmMessageType.Error));
                return false;
            }
            
            // Create the Employee Level Entities #########################################################
            if (!CreateComplexEmployeeOnPortal(intPKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                rlsMessages.Add(new clsBLLMessage("Upload Error", "Company: " + strCompanyName, "Upload of company " + strCompanyName + " has been suspended due to the errors above. Please correct these errors and then resubmit this company.", clsEnum.enmMessageType.Error));
                return false;
            }



            if (!CreateAllRemainingEmployeeEntities(intPKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                rlsMessages.Add(new clsBLLMessage("Upload Error", "Company: " + strCompanyName, "Upload of company " + strCompanyName + " has been suspended due to the errors above. Please correct these errors and then resubmit this company.", clsEnum.enmMessageType.Error));
                return false;
            }

            // Create the Pay Level Entities #########################################################
            if (blnSubmitPayslips)
            {
                if (!CreateComplexPayOnPortal(intPKCompany, intWPKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
                {
                    rlsMessages.Add(new clsBLLMessage("Upload Error", "Company: " + strCompanyName, "Upload of company " + strCompanyName + " has been suspended due to the errors above. Please correct these errors and then resubmit this company.", clsEnum.enmMessageType.Error));
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Mirrors the create sequence for changed records, using the same stage order and the same
        /// stop-on-first-failure rule, except that the pay stage always runs.
        /// </summary>
        private bool SubmitUpdatedRecordsForCompanyToPortal(int intPKCompany, int intWPKCompany, string strCompanyName, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            if (vlngFKSoftwareSubmittingUser == 0) { 
                throw new ArgumentNullException("FK User is not provided."); 
            }

            // Update the Comapny Level
            if (!UpdateComplexCompanyOnPortal(intPKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                rlsMessages.Add(new clsBLLMessage("Update Error", "Company: " + strCompanyName, "Update of company " + strCompanyName + " has been suspended due to the errors above. Please correct these errors and then resubmit this company.", clsEnum.enmMessageType.Error));
                return false;
            }

            if (!UpdateAllRemainingCompanyEntities(intPKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                rlsMessages.Add(new clsBLLMessage("Update Error", "Company: " + strCompanyName, "Update of company " + strCompanyName + " has been suspended due to the errors above. Please correct these errors and then resubmit this company.", clsEnum.enmMessageType.Error));
                return false;
            }

            // Update the Employee Level Entities
            if (!UpdateComplexEmployeeOnPortal(intPKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                rlsMessages.Add(new clsBLLMessage("Update Error", "Company: " + strCompanyName, "Update of company " + strCompanyName + " has been suspended due to the errors above. Please correct these errors and then resubmit this company.", clsEnum.enmMessageType.Error));
                return false;
            }

            if (!UpdateAllRemainingEmployeeEntities(intPKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                rlsMessages.Add(new clsBLLMessage("Update Error", "Company: " + strCompanyName, "Update of company " + strCompanyName + " has been suspended due to the errors above. Please correct these errors and then resubmit this company.", clsEnum.enmMessageType.Error));
                return false;
            }

            // Note that for updated records we simply re-submit payslips for every established pay period
            if (!CreateComplexPayOnPortal(intPKCompany, intWPKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                rlsMessages.Add(new clsBLLMessage("Update Error", "Company: " + strCompanyName, "Update of company " + strCompanyName + " has been suspended due to the errors above. Please correct these errors and then resubmit this company.", clsEnum.enmMessageType.Error));
                return false;
            }

            return true;
        }

         /// <summary>
         /// Reports true when no temp update rows are in the None state across all companies; if
         /// the lookup itself returns false, the result also stays true.
         /// </summary>
         private bool IsTempUpdateProcessComplete()
        {
            bool blnReturn = true;

            clsTempUpdate objTempUpdate = new clsTempUpdate();
            dstTempUpdate.tblTempUpdateDataTable dtTempUpdate = new dstTempUpdate.tblTempUpdateDataTable();

            if (objTempUpdate.GetTempUpdateRowsByenmProcessState(GalneRen.Payroll.Enums.SyncProcessState.None, ref dtTempUpdate))
            {
                if (dtTempUpdate.Rows.Count > 0)
                {
                    blnReturn = false;
                }
            }

            return blnReturn;
        }

        /// <summary>
        /// Same check as IsTempUpdateProcessComplete, but only counts rows whose parent is the
        /// "Company" entity with the given local key.
        /// </summary>
        private bool IsTempUpdateProcessCompleteForCompany( int lngPKCompany)
        {
            bool blnReturn = true;

            clsTempUpdate objTempUpdate = new clsTempUpdate();
            dstTempUpdate.tblTempUpdateDataTable dtTempUpdate = new dstTempUpdate.tblTempUpdateDataTable();

            if (objTempUpdate.GetTempUpdateRowsByenmProcessStateAndParent("Company", lngPKCompany, SyncProcessState.None, ref dtTempUpdate))
            {
                if (dtTempUpdate.Rows.Count > 0)
                {
                    blnReturn = false;
                }
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads every temp sync row queued for back-processing and contacts the portal only when
        /// at least one row exists.
        /// </summary>
        private bool SubmitBackProcessedRecordsToPortal(bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            if (vlngFKSoftwareSubmittingUser == 0) { throw new ArgumentNullException("FK User is not provided."); }

            // rlsMessages is passed in, but this lookup adds no messages of its own.
            dstTempSync.tblTempSyncDataTable dtTempSync = GetTempSyncBackProcessedRows(ref rlsMessages);

            if (dtTempSync.Rows.Count > 0)
            {
                BackProcessRowsOnPortal(dtTempSync, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages);
            }
            return true;
        }

        /// <summary>
        /// Company-scoped variant that selects back-process rows by the company's web key instead
        /// of taking all of them.
        /// </summary>
        private bool SubmitBackProcessedRecordsToPortalByWFKCompany(int lngWFKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            if (vlngFKSoftwareSubmittingUser == 0) { throw new ArgumentNullException("FK User is not provided."); }

            dstTempSync.tblTempSyncDataTable dtTempSync = GetTempSyncBackProcessedRowsByWFKCompany(lngWFKCompany, ref rlsMessages);

            if (dtTempSync.Rows.Count > 0)
            {
                BackProcessRowsOnPortal(dtTempSync, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages);
            }
            return true;
        }

        /// <summary>
        /// Loads every temp sync row queued for deletion and sends them in one batch only when at
        /// least one row exists.
        /// </summary>
        private bool SubmitDeletedRecordsToPortal(bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            if (vlngFKSoftwareSubmittingUser == 0) { throw new ArgumentNullException("FK User is not provided."); }

            dstTempSync.tblTempSyncDataTable dtTempSync = GetTempSyncDeletedRows(ref rlsMessages);

            if (dtTempSync.Rows.Count > 0)
            {
                DeleteRowsOnPortal(dtTempSync, false, vlngFKSoftwareSubmittingUser, ref rlsMessages);
            }
            return true;
        }

        /// <summary>
        /// Company-scoped variant that selects delete rows by the company's web key.
        /// </summary>
        private bool SubmitDeletedRecordsToPortalByWFKCompany(int lngWFKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            if (vlngFKSoftwareSubmittingUser == 0) { throw new ArgumentNullException("FK User is not provided."); }

            dstTempSync.tblTempSyncDataTable dtTempSync = GetTempSyncDeletedRowsByWFKCompany(lngWFKCompany, ref rlsMessages);

            if (dtTempSync.Rows.Count > 0)
            {
                DeleteRowsOnPortal(dtTempSync, false, vlngFKSoftwareSubmittingUser, ref rlsMessages);
            }
            return true;
        }

        /// <summary>
        /// Sends the web keys of all queued rows in one PUT to Pay/BackProcessPay. Only a "SUCCESS"
        /// status leads to reconciling the returned results against the temp sync table. On any
        /// other status, or a failed transport call, no rows are removed here, so they are picked
        /// up again on the next sync.
        /// </summary>
        private bool BackProcessRowsOnPortal(dstTempSync.tblTempSyncDataTable dtTempSync, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            bool blnReturn = true;

            string strResponse = "";
            string apiURI = clsWebApi.GetAPIURI() + "/Pay/BackProcessPay";
            string strEnum = "";

            long lngRecordPK;

            List<clsResult> lsResults = new List<clsResult>();
            clsUserSession objUserSession = new clsUserSession();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            object objObject = new object();

            // Only web keys are sent, so the local rows to remove are identified later from each
            // result's key plus the entity name taken from its message.
            List<long> dcRequestList = PopulateBackProcessRequestList(dtTempSync);

            if (dcRequestList.Count > 0)
            {
                if (clsWebApi.SubmitObjectToPortal(dcRequestList, vlngFKSoftwareSubmittingUser, apiURI, Action.PUT, ref strResponse, ref strEnum, ref rlsMessages))
                {
                    clsResultResponse objResultResponse = JsonConvert.DeserializeObject<clsResultResponse>(strResponse);
                    lsResults = objResultResponse.lsResult;

                    if (strEnum != "SUCCESS")
                    {
                        blnReturn = false;
                    }
                    else
                    {
                        RemoveTempSyncRows(lsResults, ref rlsMessages);
                    }
                }
                else
                {
                    blnReturn = false;
                }
            }

            return blnReturn;
        }

        /// <summary>
        /// Turns each queued row into a delete request and PUTs the batch to Generic/DeleteRecords;
        /// on "SUCCESS" the confirmed rows are removed locally, exactly as in
        /// BackProcessRowsOnPortal.
        /// </summary>
        private bool DeleteRowsOnPortal(dstTempSync.tblTempSyncDataTable dtTempSync, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            bool blnReturn = true;

            string strResponse = "";
            string apiURI = clsWebApi.GetAPIURI() + "/Generic/DeleteRecords";
            string strEnum = "";

            long lngRecordPK;

            List<clsResult> lsResults = new List<clsResult>();
            clsUserSession objUserSession = new clsUserSession();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            object objObject = new object();

            List<clsDeleteRequest> dcRequestList = PopulateDeleteRequestList(dtTempSync);

            if (dcRequestList.Count > 0)
            {
                if (clsWebApi.SubmitObjectToPortal(dcRequestList, vlngFKSoftwareSubmittingUser, apiURI, Action.PUT, ref strResponse, ref strEnum, ref rlsMessages))
                {
                    clsResultResponse objResultResponse = JsonConvert.DeserializeObject<clsResultResponse>(strResponse);
                    lsResults = objResultResponse.lsResult;

                    if (strEnum != "SUCCESS")
                    {
                        blnReturn = false;
                    }
                    else
                    {
                        RemoveTempSyncRows(lsResults, ref rlsMessages);
                    }
                }
                else
                {
                    blnReturn = false;
                }
            }

            return blnReturn;
        }

        /// <summary>
        /// Builds one request per row from its web key and a table name made by prefixing the
        /// entity name; for example, entity "Employee" with web key 42 becomes intWPK 42 and
        /// strTableName "tblEmployee".
        /// </summary>
        private List<clsDeleteRequest> PopulateDeleteRequestList(dstTempSync.tblTempSyncDataTable dtTempSync)
        {
            clsDeleteRequest dcDeleteRequest = new clsDeleteRequest();
            List<clsDeleteRequest> dcRequestList = new List<clsDeleteRequest>();

            foreach (dstTempSync.tblTempSyncRow Row in dtTempSync)
            {
                // A new object is created for every row; reusing one instance would leave every
                // list entry pointing at the same request holding the last row's values.
                dcDeleteRequest = new clsDeleteRequest();
                dcDeleteRequest.intWPK = Row.lngWebPrimaryKey;
                dcDeleteRequest.strTableName = "tbl" + Row.strEntityName;
                dcRequestList.Add(dcDeleteRequest);
            }

            return dcRequestList;
        }

        /// <summary>
        /// Collects the rows' web keys in table order; duplicates in the table are sent as
        /// duplicates.
        /// </summary>
        private List<long> PopulateBackProcessRequestList(dstTempSync.tblTempSyncDataTable dtTempSync)
        {
            clsDeleteRequest dcDeleteRequest = new clsDeleteRequest();
            List<long> dcRequestList = new List<long>();

            long lngWPK;

            foreach (dstTempSync.tblTempSyncRow Row in dtTempSync)
            {
                lngWPK = Row.lngWebPrimaryKey;
                dcRequestList.Add(lngWPK);
            }

            return dcRequestList;
        }

        /// <summary>
        /// Handles the portal's per-record results: a Failed result adds its message and leaves its
        /// temp row in place for a retry, while any other status deletes the matching temp row. A
        /// null result list does nothing.
        /// </summary>
        private void RemoveTempSyncRows(List<clsResult> lsResults, ref List<clsBLLMessage> lsBLLMessage)
        {
            clsTempSync objTempSync = new clsTempSync();

            if (lsResults != null)
            {
                foreach (clsResult objResult in lsResults)
                {
                    if (objResult.enmStatus == RecordStatus.Failed)
                    {
                        lsBLLMessage.Add(new clsBLLMessage("Upload Error", "TempSync", objResult.strMessage, clsEnum.enmMessageType.Error));
                    }
                    else {
                        DeleteTempSyncRowThatHasBeenDeletedOnPortal(objResult, ref lsBLLMessage);
                    }
                }
            }
        }

        /// <summary>
        /// Finds the local temp row by the result's web key together with the entity name parsed
        /// from the result message, because web keys alone may repeat across entity types.
        /// </summary>
        private void DeleteTempSyncRowThatHasBeenDeletedOnPortal(clsResult objResult, ref List<clsBLLMessage> lsBLLMessage)
        {
            clsTempSync objTempSync = new clsTempSync();

            string strEntityName = GetEntityNameFromResult(objResult);

            if (!objTempSync.DeleteRowByWPKAndEntity(objResult.intWPK, strEntityName))
            {
                // A failed local delete is reported but does not stop the remaining results from
                // being processed.
                lsBLLMessage.Add(new clsBLLMessage("Error deleting local record.", "TempSync", objResult.strMessage, clsEnum.enmMessageType.Error));
            }
        }

        /// <summary>
        /// Returns the first space-separated word of the result message; for example, "Employee
        /// record deleted" gives "Employee". A null or empty message throws, and that exception
        /// leaves RemoveTempSyncRows, so results after it are not handled.
        /// </summary>
        private string GetEntityNameFromResult(clsResult objResult)
        {
            if (string.IsNullOrEmpty(objResult.strMessage))
            {
                throw new ArgumentNullException("Delete result message null");
            }

            // The split is on single spaces, so a message that starts with a space yields an empty
            // entity name.
            string[] strMessageArray = objResult.strMessage.Split(new char[]{' '});
            
            return strMessageArray[0].ToString();
        }

        /// <summary>
        /// Syncs every company flagged SyncWithPortal; when none are flagged, it adds an error and
        /// returns false without contacting the portal.
        /// </summary>
        public bool UploadAllRecordsRequiringSynchronisation(bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            bool blnReturn = true;

            // Get the companies that have been flagged for synchronisation
            dstCompany.tblCompanyDataTable dtCompany = GetCompaniesFlaggedAsRequiringSynchronisation(ref rlsMessages);

            if (dtCompany.Rows.Count == 0)
            {
                rlsMessages.Add(new clsBLLMessage("Upload Error", "", "No companies have been configured for portal synchronisation.", clsEnum.enmMessageType.Error));
                return false;
            }

            blnReturn = SubmitAllRecordsRequiringSync(dtCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages);

            return blnReturn;
        }

        /// <summary>
        /// Syncs one company by local key. The row must load and must not be set to DoNotSync; any
        /// other synchronisation value is accepted.
        /// </summary>
        public bool UploadAllRecordsRequiringSynchronisationByCompany(int lngPKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            bool blnReturn = true;

            // Get the companies that have been flagged for synchronisation
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            clsCompany objCompany = new clsCompany();

            if (!objCompany.GetCompanyRow(lngPKCompany, ref dtCompany))
            {
                rlsMessages.Add(new clsBLLMessage("Database Error", "", "Company where synchronisation requested not returned from local database.", clsEnum.enmMessageType.Error));
                return false;
            }
            
            // Reads the first row once GetCompanyRow reports success, so it relies on that call
            // returning at least one row.
            if (dtCompany[0].lngenmPortalSynchronisation == (int)PortalSynchronisation.DoNotSync)
            {
                rlsMessages.Add(new clsBLLMessage("Upload Error", "", dtCompany[0].strCompanyName + " has not been configured for portal synchronisation.", clsEnum.enmMessageType.Error));
                return false;
            }

            blnReturn = SubmitAllRecordsRequiringSync(dtCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages);

            return blnReturn;
        }

        /// <summary>
        /// Runs the full upload for the given companies. Database-level create and update failures
        /// end the run at once, because later records depend on them. Failures in later stages only
        /// set the result to false, so the remaining companies and stages still run. If pending
        /// web-key updates fail, nothing is uploaded.
        /// </summary>
        private bool SubmitAllRecordsRequiringSync(dstCompany.tblCompanyDataTable dtCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            bool blnReturn = true;

            // Update the local WPK values based on submissions that have not been processed.
            // This ensures that our local data will match with the server
            if (UpdateLocalWPKUpdatesThatRequireProcessing(ref rlsMessages))
            {
                // *	1)	There needs to be a DB level sync of Clients, Users, Charts of Accounts, and Timesheet Periods before any records at this level are copied onto the portal. ######
                if (!CreateDBLevelRecordsOnPortal(vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
                {
                    return false;
                }

                // *	2)	There needs to be a DB level update of any updated Clients, Users, Charts of Accounts, and Timesheet Periods before any records at this level are copied onto the portal. #######
                if (!UpdateDBLevelRecordsOnPortal(vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
                {
                    return false;
                }

                //***** Submit back the local Web IDs of records ########################################
                if (!SubmitBackProcessedRecordsToPortal(vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
                {
                    blnReturn = false;
                }

                //***** Handle all new records ########################################
                // Synchronise companies one at a time
                foreach (dstCompany.tblCompanyRow Row in dtCompany.Rows)
                {
                    if (!SubmitNewRecordsForCompanyToPortal((int) Row.lngPKCompany, (int)Row.lngWPKCompany, Row.strCompanyName, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
                    {
                        blnReturn = false;
                    }
                }

                // Before we submit changes we need to ensure that the server and local records match...
                // When we update a local record we have to flag it as updated so that we remeber to
                // back process the updated local Web ID back to the server once we re-sync.
                // This means that all updated local records must be re-synchronised before submitting further updates
                if (!IsUpdateProcessComplete(dtCompany))
                {
                    rlsMessages.Add(new clsBLLMessage("Error", "Upload Changes", "Downloaded updates must be processed before local changes can be uploaded to the Cytefen!", clsEnum.enmMessageType.Error));
                    blnReturn = false;
                }
                else
                {
                    //***** Handle Update Process ########################################
                    // Synchronise companies one at a time
                    foreach (dstCompany.tblCompanyRow Row in dtCompany.Rows)
                    {
                        if (!SubmitUpdatedRecordsForCompanyToPortal((int)Row.lngPKCompany, (int)Row.lngWPKCompany, Row.strCompanyName, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
                        {
                            blnReturn = false;
                        }
                    }
                }

                //***** Handle all deleted records############################
                // Submit the deleted rows .
                if (!SubmitDeletedRecordsToPortal(vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
                {
                    blnReturn = false;
                }
            }
            else
            {
                blnReturn = false;
            }

            return blnReturn;
        }

        /// <summary>
        /// Chooses the scope of the pending-update check: exactly one company row gives a check for
        /// that company only, as in the by-company path, while any other count, including zero,
        /// checks all companies.
        /// </summary>
        private bool IsUpdateProcessComplete(dstCompany.tblCompanyDataTable dtCompany)
        {
            if (dtCompany.Rows.Count == 1)
            {
                return IsTempUpdateProcessCompleteForCompany(dtCompany[0].lngPKCompany);
            }
            else {
                return IsTempUpdateProcessComplete();
            }
        }

        /// <summary>
        /// Returns every temp sync row marked for the Delete operation, as filled by the lookup;
        /// callers act only when it has rows.
        /// </summary>
        private dstTempSync.tblTempSyncDataTable GetTempSyncDeletedRows(ref List<clsBLLMessage> rlsMessages)
        {
            clsTempSync objTempSync = new clsTempSync();
            dstTempSync.tblTempSyncDataTable dtTempSync = new dstTempSync.tblTempSyncDataTable();

            objTempSync.SelectByEnumOperation((int)TempSyncOperation.Delete, ref dtTempSync);

            return dtTempSync;
        }

        /// <summary>
        /// Same as GetTempSyncDeletedRows, restricted to rows matched by the given company web key.
        /// </summary>
        private dstTempSync.tblTempSyncDataTable GetTempSyncDeletedRowsByWFKCompany(int lngWFKCompany, ref List<clsBLLMessage> rlsMessages)
        {
            clsTempSync objTempSync = new clsTempSync();
            dstTempSync.tblTempSyncDataTable dtTempSync = new dstTempSync.tblTempSyncDataTable();

            objTempSync.SelectRowsForEntityByOperationAndWPK(lngWFKCompany, TempSyncOperation.Delete, ref dtTempSync);

            return dtTempSync;
        }

        /// <summary>
        /// Returns every temp sync row marked for the Backprocess operation.
        /// </summary>
        private dstTempSync.tblTempSyncDataTable GetTempSyncBackProcessedRows(ref List<clsBLLMessage> rlsMessages)
        {
            clsTempSync objTempSync = new clsTempSync();
            dstTempSync.tblTempSyncDataTable dtTempSync = new dstTempSync.tblTempSyncDataTable();

            objTempSync.SelectByEnumOperation((int)TempSyncOperation.Backprocess, ref dtTempSync);

            return dtTempSync;
        }

        /// <summary>
        /// Same as GetTempSyncBackProcessedRows, restricted to rows matched by the given company
        /// web key.
        /// </summary>
        private dstTempSync.tblTempSyncDataTable GetTempSyncBackProcessedRowsByWFKCompany(int lngWFKCompany, ref List<clsBLLMessage> rlsMessages)
        {
            clsTempSync objTempSync = new clsTempSync();
            dstTempSync.tblTempSyncDataTable dtTempSync = new dstTempSync.tblTempSyncDataTable();

            objTempSync.SelectRowsForEntityByOperationAndWPK(lngWFKCompany, TempSyncOperation.Backprocess, ref dtTempSync);

            return dtTempSync;
        }

        /// <summary>
        /// Returns the companies whose portal synchronisation setting is SyncWithPortal; an empty
        /// table means none are configured.
        /// </summary>
        private dstCompany.tblCompanyDataTable GetCompaniesFlaggedAsRequiringSynchronisation(ref List<clsBLLMessage> rlsMessages)
        {
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            objCompany.GetRowsByEnumPortalSynchronisation((int)PortalSynchronisation.SyncWithPortal, ref dtCompany);

            return dtCompany;
        }

        /// <summary>
        /// Gathers all database-level entities not yet submitted into one DbEntityComplete, POSTs
        /// it to DbLevel/CreateDbEntities, writes the returned web keys back locally, and then lets
        /// DetermineDbLevelReturnValue judge the status and result. On every other path, the
        /// initial true is returned.
        /// </summary>
        private bool CreateDBLevelRecordsOnPortal(bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<clsBLLMessage> rlsMessages)
        {
            bool blnReturn = true;

            string strResponse = "";
            string apiURI = clsWebApi.GetAPIURI() + "DbLevel/CreateDbEntities";
            string strEnum = "";

            clsUserSession objUserSession = new clsUserSession();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            object objObject = new object();

            DbEntityComplete objDbEntityComplete = new DbEntityComplete();

            if (GetDbEntitiesNotSubmitted(PortalRowStatus.SendAndCreate, ref objDbEntityComplete))
            {
                // The object is passed by reference to GetDbEntitiesNotSubmitted, so it is checked
                // again before it is serialized.
                if (objDbEntityComplete != null)
                {
                    if (clsWebApi.SubmitObjectToPortal(objDbEntityComplete, vlngFKSoftwareSubmittingUser, apiURI, Action.POST, ref strResponse, ref strEnum, ref rlsMessages))
                    {
                        DbEntityCompleteResult objDbEntityCompleteResult = JsonConvert.DeserializeObject<DbEntityCompleteResult>(strResponse);
                        
                        // Web keys are applied before the status is judged, so whatever keys the
                        // response carries are stored locally even when the overall status is not
                        // success.
                        UpdateWebPrimaryKeys(objDbEntityCompleteResult, ref rlsMessages);

                        blnReturn = DetermineDbLevelReturnValue(strEnum, objDbEntityCompleteResult);
                    }
                }
            }
            return blnReturn;
        }
    }
}
