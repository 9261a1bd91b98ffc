/*
 * Requests NEST contribution schedules for one company, waits for the asynchronous result when it
 * is due soon, and stores each returned schedule as a contribution schedule row. RetrieveSchedules
 * sends a GET built from the API base URI, the employer reference and optional dates, then logs a
 * transaction. Next it calls the helper's GetStatus and GetResponse, waiting for the expected
 * completion time before each. If the result is not near, it returns early, and
 * PollRetrieveSchedules resumes the same sequence later from the acknowledgement ID. Both paths
 * pass the decoded RetrieveSchedulesResponse to ProcessRetrieveSchedulesResponse. That method
 * updates the transaction row according to the NEST status, then either writes the schedules or
 * records the errors. Messages for the caller build up in the shared rlsBLLError list, and the
 * boolean result reports overall success.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml;
using System.Xml.Serialization;
using System.IO;

using BRASAVEL;
using DORVAVO;
using GalneRen.Generic.Constants;
using GalneRen.Pensions.Enums;
using GalneRen.Pensions.EnumConversion;
using GalneRen.Payroll.Enums;
using NorteTor.NEST.NESTRetrieveSchedulesResponse;

using System.Net.Security;
using System.Security.Cryptography.X509Certificates;
using DORVAVO.Datasets.Standard;
using clsEnum = BRASAVEL.clsEnum;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;


namespace NorteTor.NEST.NESTRetrieveSchedules
{
    /// <summary>
    /// Each method creates its own helper and data-access objects, so the only state kept between
    /// calls is strCompanyName.
    /// </summary>
    public class clsNESTRetrieveSchedules
    {
        /// <summary>
        /// RetrieveSchedules overwrites this at the start of every call. It is read only in that
        /// method's WebException handler, where HandleStatusCodeError uses it to label error
        /// messages.
        /// </summary>
        string strCompanyName = "";

        public clsNESTRetrieveSchedules()
        {
        }

        /// <summary>
        /// Returns true when the request succeeds, including when the result is not yet due and
        /// only an Information message is added. vblnSupressResponseTime stops that message being
        /// added. Failures return false, with messages added to rlsBLLError. Web errors are handled
        /// here, and any other exception reaches the caller.
        /// </summary>
        public bool RetrieveSchedules(string vstrAuthEncString, DateTime vdtmFromDate, DateTime vdtmToDate, int vlngPKCompany, bool vblnUseExpectedDate, bool vblnSupressResponseTime, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;
            string strUri = "";
            byte[] bytes = new byte[0];
            UTF8Encoding encoding = new UTF8Encoding();
            string xmlResponse = "";
            object objRetrieveSchedulesResponse = new object();
            string strNestStatus = "";
            List<int> lstIntTransactionValues = new List<int>();
            int intAcknowledgementId;
            DateTime dtmExpectedCompletionTime;
            int lngPKNestTransaction = 0;
            NorteTor.NEST.clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();
            bool blnUseExpectedDate = true;
            string xmlRequest = "";
            string xmlError = "";
            // This value is passed to both InsertNestTransaction and GetStatus.
            // PollRetrieveSchedules passes the same literal 6 to GetStatus, so the two methods
            // must keep it in step.
            int lngTransactionType = 6;
            string xmlResponse2 = "";
            string empRef = "";

            clsCompany objCompany = new clsCompany();

            // for nest
            StringWriter stringWriter;
            XmlWriter xmlWriter;
            XmlSerializerNamespaces xmlSerializerNamespaces;

            HttpWebRequest requestPost;

            HttpWebResponse webResponse;

            XmlSerializer serializer;

            try
            {
                // Only needed for error handling
                strCompanyName = objCompany.GetCompanyName(vlngPKCompany);

                // Get the ACTUAL NEST API
                blnSuccess = clsNestHelper.GetNESTURI(ref strUri);

                // The result of GetNESTURI is replaced by the employer-reference check just below,
                // so only that check decides whether a request is sent.
                strUri = strUri + "retrieve-schedules?";
                
                // On failure empRef stays empty and no request is made; any explanation comes from
                // the helper through rlsBLLError.
                if (clsNestHelper.GetNESTEmployerReferenceNumber(ref empRef, vlngPKCompany, ref rlsBLLError))
                {
                    blnSuccess = true;
                }
                else
                {
                    blnSuccess = false;
                }

                if (blnSuccess == true)
                {
                    strUri = strUri + "emp_refno=" + empRef;
                    // Dates count only when they are later than the default column value. toDate
                    // is added only inside the fromDate branch. For example, a default from date
                    // with a real to date sends just "emp_refno=<ref>". Both dates set give
                    // "&fromDate=yyyy-MM-dd&toDate=yyyy-MM-dd".
                    if (vdtmFromDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        strUri = strUri + "&fromDate=" + vdtmFromDate.ToString("yyyy-MM-dd");
                        if (vdtmToDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                        {
                            strUri = strUri + "&toDate=" + vdtmToDate.ToString("yyyy-MM-dd");
                        }
                    }

                    stringWriter = new StringWriter();
                    xmlWriter = XmlWriter.Create(stringWriter);
                    xmlSerializerNamespaces = new XmlSerializerNamespaces();

                    // CreateRequest configures this request by ref as a GET with the auth string.
                    // It also fills xmlRequest, which is later stored with each NEST transaction
                    // row.
                    requestPost = (HttpWebRequest)WebRequest.Create(strUri);
                    clsNestHelper.CreateRequest("GET", strUri, ref xmlRequest, ref requestPost, ref bytes, ref encoding, vstrAuthEncString);

                    // ServicePointManager is process-wide, so this callback applies to every later
                    // HTTPS request in the process, not just this one. It accepts a server
                    // certificate only when there are no SSL policy errors.
                    ServicePointManager.ServerCertificateValidationCallback =
                        delegate(object sender
                                   , X509Certificate pcertificate
                                   , X509Chain pchain
                                   , SslPolicyErrors perrors)
                        {
                            return
                                perrors == SslPolicyErrors.None;
                        };

                    // The using has no braces, so it covers the whole if/else-if chain below, and
                    // the response is disposed after whichever status branch runs. HTTP error
                    // statuses make GetResponse throw a WebException, which the catch block below
                    // handles.
                    using (webResponse = (HttpWebResponse)requestPost.GetResponse())

                    // Only "SUCCESS", "FAILED" and "acct_locked" are handled; any other header
                    // value leaves blnSuccess as set by the employer-reference lookup (true), so the
                    // call reports success with nothing stored or logged.
                    if (webResponse.Headers["X-NEST-STATUS"] == "SUCCESS")
                    {

                        // A missing X-ACKID header converts to 0. A non-numeric one throws a
                        // FormatException, which passes through the generic catch to the caller.
                        clsNestHelper.ClearPreviousErrorsByAckID(Convert.ToInt32(webResponse.Headers["X-ACKID"]), ref rlsBLLError);
                        // The status argument is 1 here, and 4 in the FAILED branch. The call
                        // fills lngPKNestTransaction, which GetStatus and GetResponse need later.
                        clsNestHelper.InsertNestTransaction(webResponse, vlngPKCompany, lngTransactionType
                                                                                , 1, ref lngPKNestTransaction, 0
                                                                                , PayFrequency.PayFrequencyMonthly
                                                                                , xmlRequest, ref rlsBLLError);

                        //Either wait till expected time to pool or exit
                        dtmExpectedCompletionTime = clsNestHelper.GetExpectedCompletionTimeFromResponse(webResponse);

                        // Two passes are made. The first waits for the time from the initiating
                        // call and then asks GetStatus, which updates dtmExpectedCompletionTime. The second waits
                        // for the updated time and then fetches the result. If either time is too
                        // far ahead, the method returns true with an Info message, and
                        // PollRetrieveSchedules can finish the job later using the acknowledgement
                        // ID.
                        if (clsNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, blnUseExpectedDate) == true)
                        {
                            //Wait till expected time to pool
                            clsNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, blnUseExpectedDate);

                            // This is the same header used for ClearPreviousErrorsByAckID above.
                            // It is read again here, after the first wait.
                            intAcknowledgementId = Convert.ToInt32(webResponse.Headers["X-ACKID"]);

                            // GetStatus refreshes dtmExpectedCompletionTime, xmlResponse2 and
                            // lngPKNestTransaction by ref. Only the refreshed time decides whether
                            // the second wait and fetch happen.
                            clsNestHelper.GetStatus(intAcknowledgementId, lngTransactionType, ref rlsBLLError, ref xmlResponse2, ref dtmExpectedCompletionTime, ref lngPKNestTransaction, vstrAuthEncString);

                            //Check if we've got a respone from NEST yet
                            if (clsNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, blnUseExpectedDate) == true)
                            {

                                //Wait till expected time to pool
                                clsNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, blnUseExpectedDate);

                                // GetResponse is given this serializer so that
                                // objRetrieveSchedulesResponse comes back as a
                                // RetrieveSchedulesResponse. ProcessRetrieveSchedulesResponse
                                // casts it to that type.
                                serializer = new XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveSchedulesResponse.RetrieveSchedulesResponse));
                                //Get Schedules
                                if (clsNestHelper.GetResponse(xmlResponse2, ref xmlResponse2
                                                            , ref objRetrieveSchedulesResponse, ref strNestStatus
                                                            , vstrAuthEncString
                                                            , serializer
                                                            , lngPKNestTransaction
                                                            , ref xmlResponse, ref rlsBLLError) == true)
                                {

                                    // write responses data to Pensions Data Tables
                                    blnSuccess = ProcessRetrieveSchedulesResponse(objRetrieveSchedulesResponse, strNestStatus, intAcknowledgementId, lngPKNestTransaction, vlngPKCompany, xmlResponse, ref rlsBLLError);
                                }
                                else
                                {
                                    // GetResponse is expected to have added its own message to
                                    // rlsBLLError, because none is added here.
                                    blnSuccess = false;
                                }
                            }
                            else
                            {
                                // This is still reported as success: the request was accepted, and
                                // the result is left for a later poll.
                                blnSuccess = true;
                                //Return from method, expected completion to far into the future
                                if (vblnSupressResponseTime == false)
                                {
                                    // ToLocalTime treats a time of Unspecified kind as UTC. The
                                    // message shows the local date as dd/MM/yyyy and the time as
                                    // HH:mm.
                                    rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm")
                                                                      , clsEnum.enmMessageType.Information));
                                }
                            }
                        }
                        else
                        {
                            // Here the time from the initial response is already too far ahead, so
                            // GetStatus is never called and the message shows that original time.
                            blnSuccess = true;
                            if (vblnSupressResponseTime == false)
                            {
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm")
                                                                   , clsEnum.enmMessageType.Information));
                            }
                        }

                    }
                    else if (webResponse.Headers["X-NEST-STATUS"] == "FAILED")
                    {
                        clsNestHelper.InsertNestTransaction(webResponse, vlngPKCompany, lngTransactionType, 4
                                                                              , ref lngPKNestTransaction, 0
                                                                              , PayFrequency.PayFrequencyMonthly
                                                                              , xmlRequest, ref rlsBLLError);


                        // The response body is decoded as a RetrieveSchedulesResponse before it is
                        // passed on, because ProcessRetrieveSchedulesResponse casts it to that type.
                        serializer = new XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveSchedulesResponse.RetrieveSchedulesResponse));
                        // The status passed is "FAILED", so ProcessRetrieveSchedulesResponse takes
                        // its error branch. xmlRequest is passed where the success path passes the
                        // response XML, so that request text is what UpdateNestTransaction stores
                        // for this case.
                        blnSuccess = ProcessRetrieveSchedulesResponse(serializer.Deserialize(webResponse.GetResponseStream()), webResponse.Headers["X-NEST-STATUS"], Convert.ToInt32(webResponse.Headers["X-ACKID"]), lngPKNestTransaction, vlngPKCompany, xmlRequest, ref rlsBLLError);
                    }
                    else if (webResponse.Headers["X-NEST-STATUS"] == "acct_locked")
                    {
                        //Should't really fail at this point, but just in case
                        clsNestHelper.InsertNestTransaction(webResponse, vlngPKCompany, 8, 4  // Reinitiate
                                                                              , ref lngPKNestTransaction, 0
                                                                              , PayFrequency.PayFrequencyMonthly
                                                                              , xmlRequest, ref rlsBLLError);
                        // The transaction is logged with type 8 instead of lngTransactionType, and
                        // the caller gets an Error message.
                        blnSuccess = false;

                        rlsBLLError.Add(new clsBLLMessage("Account Locked - Please view NEST portal for further information.", clsEnum.enmMessageType.Error));
                    }
                }

            }


            catch (WebException exWeb)
            {
                // WebExceptions are told apart by their exact message text. Any other wording goes
                // to the final branch, which logs the status code.
                if (exWeb.Message == "The remote server returned an error: (422) Unprocessable Entity.")
                {
                    //Process simple error and abort;
                    clsNestHelper.ProcessErrorXML(exWeb, 2, vlngPKCompany, ref rlsBLLError);

                    // ProcessErrorXML is given the exception, which lets it read the error body
                    // returned with the 422 response.
                    blnSuccess = false;
                }
                else if (exWeb.Message == "Unable to connect to the remote server")
                {
                    rlsBLLError.Add(new clsBLLMessage("Unable to connect to NEST. Please check your internet connection and firewall.", clsEnum.enmMessageType.Error));
                    blnSuccess = false;
                }
                else
                {
                    // HandleStatusCodeError fills xmlError. That text is then stored in the error
                    // transaction below.
                    clsNestHelper.HandleStatusCodeError(exWeb, strCompanyName, ref xmlError, ref rlsBLLError);
                    // errorResponse is null when the WebException carries no HTTP response, such
                    // as a timeout or a name resolution failure. No transaction is logged then.
                    HttpWebResponse errorResponse = exWeb.Response as HttpWebResponse;

                    if (errorResponse != null)
                    {
                        // The numeric HTTP status code is stored with 3 and the error text from
                        // HandleStatusCodeError.
                        clsNestHelper.InsertErrorWebExceptionNestTransaction((Int32)errorResponse.StatusCode, vlngPKCompany, 3
                                                                                      , xmlError
                                                                                      , ref rlsBLLError);
                    }

                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                // Non-web failures reach the caller, for example a FormatException from the
                // X-ACKID header or a failed cast of the response body.
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// This resumes a retrieval from a stored acknowledgement ID and follows the same wait,
        /// GetStatus, wait, GetResponse sequence as RetrieveSchedules. Unlike that method, it uses
        /// the caller's vblnUseExpectedDate for every check and wait. It has no flag to suppress
        /// the Information message, and it does not handle WebException separately.
        /// </summary>
        public bool PollRetrieveSchedules(int vintAcknowledgementId, string vstrAuthEncString, bool vblnUseExpectedDate, int vlngPKCompany, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;

            string xmlResponse2 = "";
            int intNestTransactionId = 0;
            NorteTor.NEST.clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();
            // This starts at the default column value and is replaced by the time stored for the
            // acknowledgement ID.
            DateTime dtmExpectedCompletionTime = clsDefaultColumnValues.dtm_DEFAULT_VALUE;


            try
            {
                // This resets the same process-wide certificate callback, so a poll in a new
                // process still checks certificates the same way.
                ServicePointManager.ServerCertificateValidationCallback =
                    delegate(object sender
                               , X509Certificate pcertificate
                               , X509Chain pchain
                               , SslPolicyErrors perrors)
                    {
                        return
                            perrors == SslPolicyErrors.None;
                    };

                // Returns false for an unknown acknowledgement ID. The method then reports
                // "Invalid Acknowledgement ID." and returns false without any network call.
                if (clsNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref dtmExpectedCompletionTime) == true)
                {
                    // If the stored time is not within a minute, nothing is sent and the caller is
                    // told to keep waiting.
                    if (clsNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, vblnUseExpectedDate) == true)
                    {
                        //Wait till expected time to pool
                        clsNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, vblnUseExpectedDate);

                        // intNestTransactionId starts at 0 and is filled here. GetResponse and
                        // ProcessRetrieveSchedulesResponse both rely on it.
                        clsNestHelper.GetStatus(vintAcknowledgementId, 6, ref rlsBLLError, ref xmlResponse2, ref dtmExpectedCompletionTime, ref intNestTransactionId, vstrAuthEncString);

                        // An empty status response ends the poll with blnSuccess still true and no
                        // message added.
                        if (xmlResponse2 != "")
                        {

                            if (clsNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, vblnUseExpectedDate) == true)
                            {

                                //Wait till expected time to pool
                                clsNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, vblnUseExpectedDate);

                                XmlSerializer serializer = new XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveSchedulesResponse.RetrieveSchedulesResponse));
                                //Get Schedules
                                object objRetrieveSchedulesResponse = new object();
                                string strNestStatus = "";
                                string xmlResponse = "";
                                blnSuccess = clsNestHelper.GetResponse(xmlResponse2, ref xmlResponse2
                                                            , ref objRetrieveSchedulesResponse, ref strNestStatus
                                                            , vstrAuthEncString
                                                            , serializer
                                                            , intNestTransactionId
                                                            , ref xmlResponse, ref rlsBLLError);

                                // The response is processed only after a successful fetch, just as
                                // in RetrieveSchedules.
                                if (blnSuccess == true)
                                {
                                    // write responses data to Pensions Data Tables
                                    blnSuccess = ProcessRetrieveSchedulesResponse(objRetrieveSchedulesResponse, strNestStatus, vintAcknowledgementId, intNestTransactionId, vlngPKCompany, xmlResponse, ref rlsBLLError);
                                }
                                else
                                {
                                    blnSuccess = false;
                                }
                            }
                            else
                            {
                                // The second expected time is still too far ahead. This is
                                // reported as success with an Information message, so the caller
                                // can poll again.
                                blnSuccess = true;
                                //Return from method, expected completion to far into the future
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm")
                                                                  , clsEnum.enmMessageType.Information));
                            }
                        }
                    }
                    else
                    {
                        // This is not an error: no request was made because the stored time is not
                        // yet near.
                        blnSuccess = true;
                        rlsBLLError.Add(new clsBLLMessage("Waiting for expected completion time"
                                                          , clsEnum.enmMessageType.Information));
                    }
                }
                else
                {
                    // SelectNestTransactionValues found no row for this acknowledgement ID.
                    blnSuccess = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", clsEnum.enmMessageType.Error));
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// vobjUploadResponse must be a RetrieveSchedulesResponse, or the cast below throws. The
        /// row to update comes from the acknowledgement-ID lookup, not from vlngPKNestTransaction.
        /// A status other than SUCCESS, PARTIAL or FAILED leaves the database unchanged and returns
        /// true.
        /// </summary>
        internal bool ProcessRetrieveSchedulesResponse(object vobjUploadResponse, string vstrNestStatus
                                                                                 , int vintAcknowledgementId
                                                                                 , int vlngPKNestTransaction
                                                                                 , int vlngPKCompany
                                                                                 , string vstrXML
                                                                                 , ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;

            RetrieveSchedulesResponse objNestRetrieveSchedulesResponse;

            string strXML = "";
            int intPKNestTransaction = 0;

            NorteTor.NEST.clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();

            //Create class
            clsPensionFund clsPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtblPensionFund = new dstPensionFund.tblPensionFundDataTable();

            List<ScheduleDetailsType> lstScheduleDetails;

            FrequencyValue objFrequency;
            RetrieveSchedulesDetailsType objSchedule;
            ResponseHeaderType objResponseHeader;
            EmployerType objEmployer;

            try
            {

                //Squirrel away some data first.
                if (clsNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref intPKNestTransaction, ref strXML) == true)
                {

                    // Header and Employer are read before the status is checked. A response
                    // without a Header therefore throws even on the error paths.
                    objNestRetrieveSchedulesResponse = (RetrieveSchedulesResponse)vobjUploadResponse;
                    objResponseHeader = objNestRetrieveSchedulesResponse.Header;
                    objEmployer = objResponseHeader.Employer;

                    if (vstrNestStatus == "SUCCESS")
                    {
                        // The transaction row is updated with 3 for SUCCESS, 2 for PARTIAL and 4
                        // for FAILED, each time storing vstrXML as the response text.
                        clsNestHelper.UpdateNestTransaction(intPKNestTransaction, 3, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);

                        // The list is built before the delete below. If ScheduleDetails is null,
                        // ToList throws and nothing is deleted.
                        lstScheduleDetails = objNestRetrieveSchedulesResponse.ScheduleDetails.ToList();

                        //Clear existing records after you have a successful response.
                        ClearExistingContributionSchedules(vlngPKCompany);

                        //Write data to tables
                        foreach (ScheduleDetailsType objScheduleDetailsType in lstScheduleDetails)
                        {
                            // Each entry supplies its own frequency, schedule and payment source.
                            // The employer reference is the same for all entries.
                            objFrequency = objScheduleDetailsType.Frequency;
                            objSchedule = objScheduleDetailsType.Schedule;

                            // The boolean result is ignored. A schedule with no matching pension
                            // fund adds an Error message, and the loop carries on with the next
                            // entry.
                            StoreContributionSchedules(vlngPKCompany, objFrequency, objSchedule, objEmployer.NESTEmployerReferenceNumber.ToString(), objScheduleDetailsType.PaymentSource.PaymentSourceName.ToString(), ref rlsBLLError);
                        }

                        // The return value here comes only from saving the acknowledgement ID.
                        // Store failures are visible only as messages.
                        blnSuccess = UpdateRetrieveStoppedContributions(vintAcknowledgementId, intPKNestTransaction, ref rlsBLLError);
                    }
                    else if (vstrNestStatus == "PARTIAL")
                    {
                        clsNestHelper.UpdateNestTransaction(intPKNestTransaction, 2, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        // PARTIAL and FAILED both record the per-record errors and return false
                        // when the response carries any messages.
                        blnSuccess = UpdateRetrieveStoppedContributionsError(intPKNestTransaction, objNestRetrieveSchedulesResponse, ref rlsBLLError);
                    }
                    else if (vstrNestStatus == "FAILED")
                    {
                        clsNestHelper.UpdateNestTransaction(intPKNestTransaction, 4, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        blnSuccess = UpdateRetrieveStoppedContributionsError(intPKNestTransaction, objNestRetrieveSchedulesResponse, ref rlsBLLError);
                    }

                }
                else
                {
                    // Without a transaction row, nothing is written and the response is not
                    // examined.
                    blnSuccess = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", clsEnum.enmMessageType.Error));
                }


            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads the transaction row by primary key, copies the acknowledgement ID into
        /// lngApproveForPaymentAckID, and saves it. If no row matches, Rows[0] throws, and the
        /// exception reaches the caller.
        /// </summary>
        private bool UpdateRetrieveStoppedContributions(int vintAcknowledgementId, int vlngPKNestTransaction, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = false;
            int lngNestTransaction = 0;
            clsNestTransaction clsNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable tblNestTransactionDataTable = new dstNestTransaction.tblNestTransactionDataTable();

            try
            {
                //Update Nest Transaction w AckId
                clsNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref tblNestTransactionDataTable);
                dstNestTransaction.tblNestTransactionRow blwNestTransaction = (dstNestTransaction.tblNestTransactionRow)tblNestTransactionDataTable.Rows[0];
                blwNestTransaction.lngApproveForPaymentAckID = vintAcknowledgementId;
                // The method returns SaveRow's result, which becomes the result of a SUCCESS
                // response.
                blnSuccess = clsNestTransaction.SaveRow(blwNestTransaction, ref lngNestTransaction, ref rlsBLLError);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnSuccess;

        }

        /// <summary>
        /// Process error resonse from NEST servers. Update the database tables as appropriate
        /// </summary>
        /// <param name="vobjNestRetrieveSchedulesResponse"></param>
        /// <returns></returns>
        internal bool UpdateRetrieveStoppedContributionsError(int vlngPKNestTransaction, RetrieveSchedulesResponse vobjNestRetrieveSchedulesResponse
                                                                    , ref List<clsBLLMessage> rlsBLLError)
        {
            // This stays true only when Messages has no entries; every message sets it to false.
            bool blnSuccess = true;
            clsNestTransaction clsNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable tblNestTransactionDataTable = new dstNestTransaction.tblNestTransactionDataTable();
            dstNestTransaction.tblNestTransactionRow blwNestTransaction;
            int lngNestTransaction = 0;

            string strErrorMessageText = "";
            int intUniqueRecordIdentifier = 0;
            int intSubmissionEmployeeLinkId = 0;

            bool blnFirstError = true;

            NorteTor.NEST.clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();
            NESTSubmissionStatus eSubmissionStatus = new NESTSubmissionStatus();

            try
            {
                clsNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref tblNestTransactionDataTable);
                blwNestTransaction = (dstNestTransaction.tblNestTransactionRow)tblNestTransactionDataTable.Rows[0];

                //Loop though each error
                foreach (ErrorInfoType objInformation in vobjNestRetrieveSchedulesResponse.Messages)
                {
                    //Get the Primary Key from the database, using the Unique Record Identifier
                    intUniqueRecordIdentifier = Convert.ToInt32(objInformation.UniqueRecordIdentifier);

                    // A lookup happens only for identifiers above zero. Otherwise
                    // intSubmissionEmployeeLinkId keeps its value from the previous message,
                    // starting at 0.
                    if (intUniqueRecordIdentifier > 0)
                    {
                        clsNestHelper.SelectNestSubmissionEmployeeLink(vlngPKNestTransaction, intUniqueRecordIdentifier, ref intSubmissionEmployeeLinkId);
                    }

                    //Create a record in the database storing this error against the transaction and employee
                    clsNestHelper.CreateSubmissionError(intSubmissionEmployeeLinkId, objInformation.Error[0].ErrorCode, objInformation.Error[0].ErrorMessage, ref rlsBLLError);

                    // Append or Set new
                    if (blnFirstError)
                    {
                        // Only Error[0] of each message is recorded and shown, even if that
                        // message holds several errors.
                        strErrorMessageText = objInformation.Error[0].ErrorMessage;
                        blnFirstError = false;

                        //Return the error against the control
                        blnSuccess = false;
                        rlsBLLError.Add(new clsBLLMessage(strErrorMessageText, clsEnum.enmMessageType.Error));
                    }
                    else
                    {
                        //Append it
                        strErrorMessageText = strErrorMessageText + " : " + objInformation.Error[0].ErrorMessage;

                        //Return the error against the control
                        blnSuccess = false;
                        // The joined text is added again for every message, so the list grows
                        // cumulatively. For example, errors A, B and C give "A", "A : B" and "A :
                        // B : C" in rlsBLLError.
                        rlsBLLError.Add(new clsBLLMessage(strErrorMessageText, clsEnum.enmMessageType.Error));

                    }
                }

                //Update the NEST transaction to Rejected
                clsNestHelper.GetStatusFromFailedMessage(strErrorMessageText, ref eSubmissionStatus);
                // GetStatusFromFailedMessage derives the status from the full joined text. With no
                // messages, the text passed is empty.
                blwNestTransaction.lngenmStatus = (int)eSubmissionStatus; //Convert to Enum values
                blwNestTransaction.strErrorMessage = strErrorMessageText;

                // SaveRow's result is not used, so the return value reflects only whether any
                // messages were found.
                clsNestTransaction.SaveRow(blwNestTransaction, ref lngNestTransaction, ref rlsBLLError);

            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Builds one new contribution schedule row from the schedule's dates, reference and
        /// converted status. It takes the beneficiary and payment source from the pension fund
        /// found by scheme reference and payment source name. The row is saved only if that lookup
        /// succeeds.
        /// </summary>
        private bool StoreContributionSchedules(int vlngPKCompany, FrequencyValue vobjFrequency, RetrieveSchedulesDetailsType vobjSchedule, string vstrNESTReference, string vstrPaymentSource, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;
            clsNESTContributionSchedule clsNESTContributionSchedule = new clsNESTContributionSchedule();
            dstNESTContributionSchedule.tblNESTContributionScheduleDataTable tblNESTContributionScheduleDataTable = new dstNESTContributionSchedule.tblNESTContributionScheduleDataTable();
            // NewRow only creates a detached row with the table's schema. SaveRow receives it
            // directly and returns the new key in lngPKNestContributionSchedule.
            dstNESTContributionSchedule.tblNESTContributionScheduleRow rowNESTContributionSchedule = (dstNESTContributionSchedule.tblNESTContributionScheduleRow)tblNESTContributionScheduleDataTable.NewRow();
            clsEnumConversion clsEnumConversion = new clsEnumConversion();
            ContributionPaymentStatus eContributionPaymentStatus = new ContributionPaymentStatus();
            clsPensionFund clsPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable tblPensionFundDataTable = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow rowPensionFund;

            int lngPKNestContributionSchedule = 0;

            try
            {
                rowNESTContributionSchedule.dtmPaymentDue = vobjSchedule.DueDate;
                rowNESTContributionSchedule.dtmPRPStart = vobjSchedule.EarningsPeriodStartDate;
                rowNESTContributionSchedule.dtmPRPEnd = vobjSchedule.EarningsPeriodEndDate;
                rowNESTContributionSchedule.lngFKCompany = vlngPKCompany;
                rowNESTContributionSchedule.strScheduleReferenceNumber = vobjSchedule.ScheduleRefNumber;

                //Convert the status indentifier
                clsEnumConversion.GetContributionPaymentStatusEnumFromNESTScheduleStatus(vobjSchedule.ScheduleStatus.ToString(), ref eContributionPaymentStatus);
                // The NEST schedule status string is converted into the ContributionPaymentStatus
                // value stored as an int.
                rowNESTContributionSchedule.lngenmPaymentStatus = (int)eContributionPaymentStatus;

                //Need applicable pension payment plan
                if (clsPensionFund.GetRowsBySchemeRefAndPaymentSource(vstrNESTReference, vstrPaymentSource, ref tblPensionFundDataTable) == true)
                {
                    // If several pension funds match, the first returned row decides both foreign
                    // keys.
                    rowPensionFund = (dstPensionFund.tblPensionFundRow)tblPensionFundDataTable.Rows[0];
                    rowNESTContributionSchedule.lngFKBeneficiary = rowPensionFund.lngFKBeneficiary;
                    rowNESTContributionSchedule.lngFKPaymentSource = rowPensionFund.lngFKPaymentSource;
                    blnSuccess = clsNESTContributionSchedule.SaveRow(rowNESTContributionSchedule, ref lngPKNestContributionSchedule, ref rlsBLLError);
                }
                else
                {
                    blnSuccess = false;
                    // The message names both lookup values, so the unmatched reference and payment
                    // source can be found in the data.
                    rlsBLLError.Add(new clsBLLMessage("Unable to locate pension from scheme reference (" + vstrNESTReference + ") with Payment Source '" + vstrPaymentSource + "'", clsEnum.enmMessageType.Error));
                }


            }
            catch (Exception ex)
            {
                throw ex;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Deletes rows through clsPensionFund for the company, using the payment source arguments
        /// 1 and 3. The caller ignores the boolean result.
        /// </summary>
        private bool ClearExistingContributionSchedules(int vlngPKCompany)
        {
            bool blnSuccess = false;

            clsPensionFund clsPensionFund = new clsPensionFund();

            try
            {
                // This runs before any schedule is stored. If it throws, the exception reaches the
                // caller and none of the returned schedules are written.
                clsPensionFund.DeleteRowsByCompanyAndPaymentSource(vlngPKCompany, 1);
                clsPensionFund.DeleteRowsByCompanyAndPaymentSource(vlngPKCompany, 3);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnSuccess;
        }


    }
}
