using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Xml;
using System.Xml.Serialization;
using BRASAVEL;
using DORVAVO;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using GalneRen.Generic;
using GalneRen.PensionAPI.Constants;
using GalneRen.Pensions.EnumConversion;
using GalneRen.Pensions.Enums;
using clsEnum = BRASAVEL.clsEnum;
using clsEnumConversion = GalneRen.Pensions.EnumConversion.clsEnumConversion;

namespace NorteTor.PensionSync
{
    /// <summary>
    /// Builds the PAPDIS document (PASS file) of a submission from the payroll's PAPDIS rows, and
    /// previews or sends it.
    /// </summary>
    public partial class clsPensionSync
    {
        #region Create PASS

        /// <summary>
        /// Builds the document for one pay period of one pension fund. rdtPapdis receives the rows
        /// that went into it.
        /// </summary>
        private bool CreatePASS(ref PAPDISDocumentType robjPASS, int vintPayPeriod, int vintPKCompany, int vintFKLUPayFrequency, int vintBeneficiary, string vstrIntermediaryId, PensionFileSubmissionType venmPensionFileType, PensionSyncDestination venmPensionSyncDestination, string vstrDocumentId, int vintPKPensionFund, ref List<clsBLLMessage> rlsBLLError, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            clsPapdisFilters objFilters = new clsPapdisFilters(vintPKCompany, vintFKLUPayFrequency, vintPayPeriod, vintPayPeriod, vintPayPeriod, vintBeneficiary, vintPKPensionFund);

            StartPASS(ref robjPASS, vstrIntermediaryId, vstrDocumentId, venmPensionSyncDestination);
            return AddEmployerToPASS(robjPASS, objFilters, false, vintPayPeriod, venmPensionFileType, venmPensionSyncDestination, ref rlsBLLError, ref rdtPapdis);
        }

        /// <summary>
        /// Builds the document for the pay periods vintPayPeriodFrom to vintPayPeriodTo of one
        /// pension fund; the pay reference period is that of the last period.
        /// </summary>
        private bool CreatePASSForPeriodRange(ref PAPDISDocumentType robjPASS, int vintPayPeriodFrom, int vintPayPeriodTo, int vintPKCompany, int vintFKLUPayFrequency, int vintBeneficiary, string vstrIntermediaryId, PensionFileSubmissionType venmPensionFileType, PensionSyncDestination venmPensionSyncDestination, string vstrDocumentId, int vintPKPensionFund, ref List<clsBLLMessage> rlsBLLError, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            clsPapdisFilters objFilters = new clsPapdisFilters(vintPKCompany, vintFKLUPayFrequency, vintPayPeriodTo, vintPayPeriodFrom, vintPayPeriodTo, vintBeneficiary, vintPKPensionFund);

            StartPASS(ref robjPASS, vstrIntermediaryId, vstrDocumentId, venmPensionSyncDestination);
            return AddEmployerToPASS(robjPASS, objFilters, true, vintPayPeriodTo, venmPensionFileType, venmPensionSyncDestination, ref rlsBLLError, ref rdtPapdis);
        }

