/*
 * Downloads pending field changes from the portal web API and stores each one as a local
 * temp-update row. It then reports back which changes were taken. Later it accepts or rejects
 * those local rows and records the outcome. Both Return entry points share PollForTempUpdates,
 * which does a GET of a JSON list and deserializes it. For each item whose table and field exist
 * locally, it builds and saves a row and stamps the item through UpdatePortalTempUpdateValues;
 * after the loop the whole list is sent back in one PUT. ProcessTempUpdateRow handles one local
 * row and queues a TempUpdateProcessState through BuildlsTempUpdateProcessState; callers can then
 * send that list to the portal or apply it to local rows.
 */
using System;
using System.Collections.Generic;
using System.Net;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using BRASAVEL;
using BRASAVEL.Classes.WebAPI.Standard;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll.Enums;
using GalneRen.Portal.Enums;
using GalneRen.WebResponse.Enums;
using CyteFen;

namespace CyteFen.Standard
{
    public class clsTempUpdate
    {

        /// <summary>
        /// Pairs a portal temp-update key with the portal-side state it should move to;
        /// BuildlsTempUpdateProcessState creates these, and the two UpdateListOf methods consume
        /// lists of them.
        /// </summary>
        public class TempUpdateProcessState
        {
            private Int64 _lngWFKTempUpdate;
            private PortalProcessState _lngenmPortalProcessState;

            public Int64 lngWFKTempUpdate { get => _lngWFKTempUpdate; set => _lngWFKTempUpdate = value; }
            public PortalProcessState lngenmPortalProcessState { get => _lngenmPortalProcessState; set => _lngenmPortalProcessState = value; }
        }


        public void ReturnTempUpdatesFromPortal(Int32 lngFKUser, ref List<clsBLLMessage> rlsMessage)
        {

            // The state goes in as its integer value in the path, so the portal is asked only for
            // updates whose process state equals SyncProcessState.None.
            string strTempUpdatesURL = clsWebApi.GetAPIURI() + "TempUpdate/GetTempUpdatesByenmProcessState/" + (int)SyncProcessState.None;

            PollForTempUpdates(strTempUpdatesURL, lngFKUser, ref rlsMessage);

        }

        public void ReturnTempUpdatesFromPortalForCompany(Int32 lngWFKCompany, Int32 lngFKUser, ref List<clsBLLMessage> rlsMessage)
        {

            // Companies already migrated for portal synchronisation are skipped entirely: no
            // request is made and nothing is added to rlsMessage here.
            if (BRASAVEL.clsCompany.IsCompanyAlreadyMigratedForPortalSynchronise(lngWFKCompany, ref rlsMessage))
            {
            }
            else
            {
                string strTempUpdatesURL = clsWebApi.GetAPIURI() + "TempUpdate/GetTempUpdatesByenmProcessStateAndCompany?intenmProcessState=" + (int)SyncProcessState.None + "&intWPKCompany=" + lngWFKCompany;

                PollForTempUpdates(strTempUpdatesURL, lngFKUser, ref rlsMessage);

            }

        }

