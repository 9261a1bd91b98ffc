/*
 * Sends a NEST approve-for-payment request for a contributions submission that has already
 * succeeded, then records and processes NEST's answer. The two public entry points look for that
 * single successful contributions transaction, either by company, tax period and pay frequency or
 * by acknowledgement ID. Both then call CreateXML to fill the request object and SubmitXML to
 * serialize and POST it. SubmitXML stores a pending transaction, may wait and poll for the result,
 * and passes any response to ProcessApproveForPaymentResponse. That method marks the transaction,
 * pay rows and contribution schedule on success, or records per-message errors on PARTIAL and
 * FAILED. PollUpdateApproveForPaymentResponse lets a later call fetch a result that was not ready
 * at submission, and messages for the caller are appended throughout to one list passed by
 * reference.
 */
using System;
using System.Data;
using System.Linq;

namespace NorteTor.NEST.NESTApproveForPayment
{

    public class clsNESTApproveForPayment
    {
        private System.Collections.Generic.List<BRASAVEL.clsBLLMessage> mlsBLLError = new System.Collections.Generic.List<BRASAVEL.clsBLLMessage>();
        /// <summary>
        /// Holds the company name looked up at the start of SubmitXML so that SubmitXML's
        /// WebException handler can pass it to HandleStatusCodeError.
        /// </summary>
        private string strCompanyName = "";