        /// <summary>
        /// Builds one document for every pension fund sharing the scheme reference, each fund at
        /// its own pay frequency and last paid period (the rows of vdtPensionFundAndLastPaidPeriod).
        /// </summary>
        private bool CreatePASSMultiplePension(ref PAPDISDocumentType robjPASS, dstxPensionFundAndLastPaidPeriod.vwPensionFundAndLastPaidTaxPeriodDataTable vdtPensionFundAndLastPaidPeriod, int vintPayPeriod, int vintFKLUPayFrequency, int vintPKCompany, int vintBeneficiary, string vstrIntermediaryId, PensionFileSubmissionType venmPensionFileType, PensionSyncDestination venmPensionSyncDestination, string vstrDocumentId, ref List<clsBLLMessage> rlsBLLError, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            bool blnResult = true;
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            StartPASS(ref robjPASS, vstrIntermediaryId, vstrDocumentId, venmPensionSyncDestination);

            foreach (dstxPensionFundAndLastPaidPeriod.vwPensionFundAndLastPaidTaxPeriodRow drwPensionFund in vdtPensionFundAndLastPaidPeriod.Rows)
            {
                dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable dtLUPayFrequency = new dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();
                objLUPayFrequency.GetPKFromDescription(ref dtLUPayFrequency, Convert.ToString(drwPensionFund["strPayFrequency"]));
                int intPayPeriod = Convert.ToInt32(drwPensionFund["lngMaxTaxWM"]);

                clsPapdisFilters objFilters = new clsPapdisFilters(vintPKCompany, dtLUPayFrequency[0].lngPKLUPayFrequency, intPayPeriod, intPayPeriod, intPayPeriod, vintBeneficiary, Convert.ToInt32(drwPensionFund["lngPKPensionFund"]));
                dstxPapdis.vwPapdisDataTable dtPapdis = new dstxPapdis.vwPapdisDataTable();

                if (AddEmployerToPASS(robjPASS, objFilters, false, intPayPeriod, venmPensionFileType, venmPensionSyncDestination, ref rlsBLLError, ref dtPapdis))
                {
                    rdtPapdis.Merge(dtPapdis);
                }
                else
                {
                    blnResult = false;
                }
            }

            return blnResult;
        }

        private void StartPASS(ref PAPDISDocumentType robjPASS, string vstrIntermediaryId, string vstrDocumentId, PensionSyncDestination venmPensionSyncDestination)
        {
            clsEnumConversion objEnumConversion = new clsEnumConversion();
            string strDestinationCode = "";

            objEnumConversion.GetPensionSyncDestinationCodeFromEnum((int)venmPensionSyncDestination, ref strDestinationCode);

            robjPASS.DocumentId = vstrDocumentId;
            robjPASS.IntermediaryId = vstrIntermediaryId;
            robjPASS.PensionProvider = new PensionProviderType();
            robjPASS.PensionProvider.DestinationId = strDestinationCode;
            robjPASS.PensionProvider.Employers = new EmployerType[0];
        }

        /// <summary>
        /// Reads the fund's PAPDIS rows for the file type, checks them, and adds them to the
        /// document as one employer (the scheme reference) with one employee per row.
        /// </summary>
        private bool AddEmployerToPASS(PAPDISDocumentType vobjPASS, clsPapdisFilters vobjFilters, bool vblnPeriodRange, int vintTaxWM, PensionFileSubmissionType venmPensionFileType, PensionSyncDestination venmPensionSyncDestination, ref List<clsBLLMessage> rlsBLLError, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            clsPensionFund objPensionFund = new clsPensionFund();
            clsPensionSyncValidate objValidate = new clsPensionSyncValidate();

            bool blnFound;
            if (venmPensionSyncDestination == PensionSyncDestination.PensionPlaypen)
            {
                // The playpen assesses the workforce before staging.
                blnFound = objPensionFund.GetPapdisPreStagingAssessment(vobjFilters, ref rdtPapdis);
            }
            else if (vblnPeriodRange)
            {
                blnFound = objPensionFund.GetPapdisAllContributionsNotSubmittedThroughAPIByPeriodRange(vobjFilters, ref rdtPapdis);
            }
            else
            {
                switch (venmPensionFileType)
                {
                    case PensionFileSubmissionType.PreStagingAssessment:
                        blnFound = objPensionFund.GetPapdisPreStagingAssessment(vobjFilters, ref rdtPapdis);
                        break;
                    case PensionFileSubmissionType.FullMembership:
                        blnFound = objPensionFund.GetPapdisFullMembership(vobjFilters, ref rdtPapdis);
                        break;
                    case PensionFileSubmissionType.PayPeriodMemberShip:
                        blnFound = objPensionFund.GetPapdisPayPeriodMembershipNotSubmittedThroughAPI(vobjFilters, ref rdtPapdis);
                        break;
                    case PensionFileSubmissionType.FullContributions:
                        blnFound = objPensionFund.GetPapdisPayPeriodContributions(vobjFilters, ref rdtPapdis);
                        break;
                    case PensionFileSubmissionType.PayPeriodContributions:
                        blnFound = objPensionFund.GetPapdisPayPeriodContributionsNotSubmittedThroughAPI(vobjFilters, ref rdtPapdis);
                        break;
                    default:
                        blnFound = objPensionFund.GetPapdisAllContributionsNotSubmittedThroughAPI(vobjFilters, ref rdtPapdis);
                        break;
                }
            }

            if (!blnFound)
            {
                rlsBLLError.Add(new clsBLLMessage("Not Found", "Pension Submission", "There are no employees to submit for the selected pay period.", clsEnum.enmMessageType.Error));
                return false;
            }

            bool blnValid = venmPensionSyncDestination == PensionSyncDestination.PensionPlaypen
                ? objValidate.ValidatePensionPlayPenAssessment(rdtPapdis, ref rlsBLLError)
                : objValidate.ValidateMemberMaintenanceAndContributions(rdtPapdis, ref rlsBLLError);

            if (!blnValid || !GetPayReferencePeriodOfSubmission(rdtPapdis, vintTaxWM, vobjFilters.intPKLUPayFrequency, venmPensionSyncDestination))
            {
                return false;
            }

            return AddPapdisRowsToPASS(vobjPASS, rdtPapdis, vintTaxWM, vobjFilters.intPKLUPayFrequency, venmPensionSyncDestination, ref rlsBLLError);
        }

