using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Linq;
using System.Net;
using System.Web;
using Newtonsoft.Json;
using BRASAVEL;
using BRASAVEL.Classes.WebAPI.Complex;
using BRASAVEL.Classes.WebAPI.Responses;
using BRASAVEL.Classes.WebAPI.Standard;
using DORVAVO.Datasets.Extended;
using CyteFen;
using GalneRen.WebResponse.Enums;
using Action = GalneRen.WebResponse.Enums.Action;

namespace CyteFen.Complex
{
    /// <summary>
    /// This class is responsible for syncing data between live and portal
    /// </summary>
    public partial class clsSync
    {
        /// <summary>
        /// Determine if all beneficiaries already existed
        /// </summary>
        /// <param name="strPortalSubmissionStatus"></param> string that determines the overall submission status of the web request
        /// <param name="objDbEntityCompleteResult"></param> request object returned from API 
        private bool DetermineDbLevelReturnValue(string strPortalSubmissionStatus, DbEntityCompleteResult objDbEntityCompleteResult)
        {

            // determine if the request returns true or false
            bool blnResponse = false;

            if (strPortalSubmissionStatus == "SUCCESS")
            {
                blnResponse = true;
            }
            else
            {
                // Check the beneficiaries list for any returns
                if (objDbEntityCompleteResult.lsBeneficiary.Count > 0)
                {
                    // If the amount of duplicate records is equal to the amount of records pending, then all of the
                    // records pending upload on the live system already exist on the portal system

                    if (objDbEntityCompleteResult.lsBeneficiary.Count == objDbEntityCompleteResult.lsBeneficiary.Where(a => a.strMessage.ToLower().Contains("duplicate record detected")).Count())
                    {
                        blnResponse = true;
                    }
                    else
                    {
                        blnResponse = false;
                    }
                }
            }
            // return result
            return blnResponse;

        }

