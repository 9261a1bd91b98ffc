/*
 * Fetches pension opt-out notices from NEST for one company and records each returned member's
 * opt-out date on the matching employee row. RetrieveOptOuts builds a GET query, logs the call as
 * a NEST transaction and branches on the X-NEST-STATUS response header. PollRetrieveOptOuts
 * resumes a request that was already acknowledged, using the expected completion time stored for
 * it. Once a result is ready, both hand the deserialized response to
 * ProcessRetrieveOptOutsResponse, which either applies the opt-outs or records the returned errors
 * against the transaction row. All user-facing outcomes go into the caller's message list, and the
 * boolean result says whether the step succeeded.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;

namespace NorteTor.NEST.NESTRetrieveOptOuts
{
    /// <summary>
    /// Stateless apart from strCompanyName, so a fresh instance can serve each call; every method
    /// creates its own helper and data-access objects.
    /// </summary>
    public class clsRetrieveOptOuts
    {
        /// <summary>
        /// Set at the start of RetrieveOptOuts and read only by its WebException handler, so
        /// status-code messages can name the company.
        /// </summary>
        private string strCompanyName = "";

        public clsRetrieveOptOuts()
        {
        }

        /// <summary>
        /// Sends the opt-out request and, if NEST finishes within about a minute, waits and
        /// processes the result in the same call; otherwise reports the expected time and returns
        /// true. vdtmFromDate and vdtmToDate only filter when later than the default column value.
        /// vblnSupressResponseTime hides the "Expected response time" message, while
        /// vblnUseExpectedDate is not read here. A false return means the request or its processing
        /// failed, with details in rlsBLLError.
        /// </summary>
        public bool RetrieveOptOuts(string vstrAuthEncString, DateTime vdtmFromDate, DateTime vdtmToDate, int vlngPKCompany, bool vblnUseExpectedDate, bool vblnSupressResponseTime, ref List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;
            string strQuery = "";
            byte[] Data = new byte[0];
            System.Text.UTF8Encoding encoding = new System.Text.UTF8Encoding();
            string strResponse = "";
            object objNestResponse = new object();
            string strXMLResponse = "";
            List<int> lngExistingErrorRows = new List<int>();
            // Assigned only on the path that waits for completion; the other branches read the
            // acknowledgement ID straight from the X-ACKID header.
            int lngAcknowledgementId;
            DateTime dtmAcknowledgementResponseTime;
            int lngPKNestTransaction = 0;
            NorteTor.NEST.clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();
            // Always true here and passed to every one-minute check and wait, whereas
            // PollRetrieveOptOuts passes the caller's vblnUseExpectedDate instead.
            bool blnBooleanOverload = true;
            string strStatusCodeError = "";
            // Stays 0; it is passed as-is to each InsertNestTransaction call.
            int lngExpectedCompletionTimeInSeconds = 0;
            string strPayPeriod = "";
            string strEmployerReferenceNumber = "";
            string strXMLRequest = "";
            BRASAVEL.clsCompany clsCompany = new BRASAVEL.clsCompany();

            try
            {
                // Loaded before any network call so that the WebException handler below has the
                // name even if the request fails.
                strCompanyName = clsCompany.GetCompanyName(vlngPKCompany);
                blnSuccess = clsNestHelper.GetNESTURI(ref strQuery);

                // The endpoint path ends in "?" so the parameters appended below form the query
                // string directly.
                strQuery += "opt-out?";

                // Without an employer reference number, no request is sent; the method returns
                // false, with any message the helper has added to rlsBLLError.
                if (clsNestHelper.GetNESTEmployerReferenceNumber(ref strEmployerReferenceNumber, vlngPKCompany, ref rlsBLLError))
                {
                    blnSuccess = true;
                }
                else
                {
                    blnSuccess = false;
                }

                if (blnSuccess)
                {
                    // For example, a base URI U and reference R give "Uopt-out?emp_refno=R" before
                    // any date filters.
                    strQuery = strQuery + "emp_refno=" + strEmployerReferenceNumber;

                    // toDate is appended only inside this block, so a to-date without a from-date
                    // is ignored and NEST receives no date range at all.
                    if (vdtmFromDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        // Dates go out as yyyy-MM-dd using the DateTime as given, with no
                        // time-zone conversion.
                        strQuery = strQuery + "&fromDate=" + vdtmFromDate.ToString("yyyy-MM-dd");

                        if (vdtmToDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                        {
                            strQuery = strQuery + "&toDate=" + vdtmToDate.ToString("yyyy-MM-dd");
                        }
                    }

                    System.IO.StringWriter nestringwriter = new System.IO.StringWriter();
                    System.Xml.XmlWriter writer = System.Xml.XmlWriter.Create(nestringwriter);
                    System.Xml.Serialization.XmlSerializerNamespaces ns = new System.Xml.Serialization.XmlSerializerNamespaces();
                    // The helper fills in the GET request and the encoded auth string.
                    // HttpWebRequest.GetResponse throws WebException on HTTP error statuses, so
                    // those cases reach the catch block below. The using statement covers the
                    // whole header check, so the response is disposed after whichever branch runs.
                    // SUCCESS clears earlier errors for the same acknowledgement ID, logs the
                    // transaction, then waits and polls status if completion is within a minute. A
                    // header value other than SUCCESS, FAILED or acct_locked leaves blnSuccess
                    // true and does nothing further.
                    HttpWebRequest httpWReq;

                    //generates the http web request
                    httpWReq = (HttpWebRequest)WebRequest.Create(strQuery);

                    //create the request to NEST 
                    clsNestHelper.CreateRequest("GET", strQuery, ref strXMLRequest, ref httpWReq, ref Data, ref encoding, vstrAuthEncString);

                    //recieve the response from NEST and assigns the type of response to the objNestResponse. if it is a failed response it will generate an exception
                    using (HttpWebResponse httpWResp = (HttpWebResponse)httpWReq.GetResponse())

                    if (httpWResp.Headers["X-NEST-STATUS"] == "SUCCESS")
                    {
                        //clear previous errors for this acknowledgement id if reloading it because there was a parsing error
                        clsNestHelper.ClearPreviousErrorsByAckID(Convert.ToInt32(httpWResp.Headers["X-ACKID"]), ref rlsBLLError);

                        //Insert Transaction
                        clsNestHelper.InsertNestTransaction(httpWResp, vlngPKCompany, 5, 1, ref lngPKNestTransaction, lngExpectedCompletionTimeInSeconds, default(GalneRen.Payroll.Enums.PayFrequency), strXMLRequest, ref rlsBLLError);

                        //Retrieve the expected response time from NEST
                        dtmAcknowledgementResponseTime = clsNestHelper.GetExpectedCompletionTimeFromResponse(httpWResp);

                        //Check whether the response time is within one minute of now
                        if (clsNestHelper.IsDateTimeWithinOneMinute(dtmAcknowledgementResponseTime, blnBooleanOverload))
                        {
                            //Wait for responsetime
                            clsNestHelper.WaitTillExpectedCompletionTime(dtmAcknowledgementResponseTime, blnBooleanOverload);

                            //Get ACK id
                            lngAcknowledgementId = Convert.ToInt32(httpWResp.Headers["X-ACKID"]);

                            //Get Status
                            clsNestHelper.GetStatus(lngAcknowledgementId, 5, ref rlsBLLError, ref strResponse, ref dtmAcknowledgementResponseTime, ref lngPKNestTransaction, vstrAuthEncString);

                            //Check whether the response time is within one minute of now
                            if (clsNestHelper.IsDateTimeWithinOneMinute(dtmAcknowledgementResponseTime, blnBooleanOverload))
                            {
                                //Wait for responsetime
                                clsNestHelper.WaitTillExpectedCompletionTime(dtmAcknowledgementResponseTime, blnBooleanOverload);

                                //Response
                                System.Xml.Serialization.XmlSerializer ser = new System.Xml.Serialization.XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveOptOutsResponse.RetrieveOptOutsResponse));

                                // GetResponse takes the status response text, fetches the final
                                // result and deserializes it with a serializer for
                                // RetrieveOptOutsResponse into objNestResponse; the raw XML comes
                                // back in strXMLResponse.
                                if (clsNestHelper.GetResponse(strResponse, ref strResponse, ref objNestResponse, ref strXMLResponse, vstrAuthEncString, ser, lngPKNestTransaction, ref strStatusCodeError, ref rlsBLLError))
                                {
                                    //process 
                                    blnSuccess = ProcessRetrieveOptOutsResponse(objNestResponse, strXMLResponse, lngAcknowledgementId, lngPKNestTransaction, vlngPKCompany, strStatusCodeError, ref rlsBLLError);
                                }
                                else
                                {
                                    // The helper could not fetch or parse the final result; any
                                    // messages it produced are already in rlsBLLError.
                                    blnSuccess = false;
                                }
                            }
                            else
                            {
                                // Completion is more than a minute away, so the call still counts
                                // as a success; the result can be collected later through
                                // PollRetrieveOptOuts with the acknowledgement ID.
                                blnSuccess = true;
                                if (!vblnSupressResponseTime)
                                {
                                    // The expected time is converted to local time and shown as
                                    // dd/MM/yyyy at HH:mm; the message type is Information, not
                                    // Error.
                                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Expected response time is " + dtmAcknowledgementResponseTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmAcknowledgementResponseTime.ToLocalTime().ToString("HH:mm"), BRASAVEL.clsEnum.enmMessageType.Information));
                                }
                            }
                        }
                        else
                        {
                            // The first expected-time check already fell outside the one-minute
                            // window, so no status poll is made and only the time is reported.
                            blnSuccess = true;
                            if (!vblnSupressResponseTime)
                            {
                                rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Expected response time is " + dtmAcknowledgementResponseTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmAcknowledgementResponseTime.ToLocalTime().ToString("HH:mm"), BRASAVEL.clsEnum.enmMessageType.Information));
                            }
                        }
                    }
                    else if (httpWResp.Headers["X-NEST-STATUS"] == "FAILED")
                    {
                        //Insert Transaction
                        clsNestHelper.InsertNestTransaction(httpWResp, vlngPKCompany, 5, 4, ref lngPKNestTransaction, lngExpectedCompletionTimeInSeconds, default(GalneRen.Payroll.Enums.PayFrequency), strXMLRequest, ref rlsBLLError);

                        // The body of a FAILED response is deserialized straight from the response
                        // stream. The header value "FAILED" is passed as the status, so processing
                        // takes its FAILED branch and records NEST's error messages against the
                        // transaction logged just above.
                        blnSuccess = ProcessRetrieveOptOutsResponse(new System.Xml.Serialization.XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveOptOutsResponse.RetrieveOptOutsResponse)).Deserialize(httpWResp.GetResponseStream()), httpWResp.Headers["X-NEST-STATUS"], Convert.ToInt32(httpWResp.Headers["X-ACKID"]), lngPKNestTransaction, vlngPKCompany, strStatusCodeError, ref rlsBLLError);
                    }
                    else if (httpWResp.Headers["X-NEST-STATUS"] == "acct_locked")
                    {
                        //Insert Transaction
                        clsNestHelper.InsertNestTransaction(httpWResp, vlngPKCompany, 8, 4, ref lngPKNestTransaction, lngExpectedCompletionTimeInSeconds, default(GalneRen.Payroll.Enums.PayFrequency), strXMLRequest, ref rlsBLLError);

                        // A locked account is logged with its own transaction codes (8 and 4), and
                        // its response body is not read.
                        blnSuccess = false;
                        rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Account Locked - Please view NEST portal for further information.", BRASAVEL.clsEnum.enmMessageType.Error));
                    }
                }
            }
            catch (WebException ex)
            {
                // The two specific cases are matched on the exact exception message text; any
                // other wording, including a translated one, falls through to the general branch.
                if (ex.Message == "The remote server returned an error: (422) Unprocessable Entity.")
                {
                    // A 422 response carries an error document, which the helper parses into
                    // messages for the company.
                    clsNestHelper.ProcessErrorXML(ex, 2, vlngPKCompany, ref rlsBLLError);

                    blnSuccess = false;
                }
                else if (ex.Message == "Unable to connect to the remote server")
                {
                    // No HTTP response exists in this case, so no failed transaction is logged,
                    // only a user message.
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Unable to connect to NEST. Please check your internet connection and firewall.", BRASAVEL.clsEnum.enmMessageType.Error));
                    blnSuccess = false;
                }
                else
                {
                    // Fills strStatusCodeError from the HTTP status, which is then stored with the
                    // failed transaction below.
                    clsNestHelper.HandleStatusCodeError(ex, strCompanyName, ref strStatusCodeError, ref rlsBLLError);

                    // ex.Response is null when no HTTP reply was received, for example on a
                    // timeout, so only messages are recorded in that case.
                    HttpWebResponse response = ex.Response as HttpWebResponse;
                    //insert failed Transaction
                    if (response != null)
                    {
                        clsNestHelper.InsertErrorWebExceptionNestTransaction((int)response.StatusCode, vlngPKCompany, 3, strStatusCodeError, ref rlsBLLError);
                    }

                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                // Any other exception goes up to the caller, so database or parsing failures are
                // not turned into a false return.
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Resumes a request by acknowledgement ID: reads its stored expected completion time and
        /// polls NEST once it is within a minute. vblnUseExpectedDate controls how the helper
        /// judges and waits for that time. Returns false only for an unknown acknowledgement ID or
        /// a failed fetch or processing step.
        /// </summary>
        public bool PollRetrieveOptOuts(int vintAcknowledgementId, string vstrAuthEncString, bool vblnUseExpectedDate, int vlngPKCompany, ref List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;
            int lngPKNestTransaction = 0;
            NorteTor.NEST.clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();
            // Starts at the default column value; SelectNestTransactionValues overwrites it with
            // the stored expected time when the ID is found.
            DateTime dtmExpectedCompletionTime = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            string strResponse = "";
            string strXMLResponse = "";
            object objNestResponse = new object();
            string strStatusCodeError = "";

            try
            {
                //CheckExisting
                if (clsNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref dtmExpectedCompletionTime))
                {
                    //Check whether the response time is within one minute of now
                    if (clsNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, vblnUseExpectedDate))
                    {
                        //Wait for responsetime
                        clsNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, vblnUseExpectedDate);

                        //Get Status
                        clsNestHelper.GetStatus(vintAcknowledgementId, 5, ref rlsBLLError, ref strResponse, ref dtmExpectedCompletionTime, ref lngPKNestTransaction, vstrAuthEncString);

                        // If GetStatus leaves the response empty, the method returns true without
                        // adding any message.
                        if (strResponse != "")
                        {
                            //Check whether the response time is within one minute of now
                            if (clsNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, vblnUseExpectedDate))
                            {
                                //Wait for responsetime
                                clsNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, vblnUseExpectedDate);

                                //Response
                                System.Xml.Serialization.XmlSerializer ser = new System.Xml.Serialization.XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveOptOutsResponse.RetrieveOptOutsResponse));

                                // The result of GetResponse decides whether processing runs; on
                                // failure its false value is returned as the overall result.
                                blnSuccess = clsNestHelper.GetResponse(strResponse, ref strResponse, ref objNestResponse, ref strXMLResponse, vstrAuthEncString, ser, lngPKNestTransaction, ref strStatusCodeError, ref rlsBLLError);
                                if (blnSuccess)
                                {
                                    //process 
                                    blnSuccess = ProcessRetrieveOptOutsResponse(objNestResponse, strXMLResponse, vintAcknowledgementId, lngPKNestTransaction, vlngPKCompany, strStatusCodeError, ref rlsBLLError);
                                }
                            }
                            else
                            {
                                // GetStatus moved the expected time more than a minute ahead, so
                                // this counts as a success and the new time is reported for a
                                // later poll.
                                blnSuccess = true;
                                rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm"), BRASAVEL.clsEnum.enmMessageType.Information));
                            }
                        }
                    }
                    else
                    {
                        // The stored time is still more than a minute away, so nothing is sent to
                        // NEST and the caller is told to wait.
                        blnSuccess = true;
                        rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Waiting for expected completion time", BRASAVEL.clsEnum.enmMessageType.Information));
                    }
                }
                else
                {
                    // No transaction is stored for this acknowledgement ID, so there is nothing to
                    // poll.
                    blnSuccess = false;
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Invalid Acknowledgement ID.", BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Process a nest Response
        /// </summary>
        /// <param name="vobjUploadResponse">Response Object</param>
        /// <param name="vstrNestStatus">NestResponse Status</param>
        /// <param name="vintAcknowledgementId">Acknolwedgement ID</param>
        /// <param name="vlngPKNestTransaction">NestTransaction PK</param>
        internal bool ProcessRetrieveOptOutsResponse(object vobjUploadResponse, string vstrNestStatus, int vintAcknowledgementId, int vlngPKNestTransaction, int vlngPKCompany, string vstrXMLResponse, ref List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            // Stays true when the status is not SUCCESS, PARTIAL or FAILED; in that case no table
            // is updated.
            bool blnSuccess = true;

            NorteTor.NEST.NESTRetrieveOptOutsResponse.RetrieveOptOutsResponse objNESTResponse;
            int lngNewPKNestTransaction = 0;
            string strEmployerReferenceNumber = "";
            NorteTor.NEST.clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();
            BRASAVEL.clsPensionFund clsPensionFund = new BRASAVEL.clsPensionFund();
            DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable dtblPensionFundDataTable = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();
            List<NorteTor.NEST.NESTRetrieveOptOutsResponse.OptOutMemberType> lstRetrieveOptOutsResults = new List<NorteTor.NEST.NESTRetrieveOptOutsResponse.OptOutMemberType>();

            try
            {
                // The transaction PK and employer reference are read back by acknowledgement ID,
                // and all updates below use that PK rather than vlngPKNestTransaction.
                if (clsNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref lngNewPKNestTransaction, ref strEmployerReferenceNumber))
                {
                    // A response object of any other type throws InvalidCastException here, which
                    // goes up to the caller.
                    objNESTResponse = (NorteTor.NEST.NESTRetrieveOptOutsResponse.RetrieveOptOutsResponse)vobjUploadResponse;

                    // Status strings are compared case-sensitively; SUCCESS, PARTIAL and FAILED
                    // set header status codes 3, 2 and 4.
                    if (vstrNestStatus == "SUCCESS")
                    {
                        // Update the transaction header table
                        clsNestHelper.UpdateNestTransaction(lngNewPKNestTransaction, 3, GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXMLResponse, ref rlsBLLError);

                        // Enumerable.ToList throws on a null sequence, so a SUCCESS response must
                        // carry MemberDetails, even if it is empty.
                        lstRetrieveOptOutsResults = objNESTResponse.MemberDetails.ToList();

                        foreach (NorteTor.NEST.NESTRetrieveOptOutsResponse.OptOutMemberType opt in lstRetrieveOptOutsResults)
                        {
                            // Each member's result is ignored, so an unmatched NI number adds a
                            // message but does not make the whole result false.
                            SetEmployeeOptOutByNINumber(opt.NINumber, vlngPKCompany, opt.OptOutNotificationDate, ref rlsBLLError);
                        }

                        // The overall success of the SUCCESS path comes from saving the
                        // acknowledgement ID onto the transaction row, not from the employee
                        // updates.
                        blnSuccess = UpdateRetrieveOptOuts(vintAcknowledgementId, lngNewPKNestTransaction, ref rlsBLLError);
                    }
                    else if (vstrNestStatus == "PARTIAL")
                    {
                        // Update the transaction header table
                        clsNestHelper.UpdateNestTransaction(lngNewPKNestTransaction, 2, GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXMLResponse, ref rlsBLLError);

                        // PARTIAL and FAILED both record the response's messages as submission
                        // errors; only the header status code differs.
                        blnSuccess = UpdateRetrieveOptOutsError(lngNewPKNestTransaction, objNESTResponse, ref rlsBLLError);
                    }
                    else if (vstrNestStatus == "FAILED")
                    {
                        // Update the transaction header table
                        clsNestHelper.UpdateNestTransaction(lngNewPKNestTransaction, 4, GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXMLResponse, ref rlsBLLError);

                        blnSuccess = UpdateRetrieveOptOutsError(lngNewPKNestTransaction, objNESTResponse, ref rlsBLLError);
                    }
                }
                else
                {
                    blnSuccess = false;
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Invalid Acknowledgement ID.", BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Stores the acknowledgement ID on the transaction row and returns the result of the save.
        /// </summary>
        private bool UpdateRetrieveOptOuts(int vintAcknowledgementId, int vlngPKNestTransaction, ref List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = false;
            int intPK = 0;
            BRASAVEL.clsNestTransaction clsNestTransaction = new BRASAVEL.clsNestTransaction();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable dtblNestTransactionDataTable = new DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable();

            try
            {
                clsNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtblNestTransactionDataTable);
                // Assumes the lookup returned at least one row; an empty table throws here and the
                // exception goes up to the caller.
                DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow dtmlMetroPayrollTableRow = (DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow)dtblNestTransactionDataTable.Rows[0];

                //Update Nest transaction table with ACK ID number
                dtmlMetroPayrollTableRow.lngApproveForPaymentAckID = vintAcknowledgementId;

                blnSuccess = clsNestTransaction.SaveRow(dtmlMetroPayrollTableRow, ref intPK, ref rlsBLLError);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Updates a status Error
        /// </summary>
        internal bool UpdateRetrieveOptOutsError(int vlngPKNestTransaction, NorteTor.NEST.NESTRetrieveOptOutsResponse.RetrieveOptOutsResponse vobjNestRetrieveOptOutsResponse, ref List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;
            BRASAVEL.clsNestTransaction clsNestTransaction = new BRASAVEL.clsNestTransaction();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable dtblNestTransactionDataTable = new DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow drwNestTransaction;
            int intPK = 0;
            string strMessage = "";
            // Not reset between messages, so a message whose identifier is not positive reuses the
            // link found for an earlier message, or 0 if none has been found yet.
            int lngPKNestSubmissionEmployeeLink = 0;
            int lngPKEmployee = 0;
            // Chooses between starting the combined message and appending to it.
            bool blnFirstRow = true;
            NorteTor.NEST.clsNestHelper.clsNestHelper clsNestHelper = new NorteTor.NEST.clsNestHelper.clsNestHelper();
            GalneRen.Pensions.Enums.NESTSubmissionStatus enmNestSubmissionStatus = default(GalneRen.Pensions.Enums.NESTSubmissionStatus);

            try
            {
                clsNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtblNestTransactionDataTable);

                drwNestTransaction = (DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow)dtblNestTransactionDataTable.Rows[0];

                // An empty Messages collection skips the loop, leaving strMessage empty and
                // blnSuccess true.
                foreach (NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType _errors in vobjNestRetrieveOptOutsResponse.Messages)
                {
                    // UniqueRecordIdentifier is parsed as an employee PK; text that is not a
                    // number throws FormatException.
                    lngPKEmployee = Convert.ToInt32(_errors.UniqueRecordIdentifier);

                    if (lngPKEmployee > 0)
                    {
                        clsNestHelper.SelectNestSubmissionEmployeeLink(vlngPKNestTransaction, lngPKEmployee, ref lngPKNestSubmissionEmployeeLink);
                    }

                    // Only the first entry of each message's Error array is used, so an empty
                    // array throws IndexOutOfRangeException.
                    clsNestHelper.CreateSubmissionError(lngPKNestSubmissionEmployeeLink, _errors.Error[0].ErrorCode, _errors.Error[0].ErrorMessage, ref rlsBLLError);

                    if (blnFirstRow)
                    {
                        strMessage = _errors.Error[0].ErrorMessage;
                        blnFirstRow = false;

                        // For the first message only, the "no data" text is treated as success and
                        // replaced with a friendlier message.
                        if (strMessage == "No data is available for the period requested.")
                        {
                            blnSuccess = true;
                            rlsBLLError.Add(new BRASAVEL.clsBLLMessage("There are no opt-out notices within the current period.", BRASAVEL.clsEnum.enmMessageType.Error));
                        }
                        else
                        {
                            blnSuccess = false;
                            rlsBLLError.Add(new BRASAVEL.clsBLLMessage(strMessage, BRASAVEL.clsEnum.enmMessageType.Error));
                        }
                    }
                    else
                    {
                        // Messages build up with " : " between them. For example, errors X then Y
                        // add the messages "X" and then "X : Y". blnSuccess reflects the check on
                        // the last combined text.
                        strMessage = strMessage + " : " + _errors.Error[0].ErrorMessage;

                        if (strMessage == "No data is available for the period requested.")
                        {
                            blnSuccess = true;
                            rlsBLLError.Add(new BRASAVEL.clsBLLMessage("There are no opt-out notices within the current period.", BRASAVEL.clsEnum.enmMessageType.Error));
                        }
                        else
                        {
                            blnSuccess = false;
                            rlsBLLError.Add(new BRASAVEL.clsBLLMessage(strMessage, BRASAVEL.clsEnum.enmMessageType.Error));
                        }
                    }
                }

                // The status saved on the row is derived from the full combined message, so with
                // several errors it depends on all of their texts.
                clsNestHelper.GetStatusFromFailedMessage(strMessage, ref enmNestSubmissionStatus);

                drwNestTransaction.lngenmStatus = (int)enmNestSubmissionStatus;
                drwNestTransaction.strErrorMessage = strMessage;

                // The save result is not used; the return value comes only from the message checks
                // above.
                clsNestTransaction.SaveRow(drwNestTransaction, ref intPK, ref rlsBLLError);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Updates the opt out date of the employee who matches the NI number
        /// </summary>
        /// <param name="vstrNINumber">national insurance number</param>
        /// <param name="vlngPKCompany">PK of company</param>
        /// <param name="vdtmOptOutDate">date of opt out</param>
        /// <param name="rlsBLLError">error list</param>
        private bool SetEmployeeOptOutByNINumber(string vstrNINumber, int vlngPKCompany, DateTime vdtmOptOutDate, ref List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;
            BRASAVEL.clsEmployee clsEmployee = new BRASAVEL.clsEmployee();
            DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dstEmployee = new DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable();

            try
            {
                if (clsEmployee.GetRowsByNINumber(vlngPKCompany, vstrNINumber, ref dstEmployee))
                {
                    // With several matching employees, only the first row returned is updated and
                    // no message is added.
                    if (dstEmployee.Rows.Count >= 1)
                    {
                        DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drwEmployee = (DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow)dstEmployee.Rows[0];

                        // Overwrites any opt-out date already on the employee with the date NEST
                        // reports.
                        drwEmployee.dtmJobholderOptOut = vdtmOptOutDate;

                        blnSuccess = clsEmployee.UpdateRow(drwEmployee, ref rlsBLLError);
                    }
                    else
                    {
                        // Reached when the lookup succeeds but finds no rows, so the message
                        // begins with "0 employees found".
                        blnSuccess = false;

                        rlsBLLError.Add(new BRASAVEL.clsBLLMessage(dstEmployee.Rows.Count + " employees found with NI Number " + vstrNINumber + "- Opt out date provided is " + vdtmOptOutDate.ToString("dd/MM/yyyy") + " please manually opt out th employee", BRASAVEL.clsEnum.enmMessageType.Error));
                    }
                }
                else
                {
                    // The lookup itself returned false; the opt-out date is included in the
                    // message so the employee can be updated by hand.
                    blnSuccess = false;
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Could not find employee matching NI Number " + vstrNINumber + "- Opt out date provided is " + vdtmOptOutDate.ToString("dd/MM/yyyy"), BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }
    }
}
