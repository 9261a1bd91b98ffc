/*
 * Asks a remote pension-provider endpoint for an employer's current setup details, waits for the
 * result when it is due within a minute, deserialises it, and writes it into local pension fund,
 * payment source, group, employee fund and company records. RetrieveCurrentSetupDetails starts a
 * request from an employer reference, and PollRetrieveCurrentSetupDetails resumes one later from
 * its acknowledgement id. Both pass the deserialised object to
 * ProcessRetrieveCurrentSetupDetailsResponse, which records the transaction status and then picks
 * CreateNewScheme or UpdateExistingScheme by whether the company already has a matching fund.
 * Request setup, status polling, waiting and transaction storage are calls on clsNestHelper. Each
 * method builds its own helper and data tables, so the only state kept between calls is the
 * company name field. Problems are added to the caller's message list passed by ref, and
 * WebExceptions are sorted by their message text.
 */
using System;
using System.IO;
using System.Text;
using System.Net;
using System.Xml;
using System.Xml.Serialization;
using System.Collections.Generic;
using System.Net.Security;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using NorteTor.NEST.NESTRetrieveCurrentSetupDetailsResponse;
using GalneRen.Pensions.Enums;
using System.Linq;
using GalneRen.Generic.Constants;
using GalneRen.Pension.Validate;
using GalneRen.Pensions.Constants;
using NESTSubmissionStatus = GalneRen.Pensions.Enums.NESTSubmissionStatus;
using clsValidate = GalneRen.Pension.Validate.clsValidate;

namespace NorteTor.NEST.NestRetrieveCurrentSetupDetails
{
    using clsNestHelper = NorteTor.NEST.clsNestHelper.clsNestHelper;

    /// <summary>
    /// Holds no per-request state apart from strCompanyName, so one instance can be reused for
    /// successive requests if the calls do not overlap.
    /// </summary>
    public class clsNestRetrieveCurrentSetupDetails
    {
        /// <summary>
        /// Set from the company key at the start of each retrieve call and read only when a
        /// WebException falls to the generic status-code branch. Because it is an instance field,
        /// two overlapping calls on one instance would share it.
        /// </summary>
        private string strCompanyName = "";

        public clsNestRetrieveCurrentSetupDetails()
        {

        }
        /// <summary>
        /// Follows the same request, wait and parse sequence as RetrieveCurrentSetupDetails, with
        /// three differences: the employer reference is not validated, expected-time messages
        /// cannot be suppressed, and an "acct_locked" status is handled. The response is not
        /// wrapped in a using block.
        /// </summary>
        private bool GetCurrentSetupDetails(string strEmployerRefNumber, int vlngPKCompany, string vstrAuthEncString, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLError)
        {
            bool returnResult = true;

            string strURI = "";
            byte[] ByteArray = new byte[0];
            UTF8Encoding encoding = new UTF8Encoding();
            string strResponse = "";
            object objResponse = new object();
            string strXML = "";
            List<int> lngPKNestTransaction = new List<int>();
            int intAcknowledgementID;

            DateTime dtmExpectedTime;
            int lngPKNestTransactionID = 0;
            clsNestHelper objNestHelper = new clsNestHelper();
            // Stays true for the whole method and goes to both the within-a-minute check and the
            // wait call. The public method takes a caller flag for this purpose but also passes
            // this local.
            bool blnUseExpectedCompletionTime = true;
            string strReturnBLLErrorMessage = "";
            int lngenmNestStatus = 0;
            string strRequest = "";
            string strHeaders = "";

            clsCompany objCompany = new clsCompany();

            try
            {
                // The company name is read before any network call so that the WebException
                // handler below can include it in its message.
                strCompanyName = objCompany.GetCompanyName(vlngPKCompany);
                // The helper's result seeds returnResult. Later steps only ever set it to false,
                // so a false here survives even a successful request.
                returnResult = objNestHelper.GetNESTURI(ref strURI);

                // The path and query are appended to the base URI. For a reference EMP123 the URI
                // ends in retrieve-current-setup-details?emp_refno=EMP123.
                strURI += "retrieve-current-setup-details?";
                strURI = strURI + "emp_refno=" + strEmployerRefNumber;

                System.IO.StringWriter stringWriter = new System.IO.StringWriter();
                XmlWriter writer = XmlWriter.Create(stringWriter);
                XmlSerializerNamespaces ns = new XmlSerializerNamespaces();

                HttpWebRequest objHttpWebRequest = (HttpWebRequest)WebRequest.Create(strURI);
                // CreateRequest gets the request, the byte buffer, the encoding and the header
                // string by ref. The header text it fills in is stored later with the transaction
                // row.
                objNestHelper.CreateRequest("GET", strURI, ref strHeaders, ref objHttpWebRequest, ref ByteArray, ref encoding, vstrAuthEncString);

                // HttpWebRequest.GetResponse throws a WebException for protocol-level error status
                // codes, so those never reach the header checks below and are handled by the catch
                // blocks instead.
                HttpWebResponse objHttpWebReponse = (HttpWebResponse)objHttpWebRequest.GetResponse();

                // The X-NEST-STATUS header chooses the branch, and the comparisons are exact and
                // case-sensitive. A value other than the three tested falls through with no
                // message and leaves returnResult as it was.
                if (objHttpWebReponse.Headers["X-NEST-STATUS"] == "SUCCESS")
                {
                    // Convert.ToInt32 turns a missing X-ACKID header into 0. A non-numeric value
                    // throws FormatException, which reaches the general catch and is rethrown to
                    // the caller.
                    objNestHelper.ClearPreviousErrorsByAckID(Convert.ToInt32(objHttpWebReponse.Headers["X-ACKID"]), ref rlsBLLError);

                    // A transaction row is written with record type 7 and status 1, and its new
                    // key comes back through lngPKNestTransactionID. A failed insert clears
                    // returnResult but does not stop the wait and fetch below.
                    if (!objNestHelper.InsertNestTransaction(objHttpWebReponse, vlngPKCompany, 7,          //vlngenmAccountRecordType, 
                        1, //vlngGenmStatus, 
                        ref lngPKNestTransactionID,                                 //rlngPKNestTransactionID,
                        lngenmNestStatus,             //vlngenmNestStatus
                        0,      //vlngenmPayFrequency,
                        strHeaders,
                        ref rlsBLLError))
                    {
                        returnResult = false;
                    }

                    dtmExpectedTime = objNestHelper.GetExpectedCompletionTimeFromResponse(objHttpWebReponse);

                    // The method blocks only when completion is due within a minute. A later
                    // completion time becomes an information message, and the work is left to
                    // PollRetrieveCurrentSetupDetails.
                    if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedTime, blnUseExpectedCompletionTime))
                    {
                        objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedTime, blnUseExpectedCompletionTime);

                        intAcknowledgementID = Convert.ToInt32(objHttpWebReponse.Headers["X-ACKID"]);

                        // GetStatus refreshes strResponse, dtmExpectedTime and the transaction key
                        // through ref arguments, and its return value is not checked. The second
                        // within-a-minute test below uses the refreshed time.
                        objNestHelper.GetStatus(intAcknowledgementID, 7, ref rlsBLLError,
                            ref strResponse, ref dtmExpectedTime, ref lngPKNestTransactionID, vstrAuthEncString);

                        if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedTime, blnUseExpectedCompletionTime))
                        {
                            objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedTime, blnUseExpectedCompletionTime);