        /// <summary>
        /// Adds the rows to the document as one employer in the pay reference period dtmPRPStart
        /// to dtmPRPEnd. A row whose assessment cannot be made is reported and left out, and the
        /// result is then false.
        /// </summary>
        private bool AddPapdisRowsToPASS(PAPDISDocumentType vobjPASS, dstxPapdis.vwPapdisDataTable vdtPapdis, int vintTaxWM, int vintFKLUPayFrequency, PensionSyncDestination venmPensionSyncDestination, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnResult = true;
            List<EmployeeType> lsEmployees = new List<EmployeeType>();
            FrequencyCodeType enmFrequencyCode = FrequencyCodeType.M1;

            GetFrequencyCode(vdtPapdis[0].strPayFrequency, ref enmFrequencyCode);

            foreach (dstxPapdis.vwPapdisRow drwPapdis in vdtPapdis.Rows)
            {
                AssessmentType objAssessment = new AssessmentType();
                dstAutoEnrolHistory.tblAutoEnrolHistoryRow drwAEHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable().NewtblAutoEnrolHistoryRow();

                if (!PopulateAssessmentType(drwPapdis, venmPensionSyncDestination, ref objAssessment, ref drwAEHistory, ref rlsBLLError))
                {
                    blnResult = false;
                    continue;
                }

                if (drwAEHistory.lngPKAutoEnrolHistory > 0)
                {
                    objAssessment.EventDate = GetEventDate(drwAEHistory, drwPapdis);
                    objAssessment.EventDateSpecified = true;
                }

                EmployeeType objEmployee = new EmployeeType();
                objEmployee.Identity = GetIdentity(drwPapdis);
                objEmployee.Assessment = objAssessment;
                objEmployee.Contribution = GetContributionType(drwPapdis, venmPensionSyncDestination, vintTaxWM, vintFKLUPayFrequency);
                objEmployee.Contribution.PensionableEarningsAmount = Convert.ToDecimal(drwPapdis.dblEePensionablePay);
                objEmployee.Contribution.EmployeeContributionTaxRelief = drwPapdis.blnNetPayArrangement ? EmployeeContributionTaxReliefType.NPA : EmployeeContributionTaxReliefType.RAS;
                objEmployee.Exit = GetExitType(drwPapdis, vintTaxWM, venmPensionSyncDestination);
                lsEmployees.Add(objEmployee);
            }

            EmployerType objEmployer = new EmployerType();
            objEmployer.EmployerId = vdtPapdis[0].strSchemeRef;
            objEmployer.PayrollPeriod = new PayrollPeriodType();
            objEmployer.PayrollPeriod.PayPeriodStartDate = dtmPRPStart;
            objEmployer.PayrollPeriod.PayPeriodEndDate = dtmPRPEnd;
            objEmployer.PayrollPeriod.FrequencyCode = enmFrequencyCode;
            objEmployer.PayrollPeriod.Employees = lsEmployees.ToArray();

            List<EmployerType> lsEmployers = new List<EmployerType>(vobjPASS.PensionProvider.Employers);
            lsEmployers.Add(objEmployer);
            vobjPASS.PensionProvider.Employers = lsEmployers.ToArray();

            return blnResult;
        }

