/*
 * Sends a company's pension membership and contribution data to PensionSync and records the
 * outcome locally. The two public submit methods follow the same path. They get the intermediary
 * id, pick an endpoint and submission type, and build a transaction row in memory. They then hand
 * off to a submit helper and deserialize its response text. After that they save the transaction
 * and stamp leavers with its key. Finally they link each submitted pay record, update statuses,
 * audit the XML, and update the transaction. The transaction must be saved before leavers and pay
 * links are written, since both take its key from that save.
 */
using System;
using System.Collections.Generic;
using GalneRen.Pensions;
using System.Xml.Serialization;
using GalneRen.Pensions.Enums;
using BRASAVEL;
using GalneRen;
using GalneRen.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using GalneRen.Payroll.Enums;
using clsEnum = BRASAVEL.clsEnum;


namespace NorteTor.PensionSync
{
    public partial class clsPensionSync
    {
                
        #region "Public Methods"
               
        /// <summary>
        /// Loads one employee by key, sets the column holding the PensionSync transaction under
        /// which the leaver was submitted, and saves the row. Returns false and appends one Warning
        /// if either the load or the save fails. UpdateRow receives the same message list, so it
        /// may add its own entries beside that warning. Exceptions are rethrown rather than turned
        /// into messages.
        /// </summary>
        public Boolean SetTransactionIdInLeaverRecord(int vintPKEmployee, int vintPKPensionSyncTranction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;

            clsEmployee clsEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable tblEmployee = new dstEmployee.tblEmployeeDataTable();
            // A single message object is created up front; only one of the two failure branches
            // fills it, so each call adds at most one message of its own.
            clsBLLMessage clsBLLMessage = new clsBLLMessage();

            try
            {
                // On a failed lookup no row exists to update, so the else branch reports the
                // failure without naming an employee.
                if (clsEmployee.GetEmployeeRow(vintPKEmployee, ref tblEmployee))
                {
                    // Only the first row of the lookup is used; the lookup is by the employee's
                    // key.
                    dstEmployee.tblEmployeeRow tblEmployeeRow = tblEmployee[0];
                    // This only changes the in-memory row; nothing is stored until UpdateRow
                    // succeeds.
                    tblEmployeeRow.lngFKPensionSyncTransactionWhereLeaverSubmitted = vintPKPensionSyncTranction;

                    if (!clsEmployee.UpdateRow(tblEmployeeRow, ref rlsBLLMessage))
                    {
                        blnSuccess = false;

                        clsBLLMessage.MessageDescription = "An error occurred saving transaction id against the leavers record.";
                        // The location names the employee by surname then forenames, separated by
                        // a comma, so the user can find the record that failed to save.
                        clsBLLMessage.MessageLocation = "Employee: " + tblEmployeeRow.strSurname + ", " + tblEmployeeRow.strForenames;
                        clsBLLMessage.MessageTitle = "Leaver Submission Status";
                        clsBLLMessage.MessageType = clsEnum.enmMessageType.Warning;

                        rlsBLLMessage.Add(clsBLLMessage);
                    }
                }
                else
                {
                    blnSuccess = false;

                    clsBLLMessage.MessageDescription = "An error occurred retrieving the leavers record in order to set transaction id.";
                    // The location is left empty because no employee row was loaded to name.
                    clsBLLMessage.MessageLocation = "";
                    clsBLLMessage.MessageTitle = "Leaver Submission Status";
                    clsBLLMessage.MessageType = clsEnum.enmMessageType.Warning;

                    rlsBLLMessage.Add(clsBLLMessage);
                }
            }
            catch (Exception ex)
            {
                // Any exception propagates to the caller; the return value and message list are
                // not set for it.
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Submits membership and/or contribution data for a range of pay periods for one company.
        /// On success, rintPKPensionSyncTransaction receives the saved transaction key and
        /// rstrJobId receives the job id from PensionSync's response. Returns false when the
        /// intermediary id is missing, the submission fails, or any later save or update step
        /// fails; messages describing failures are appended to rlsBLLError. If the save of the
        /// transaction itself fails, the method returns at once and skips every later step.
        /// </summary>
        public Boolean SubmitMembershipAndContributionsByPeriodRangeToPensionSync(int vintPKCompany, int vintPayPeriodFrom, int vintPayPeriodTo, int vintFKLUPayFrequency, int vintBeneficiary, PensionSyncDestination venmPensionSyncDestination, PensionFileSubmissionType venmPensionFileType, int vintPKPensionFund, Boolean vblnTestMode, Boolean vblnDoNotDeliver, ref int rintPKPensionSyncTransaction, ref string rstrJobId, ref List<clsBLLMessage> rlsBLLError)
        {
            Boolean blnSuccess = true;

            String strRequestURI = "";
            string strOutput = "";
            string strIntermediaryId = "";
            clsGeneric objGeneric = new GalneRen.clsGeneric();
            clsConfiguration objConfiguration = new clsConfiguration();
            // Starts as an empty response; it is only filled when the submission succeeds, so the
            // failure branch updates the transaction from this empty instance.
            clsPensionSyncMemberAndContributionResponse objResponse = new clsPensionSyncMemberAndContributionResponse();
            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable tblPensionSyncTransaction = new dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
            // The row is created from a new table but not added to it; it lives in memory until
            // SavePensionSyncTransaction stores it.
            dstPensionSyncTransaction.tblPensionSyncTransactionRow drPensionSyncTransaction = (dstPensionSyncTransaction.tblPensionSyncTransactionRow)tblPensionSyncTransaction.NewRow();
            GalneRen.Payroll.clsAudit objAudit = new GalneRen.Payroll.clsAudit();
            
            clsCompany objCompany = new BRASAVEL.clsCompany();
            dstCompany.tblCompanyDataTable tblCompany = new dstCompany.tblCompanyDataTable();
            string strXMLFileName = "";
            string strXML = "";
            // Collects messages from the audit XML store; they are converted into rlsBLLError
            // after each store call.
            List<clsMessage> lsSharedMessage = new List<clsMessage>();
            clsBLLMessage clsBLLMessage = new clsBLLMessage();
            dstxPapdis.vwPapdisDataTable tblPapdis = new dstxPapdis.vwPapdisDataTable();
            // Stays MembershipAndContributions unless the file type is membership-only or
            // contributions-only, which narrows it below.
            PensionSyncSubmissionType enmPensionSyncsubmissionType = PensionSyncSubmissionType.MembershipAndContributions;

            try
            {
                // The intermediary id depends on test mode; without it nothing is created,
                // submitted or saved, and one warning is added.
                blnSuccess = GetIntermediaryId(vblnTestMode, ref strIntermediaryId);

                if (!blnSuccess)
                {
                    clsBLLMessage.MessageDescription = "An Intermediary account has not been created and is required prior to submission.";
                    clsBLLMessage.MessageLocation = "";
                    clsBLLMessage.MessageTitle = "Pension Submission Error";
                    clsBLLMessage.MessageType = clsEnum.enmMessageType.Warning;

                    rlsBLLError.Add(clsBLLMessage);

                    blnSuccess = false;
                }
                else
                {
                    // Always true here, since this else branch is only reached when
                    // GetIntermediaryId succeeded.
                    if (blnSuccess)
                    {
                        // Test mode selects the sandbox host, otherwise the live host; each host
                        // has three endpoints. For example, PayPeriodContributions with
                        // vblnTestMode false gives the live member contribution endpoint and
                        // submission type Contribution.
                        if (vblnTestMode)
                        {
                            if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
                            {
                                strRequestURI = "https://sandboxapi.pensionsync.com/api/membermaintenance/";
                                enmPensionSyncsubmissionType = PensionSyncSubmissionType.Membership;
                            }
                            else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
                            {
                                strRequestURI = "https://sandboxapi.pensionsync.com/api/membercontribution/";
                                enmPensionSyncsubmissionType = PensionSyncSubmissionType.Contribution;
                            }
                            else
                            {
                                // Any file type other than the two single-purpose ones falls to
                                // the combined endpoint, and the submission type keeps its
                                // MembershipAndContributions default.
                                strRequestURI = "https://sandboxapi.pensionsync.com/api/membermaintenance_and_contributions/";
                            }
                        }
                        else
                        {
                            if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
                            {
                                strRequestURI = "https://api.pensionsync.com/api/membermaintenance/";
                                enmPensionSyncsubmissionType = PensionSyncSubmissionType.Membership;
                            }
                            else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
                            {
                                strRequestURI = "https://api.pensionsync.com/api/membercontribution/";
                                enmPensionSyncsubmissionType = PensionSyncSubmissionType.Contribution;
                            }
                            else
                            {
                                strRequestURI = "https://api.pensionsync.com/api/membermaintenance_and_contributions/";
                            }
                        }

                        // Fills the in-memory row, including a new document id that is passed to
                        // the submit step below. The result is overwritten by the submit step when
                        // the company loads.
                        blnSuccess = CreatePensionSyncTransaction(venmPensionSyncDestination, venmPensionFileType, enmPensionSyncsubmissionType, strRequestURI, ref drPensionSyncTransaction);

                        // CreatePensionSyncTransaction sets these two columns to 0, so they must
                        // be assigned after it. The tax period stored is the end of the range; for
                        // periods 3 to 5 it is 5.
                        drPensionSyncTransaction.lngFKLUPayFrequency = vintFKLUPayFrequency;
                        drPensionSyncTransaction.lngTaxPeriod = vintPayPeriodTo;

                        // The submission only runs when the company row loads. The company name is
                        // used both as the message location and for the audit XML.
                        if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
                        {
                            // Stored on the instance before the submit call, so the company's duty
                            // start date is in place for the rest of this submission.
                            dtmCompanyStagingDate = tblCompany[0].dtmDutyStart;

                            // The submit helper returns the XML it built in strXML and
                            // PensionSync's response text in strOutput. It also fills tblPapdis
                            // with the rows it sent, which the leaver and pay link steps below
                            // use.
                            blnSuccess = SubmitPASSForPeriodRangeToPensionSync(vintPayPeriodFrom, vintPayPeriodTo, vintPKCompany, vintFKLUPayFrequency, vintBeneficiary, venmPensionFileType, venmPensionSyncDestination, strIntermediaryId, vblnDoNotDeliver, strRequestURI, drPensionSyncTransaction.strDocumentId, vintPKPensionFund, "Company: " + tblCompany[0].strCompanyName, ref strXML, ref strOutput, ref rlsBLLError, ref tblPapdis);
                        }

                        if (blnSuccess)
                        {
                            // The response text is read as XML into objResponse; its job id and
                            // its completion, status and stage fields drive the steps below.
                            XmlSerializer serializer = new XmlSerializer(typeof(NorteTor.PensionSync.clsPensionSyncMemberAndContributionResponse));

                            using (System.IO.TextReader reader = new System.IO.StringReader(strOutput))
                            {
                                objResponse = (clsPensionSyncMemberAndContributionResponse)serializer.Deserialize(reader);
                            }

                            // The transaction must be stored before anything references it. On
                            // failure the method returns false at once, skipping the leaver, pay
                            // link, audit and update steps.
                            blnSuccess = SavePensionSyncTransaction(vintPKCompany, ref rintPKPensionSyncTransaction, ref drPensionSyncTransaction, ref rlsBLLError);

                            if (!blnSuccess)
                            {
                                return false;
                            }

                            // A failure in any of the steps below is kept, so the value returned
                            // in the end is false if any of them failed, including the final
                            // UpdatePensionSyncTransaction.
                            blnSuccess = SetLeaverSubmissionTransactionId(rintPKPensionSyncTransaction, tblPapdis, ref rlsBLLError);

                            // Filters for the range-based contributions lookup used by
                            // SavePayLinkRecordByPeriodRange; they carry the company, pay
                            // frequency, period range, beneficiary and fund.
                            clsPapdisFilters objPapdisFilters = new clsPapdisFilters(vintPKCompany, vintFKLUPayFrequency, 0, vintPayPeriodFrom, vintPayPeriodTo, vintBeneficiary, vintPKPensionFund);

                            // Pay links take the transaction key from drPensionSyncTransaction
                            // after it was passed by ref to the save. Statuses are only updated
                            // when the response shows 100 percent completion, status "Completed"
                            // and stage "Delivery", all compared exactly. Any other response
                            // leaves them unchanged. The result of the status update is not used.
                            if (SavePayLinkRecordByPeriodRange(tblPapdis, objPapdisFilters, drPensionSyncTransaction, venmPensionSyncDestination, ref rlsBLLError))
                            {
                                if (objResponse.intPercentageCompletion == 100 && objResponse.strStatus == "Completed" && objResponse.strStage == "Delivery")
                                {
                                    UpdateMembershipAndContributionStatus(drPensionSyncTransaction.lngPKPensionSyncTransaction, enmPensionSyncsubmissionType, ref rlsBLLError);
                                }
                            }
                            else
                            {
                                blnSuccess = false;
                            }

                            // The audit always records this XML as Successful here, even if a
                            // leaver or pay link step failed, and ties it to the saved transaction
                            // key.
                            objAudit.StorePensionSyncXML(tblCompany[0].strCompanyName, enmPensionSyncsubmissionType, "", vintPayPeriodTo, GalneRen.Payroll.Enums.SubmissionStatus.Successful, false, rintPKPensionSyncTransaction, strXML, ref strXMLFileName, ref lsSharedMessage);

                            // The return value of the conversion is combined with blnSuccess, so
                            // the result of the pay link step is kept here.
                            blnSuccess = clsBLLMessage.ConvertSharedMessageToBLLMessage(lsSharedMessage, ref rlsBLLError) && blnSuccess;

                            // The job id is put on the row before the final update so that
                            // UpdatePensionSyncTransaction receives it.
                            rstrJobId = objResponse.strJobId;
                            drPensionSyncTransaction.strJobId = rstrJobId;

                            // The update is the left operand of the && so it always runs. With the
                            // operands swapped, an earlier failure would skip it and the job id
                            // and response would not be recorded.
                            blnSuccess = UpdatePensionSyncTransaction(drPensionSyncTransaction, objResponse, ref rlsBLLError) && blnSuccess;
                        }
                        else
                        {
                            // Failure branch: the transaction is updated from the empty response,
                            // and pay links are saved through the four-argument overload only if
                            // that update succeeds. SavePensionSyncTransaction is not called here,
                            // so rintPKPensionSyncTransaction keeps the value the caller passed in
                            // when the audit below uses it.
                            if (UpdatePensionSyncTransaction(drPensionSyncTransaction, objResponse, ref rlsBLLError))
                            {
                                SavePayLinkRecord(tblPapdis, drPensionSyncTransaction, venmPensionSyncDestination, ref rlsBLLError);
                            }

                            // An empty strXML means no XML was produced, so there is nothing to
                            // audit. The company row is reloaded because the earlier load may have
                            // failed. The converted messages' result is ignored, since blnSuccess
                            // is already false in this branch.
                            if (strXML != "")
                            {
                                if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
                                {
                                    objAudit.StorePensionSyncXML(tblCompany[0].strCompanyName, enmPensionSyncsubmissionType, "", vintPayPeriodTo, GalneRen.Payroll.Enums.SubmissionStatus.Failed, false, rintPKPensionSyncTransaction, strXML, ref strXMLFileName, ref lsSharedMessage);
                                    clsBLLMessage.ConvertSharedMessageToBLLMessage(lsSharedMessage, ref rlsBLLError);
                                }
                            }
                        }
                    }
                }                                
            }
            catch (Exception ex)
            {
                // The exception is rethrown, so this false is never returned to the caller.
                blnSuccess = false;

                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same flow as the period range method, but for a single pay period and with the fund and
        /// last paid period table passed to SubmitPASSToPensionSyncMultiplePensions. Pay links are
        /// saved through the five-argument SavePayLinkRecord, whose contributions lookup is not
        /// range-based. On success, rintPKPensionSyncTransaction and rstrJobId receive the saved
        /// key and the response's job id.
        /// </summary>
        public Boolean SubmitMembershipAndContributionsToPensionSyncMultiplePensions(dstxPensionFundAndLastPaidPeriod.vwPensionFundAndLastPaidTaxPeriodDataTable vdtPensionFundAndLastPaidPeriod, int vintPKCompany, int vintPayPeriod, int vintFKLUPayFrequency, int vintBeneficiary, PensionSyncDestination venmPensionSyncDestination, PensionFileSubmissionType venmPensionFileType, int vintPKPensionFund, Boolean vblnTestMode, Boolean vblnDoNotDeliver, ref int rintPKPensionSyncTransaction, ref string rstrJobId, ref List<clsBLLMessage> rlsBLLError)
        {
            Boolean blnSuccess = true;

            String strRequestURI = "";
            string strOutput = "";
            string strIntermediaryId = "";
            clsGeneric objGeneric = new GalneRen.clsGeneric();
            clsConfiguration objConfiguration = new clsConfiguration();
            clsPensionSyncMemberAndContributionResponse objResponse = new clsPensionSyncMemberAndContributionResponse();
            dstPensionSyncTransaction.tblPensionSyncTransactionDataTable tblPensionSyncTransaction = new dstPensionSyncTransaction.tblPensionSyncTransactionDataTable();
            dstPensionSyncTransaction.tblPensionSyncTransactionRow drPensionSyncTransaction = (dstPensionSyncTransaction.tblPensionSyncTransactionRow)tblPensionSyncTransaction.NewRow();
            GalneRen.Payroll.clsAudit objAudit = new GalneRen.Payroll.clsAudit();

            clsCompany objCompany = new BRASAVEL.clsCompany();
            dstCompany.tblCompanyDataTable tblCompany = new dstCompany.tblCompanyDataTable();
            string strXMLFileName = "";
            string strXML = "";
            List<clsMessage> lsSharedMessage = new List<clsMessage>();
            clsBLLMessage clsBLLMessage = new clsBLLMessage();
            dstxPapdis.vwPapdisDataTable tblPapdis = new dstxPapdis.vwPapdisDataTable();
            PensionSyncSubmissionType enmPensionSyncsubmissionType = PensionSyncSubmissionType.MembershipAndContributions;

            try
            {
                // As in the range method, a missing intermediary id adds one warning and stops
                // before any transaction row is built.
                blnSuccess = GetIntermediaryId(vblnTestMode, ref strIntermediaryId);

                if (!blnSuccess)
                {
                    clsBLLMessage.MessageDescription = "An Intermediary account has not been created and is required prior to submission.";
                    clsBLLMessage.MessageLocation = "";
                    clsBLLMessage.MessageTitle = "Pension Submission Error";
                    clsBLLMessage.MessageType = clsEnum.enmMessageType.Warning;

                    rlsBLLError.Add(clsBLLMessage);

                    blnSuccess = false;
                }
                else
                {
                    if (blnSuccess)
                    {
                        // Endpoint and submission type choice is identical to the range method;
                        // for example, PayPeriodMemberShip in test mode gives the sandbox member
                        // maintenance endpoint and type Membership.
                        if (vblnTestMode)
                        {
                            if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
                            {
                                strRequestURI = "https://sandboxapi.pensionsync.com/api/membermaintenance/";
                                enmPensionSyncsubmissionType = PensionSyncSubmissionType.Membership;
                            }
                            else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
                            {
                                strRequestURI = "https://sandboxapi.pensionsync.com/api/membercontribution/";
                                enmPensionSyncsubmissionType = PensionSyncSubmissionType.Contribution;
                            }
                            else
                            {
                                strRequestURI = "https://sandboxapi.pensionsync.com/api/membermaintenance_and_contributions/";
                            }
                        }
                        else
                        {
                            if (venmPensionFileType == PensionFileSubmissionType.PayPeriodMemberShip)
                            {
                                strRequestURI = "https://api.pensionsync.com/api/membermaintenance/";
                                enmPensionSyncsubmissionType = PensionSyncSubmissionType.Membership;
                            }
                            else if (venmPensionFileType == PensionFileSubmissionType.PayPeriodContributions)
                            {
                                strRequestURI = "https://api.pensionsync.com/api/membercontribution/";
                                enmPensionSyncsubmissionType = PensionSyncSubmissionType.Contribution;
                            }
                            else
                            {
                                strRequestURI = "https://api.pensionsync.com/api/membermaintenance_and_contributions/";
                            }
                        }

                        // Fills the in-memory row with defaults and a new document id; the pay
                        // frequency and tax period zeroed there are set just below.
                        blnSuccess = CreatePensionSyncTransaction(venmPensionSyncDestination, venmPensionFileType, enmPensionSyncsubmissionType, strRequestURI, ref drPensionSyncTransaction);

                        drPensionSyncTransaction.lngFKLUPayFrequency = vintFKLUPayFrequency;
                        // The single pay period is both the tax period stored on the transaction
                        // and the period submitted.
                        drPensionSyncTransaction.lngTaxPeriod = vintPayPeriod;

                        if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
                        {
                            dtmCompanyStagingDate = tblCompany[0].dtmDutyStart;

                            // Submits using the fund and last paid period table; strXML, strOutput
                            // and tblPapdis come back from this call for the steps below.
                            blnSuccess = SubmitPASSToPensionSyncMultiplePensions(vdtPensionFundAndLastPaidPeriod, vintPayPeriod, vintPKCompany, vintFKLUPayFrequency, vintBeneficiary, venmPensionFileType, venmPensionSyncDestination, strIntermediaryId, vblnDoNotDeliver, strRequestURI, drPensionSyncTransaction.strDocumentId, vintPKPensionFund,  "Company: " + tblCompany[0].strCompanyName, ref strXML, ref strOutput, ref rlsBLLError, ref tblPapdis);
                        }

                        if (blnSuccess)
                        {
                            XmlSerializer serializer = new XmlSerializer(typeof(NorteTor.PensionSync.clsPensionSyncMemberAndContributionResponse));

                            using (System.IO.TextReader reader = new System.IO.StringReader(strOutput))
                            {
                                objResponse = (clsPensionSyncMemberAndContributionResponse)serializer.Deserialize(reader);
                            }

                            // As in the range method, a failed save returns false immediately and
                            // none of the later steps run.
                            blnSuccess = SavePensionSyncTransaction(vintPKCompany, ref rintPKPensionSyncTransaction, ref drPensionSyncTransaction, ref rlsBLLError);

                            if (!blnSuccess)
                            {
                                return false;
                            }

                            // A failure in any of the steps below is kept, so the value returned
                            // in the end is false if any of them failed, including the final
                            // UpdatePensionSyncTransaction.
                            blnSuccess = SetLeaverSubmissionTransactionId(rintPKPensionSyncTransaction, tblPapdis, ref rlsBLLError);

                            // Both the from and to periods of the filter are the single pay
                            // period, so the lookup covers exactly that period.
                            clsPapdisFilters objPapdisFilters = new clsPapdisFilters(vintPKCompany, vintFKLUPayFrequency, vintPayPeriod, vintPayPeriod, vintBeneficiary, vintPKPensionFund);

                            // The completed-delivery check is the same exact three-field match as
                            // in the range method; the status update's result is not used.
                            if (SavePayLinkRecord(tblPapdis, objPapdisFilters, drPensionSyncTransaction, venmPensionSyncDestination, ref rlsBLLError))
                            {
                                if (objResponse.intPercentageCompletion == 100 && objResponse.strStatus == "Completed" && objResponse.strStage == "Delivery")
                                {
                                    UpdateMembershipAndContributionStatus(drPensionSyncTransaction.lngPKPensionSyncTransaction, enmPensionSyncsubmissionType, ref rlsBLLError);
                                }
                            }
                            else
                            {
                                blnSuccess = false;
                            }
  
                            // The XML is audited as Successful against the saved transaction key,
                            // whatever the pay link step returned.
                            objAudit.StorePensionSyncXML(tblCompany[0].strCompanyName, enmPensionSyncsubmissionType, "", vintPayPeriod, GalneRen.Payroll.Enums.SubmissionStatus.Successful, false, rintPKPensionSyncTransaction, strXML, ref strXMLFileName, ref lsSharedMessage);

                            blnSuccess = clsBLLMessage.ConvertSharedMessageToBLLMessage(lsSharedMessage, ref rlsBLLError) && blnSuccess;

                            // Set on the row before the update below so the job id is stored with
                            // the transaction.
                            rstrJobId = objResponse.strJobId;
                            drPensionSyncTransaction.strJobId = rstrJobId;

                            // Called before the && so the update always runs and an earlier false
                            // is still kept in the result.
                            blnSuccess = UpdatePensionSyncTransaction(drPensionSyncTransaction, objResponse, ref rlsBLLError) && blnSuccess;
                        }
                        else
                        {
                            // With no successful submission, objResponse is still the empty
                            // instance created at the start when the transaction is updated here.
                            if (UpdatePensionSyncTransaction(drPensionSyncTransaction, objResponse, ref rlsBLLError))
                            {
                                SavePayLinkRecord(tblPapdis, drPensionSyncTransaction, venmPensionSyncDestination, ref rlsBLLError);
                            }

                            // An empty strXML means nothing was generated to audit; otherwise the
                            // XML is stored as Failed after reloading the company.
                            if (strXML != "")
                            {
                                if (objCompany.GetCompanyRow(vintPKCompany, ref tblCompany))
                                {
                                    objAudit.StorePensionSyncXML(tblCompany[0].strCompanyName, enmPensionSyncsubmissionType, "", vintPayPeriod, GalneRen.Payroll.Enums.SubmissionStatus.Failed, false, rintPKPensionSyncTransaction, strXML, ref strXMLFileName, ref lsSharedMessage);
                                    clsBLLMessage.ConvertSharedMessageToBLLMessage(lsSharedMessage, ref rlsBLLError);
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Never returned, because the exception is rethrown on the next line.
                blnSuccess = false;

                throw ex;
            }

            return blnSuccess;
        }
               
        #endregion

        #region "Private Methods"

        /// <summary>
        /// Store pay to pensionsync transaction table records for each record sent.
        /// </summary>        
        private Boolean SavePayLinkRecord(dstxPapdis.vwPapdisDataTable vdtPapdis, dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, PensionSyncDestination venmPensionSyncDestination, ref List<clsBLLMessage> rlsBLLError)
        {
            // Starts true and only turns false on a failed save, so an empty table or an excluded
            // destination returns true with nothing written.
            Boolean blnSuccess = true;

            // Link rows are created from this table but never added to it; each is passed straight
            // to SaveRow.
            dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable tblPensionSyncSubmissionPayLink = new dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable();
            clsPensionSyncSubmissionPayLink objPensionSyncSubmissionPayLink = new BRASAVEL.clsPensionSyncSubmissionPayLink();
            dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow rowPensionSyncSubmissionPayLink;
            clsPensionFund objPensionFund = new clsPensionFund();

            // Receives the new key from each SaveRow call; the value is not used afterwards.
            int intPrimaryKey = 0;

            // No links are written when the destination is PensionProvider, None or
            // PensionSyncAdmin. For any other destination, one link row per Papdis row pairs its
            // pay key with the transaction key. A failed save sets false but the loop continues,
            // so later rows are still saved.
            if (!((int)venmPensionSyncDestination == (int)PensionSyncDestination.PensionProvider ||
                (int)venmPensionSyncDestination == (int)PensionSyncDestination.None ||
                venmPensionSyncDestination == PensionSyncDestination.PensionSyncAdmin))
            {
                foreach (dstxPapdis.vwPapdisRow rowPapdis in vdtPapdis.Rows)
                {
                    rowPensionSyncSubmissionPayLink = (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow)tblPensionSyncSubmissionPayLink.NewRow();

                    rowPensionSyncSubmissionPayLink.lngFKPay = rowPapdis.lngPKPay;
                    rowPensionSyncSubmissionPayLink.lngFKPensionSyncTransaction = vdrPensionSyncTransaction.lngPKPensionSyncTransaction;

                    if (!objPensionSyncSubmissionPayLink.SaveRow(rowPensionSyncSubmissionPayLink, ref intPrimaryKey, ref rlsBLLError))
                    {
                        blnSuccess = false;
                    }
                }
            }
            
            return blnSuccess;
        }

        /// <summary>
        /// Store pay to pensionsync transaction table records for each record sent.
        /// </summary>        
        private Boolean SavePayLinkRecordByPeriodRange(dstxPapdis.vwPapdisDataTable vdtPapdis, clsPapdisFilters vobjPapdisFilters, dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, PensionSyncDestination venmPensionSyncDestination, ref List<clsBLLMessage> rlsBLLError)
        {
            // Returns true when nothing needs linking or every link saves; false if the
            // contributions lookup fails or any single save fails.
            Boolean blnSuccess = true;

            dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable tblPensionSyncSubmissionPayLink = new dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable();
            clsPensionSyncSubmissionPayLink objPensionSyncSubmissionPayLink = new BRASAVEL.clsPensionSyncSubmissionPayLink();
            dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow rowPensionSyncSubmissionPayLink;
            clsPensionFund objPensionFund = new clsPensionFund();
            
            Int32 intPrimaryKey = 0;
            
            // Same destination exclusion as the other overloads: PensionProvider, None and
            // PensionSyncAdmin write nothing and return true.
            if (!((int)venmPensionSyncDestination == (int)PensionSyncDestination.PensionProvider ||
                (int)venmPensionSyncDestination == (int)PensionSyncDestination.None ||
                venmPensionSyncDestination == PensionSyncDestination.PensionSyncAdmin))
            {
                // Because None is already excluded above, only Employer can satisfy this test. For
                // an Employer contribution transaction the links come from a fresh lookup of every
                // contribution in the filtered period range not yet submitted through the API.
                // Other cases link the rows of vdtPapdis. For example, Employer with message type
                // Membership uses vdtPapdis.
                if ((venmPensionSyncDestination == PensionSyncDestination.Employer || venmPensionSyncDestination == PensionSyncDestination.None) && vdrPensionSyncTransaction.lngenmMessageType == (int)PensionSyncSubmissionType.Contribution)
                {
                    dstxPapdis.vwPapdisDataTable tblPapdisContributions = new dstxPapdis.vwPapdisDataTable();

                    // If the lookup fails, no links are written and the method returns false.
                    if (objPensionFund.GetPapdisAllContributionsNotSubmittedThroughAPIByPeriodRangeNoGrouping(vobjPapdisFilters, ref tblPapdisContributions))
                    {
                        foreach (dstxPapdis.vwPapdisRow rowPapdis in tblPapdisContributions.Rows)
                        {
                            rowPensionSyncSubmissionPayLink = (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow)tblPensionSyncSubmissionPayLink.NewRow();

                            rowPensionSyncSubmissionPayLink.lngFKPay = rowPapdis.lngPKPay;
                            rowPensionSyncSubmissionPayLink.lngFKPensionSyncTransaction = vdrPensionSyncTransaction.lngPKPensionSyncTransaction;

                            if (!objPensionSyncSubmissionPayLink.SaveRow(rowPensionSyncSubmissionPayLink, ref intPrimaryKey, ref rlsBLLError))
                            {
                                blnSuccess = false;
                            }
                        }
                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }
                else
                {
                    // One link per submitted Papdis row; a failed save marks the result false
                    // without stopping the loop.
                    foreach (dstxPapdis.vwPapdisRow rowPapdis in vdtPapdis.Rows)
                    {
                        rowPensionSyncSubmissionPayLink = (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow)tblPensionSyncSubmissionPayLink.NewRow();

                        rowPensionSyncSubmissionPayLink.lngFKPay = rowPapdis.lngPKPay;
                        rowPensionSyncSubmissionPayLink.lngFKPensionSyncTransaction = vdrPensionSyncTransaction.lngPKPensionSyncTransaction;

                        if (!objPensionSyncSubmissionPayLink.SaveRow(rowPensionSyncSubmissionPayLink, ref intPrimaryKey, ref rlsBLLError))
                        {
                            blnSuccess = false;
                        }
                    }
                }
            }

            return blnSuccess;
        }
        
        /// <summary>
        /// Same as the range overload but without the None test in the inner condition, and with
        /// the contributions lookup not restricted to a period range. Only Employer destinations
        /// with a Contribution message type read from the database; others link vdtPapdis rows.
        /// Returns false if the lookup or any save fails.
        /// </summary>
        private Boolean SavePayLinkRecord(dstxPapdis.vwPapdisDataTable vdtPapdis, clsPapdisFilters vobjPapdisFilters, dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, PensionSyncDestination venmPensionSyncDestination, ref List<clsBLLMessage> rlsBLLError)
        {
            Boolean blnSuccess = true;

            dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable tblPensionSyncSubmissionPayLink = new dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable();
            clsPensionSyncSubmissionPayLink objPensionSyncSubmissionPayLink = new BRASAVEL.clsPensionSyncSubmissionPayLink();
            dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow rowPensionSyncSubmissionPayLink;
            clsPensionFund objPensionFund = new clsPensionFund();

            Int32 intPrimaryKey = 0;

            if (!((int)venmPensionSyncDestination == (int)PensionSyncDestination.PensionProvider ||
                (int)venmPensionSyncDestination == (int)PensionSyncDestination.None ||
                venmPensionSyncDestination == PensionSyncDestination.PensionSyncAdmin))
            {
                if (venmPensionSyncDestination == PensionSyncDestination.Employer && vdrPensionSyncTransaction.lngenmMessageType == (int)PensionSyncSubmissionType.Contribution)
                {
                    dstxPapdis.vwPapdisDataTable tblPapdisContributions = new dstxPapdis.vwPapdisDataTable();

                    // A failed lookup writes no links and makes the method return false.
                    if (objPensionFund.GetPapdisAllContributionsNotSubmittedThroughAPINoGrouping(vobjPapdisFilters, ref tblPapdisContributions))
                    {
                        foreach (dstxPapdis.vwPapdisRow rowPapdis in tblPapdisContributions.Rows)
                        {
                            rowPensionSyncSubmissionPayLink = (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow)tblPensionSyncSubmissionPayLink.NewRow();

                            rowPensionSyncSubmissionPayLink.lngFKPay = rowPapdis.lngPKPay;
                            rowPensionSyncSubmissionPayLink.lngFKPensionSyncTransaction = vdrPensionSyncTransaction.lngPKPensionSyncTransaction;

                            if (!objPensionSyncSubmissionPayLink.SaveRow(rowPensionSyncSubmissionPayLink, ref intPrimaryKey, ref rlsBLLError))
                            {
                                blnSuccess = false;
                            }
                        }
                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }
                else
                {
                    // Each remaining save is still attempted after a failure, so partial link sets
                    // are possible when false is returned.
                    foreach (dstxPapdis.vwPapdisRow rowPapdis in vdtPapdis.Rows)
                    {
                        rowPensionSyncSubmissionPayLink = (dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow)tblPensionSyncSubmissionPayLink.NewRow();

                        rowPensionSyncSubmissionPayLink.lngFKPay = rowPapdis.lngPKPay;
                        rowPensionSyncSubmissionPayLink.lngFKPensionSyncTransaction = vdrPensionSyncTransaction.lngPKPensionSyncTransaction;

                        if (!objPensionSyncSubmissionPayLink.SaveRow(rowPensionSyncSubmissionPayLink, ref intPrimaryKey, ref rlsBLLError))
                        {
                            blnSuccess = false;
                        }
                    }
                }
            }

            return blnSuccess;
        }

        /// <summary>
        /// Maps the submission type to the success-status updates it needs. Membership updates only
        /// the membership status and Contribution only the contribution status. LeaversAndBenefits
        /// changes nothing and returns true. MembershipAndContributions and any other type update
        /// both.
        /// </summary>
        private Boolean UpdateMembershipAndContributionStatus(int vintPKPensionSyncTransaction, PensionSyncSubmissionType venmPensionSyncsubmissionType, ref List<clsBLLMessage> rlsBLLError)
        {
            Boolean blnSuccess = true;

            clsPensionSyncTransaction clsPensionSyncTransaction = new clsPensionSyncTransaction();
            clsBLLMessage clsBLLMessage = new clsBLLMessage();
                        
            // When both updates run, the value returned is the result of the contribution update,
            // the second call.
            if (venmPensionSyncsubmissionType == PensionSyncSubmissionType.MembershipAndContributions)                            
            {
                blnSuccess = clsPensionSyncTransaction.UpdatePensionSyncMembershipSubmissionSuccessStatus(vintPKPensionSyncTransaction);
                blnSuccess = clsPensionSyncTransaction.UpdatePensionSyncContributionSubmissionSuccessStatus(vintPKPensionSyncTransaction);
            }
            else if (venmPensionSyncsubmissionType == PensionSyncSubmissionType.Membership)
            {
                blnSuccess = clsPensionSyncTransaction.UpdatePensionSyncMembershipSubmissionSuccessStatus(vintPKPensionSyncTransaction);
            }
            else if (venmPensionSyncsubmissionType == PensionSyncSubmissionType.Contribution)
            {
                blnSuccess = clsPensionSyncTransaction.UpdatePensionSyncContributionSubmissionSuccessStatus(vintPKPensionSyncTransaction);
            }
            else if (venmPensionSyncsubmissionType == PensionSyncSubmissionType.LeaversAndBenefits)
            {
                // No member or contribution status changes for leaver submissions.
            }
            else
            {
                blnSuccess = clsPensionSyncTransaction.UpdatePensionSyncMembershipSubmissionSuccessStatus(vintPKPensionSyncTransaction);
                blnSuccess = clsPensionSyncTransaction.UpdatePensionSyncContributionSubmissionSuccessStatus(vintPKPensionSyncTransaction);
            }

            return blnSuccess;
        }
               
        /// <summary>
        /// Fills every column of the given in-memory row with starting values. Both dates are set
        /// to now and the status to Pending, with a new document id, the request URI and the enum
        /// values as ints. All other columns are zero or empty. The row is not added to a table or
        /// saved here. Returns true unless an assignment throws, in which case the exception is
        /// rethrown.
        /// </summary>
        private Boolean CreatePensionSyncTransaction(PensionSyncDestination venmPensionSyncDestination, PensionFileSubmissionType venmPensionFileSubmissionType, PensionSyncSubmissionType venmPensionSyncSubmissionType, String vstrRequestURI, ref dstPensionSyncTransaction.tblPensionSyncTransactionRow rdrPensionSyncTransaction)
        {
            Boolean blnSuccess = true;

            // A new GUID each call, so each transaction gets a distinct document id; ToString
            // gives the 36-character hyphenated form.
            Guid documentGuid = Guid.NewGuid();

            try
            {
                // Now is read twice, so the created and modified times can differ by a few ticks.
                rdrPensionSyncTransaction.dtmDateCreated = System.DateTime.Now;
                rdrPensionSyncTransaction.dtmDateModified = System.DateTime.Now;
                rdrPensionSyncTransaction.lngenmDestination = (int)venmPensionSyncDestination;
                rdrPensionSyncTransaction.lngenmFilesubmissionType = (int)venmPensionFileSubmissionType;
                // Every new transaction starts as Pending; later updates change the status.
                rdrPensionSyncTransaction.lngenmStatus = (int)GalneRen.Payroll.Enums.SubmissionStatus.Pending;
                rdrPensionSyncTransaction.strDocumentId = documentGuid.ToString();
                rdrPensionSyncTransaction.strRequestURI = vstrRequestURI;
                rdrPensionSyncTransaction.lngenmMessageType = (int)venmPensionSyncSubmissionType;
                // Zeroed here; the submit methods set pay frequency and tax period after this call
                // returns.
                rdrPensionSyncTransaction.lngFKLUPayFrequency = 0;
                rdrPensionSyncTransaction.lngTaxPeriod = 0;
                rdrPensionSyncTransaction.strErrorCode = "";
                rdrPensionSyncTransaction.strErrorMessage = "";
                rdrPensionSyncTransaction.strJobId = "";
                rdrPensionSyncTransaction.strXMLPath = "";                
                rdrPensionSyncTransaction.lngHttpStatusCode = 0;
                rdrPensionSyncTransaction.lngPercentageComplete = 0;
                rdrPensionSyncTransaction.strPensionSyncStage = "";
                rdrPensionSyncTransaction.strPensionSyncStatus = "";
                rdrPensionSyncTransaction.strResultsURI = "";
            }
            catch (Exception ex)
            {
                blnSuccess = false;

                // Rethrown to the caller, so the false set above is never returned.
                throw ex;
            }
            
            return blnSuccess;
        }

        #endregion
    }
}