        private void PollForTempUpdates(string strTempUpdatesURL, Int32 lngFKUser, ref List<clsBLLMessage> rlsMessage)
        {

            string strJSON = "";
            string strTempUpdateURL = strTempUpdatesURL;
            string strPostTempUpdateURL = clsWebApi.GetAPIURI() + "TempUpdate/Put/";
            string strTempUpdate = "";
            string strResult = "";

            List<BRASAVEL.Classes.WebAPI.Standard.clsTempUpdate> lsClsTempUpdate = new List<BRASAVEL.Classes.WebAPI.Standard.clsTempUpdate>();
            dstTempUpdate.tblTempUpdateDataTable dtTempUpdate = new dstTempUpdate.tblTempUpdateDataTable();
            dstTempUpdate.tblTempUpdateRow drTempUpdate;
            BRASAVEL.clsTempUpdate objBLLTempUpdate = new BRASAVEL.clsTempUpdate();
            Int32 lngPKTempUpdateOut = 0;
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

            PortalFieldExistsInLocalDB lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.None;

            try
            {
                // ReturnObjectFromPortal fills strJSON by ref; when it returns false nothing below
                // runs, and no message is added beyond whatever that call puts in rlsMessage.
                if (clsWebApi.ReturnObjectFromPortal(ref strJSON, lngFKUser, strTempUpdateURL, GalneRen.WebResponse.Enums.Action.GET, ref rlsMessage)) {

                    // An empty string or "[]" means there is nothing to download, which also skips
                    // the PUT back to the portal.
                    if (!IsJSONResultNull(strJSON)) {

                        DeserializeJSONToTempUpdate(ref lsClsTempUpdate, strJSON);

                        foreach (BRASAVEL.Classes.WebAPI.Standard.clsTempUpdate clTempUpdate in lsClsTempUpdate)
                        {

                            // Items whose table or field is unknown locally are left untouched.
                            // This call also sets lngenmPortalFieldExistsInLocalDB, which tells
                            // the copy step whether the name and values need converting.
                            if (BRASAVEL.clsConversion.DoesPortalFieldExistsInLocalDB(clTempUpdate.strTableName, clTempUpdate.strFieldName, ref lngenmPortalFieldExistsInLocalDB))
                            {

                                //Instantiate a new empty data row
                                drTempUpdate = (dstTempUpdate.tblTempUpdateRow)dtTempUpdate.NewRow();

                                //Copy the value from the object into the data row
                                CopyValuesFromPortalTempUpdateTodrTempUpdate(clTempUpdate, ref drTempUpdate, lngenmPortalFieldExistsInLocalDB);

                                //Save the temp record into TALMEVIK
                                lngPKTempUpdateOut = 0;
                                // SaveRow reports the new local key through lngPKTempUpdateOut. It
                                // is reset to 0 just above, so a failed save cannot reuse the
                                // previous item's key.
                                objBLLTempUpdate.SaveRow(drTempUpdate, ref lngPKTempUpdateOut, ref lsBLLMessage);
                                rlsMessage.AddRange(lsBLLMessage);
                                // Clearing after each copy stops the reused list from adding the
                                // same messages to rlsMessage again on the next item.
                                lsBLLMessage.Clear();

                                //Update the portal record to reflect the new values
                                if (lngPKTempUpdateOut > 0)
                                {
                                    // Only the in-memory portal object is marked here; the portal
                                    // sees the change in the single PUT after the loop.
                                    UpdatePortalTempUpdateValues(clTempUpdate);
                                }
                                else
                                {
                                    rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", clTempUpdate.strFieldName, "Failed to save downloaded change locally.", BRASAVEL.clsEnum.enmMessageType.Error));
                                }

                            }

                        }

                        //Update the record to reflect the download of the portal
                        if (CyteFen.clsWebApi.SubmitObjectToPortal(lsClsTempUpdate, lngFKUser, strPostTempUpdateURL, GalneRen.WebResponse.Enums.Action.PUT, ref strTempUpdate, ref strResult, ref rlsMessage))
                        {
                            // The whole deserialized list is sent, including items skipped above
                            // or whose save failed, which keep the values they arrived with. No
                            // error is added only when the call succeeds and the portal answers
                            // exactly "SUCCESS".
                            if (strResult != "SUCCESS")
                            {
                                rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "", "Failed to update portal with record's download state.", BRASAVEL.clsEnum.enmMessageType.Error));
                            }

                        }
                        else
                        {
                            rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "", "Failed to update portal with record's download state.", BRASAVEL.clsEnum.enmMessageType.Error));
                        }

                    }

                }

            }
            catch (WebException WebEx)
            {
                // A WebException from any step ends the loop and becomes an error message, so
                // remaining items are neither saved nor sent back; any other exception is
                // rethrown.
                rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "", WebEx.Message, BRASAVEL.clsEnum.enmMessageType.Error));
            }
            catch (Exception)
            {
                throw;
            }

        }

        public Boolean IsJSONResultNull(string strJSON)
        {
            // Only an exact empty array or empty string counts as empty; text such as "[ ]" goes
            // on to deserialization.
            if (strJSON == "[]" || strJSON.Length == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Returns true only when the PUT succeeds and the portal answers exactly "SUCCESS". Any
        /// other answer adds one error message, while a WebException adds its own text and leaves
        /// the result false.
        /// </summary>
        public Boolean UpdateListOfTempUpdateProcessStateInPortal(List<TempUpdateProcessState> lsTempUpdateProcessState, Int32 lngFKUser, ref List<clsBLLMessage> rlsMessage)
        {
            string strTempUpdateURL = clsWebApi.GetAPIURI() + "TempUpdate/UpdateTempUpdateProcessState/";

            string strJSON = "";
            string strResult = "";
            Boolean blnTransactionCompleted = false;

            try
            {
                //OK, send it to portal
                if (CyteFen.clsWebApi.SubmitObjectToPortal(lsTempUpdateProcessState, lngFKUser, strTempUpdateURL, GalneRen.WebResponse.Enums.Action.PUT, ref strJSON, ref strResult, ref rlsMessage)) {

                    if (strResult == "SUCCESS") {
                        blnTransactionCompleted = true;
                    }

                }

                if (!blnTransactionCompleted)
                {
                    rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "", "Failed to update portal with record's processed state.", BRASAVEL.clsEnum.enmMessageType.Error));
                }

            }
            catch (WebException WebEx)
            {
                rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "", WebEx.Message, BRASAVEL.clsEnum.enmMessageType.Error));
            }
            catch (Exception)
            {
                throw;
            }

            return blnTransactionCompleted;

        }

        public Boolean UpdateListOfTempUpdateProcessStateInLocalDB(List<TempUpdateProcessState> lsTempUpdateProcessState, SyncProcessState lngenmTempUpdateProcessState, ref List<clsBLLMessage> rlsMessage)
        {
            Boolean blnResult = false;
            BRASAVEL.clsTempUpdate objTempUpdate = new BRASAVEL.clsTempUpdate();

            try
            {
                foreach (TempUpdateProcessState tupsTempUpdateProcess in lsTempUpdateProcessState)
                {
                    // Each entry is looked up by its portal key and given the single state
                    // argument, not the entry's own lngenmPortalProcessState. A failed update adds
                    // a message naming the key, and the loop carries on.
                    if (!objTempUpdate.UpdateTempUpdateProcessStateByWFKTempUpdate((int)tupsTempUpdateProcess.lngWFKTempUpdate, (SyncProcessState)lngenmTempUpdateProcessState))
                    {
                        rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "", $"Failed to update portal with WFK key {tupsTempUpdateProcess.lngWFKTempUpdate} processed state.", BRASAVEL.clsEnum.enmMessageType.Error));
                    }
                }

            }
            catch (WebException WebEx)
            {
                rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "", WebEx.Message, BRASAVEL.clsEnum.enmMessageType.Error));
            }
            catch (Exception)
            {
                throw;
            }

            return blnResult;

        }

        public void DeserializeJSONToTempUpdate(ref List<BRASAVEL.Classes.WebAPI.Standard.clsTempUpdate> lsTempUpdate, string strJSON)
        {
            DateTime dtmSyncStarted = DateTime.Now;

            try
            {
                JsonSerializerSettings settings = new JsonSerializerSettings
                {
                    NullValueHandling = NullValueHandling.Ignore,
                    MissingMemberHandling = MissingMemberHandling.Ignore
                };

                // The list is replaced rather than filled, hence the ref parameter. Null JSON
                // values leave properties at their defaults, and JSON members with no matching
                // property are ignored.
                lsTempUpdate = JsonConvert.DeserializeObject<List<BRASAVEL.Classes.WebAPI.Standard.clsTempUpdate>>(strJSON, settings);
            }
            catch (Exception)
            {
                throw;
            }

        }

        public void UpdatePortalTempUpdateValues(BRASAVEL.Classes.WebAPI.Standard.clsTempUpdate objPortalTempUpdate)
        {
            DateTime dtmDownloaded = DateTime.Now;

            try
            {

                // The time and the Processed state are set on the object that stays in
                // lsClsTempUpdate, so they are what the later PUT sends for this item.
                objPortalTempUpdate.dtmDownloaded = dtmDownloaded;
                objPortalTempUpdate.lngenmProcessState = (int)SyncProcessState.Processed;
            }
            catch (Exception)
            {
                
                throw;
            }

        }

        public void CopyValuesFromPortalTempUpdateTodrTempUpdate(BRASAVEL.Classes.WebAPI.Standard.clsTempUpdate objPortalTempUpdate, ref dstTempUpdate.tblTempUpdateRow drTempUpdate, PortalFieldExistsInLocalDB lngenmPortalFieldExistsInLocalDB)
        {
            dstTempUpdate.tblTempUpdateDataTable dtTempUpdate = new dstTempUpdate.tblTempUpdateDataTable();
            BRASAVEL.clsTempUpdate objBLLTempUpdate = new BRASAVEL.clsTempUpdate();

            string strFieldName = objPortalTempUpdate.strFieldName;
            string strNewValue = objPortalTempUpdate.strNewValue;
            string strOldValue = objPortalTempUpdate.strOldValue;

            try
            {

                objBLLTempUpdate.SetRowDefaults(ref drTempUpdate);

                //Deal with name changes
                if (lngenmPortalFieldExistsInLocalDB == PortalFieldExistsInLocalDB.RequiresConversion)
                {
                    // For fields stored locally in another form, the helper rewrites the three
                    // locals by ref; otherwise they keep the portal's name and values.
                    BRASAVEL.clsConversion.GetLocalDBFieldNameAndValue(objPortalTempUpdate.strFieldName, objPortalTempUpdate.strNewValue, objPortalTempUpdate.strOldValue, ref strFieldName, ref strNewValue, ref strOldValue);
                }

                // The copy from the object runs before the assignments below, so those assignments
                // override whatever it set for the same columns.
                drTempUpdate = (dstTempUpdate.tblTempUpdateRow)clsConversion.PopulateDataRowFromObject(drTempUpdate, objPortalTempUpdate, true);

                //Manipulate data that won't import
                drTempUpdate.dtmCreated = DateTime.Now;
                drTempUpdate.lngenmProcessState = (int)SyncProcessState.None;
                drTempUpdate.lngenmRowState = (int)GalneRen.Portal.Enums.RowState.Active;
                drTempUpdate.lngenmUpdateState = (int)GalneRen.Payroll.Enums.SyncState.Pending;
                // Removes the generic wrapper text: "System.Nullable`1[System.Int32]" becomes
                // "[System.Int32]", while "System.String" passes through unchanged.
                drTempUpdate.strDataType = objPortalTempUpdate.strDataType.Replace("System.Nullable`1", "");
                drTempUpdate.strFieldName = strFieldName;
                drTempUpdate.strNewValue = strNewValue;
                drTempUpdate.strOldValue = strOldValue;
                drTempUpdate.lngWebPrimaryKey = (int)objPortalTempUpdate.lngWebPrimaryKey;
                // The portal record's own key is kept as lngWFKTempUpdate, which identifies the
                // record when states are reported back.
                drTempUpdate.lngWFKTempUpdate = objPortalTempUpdate.lngWPKTempUpdate;
            }
            catch (Exception)
            {
                throw;
            }

        }

        /// <summary>
        /// Accept maps to Processed and Reject to Rejected; any other state leaves the enum's
        /// default value. One entry is appended per call, so repeated calls for the same key add
        /// duplicates.
        /// </summary>
        public void BuildlsTempUpdateProcessState(ref List<TempUpdateProcessState> lsTempUpdateProcessState, SyncState lngenmTempUpdateState, Int64 lngWFKTempUpdate)
        {
            TempUpdateProcessState objTempUpdateProcessState = new TempUpdateProcessState();

            try
            {
                if (lngenmTempUpdateState == SyncState.Accept)
                {
                    objTempUpdateProcessState.lngenmPortalProcessState = PortalProcessState.Processed;

                }

                else if (lngenmTempUpdateState == SyncState.Reject)
                {
                    objTempUpdateProcessState.lngenmPortalProcessState = PortalProcessState.Rejected;
                }

                objTempUpdateProcessState.lngWFKTempUpdate = lngWFKTempUpdate;
                lsTempUpdateProcessState.Add(objTempUpdateProcessState);
            }
            catch (Exception)
            {
                throw;
            }
        }

        public Boolean ProcessTempUpdateRow(List<TempUpdateProcessState> lsTempUpdateProcessState, dstTempUpdate.tblTempUpdateRow drTempUpdate, SyncState lngenmTempUpdateState, ref List<clsBLLMessage> rlsMessage)
        {
            Boolean blnUpdateSuccessful = false;
            BRASAVEL.clsTempUpdate objTempUpdate = new BRASAVEL.clsTempUpdate();
            Boolean blnSuccess = false;

            try
            {
                // An accepted row is applied and marked Processed first. If either step fails, no
                // further state changes are made and nothing is queued for the portal.
                if (lngenmTempUpdateState == SyncState.Accept)
                {
                    if (objTempUpdate.ProcessTempUpdateRecord(drTempUpdate, ref rlsMessage))
                    {
                        if (objTempUpdate.UpdateTempUpdateProcessState(drTempUpdate.lngPKTempUpdate, SyncProcessState.Processed))
                        {
                            rlsMessage.Add(new BRASAVEL.clsBLLMessage(drTempUpdate.strFieldName, drTempUpdate.strFieldName, "Updated from " + drTempUpdate.strOldValue + " to " + drTempUpdate.strNewValue + ".", BRASAVEL.clsEnum.enmMessageType.Information));
                            blnSuccess = true;
                        }
                    }
                }

                // A rejected row skips the apply step and goes straight to recording its update
                // state.
                if (blnSuccess || lngenmTempUpdateState == SyncState.Reject)
                {
                    if (objTempUpdate.UpdateTempUpdateState(drTempUpdate.lngPKTempUpdate, lngenmTempUpdateState))
                    {
                        if (lngenmTempUpdateState == SyncState.Reject)
                        {
                            rlsMessage.Add(new BRASAVEL.clsBLLMessage(drTempUpdate.strFieldName + " update rejected", drTempUpdate.strFieldName, "Change from " + drTempUpdate.strOldValue + " to " + drTempUpdate.strNewValue + " rejected.", BRASAVEL.clsEnum.enmMessageType.Information));
                        }
                    }
                    // The entry is queued even when UpdateTempUpdateState returns false. The list
                    // parameter is not passed by ref here, but Add changes the shared list, so the
                    // caller sees the new entry.
                    BuildlsTempUpdateProcessState(ref lsTempUpdateProcessState, lngenmTempUpdateState, drTempUpdate.lngWFKTempUpdate);
                }

            }
            catch (WebException WebEx)
            {
                rlsMessage.Add(new BRASAVEL.clsBLLMessage("Error", "", WebEx.Message, BRASAVEL.clsEnum.enmMessageType.Error));
            }
            catch (Exception)
            {
                throw;
            }

            return blnUpdateSuccessful;

        }



    }
}
