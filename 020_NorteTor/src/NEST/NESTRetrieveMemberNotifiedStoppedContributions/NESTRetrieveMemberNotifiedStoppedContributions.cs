/*
 * Asks the NEST web service for the members who have notified stopped contributions for one
 * company, and applies each notice by setting the pension end date on the matching employee's
 * pension fund record. RetrieveStoppedContributions sends the GET request and records a pending
 * transaction. If the service expects to finish within a minute, it waits, polls the status and
 * processes the result at once. Otherwise it reports the expected time so that
 * PollRetrieveStoppedContributions can be called later with the acknowledgement ID. Both paths end
 * in ProcessRetrieveStoppedContributionsResponse, which branches on the NEST status, and all
 * outcomes return through a boolean result plus the shared rlsBLLError message list.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using BRASAVEL;
using GalneRen.Generic;
using NorteTor.NEST.clsNestHelper;
using System.Xml.Serialization;
using System.IO;
using System.Xml;
using System.Net;
using GalneRen.Generic.Constants;
using Newtonsoft.Json;
using DORVAVO.Datasets.Standard;
using GalneRen.Pensions.Enums;

namespace NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributions
{
    public class NESTRetrieveMemberNotifiedStoppedContributions
    {
        /// <summary>
        /// Set at the start of each RetrieveStoppedContributions call and read only by its
        /// WebException handler. Because it lives on the instance, concurrent calls on one object
        /// overwrite each other's value.
        /// </summary>
        private String strCompanyName = "";

        public NESTRetrieveMemberNotifiedStoppedContributions()
        {
        }
        
        /// <summary>
        /// Returns false when the employer reference cannot be found, on a WebException, or when
        /// processing fails. It returns true when the result is deferred or processed successfully,
        /// and also when the status header matches none of the handled values. Any other exception
        /// is recorded as an error transaction and then rethrown, so callers see it instead of a
        /// false result.
        /// </summary>
        public Boolean RetrieveStoppedContributions(String vstrAuthEncString, DateTime vdtmFromDate, DateTime vdtmToDate, Int32 vlngPKCompany, Boolean vblnUseExpectedDate, Boolean vblnSupressResponseTime, ref List<clsBLLMessage> rlsBLLError)
        {
            Boolean blnResult = true;
            String strPostData = "";
            Byte[] byteArray = new Byte[] { };
            UTF8Encoding encoding = new UTF8Encoding();
            String strReturnData = "";
            Object objUploadData = new Object();
            String strXML = "";
            List<Int32> objPKList = new List<Int32>();
            Int32 lngAcknowledgementId;
            DateTime dtmExpectedCompletionTime;
            Int32 lngnNestTransaction = 0;
            clsNestHelper.clsNestHelper objNestHelper = new clsNestHelper.clsNestHelper();
            Boolean blnRetrieveMemberCeased = true;
            String strErrorMessage = "";
            Int32 lngEmployerNumber = 0;
            String strCorrelationEncryptionKey = "";
            String strResponseCorrelationEncryptionKey = "";
            String strEmployerRefNumber = "";
            clsCompany objCompany = new clsCompany();
            try
            {
                strCompanyName = objCompany.GetCompanyName(vlngPKCompany);
                // GetNESTURI only supplies the base address here; its return value is overwritten
                // below, so only the employer reference lookup decides whether the request is
                // sent.
                blnResult = objNestHelper.GetNESTURI(ref strPostData);
                // The path ends with '?' because every parameter after it, starting with
                // emp_refno, is appended without a separator of its own.
                strPostData = strPostData + "member-notified-stopped-contribution?";

                if (objNestHelper.GetNESTEmployerReferenceNumber(ref strEmployerRefNumber, vlngPKCompany, ref rlsBLLError))
                {
                    blnResult = true;
                }
                else
                {
                    blnResult = false;
                }

                if (blnResult)
                {
                    strPostData = strPostData + "emp_refno=" + strEmployerRefNumber;

                    // Both dates are compared against the default column value, which marks a date
                    // as unset. toDate is only added inside the fromDate branch, so a toDate given
                    // without a fromDate is dropped. Dates are sent as yyyy-MM-dd.
                    if (vdtmFromDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        strPostData = strPostData + "&fromDate=" + vdtmFromDate.ToString("yyyy-MM-dd");

                        if (vdtmToDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                        {
                            strPostData = strPostData +"&toDate=" + vdtmToDate.ToString("yyyy-MM-dd");
                        }
                    }

                    StringWriter textWriter = new StringWriter();
                    XmlWriter xmlWriter = XmlWriter.Create(textWriter);
                    XmlSerializerNamespaces vnsEmpty = new XmlSerializerNamespaces();

                    // WebRequest.Create takes the full URL including the query string.
                    // CreateRequest then sets the GET method and authorisation and fills
                    // strCorrelationEncryptionKey, which is saved with the transaction row below.
                    HttpWebRequest objHTTPWebRequest = (HttpWebRequest)WebRequest.Create(strPostData);
                    objNestHelper.CreateRequest("GET", strPostData, ref strCorrelationEncryptionKey, ref objHTTPWebRequest, ref byteArray, ref encoding, vstrAuthEncString);
                    // This sets a process-wide callback on ServicePointManager, so it governs
                    // every later HTTPS request in the application, not just this one.
                    // Certificates are accepted only when there are no SSL policy errors.
                    ServicePointManager.ServerCertificateValidationCallback = (sender, certificate, chain, sslPolicyErrors) => sslPolicyErrors == System.Net.Security.SslPolicyErrors.None;
                    // HttpWebRequest.GetResponse throws a WebException for error HTTP status
                    // codes, so those cases go to the first catch block rather than to the header
                    // checks below.
                    using (HttpWebResponse HTTPWResponse = (HttpWebResponse)objHTTPWebRequest.GetResponse())
                    if (HTTPWResponse.Headers["X-NEST-STATUS"] == "SUCCESS")
                    {
                        // The acknowledgement ID comes from the X-ACKID header. Earlier errors for
                        // that ID are cleared before the new pending transaction is inserted;
                        // lngnNestTransaction receives the new row's key.
                        objNestHelper.ClearPreviousErrorsByAckID(Convert.ToInt32(HTTPWResponse.Headers["X-ACKID"]), ref rlsBLLError);
                        objNestHelper.InsertNestTransaction(HTTPWResponse, vlngPKCompany, (int)GalneRen.Pensions.Enums.NESTSubmissionType.RetrieveStoppedContributions, (Int32)GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, ref lngnNestTransaction, lngEmployerNumber, 0, strCorrelationEncryptionKey, ref rlsBLLError);
                        // Both steps share this line. The expected completion time read from the
                        // response decides the path: near enough, and the result is fetched in
                        // this call; further off, the method returns early with that time.
                        // blnRetrieveMemberCeased is always true here, whereas
                        // PollRetrieveStoppedContributions passes its caller's flag to the same
                        // helpers.
                        dtmExpectedCompletionTime = objNestHelper.GetExpectedCompletionTimeFromResponse(HTTPWResponse); if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, blnRetrieveMemberCeased))
                        {
                            objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, blnRetrieveMemberCeased);
                            lngAcknowledgementId = Convert.ToInt32(HTTPWResponse.Headers["X-ACKID"]);
                            // GetStatus refreshes strReturnData, the expected completion time and
                            // the transaction key, so the second time check below uses the newer
                            // estimate from the status call.
                            objNestHelper.GetStatus(lngAcknowledgementId, (int)GalneRen.Pensions.Enums.NESTSubmissionType.RetrieveStoppedContributions, ref rlsBLLError, ref strReturnData, ref dtmExpectedCompletionTime, ref lngnNestTransaction, vstrAuthEncString);
                            if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, blnRetrieveMemberCeased))
                            {
                                objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, blnRetrieveMemberCeased);
                                XmlSerializer objXmlSerializer = new XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.RetrieveMemberNotifiedStoppedContributionsResponse));
                                // strReturnData is passed both in and by ref. On success
                                // objUploadData holds the deserialised response object and strXML
                                // the raw XML, and both are then handed on for processing.
                                if (objNestHelper.GetResponse(strReturnData, ref strReturnData, ref objUploadData, ref strXML, vstrAuthEncString, objXmlSerializer, lngnNestTransaction, ref strResponseCorrelationEncryptionKey, ref rlsBLLError))
                                {
                                    blnResult = ProcessRetrieveStoppedContributionsResponse(objUploadData, strXML, lngAcknowledgementId, lngnNestTransaction, vlngPKCompany, strResponseCorrelationEncryptionKey, ref rlsBLLError);
                                }
                                else
                                {
                                    blnResult = false;
                                }
                            }
                            else
                            {
                                // A delayed result is not a failure. The caller gets true and,
                                // unless suppressed, a message showing the expected time converted
                                // to local time.
                                blnResult = true;
                                if (!vblnSupressResponseTime)
                                {
                                    rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm"), BRASAVEL.clsEnum.enmMessageType.Information));
                                }
                                
                            }
                        }
                        else
                        {
                            blnResult = true;
                            if (!vblnSupressResponseTime)
                            {
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToLocalTime().ToString("HH:mm"), BRASAVEL.clsEnum.enmMessageType.Information));
                            }
                        }
                    }
                    else if (HTTPWResponse.Headers["X-NEST-STATUS"] == "FAILED")
                    {
                        // The response body is decoded as the response object that
                        // ProcessRetrieveStoppedContributionsResponse casts to.
                        objNestHelper.InsertNestTransaction(HTTPWResponse, vlngPKCompany, 8, (Int32)GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, ref lngnNestTransaction, lngEmployerNumber, 0, strCorrelationEncryptionKey, ref rlsBLLError);
                        // The literal status "FAILED" is passed on, so processing goes to its
                        // FAILED branch and writes the response's Messages as submission errors.
                        blnResult = ProcessRetrieveStoppedContributionsResponse(new XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.RetrieveMemberNotifiedStoppedContributionsResponse)).Deserialize(HTTPWResponse.GetResponseStream()), HTTPWResponse.Headers["X-NEST-STATUS"], Convert.ToInt32(HTTPWResponse.Headers["X-ACKID"]), lngnNestTransaction, vlngPKCompany, strCorrelationEncryptionKey, ref rlsBLLError);
                    }
                    else if (HTTPWResponse.Headers["X-NEST-STATUS"] == "acct_locked")
                    {
                        // A locked account still gets a transaction row, so the attempt is
                        // recorded before the error message is returned.
                        objNestHelper.InsertNestTransaction(HTTPWResponse, vlngPKCompany, 8, (Int32)GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, ref lngnNestTransaction, lngEmployerNumber, 0, strCorrelationEncryptionKey, ref rlsBLLError);
                        blnResult = false;
                        rlsBLLError.Add(new clsBLLMessage("Account Locked - Please view NEST portal for further information.", BRASAVEL.clsEnum.enmMessageType.Error));
                    }
                }
             }
            catch(WebException ex )
            {
                objNestHelper.HandleStatusCodeError(ex, strCompanyName, ref strErrorMessage,  ref rlsBLLError);
                // ex.Response is null when no HTTP response arrived, for example on a connection
                // failure. The error transaction then records status code 0 instead of an HTTP
                // status.
                HttpWebResponse HTTPWError = ex.Response as HttpWebResponse;
                objNestHelper.InsertErrorWebExceptionNestTransaction(HTTPWError != null ? (int)HTTPWError.StatusCode : 0, vlngPKCompany, (Int32)GalneRen.Pensions.Enums.NESTSubmissionType.RetrieveStoppedContributions, strErrorMessage, ref rlsBLLError);
                blnResult = false;
            }
            catch (Exception ex)
            {
                objNestHelper.InsertErrorExceptionNestTransaction(ex, vlngPKCompany, (Int32)GalneRen.Pensions.Enums.NESTSubmissionType.RetrieveStoppedContributions, ref rlsBLLError);
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Resumes a request that RetrieveStoppedContributions deferred, using the expected
        /// completion time stored against the acknowledgement ID. If that time is still more than
        /// the helper's window away, it returns true with a "waiting" message and does nothing
        /// else. If the status call returns empty data, it also returns true, with no message
        /// added.
        /// </summary>
        public Boolean PollRetrieveStoppedContributions(Int32 vintAcknowledgementId, String vstrAuthEncString, Boolean vblnUseExpectedDate, Int32 vlngPKCompany, ref List<clsBLLMessage> rlsBLLError)
        {
            Boolean blnResult = true;
            Int32 lngnNestTransaction = 0;
            clsNestHelper.clsNestHelper objNestHelper = new clsNestHelper.clsNestHelper();
            DateTime dtmExpectedCompletionTime = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            String strReturnData = "";
            String strReturnResponse = "";
            Object objUploadData = new Object();
            String strXML = "";
            String strCorrelationEncryptionKey = "";
            try
            {
                // Sets the same process-wide certificate callback as RetrieveStoppedContributions,
                // because a poll can run in a process where that method never ran.
                System.Net.ServicePointManager.ServerCertificateValidationCallback = (sender, certificate, chain, sslPolicyErrors) => sslPolicyErrors == System.Net.Security.SslPolicyErrors.None;
                // A false return means no transaction is stored for this acknowledgement ID, which
                // is reported as an invalid ID.
                if (objNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref dtmExpectedCompletionTime))
                {
                    if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, vblnUseExpectedDate))
                    {
                        objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, vblnUseExpectedDate);
                        objNestHelper.GetStatus(vintAcknowledgementId, (int)GalneRen.Pensions.Enums.NESTSubmissionType.RetrieveStoppedContributions, ref rlsBLLError, ref strReturnData, ref dtmExpectedCompletionTime, ref lngnNestTransaction, vstrAuthEncString);
                        if (strReturnData != "")
                        {
                            if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletionTime, vblnUseExpectedDate))
                            {
                                objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletionTime, vblnUseExpectedDate);
                                XmlSerializer objXmlSerializer = new XmlSerializer(typeof(NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.RetrieveMemberNotifiedStoppedContributionsResponse));
                                blnResult = objNestHelper.GetResponse(strReturnData, ref strReturnData, ref objUploadData, ref strReturnResponse, vstrAuthEncString, objXmlSerializer, lngnNestTransaction, ref strCorrelationEncryptionKey, ref rlsBLLError);
                                if (blnResult)
                                {
                                    blnResult = ProcessRetrieveStoppedContributionsResponse(objUploadData, strReturnResponse, vintAcknowledgementId, lngnNestTransaction, vlngPKCompany, strCorrelationEncryptionKey, ref rlsBLLError);
                                }
                                else
                                {
                                    blnResult = false;
                                }
                            }
                            else
                            {
                                blnResult = true;
                                // Unlike RetrieveStoppedContributions, this formats the expected
                                // time as returned, without ToLocalTime, and the message cannot be
                                // suppressed.
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtmExpectedCompletionTime.ToString("dd/MM/yyyy") + " at " + dtmExpectedCompletionTime.ToString("HH:mm"), BRASAVEL.clsEnum.enmMessageType.Information));
                            }
                        }
                    }
                    else
                    {
                        blnResult = true;
                        rlsBLLError.Add(new clsBLLMessage("Waiting for expected completion time", BRASAVEL.clsEnum.enmMessageType.Information));
                    }
                }
                else
                {
                    blnResult = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnResult;
        }

        /// <summary>
        /// vobjUploadResponse must be a RetrieveMemberNotifiedStoppedContributionsResponse, or the
        /// cast throws. vstrNestStatus selects the branch: "SUCCESS", "PARTIAL" or "FAILED". Any
        /// other value changes nothing and returns true. vstrXML is stored on the transaction row
        /// with the new status.
        /// </summary>
        internal Boolean ProcessRetrieveStoppedContributionsResponse(Object vobjUploadResponse, String vstrNestStatus, Int32 vintAcknowledgementId, Int32 vlngPKNestTransaction, Int32 vlngPKCompany, String vstrXML, ref List<clsBLLMessage> rlsBLLError)
        {
            Boolean blnResult = true;
            NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.RetrieveMemberNotifiedStoppedContributionsResponse objNestRetrieveMemberNotifiedStoppedContributionResponse;
            int lngPensionSchemeMemberId = 0;
            String strDateofBirth = "";
            clsNestHelper.clsNestHelper objNestHelper = new clsNestHelper.clsNestHelper();
            BRASAVEL.clsPensionFund objPensionFund = new BRASAVEL.clsPensionFund();
            DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable dtbPensionFund = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();
            List<NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.Detail> lstNESTMemberDetails = new List<NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.Detail>();
            NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.RetrieveMemberNotifiedStoppedContributionsType objNestRetrieveMemberNotifiedStoppedContributionsType = new  NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.RetrieveMemberNotifiedStoppedContributionsType();
            try
            {
                // This overload of SelectNestTransactionValues fills lngPensionSchemeMemberId and
                // strDateofBirth. lngPensionSchemeMemberId then serves as the key for every
                // transaction update in this method.
                if (objNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref lngPensionSchemeMemberId, ref strDateofBirth))
                {
                    objNestRetrieveMemberNotifiedStoppedContributionResponse = (NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.RetrieveMemberNotifiedStoppedContributionsResponse)vobjUploadResponse;

                    if (vstrNestStatus == "SUCCESS")
                    {
                        objNestHelper.UpdateNestTransaction(lngPensionSchemeMemberId, (Int32)GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                         
                        // MemberDetails must be non-null here, because ToList on a null array
                        // throws. An empty array simply skips the loop.
                        lstNESTMemberDetails = objNestRetrieveMemberNotifiedStoppedContributionResponse.MemberDetails.ToList();

                        foreach (NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.Detail objNESTMemberDetails in lstNESTMemberDetails)
                        {
                            objNestRetrieveMemberNotifiedStoppedContributionsType = objNESTMemberDetails.Member;
                            // The boolean from SetEmployeeCeasedByNINumber is ignored. A member
                            // that cannot be matched only adds an error message and does not make
                            // this method return false.
                            SetEmployeeCeasedByNINumber(objNestRetrieveMemberNotifiedStoppedContributionsType.NINumber, vlngPKCompany, objNESTMemberDetails.CeaseContributionEffectiveDate, ref rlsBLLError);
                        }
                        

                        // After all members are processed, the method's result comes only from
                        // saving the acknowledgement ID on the transaction row.
                        blnResult = UpdateRetrieveStoppedContributions(vintAcknowledgementId, lngPensionSchemeMemberId, ref rlsBLLError);
                    }
                    else if (vstrNestStatus == "PARTIAL")
                    {
                        objNestHelper.UpdateNestTransaction(lngPensionSchemeMemberId, (Int32)GalneRen.Pensions.Enums.NESTSubmissionStatus.Partial, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        blnResult = UpdateRetrieveStoppedContributionsError(lngPensionSchemeMemberId, objNestRetrieveMemberNotifiedStoppedContributionResponse, ref rlsBLLError);
                    }
                    else if (vstrNestStatus == "FAILED")
                    {
                        objNestHelper.UpdateNestTransaction(lngPensionSchemeMemberId, (Int32)GalneRen.Pensions.Enums.NESTSubmissionStatus.Failed, clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        blnResult = UpdateRetrieveStoppedContributionsError(lngPensionSchemeMemberId, objNestRetrieveMemberNotifiedStoppedContributionResponse, ref rlsBLLError);
                    }
                }
                else
                {
                    blnResult = false;
                    rlsBLLError.Add(new clsBLLMessage("Invalid Acknowledgement ID.", BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Loads the transaction row by key and stores the acknowledgement ID in
        /// lngApproveForPaymentAckID. The lookup must return at least one row, because Rows[0] on
        /// an empty table throws. The result is the outcome of SaveRow.
        /// </summary>
        private Boolean UpdateRetrieveStoppedContributions(Int32 vintAcknowledgementId, Int32 vlngPKNestTransaction, ref List<clsBLLMessage> rlsBLLError)
        {
            Boolean blnResult = false;
            Int32 intSaveResult = 0;
            BRASAVEL.clsNestTransaction blNestTransaction = new BRASAVEL.clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtbNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();
            try
            {
                blNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtbNestTransaction);
                dstNestTransaction.tblNestTransactionRow rowNESTTransaction = (dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.Rows[0];

                rowNESTTransaction.lngApproveForPaymentAckID = vintAcknowledgementId;

                blnResult = blNestTransaction.SaveRow(rowNESTTransaction, ref intSaveResult, ref rlsBLLError);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Writes each record in the response's Messages as a submission error, then saves a
        /// combined error text and a status derived from it on the transaction row. The return
        /// value reflects only the check made on the last record. If Messages holds no records, the
        /// empty text is passed to GetStatusFromFailedMessage and saved.
        /// </summary>
        internal Boolean UpdateRetrieveStoppedContributionsError(int vlngPKNestTransaction, NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.RetrieveMemberNotifiedStoppedContributionsResponse vobjNestRetrieveMemberCeasedResponse, ref List<clsBLLMessage> rlsBLLError)
        {
            Boolean blnResult = true;
            BRASAVEL.clsNestTransaction objBLL = new BRASAVEL.clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtb = new dstNestTransaction.tblNestTransactionDataTable();
            dstNestTransaction.tblNestTransactionRow row;
            Int32 intSaveResult = 0;
            String strErrorMessage = "";
            Int32 lngPKNESTSubmissionMemberLink = 0;
            Int32 lngPKSubmissionMember = 0;
            Boolean blnFirstRecord = true;
            clsNestHelper.clsNestHelper objNestHelper = new clsNestHelper.clsNestHelper();
            NESTSubmissionStatus enmStatus = (NESTSubmissionStatus)0;
            try
            {
                objBLL.GetNestTransactionRow(vlngPKNestTransaction, ref dtb);
                row = (dstNestTransaction.tblNestTransactionRow)dtb.Rows[0];

                foreach (NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse.ErrorInfoType objErrorInfo in vobjNestRetrieveMemberCeasedResponse.Messages)
                {
                    // UniqueRecordIdentifier is an XML attribute string. When it converts to zero
                    // or less, no link lookup happens and lngPKSubmissionMember keeps its value
                    // from the previous record, or 0 for the first record.
                    lngPKNESTSubmissionMemberLink = Convert.ToInt32(objErrorInfo.UniqueRecordIdentifier);
                    if (lngPKNESTSubmissionMemberLink > 0)
                    {
                        objNestHelper.SelectNestSubmissionEmployeeLink(vlngPKNestTransaction, lngPKNESTSubmissionMemberLink, ref lngPKSubmissionMember);
                    }
                    // Only the first Error entry of each record is used, so a record with no Error
                    // entries throws here.
                    objNestHelper.CreateSubmissionError(lngPKSubmissionMember, objErrorInfo.Error[0].ErrorCode, objErrorInfo.Error[0].ErrorMessage, ref rlsBLLError);
                    if (blnFirstRecord)
                    {
                        strErrorMessage = objErrorInfo.Error[0].ErrorMessage;
                        blnFirstRecord = false;
                        // The first record's text alone is compared with the no-data message. When
                        // it matches, the method returns true and adds a friendlier message.
                        if (strErrorMessage == "No data is available for the period requested.")
                        {
                            blnResult = true;
                            rlsBLLError.Add(new clsBLLMessage("There are no ceased pension notices within the current period.", BRASAVEL.clsEnum.enmMessageType.Error));
                        }
                        else
                        {
                            blnResult = false;
                            rlsBLLError.Add(new clsBLLMessage(strErrorMessage, BRASAVEL.clsEnum.enmMessageType.Error));
                        }
                    }
                    else
                    {
                        // Later records are joined with " : ". For records "A" then "B", the
                        // messages added are "A" and then "A : B", and the saved text is "A : B".
                        // Each pass adds the whole running text as a new message.
                        strErrorMessage = strErrorMessage + " : " + objErrorInfo.Error[0].ErrorMessage;
                        if (strErrorMessage == "No data is available for the period requested.")
                        {
                            blnResult = true;
                            rlsBLLError.Add(new clsBLLMessage("There are no ceased pension notices within the current period.", BRASAVEL.clsEnum.enmMessageType.Error));
                        }
                        else
                        {
                            blnResult = false;
                            rlsBLLError.Add(new clsBLLMessage(strErrorMessage, BRASAVEL.clsEnum.enmMessageType.Error));
                        }
                    }
                }
                // The status saved on the row comes from the combined text, not from the status
                // header. The SaveRow result does not affect the return value.
                objNestHelper.GetStatusFromFailedMessage(strErrorMessage, ref enmStatus);
                row.lngenmStatus = (Int32)enmStatus;
                row.strErrorMessage = strErrorMessage;
                objBLL.SaveRow(row, ref intSaveResult, ref rlsBLLError);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnResult;
        }
      
        /// <summary>
        /// Finds the company's employees by NI number and sets the pension end date on the first
        /// pension fund row of the first match. When more than one employee matches, only the first
        /// is updated.
        /// </summary>
        private bool SetEmployeeCeasedByNINumber(String vstrNINumber, Int32 vlngPKCompany, DateTime vdtmCeaseDate, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnResult = true;
            BRASAVEL.clsEmployee objEmployee = new BRASAVEL.clsEmployee();
            dstEmployee.tblEmployeeDataTable dtbEmployeeSearch = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow rowEmployee;
            BRASAVEL.clsEmployeePensionFund objEmployeePensionFund = new BRASAVEL.clsEmployeePensionFund();
            dstEmployeePensionFund.tblEmployeePensionFundDataTable dtbEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            dstEmployeePensionFund.tblEmployeePensionFundRow rowEmployeePensionFund;
            Int32 intResult = 0;
            try
            {
                if (objEmployee.GetRowsByNINumber(vlngPKCompany, vstrNINumber,  ref dtbEmployeeSearch))
                {
                    // GetRowsByNINumber can return true with no rows. That case lands in the else
                    // branch, whose message then begins with the count 0.
                    if (dtbEmployeeSearch.Rows.Count >= 1)
                    {
                        rowEmployee = ((dstEmployee.tblEmployeeRow)dtbEmployeeSearch.Rows[0]);
                        // If no pension fund rows are found, nothing is saved and the result stays
                        // true with no message. When several rows exist, only the first one gets
                        // the end date.
                        if(objEmployeePensionFund.GetRowsByFKEmployee(rowEmployee.lngPKEmployee, ref dtbEmployeePensionFund))
                        {
                            rowEmployeePensionFund = (dstEmployeePensionFund.tblEmployeePensionFundRow)dtbEmployeePensionFund.Rows[0];
                            rowEmployeePensionFund.dtmPensionEndDate = vdtmCeaseDate;
                            blnResult = objEmployeePensionFund.SaveRow(rowEmployeePensionFund, ref intResult, ref rlsBLLError);
                        }
                    }
                    else
                    {
                        blnResult = false;
                        rlsBLLError.Add(new clsBLLMessage(dtbEmployeeSearch.Rows.Count + " employees found with NI Number " + vstrNINumber + "- Pension end date provided is " + vdtmCeaseDate.ToString("dd/MM/yyyy") + " please manually cease the employee", BRASAVEL.clsEnum.enmMessageType.Error));
                    }
                }
                else
                {
                    blnResult = false;
                    rlsBLLError.Add(new clsBLLMessage("Could not find employee matching NI Number " + vstrNINumber + "- Pension end date provided is " + vdtmCeaseDate.ToString("dd/MM/yyyy"), BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnResult;
        }
    }
}