        /// <summary>
        /// The worker's details; the identifier is the staff number, NI number or payroll id, as
        /// the pension fund's reference type for communications says.
        /// </summary>
        private IdentityType GetIdentity(dstxPapdis.vwPapdisRow vdrPapdis)
        {
            IdentityType objIdentity = new IdentityType();

            switch ((EmployeeReferenceTypeForComms)vdrPapdis.lngenmEmployeeReferenceTypeForComms)
            {
                case EmployeeReferenceTypeForComms.PayrollId: objIdentity.EmployeeId = vdrPapdis.strPayrollId; break;
                case EmployeeReferenceTypeForComms.NINumber: objIdentity.EmployeeId = vdrPapdis.strNINumber; break;
                default: objIdentity.EmployeeId = vdrPapdis.strStaffNo; break;
            }
            objIdentity.Title = vdrPapdis.strTitle;
            objIdentity.Forename = vdrPapdis.strForenames;
            objIdentity.Surname = vdrPapdis.strSurname;
            objIdentity.BirthDate = vdrPapdis.dtmDOB;
            objIdentity.Gender = vdrPapdis.lngGender == (int)GalneRen.Payroll.Enums.Gender.Female ? GenderType.F : GenderType.M;
            objIdentity.NationalInsuranceNumber = vdrPapdis.strNINumber;
            objIdentity.MemberPlanNumber = vdrPapdis.strEmployeeSchemeRef;
            objIdentity.AddressLine1 = ParseAddressLine(vdrPapdis.strAddress1);
            objIdentity.AddressLine2 = ParseAddressLine(vdrPapdis.strAddress2);
            objIdentity.AddressLine3 = ParseAddressLine(vdrPapdis.strAddress3);
            objIdentity.AddressLine4 = ParseAddressLine(vdrPapdis.strAddress4);
            objIdentity.Postcode = vdrPapdis.strPostcode;
            objIdentity.Country = vdrPapdis.strForeignCountry;
            objIdentity.EmailAddress = vdrPapdis.strEmailAddress;

            return objIdentity;
        }

        /// <summary>
        /// The frequency code of a payroll frequency description ("Weekly", "2-weekly", "4-weekly",
        /// "Monthly", "Quarterly", "Half-yearly", "Annually"). Returns false for any other text.
        /// </summary>
        private bool GetFrequencyCode(string vstrPayFrequency, ref FrequencyCodeType renmFrequencyCode)
        {
            switch (vstrPayFrequency)
            {
                case "Weekly": renmFrequencyCode = FrequencyCodeType.W1; break;
                case "2-weekly": renmFrequencyCode = FrequencyCodeType.W2; break;
                case "4-weekly": renmFrequencyCode = FrequencyCodeType.W4; break;
                case "Monthly": renmFrequencyCode = FrequencyCodeType.M1; break;
                case "Quarterly": renmFrequencyCode = FrequencyCodeType.M3; break;
                case "Half-yearly": renmFrequencyCode = FrequencyCodeType.M6; break;
                case "Annually": renmFrequencyCode = FrequencyCodeType.MA; break;
                default: return false;
            }
            return true;
        }

        /// <summary>
        /// Used for an opt out already made through the provider: nothing is assessed and no event
        /// is sent.
        /// </summary>
        private void SetToBlankZero(ref AssessmentType robjAssessmentType)
        {
            robjAssessmentType.AssessmentCode = 0;
            robjAssessmentType.AssessmentCodeSpecified = false;
            robjAssessmentType.EventCode = 0;
            robjAssessmentType.EventCodeSpecified = false;
        }

        #endregion

        #region Build, preview and submit