                            // The serializer targets RetrieveCurrentSetUpDetailsResponse, so
                            // GetResponse can return objResponse as that type for the cast in
                            // ProcessRetrieveCurrentSetupDetailsResponse.
                            XmlSerializer objXMlSerializer = new XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveCurrentSetupDetailsResponse.RetrieveCurrentSetUpDetailsResponse));

                            // strResponse is passed both by value, as the input, and by ref, as
                            // the output. strXML and strRequest are filled here and passed on to
                            // processing.
                            if (objNestHelper.GetResponse(strResponse, ref strResponse, ref objResponse, ref strXML, vstrAuthEncString, objXMlSerializer, lngPKNestTransactionID, ref strRequest, ref rlsBLLError))
                            {
                                // The string GetResponse returned through its fourth ref argument
                                // goes in the second position, which
                                // ProcessRetrieveCurrentSetupDetailsResponse compares with
                                // "SUCCESS", "PARTIAL" and "FAILED" to pick its branch.
                                if (!ProcessRetrieveCurrentSetupDetailsResponse(objResponse, strXML, intAcknowledgementID, lngPKNestTransactionID, vlngPKCompany, strRequest, ref rlsBLLError))
                                {
                                    returnResult = false;
                                }
                            }
                            else
                            {
                                returnResult = false;
                            }

                        }

                        else
                        {
                            // Both times are converted to local time before formatting with
                            // dd/MM/yyyy and HH:mm. returnResult is left as it was, so a pending
                            // result reports success unless an earlier step failed.
                            rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                        }
                    }
                    else
                    {
                        rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                    }

                }

                else if (objHttpWebReponse.Headers["X-NEST-STATUS"] == "FAILED")
                {
                    // In this branch the response is processed before the transaction row is
                    // inserted, so lngPKNestTransactionID is still 0 when it is passed. The
                    // processing method finds its own key from the acknowledgement id anyway.
                    returnResult = ProcessRetrieveCurrentSetupDetailsResponse(objHttpWebReponse,
                        objHttpWebReponse.Headers["X-NEST-STATUS"],
                        Convert.ToInt32(objHttpWebReponse.Headers["X-ACKID"]), lngPKNestTransactionID, vlngPKCompany, strRequest, ref rlsBLLError);

                    // The failure is recorded with record type 7 and status 4. The insert's return
                    // value is ignored, and returnResult comes only from the processing call
                    // above.
                    objNestHelper.InsertNestTransaction(objHttpWebReponse, vlngPKCompany, 7,      //vlngenmAccountRecordType, 
                        4, //vlngGenmStatus, 
                        ref lngPKNestTransactionID,                             //rlngPKNestTransactionID,
                        lngenmNestStatus,         //vlngenmNestStatus
                        0,    //vlngenmPayFrequency,
                        strRequest,
                        ref rlsBLLError);
                }

                else if (objHttpWebReponse.Headers["X-NEST-STATUS"] == "acct_locked")
                {
                    // A locked account is recorded with record type 8 and status 4, and the method
                    // reports an error and returns false.
                    objNestHelper.InsertNestTransaction(objHttpWebReponse, vlngPKCompany, 8,      //vlngenmAccountRecordType, 
                        4, //vlngGenmStatus, 
                        ref lngPKNestTransactionID,                             //rlngPKNestTransactionID, 
                        lngenmNestStatus,         //vlngenmNestStatus
                        0,    //vlngenmPayFrequency,
                        strHeaders,
                        ref rlsBLLError);

                    returnResult = false;
                    rlsBLLError.Add(new clsBLLMessage("Account Locked - Please view NEST portal for further information.", clsEnum.enmMessageType.Error));
                }
            }

            catch (System.Net.WebException wex)
            {
                // The exception is classified by comparing its Message with the framework's exact
                // English text. Any wording that does not match goes to the final branch.
                if (wex.Message == "The remote server returned an error: (422) Unprocessable Entity.")
                {
                    // A 422 response body goes to ProcessErrorXML with the value 2, which adds the
                    // resulting messages to the caller's list.
                    objNestHelper.ProcessErrorXML(wex, 2, vlngPKCompany, ref rlsBLLError);
                    returnResult = false;
                }

                else if (wex.Message == "Unable to connect to the remote server")
                {
                    rlsBLLError.Add(new clsBLLMessage("Unable to connect to NEST. Please check your internet connection and firewall.", clsEnum.enmMessageType.Error));
                    returnResult = false;
                }

                else
                {
                    // HandleStatusCodeError fills strReturnBLLErrorMessage, and that same text is
                    // then stored in the error transaction row with the HTTP status code and the
                    // value 3.
                    objNestHelper.HandleStatusCodeError(wex, strCompanyName, ref strReturnBLLErrorMessage, ref rlsBLLError);
                    HttpWebResponse objEmployerHttpWebResponse = wex.Response as HttpWebResponse;
                    objNestHelper.InsertErrorWebExceptionNestTransaction((int)objEmployerHttpWebResponse.StatusCode,
                        vlngPKCompany, 3, strReturnBLLErrorMessage, ref rlsBLLError);
                    returnResult = false;
                }
            }

            catch (System.Exception ex)
            {
                // Any other exception type leaves this method. The message list may already hold
                // entries added before the failure.
                throw ex;
            }

            return returnResult;
        }

        /// <summary>
        /// This is the public entry point for starting a request. vblnSupressResponseTime stops the
        /// expected-time information messages from being added, and all results and problems are
        /// reported through rlsBLLError plus the boolean result.
        /// </summary>
        public bool RetrieveCurrentSetupDetails(string vstrAuthEncString, string vstrEmployerReference, int vlngPKCompany, bool vblnUseExpectedDate, bool vblnSupressResponseTime, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLError)
        {
            bool returnResult = true;

            string strURI = "";
            byte[] ByteArray = new byte[0];
            UTF8Encoding encoding = new UTF8Encoding();
            string strResponse = "";
            object objResponse = new object();
            string strXML = "";
            List<int> lngPKNestTransaction = new List<int>();
            int intAcknowledgementID;

            DateTime dtmExpectedTime;
            int lngPKNestTransactionID = 0;
            clsNestHelper objNestHelper = new clsNestHelper();
            bool blnUseExpectedCompletionTime = true;
            string strReturnBLLErrorMessage = "";
            int lngenmNestStatus = 0;
            string strHeaders = "";

            // clsValidate checks the reference before any URI or request is built, so a bad
            // reference costs no network call.
            clsValidate objValidate = new clsValidate();
            clsCompany objCompany = new clsCompany();

            try
            {
                strCompanyName = objCompany.GetCompanyName(vlngPKCompany);
                // The boolean from GetNESTURI is overwritten by the reference check just below, so
                // in this method only the URI it fills in matters.
                returnResult = objNestHelper.GetNESTURI(ref strURI);

                strURI += "retrieve-current-setup-details?";

                // A reference that fails validation produces one error message and a false result,
                // and the request block below is skipped.
                if (objValidate.ValidNESTReference(vstrEmployerReference))
                {
                    returnResult = true;
                }

                else
                {
                    returnResult = false;
                    rlsBLLError.Add(new clsBLLMessage("A valid employer reference has not been provided.", clsEnum.enmMessageType.Error));
                }

                if (returnResult)
                {
                    // The reference is appended only after validation, so only a validated
                    // reference reaches the query string.
                    strURI = strURI + "emp_refno=" + vstrEmployerReference;

                    System.IO.StringWriter stringWriter = new System.IO.StringWriter();
                    XmlWriter writer = XmlWriter.Create(stringWriter);
                    XmlSerializerNamespaces ns = new XmlSerializerNamespaces();

                    HttpWebRequest objHttpWebRequest = (HttpWebRequest)WebRequest.Create(strURI);
                    // strHeaders is filled here and stored with the first transaction row. Further
                    // down it is also passed by ref to GetResponse, which can replace it before
                    // processing.
                    objNestHelper.CreateRequest("GET", strURI, ref strHeaders, ref objHttpWebRequest, ref ByteArray, ref encoding, vstrAuthEncString);

                    // The using statement has no braces, so its body is the whole if / else-if
                    // chain below. The response is disposed only after whichever branch runs has
                    // finished.
                    using (HttpWebResponse objHttpWebReponse = (HttpWebResponse)objHttpWebRequest.GetResponse())

                    if (objHttpWebReponse.Headers["X-NEST-STATUS"] == "SUCCESS")
                    {
                        // Messages previously recorded for this acknowledgement id are cleared
                        // before new ones are added for the same id.
                        objNestHelper.ClearPreviousErrorsByAckID(Convert.ToInt32(objHttpWebReponse.Headers["X-ACKID"]), ref rlsBLLError);

                        // The transaction row is written before any waiting, so a later poll with
                        // the same acknowledgement id can find it. Its key comes back through
                        // lngPKNestTransactionID.
                        if (!objNestHelper.InsertNestTransaction(objHttpWebReponse, vlngPKCompany, 7,          //vlngenmAccountRecordType, 
                            1, //vlngGenmStatus, 
                            ref lngPKNestTransactionID,                                 //rlngPKNestTransactionID,
                            lngenmNestStatus,             //vlngenmNestStatus
                            0,      //vlngenmPayFrequency,
                            strHeaders,
                            ref rlsBLLError))
                        {
                            returnResult = false;
                        }

                        // The completion time comes from the initial response and decides whether
                        // this call waits or leaves the work to PollRetrieveCurrentSetupDetails.
                        dtmExpectedTime = objNestHelper.GetExpectedCompletionTimeFromResponse(objHttpWebReponse);

                        if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedTime, blnUseExpectedCompletionTime))
                        {
                            objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedTime, blnUseExpectedCompletionTime);

                            // The acknowledgement id is read again so it can be passed to
                            // GetStatus and later to processing.
                            intAcknowledgementID = Convert.ToInt32(objHttpWebReponse.Headers["X-ACKID"]);

                            // The value 7 matches the record type used for the inserted
                            // transaction. The refreshed dtmExpectedTime decides whether to wait a
                            // second time.
                            objNestHelper.GetStatus(intAcknowledgementID, 7, ref rlsBLLError,
                                ref strResponse, ref dtmExpectedTime, ref lngPKNestTransactionID, vstrAuthEncString);

                            if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedTime, blnUseExpectedCompletionTime))
                            {
                                objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedTime, blnUseExpectedCompletionTime);

                                XmlSerializer objXMlSerializer = new XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveCurrentSetupDetailsResponse.RetrieveCurrentSetUpDetailsResponse));

                                // As in the private variant, a GetResponse failure returns false
                                // without processing the response. strHeaders
                                // is overwritten by GetResponse and then passed on as the stored
                                // XML.
                                if (!objNestHelper.GetResponse(strResponse, ref strResponse, ref objResponse, ref strXML, vstrAuthEncString, objXMlSerializer,
                                    lngPKNestTransactionID, ref strHeaders, ref rlsBLLError))
                                {
                                    // When GetResponse fails, the method returns false without
                                    // processing the response, and no scheme or company records
                                    // are touched.
                                    returnResult = false;
                                }

                                else if (!ProcessRetrieveCurrentSetupDetailsResponse(objResponse, strXML, intAcknowledgementID, lngPKNestTransactionID, vlngPKCompany, strHeaders, ref rlsBLLError))
                                {
                                    returnResult = false;
                                }
                            }

                            else
                            {
                                // A result still pending after the status check counts as success.
                                // True is returned whatever the earlier insert returned, and the
                                // caller sees the due time only as a message.
                                returnResult = true;

                                // When vblnSupressResponseTime is true, a pending result returns
                                // true with no message at all.
                                if (!vblnSupressResponseTime)
                                {
                                    rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                                }
                            }
                        }

                        else
                        {
                            // The same pending handling applies when the first completion time is
                            // already more than a minute away.
                            returnResult = true;

                            if (!vblnSupressResponseTime)
                            {
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedTime.ToLocalTime().ToString("HH:mm"), clsEnum.enmMessageType.Information));
                            }
                        }

                    }

                    else if (objHttpWebReponse.Headers["X-NEST-STATUS"] == "FAILED")
                    {
                        // In the failure branch the transaction row is inserted before processing,
                        // so processing runs after the row for this acknowledgement has been
                        // written.
                        objNestHelper.InsertNestTransaction(objHttpWebReponse, vlngPKCompany, 7,      //vlngenmAccountRecordType, 
                            4, //vlngGenmStatus, 
                            ref lngPKNestTransactionID,                             //rlngPKNestTransactionID,
                            lngenmNestStatus,         //vlngenmNestStatus
                            0,    //vlngenmPayFrequency,
                            strHeaders,
                            ref rlsBLLError);

                        // A null response object is passed here. Casting null to the response type
                        // gives null, and the FAILED branch hands that on to
                        // UpdateRetrieveCurrentSetupDetailsError.
                        returnResult = ProcessRetrieveCurrentSetupDetailsResponse(null,
                            objHttpWebReponse.Headers["X-NEST-STATUS"],
                            Convert.ToInt32(objHttpWebReponse.Headers["X-ACKID"]), lngPKNestTransactionID, vlngPKCompany, strHeaders, ref rlsBLLError);
                    }
                }
            }

            catch (System.Net.WebException wex)
            {
                if (wex.Message == "The remote server returned an error: (422) Unprocessable Entity.")
                {
                    // The 422 body is handed to ProcessErrorXML with the value 2 to turn it into
                    // messages, and the method returns false.
                    objNestHelper.ProcessErrorXML(wex, 2, vlngPKCompany, ref rlsBLLError);
                    returnResult = false;
                }

                else if (wex.Message == "Unable to connect to the remote server")
                {
                    rlsBLLError.Add(new clsBLLMessage("Unable to connect to NEST. Please check your internet connection and firewall.", clsEnum.enmMessageType.Error));
                    returnResult = false;
                }

                else
                {
                    objNestHelper.HandleStatusCodeError(wex, strCompanyName, ref strReturnBLLErrorMessage, ref rlsBLLError);
                    // wex.Response is null when the failure produced no HTTP response, such as a
                    // timeout or a name resolution failure. In that case only the message is
                    // recorded and no error transaction row is written.
                    HttpWebResponse objEmployerHttpWebResponse = wex.Response as HttpWebResponse;
                    if (objEmployerHttpWebResponse != null)
                    {
                        objNestHelper.InsertErrorWebExceptionNestTransaction((int)objEmployerHttpWebResponse.StatusCode,
                            vlngPKCompany, 3, strReturnBLLErrorMessage, ref rlsBLLError);
                    }
                    returnResult = false;
                }
            }

            catch (System.Exception ex)
            {
                // Exceptions other than WebException leave the method, and messages added before
                // the failure stay in the caller's list.
                throw ex;
            }

            return returnResult;
        }

        /// <summary>
        /// The response object is cast to RetrieveCurrentSetUpDetailsResponse only after the
        /// acknowledgement id is found, and the cast is unconditional. Callers in the FAILED path
        /// pass the raw HttpWebResponse or null and the status header here, so vstrNestStatus receives
        /// "FAILED" and the cast target differs from the SUCCESS path; the parameter order must
        /// match what each caller passes.
        /// </summary>
        internal bool ProcessRetrieveCurrentSetupDetailsResponse(object vobjUploadResponse, string vstrNestStatus, int vintAcknowledgementId, int vlngPKNestTransaction,
            int vlngPKCompany, string vstrXML, ref List<clsBLLMessage> rlsBLLError)
        {
            // The result starts true, is cleared by a failed step, and decides whether the
            // company's retrieved flag is set at the end.
            bool returnResult = true;

            RetrieveCurrentSetUpDetailsResponse objRetrieveCurrentSetupDetailsResponse;
            int lngPKNestTransaction = 0;
            string strHRRecordReference = "";

            clsNestHelper objNestHelper = new clsNestHelper();
            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtbPensionFund = new dstPensionFund.tblPensionFundDataTable();
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drwCompany;
            List<CSDGroupInfoType> lstCSDGroup = new List<CSDGroupInfoType>();

            try
            {
                // The acknowledgement id must match a stored transaction. The key and reference
                // come back by ref, and the transaction key used from here on comes from this
                // lookup rather than from the vlngPKNestTransaction argument.
                if (objNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref lngPKNestTransaction, ref strHRRecordReference))
                {
                    objRetrieveCurrentSetupDetailsResponse = (RetrieveCurrentSetUpDetailsResponse)vobjUploadResponse;

                    // Status 3 is recorded for SUCCESS, 2 for PARTIAL and 4 for FAILED, each with
                    // the default date and vstrXML. Any other status updates nothing and leaves
                    // the result true.
                    if (vstrNestStatus == "SUCCESS")
                    {
                        objNestHelper.UpdateNestTransaction(lngPKNestTransaction, 3,
                            clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);

                        // The create or update choice depends on whether the company already has a
                        // fund whose beneficiary type description is "NEST". The table filled by
                        // this lookup is not read again.
                        if (objPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("NEST", vlngPKCompany, ref dtbPensionFund))
                        {
                            if (!UpdateExistingScheme(vlngPKCompany, objRetrieveCurrentSetupDetailsResponse, vintAcknowledgementId, ref rlsBLLError))
                            {
                                returnResult = false;
                            }
                        }

                        else
                        {
                            if (!CreateNewScheme(vlngPKCompany, objRetrieveCurrentSetupDetailsResponse, vintAcknowledgementId, ref rlsBLLError))
                            {
                                returnResult = false;
                            }
                        }

                        // The acknowledgement id is written to the transaction row even when the
                        // scheme step above failed. Only the returned boolean carries that
                        // failure.
                        if (!UpdateRetrieveCurrentSetupDetails(vintAcknowledgementId, lngPKNestTransaction, ref rlsBLLError))
                        {
                            returnResult = false;
                        }
                    }

                    else if (vstrNestStatus == "PARTIAL")
                    {
                        objNestHelper.UpdateNestTransaction(lngPKNestTransaction, 2,
                            clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        // For PARTIAL, the error details are written to the transaction row and
                        // false is returned, so the company flag below stays unset.
                        UpdateRetrieveCurrentSetupDetailsError(lngPKNestTransaction, objRetrieveCurrentSetupDetailsResponse, ref rlsBLLError);
                        returnResult = false;
                    }

                    else if (vstrNestStatus == "FAILED")
                    {
                        objNestHelper.UpdateNestTransaction(lngPKNestTransaction, 4,
                            clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        UpdateRetrieveCurrentSetupDetailsError(lngPKNestTransaction, objRetrieveCurrentSetupDetailsResponse, ref rlsBLLError);
                        returnResult = false;
                    }

                }

                else
                {
                    // When no transaction matches the acknowledgement id, nothing is updated and
                    // false is returned.
                    returnResult = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", clsEnum.enmMessageType.Error));
                }

                // The company's retrieved flag is set only when every earlier step succeeded, or
                // when the status matched none of the three tested values.
                if (returnResult)
                {
                    if (objCompany.GetCompanyRow(vlngPKCompany, ref dtbCompany))
                    {
                        // When GetCompanyRow reports success, the first row is taken as the
                        // company.
                        drwCompany = (dstCompany.tblCompanyRow)dtbCompany.Rows[0];
                        drwCompany.blnNestRetrieveCurrentSetupDetails = true;

                        if (!objCompany.SaveRow(drwCompany, ref vlngPKCompany, ref rlsBLLError))
                        {
                            rlsBLLError.Add(new clsBLLMessage("Unable to update Company.", clsEnum.enmMessageType.Error));
                            returnResult = false;
                        }
                    }
                }
            }

            catch (System.Exception ex)
            {
                throw ex;
            }

            return returnResult;
        }

        /// <summary>
        /// Stores the acknowledgement id on the transaction row. If the key finds no row, Rows[0]
        /// throws IndexOutOfRangeException, which propagates to the caller.
        /// </summary>
        private bool UpdateRetrieveCurrentSetupDetails(int vintAcknowledgementId, int vlngPKNestTransaction, ref List<clsBLLMessage> rlsBLLError)
        {
            bool returnResult = false;
            int lngPrimaryKey = 0;

            clsNestTransaction objNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtbUploadResponse = new dstNestTransaction.tblNestTransactionDataTable();

            try
            {
                objNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtbUploadResponse);

                dstNestTransaction.tblNestTransactionRow drwUploadResponse = (dstNestTransaction.tblNestTransactionRow)dtbUploadResponse.Rows[0];
                drwUploadResponse.lngApproveForPaymentAckID = vintAcknowledgementId;

                // The save result becomes the method's result, and the key returned in
                // lngPrimaryKey is not used.
                returnResult = objNestTransaction.SaveRow(drwUploadResponse, ref lngPrimaryKey, ref rlsBLLError);

            }

            catch (System.Exception ex)
            {
                throw ex;
            }

            return returnResult;
        }

        /// <summary>
        /// Loads the transaction row, sets its status from GetStatusFromFailedMessage and its error
        /// message, and saves it. If the key finds no row, Rows[0] throws.
        /// </summary>
        internal bool UpdateRetrieveCurrentSetupDetailsError(int vlngPKNestTransaction, RetrieveCurrentSetUpDetailsResponse vobjNestRetrieveCurrentSetUpDetailsResponse, ref List<clsBLLMessage> rlsBLLError)
        {
            bool returnResult = true;

            clsNestTransaction objNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtbUploadResponse = new dstNestTransaction.tblNestTransactionDataTable();
            dstNestTransaction.tblNestTransactionRow drwUploadResponse;
            int lngPrimaryKey = 0;
            string strErrorMsg = "";
            int lngErrorCode = 0;
            int lngErrorLocation = 0;
            bool blnErrorStatus = true;
            clsNestHelper objNestHelper = new clsNestHelper();
            NESTSubmissionStatus enmNestSubmissionStatus = default(NESTSubmissionStatus);

            try
            {
                objNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtbUploadResponse);

                drwUploadResponse = (dstNestTransaction.tblNestTransactionRow)dtbUploadResponse.Rows[0];

                // GetStatusFromFailedMessage returns the submission status through its ref
                // argument, and that enum's integer value is stored in lngenmStatus.
                objNestHelper.GetStatusFromFailedMessage(strErrorMsg, ref enmNestSubmissionStatus);
                drwUploadResponse.lngenmStatus = (int)enmNestSubmissionStatus;
                drwUploadResponse.strErrorMessage = strErrorMsg;

                returnResult = objNestTransaction.SaveRow(drwUploadResponse, ref lngPrimaryKey, ref rlsBLLError);
            }

            catch (System.Exception ex)
            {
                throw ex;
            }

            return returnResult;
        }

        /// <summary>
        /// Builds a new local setup for a company that had no matching fund. For each group in the
        /// response it creates a group row and a fund row linked to ledger, payment source and
        /// beneficiary keys, then updates the company's tax-period alignment flag.
        /// </summary>
        private bool CreateNewScheme(int vlngPKCompany, RetrieveCurrentSetUpDetailsResponse vobjRetrieveCurrentSetupDetailsResponse, int vintAcknowledgementId, ref List<clsBLLMessage> rlsBLLError)
        {
            bool returnResult = true;

            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtbPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow drwPensionFund;
            int lngPKPensionFund = 0;
            clsGeneralLedger objGeneralLedger = new clsGeneralLedger();
            dstGeneralLedger.tblGeneralLedgerDataTable dtbGeneralLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();
            dstGeneralLedger.tblGeneralLedgerRow drwGeneralLedger;
            int lngFKGeneralLedger = -1;
            clsPaymentSource objPaymentSource = new clsPaymentSource();
            dstPaymentSource.tblPaymentSourceDataTable dtbPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drwPaymentSource;
            int lngFKPaymentSource = -1;
            clsBeneficiary objBeneficiary = new clsBeneficiary();
            dstBeneficiary.tblBeneficiaryDataTable dtbBeneficiary = new dstBeneficiary.tblBeneficiaryDataTable();
            dstBeneficiary.tblBeneficiaryRow drwBeneficiary;
            int lngFKBeneficiary = -1;
            clsAEGroup objAEGroup = new clsAEGroup();
            dstAEGroup.tblAEGroupDataTable dtbAEGroup = new dstAEGroup.tblAEGroupDataTable();
            dstAEGroup.tblAEGroupRow drwAEGroup;
            int lngPKAEGroup = -1;

            double dblEePercent = 0;
            double dblErPercent = 0;

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drwCompany;

            List<CSDGroupInfoType> lstCSDGroup = new List<CSDGroupInfoType>();
            GPHeaderType objGPHeader = new GPHeaderType();
            GPEmployerHeaderType objEmployerHeader = new GPEmployerHeaderType();
            List<PaymentInfoType> lstPaymentInfo = new List<PaymentInfoType>();

            try
            {
                // OfType keeps only CSDGroupInfoType elements and drops nulls. An empty list means
                // no rows are written and the method returns true.
                lstCSDGroup = vobjRetrieveCurrentSetupDetailsResponse.Group.OfType<CSDGroupInfoType>().ToList();

                foreach (CSDGroupInfoType objGroup in lstCSDGroup)
                {
                    // The same company ledger query runs once for each group. Without a ledger
                    // row, -1 is used as the fund's ledger key.
                    objGeneralLedger.GetNoneByFKCompany(vlngPKCompany, ref dtbGeneralLedger);

                    if (dtbGeneralLedger.Rows.Count > 0)
                    {
                        drwGeneralLedger = (dstGeneralLedger.tblGeneralLedgerRow)dtbGeneralLedger.Rows[0];
                        lngFKGeneralLedger = drwGeneralLedger.lngPKGeneralLedger;
                    }

                    else
                    {
                        lngFKGeneralLedger = -1;
                    }

                    // Payment sources from the response are inserted for the first group only.
                    // Each fund then points at the last saved
                    // source.
                    if (vobjRetrieveCurrentSetupDetailsResponse.PaymentSource != null)
                    {
                        // The list is rebuilt on every group from the same response, so its count
                        // is the same each time.
                        lstPaymentInfo = vobjRetrieveCurrentSetupDetailsResponse.PaymentSource.OfType<PaymentInfoType>().ToList();

                        if (objGroup == lstCSDGroup[0])
                        {
                            foreach (PaymentInfoType objPaymentInfo in lstPaymentInfo)
                            {
                                // NewRow only creates a detached row from the table's schema. The
                                // table gains no rows, and each save returns its key into
                                // lngFKPaymentSource.
                                drwPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtbPaymentSource.NewRow();
                                drwPaymentSource.strPaymentSource = objPaymentInfo.PaymentSourceName;
                                drwPaymentSource.lngFKCompany = vlngPKCompany;
                                returnResult = objPaymentSource.SaveRow(drwPaymentSource, ref lngFKPaymentSource, ref rlsBLLError);
                            }
                        }

                        // The message is added once per group. Two payment sources and three
                        // groups give three identical information messages.
                        if (lstPaymentInfo.Count > 1)
                        {
                            rlsBLLError.Add(new clsBLLMessage("Multiple Payment Source Records", clsEnum.enmMessageType.Information));
                        }
                    }

                    else
                    {
                        // Without payment sources in the response, the company's existing "None"
                        // source is used when present, and -1 otherwise.
                        objPaymentSource.GetNoneByFKCompany(vlngPKCompany, ref dtbPaymentSource);

                        if (dtbPaymentSource.Rows.Count > 0)
                        {
                            drwPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtbPaymentSource.Rows[0];
                            lngFKPaymentSource = drwPaymentSource.lngPKPaymentSource;
                        }

                        else
                        {
                            lngFKPaymentSource = -1;
                        }
                    }

                    // The beneficiary is looked up by the name "Nest" for every group, and -1 is
                    // used when no row is found.
                    objBeneficiary.GetBeneficiaryByBeneficiary("Nest", ref dtbBeneficiary);

                    if (dtbBeneficiary.Rows.Count > 0)
                    {
                        drwBeneficiary = (dstBeneficiary.tblBeneficiaryRow)dtbBeneficiary.Rows[0];
                        lngFKBeneficiary = drwBeneficiary.lngPKBeneficiary;
                    }

                    else
                    {
                        lngFKBeneficiary = -1;
                    }

                    // Each group gets its own new group row that stores the group's unique
                    // reference. If the save fails, lngPKAEGroup keeps its previous value: -1 for
                    // the first group, or an earlier group's key.
                    drwAEGroup = (dstAEGroup.tblAEGroupRow)dtbAEGroup.NewRow();
                    drwAEGroup.strAEGroup = objGroup.GroupName;
                    drwAEGroup.lngFKCompany = vlngPKCompany;
                    drwAEGroup.strNestGroupReference = objGroup.GroupUniqueReference;
                    returnResult = objAEGroup.SaveRow(drwAEGroup, ref lngPKAEGroup, ref rlsBLLError);

                    drwPensionFund = (dstPensionFund.tblPensionFundRow)dtbPensionFund.NewRow();
                    drwPensionFund.lngAcknowledgementId = vintAcknowledgementId;
                    drwPensionFund.lngFKCompany = vlngPKCompany;
                    // The fund name wraps the group name. A group called Staff gives "Nest
                    // (Staff)".
                    drwPensionFund.strPensionFundName = "Nest (" + objGroup.GroupName + ")";

                    // The header is read again for every group, so each new fund gets the same
                    // employer reference as its scheme reference.
                    objGPHeader = vobjRetrieveCurrentSetupDetailsResponse.Header;
                    objEmployerHeader = objGPHeader.Employer;

                    drwPensionFund.strSchemeRef = objEmployerHeader.NESTEmployerReferenceNumber;
                    drwPensionFund.lngFKAEGroup = lngPKAEGroup;

                    drwPensionFund.lngFKBeneficiary = lngFKBeneficiary;
                    drwPensionFund.lngFKGeneralLedger = lngFKGeneralLedger;
                    drwPensionFund.lngFKPaymentSource = lngFKPaymentSource;

                    drwPensionFund.blnUsePensionProviderAPI = true;

                    // The percentages are returned by ref. For a contribution level that
                    // GetPensionContributionLevels does not handle, they keep the previous group's
                    // values, or 0 for the first group.
                    GetPensionContributionLevels(objGroup, objGroup.ContributionDetails.ContributionLevel, ref dblEePercent, ref dblErPercent);
                    drwPensionFund.dblEePercentage = dblEePercent;
                    drwPensionFund.dblErPercentage = dblErPercent;
                    drwPensionFund.dtmCreationDate = DateTime.Now;
                    drwPensionFund.dtmModificationDate = DateTime.Now;
                    drwPensionFund.lngAEPensionType = 1;
                    drwPensionFund.blnDefaultAEPension = true;
                    drwPensionFund.blnNetPayArrangement = false;

                    // A QE earning basis sets the three QE-related flags. Any other basis marks
                    // the fund as self-certified instead.
                    if (objGroup.ContributionDetails.EarningBasis == EarningBasisType.QE)
                    {
                        drwPensionFund.blnUseQEDefinitionForPensionablePay = true;
                        drwPensionFund.blnEmployeeCalcBetweenAELowerAndUpper = true;
                        drwPensionFund.blnErCalcBetweenAELowerAndUpper = true;
                    }

                    else
                    {
                        drwPensionFund.blnSelfCertified = true;
                    }

                    // The company row is updated only after the fund row has been saved. A failed
                    // fund save adds "Failed to Create Pension" and moves on to the next group.
                    if (objPensionFund.SaveRow(drwPensionFund, ref lngPKPensionFund, ref rlsBLLError))
                    {
                        objCompany.GetCompanyRow(vlngPKCompany, ref dtbCompany);
                        drwCompany = (dstCompany.tblCompanyRow)dtbCompany.Rows[0];

                        // The flag is rewritten for every group, so the last group's frequency
                        // wins. Groups ordered TaxWeekly then any non-tax frequency leave it
                        // false.
                        if (objGroup.Frequency == FrequencyType.TaxMonthly || objGroup.Frequency == FrequencyType.TaxWeekly)
                        {
                            drwCompany.blnPRPalignedToTaxperiod = true;
                        }

                        else
                        {
                            drwCompany.blnPRPalignedToTaxperiod = false;
                        }

                        if (!objCompany.SaveRow(drwCompany, ref lngPKPensionFund, ref rlsBLLError))
                        {
                            returnResult = false;
                            rlsBLLError.Add(new clsBLLMessage("Failed to Update Company", clsEnum.enmMessageType.Error));
                        }
                    }

                    else
                    {
                        returnResult = false;
                        rlsBLLError.Add(new clsBLLMessage("Failed to Create Pension", clsEnum.enmMessageType.Error));
                    }
                }
            }

            catch (System.Exception ex)
            {
                throw ex;
            }

            return returnResult;
        }

        /// <summary>
        /// Refreshes funds already tagged with a group's unique reference. For each group it may
        /// add missing payment sources, move employee funds off "(None)", and update rates and
        /// flags. Groups not yet tagged go to FindCreateOrUpdateAEGroup for matching by name.
        /// </summary>
        private bool UpdateExistingScheme(int vlngPKCompany, RetrieveCurrentSetUpDetailsResponse vobjRetrieveCurrentSetupDetailsResponse, int vintAcknowledgementId, ref List<clsBLLMessage> rlsBLLError)
        {
            bool returnResult = true;

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtbCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drwCompany;
            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtbPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow drwPensionFund;
            clsPaymentSource objPaymentSource = new clsPaymentSource();
            dstPaymentSource.tblPaymentSourceDataTable dtbPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drwPaymentSource;
            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();
            dstEmployeePensionFund.tblEmployeePensionFundDataTable dtbEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            clsAEGroup objAEGroup = new clsAEGroup();
            dstAEGroup.tblAEGroupDataTable dtbAEGroup = new dstAEGroup.tblAEGroupDataTable();
            dstAEGroup.tblAEGroupRow drwAEGroup;
            int lngFKPaymentSource = -1;
            double dblEePercent = 0;
            double dblErPercent = 0;
            int lngPKPensionFund = -1;
            int lngPKCompany = -1;
            int lngPKEmployeePensionFund = 0;

            List<CSDGroupInfoType> lstCSDGroup = new List<CSDGroupInfoType>();
            GPHeaderType objGPHeader = new GPHeaderType();
            GPEmployerHeaderType objEmployerHeader = new GPEmployerHeaderType();
            List<PaymentInfoType> lstPaymentInfo = new List<PaymentInfoType>();

            try
            {
                // The header values read here are not used later in this method.
                objGPHeader = vobjRetrieveCurrentSetupDetailsResponse.Header;
                objEmployerHeader = objGPHeader.Employer;

                lstCSDGroup = vobjRetrieveCurrentSetupDetailsResponse.Group.OfType<CSDGroupInfoType>().ToList();

                foreach (CSDGroupInfoType objGroup in lstCSDGroup)
                {
                    // A fund is matched by the group's unique reference within the company. When
                    // found, its first row is updated in place.
                    if (objPensionFund.GetPensionFundByNESTGroupReference(objGroup.GroupUniqueReference, vlngPKCompany, ref dtbPensionFund))
                    {
                        drwPensionFund = (dstPensionFund.tblPensionFundRow)dtbPensionFund.Rows[0];

                        if (vobjRetrieveCurrentSetupDetailsResponse.PaymentSource != null)
                        {
                            // lstPaymentInfo stays set after this loop and is used for the
                            // one-source check below. It keeps the values from the last group that
                            // had payment sources in the response.
                            lstPaymentInfo = vobjRetrieveCurrentSetupDetailsResponse.PaymentSource.OfType<PaymentInfoType>().ToList();

                            foreach (PaymentInfoType objPaymentInfo in lstPaymentInfo)
                            {
                                // A new table is used for each lookup so rows from an earlier name
                                // do not make a later lookup look found.
                                dtbPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();

                                // A source is inserted only when no row with that name exists for
                                // the company. lngFKPaymentSource then holds the last inserted
                                // key, and stays -1 if every source already existed.
                                if (!objPaymentSource.PaymentSourceByDescriptionAndCompany(objPaymentInfo.PaymentSourceName, vlngPKCompany, ref dtbPaymentSource))
                                {
                                    drwPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtbPaymentSource.NewRow();
                                    drwPaymentSource.strPaymentSource = objPaymentInfo.PaymentSourceName;
                                    drwPaymentSource.lngFKCompany = vlngPKCompany;
                                    drwPaymentSource.strNESTPaymentSourceReference = objPaymentInfo.PaymentSourceUniqueReference;
                                    returnResult = objPaymentSource.SaveRow(drwPaymentSource, ref lngFKPaymentSource, ref rlsBLLError);
                                }
                            }
                        }

                        GetPensionContributionLevels(objGroup, objGroup.ContributionDetails.ContributionLevel, ref dblEePercent, ref dblErPercent);
                        drwPensionFund.dblEePercentage = dblEePercent;
                        drwPensionFund.dblErPercentage = dblErPercent;
                        drwPensionFund.dtmModificationDate = DateTime.Now;

                        // These flags are only ever set to true here. A fund with QE flags from an
                        // earlier run keeps them if its basis later reads otherwise.
                        if (objGroup.ContributionDetails.EarningBasis == EarningBasisType.QE)
                        {
                            drwPensionFund.blnUseQEDefinitionForPensionablePay = true;
                            drwPensionFund.blnEmployeeCalcBetweenAELowerAndUpper = true;
                            drwPensionFund.blnErCalcBetweenAELowerAndUpper = true;
                        }

                        else
                        {
                            drwPensionFund.blnSelfCertified = true;
                        }

                        // The fund's payment source is replaced only when it currently points at
                        // "(None)" and this call inserted a new source. A fund already on a named
                        // source keeps it.
                        if (drwPensionFund.lngFKPaymentSource > 0)
                        {
                            dtbPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
                            drwPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtbPaymentSource.NewRow();

                            dtbEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();

                            if (objPaymentSource.GetPaymentSourceRow(drwPensionFund.lngFKPaymentSource, ref dtbPaymentSource))
                            {
                                drwPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtbPaymentSource.Rows[0];

                                if (drwPaymentSource.strPaymentSource == "(None)" && lngFKPaymentSource > 0)
                                {
                                    drwPensionFund.lngFKPaymentSource = lngFKPaymentSource;
                                    /*As there is no way to tell if there are other payment sources in NEST,
                                     * only update the Employee Pension Fund records if there is only one. Otherwise
                                     * there will be other legacy payment source and employee pension fund records to
                                     * choose from and manually update.*/

                                    if (lstPaymentInfo.Count == 1)
                                    {
                                        // Employee fund rows for this fund and company that still
                                        // use "(None)" are moved to the new source. Failed saves
                                        // are reported only through the message list.
                                        if (objEmployeePensionFund.GetEmployeePensionFundByCompanyAndPensionFundAndPaymentSource(drwPensionFund.lngPKPensionFund, vlngPKCompany, "(None)", ref dtbEmployeePensionFund))
                                        {
                                            foreach (dstEmployeePensionFund.tblEmployeePensionFundRow drwEmployeePension in dtbEmployeePensionFund.Rows)
                                            {
                                                drwEmployeePension.lngFKPaymentSource = lngFKPaymentSource;
                                                objEmployeePensionFund.SaveRow(drwEmployeePension, ref lngPKEmployeePensionFund, ref rlsBLLError);
                                            }
                                        }
                                    }
                                }
                            }
                        }

                        // After the fund is saved, the company's tax-period alignment is rewritten
                        // from this group's frequency, so the last group processed sets the final
                        // value.
                        if (objPensionFund.SaveRow(drwPensionFund, ref lngPKPensionFund, ref rlsBLLError))
                        {
                            if (objCompany.GetCompanyRow(vlngPKCompany, ref dtbCompany))
                            {
                                drwCompany = (dstCompany.tblCompanyRow)dtbCompany.Rows[0];

                                if (objGroup.Frequency == FrequencyType.TaxMonthly || objGroup.Frequency == FrequencyType.TaxWeekly)
                                {
                                    drwCompany.blnPRPalignedToTaxperiod = true;
                                }

                                else
                                {
                                    drwCompany.blnPRPalignedToTaxperiod = false;
                                }

                                if (!objCompany.SaveRow(drwCompany, ref lngPKCompany, ref rlsBLLError))
                                {
                                    rlsBLLError.Add(new clsBLLMessage("Unable to update Company.", clsEnum.enmMessageType.Error));
                                    returnResult = false;
                                }
                            }
                        }

                        else
                        {
                            rlsBLLError.Add(new clsBLLMessage("Unable to update pension fund.", clsEnum.enmMessageType.Error));
                            returnResult = false;
                        }

                        // The group row is re-tagged by name even for a fund that was already
                        // matched. false stops a rerun of this method, and the result of the call
                        // is not used.
                        FindCreateOrUpdateAEGroup(objGroup, vobjRetrieveCurrentSetupDetailsResponse, vintAcknowledgementId, vlngPKCompany, false, ref rlsBLLError);
                    }

                    else
                    {
                        // Passing true makes FindCreateOrUpdateAEGroup rerun UpdateExistingScheme
                        // after it tags a group by name and the group then matches by reference.
                        // That rerun reprocesses every group.
                        FindCreateOrUpdateAEGroup(objGroup, vobjRetrieveCurrentSetupDetailsResponse, vintAcknowledgementId, vlngPKCompany, true, ref rlsBLLError);
                    }

                }

            }

            catch (System.Exception ex)
            {
                throw ex;
            }

            return returnResult;
        }

        /// <summary>
        /// Tags or creates the local group row for a response group. When a fund already exists
        /// under the group's name, that fund's group row gets the unique reference. Otherwise a new
        /// group row is created, with no fund.
        /// </summary>
        private bool FindCreateOrUpdateAEGroup(CSDGroupInfoType vobjGroup, RetrieveCurrentSetUpDetailsResponse vobjRetrieveCurrentSetupDetailsResponse, int vintAcknowledgementId, int vlngPKCompany,
            bool blnRecallUpdateExistingScheme, ref List<clsBLLMessage> rlsBLLError)
        {
            bool returnResult = true;

            int lngPrimaryKey = 0;

            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtbPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow drwPensionFund;

            clsAEGroup objAEGroup = new clsAEGroup();
            dstAEGroup.tblAEGroupDataTable dtbAEGroup = new dstAEGroup.tblAEGroupDataTable();
            dstAEGroup.tblAEGroupRow drwAEGroup;

            #region Find Create Or Update AEGroup
            try
            {


                // The match here is by group name within the company, unlike UpdateExistingScheme,
                // which matches by unique reference.
                if (objPensionFund.GetPensionFundByGroupAndCompany(vobjGroup.GroupName, vlngPKCompany, ref dtbPensionFund))
                {
                    //Found a scheme for the group, update the AE Group with the NEST group reference

                    drwPensionFund = (dstPensionFund.tblPensionFundRow)dtbPensionFund.Rows[0];

                    // The group row is loaded through the fund's group key and only updated when
                    // that key finds a row. Otherwise nothing happens and true is returned.
                    if (objAEGroup.GetAEGroupRow(drwPensionFund.lngFKAEGroup, ref dtbAEGroup))
                    {
                        drwAEGroup = (dstAEGroup.tblAEGroupRow)dtbAEGroup.Rows[0];
                        drwAEGroup.strNestGroupReference = vobjGroup.GroupUniqueReference;

                        bool blnGroupSaved = objAEGroup.SaveRow(drwAEGroup, ref lngPrimaryKey, ref rlsBLLError);
                        // The table is replaced before the reference lookup so that rows from the
                        // name lookup cannot make the reference check succeed.
                        dtbPensionFund = new dstPensionFund.tblPensionFundDataTable();

                        // The rerun goes through every group of the response again. Its result is
                        // not used, and this method still returns true.
                        if (blnRecallUpdateExistingScheme && blnGroupSaved
                            && objPensionFund.GetPensionFundByNESTGroupReference(vobjGroup.GroupUniqueReference, vlngPKCompany, ref dtbPensionFund))
                        {
                            UpdateExistingScheme(vlngPKCompany, vobjRetrieveCurrentSetupDetailsResponse, vintAcknowledgementId, ref rlsBLLError);
                        }
                    }
                }

                else
                {
                    // No fund matches the name, so only a group row is created with the name and
                    // unique reference. A later UpdateExistingScheme still finds no fund for it by
                    // reference.
                    drwAEGroup = (dstAEGroup.tblAEGroupRow)dtbAEGroup.NewRow();
                    drwAEGroup.strAEGroup = vobjGroup.GroupName;
                    drwAEGroup.strNestGroupReference = vobjGroup.GroupUniqueReference;
                    drwAEGroup.lngFKCompany = vlngPKCompany;

                    if (objAEGroup.SaveRow(drwAEGroup, ref lngPrimaryKey, ref rlsBLLError))
                    {
                        returnResult = true;

                    }
                    else
                    {

                        // A failed create adds a named error and returns false, but
                        // UpdateExistingScheme ignores that return value.
                        rlsBLLError.Add(new clsBLLMessage("AE Group '" + vobjGroup.GroupName + "' could not be created.", clsEnum.enmMessageType.Error));
                        returnResult = false;
                    }

                }
                                #endregion

            }

            catch (System.Exception ex)
            {
                throw ex;
            }

            return returnResult;
        }

        /// <summary>
        /// The rates are chosen by contribution level: BA and CU use the current date, and EN uses
        /// the phase 3 start date. Any other level leaves both ref values unchanged. The method
        /// always returns true.
        /// </summary>
        private bool GetPensionContributionLevels(CSDGroupInfoType objGroup, ContributionLevelType objContributionLevel, ref double rdblEE, ref double rdblER)
        {
            bool returnResult = true;
            clsNestHelper objNestHelper = new clsNestHelper();
            try
            {
                if (objContributionLevel == ContributionLevelType.BA)
                {
                    objNestHelper.GetContributionRatesFromXML(objGroup, DateTime.Now, true, ref rdblEE, ref rdblER);
                }

                else if (objContributionLevel == ContributionLevelType.EN)
                {
                    objNestHelper.GetContributionRatesFromXML(objGroup, AEPhasingDates.dtmPhase3Start, true, ref rdblEE, ref rdblER);
                }
                else if (objContributionLevel == ContributionLevelType.CU)
                {
                    objNestHelper.GetContributionRatesFromXML(objGroup, DateTime.Now, true, ref rdblEE, ref rdblER);
                }
            }

            catch (System.Exception ex)
            {
                throw ex;
            }
            return returnResult;
        }

        /// <summary>
        /// Resumes a request started earlier by its acknowledgement id. It reads the stored
        /// expected time, waits only when completion is within a minute, then runs the same status,
        /// response and processing steps as the retrieve call.
        /// </summary>
        public bool PollRetrieveCurrentSetupDetails(int vintAcknowledgementId, string vstrAuthEncString, bool vblnUseExpectedDate,
            int vlngPKCompany, ref List<clsBLLMessage> rlsBLLError)
        {
            bool returnResult = true;

            int lngPKNestTransactionID = 0;
            clsNestHelper objNestHelper = new clsNestHelper();
            // The expected time starts at the default column value. If the lookup fails, the
            // method returns false before the time is used.
            DateTime dtmExpectedTime = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            string strResponse = "";
            string strHRRecordReference = "";
            object objResponse = new object();
            string strHeaders = "";

            try
            {
                // This overload looks up the transaction's stored expected completion time. If no
                // transaction matches, the method reports "Invalid Acknowledgement ID." and
                // returns false.
                if (objNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref dtmExpectedTime))
                {
                    // Unlike the retrieve methods, the caller's vblnUseExpectedDate flag is passed
                    // to both the check and the wait.
                    if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedTime, vblnUseExpectedDate))
                    {
                        objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedTime, vblnUseExpectedDate);

                        // The status query here passes 6, where the retrieve path passes 7. The
                        // key GetStatus returns is used for the response and processing calls.
                        objNestHelper.GetStatus(vintAcknowledgementId, 6, ref rlsBLLError,
                            ref strResponse, ref dtmExpectedTime, ref lngPKNestTransactionID, vstrAuthEncString);

                        // If GetStatus returns no response text, the method returns true with no
                        // message.
                        if (strResponse != "")
                        {
                            if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedTime, vblnUseExpectedDate))
                            {
                                objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedTime, vblnUseExpectedDate);

                                XmlSerializer objXMlSerializer = new XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveCurrentSetupDetailsResponse.RetrieveCurrentSetUpDetailsResponse));

                                /*Once the expected completion time has been reached, the response is picked up with GetResponse*/
                                returnResult = objNestHelper.GetResponse(strResponse,
                                    ref strResponse, ref objResponse, ref strHRRecordReference, vstrAuthEncString, objXMlSerializer, lngPKNestTransactionID,
                                    ref strHeaders, ref rlsBLLError);

                                // strHRRecordReference receives GetResponse's fourth ref output
                                // and is passed as the status argument, the same position strXML
                                // fills in RetrieveCurrentSetupDetails.
                                if (returnResult)
                                {
                                    returnResult = ProcessRetrieveCurrentSetupDetailsResponse(objResponse, strHRRecordReference, vintAcknowledgementId, lngPKNestTransactionID, vlngPKCompany,
                                        strHeaders, ref rlsBLLError);
                                }
                            }

                            else
                            {
                                returnResult = true;
                                // This message formats the expected time without converting it to
                                // local time, unlike the retrieve methods, which call ToLocalTime.
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedTime.ToString("dd/MM/yyyy") + " at " + dtmExpectedTime.ToString("HH:mm"), clsEnum.enmMessageType.Information));
                            }
                        }
                    }

                    else
                    {
                        // A completion time more than a minute away is not an error. The caller
                        // gets true and an information message and can poll again later.
                        returnResult = true;
                        rlsBLLError.Add(new clsBLLMessage("Waiting for expected completion time", clsEnum.enmMessageType.Information));
                    }
                }

                else
                {
                    returnResult = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", clsEnum.enmMessageType.Error));
                }
            }

            catch (System.Exception ex)
            {
                throw ex;
            }

            return returnResult;
        }
    }
}
