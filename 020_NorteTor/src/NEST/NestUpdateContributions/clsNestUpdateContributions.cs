/*
 * Builds an update-contributions request for one company, pay frequency, payment source and pay
 * period from payroll data, serializes it to XML, posts it to the NEST web service and records
 * what comes back. SubmitUpdateContributions calls CreateXML, which builds the header from company
 * and frequency lookups and one detail per contribution row through CreateXMLDetail, and calls
 * SubmitXML only if CreateXML returned true. SubmitXML branches on the X-NEST-STATUS response
 * header, stores a transaction, links the submitted pay rows to it and may wait and poll for the
 * final result. ProcessUpdateContributionsResponse then routes that result to
 * SetUpdateContributionsForSuccess or UpdateNestTransactionUpdateContributionsError, and
 * PollUpdateContributions repeats the polling later from a stored acknowledgement ID. Every step
 * reports through one message list passed by ref, and strCompanyName is the only instance state.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml;
using System.Xml.Serialization;
using BRASAVEL;
using BRASAVEL.Functions;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using NorteTor.NEST.NestUpdateContributionsRequest;
using NorteTor.NEST.NestUpdateContributionsResponse;
using GalneRen.AutoEnrolment.Enums;
using GalneRen.Generic;
using GalneRen.Generic.Enums;
using GalneRen.Payroll.Enums;
using GalneRen.Pensions.Enums;
using Constants = GalneRen.Generic.Constants;
using FrequencyValue = NorteTor.NEST.NESTRetrieveSchedulesResponse.FrequencyValue;
using PaymentType = NorteTor.NEST.NESTRetrieveSchedulesResponse.PaymentType;
using FrequencyType = NorteTor.NEST.NESTRetrieveSchedulesResponse.FrequencyType;
using YorNType = NorteTor.NEST.NestUpdateContributionsRequest.YorNType;
using ContributionReasonType = NorteTor.NEST.NestUpdateContributionsRequest.ContributionReasonType;

namespace NorteTor.NEST.NestUpdateContributions
{
    using clsNestHelper = NorteTor.NEST.clsNestHelper.clsNestHelper;

    /// <summary>
    /// Instances hold no data between calls apart from strCompanyName, so a new instance can be
    /// made for each submission; SubmitXML itself creates a second instance only to collect
    /// namespace prefixes.
    /// </summary>
    public class clsNestUpdateContributions
    {
        #region Private Fields

        /// <summary>
        /// Filled by SubmitXML from the company key before any network call, and read only when a
        /// WebException is passed to HandleStatusCodeError; it stays empty until SubmitXML runs.
        /// </summary>
        private string strCompanyName = "";

        #endregion Private Fields

        #region Public Constructors

        public clsNestUpdateContributions()
        {
        }

        #endregion Public Constructors

        #region Public Methods

        /// <summary>
        /// Entry point for one submission. vlngTaxPeriod is handed to CreateXML as the pay period
        /// number and to SubmitXML for the transaction record. A false result means either that the
        /// request could not be built, in which case nothing is sent, or that sending or processing
        /// failed; in both cases the reasons are appended to rlsBLLError. vblnSupressResponseTime
        /// only controls whether the informational expected-response-time message is added.
        /// </summary>
        public bool SubmitUpdateContributions(int vlngTaxPeriod, int vlngPKCompany, int vlngFKLUPayFrequency, int lngFKPaymentSource, int lngFKBeneficiaryType, string vstrAuthEncString, bool vblnSupressResponseTime, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSubmissionSucceeded = true;

            UpdateContributionsRequest objUpdateContributions = new UpdateContributionsRequest();

            clsLUPayFrequency cLUPayFrequencyBLL = new clsLUPayFrequency();
            PayFrequency enmPayFrequency = PayFrequency.PayFrequencyMonthly;
            // The enum form of the frequency is needed only by SubmitXML when it stores the
            // transaction; it starts as monthly and GetEnumFromPK sets it from the lookup key by
            // ref.
            cLUPayFrequencyBLL.GetEnumFromPK(ref enmPayFrequency, vlngFKLUPayFrequency);

            // CreateXML fills objUpdateContributions by ref, so the same object that was built is
            // the one serialized and sent.
            if (CreateXML(vlngTaxPeriod, vlngPKCompany, vlngFKLUPayFrequency, lngFKPaymentSource, lngFKBeneficiaryType, ref rlsBLLError, ref objUpdateContributions))
            {
                blnSubmissionSucceeded = SubmitXML(objUpdateContributions,vlngPKCompany, vstrAuthEncString,
                                    vlngTaxPeriod, enmPayFrequency, vblnSupressResponseTime, ref rlsBLLError);
            }
            else
            {
                blnSubmissionSucceeded = false;
            }

            return blnSubmissionSucceeded;
        }

        #endregion Public Methods

        #region Private Methods

        /// <summary>
        /// Builds the whole request in one pass. A failed lookup sets the result to false but does
        /// not stop the method, so later steps still run and several error messages can be gathered
        /// from a single call. The request object is filled as far as the data allows even when the
        /// result is false. Any exception is rethrown to the caller.
        /// </summary>
        private bool CreateXML(int vlngPayPeriod, int vlngPKCompany, int vlngFKLUPayFrequency, int vlngFKPaymentSource, int vlngFKBeneficiaryType, ref List<clsBLLMessage> rlsBLLError, ref UpdateContributionsRequest robjUpdateContributions)
        {
            bool blnSubmissionSuccess = true;
            UCHeaderType objUCHeaderType = new UCHeaderType();
            EmployerType objEmployerType = new EmployerType();
            FrequencyValue objFrequencyValue = new FrequencyValue();
            PaymentType objPaymentType = new PaymentType();
            ScheduleHeaderBulkUpdateType objScheduleHeaderBulkUpdateType = new ScheduleHeaderBulkUpdateType();
            MemberContributionType objMemberContributionType = new MemberContributionType();
            List<MemberContributionType> objMemberContributionList = new List<MemberContributionType>();
            BRASAVEL.clsDynamicSQL cDynamicSQLBLL = new BRASAVEL.clsDynamicSQL();
            clsLUPayFrequency cLUPayFrequencyBLL = new clsLUPayFrequency();
            clsPension cPensionBLL = new clsPension();
            clsPaymentSource cPaymentSourceBLL = new clsPaymentSource();
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            string strBenefitType = "";
            string strPaymentSource = "";
            string strPayFreq = "";
            string strEmpReferenceNumber = "";
            Boolean blnMonthly = true;
            Boolean blnPRPAlignedToTaxMonth = true;
            Boolean blnTPRerror = false;
            DataTable tmpDataTable = new DataTable();
            DateTime startPayPeriod = default(DateTime);
            DateTime endPayPeriod = default(DateTime);
            DateTime dtmDueDate = Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmPayDate = Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            DateTime dtmSchemeJoinDate = Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            PayFrequency enmPayFrequency = PayFrequency.PayFrequencyMonthly;
            int intCntrControlNumber = 0;
            int intPKNestTransaction = 0;

            clsCompany cCompanyBLL = new clsCompany();
            dstCompany.tblCompanyDataTable CompanyDT = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow CompanyDR;

            clsPay cPayBLL = new clsPay();

            clsCompanyMonth cCompanyMonthBLL = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable CompanyMonthDT = new dstCompanyMonth.tblCompanyMonthDataTable();
            dstCompanyMonth.tblCompanyMonthRow CompanyMonthDR;

            clsCompanyWeek cCompanyWeekBLL = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable CompanyWeekDT = new dstCompanyWeek.tblCompanyWeekDataTable();
            dstCompanyWeek.tblCompanyWeekRow CompanyWeekDR;

            clsCompanyTwoWeek cCompanyTwoWeekBLL = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable CompanyTwoWeekDT = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            dstCompanyTwoWeek.tblCompanyTwoWeekRow CompanyTwoWeekDR;

            clsCompanyFourWeek cCompanyFourWeekBLL = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable CompanyFourWeekDT = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            dstCompanyFourWeek.tblCompanyFourWeekRow CompanyFourWeekDR;

            clsPensionFund cPensionFundBLL = new clsPensionFund();
            dstxSelectNESTContributions.spxSelectNESTContributionsDataTable AggregatedPensionsDataTable = new dstxSelectNESTContributions.spxSelectNESTContributionsDataTable();
            dstxSelectNESTContributions.spxSelectNESTContributionsRow AggregatedPensionsDataRow;

            int intMonthSelect = 0;
            FeatureSet enmFeatureSet = FeatureSet.Automatic;
            DateTime dtmPayTaxDate = Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            clsNestHelper cNestHelper = new clsNestHelper();

            FrequencyType enmPaymentFrequency = FrequencyType.Monthly;
            PayPeriodPRPType enmPRPDefinition = PayPeriodPRPType.PayPeriod;
            clsConfiguration cConfiguration = new clsConfiguration();

            try
            {
                // The helper receives rlsBLLError, so no message is added here when the employer
                // reference cannot be found; only the result is marked as failed.
                if (cNestHelper.GetNESTEmployerReferenceNumber(ref strEmpReferenceNumber, vlngPKCompany, ref rlsBLLError))
                {
                    objEmployerType.NESTEmployerReferenceNumber = strEmpReferenceNumber;
                }
                else
                {
                    blnSubmissionSuccess = false;
                }

                // The employer is attached to the header whether or not the reference lookup
                // succeeded.
                objUCHeaderType.Employer = objEmployerType;

                // The payment source name is put into the header before it is checked, so a
                // rejected name still appears in the built request.
                if (cPaymentSourceBLL.GetPaymentSourceFromPK(vlngFKPaymentSource, ref strPaymentSource))
                {
                    objPaymentType.PaymentSourceName = strPaymentSource;
                    // The comparison lowers the name first, so "(None)" or "(NONE)" is rejected in
                    // the same way as "(none)".
                    if (strPaymentSource.ToLower() == "(none)")
                    {
                        blnSubmissionSuccess = false;
                        objBLLMessage.MessageDescription = "Invalid Payment Source";
                        objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                        rlsBLLError.Add(objBLLMessage);
                    }
                }
                else
                {
                    blnSubmissionSuccess = false;
                    objBLLMessage.MessageDescription = "A pension payment source could not be found";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                }

                objUCHeaderType.PaymentSource = objPaymentType;

                // The text description read here decides the pay-date lookup further down, while
                // the enum read on the next line is kept separately.
                cLUPayFrequencyBLL.GetDescriptionFromPK(ref strPayFreq, vlngFKLUPayFrequency);
                cLUPayFrequencyBLL.GetEnumFromPK(ref enmPayFrequency, vlngFKLUPayFrequency);
                // The company's PRP settings fill blnPRPAlignedToTaxMonth and enmPRPDefinition by
                // ref; both feed the NEST frequency and the reference period calculation below.
                cNestHelper.GetCompanyPRPSettings(vlngPKCompany, ref blnPRPAlignedToTaxMonth,ref enmPRPDefinition);

                // The NEST frequency depends on both the frequency description and on whether the
                // PRP is aligned to the tax month, so the same payroll frequency can map to
                // different NEST values for different companies.
                cNestHelper.GetNESTPaymentFrequencyFromDescription(strPayFreq,blnPRPAlignedToTaxMonth,ref enmPaymentFrequency);

                objFrequencyValue.PaymentFrequency = enmPaymentFrequency;

                objUCHeaderType.Frequency = objFrequencyValue;

                // blnMonthly is simply the inverse of the alignment flag. It is used to choose
                // intMonthSelect, which GetPayReferencePeriod takes as an argument.
                blnMonthly = !blnPRPAlignedToTaxMonth;

                cCompanyBLL.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref intMonthSelect, blnMonthly);

                // The pay date is read from the company calendar table that matches the frequency
                // description. Only the exact strings "Weekly", "2-weekly" and "4-weekly" select
                // the week tables, and any other non-empty description falls through to the
                // monthly table. When a lookup returns true, the first row it returned is taken as
                // the period's row.
                if (strPayFreq != "")
                {
                    if (strPayFreq == "Weekly")
                    {
                        if (cCompanyWeekBLL.GetCompanyWeekByCompanyWeekNumber(ref CompanyWeekDT, vlngPKCompany, vlngPayPeriod))
                        {
                            CompanyWeekDR = (dstCompanyWeek.tblCompanyWeekRow)CompanyWeekDT.Rows[0];
                            dtmPayDate = CompanyWeekDR.dtmPayDate;
                        }
                        else
                        {
                            blnSubmissionSuccess = false;
                        }
                    }

                    else if (strPayFreq == "2-weekly")
                    {
                        if (cCompanyTwoWeekBLL.GetCompanyTwoWeekByCompanyWeekNumber(ref CompanyTwoWeekDT, vlngPKCompany, vlngPayPeriod))
                        {
                            CompanyTwoWeekDR = (dstCompanyTwoWeek.tblCompanyTwoWeekRow)CompanyTwoWeekDT.Rows[0];
                            dtmPayDate = CompanyTwoWeekDR.dtmPayDate;
                        }
                        else
                        {
                            blnSubmissionSuccess = false;
                        }
                    }

                    else if (strPayFreq == "4-weekly")
                    {
                        if (cCompanyFourWeekBLL.
                            GetCompanyFourWeekByCompanyWeekNumber(ref CompanyFourWeekDT, vlngPKCompany, vlngPayPeriod))
                        {
                            CompanyFourWeekDR = (dstCompanyFourWeek.tblCompanyFourWeekRow)CompanyFourWeekDT.Rows[0];
                            dtmPayDate = CompanyFourWeekDR.dtmPayDate;
                        }
                        else
                        {
                            blnSubmissionSuccess = false;
                        }
                    }

                    else
                    {
                        if (cCompanyMonthBLL.GetCompanyMonthByCompanyMonthNumber(ref CompanyMonthDT, vlngPKCompany, vlngPayPeriod))
                        {
                            CompanyMonthDR = (dstCompanyMonth.tblCompanyMonthRow)CompanyMonthDT.Rows[0];
                            dtmPayDate = CompanyMonthDR.dtmPayDate;
                        }
                        else
                        {
                            blnSubmissionSuccess = false;
                        }
                    }
                }
                else
                {
                    // With no frequency description, dtmPayDate keeps its default value and is
                    // still passed on to GetPayReferencePeriod below.
                    objBLLMessage.MessageDescription = "A payment frequency has not been specified.";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                    blnSubmissionSuccess = false;
                }

                // The pay reference period is derived from the pay date, the frequency key, the
                // period number, -1, intMonthSelect, the PRP definition and the company. The start
                // and end dates it fills by ref are also used afterwards for the due date and for
                // the ceased-members query.
                if (cPensionFundBLL.GetPayReferencePeriod(dtmPayDate, ref startPayPeriod, ref endPayPeriod,
                    vlngFKLUPayFrequency, vlngPayPeriod, -1, intMonthSelect,enmPRPDefinition,vlngPKCompany))
                {
                    // Setting the Specified flag makes XmlSerializer write the start date; when
                    // this branch is skipped, the element is left out of the XML.
                    objScheduleHeaderBulkUpdateType.EarningsPeriodStartDate = startPayPeriod;
                    objScheduleHeaderBulkUpdateType.EarningsPeriodStartDateSpecified = true;
                    objScheduleHeaderBulkUpdateType.EarningsPeriodEndDate = endPayPeriod;
                }
                else
                {
                    blnSubmissionSuccess = false;
                    objBLLMessage.MessageDescription = "There was an issue deriving the Pay Reference Period";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLError.Add(objBLLMessage);
                }

                // If the due date cannot be derived, no message is added and DueDateSpecified
                // stays false, so XmlSerializer omits DueDate from the request.
                if (cNestHelper.GetPaymentDueDate(startPayPeriod, endPayPeriod,
                    vlngPKCompany, ref dtmDueDate))
                {
                    objScheduleHeaderBulkUpdateType.DueDate = dtmDueDate;
                    objScheduleHeaderBulkUpdateType.DueDateSpecified = true;
                }

                objUCHeaderType.ScheduleAndBulkUpdateDetails = objScheduleHeaderBulkUpdateType;

                // The header is attached before the details are gathered, so it is present even if
                // no contribution rows are found.
                robjUpdateContributions.Header = objUCHeaderType;

                // The details come from two queries: the contributions for this pay period, and
                // the contributions for members who have ceased within the reference period. A row
                // from the first query is kept only when CreateXMLDetail returns true, which drops
                // members who opted out without an opt-out reference.
                if (cPensionFundBLL.GetNESTContributions(vlngPKCompany,vlngFKLUPayFrequency,vlngFKPaymentSource, 
                                                    vlngPayPeriod,ref AggregatedPensionsDataTable))
                {
                    foreach (dstxSelectNESTContributions.spxSelectNESTContributionsRow dr in AggregatedPensionsDataTable)
                    {
                        AggregatedPensionsDataRow = dr;

                        // A new detail object is created for every row, because each one is added
                        // to the list by reference.
                        objMemberContributionType = new MemberContributionType();

                        if (CreateXMLDetail(ref objMemberContributionType, AggregatedPensionsDataRow))
                        {
                            objMemberContributionList.Add(objMemberContributionType);
                        }
                    }

                    // The flag becomes true whenever the query itself returns true, even if the
                    // table holds no rows.
                    blnTPRerror = true;
                }

                // The ceased query is given a fresh table, so rows from the first query are not
                // iterated a second time.
                AggregatedPensionsDataTable = new dstxSelectNESTContributions.spxSelectNESTContributionsDataTable();

                if (cPensionFundBLL.GetNESTContributionsCeased(vlngPKCompany, vlngFKLUPayFrequency, vlngFKPaymentSource, startPayPeriod,endPayPeriod, ref AggregatedPensionsDataTable))
                {
                    foreach (dstxSelectNESTContributions.spxSelectNESTContributionsRow dr in AggregatedPensionsDataTable)
                    { 
                        AggregatedPensionsDataRow = dr;

                        objMemberContributionType = new MemberContributionType();

                        // Rows from the ceased query are added whatever CreateXMLDetail returns.
                        CreateXMLDetail(ref objMemberContributionType, AggregatedPensionsDataRow);
                        objMemberContributionList.Add(objMemberContributionType);
                    }

                    blnTPRerror = true;
                }

                // The "no employees" error is raised only when both queries return false. Because
                // of this, a true result from CreateXML always comes with Detail set, which
                // ReturnListOfUpdateContributionsEmployees relies on after sending.
                if (blnTPRerror == true)
                {
                    robjUpdateContributions.Detail = objMemberContributionList.ToArray();
                }
                else
                {
                    rlsBLLError.Add(new clsBLLMessage("", cCompanyBLL.GetCompanyName(vlngPKCompany),
                        "No employees with contributions this period could be found.", clsEnum.enmMessageType.Error));
                    blnSubmissionSuccess = false;
                }
            }

            catch (Exception ex)
            {
                // The exception is rethrown, so the caller gets the exception and no message is
                // added to rlsBLLError.
                blnSubmissionSuccess = false;
                throw ex;
            }

            return blnSubmissionSuccess;
        }

        /// <summary>
        /// Maps one contribution row to a member detail. UniqueRecordIdentifier carries the pay row
        /// key as text, and both SubmitXML and UpdateNestTransactionUpdateContributionsError parse
        /// it back to an int to link responses and errors to pay rows. The result is false only for
        /// an opted-out row without a reference; exceptions are rethrown.
        /// </summary>
        private bool CreateXMLDetail(ref MemberContributionType robjDetail, dstxSelectNESTContributions.spxSelectNESTContributionsRow vdrNestContributions)
        {
            bool blnSuccess = true;
            bool blnAddedContributionReason = false;
            ContributionDetailType objContributionDetailType = new ContributionDetailType();
            ContributionMemberDetailsType objContributionMemberDetailsType = new ContributionMemberDetailsType();
            ContributionReasonsRelatedFieldsType objContributionReasonsRelatedFieldsType = new ContributionReasonsRelatedFieldsType();
            OptOutDetails objOptOutDetails = new OptOutDetails();
            MemberEarningsType objMemberEarningsType = new MemberEarningsType();

            try
            {
                objContributionMemberDetailsType.Surname = vdrNestContributions.strSurname;
                objContributionMemberDetailsType.UniqueRecordIdentifier = vdrNestContributions.lngPKPay.ToString();

                // Exactly one identifier is set: the NI number when it is non-empty, otherwise
                // strIRPRNumber as the alternative unique ID.
                if (vdrNestContributions.strNINumber == "")
                {
                    objContributionMemberDetailsType.AlternativeUniqueId = vdrNestContributions.strIRPRNumber;
                }
                else
                {
                    objContributionMemberDetailsType.NINumber = vdrNestContributions.strNINumber;
                }

                // A contribution is written only when it is strictly positive; for zero or
                // negative amounts the Specified flag stays false and XmlSerializer leaves the
                // element out.
                if (vdrNestContributions.dblMPER > 0)
                {
                    objContributionDetailType.EmployerContributionSpecified = true;
                    objContributionDetailType.EmployerContribution = Convert.ToDecimal(vdrNestContributions.dblMPER);
                }
                else
                {
                    objContributionDetailType.EmployerContributionSpecified = false;
                }

                if (vdrNestContributions.dblMPEE > 0)
                {
                    objContributionDetailType.MemberContributionSpecified = true;
                    // The AVC value is added to the member contribution only when dblMPEE is
                    // positive. For example, dblMPEE 50 with dblEmpAVCValue 10 sends 60, while
                    // dblMPEE 0 with dblEmpAVCValue 10 sends no member contribution at all.
                    objContributionDetailType.MemberContribution = Convert.ToDecimal(vdrNestContributions.dblMPEE) + Convert.ToDecimal(vdrNestContributions.dblEmpAVCValue);              
                }
                else
                {
                    objContributionDetailType.MemberContributionSpecified = false;
                }

                // Negative pensionable pay is sent as zero earnings; for example, -25.00 becomes
                // 0.
                if (vdrNestContributions.dblEePensionablePay < 0)
                {
                    objContributionDetailType.PensionableEarnings = 0;
                }
                else
                {
                    objContributionDetailType.PensionableEarnings = Convert.ToDecimal(vdrNestContributions.dblEePensionablePay);
                }
      
                // The contribution reason is chosen in a fixed order: family-leave payments first,
                // then leaving or pension end, then zero pay, then opt-out. The first match wins,
                // so a row with SMP above zero that is also opted out gets only the family-leave
                // reason and no opt-out details.
                objContributionReasonsRelatedFieldsType.ReasonSpecified = false;

                if (vdrNestContributions.dblSMP > 0 || vdrNestContributions.dblOSPP > 0 || vdrNestContributions.dblSharedPL > 0 || vdrNestContributions.dblSAP > 0)
                {
                    objContributionReasonsRelatedFieldsType.ReasonSpecified = true;
                    objContributionReasonsRelatedFieldsType.Reason = ContributionReasonType.Item3;
                    // The family-leave earnings figure is the row's pensionable pay, converted
                    // straight to decimal.
                    objMemberEarningsType.EmployeeEarningsFamilyLeave = (decimal)vdrNestContributions.dblEePensionablePay;
                    objContributionReasonsRelatedFieldsType.MemberEarningsForFamilyLeave = objMemberEarningsType;

                    blnAddedContributionReason = true;
                }
                
                else if ((vdrNestContributions.dtmLeaveDate > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                        && vdrNestContributions.lngFKLUPayrollStatus == 2) || vdrNestContributions.dtmPensionEndDate > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    objContributionReasonsRelatedFieldsType.ReasonSpecified = true;
                    objContributionReasonsRelatedFieldsType.Reason = ContributionReasonType.Item1;
                   
                    blnAddedContributionReason = true;
                }

                else if (vdrNestContributions.dblEePensionablePay == 0)
                {
                    objContributionReasonsRelatedFieldsType.ReasonSpecified = true;
                    objContributionReasonsRelatedFieldsType.Reason = ContributionReasonType.Item5;

                    blnAddedContributionReason = true;
                }
  
                else if (vdrNestContributions.blnOptedOut == true)
                {
                    objContributionReasonsRelatedFieldsType.ReasonSpecified = true;
                    objContributionReasonsRelatedFieldsType.Reason = ContributionReasonType.Item9;
                    objOptOutDetails.OptOutNoticeReceivedInTime = YorNType.Y;
                    objOptOutDetails.OptOutReferenceNumber = vdrNestContributions.strOptoutRef;
                    objContributionReasonsRelatedFieldsType.OptOutDetails = objOptOutDetails;

                    if (vdrNestContributions.strOptoutRef == "")
                    {
                        blnSuccess = false;
                    }

                    blnAddedContributionReason = true;
                }

                robjDetail.Member = objContributionMemberDetailsType;
                robjDetail.Schedule = objContributionDetailType;
                
                // The reasons block is attached only when one of the branches matched; otherwise
                // the property stays unset and XmlSerializer writes nothing for it.
                if(blnAddedContributionReason)
                {
                    robjDetail.ContributionReasonsRelatedFields = objContributionReasonsRelatedFieldsType;
                }

            }

            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Serializes the request, posts it and handles the status returned in the response
        /// headers. On SUCCESS it records the transaction and pay links, then waits and polls for
        /// the final result only when the expected completion time qualifies; otherwise it returns
        /// true so that PollUpdateContributions can fetch the result later. HTTP error responses
        /// reach the WebException handler. If the header holds none of the three handled values,
        /// the result is the value returned by GetNESTURI.
        /// </summary>
        private bool SubmitXML(UpdateContributionsRequest vobjUpdateContributionsRequest, int vlngPKCompany, string vstrAuthEncString, int vlngTaxPeriod, PayFrequency venmPayFrequency, bool vblnSupressResponseTime, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSucess = true;
      
            string strUri = "";
            byte[] byteArray = new byte[0];
            UTF8Encoding encoding = new UTF8Encoding();
            string expectedResponse = "";
            object rsObjReponse = new object();
            string rsResult = "";

            List<int> lstEmployees = new List<int>();

            int intAcknowledgementId = 0;
            int intAckID;
            DateTime dtExpectedResult;
            int intPKNestTransaction = 0;

            clsNestHelper cNestHelper = new clsNestHelper();

            bool isLive = true;
            string strErrorMessage = "";
            string strDebugInfo = "";

            clsCompany cCompanyBLL = new clsCompany();
            try
            {
                // Stored in the field so that the WebException handler can name the company in its
                // error text.
                strCompanyName = cCompanyBLL.GetCompanyName(vlngPKCompany);

                blnSucess = cNestHelper.GetNESTURI(ref strUri);

                // The endpoint URI is also used below as the default namespace given to the
                // XmlSerializer.
                strUri = strUri + "update-contributions"; ;

                #region Generate Result XML 
                
                // The XML is written into a string, because the same text is sent, written to
                // debug output and stored with the transaction.
                StringWriter strAddressValidationStringWriter = new StringWriter();
                XmlWriter xw = XmlWriter.Create(strAddressValidationStringWriter);

                XmlSerializerNamespaces xsn = new XmlSerializerNamespaces();
                clsNestUpdateContributions cNestAddressValidation = new clsNestUpdateContributions();
                // The namespace prefixes have to be added before Serialize is called, since they
                // are passed into that call.
                cNestAddressValidation.AddUpdateContributionsNamespaces(ref xsn);

                XmlSerializer xs = new XmlSerializer(typeof(UpdateContributionsRequest), strUri);

                xs.Serialize(xw, vobjUpdateContributionsRequest, xsn);

                string strXML = strAddressValidationStringWriter.ToString(); 

                clsNestHelper.OutputDebugXML(strXML);
                                
                #endregion Generate Result XML

                #region Populate Web Request

                var request = (HttpWebRequest)WebRequest.Create(strUri);
                // CreateRequest sets up the POST with the authorisation string and fills byteArray
                // from strXML by ref; those bytes are the body written next.
                cNestHelper.CreateRequest("POST", strUri, ref strXML, ref request, ref byteArray, ref encoding, vstrAuthEncString);
                
                #endregion Populate Web Request

                using (Stream dataStream = request.GetRequestStream())
                {
                    dataStream.Write(byteArray, 0, byteArray.Length);
                }

                // HttpWebRequest.GetResponse throws a WebException for HTTP error status codes, so
                // the code below only sees responses that succeeded at the HTTP level.
                HttpWebResponse objResponse = (HttpWebResponse)request.GetResponse();
                clsNestHelper.OutputDebugXML(objResponse.ToString());

                // The using statement covers the whole if/else-if chain that follows, so the
                // response is disposed only after whichever branch runs.
                using (objResponse)

                if (objResponse.Headers["X-NEST-STATUS"] == "SUCCESS")
                {
                    // The acknowledgement ID comes from the X-ACKID header; errors stored earlier
                    // under that ID are cleared before the new transaction is recorded.
                    cNestHelper.ClearPreviousErrorsByAckID(Convert.ToInt32(objResponse.Headers["X-ACKID"]), ref rlsBLLError);

                    // InsertNestTransaction fills intPKNestTransaction by ref, and that key is
                    // needed to link each submitted pay row in the loop below.
                    cNestHelper.InsertNestTransaction(objResponse, vlngPKCompany, 2, 1, ref intPKNestTransaction,
                                                    vlngTaxPeriod, venmPayFrequency, strXML, ref rlsBLLError);

                    // The pay row keys are read back from the request's details, which is why
                    // CreateXMLDetail puts lngPKPay into UniqueRecordIdentifier.
                    ReturnListOfUpdateContributionsEmployees(vobjUpdateContributionsRequest, ref lstEmployees);

                    foreach (var item in lstEmployees)
                    {
                        cNestHelper.InsertNestSubmissionPayLink(item, intPKNestTransaction, ref rlsBLLError, ref intAcknowledgementId);
                    }

                    // The wait-and-poll sequence runs only when IsDateTimeWithinOneMinute returns
                    // true for the expected completion time given in the response.
                    dtExpectedResult = cNestHelper.GetExpectedCompletionTimeFromResponse(objResponse);

                    if (cNestHelper.IsDateTimeWithinOneMinute(dtExpectedResult, isLive))
                    {
                        cNestHelper.WaitTillExpectedCompletionTime(dtExpectedResult, isLive);

                        intAckID = Convert.ToInt32(objResponse.Headers["X-ACKID"]);

                        //Get the status from NEST
                        cNestHelper.GetStatus(intAckID, 2, ref rlsBLLError, ref rsResult, ref dtExpectedResult, ref intPKNestTransaction, vstrAuthEncString);

                        if (cNestHelper.IsDateTimeWithinOneMinute(dtExpectedResult, isLive))
                        {
                            cNestHelper.WaitTillExpectedCompletionTime(dtExpectedResult, isLive);//Wait again

                            //Get the full submission success/error response
                            XmlSerializer objUpdateContributionsSerializer = new XmlSerializer(typeof(UpdateContributionsResponse));

                            // GetResponse takes rsResult as input and also writes it back. It
                            // fills rsObjReponse with the deserialized response and
                            // expectedResponse with the status text that
                            // ProcessUpdateContributionsResponse uses to choose its branch.
                            if (cNestHelper.GetResponse( rsResult, ref rsResult, ref rsObjReponse, ref expectedResponse, vstrAuthEncString, objUpdateContributionsSerializer, intPKNestTransaction,ref strDebugInfo, ref rlsBLLError))
                            {
                                clsNestHelper.OutputDebugXML(strDebugInfo);

                                blnSucess = ProcessUpdateContributionsResponse(rsObjReponse, expectedResponse, intAckID, intPKNestTransaction, strDebugInfo, ref rlsBLLError);
                            }
                            else
                            {
                                blnSucess = false;
                            }
                        }
                        else
                        {
                            // The result is not yet available, so the submission counts as sent,
                            // and the caller is only told when to expect the response.
                            blnSucess = true;

                            if (!vblnSupressResponseTime)
                            {
                                rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtExpectedResult.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtExpectedResult.ToLocalTime().ToString("HH:MM"), clsEnum.enmMessageType.Success));
                            }
                        }
                    }
                    else
                    {
                        // The expected completion time did not qualify, so no polling is done now;
                        // the acknowledgement ID stored with the transaction lets
                        // PollUpdateContributions finish the job later.
                        blnSucess = true;

                        if (!vblnSupressResponseTime)
                        {
                            rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtExpectedResult.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtExpectedResult.ToLocalTime().ToString("HH:MM"), clsEnum.enmMessageType.Success));
                        }
                    }
                }
                else if (objResponse.Headers["X-NEST-STATUS"] == "FAILED")
                {
                    // A failed submission is still recorded as a transaction, with different
                    // status arguments from the success branch, before its body is read.
                    cNestHelper.InsertNestTransaction(objResponse, vlngPKCompany, 2, 4, ref intPKNestTransaction,
                                                    vlngTaxPeriod, venmPayFrequency, strXML, ref rlsBLLError);

                    clsNestHelper.OutputDebugXML(strXML);

                    XmlSerializer objFailedResponseSerializer = new XmlSerializer(typeof(UpdateContributionsResponse));
                    object objFailedResponse;
                    using (Stream responseStream = objResponse.GetResponseStream())
                    {
                        // The failure details arrive in this same response body, so they are
                        // deserialized directly instead of being polled for.
                        objFailedResponse = objFailedResponseSerializer.Deserialize(responseStream);
                    }

                    // The header value "FAILED" is passed as the status, so
                    // ProcessUpdateContributionsResponse takes its failed path.
                    blnSucess = ProcessUpdateContributionsResponse(objFailedResponse,
                        objResponse.Headers["X-NEST-STATUS"],
                        Convert.ToInt32(objResponse.Headers["X-ACKID"]),
                        intPKNestTransaction, strXML, ref rlsBLLError);
                }
                else if (objResponse.Headers["X-NEST-STATUS"] == "acct_locked")
                {
                    // A locked account is recorded with its own type argument, and the response
                    // body is not read.
                    cNestHelper.InsertNestTransaction(objResponse, vlngPKCompany, 8, 4, ref intPKNestTransaction,
                                                    vlngTaxPeriod, venmPayFrequency, strXML, ref rlsBLLError);
                    blnSucess = false;
                    rlsBLLError.Add(new clsBLLMessage("Account Locked - Please view NEST portal for further information.", clsEnum.enmMessageType.Error));
                }
            }

            catch (WebException ex)
            {
                // The error kind is matched on the exact exception message text rather than on the
                // status code. The 422 case is handed to ProcessErrorXML together with the
                // exception, which carries the schema-validation response.
                if (ex.Message == "The remote server returned an error: (422) Unprocessable Entity.")
                { //Xml failed NEST schema validation

                    cNestHelper.ProcessErrorXML(ex, 2, vlngPKCompany, ref rlsBLLError);
                  
                    blnSucess = false;
                }
                else if (ex.Message == "Unable to connect to the remote server")
                {
                    rlsBLLError.Add(new clsBLLMessage("Unable to connect to NEST. Please check your internet connection and firewall.", clsEnum.enmMessageType.Error));
                    blnSucess = false;
                }
                else
                {
                    // HandleStatusCodeError fills strErrorMessage by ref. A transaction row is
                    // written only when the exception carries an HTTP response, so
                    // connection-level failures that reach this branch are reported but not
                    // stored.
                    cNestHelper.HandleStatusCodeError(ex, strCompanyName, ref strErrorMessage, ref rlsBLLError);
                    HttpWebResponse errorResponse = ex.Response as HttpWebResponse;

                    if (errorResponse != null)
                    {
                        cNestHelper.InsertErrorWebExceptionNestTransaction((int)errorResponse.StatusCode, vlngPKCompany, 3, strErrorMessage, ref rlsBLLError);
                    }
                    blnSucess = false;
                }
            }

            catch (Exception ex)
            {
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Adds the prefixes used when serializing the request: the address, schedule and request
        /// prefixes and the XSI prefix here, and the shared prefixes through the helper. It always
        /// returns true; exceptions are rethrown.
        /// </summary>
        internal bool AddUpdateContributionsNamespaces(ref XmlSerializerNamespaces rxsn)
        {
            try
            {
                rxsn.Add("add", "http://www.ws.nestpensions.org.uk/ns/Address");
                clsNestHelper cNestHelper = new clsNestHelper();
                cNestHelper.AddCommonNameSpaces(ref rxsn);
                rxsn.Add("sch", "http://www.ws.nestpensions.org.uk/ns/Schedule");
                rxsn.Add("ucr", "http://www.ws.nestpensions.org.uk/ns/UpdateContributionsRequest");
                rxsn.Add("xsischemaLocation", "http://www.ws.nestpensions.org.uk/ns/UpdateContributionsRequest UpdateContributionsRequest.xsd ");
                rxsn.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance");
            }

            catch (Exception ex)
            {
                throw ex;
            }

            return true;
        }

        /// <summary>
        /// Appends to rlsEmployees the pay row key of every detail in the request. Convert.ToInt32
        /// throws on a non-numeric identifier, and the loop needs Detail to be set; both hold for
        /// requests built by CreateXML.
        /// </summary>
        internal bool ReturnListOfUpdateContributionsEmployees(UpdateContributionsRequest vobjUpdateContributionsRequest, ref List<int> rlsEmployees)
        {
            bool blnSucess = true;

            try
            {
                foreach (MemberContributionType item in vobjUpdateContributionsRequest.Detail)
                {
                    rlsEmployees.Add(Convert.ToInt32(item.Member.UniqueRecordIdentifier));
                }
            }

            catch (Exception ex)
            {
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Applies a final response to the stored transaction. The acknowledgement ID is used to
        /// load lngCompanyPensionRun, and that value is the key passed to every update below. For
        /// SUCCESS and PARTIAL the result stays true; any status text other than the three handled
        /// values changes nothing and also returns true.
        /// </summary>
        internal bool ProcessUpdateContributionsResponse(object vobjUploadResponse, string vstrNestStatus, int vintAcknowledgementId, int vlngPKNestTransaction, string vstrXML, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;
            UpdateContributionsResponse objNestUpdateContributionsResponse;
            int lngCompanyPensionRun = 0;
            string strNestErrorMessage = "";
            clsNestHelper cNestHelper = new clsNestHelper();
            bool blnTPR = false;//added to check if the failed message means that the contributions have already been submitted 

        
            try
            {
                //Select the transaction using the AcknowledgementID         
                if (cNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref lngCompanyPensionRun, ref strNestErrorMessage))
                {
                    // The cast assumes the object was deserialized as UpdateContributionsResponse,
                    // as both callers arrange through their serializers.
                    objNestUpdateContributionsResponse = (UpdateContributionsResponse)vobjUploadResponse;

                    if (vstrNestStatus == "SUCCESS")
                    {
                        cNestHelper.UpdateNestTransaction(lngCompanyPensionRun, 3, Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);

                        SetUpdateContributionsForSuccess(lngCompanyPensionRun, objNestUpdateContributionsResponse, ref rlsBLLError);
                    }
                    else if (vstrNestStatus == "PARTIAL")
                    {
                        // A partial result is stored with its own status argument, and the
                        // per-member errors are still recorded, but the method still returns true.
                        cNestHelper.UpdateNestTransaction(lngCompanyPensionRun, 2, Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);
                        UpdateNestTransactionUpdateContributionsError(lngCompanyPensionRun, objNestUpdateContributionsResponse, ref rlsBLLError);
                    }
                    else if (vstrNestStatus == "FAILED")
                    {
                        if (objNestUpdateContributionsResponse.Messages.Count() > 0)
                        {
                            if (objNestUpdateContributionsResponse.Messages[0].Error.Count() > 0)
                            {
                                // Only the first error of the first message is checked for this
                                // code. When it matches, the transaction is updated exactly as in
                                // the SUCCESS branch, yet the method returns false while adding a
                                // message of type Success.
                                if (objNestUpdateContributionsResponse.Messages[0].Error[0].ErrorCode.ToString() == "IFC01681")
                                {
                                    blnTPR = true;//If already submitted, then the transactionc should be listed as successful
                                    blnSuccess = false;

                                    cNestHelper.UpdateNestTransaction(lngCompanyPensionRun, 3, Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);

                                    SetUpdateContributionsForSuccess(lngCompanyPensionRun, objNestUpdateContributionsResponse, ref rlsBLLError);

                                    rlsBLLError.Add(new clsBLLMessage("Contributions have already been submitted to NEST. The submission has been set to successful.", clsEnum.enmMessageType.Success));
                                }
                            }
                        }

                        // Every other failure, including one with no messages or no errors, is
                        // stored with status argument 4, and its per-member errors are recorded.
                        if (blnTPR == false)
                        {
                            clsNestHelper.OutputDebugXML(vstrXML);

                            cNestHelper.UpdateNestTransaction(lngCompanyPensionRun, 4, Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, true, vstrXML, ref rlsBLLError);

                            UpdateNestTransactionUpdateContributionsError(lngCompanyPensionRun, objNestUpdateContributionsResponse, ref rlsBLLError);

                            blnSuccess = false;
                        }
                    }                          
                }
                else
                {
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
        /// Marks a transaction and its pay rows as submitted. The transaction row gets the total
        /// payable and the schedule reference from the response and status 3. Then every pay row
        /// linked to that transaction through tblNestSubmissionPayLink, and belonging to the
        /// transaction's tax period, gets status 2 and the current time. Those links exist only if
        /// SubmitXML inserted them, so a transaction without links updates no pay rows. The result
        /// is the outcome of the last save.
        /// </summary>
        private bool SetUpdateContributionsForSuccess(int vlngPKNestTransaction, UpdateContributionsResponse vobjNestUpdateContributionsResponse, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = false;

            clsPay cPayBLL = new clsPay();
            dstPay.tblPayDataTable PayDT = new dstPay.tblPayDataTable();
            dstPay.tblPayRow PayDR;

            clsNestTransaction cNestTransactionBLL = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable NestTransactionDT = new dstNestTransaction.tblNestTransactionDataTable();
            dstNestTransaction.tblNestTransactionRow NestTransactionDR;

            DataTable tmpDataTable = new DataTable();
            int intErrNestTrans = 0;
            string strWhere = "";
            int lngPKPay = 0;

            BRASAVEL.clsDynamicSQL cDynamicSQLBLL = new BRASAVEL.clsDynamicSQL();

            try
            {
                blnSuccess = cNestTransactionBLL.GetNestTransactionRow(vlngPKNestTransaction, ref NestTransactionDT);
                // The first returned row is used as the transaction, so the key has to exist.
                NestTransactionDR = (dstNestTransaction.tblNestTransactionRow)NestTransactionDT.Rows[0];

                #region Update Successful Transaction

                NestTransactionDR.dblTotalAmountPayable = (double)vobjNestUpdateContributionsResponse.AmountAndCounts.TotalAmountPayable;
                NestTransactionDR.strScheduleRefNumber = vobjNestUpdateContributionsResponse.Header.Schedule.ScheduleRefNumber;
                NestTransactionDR.lngenmStatus = 3;

                blnSuccess = cNestTransactionBLL.SaveRow(NestTransactionDR, ref intErrNestTrans, ref rlsBLLError);

                #endregion Update Successful Transaction

                #region Update related pay rows as being successful

                // The query joins transaction, pay link and pay, restricted to the transaction's
                // tax period and key. For example, a transaction from period 5 whose links point
                // at pay rows from periods 5 and 6 updates only the period 5 rows.
                strWhere = @"SELECT
                            tblNestTransaction.lngPKNestTransaction,
                            tblPay.lngTaxWM,
                            tblPay.lngPKPay
                            FROM
                            tblNestTransaction
                            INNER JOIN 
                            tblNestSubmissionPayLink
                            ON tblNestTransaction.lngPKNestTransaction = tblNestSubmissionPayLink.lngFKNestTransaction
                            INNER JOIN 
                            tblPay
                            ON tblPay.lngPKPay = tblNestSubmissionPayLink.lngFKPay 
                            where tblPay.lngTaxWM = " + NestTransactionDR.lngTaxPeriod + " and tblNestTransaction.lngPKNestTransaction = " + NestTransactionDR.lngPKNestTransaction;                   

                if (cDynamicSQLBLL.GetDynamicSQL(ref tmpDataTable, strWhere))
                {
                    foreach (DataRow dataRow in tmpDataTable.Rows)
                    {
                        // Field<int> requires the lngPKPay column to come back as an int.
                        lngPKPay = dataRow.Field<int>("lngPKPay");

                        cPayBLL.GetPayRow(lngPKPay, ref PayDT);
                        PayDR = (dstPay.tblPayRow)PayDT.Rows[0];
                        PayDR.lngenmContributionSubmissionStatus = 2;
                        PayDR.dtmUpdateContributionSubmissionsSent = System.DateTime.Now;
                        blnSuccess = cPayBLL.SaveRow(PayDR, ref intErrNestTrans, ref rlsBLLError);
                    }
                }

                #endregion Update related pay rows as being successful
            }

            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Records the errors from a failed or partial response. For each message only the first
        /// error is stored against the pay link found for its pay row key, then shortened by
        /// ImproveNESTError and reported, with the employee's name when the employee row is found.
        /// After the loop, the transaction keeps the last message's text, and its status is derived
        /// from that text; with no messages the text stays empty.
        /// </summary>
        internal bool UpdateNestTransactionUpdateContributionsError(int vlngPKNestTransaction, UpdateContributionsResponse vobjNestUpdateContributionsResponse, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;

            clsNestTransaction cNestTransactionBLL = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable NestTransactionDT = new dstNestTransaction.tblNestTransactionDataTable();
            dstNestTransaction.tblNestTransactionRow NestTransactionDR;

            int intErrNestTrans = 0;

            string strErrorMessage = "";

            int intPKPay = 0;

            int intPKNestSubmissionPayLink = 0;

            bool blnCanSubmitIndividually = true;

            clsNestHelper cNestHelper = new clsNestHelper();
            NESTSubmissionStatus enmStatus = NESTSubmissionStatus.Successful;

            clsEmployee cEmployeeBLL = new clsEmployee();
            dstEmployee.tblEmployeeDataTable EmployeeDT = new dstEmployee.tblEmployeeDataTable();

            try
            {
                cNestTransactionBLL.GetNestTransactionRow(vlngPKNestTransaction, ref NestTransactionDT);
                NestTransactionDR = (dstNestTransaction.tblNestTransactionRow)NestTransactionDT.Rows[0];

                #region Update Failed Transaction

                foreach (var item in vobjNestUpdateContributionsResponse.Messages)
                {
                    // The identifier is the pay row key that CreateXMLDetail sent; the pay link is
                    // looked up only when the key is positive.
                    intPKPay = Convert.ToInt32(item.UniqueRecordIdentifier);

                    if (intPKPay > 0)
                    {
                        cNestHelper.SelectNestSubmissionPayLink(vlngPKNestTransaction, intPKPay, ref intPKNestSubmissionPayLink);
                    }

                    cNestHelper.CreateSubmissionError(intPKNestSubmissionPayLink, item.Error[0].ErrorCode, item.Error[0].ErrorMessage, ref rlsBLLError);

                    strErrorMessage = item.Error[0].ErrorMessage;

                    ImproveNESTError(ref strErrorMessage);

                    //Return every employees name which has an error
                    if (cEmployeeBLL.GetRowsByPKPay(intPKPay, ref EmployeeDT) && intPKPay > 0)
                    {
                        dstEmployee.tblEmployeeRow EmployeeDR = (dstEmployee.tblEmployeeRow)EmployeeDT.Rows[0];
                        rlsBLLError.Add(new clsBLLMessage("", EmployeeDR.strForenames + " " + EmployeeDR.strSurname, strErrorMessage, clsEnum.enmMessageType.Error));
                    }
                    else
                    {
                        rlsBLLError.Add(new clsBLLMessage(strErrorMessage, clsEnum.enmMessageType.Error));
                    }
                }
                // Because this runs after the loop, only the final message's text is saved on the
                // transaction.
                NestTransactionDR.strErrorMessage = strErrorMessage;

                cNestHelper.GetStatusFromFailedMessage(strErrorMessage, ref enmStatus);
                NestTransactionDR.lngenmStatus = (int)enmStatus;

                blnSuccess = cNestTransactionBLL.SaveRow(NestTransactionDR, ref intErrNestTrans, ref rlsBLLError);

                #endregion Update Failed Transaction
            }

            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Swaps one long service message about header or trailer records for a short one naming
        /// the payment source, frequency or PRP. The match is by substring, so text around the
        /// message is replaced as well; any other message is left as it is. It always returns true.
        /// </summary>
        private bool ImproveNESTError(ref string rstrErrorMessage)
        {
            bool blnSucccess = true;

            try
            {
                if (rstrErrorMessage.Contains("You must provide a valid header or trailer record. Please ensure the payment source and frequency are correct, and that the payment due date is in the correct format - it should match an existing contribution schedule on the system. Please check your data and try again."))
                {
                    rstrErrorMessage = "Invalid Payment Source, Frequency or PRP.";
                }
            }

            catch (Exception ex)
            {
                throw ex;
            }

            return blnSucccess;
        }

        /// <summary>
        /// Fetches the result of an earlier submission from its acknowledgement ID. It follows the
        /// same wait, status, wait, response sequence as SubmitXML, but vblnUseExpectedDate takes
        /// the place of the fixed true that SubmitXML passes to the wait helpers. When GetStatus
        /// returns an empty result, nothing further is done and GetStatus's result is returned; the
        /// same happens when GetResponse fails.
        /// </summary>
        public bool PollUpdateContributions(int vintAcknowledgementId, string vstrAuthEncString, bool vblnUseExpectedDate, bool vblnSupressResponseTime, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnSuccess = true;

            int lngPKNestTransaction = 0;
            clsNestHelper cNestHelper = new clsNestHelper();
            DateTime dtExpectedResult = Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            string strResult = "";
            string strNestStatus = "";
            object objRsReponse = new object();
            string strXML = "";
            try
            {   
                // The stored expected completion time is loaded for the acknowledgement ID; if no
                // transaction is found, the method reports an invalid ID and returns false.
                if (cNestHelper.SelectNestTransactionValues(vintAcknowledgementId, ref dtExpectedResult))
                {

                    if (cNestHelper.IsDateTimeWithinOneMinute(dtExpectedResult, vblnUseExpectedDate))
                    {
                        cNestHelper.WaitTillExpectedCompletionTime(dtExpectedResult,vblnUseExpectedDate);

                        blnSuccess = cNestHelper.GetStatus(vintAcknowledgementId, 2, ref rlsBLLError, ref strResult, ref dtExpectedResult, ref lngPKNestTransaction, vstrAuthEncString);
                        if (strResult != "")
                        {
                            if (cNestHelper.IsDateTimeWithinOneMinute(dtExpectedResult,vblnUseExpectedDate))
                            {
                                cNestHelper.WaitTillExpectedCompletionTime(dtExpectedResult, vblnUseExpectedDate);

                                // The response is deserialized as UpdateContributionsResponse, the
                                // same type that SubmitXML uses, so
                                // ProcessUpdateContributionsResponse can cast it.
                                XmlSerializer objAddressValidationSerializer = new XmlSerializer(typeof(UpdateContributionsResponse));

                                if (cNestHelper.GetResponse(strResult, ref strResult, ref objRsReponse, ref strNestStatus, vstrAuthEncString, objAddressValidationSerializer, lngPKNestTransaction, ref strXML, ref rlsBLLError))
                                {
                                    clsNestHelper.OutputDebugXML(strXML);
                                    blnSuccess = ProcessUpdateContributionsResponse(objRsReponse, strNestStatus, vintAcknowledgementId, lngPKNestTransaction, strXML, ref rlsBLLError);
                                }

                              
                            }
                            else
                            {
                                // The result is not ready yet; this returns true and, unless
                                // suppressed, tells the caller the new expected time.
                                blnSuccess = true;

                                if (!vblnSupressResponseTime)
                                {
                                    rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtExpectedResult.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtExpectedResult.ToLocalTime().ToString("HH:MM"), clsEnum.enmMessageType.Success));
                                }
                            }

                        }
                    }
                    else
                    {
                        blnSuccess = true;

                        if (!vblnSupressResponseTime)
                        {
                            rlsBLLError.Add(new clsBLLMessage("Expected response time is " + dtExpectedResult.ToLocalTime().ToString("dd/MM/yyyy") + " at " + dtExpectedResult.ToLocalTime().ToString("HH:MM"), clsEnum.enmMessageType.Success));
                        }
                    }
                }
                else
                {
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

        #endregion Private Methods
    }
}