        /// <summary>
        /// The document as the XML body of a submission.
        /// </summary>
        private string BuildPASSFile(PAPDISDocumentType vobjPASS, bool vblnDoNotDeliver)
        {
            vobjPASS.DoNotDeliver = vblnDoNotDeliver;

            XmlSerializer objSerializer = new XmlSerializer(typeof(PAPDISDocumentType));
            using (StringWriter objWriter = new StringWriter())
            {
                objSerializer.Serialize(objWriter, vobjPASS);
                // A StringWriter reports UTF-16; the body is sent as UTF-8.
                return objWriter.ToString().Replace("utf-16", "utf-8");
            }
        }

        /// <summary>
        /// Builds the file and opens it for the user, without sending it. The file is saved under
        /// the application's XML folder in "Pension Sync Preview"; rstrBodyAndUrl receives the URL
        /// (if any) and the body.
        /// </summary>
        private bool BuildPASSFileAndPreview(PAPDISDocumentType vobjPASS, PensionSyncDestination venmPensionSyncDestination, string vstrIntermediaryId, bool vblnDoNotDeliver, string vstrURL, string vstrDocumentId, ref string rstrBodyAndUrl, ref List<clsBLLMessage> rlsBLLError)
        {
            List<clsMessage> lsMessages = new List<clsMessage>();
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            string strBody = BuildPASSFile(vobjPASS, vblnDoNotDeliver);
            string strPath = Path.Combine(clsIO.ReturnApplicationXMLPath(), "Pension Sync Preview");
            string strFileName = "PASS" + DateTime.Now.ToString("yyyyMMdd_HHmmss");

            rstrBodyAndUrl = (vstrURL != "" ? vstrURL + Environment.NewLine : "") + strBody;

            if (!clsIO.SaveTextFile(strPath + Path.DirectorySeparatorChar, strFileName, GalneRen.Generic.Enums.FileExtension.XML, new List<string> { strBody }, ref lsMessages))
            {
                objBLLMessage.ConvertSharedMessageToBLLMessage(lsMessages, ref rlsBLLError);
                return false;
            }

            Process.Start(Path.Combine(strPath, strFileName + ".xml"));
            return true;
        }

        /// <summary>
        /// Builds the document for one pay period and posts it to vstrURL. rstrBodyAndUrl receives
        /// the URL and the body sent, rstrResponse the service's reply.
        /// </summary>
        private bool SubmitPASSToPensionSync(int vintPayPeriod, int vintPKCompany, int vintFKLUPayFrequency, int vintBeneficiary, PensionFileSubmissionType venmPensionFileType, PensionSyncDestination venmPensionSyncDestination, string vstrIntermediaryId, bool vblnDoNotDeliver, string vstrURL, string vstrDocumentId, int vintPKPensionFund, string vstrDescription, ref string rstrBodyAndUrl, ref string rstrResponse, ref List<clsBLLMessage> rlsBLLError, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            PAPDISDocumentType objPASS = new PAPDISDocumentType();

            return CreatePASS(ref objPASS, vintPayPeriod, vintPKCompany, vintFKLUPayFrequency, vintBeneficiary, vstrIntermediaryId, venmPensionFileType, venmPensionSyncDestination, vstrDocumentId, vintPKPensionFund, ref rlsBLLError, ref rdtPapdis)
                && PostPASS(objPASS, vblnDoNotDeliver, vstrURL, vstrDescription, ref rstrBodyAndUrl, ref rstrResponse, ref rlsBLLError);
        }

        private bool SubmitPASSForPeriodRangeToPensionSync(int vintPayPeriodFrom, int vintPayPeriodTo, int vintPKCompany, int vintFKLUPayFrequency, int vintBeneficiary, PensionFileSubmissionType venmPensionFileType, PensionSyncDestination venmPensionSyncDestination, string vstrIntermediaryId, bool vblnDoNotDeliver, string vstrURL, string vstrDocumentId, int vintPKPensionFund, string vstrDescription, ref string rstrBodyAndUrl, ref string rstrResponse, ref List<clsBLLMessage> rlsBLLError, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            PAPDISDocumentType objPASS = new PAPDISDocumentType();

            return CreatePASSForPeriodRange(ref objPASS, vintPayPeriodFrom, vintPayPeriodTo, vintPKCompany, vintFKLUPayFrequency, vintBeneficiary, vstrIntermediaryId, venmPensionFileType, venmPensionSyncDestination, vstrDocumentId, vintPKPensionFund, ref rlsBLLError, ref rdtPapdis)
                && PostPASS(objPASS, vblnDoNotDeliver, vstrURL, vstrDescription, ref rstrBodyAndUrl, ref rstrResponse, ref rlsBLLError);
        }