        /// <summary>
        /// Submits an Approve For Payment request and response to NEST. 
        /// </summary>
        /// <param name="vintPayPeriod">Payroll Period to generate the Approve for Payment to</param>
        /// <param name="vlngPKCompany">Primary Key of Company the employee belongs to</param>
        /// <param name="vlngFKLUPayFrequency">Foreign Key of Pay Frequency</param>
        /// <param name="lngFKPaymentSource">Foreign Key of Payment Source </param>
        /// <param name="lngFKBeneficiaryType">Foreign Key of Beneficiary Type</param>
        /// <param name="vstrAuthEncString">Authentication Encoded String</param>
        /// <param name="rlsBLLError">List of Messages Returned</param>
        /// <returns></returns>
        public bool SubmitApproveForPayment(
           int vintPayPeriod,
           int vlngPKCompany,
           int vlngFKLUPayFrequency,
           int lngFKPaymentSource,
           int lngFKBeneficiaryType,
           string vstrAuthEncString,
           ref System.Collections.Generic.List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            // Each branch below sets this value, so the caller gets true only when CreateXML and
            // SubmitXML both report success. The "not found" and "multiple submissions" branches
            // add their own error message. The CreateXML and SubmitXML failure branches rely on
            // those methods to have added messages to rlsBLLError.
            bool blnSuccess = true;
            BRASAVEL.clsCompany oBLLCompany = new BRASAVEL.clsCompany();
            NorteTor.NEST.NESTApproveForPaymentsRequest.ApproveForPaymentRequest objApproveForPayment = new NorteTor.NEST.NESTApproveForPaymentsRequest.ApproveForPaymentRequest();
            BRASAVEL.clsNestTransaction oBLLNestTransaction = new BRASAVEL.clsNestTransaction();
            System.Data.DataTable dtbNestTransaction = new System.Data.DataTable();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable dtbNestTransactionForPeriod = new DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable dtbNestTransactionSuccessful = new DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow drwNestTransaction;
            System.Collections.Generic.List<BRASAVEL.clsBLLMessage> lsBLLError = new System.Collections.Generic.List<BRASAVEL.clsBLLMessage>();
            BRASAVEL.clsLUPayFrequency oBLLLUPayFrequency = new BRASAVEL.clsLUPayFrequency();
            GalneRen.Payroll.Enums.PayFrequency enmPayFrequency = new GalneRen.Payroll.Enums.PayFrequency();

            // Loads every transaction row stored for the company, tax period and pay frequency.
            // When the lookup reports false, the method stops with the "selected period" error and
            // nothing is sent to NEST.
            if (oBLLNestTransaction.GetRowsByTaxPeriod(
               vlngPKCompany,
               vintPayPeriod, vlngFKLUPayFrequency,
               ref dtbNestTransactionForPeriod))
            {

                // Successful contributions rows are counted first because CopyToDataTable throws
                // InvalidOperationException on an empty sequence. With none found, the caller gets
                // "Unable to locate payment for approval."
                if (dtbNestTransactionForPeriod.Where<DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow>(
                           P => P.lngenmStatus == Convert.ToInt32(GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful)
                           && P.lngenmWebApiMethod == Convert.ToInt32(GalneRen.Pensions.Enums.NESTSubmissionType.Contributions)).Count() > 0)
                {
                    // Only rows that are both Successful and of the Contributions submission type
                    // are copied. Rows of other submission types or statuses for the same period
                    // therefore do not count toward the single-row check below.
                    dtbNestTransaction = dtbNestTransactionForPeriod
                        .Where(P => P.lngenmStatus == Convert.ToInt32(GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful)
                           && P.lngenmWebApiMethod == Convert.ToInt32(GalneRen.Pensions.Enums.NESTSubmissionType.Contributions)).CopyToDataTable();

                    // Merging the untyped copy into the typed table lets its rows be read as
                    // tblNestTransactionRow, with typed columns such as lngAcknowledgementId.
                    dtbNestTransactionSuccessful.Merge(dtbNestTransaction);

                    //Only one submission per period
                    if (dtbNestTransactionSuccessful.Count<DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow>() == 1)
                    {
                        // Exactly one row remains at this point. Its acknowledgement ID identifies
                        // the contributions submission whose schedule the request approves.
                        drwNestTransaction = (DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow)dtbNestTransactionSuccessful.Rows[0];

                        // CreateXML fills objApproveForPayment through the reference and appends
                        // its own messages. A false result skips the submission entirely.
                        if (CreateXML(
                            drwNestTransaction.lngAcknowledgementId,
                            vlngPKCompany,
                             ref rlsBLLError, ref objApproveForPayment) == true)
                        {
                            // Converts the pay frequency key into the enum that SubmitXML stores
                            // with the new transaction record.
                            oBLLLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, vlngFKLUPayFrequency);
                            // SubmitXML's result becomes this method's result. SubmitXML also
                            // returns true when NEST accepted the request but the answer has not
                            // been fetched yet. In that case the success message below is added
                            // next to SubmitXML's expected-response-time information message.
                            blnSuccess = SubmitXML(
                                objApproveForPayment,
                                vlngPKCompany,
                                vstrAuthEncString,
                                vintPayPeriod,
                                enmPayFrequency,
                                ref rlsBLLError);

                            if (blnSuccess == true)
                            {
                                blnSuccess = true;
                                // Adds an Information message that carries the company name. The
                                // false branch adds nothing and depends on the messages SubmitXML
                                // appended.
                                rlsBLLError.Add(new BRASAVEL.clsBLLMessage(
                                        "",
                                        oBLLCompany.GetCompanyName(vlngPKCompany),
                                        "Approve for payment successful.",
                                        BRASAVEL.clsEnum.enmMessageType.Information));
                            }
                            else
                            {
                                blnSuccess = false;
                            }
                        }
                        else
                        {
                            blnSuccess = false;

                        }


                    }
                    else
                    {
                        blnSuccess = false;
                        // More than one successful contributions row for the period cannot be told
                        // apart, so nothing is sent and an error is reported.
                        rlsBLLError.Add(new BRASAVEL.clsBLLMessage("", oBLLCompany.GetCompanyName(vlngPKCompany), "Multiple submissions for this period, unable to submit.", BRASAVEL.clsEnum.enmMessageType.Error));
                    }
                }
                else
                {
                    blnSuccess = false;
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("", oBLLCompany.GetCompanyName(vlngPKCompany), "Unable to locate payment for approval.", BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            else
            {
                blnSuccess = false;
                rlsBLLError.Add(new BRASAVEL.clsBLLMessage("", oBLLCompany.GetCompanyName(vlngPKCompany), "Unable to locate payment for the selected period", BRASAVEL.clsEnum.enmMessageType.Error));
            }

            return blnSuccess;
        }

        /// <summary>
        ///  Submits an Approve For Payment
        ///  Submits an approveForPayment to Nest
        /// </summary>
        /// <param name="vlngFKAknowledgementID">Acknowledge to submit against</param>
        /// <param name="vstrAuthEncString">Authentication Code</param>
        /// <param name="rlsBLLError">List of BLL Errors</param>
        /// <returns></returns>
        public bool SubmitApproveForPaymentUsingAknowledgementID(
            int vlngFKAknowledgementID,
            string vstrAuthEncString, ref System.Collections.Generic.List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            // Runs the same checks as SubmitApproveForPayment but starts from an acknowledgement
            // ID. The company and tax period come from the matched transaction row instead of from
            // parameters, and the messages carry no company name.
            bool blnSuccess = true;
            BRASAVEL.clsCompany oBLLCompany = new BRASAVEL.clsCompany();
            NorteTor.NEST.NESTApproveForPaymentsRequest.ApproveForPaymentRequest objApproveForPayment = new NorteTor.NEST.NESTApproveForPaymentsRequest.ApproveForPaymentRequest();
            BRASAVEL.clsNestTransaction oBLLNestTransaction = new BRASAVEL.clsNestTransaction();
            System.Data.DataTable dtbNestTransaction = new System.Data.DataTable();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable dtbNestTransactionAll = new DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable dtbNestTransactionSuccessful = new DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow drwNestTransaction;
            System.Collections.Generic.List<BRASAVEL.clsBLLMessage> lsBLLError = new System.Collections.Generic.List<BRASAVEL.clsBLLMessage>();
            BRASAVEL.clsLUPayFrequency oBLLLUPayFrequency = new BRASAVEL.clsLUPayFrequency();
            GalneRen.Payroll.Enums.PayFrequency enmPayFrequency = new GalneRen.Payroll.Enums.PayFrequency();

            // Loads all rows stored under the acknowledgement ID. A false result ends the method
            // with the "selected period" error message.
            if (oBLLNestTransaction.GetRowsByAcknowledgementID(vlngFKAknowledgementID,
               ref dtbNestTransactionAll))
            {

                // Uses the same guard against an empty sequence before CopyToDataTable as
                // SubmitApproveForPayment.
                if (dtbNestTransactionAll.Where<DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow>(
                           P => P.lngenmStatus == Convert.ToInt32(GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful)
                           && P.lngenmWebApiMethod == Convert.ToInt32(GalneRen.Pensions.Enums.NESTSubmissionType.Contributions)).Count() > 0)
                {
                    dtbNestTransaction = dtbNestTransactionAll
                        .Where(P => P.lngenmStatus == Convert.ToInt32(GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful)
                           && P.lngenmWebApiMethod == Convert.ToInt32(GalneRen.Pensions.Enums.NESTSubmissionType.Contributions)).CopyToDataTable();

                    dtbNestTransactionSuccessful.Merge(dtbNestTransaction);

                    //Only one submission per period
                    if (dtbNestTransactionSuccessful.Count<DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow>() == 1)
                    {
                        // The company key and tax period used for both the request and the new
                        // transaction record are read from this single row.
                        drwNestTransaction = (DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow)dtbNestTransactionSuccessful.Rows[0];

                        if (CreateXML(
                            drwNestTransaction.lngAcknowledgementId,
                            drwNestTransaction.lngFKCompany,
                            ref rlsBLLError, ref objApproveForPayment) == true)
                        {
                            // The pay frequency passed on is the enum's default value, the member
                            // with underlying value zero. No lookup is done in this path, so that
                            // default is what SubmitXML records.
                            enmPayFrequency = new GalneRen.Payroll.Enums.PayFrequency();
                            // Unlike SubmitApproveForPayment, this path adds no success message.
                            // The caller sees only the messages SubmitXML appended.
                            blnSuccess = SubmitXML(
                                objApproveForPayment,
                                drwNestTransaction.lngFKCompany,
                                vstrAuthEncString,
                                drwNestTransaction.lngTaxPeriod,
                                enmPayFrequency,
                                ref rlsBLLError);
                        }
                        else
                        {
                            blnSuccess = false;

                        }

                    }
                    else
                    {
                        blnSuccess = false;
                        rlsBLLError.Add(new BRASAVEL.clsBLLMessage("", "", "Multiple submissions for this period, unable to submit.", BRASAVEL.clsEnum.enmMessageType.Error));
                    }
                }
                else
                {
                    blnSuccess = false;
                    // The two lookup failures use the constructor without the reference and
                    // company fields, unlike the multiple-submissions message above.
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Unable to locate payment for approval.", BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            else
            {
                blnSuccess = false;
                rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Unable to locate payment for the selected period", BRASAVEL.clsEnum.enmMessageType.Error));
            }

            return blnSuccess;
        }




        /// <summary>
        /// Creates the Approve for Payment XML request
        /// </summary>
        /// <returns>Returns true if the request object was populated</returns> 
        bool CreateXML(
            int lngAcknowledgementId,
            int vlngPKCompany,
            ref System.Collections.Generic.List<BRASAVEL.clsBLLMessage> rlsBLLError, 
            ref NorteTor.NEST.NESTApproveForPaymentsRequest.ApproveForPaymentRequest robjApproveForPayment
            )
        {
            // Builds the request in two parts: the employer reference, then the schedule. A
            // failure in either part sets the result to false but the method carries on, so both
            // problems can be reported in one call.
            bool blnSuccess = true;
            NorteTor.NEST.NESTApproveForPaymentsRequest.EmployerType objEmployer = new NorteTor.NEST.NESTApproveForPaymentsRequest.EmployerType();
            NorteTor.NEST.NESTApproveForPaymentsRequest.APRequestScheduleType objSchedule = new NorteTor.NEST.NESTApproveForPaymentsRequest.APRequestScheduleType();
            BRASAVEL.clsBLLMessage err = new BRASAVEL.clsBLLMessage();
            NorteTor.NEST.clsNestHelper.clsNestHelper objNestHelper = new
                NorteTor.NEST.clsNestHelper.clsNestHelper();
            string strNESTEmployerReference = "";
            BRASAVEL.clsNestTransaction objBllNestTransaction = new BRASAVEL.clsNestTransaction();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable dtbNestTransaction
                = new DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable();

            try
            {
                // The helper receives rlsBLLError by reference, so it can add its own messages
                // besides the one added below.
                if (objNestHelper.GetNESTEmployerReferenceNumber(ref strNESTEmployerReference,vlngPKCompany,ref rlsBLLError))
                {
                    objEmployer.NESTEmployerReferenceNumber = strNESTEmployerReference;
                }
                else
                {
                    // err is one message object created before the try block. It is added only on
                    // this branch, so at most one copy reaches the list per call.
                    err.MessageDescription = "A pension employer reference could not be found";
                    err.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(err);
                    blnSuccess = false;
                }

                // Runs whether or not the lookup succeeded, so the employer object is always
                // attached to the request before the schedule step.
                objEmployer.NESTEmployerReferenceNumber = strNESTEmployerReference;
                robjApproveForPayment.Employer = objEmployer;
                // Re-reads the transaction rows for the acknowledgement ID. The lookup's return
                // value is not used; the row count below decides success instead.
                objBllNestTransaction.GetRowsByAcknowledgementID(lngAcknowledgementId, ref dtbNestTransaction);


                if (dtbNestTransaction.Rows.Count > 0)
                {
                    // Takes the first row returned, without the successful-contributions filter
                    // the public methods applied. Its schedule reference and total amount become
                    // the schedule being approved.
                    DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow NestTransactionRow = (DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.Rows[0];
                    // Setting the Specified member to false makes XmlSerializer leave the
                    // BulkUpdateToNoContributionDueFlag element out of the XML instead of writing
                    // a default value.
                    objSchedule.BulkUpdateToNoContributionDueFlagSpecified = false;
                    objSchedule.ScheduleRefNumber = NestTransactionRow.strScheduleRefNumber;
                    // The stored amount is a double and the request field is a decimal, so the
                    // explicit cast converts it; for example, 1234.5 becomes 1234.5m.
                    objSchedule.TotalAmountPayable = (decimal)NestTransactionRow.dblTotalAmountPayable;

                    robjApproveForPayment.Schedule = objSchedule;

                }
                else
                {
                    blnSuccess = false;
                    // A missing row is reported as an Information message, although the method
                    // still returns false.
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("No Valid Nest Transaction for Acknowledgement ID " + lngAcknowledgementId, BRASAVEL.clsEnum.enmMessageType.Information));
                }

            }
            catch (System.Exception err1)
            {
                throw (err1);
            }
            return blnSuccess;
        }

        /// <summary>
        /// Sends the Approve for Payment request to NEST and processes the response
        /// </summary>
        /// <param name="vobjApproveForPayment">Valid NEST Request Object</param>
        /// <param name="rlsBLLError">BLL Messages</param>
        /// <returns></returns>
        bool SubmitXML(
            NorteTor.NEST.NESTApproveForPaymentsRequest.ApproveForPaymentRequest vobjApproveForPayment,
            int vlngPKCompany,
            string vstrAuthEncString,
            int vlngTaxPeriod,
            GalneRen.Payroll.Enums.PayFrequency venmPayFrequency,
            ref System.Collections.Generic.List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;
            string strUri = "";
            byte[] bytes = new byte[0];
            System.Text.UTF8Encoding encoding = new System.Text.UTF8Encoding();
            string strNestStatusResult = "";
            object objRegistrationResponse = new object();
            string strResponseXML = "";
            System.Collections.Generic.List<int> lstSubmissionTypes = new System.Collections.Generic.List<int>();
            int lngAcknowledgementId = 0;
            int expectedRecords;
            System.DateTime dtmExpectedCompletion;
            // Receives the key of the transaction row inserted after a SUCCESS, FAILED or
            // acct_locked reply, and GetStatus may then replace it. Later status and response
            // calls use this key to find that row.
            int lngPKNestTransaction = 0;
            NorteTor.NEST.clsNestHelper.clsNestHelper objNestHelper = new
                NorteTor.NEST.clsNestHelper.clsNestHelper();
            // Make this true if we want to use the expected respond time to band the check response time to
            bool useExpectedRespondTime = true;
            string strErrorDescription = "";
            BRASAVEL.clsCompany objBllCompany = new BRASAVEL.clsCompany();

            try
            {
                // Caches the company name in the strCompanyName field for the WebException handler
                // below.
                strCompanyName = objBllCompany.GetCompanyName(vlngPKCompany);
                // The result starts as the outcome of the URI lookup. If the X-NEST-STATUS header
                // matches none of the three handled values, this value is returned unchanged and
                // no transaction is recorded.
                blnSuccess = objNestHelper.GetNESTURI(ref strUri);
                // The helper's base URI is used as a prefix, and no separator is added here before
                // "approve-payment".
                strUri = strUri + "approve-payment";
               
                System.IO.StringWriter XMLWriter = new System.IO.StringWriter();
                System.Xml.XmlWriter XTW = System.Xml.XmlWriter.Create(XMLWriter);
                System.Xml.Serialization.XmlSerializerNamespaces ns = new System.Xml.Serialization.XmlSerializerNamespaces();

                // A separate instance supplies the namespace prefixes.
                // AddApproveForPaymentNamespaces reads no instance state, so the result is the
                // same as calling it on this instance.
                clsNESTApproveForPayment oNESTApproveForPayment = new clsNESTApproveForPayment();
                oNESTApproveForPayment.AddApproveForPaymentNamespaces(ref ns);
               
                // The second argument sets the default namespace for the serialized elements to
                // the full endpoint URI built above.
                System.Xml.Serialization.XmlSerializer xsArService = new System.Xml.Serialization.XmlSerializer(
                   typeof(NorteTor.NEST.NESTApproveForPaymentsRequest.ApproveForPaymentRequest), strUri);

                // Serializes the request with the prefixes registered in ns. The resulting XML
                // text in strArService is both posted and passed to InsertNestTransaction.
                xsArService.Serialize(XTW, vobjApproveForPayment, ns);
                string strArService = XMLWriter.ToString();

                string strArResult = "";

                strArResult = "";

                System.Net.HttpWebRequest request = (System.Net.HttpWebRequest)System.Net.WebRequest.Create(strUri);

                // CreateRequest receives the XML text, the request, the byte array and the
                // encoding by reference. bytes starts with length zero, so the body written below
                // is whatever CreateRequest leaves in it.
                objNestHelper.CreateRequest("POST", strUri, ref strArService, ref request, ref bytes, ref encoding, vstrAuthEncString);

                // The body is written and the stream disposed before GetResponse sends the request
                // and waits for the reply.
                using (System.IO.Stream stream = request.GetRequestStream())
                {
                    stream.Write(bytes, 0, bytes.Length);
                }

                // This using statement has no braces, so it governs the whole if/else-if chain
                // below and disposes the response after whichever branch runs. HTTP error status
                // codes never reach the chain, because GetResponse throws a WebException for them.
                using (System.Net.HttpWebResponse response =
                    (System.Net.HttpWebResponse)request.GetResponse())

                if (response.Headers["X-NEST-STATUS"] == "SUCCESS")
                {
                   
                    // Passes the X-ACKID header value to ClearPreviousErrorsByAckID. A missing
                    // header converts to 0, because Convert.ToInt32 returns 0 for a null string.
                    objNestHelper.ClearPreviousErrorsByAckID(
                        System.Convert.ToInt32(response.Headers["X-ACKID"]),
                        ref rlsBLLError);


                    // Records the submission as an ApprovePayment transaction with Pending status,
                    // along with the posted XML, tax period and pay frequency. The new key comes
                    // back in lngPKNestTransaction.
                    objNestHelper.InsertNestTransaction(
                        response, 
                        vlngPKCompany,
                        (int)GalneRen.Pensions.Enums.NESTSubmissionType.ApprovePayment,
                        (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Pending, 
                        ref lngPKNestTransaction,
                        vlngTaxPeriod,
                        venmPayFrequency,
                        strArService,
                        ref rlsBLLError);

                    // The expected completion time is set locally to five seconds after the
                    // current time.
                    dtmExpectedCompletion = System.DateTime.Now.Add(new System.TimeSpan(0, 0, 5));

                    // Only when the helper accepts this time, given useExpectedRespondTime, does
                    // the method wait and poll now. Otherwise it returns true with an
                    // expected-response-time message, and the result has to be fetched later, for
                    // example through PollUpdateApproveForPaymentResponse.
                    if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletion, useExpectedRespondTime) == true)
                    
                    {
                        objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletion, useExpectedRespondTime);
                        // Reads the acknowledgement ID from the X-ACKID header again, for the
                        // status call and for ProcessApproveForPaymentResponse.
                        lngAcknowledgementId = System.Convert.ToInt32(response.Headers["X-ACKID"]);
                        // GetStatus can change strArResult, dtmExpectedCompletion and
                        // lngPKNestTransaction by reference, and the updated completion time
                        // drives the second check below. Its return value is not used in this
                        // method.
                        objNestHelper.GetStatus(
                            lngAcknowledgementId,
                            (int)GalneRen.Pensions.Enums.NESTSubmissionType.ApprovePayment,
                            ref rlsBLLError,
                            ref strArResult,
                            ref dtmExpectedCompletion,
                            ref lngPKNestTransaction,
                            vstrAuthEncString
                            );
                        // A second check runs with the completion time GetStatus returned. If that
                        // time is not accepted yet, the method reports it and returns true without
                        // fetching the response.
                        if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletion, useExpectedRespondTime) == true)
                        {
                            objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletion, useExpectedRespondTime);
                            // This serializer is handed to GetResponse for the
                            // ApproveForPaymentResponse type that ProcessApproveForPaymentResponse
                            // later casts to.
                            System.Xml.Serialization.XmlSerializer xsApproveForPaymentResponse = new System.Xml.Serialization.XmlSerializer
                                (typeof(NorteTor.NEST.NESTApproveForPaymentsResponse.ApproveForPaymentResponse));

                            // strArResult is passed both as the input value and as the reference
                            // the helper can replace. The status text and the raw XML come back
                            // through strNestStatusResult and strResponseXML.
                            if (objNestHelper.GetResponse(
                                strArResult,
                                ref strArResult,
                                ref objRegistrationResponse,
                                ref strNestStatusResult,
                                vstrAuthEncString,
                                xsApproveForPaymentResponse,
                                lngPKNestTransaction,
                                ref strResponseXML,
                                ref rlsBLLError) == true)
                            {
                                // The processed response decides the final result. A PARTIAL
                                // status still gives true there; only FAILED or an unknown
                                // acknowledgement ID gives false.
                                blnSuccess = ProcessApproveForPaymentResponse(
                                    objRegistrationResponse,
                                    strNestStatusResult,
                                    lngAcknowledgementId, lngPKNestTransaction,
                                    strResponseXML, ref rlsBLLError
                                    );
                            }
                            else
                            {
                                blnSuccess = false;
                            }
                        }
                        else
                        {
                            blnSuccess = true;
                            // The time is shown in local time as day/month/year followed by
                            // 24-hour hours:minutes. The submission has already been recorded as
                            // Pending, so true is returned.
                            rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Expected response time is " +
                                dtmExpectedCompletion.ToLocalTime().ToString("dd/MM/yyyy") + " at " +
                                dtmExpectedCompletion.ToLocalTime().ToString("HH:mm"), BRASAVEL.clsEnum.enmMessageType.Information));

                        }
                    }
                    else
                    {
                        // Gives the same message and result as the inner else above, reached when
                        // even the first completion time is not accepted.
                        blnSuccess = true;
                        rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Expected response time is " +
                            dtmExpectedCompletion.ToLocalTime().ToString("dd/MM/yyyy") + " at " +
                            dtmExpectedCompletion.ToLocalTime().ToString("HH:mm"), BRASAVEL.clsEnum.enmMessageType.Information));
                    }
                }
                else if (response.Headers["X-NEST-STATUS"] == "FAILED")
                {
                    // A FAILED reply is recorded at once with Failed status, under the
                    // Contributions submission type rather than ApprovePayment.
                    objNestHelper.InsertNestTransaction(
                        response, 
                        vlngPKCompany,
                        (int)GalneRen.Pensions.Enums.NESTSubmissionType.Contributions,
                        (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Failed, 
                        ref lngPKNestTransaction,
                        vlngTaxPeriod,
                        venmPayFrequency,
                        strArService,
                        ref rlsBLLError);
                    // The reply body is deserialized straight from the response stream into an
                    // ApproveForPaymentResponse. An empty raw-XML string is passed, so
                    // ProcessApproveForPaymentResponse has no response text to store in this path.
                    blnSuccess = ProcessApproveForPaymentResponse(new System.Xml.Serialization.XmlSerializer(typeof(NorteTor.NEST.NESTApproveForPaymentsResponse.ApproveForPaymentResponse)).Deserialize(response.GetResponseStream()),
                       response.Headers["X-NEST-STATUS"],
                       System.Convert.ToInt32(response.Headers["X-ACKID"]),
                       lngPKNestTransaction,
                       "",
                       ref rlsBLLError);
                }
                else if (response.Headers["X-NEST-STATUS"] == "acct_locked")
                {
                    // A locked account is recorded with the AccountLocked submission type and
                    // Failed status. The caller gets only a fixed message pointing to the NEST
                    // portal.
                    objNestHelper.InsertNestTransaction(
                        response, 
                        vlngPKCompany,
                        (int)GalneRen.Pensions.Enums.NESTSubmissionType.AccountLocked,
                        (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Failed, 
                        ref lngPKNestTransaction,
                        vlngTaxPeriod,
                        venmPayFrequency,
                        strArService,
                        ref rlsBLLError);
                    blnSuccess = false;
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Account Locked - Please view NEST portal for further information.", BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            catch (System.Net.WebException errWeb)
            {
                // The 422 case is recognised only by the exact exception message text, so it
                // depends on the wording the framework produces. ProcessErrorXML is then given the
                // exception, the company key and the message list.
                if (errWeb.Message == "The remote server returned an error: (422) Unprocessable Entity.")
                {
                    objNestHelper.ProcessErrorXML(errWeb, 3, vlngPKCompany, ref rlsBLLError);
                    blnSuccess = false;
                }

                else if (errWeb.Message == "Unable to connect to the remote server")
                {
                    // A connection failure writes no transaction row; only a message for the user
                    // is added.
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Unable to connect to NEST. Please check your internet connection and firewall.", BRASAVEL.clsEnum.enmMessageType.Error));
                    blnSuccess = false;
                }
                else
                {
                    // For other HTTP errors the helper builds a message and can set
                    // strErrorDescription by reference for the record written below.
                    objNestHelper.HandleStatusCodeError(errWeb, strCompanyName, ref strErrorDescription, ref rlsBLLError);


                    // errWeb.Response is null when no HTTP reply arrived, so the error transaction
                    // is written only when there is a status code to store.
                    System.Net.HttpWebResponse response = errWeb.Response as System.Net.HttpWebResponse;


                    if (response != null)
                    {
                        // Stores the numeric HTTP status code, for example 500 for an internal
                        // server error, in an ApprovePayment error transaction for the company.
                        objNestHelper.InsertErrorWebExceptionNestTransaction(
                            (int)response.StatusCode,
                            vlngPKCompany,
                            (int)GalneRen.Pensions.Enums.NESTSubmissionType.ApprovePayment
                            , strErrorDescription, ref rlsBLLError);
                    }

                    blnSuccess = false;
                }
            }
            catch (System.Exception err)
            {
                throw (err);
            }
            return blnSuccess;
        }




        /// <summary>
        /// Adds Namespaces to the 
        /// Approve for Payment XML file
        /// </summary>
        /// <param name="rxsn">Valid xmlSerializerNamespaces object by reference</param>
        /// <returns>Returns a valid Boolean</returns>
        internal bool AddApproveForPaymentNamespaces(ref System.Xml.Serialization.XmlSerializerNamespaces rxsn)
        {
            // Registers the prefix-to-namespace pairs that serialization declares, with the
            // helper's common NEST prefixes added after the address entry. The method returns true
            // or throws; it never returns false.
            try
            {

                rxsn.Add("add", "http://www.ws.nestpensions.org.uk/ns/Address");                

                NorteTor.NEST.clsNestHelper.clsNestHelper objNestHelper = new
                    NorteTor.NEST.clsNestHelper.clsNestHelper();
                objNestHelper.AddCommonNameSpaces(ref rxsn);
                rxsn.Add("sch", "http://www.ws.nestpensions.org.uk/ns/Schedule");
                rxsn.Add("ucr", "http://www.ws.nestpensions.org.uk/ns/ApproveForPaymentRequest");
                rxsn.Add("xsischemaLocation", "http://www.ws.nestpensions.org.uk/ns/ApproveForPayment ApproveForPaymentRequest.xsd ");
                rxsn.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance");

            }
            catch (System.Exception err)
            {
                throw (err);
            }
            return true;
        }

        /// <summary>
        /// Processes Approve For Payment Response from NEST
        /// </summary>
        /// <param name="vobjUploadResponse">Deserialised Nest Response</param>
        /// <param name="vstrNestStatus">NEST Status</param>
        /// <param name="vintAcknowledgementId">Nest Acknowledgment ID</param>
        /// <param name="vlngPKNestTransaction">Primary Key of NEST Transaction</param>
        /// <param name="vstrXMLResponse">NEST XML Response</param>
        /// <param name="rlsBLLError">List of BLL Messages</param>
        /// <returns>Returns a valid Boolean</returns>
        internal bool ProcessApproveForPaymentResponse(
            object vobjUploadResponse,
            string vstrNestStatus,
            int vintAcknowledgementId,
            int vlngPKNestTransaction,
            string vstrXMLResponse,
            ref System.Collections.Generic.List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            // Starts true, so a SUCCESS or PARTIAL status, or any status text other than the three
            // handled here, returns true. An unrecognised status text also leaves the transaction
            // untouched.
            bool blnSuccess = true;
            NorteTor.NEST.NESTApproveForPaymentsResponse.ApproveForPaymentResponse objNestApproveForPaymentResponse;
            int lngPKNestTransaction = 0;
            string lngFKAcknowledgementResponse = "";
            NorteTor.NEST.clsNestHelper.clsNestHelper objNestHelper = new
                NorteTor.NEST.clsNestHelper.clsNestHelper();

            try
            {
               

                // Get the Primary and Foreign Keys needed for processing the response
                if (objNestHelper.SelectNestTransactionValues(
                    vintAcknowledgementId,
                     ref lngPKNestTransaction, ref lngFKAcknowledgementResponse))
                {
                    // From here on, the transaction key used is the one looked up by
                    // acknowledgement ID; the vlngPKNestTransaction parameter is not read. The
                    // cast throws InvalidCastException if the object is not an
                    // ApproveForPaymentResponse.
                    objNestApproveForPaymentResponse = (NorteTor.NEST.NESTApproveForPaymentsResponse.ApproveForPaymentResponse)vobjUploadResponse;

                    if (vstrNestStatus == "SUCCESS")
                    {
                        // On SUCCESS the transaction is marked Successful with the default date
                        // value and the raw XML. SetTransactionToApproved then updates the same
                        // row and the related pay and schedule rows, and its return value is not
                        // used.
                        objNestHelper.UpdateNestTransaction(lngPKNestTransaction,
                            (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful,
                            GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE,
                            true,
                            vstrXMLResponse,
                            ref rlsBLLError);

                        SetTransactionToApproved(lngPKNestTransaction, objNestApproveForPaymentResponse, ref rlsBLLError);

                       

                    }
                    else if (vstrNestStatus == "PARTIAL")
                    {
                        // PARTIAL marks the transaction Partial and records each returned message
                        // as a submission error, but the result stays true.
                        objNestHelper.UpdateNestTransaction(lngPKNestTransaction,
                            (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Partial,
                            GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE,
                            true,
                            vstrXMLResponse,
                            ref rlsBLLError);
                        // The error step then writes a status derived from the combined error text
                        // to the row, so the Partial value set just above can be replaced.
                        UpdateNestTransactionUpdateContributionsError(lngPKNestTransaction, objNestApproveForPaymentResponse, ref rlsBLLError);
                       

                    }
                    else if (vstrNestStatus == "FAILED")
                    {
                        objNestHelper.UpdateNestTransaction(lngPKNestTransaction,
                           (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Failed,
                           GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE,
                           true,
                           vstrXMLResponse,
                           ref rlsBLLError);
                        UpdateNestTransactionUpdateContributionsError(lngPKNestTransaction, objNestApproveForPaymentResponse, ref rlsBLLError);
                       
                        blnSuccess = false;
                        // Reads the first message entry, so a FAILED response has to carry at
                        // least one. The messages added by the error step above appear before this
                        // one in the list.
                        rlsBLLError.Add(new BRASAVEL.clsBLLMessage(objNestApproveForPaymentResponse.Messages[0].Error.ToString(),BRASAVEL.clsEnum.enmMessageType.Error));
                    }
                }
                else
                {
                    blnSuccess = false;
                    // An acknowledgement ID with no stored transaction is reported as invalid, and
                    // nothing is updated.
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Invalid Acknowledgement ID.", BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            catch (System.Exception err)
            {
                throw (err);
            }
            return blnSuccess;
        }


        /// <summary>
        /// Sets a NEST Contributions Schedule to Admin Confirmed, the transaction to Approved
        /// and updates the submission date on each Pays row.
        /// </summary>
        /// <param name="vlngPKNestTransaction">NEST Transaction Reference</param>
        /// <param name="vobjNestApproveForPaymentResponse">NEST Response Object</param>
        /// <param name="rlsBLLError">List of BLL Messages</param>
        /// <returns>success.</returns>
        bool SetTransactionToApproved(int vlngPKNestTransaction, NorteTor.NEST.NESTApproveForPaymentsResponse.ApproveForPaymentResponse vobjNestApproveForPaymentResponse, ref System.Collections.Generic.List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            // The returned value is the outcome of the last SaveRow performed. An earlier failed
            // save is therefore not reflected if a later save succeeds.
            bool blnSuccess = false;
            BRASAVEL.clsPay oBLLPay = new BRASAVEL.clsPay();
            DORVAVO.Datasets.Standard.dstPay.tblPayDataTable dtbPay = new DORVAVO.Datasets.Standard.dstPay.tblPayDataTable();
            DORVAVO.Datasets.Standard.dstPay.tblPayRow drwPay;
            BRASAVEL.clsNestTransaction oBLLNestTransaction = new BRASAVEL.clsNestTransaction();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable dtbNestTransaction
                 = new DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow drwNestTransaction;
            System.Data.DataTable dataTable = new System.Data.DataTable();
            int lngLastRowId = 0;
            string strSelectSql = "";
            int lngPKPay = 0;
            BRASAVEL.clsDynamicSQL oDynamicSQL = new BRASAVEL.clsDynamicSQL();
            BRASAVEL.clsNESTContributionSchedule oBLLNESTContributionSchedule = new BRASAVEL.clsNESTContributionSchedule();
            DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable dtbNESTContributionSchedule
                = new DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable();
            try
            {
                // Requires the key to find a row; otherwise Rows[0] throws. NEST's amount to be
                // paid and its schedule reference overwrite the stored values, with the decimal
                // amount cast back to double.
                oBLLNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtbNestTransaction);
                drwNestTransaction = (DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.Rows[0];
                drwNestTransaction.dblTotalAmountPayable = (double)vobjNestApproveForPaymentResponse.Success.AmountToBePaid;
                drwNestTransaction.strScheduleRefNumber = vobjNestApproveForPaymentResponse.Header.Schedule.ScheduleRefNumber;
                drwNestTransaction.lngenmStatus = (int)GalneRen.Pensions.Enums.NESTSubmissionStatus.Successful;
                blnSuccess = oBLLNestTransaction.SaveRow(drwNestTransaction, ref lngLastRowId, ref rlsBLLError);

                // Update the pay row so that Update Contributions or Amend Contributions Can be enabled.
                strSelectSql = "SELECT  ";
                // The query joins from the transaction through its employee links to each linked
                // employee's pay rows, keeping those whose lngTaxWM equals the transaction's tax
                // period. For tax period 6 and transaction key 42, the filter reads
                // "tblPay.lngTaxWM = 6 and tblNestTransaction.lngPKNestTransaction = 42".
                strSelectSql += " tblNestTransaction.lngPKNestTransaction";
                strSelectSql += " ,tblPay.lngTaxWM";
                strSelectSql += " ,tblPay.lngPKPay";
                strSelectSql += " FROM";
                strSelectSql +=
                "  tblNestTransaction ";
                strSelectSql +=
                "INNER JOIN ";
                strSelectSql +=
                "  tblNestSubmissionEmployeeLink ON tblNestTransaction.lngPKNestTransaction = tblNestSubmissionEmployeeLink.lngFKNestTransaction ";
                strSelectSql +=
                "INNER JOIN ";
                strSelectSql +=
                "  tblEmployee ON tblNestSubmissionEmployeeLink.lngFKEmployee = tblEmployee.lngPKEmployee ";
                strSelectSql +=
                "INNER JOIN ";
                strSelectSql +=
                "  tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee ";
                strSelectSql +=
                " where tblPay.lngTaxWM = " + drwNestTransaction.lngTaxPeriod  + " and tblNestTransaction.lngPKNestTransaction = " + drwNestTransaction.lngPKNestTransaction;

                // GetDynamicSQL fills dataTable. When it reports false, no pay rows are touched,
                // but the schedule update below still runs.
                if (oDynamicSQL.GetDynamicSQL(ref dataTable, strSelectSql))
                {
                    foreach (System.Data.DataRow row in dataTable.Rows)
                    {
                        // Each pay row is reloaded by its key so that a typed row can be saved.
                        // Field<int> requires lngPKPay to hold a non-null int.
                        lngPKPay = row.Field<int>("lngPKPay");
                        oBLLPay.GetPayRow(lngPKPay, ref dtbPay);
                        drwPay = (DORVAVO.Datasets.Standard.dstPay.tblPayRow)dtbPay.Rows[0];
                        // Stamps the current local time on each pay row and saves each row
                        // separately.
                        drwPay.dtmUpdateContributionSubmissionsSent = DateTime.Now;
                        blnSuccess = oBLLPay.SaveRow(drwPay, ref lngLastRowId, ref rlsBLLError);

                    }
                }

                // Update the Contribution Schedule
                if (oBLLNESTContributionSchedule.GetNESTContributionScheduleRowByScheduleReference(
                    vobjNestApproveForPaymentResponse.Header.Schedule.ScheduleRefNumber, ref dtbNESTContributionSchedule))
                {
                    DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow drwNestContributionSchedule;
                    // Only the first schedule row with this reference is marked Paid. When the
                    // lookup reports false, the schedule is left unchanged.
                    drwNestContributionSchedule = (DORVAVO.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow)dtbNESTContributionSchedule.Rows[0];
                    drwNestContributionSchedule.lngenmPaymentStatus = (int)GalneRen.Pensions.Enums.ContributionPaymentStatus.Paid;
                    blnSuccess = oBLLNESTContributionSchedule.SaveRow(drwNestContributionSchedule, ref lngLastRowId, ref rlsBLLError);
                }
            }
            catch (System.Exception err)
            {
                throw (err);
            }
            return blnSuccess;
        }
        /// <summary>
        /// Processes a nest error response updating the record with the error message while
        /// creating a nestsubmissionerror for the error
        /// </summary>
        /// <param name="vlngPKNestTransaction">PK of NestTransaction</param>
        /// <param name="vobjNestApproveForPaymentResponse">NestResponse object</param>
        /// <param name="rlsBLLError">List of BLLMessages</param>
        /// <returns>success.</returns>
        internal bool UpdateNestTransactionUpdateContributionsError(
            int vlngPKNestTransaction,
             NorteTor.NEST.NESTApproveForPaymentsResponse.ApproveForPaymentResponse vobjNestApproveForPaymentResponse, ref System.Collections.Generic.List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            // Loads the transaction row and records one submission error per NEST message. It then
            // saves the combined error text and a status derived from it onto the row, and returns
            // the outcome of that save.
            bool blnSuccess = true;
            BRASAVEL.clsNestTransaction oBLLNestTransaction = new BRASAVEL.clsNestTransaction();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable dtbNestTransaction = new DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionDataTable();
            DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow drwNestTransaction;
            int LastKeyValue = 0;
            string strErrorMessage = "";
            int MonthlyPensionBenefitsFrameworkID = 0;
            int lngUniqueReference = 0;
            bool FirstError = true;
            NorteTor.NEST.clsNestHelper.clsNestHelper objNestHelper = new
                    NorteTor.NEST.clsNestHelper.clsNestHelper();
            GalneRen.Pensions.Enums.NESTSubmissionStatus venmSubmissionStatus = new GalneRen.Pensions.Enums.NESTSubmissionStatus();

            try
            {

                oBLLNestTransaction.GetNestTransactionRow(vlngPKNestTransaction, ref dtbNestTransaction);
                drwNestTransaction = (DORVAVO.Datasets.Standard.dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.Rows[0];

                // Messages must not be null, and each entry needs at least one Error, because only
                // the first Error of each entry is read.
                foreach (NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType TempErrorInfo in vobjNestApproveForPaymentResponse.Messages)
                {
                    // Entries whose identifier converts to 0 or less skip the employee-link
                    // lookup. MonthlyPensionBenefitsFrameworkID then keeps its value from the
                    // previous entry, or 0 for the first entry.
                    lngUniqueReference = Convert.ToInt32(TempErrorInfo.UniqueRecordIdentifier);

                    if (lngUniqueReference > 0)
                    {
                        // Looks up the employee link for this transaction and record identifier,
                        // and returns its key by reference for the error record.
                        objNestHelper.SelectNestSubmissionEmployeeLink(
                            vlngPKNestTransaction,
                            lngUniqueReference,
                          ref MonthlyPensionBenefitsFrameworkID);
                    }

                    // Creates one submission error for every entry, whether or not the link lookup
                    // ran.
                    objNestHelper.CreateSubmissionError(
                        MonthlyPensionBenefitsFrameworkID,
                        TempErrorInfo.Error[0].ErrorCode,
                        TempErrorInfo.Error[0].ErrorMessage,
                       ref rlsBLLError);
                   
                    // Joins the error texts with " : ". For messages "A" then "B", strErrorMessage
                    // becomes "A" and then "A : B". The list receives both "A" and "A : B",
                    // because the running text is added on each pass.
                    if (FirstError == true)
                    {
                        strErrorMessage = TempErrorInfo.Error[0].ErrorMessage;
                        FirstError = false;
                    }
                    else
                    {
                        strErrorMessage = strErrorMessage + " : " + TempErrorInfo.Error[0].ErrorMessage;
                    }
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage(strErrorMessage, BRASAVEL.clsEnum.enmMessageType.Error));
                }


                // With an empty Messages array the loop adds nothing, and the row is saved with no
                // error text.
                drwNestTransaction.strErrorMessage = strErrorMessage;
                // GetStatusFromFailedMessage chooses the stored status from the combined text,
                // replacing the Partial or Failed value written just before by
                // ProcessApproveForPaymentResponse.
                objNestHelper.GetStatusFromFailedMessage(strErrorMessage, ref venmSubmissionStatus);
                drwNestTransaction.lngenmStatus = (int)venmSubmissionStatus;
                blnSuccess = oBLLNestTransaction.SaveRow(drwNestTransaction, ref LastKeyValue, ref rlsBLLError);
            }
            catch (System.Exception err)
            {
                throw (err);
            }
            return blnSuccess;
        }




        /// <summary>
        /// Polls NEST to retrieve the response for an acknowledgement ID
        /// responses can only be retrieved after the NEST Expected Completion DateTime
        /// so the procedure should only be called after the completion date time has passed
        /// </summary>
        /// <param name="vintAcknowledgementId">Acknowledgement ID returned by NEST, which equals lngFKAcknowledgementResponse in tblNestTransaction</param>
        /// <param name="vstrAuthEncString">Pre existing Nest authentication details from clsNestHelper.clsNestHelper</param>
        /// <param name="vblnUseExpectedDate">If true, the method will return false until the expected response date time specified by NEST</param>
        /// <param name="rlsBLLError">List of BLL Errors</param>
        /// <returns>If true, retrieved and processed response from NEST successfully.</returns>
        public bool PollUpdateApproveForPaymentResponse(
            int vintAcknowledgementId,
            string vstrAuthEncString,
            bool vblnUseExpectedDate, ref System.Collections.Generic.List<BRASAVEL.clsBLLMessage> rlsBLLError)
        {
            // Returns false for an unknown acknowledgement ID, a false GetStatus with no result
            // text, a failed GetResponse, or a processed FAILED status. The waiting cases return
            // true with an Information message.
            bool blnSuccess = true;
            int intPKNestTransaction = 0;
            NorteTor.NEST.clsNestHelper.clsNestHelper objNestHelper = new
                    NorteTor.NEST.clsNestHelper.clsNestHelper();
            DateTime dtmExpectedCompletion = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            string resultOut = "";
            string strNestStatus = "";
            object objUploadResponse = new Object();
            string strXMLResponse = "";

            try
            {
                // This overload of SelectNestTransactionValues returns the stored expected
                // completion time. dtmExpectedCompletion starts at the default column value.
                if (objNestHelper.SelectNestTransactionValues(
                        vintAcknowledgementId,
                    ref dtmExpectedCompletion))
                {
                    
                    // vblnUseExpectedDate is passed to the helper's time checks and waits, just as
                    // SubmitXML passes useExpectedRespondTime.
                    if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletion, vblnUseExpectedDate) == true)
                    {
                        objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletion, vblnUseExpectedDate);

                        // Unlike SubmitXML, this method keeps GetStatus's result. If the result
                        // text comes back empty, the method ends with that value and adds no
                        // message of its own.
                        blnSuccess = objNestHelper.GetStatus(vintAcknowledgementId,
                            (int)GalneRen.Pensions.Enums.NESTSubmissionType.ApprovePayment,
                            ref rlsBLLError,
                            ref resultOut,
                            ref dtmExpectedCompletion,
                           ref intPKNestTransaction,
                            vstrAuthEncString);

                        if (resultOut != "")
                        {
                            // Checks again with the completion time that GetStatus returned,
                            // before fetching the response.
                            if (objNestHelper.IsDateTimeWithinOneMinute(dtmExpectedCompletion, vblnUseExpectedDate) == true)
                            {
                                objNestHelper.WaitTillExpectedCompletionTime(dtmExpectedCompletion, vblnUseExpectedDate);

                                System.Xml.Serialization.XmlSerializer xsRegistrationResponse = new System.Xml.Serialization.XmlSerializer
                                    (typeof(NorteTor.NEST.NESTApproveForPaymentsResponse.ApproveForPaymentResponse));

                                if (objNestHelper.GetResponse(
                                    resultOut,
                                    ref resultOut,
                                    ref objUploadResponse,
                                    ref strNestStatus,
                                    vstrAuthEncString,
                                    xsRegistrationResponse,
                                       intPKNestTransaction,
                                    ref strXMLResponse, ref rlsBLLError) == true)
                                {
                                    // The response is processed only when GetResponse succeeded,
                                    // so objUploadResponse and strNestStatus have been set by it.
                                    blnSuccess = ProcessApproveForPaymentResponse(
                                        objUploadResponse,
                                        strNestStatus,
                                        vintAcknowledgementId, intPKNestTransaction,
                                        strXMLResponse, ref rlsBLLError);
                                }
                                else
                                {
                                    blnSuccess = false;
                                }

                            }

                            else
                            {
                                blnSuccess = true;
                                // The DateTime is concatenated using its default ToString, so its
                                // format follows the current culture, unlike SubmitXML's fixed
                                // day/month/year pattern.
                                rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Response polling expected date is " +
                                   dtmExpectedCompletion + ".", BRASAVEL.clsEnum.enmMessageType.Information));

                            }
                        }
                    }
                    else
                    {
                        blnSuccess = true;
                        // When the helper does not accept the stored completion time, the method
                        // returns true with a waiting message, and the same call can be repeated
                        // later.
                        rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Waiting for expected completion time", BRASAVEL.clsEnum.enmMessageType.Information));
                    }
                }
                else
                {
                    blnSuccess = false;
                    // An acknowledgement ID with no stored transaction values is reported as
                    // invalid, and no request is made to NEST.
                    rlsBLLError.Add(new BRASAVEL.clsBLLMessage("Invalid Acknowledgement ID.", BRASAVEL.clsEnum.enmMessageType.Error));
                }
            }
            catch (System.Exception err)
            {
                throw (err);
            }
            return blnSuccess;
        }
    }
}