        /// <summary>
        /// This method is used to update all company level entities on the portal system
        /// 
        /// There are entities that exist on their own on the portal system, and are not associated with a company
        /// These will not exist on the live system, and therefore require a different method for syncing
        /// </summary>
        /// <param name="vblnDetailedOutputLog"></param>
        /// <param name="rlsMessages"></param>
        /// <returns></returns>
        private bool UpdateDBLevelRecordsOnPortal(bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
        {
            bool blnSuccess = true;

            // Build header
            string strResponseContent = "";

            string strAPIRequest = clsWebApi.GetAPIURI() + "/DbLevel/UpdateDbEntities";

            string strResult = "";

            // Session
            clsUserSession objSession = new clsUserSession();

            List<clsBLLMessage> lsErrorList = new List<clsBLLMessage>();

            object _lockObject = new object();

            // get complex company ready for upload
            DbEntityComplete objDbEntityComplete = new DbEntityComplete();

            // Get the complex company object
            if (GetDbEntitiesNotSubmitted(GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, ref objDbEntityComplete))
            {
                // send post request to upload the complex object to the portal
                if (clsWebApi.SubmitObjectToPortal(objDbEntityComplete, vlngFKSoftwareSubmittingUser, strAPIRequest, Action.PUT, ref strResponseContent, ref strResult, ref rlsMessages))
                {
                    // deserialize the response result
                    // if all records successful
                    // then set all live records to portal submitted
                    // if results are not successful, add result list to rlsMessage

                    DbEntityCompleteResult objDbEntityCompleteResults = JsonConvert.DeserializeObject<DbEntityCompleteResult>(strResponseContent);

                    UpdateWebPrimaryKeys(objDbEntityCompleteResults, ref rlsMessages);

                    if (strResult != "SUCCESS")
                    {
                        blnSuccess = false;
                    }

                }
                else
                {
                    blnSuccess = false;
                }

            }

            return blnSuccess;
        }

        #region CreateEntities


        /// <summary>
        /// Method to add new companies to the Portal System
        /// </summary>
        /// <param name="vintSyncDays"></param>
        /// <param name="enmPortalRowStatus"></param>
        /// <param name="lsBLLMessage"></param>
        /// <returns></returns>
        private bool CreateComplexCompaniesOnPortal(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, int intPKUserPerformingSubmission, ref List<BRASAVEL.clsBLLMessage> lsBLLMessage)
        {
            // Declarations
            bool blnSuccess = true;
            clsPortalCompany objPortalCompany = new clsPortalCompany();
            dstxPortalCompany.vwPortalCompanyDataTable dtPortalCompany = new dstxPortalCompany.vwPortalCompanyDataTable();

            // check we can get the result rows
            if (objPortalCompany.GetPortalCompanyRowsPendingUpload(enmPortalRowStatus, ref dtPortalCompany))
            {
                // Iterate base on the amount of new companies on the system
                foreach (dstxPortalCompany.vwPortalCompanyRow drPortalCompany in dtPortalCompany)
                {
                    // attempt to send the data to the server for processing

                    if (!SubmitNewRecordsForCompanyToPortal(drPortalCompany.lngPKCompany, drPortalCompany.lngWPKCompany, drPortalCompany.strCompanyName, false, intPKUserPerformingSubmission, ref lsBLLMessage, true))
                    {
                        blnSuccess = false;
                    }
                }

            }
            else
            {
                lsBLLMessage.Add(new BRASAVEL.clsBLLMessage("No companies to submit", "", "Check that Portal Synchronisation is activiated in Company Maintenance.", BRASAVEL.clsEnum.enmMessageType.Information));
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method is responsible for uploading a complex company object to the portal, but onl yfor those
        /// that have not already been submitted to the portal successfully
        /// </summary>
        /// <param name="intPKCompany"></param>
        /// <param name="vblnDetailedOutputLog"></param>
        /// <param name="rlsMessages"></param>
        /// <returns></returns>
        private bool CreateComplexCompanyOnPortal(int intPKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages, ref int lngWPKCompany)
        {
            // Setting the company result variable
            bool blnSuccess = true;

            // Build header
            string strResponseContent = "";

            string strAPIRequest = clsWebApi.GetAPIURI() + "Company/CreateComplete";

            string strResult = "";

            // Session
            clsUserSession objSession = new clsUserSession();

            List<clsBLLMessage> lsErrorList = new List<clsBLLMessage>();

            object _lockObject = new object();

            // get complex company ready for upload
            List<CompanyComplete> lsCompanyComplete = new List<CompanyComplete>();

            // Get the complex company object
            if (GetComplexCompanyPendingUploadByCompany(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, vblnDetailedOutputLog, ref lsCompanyComplete, ref rlsMessages))
            {
                if (lsCompanyComplete.Count > 0)
                {
                    // send post request to upload the complex object to the portal
                    if (clsWebApi.SubmitObjectToPortal(lsCompanyComplete, vlngFKSoftwareSubmittingUser, strAPIRequest, Action.POST, ref strResponseContent, ref strResult, ref rlsMessages))
                    {
                        // deserialize the response result
                        // if all records successful
                        // then set all live records to portal submitted
                        // if results are not successful, add result list to rlsMessage

                        List<CompanyCompleteResult> objCompanyCompleteResults = JsonConvert.DeserializeObject<List<CompanyCompleteResult>>(strResponseContent);

                        UpdateWebPrimaryKeys(objCompanyCompleteResults, ref rlsMessages);

                        SetWPKCompanyIfZero(objCompanyCompleteResults[0], ref lngWPKCompany);

                        if (strResult != "SUCCESS")
                        {
                            blnSuccess = false;
                        }

                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }

            }

            return blnSuccess;
        }

        private void SetWPKCompanyIfZero(CompanyCompleteResult objCompanyCompleteResult, ref int lngWPKCompany)
        {
            if (lngWPKCompany == 0)
            {
                lngWPKCompany = (int)objCompanyCompleteResult.Company.intWPK;
            }
        }


        /// <summary>
        /// This method is responsible for uploading a complex company object to the portal, but onl yfor those
        /// that have not already been submitted to the portal successfully
        /// </summary>
        /// <param name="intPKCompany"></param>
        /// <param name="vblnDetailedOutputLog"></param>
        /// <param name="rlsMessages"></param>
        /// <returns></returns>
        private bool UpdateComplexCompanyOnPortal(int intPKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
        {
            // Setting the company result variable
            bool blnSuccess = true;

            // Build header
            string strResponseContent = "";

            string strAPIRequest = clsWebApi.GetAPIURI() + "Company/UpdateComplete";

            string strResult = "";

            // Session
            clsUserSession objSession = new clsUserSession();

            List<clsBLLMessage> lsErrorList = new List<clsBLLMessage>();

            object _lockObject = new object();

            // get complex company ready for upload
            List<CompanyComplete> lsCompanyComplete = new List<CompanyComplete>();

            List<EmployeeComplete> lsEmployeeComplete = new List<EmployeeComplete>();

            // Get the complex company object
            if (GetComplexCompanyPendingUploadByCompany(intPKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, vblnDetailedOutputLog, ref lsCompanyComplete, ref rlsMessages))
            {
                if (lsCompanyComplete.Count > 0)
                {
                    // send post request to upload the complex object to the portal
                    if (clsWebApi.SubmitObjectToPortal(lsCompanyComplete, vlngFKSoftwareSubmittingUser, strAPIRequest, Action.PUT, ref strResponseContent, ref strResult, ref rlsMessages))
                    {
                        // deserialize the response result
                        // if all records successful
                        // then set all live records to portal submitted
                        // if results are not successful, add result list to rlsMessage

                        List<CompanyCompleteResult> objCompanyCompleteResults = JsonConvert.DeserializeObject<List<CompanyCompleteResult>>(strResponseContent);

                        UpdateWebPrimaryKeys(objCompanyCompleteResults, ref rlsMessages);

                        if (strResult != "SUCCESS")
                        {
                            blnSuccess = false;
                        }

                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }

            }

            return blnSuccess;
        }


        /// <summary>
        /// This method is responsible for uploading a complex company object to the portal, but onl yfor those
        /// that have not already been submitted to the portal successfully
        /// </summary>
        /// <param name="intPKCompany"></param>
        /// <param name="vblnDetailedOutputLog"></param>
        /// <param name="rlsMessages"></param>
        /// <returns></returns>
        private bool CreateComplexEmployeeOnPortal(int intFKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
        {
            // Declarations

            // Setting the company result variable
            bool blnSuccess = true;

            // Build header
            string strResponseContent = "";

            string strAPIRequest = clsWebApi.GetAPIURI() + "/Employee/CreateComplete";

            string strResult = "";

            // Session
            clsUserSession objSession = new clsUserSession();

            List<clsBLLMessage> lsErrorList = new List<clsBLLMessage>();

            object _lockObject = new object();

            // get complex company ready for upload
            List<EmployeeComplete> lsEmployeeComplete = new List<EmployeeComplete>();

            // Get the complex company object
            if (GetComplexEmployeePendingUploadByCompany(intFKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, vblnDetailedOutputLog, ref lsEmployeeComplete, ref rlsMessages))
            {
                if (lsEmployeeComplete.Count > 0)
                {
                    // send post request to upload the complex object to the portal
                    if (clsWebApi.SubmitObjectToPortal(lsEmployeeComplete, vlngFKSoftwareSubmittingUser, strAPIRequest, Action.POST, ref strResponseContent, ref strResult, ref rlsMessages))
                    {
                        // deserialize the response result
                        // if all records successful
                        // then set all live records to portal submitted
                        // if results are not successful, add result list to rlsMessage

                        List<EmployeeCompleteResult> objEmployeeCompleteResults = JsonConvert.DeserializeObject<List<EmployeeCompleteResult>>(strResponseContent);

                        UpdateWebPrimaryKeys(objEmployeeCompleteResults, ref rlsMessages);

                        if (strResult != "SUCCESS")
                        {
                            blnSuccess = false;
                        }

                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }
            }

            return blnSuccess;
        }


        /// <summary>
        /// This method is responsible for uploading a complex company object to the portal, but onl yfor those
        /// that have not already been submitted to the portal successfully
        /// </summary>
        /// <param name="intPKCompany"></param>
        /// <param name="vblnDetailedOutputLog"></param>
        /// <param name="rlsMessages"></param>
        /// <returns></returns>
        private bool UpdateComplexEmployeeOnPortal(int intFKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
        {
            // Declarations

            // Setting the company result variable
            bool blnSuccess = true;

            // Build header
            string strResponseContent = "";

            string strAPIRequest = clsWebApi.GetAPIURI() + "Employee/UpdateComplete";

            string strResult = "";

            // Session
            clsUserSession objSession = new clsUserSession();

            List<clsBLLMessage> lsErrorList = new List<clsBLLMessage>();

            object _lockObject = new object();

            // get complex company ready for upload
            List<EmployeeComplete> lsEmployeeComplete = new List<EmployeeComplete>();

            // Get the complex company object
            if (GetComplexEmployeePendingUploadByCompany(intFKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate, vblnDetailedOutputLog, ref lsEmployeeComplete, ref rlsMessages))
            {
                if (lsEmployeeComplete.Count > 0)
                {
                    // send post request to upload the complex object to the portal
                    if (clsWebApi.SubmitObjectToPortal(lsEmployeeComplete, vlngFKSoftwareSubmittingUser, strAPIRequest, Action.PUT, ref strResponseContent, ref strResult, ref rlsMessages))
                    {
                        // deserialize the response result
                        // if all records successful
                        // then set all live records to portal submitted
                        // if results are not successful, add result list to rlsMessage

                        List<EmployeeCompleteResult> objEmployeeCompleteResults = JsonConvert.DeserializeObject<List<EmployeeCompleteResult>>(strResponseContent);

                        UpdateWebPrimaryKeys(objEmployeeCompleteResults, ref rlsMessages);

                        if (strResult != "SUCCESS")
                        {
                            blnSuccess = false;
                        }

                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }

            }

            return blnSuccess;
        }



        /// <summary>
        /// This method is used to submit employee payslip data to the portal system for a given company
        /// </summary>
        /// <param name="intFKCompany"></param> Company to retrieve payroll data for
        /// <param name="vblnDetailedOutputLog"></param> Determine if detailed log data needs to be returned - this refers to how much detail contianed in log should there be a problem posting data
        /// <param name="vlngFKSoftwareSubmittingUser"></param> tbpSoftwareUser pk, the user performing system actions
        /// <param name="rlsMessages"></param> return log messages if any problems occour whilst executing this method
        /// <returns></returns> bool result determines if the process ran successfully
        private bool CreateComplexPayOnPortal(int intFKCompany, int intWPKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
        {
            // Declarations

            // Get the result from the payroll calculation
            bool blnSuccess = true;

            // Http header variables
            string strResponse = "";

            string strAPIRequest = clsWebApi.GetAPIURI() + "PaymentsComplete/Company/" + intWPKCompany.ToString();

            string strResult = "";

            // session object not used
            clsUserSession objSession = new clsUserSession();

            // object required to lock thread
            object _lockObject = new object();

            // get complex company ready for upload
            List<PayComplete> lsPayComplete = new List<PayComplete>();

            // Get the complex company object
            if (GetComplexPayUploadByCompany(intFKCompany, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, vblnDetailedOutputLog, ref lsPayComplete, ref rlsMessages))
            {
                if (lsPayComplete.Count > 0)
                {
                    // send post request to upload the complex object to the portal
                    if (clsWebApi.SubmitObjectToPortal(lsPayComplete, vlngFKSoftwareSubmittingUser, strAPIRequest, Action.POST, ref strResponse, ref strResult, ref rlsMessages))
                    {
                        // deserialize the response result
                        // if all records successful
                        // then set all live records to portal submitted
                        // if results are not successful, add result list to rlsMessage

                        List<PayCompleteResult> objPayCompleteResults = JsonConvert.DeserializeObject<List<PayCompleteResult>>(strResponse);

                        UpdateWebPrimaryKeys(objPayCompleteResults, ref rlsMessages);

                        if (strResult != "SUCCESS")
                        {
                            blnSuccess = false;
                        }

                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }

            }

            return blnSuccess;
        }

        /// <summary>
        /// This method is used to submit employee payslip data to the portal system for a given company
        /// </summary>
        /// <param name="intFKCompany"></param> Company to retrieve payroll data for
        /// <param name="vblnDetailedOutputLog"></param> Determine if detailed log data needs to be returned - this refers to how much detail contianed in log should there be a problem posting data
        /// <param name="vlngFKSoftwareSubmittingUser"></param> tbpSoftwareUser pk, the user performing system actions
        /// <param name="intTaxPeriod"></param>
        /// <param name="rlsMessages"></param> return log messages if any problems occour whilst executing this method
        /// <returns></returns> bool result determines if the process ran successfully
        public bool UploadPayslipsToPortalByCompanyForTaxPeriod(int intFKCompany, int intWFKCompany, int intTaxPeriod, GalneRen.Payroll.Enums.PayFrequency enmPayFrequency, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
        {
            // Declarations

            // Get the result from the payroll calculation
            bool blnSuccess = true;

            // Http header variables
            string strResponse = "";

            string strAPIRequest = clsWebApi.GetAPIURI() + "PaymentsComplete/Company/" + intWFKCompany.ToString();

            string strResult = "";

            // session object not used
            clsUserSession objSession = new clsUserSession();

            // object required to lock thread
            object _lockObject = new object();

            // get complex company ready for upload
            List<PayComplete> lsPayComplete = new List<PayComplete>();

            // Get the complex company object
            if (GetComplexPayUploadByCompanyAndTaxPeriod(intFKCompany, intTaxPeriod, enmPayFrequency, GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate, vblnDetailedOutputLog, ref lsPayComplete, ref rlsMessages))
            {
                if (lsPayComplete.Count > 0)
                {

                    // submit any back processed records for pays for the selected tax period that haven't been uploaded already
                    if (!SubmitBackProcessedRecordsToPortalByWFKCompany(intWFKCompany, vblnDetailedOutputLog, vlngFKSoftwareSubmittingUser, ref rlsMessages))
                    {
                        rlsMessages.Add(new clsBLLMessage("Upload error", "", "Error uploading backprocessed records, unable to proceed with upload of payslips.", clsEnum.enmMessageType.Error));
                        return false;
                    }


                    // send post request to upload the complex object to the portal
                    if (clsWebApi.SubmitObjectToPortal(lsPayComplete, vlngFKSoftwareSubmittingUser, strAPIRequest, Action.POST, ref strResponse, ref strResult, ref rlsMessages))
                    {
                        // deserialize the response result
                        // if all records successful
                        // then set all live records to portal submitted
                        // if results are not successful, add result list to rlsMessage

                        List<PayCompleteResult> objPayCompleteResults = JsonConvert.DeserializeObject<List<PayCompleteResult>>(strResponse);

                        int intNumberUploaded = UpdateWebPrimaryKeys(objPayCompleteResults, ref rlsMessages);

                        if (strResult != "SUCCESS")
                        {
                            blnSuccess = false;
                        }
                        else
                        {
                            rlsMessages.Add(new clsBLLMessage(intNumberUploaded.ToString() + (intNumberUploaded == 1 ? " payslip " : " payslips ")  + "uploaded successfully.", clsEnum.enmMessageType.Information));
                        }
                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }

            }
            else
            {
                if (rlsMessages.Where(m => m.MessageType == clsEnum.enmMessageType.Error).Count() == 0)
                {
                    rlsMessages.Add(new clsBLLMessage("No payslips to submit for this period.", clsEnum.enmMessageType.Information));
                }              
            }

            return blnSuccess;
        }

        public bool SetEmployeeToLeaverOnPortal(List<EmployeeLeaver> lsEmployeeLeaver, int intFKUser, ref List<clsBLLMessage> rlsMessage)
        {
            // declarations
            bool blnSuccess = true;

            string strContent = "";

            string strResponse = "";

            string strAPIRequest = "";

            try
            {

                strAPIRequest = clsWebApi.GetAPIURI() + "/Employee/SetEmployeeToLeaver";

                // send post request to upload the complex object to the portal
                if (clsWebApi.SubmitObjectToPortal(lsEmployeeLeaver, intFKUser, strAPIRequest, Action.PUT, ref strContent, ref strResponse, ref rlsMessage))
                {
                    // deserialize the response result
                    // if all records successful
                    // then set all live records to portal submitted
                    // if results are not successful, add result list to rlsMessage
                    clsResultResponse objResultResponse = JsonConvert.DeserializeObject<clsResultResponse>(strContent);

                    if (strResponse == "FAILED")
                    {
                        rlsMessage.Add(new clsBLLMessage("P45 Upload Error", "", objResultResponse.lsResult[0].strMessage, clsEnum.enmMessageType.Error));
                        blnSuccess = false;
                    }
                    else if (strResponse == "PARTIAL")
                    {
                        foreach (clsResult objResult in objResultResponse.lsResult)
                        {
                            if (objResult.enmStatus == GalneRen.Portal.Enums.RecordStatus.Failed)
                            {
                                rlsMessage.Add(new clsBLLMessage("P45 Upload Error", "", objResult.strMessage, clsEnum.enmMessageType.Warning));
                            }
                        }

                        blnSuccess = false;
                    }
                    else if (strResponse == "SUCCESS")
                    {
                        rlsMessage.Add(new clsBLLMessage(lsEmployeeLeaver.Count.ToString() + (lsEmployeeLeaver.Count == 1 ? " employee " : " employees ") + "set to leaver on portal.", clsEnum.enmMessageType.Information));
                    }

                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (WebException wex)
            {
                blnSuccess = false;
                throw wex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;          
            }

            return blnSuccess;

        }


        #region CoCos


        /// <summary>
        /// Takes all coco entities on live and posts it to the portal
        /// </summary>
        /// <param name="intPKCompany"></param>
        /// <param name="vblnDetailedOutputLog"></param>
        /// <returns></returns>
        private bool CreateAllRemainingCompanyEntities(int intPKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
        {
            // declarations
            bool blnSuccess = true;

            // Create all the additiondeductions that are remaining on the live database
            // As an additiondeduction can be used by many employees against many companies
            // We'll just use this additiondeduction no matter what the company it is attached to
            if (!CreateAdditionDeductions(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!CreateAEGroups(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!CreateDepartments(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!CreateDivisions(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!CreateEOYTotals(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }


            if (!CreateLocations(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!CreatePaymentSources(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!CreatePensionFunds(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }



            return blnSuccess;
        }

        private bool CreateAllRemainingEmployeeEntities(int intPKEmployee, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
        {
            // declarations
            bool blnSuccess = true;

            if (!CreateEmployeePensionFunds(intPKEmployee, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Takes all coco entities on live and posts it to the portal
        /// </summary>
        /// <param name="intPKCompany"></param>
        /// <param name="vblnDetailedOutputLog"></param>
        /// <returns></returns>
        private bool UpdateAllRemainingCompanyEntities(int intPKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
        {
            // declarations
            bool blnSuccess = true;

            if (!UpdateAdditionDeductions(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!UpdateAEGroups(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!UpdateDepartments(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!UpdateDivisions(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!UpdateEOYTotals(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!UpdateLocations(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!UpdatePaymentSources(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            if (!UpdatePensionFunds(intPKCompany, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }

            return blnSuccess;
        }

        private bool UpdateAllRemainingEmployeeEntities(int intPKEmployee, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<BRASAVEL.clsBLLMessage> rlsMessages)
        {
            // declarations
            bool blnSuccess = true;

            if (!UpdateEmployeePensionFunds(intPKEmployee, vlngFKSoftwareSubmittingUser, ref rlsMessages))
            {
                blnSuccess = false;
            }


            return blnSuccess;
        }


        private bool GetDbEntitiesNotSubmitted(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, ref DbEntityComplete objDbEntityComplete)
        {
            // declarations
            bool blnResult = true;

            List<clsBLLMessage> lsBLLMessages = new List<clsBLLMessage>();

            // instantiate
            clsPortalBeneficiary objPortalBeneficiary = new clsPortalBeneficiary();

            dstxPortalBeneficiary.vwPortalBeneficiaryDataTable dtBeneficiary = new dstxPortalBeneficiary.vwPortalBeneficiaryDataTable();
            Beneficiary objBeneficiary = new Beneficiary();
            List<Beneficiary> lsBeneficiary = new List<Beneficiary>();

            // Get the rows pending upload
            if (objPortalBeneficiary.GetPortalBeneficiaryRowsPendingUpload(enmPortalRowStatus, ref dtBeneficiary))
            {
                lsBeneficiary = (List<Beneficiary>)BRASAVEL.clsConversion.PopulateObjectListFromDataTable(dtBeneficiary.CopyToDataTable(), objBeneficiary.GetType(), true);

                objDbEntityComplete.lsBeneficiary = lsBeneficiary;

            }
            else
            {
                objDbEntityComplete = null;
                blnResult = false;
            }
            return blnResult;
        }
        #endregion

        #endregion
    }
}