        private bool SubmitPASSToPensionSyncMultiplePensions(dstxPensionFundAndLastPaidPeriod.vwPensionFundAndLastPaidTaxPeriodDataTable vdtPensionFundAndLastPaidPeriod, int vintPayPeriod, int vintPKCompany, int vintFKLUPayFrequency, int vintBeneficiary, PensionFileSubmissionType venmPensionFileType, PensionSyncDestination venmPensionSyncDestination, string vstrIntermediaryId, bool vblnDoNotDeliver, string vstrURL, string vstrDocumentId, int vintPKPensionFund, string vstrDescription, ref string rstrBodyAndUrl, ref string rstrResponse, ref List<clsBLLMessage> rlsBLLError, ref dstxPapdis.vwPapdisDataTable rdtPapdis)
        {
            PAPDISDocumentType objPASS = new PAPDISDocumentType();

            return CreatePASSMultiplePension(ref objPASS, vdtPensionFundAndLastPaidPeriod, vintPayPeriod, vintFKLUPayFrequency, vintPKCompany, vintBeneficiary, vstrIntermediaryId, venmPensionFileType, venmPensionSyncDestination, vstrDocumentId, ref rlsBLLError, ref rdtPapdis)
                && PostPASS(objPASS, vblnDoNotDeliver, vstrURL, vstrDescription, ref rstrBodyAndUrl, ref rstrResponse, ref rlsBLLError);
        }

        private bool PostPASS(PAPDISDocumentType vobjPASS, bool vblnDoNotDeliver, string vstrURL, string vstrDescription, ref string rstrBodyAndUrl, ref string rstrResponse, ref List<clsBLLMessage> rlsBLLError)
        {
            clsPensionSyncHelper objHelper = new clsPensionSyncHelper();
            string strBody = BuildPASSFile(vobjPASS, vblnDoNotDeliver);

            rstrBodyAndUrl = vstrURL + Environment.NewLine + strBody;
            return objHelper.SubmitPensionSyncRequest(vstrURL, "POST", strBody, PensionSyncContentType.strPASS_XML, vstrDescription, ref rstrResponse, ref rlsBLLError);
        }

        #endregion

        /// <summary>
        /// Adds one Error message per entry of the service's error report.
        /// </summary>
        private void WriteErrorsIntoBllErrorsList(ErrorReportType vobjErrorReport, ref List<clsBLLMessage> rlsBLLError)
        {
            foreach (ValidationErrorType objError in vobjErrorReport.ValidationErrors ?? new ValidationErrorType[0])
            {
                rlsBLLError.Add(new clsBLLMessage("Validation Error", "Employee: " + objError.EmployeeId + " | " + objError.Column, objError.Kind + ": " + objError.Message, clsEnum.enmMessageType.Error));
            }
            foreach (DeliveryErrorType objError in vobjErrorReport.DeliveryErrors ?? new DeliveryErrorType[0])
            {
                rlsBLLError.Add(new clsBLLMessage("Delivery Error", "Employee: " + objError.EmployeeId, objError.Code + ": " + objError.Message, clsEnum.enmMessageType.Error));
            }
            foreach (TransmissionErrorDetailType objError in vobjErrorReport.TransmissionErrors ?? new TransmissionErrorDetailType[0])
            {
                rlsBLLError.Add(new clsBLLMessage("Transmission Error", "Job Id: " + vobjErrorReport.JobId, objError.Type + ": " + objError.Message, clsEnum.enmMessageType.Error));
            }
            foreach (ProcessingErrorDetailType objError in vobjErrorReport.ProcessingErrors ?? new ProcessingErrorDetailType[0])
            {
                rlsBLLError.Add(new clsBLLMessage("Processing Error", "Job Id: " + vobjErrorReport.JobId, objError.Type + ": " + objError.Message, clsEnum.enmMessageType.Error));
            }
        }
    }
}
