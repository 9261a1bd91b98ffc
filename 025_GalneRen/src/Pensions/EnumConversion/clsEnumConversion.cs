/*
 * Converts pension, auto-enrolment and submission enums to and from the display strings and short
 * codes used elsewhere in the program. Each method is an independent switch with no shared state,
 * and only the two GetPensionTypeConstantFromEnum overloads are static. A pension sync destination
 * appears in three forms: an enum value, a display name and a three-letter code, which is empty
 * for None. Six methods convert between these forms in different directions, so a new destination
 * needs matching cases in all six to round-trip. Most methods return true even when no case
 * matches and leave the ref argument as passed in; the exceptions are noted on each method.
 */
using GalneRen.Pensions.Enums;
using System;
using GalneRen.AutoEnrolment.Enums;
using GalneRen.Payroll.Enums;
namespace GalneRen.Pensions.EnumConversion
{
    public class clsEnumConversion
    {
        /// <summary>
        /// Writes "Occupational" or "Personal". Any other PensionType leaves rstrPensionType
        /// unchanged, and blnReturn is never set to false, so the result is always true.
        /// </summary>
        public static bool GetPensionTypeConstantFromEnum(PensionType venmPensionType, ref string rstrPensionType)
        {
            bool blnReturn = true;
            switch (venmPensionType)
            {
                case PensionType.Occupational: rstrPensionType = "Occupational"; break;
                case PensionType.Personal: rstrPensionType = "Personal"; break;
            }
            return blnReturn;
        }
        /// <summary>
        /// Uses the same mapping as the ref overload but returns the string. It starts from "", so
        /// an unmatched PensionType returns an empty string instead of keeping a caller value.
        /// </summary>
        public static string GetPensionTypeConstantFromEnum(PensionType venmPensionType)
        {
            string strReturn = "";
            switch (venmPensionType)
            {
                case PensionType.Occupational: strReturn = "Occupational"; break;
                case PensionType.Personal: strReturn = "Personal"; break;
            }
            return strReturn;
        }
        /// <summary>
        /// Writes display labels for the employee reference used in communications.
        /// GetEmployeeReferenceTypeForCommsEnumFromConstant reads back exactly these strings, so a
        /// label change must be made in both methods.
        /// </summary>
        public bool GetEmployeeReferenceTypeForCommsConstantFromEnum(EmployeeReferenceTypeForComms venmEmployeeReferenceTypeForComms, ref string rstrEmployeeReferenceTypeForComms)
        {
            bool blnReturn = true;
            switch (venmEmployeeReferenceTypeForComms)
            {
                case EmployeeReferenceTypeForComms.StaffNumber: rstrEmployeeReferenceTypeForComms = "Staff Number"; break;
                case EmployeeReferenceTypeForComms.NINumber: rstrEmployeeReferenceTypeForComms = "NI Number"; break;
                case EmployeeReferenceTypeForComms.PayrollId: rstrEmployeeReferenceTypeForComms = "Payroll ID"; break;
            }
            return blnReturn;
        }
        /// <summary>
        /// Reverses the method above. Matching is exact and case-sensitive, so "staff number" or
        /// null matches nothing; the ref enum then keeps its incoming value and true is still
        /// returned.
        /// </summary>
        public bool GetEmployeeReferenceTypeForCommsEnumFromConstant(string vstrEmployeeReferenceTypeForComms, ref EmployeeReferenceTypeForComms renmEmployeeReferenceTypeForComms)
        {
            bool blnReturn = true;
            switch (vstrEmployeeReferenceTypeForComms)
            {
                case "Staff Number": renmEmployeeReferenceTypeForComms = EmployeeReferenceTypeForComms.StaffNumber; break;
                case "NI Number": renmEmployeeReferenceTypeForComms = EmployeeReferenceTypeForComms.NINumber; break;
                case "Payroll ID": renmEmployeeReferenceTypeForComms = EmployeeReferenceTypeForComms.PayrollId; break;
            }
            return blnReturn;
        }
        /// <summary>
        /// Unlike most methods here, this one can return false. LetterStatus.None writes an empty
        /// string and returns false, and any unlisted value returns false and leaves
        /// rstrLetterStatus unchanged.
        /// </summary>
        public bool GetLetterStatusFromEnum(LetterStatus venmLetterStatus, ref string rstrLetterStatus)
        {
            bool blnReturn = true;
            switch (venmLetterStatus)
            {
                case LetterStatus.None: rstrLetterStatus = ""; blnReturn = false; break;
                case LetterStatus.Printed: rstrLetterStatus = "Printed"; break;
                case LetterStatus.Emailed: rstrLetterStatus = "Emailed"; break;
                // Two labels differ from their enum names: Portaled shows as "Sent to Portal" and
                // Pending as "Distribution Required".
                case LetterStatus.Portaled: rstrLetterStatus = "Sent to Portal"; break;
                case LetterStatus.Pending: rstrLetterStatus = "Distribution Required"; break;
                default: blnReturn= false; break;
            }
            return blnReturn;
        }
        /// <summary>
        /// Writes a spaced label for each listed category; for example, NonEligibleJobholder
        /// becomes "Non Eligible Jobholder". An unlisted value leaves the string unchanged and true
        /// is still returned.
        /// </summary>
        public bool GetAECategoryFromEnum(AutoEnrolmentCategory venmAutoEnrolmentCategory, ref string rstrAutoEnrolmentCategory)
        {
            switch (venmAutoEnrolmentCategory)
            {
                case AutoEnrolmentCategory.NotYetAssessed: rstrAutoEnrolmentCategory = "Not Yet Assessed"; break;
                case AutoEnrolmentCategory.EntitledWorker: rstrAutoEnrolmentCategory = "Entitled Worker"; break;
                case AutoEnrolmentCategory.NonEligibleJobholder: rstrAutoEnrolmentCategory = "Non Eligible Jobholder"; break;
                case AutoEnrolmentCategory.EligibleJobholder: rstrAutoEnrolmentCategory = "Eligible Jobholder"; break;
                case AutoEnrolmentCategory.DOBMissing: rstrAutoEnrolmentCategory = "DOB Missing"; break;
                case AutoEnrolmentCategory.Worker: rstrAutoEnrolmentCategory = "Worker"; break;
            }
            return true;
        }

        /// <summary>
        /// Writes the enum member's own name as text for each listed status; true is returned
        /// whether or not a case matched.
        /// </summary>
        public bool GetNESTSubmissionStatusFromEnum(NESTSubmissionStatus venmNESTSubmissionStatus, ref string rstrNESTSubmissionStatus)
        {
            switch (venmNESTSubmissionStatus)
            {
                case NESTSubmissionStatus.None: rstrNESTSubmissionStatus = "None"; break;
                case NESTSubmissionStatus.Partial: rstrNESTSubmissionStatus = "Partial"; break;
                case NESTSubmissionStatus.Pending: rstrNESTSubmissionStatus = "Pending"; break;
                case NESTSubmissionStatus.Successful: rstrNESTSubmissionStatus = "Successful"; break;
                case NESTSubmissionStatus.Failed: rstrNESTSubmissionStatus = "Failed"; break;
            }
            return true;
        }

        /// <summary>
        /// Some labels add words to the member name: SetUpEmployer gives "Set Up New Employer" and
        /// RetrieveSetupdetails gives "Current Setup Details". Unlisted types leave the string
        /// unchanged.
        /// </summary>
        public bool GetNESTSubmissionTypeFromEnum(NESTSubmissionType venmNESTSubmissionType, ref string rstrNESTSubmissionType)
        {
            switch (venmNESTSubmissionType)
            {
                case NESTSubmissionType.Contributions: rstrNESTSubmissionType = "Contributions"; break;
                case NESTSubmissionType.EnrolWorkers: rstrNESTSubmissionType = "Enrol Workers"; break;
                case NESTSubmissionType.SetUpEmployer: rstrNESTSubmissionType = "Set Up New Employer"; break;
                case NESTSubmissionType.ApprovePayment: rstrNESTSubmissionType = "Approve For Payment"; break;
                case NESTSubmissionType.RetrieveOptOut: rstrNESTSubmissionType = "Retrieve Opt-Outs"; break;
                case NESTSubmissionType.RetrieveStoppedContributions: rstrNESTSubmissionType = "Retrieve Stopped Contributions"; break;
                case NESTSubmissionType.RetrieveSetupdetails: rstrNESTSubmissionType = "Current Setup Details"; break;
                case NESTSubmissionType.RetrieveSchedules: rstrNESTSubmissionType = "Retrieve Schedules"; break;
                case NESTSubmissionType.None: rstrNESTSubmissionType = "None"; break;
            }
            return true;
        }

        /// <summary>
        /// The full and pay-period variants share labels, so FullContributions and
        /// PayPeriodContributions both give "Contributions" and the text alone cannot tell them
        /// apart. Any unlisted value writes "None", as None does, so the ref string is always
        /// overwritten.
        /// </summary>
        public bool GetPensionFileTypeFromEnum(PensionFileSubmissionType venmSubmissionType, ref string rstrPensionFileSubmissionType)
        {
            switch (venmSubmissionType)
            {
                case PensionFileSubmissionType.None: rstrPensionFileSubmissionType = "None"; break;
                case PensionFileSubmissionType.FullContributions: rstrPensionFileSubmissionType = "Contributions"; break;
                case PensionFileSubmissionType.FullMembership: rstrPensionFileSubmissionType = "Membership"; break;
                case PensionFileSubmissionType.PayPeriodContributions: rstrPensionFileSubmissionType = "Contributions"; break;
                case PensionFileSubmissionType.PayPeriodMemberShip: rstrPensionFileSubmissionType = "Membership"; break;
                case PensionFileSubmissionType.PayPeriodMembershipAndContributions: rstrPensionFileSubmissionType = "Membership & Contributions"; break;
                case PensionFileSubmissionType.PreStagingAssessment: rstrPensionFileSubmissionType = "Pre Staging Assessment"; break;
                default: rstrPensionFileSubmissionType = "None"; break;
            }
            return true;
        }
        /// <summary>
        /// Every call overwrites the ref string. Listed types get their label, so Contribution
        /// gives "Contributions", and anything else gets "None", the same as the None member.
        /// </summary>
        public bool GetPensionSyncSubmissionTypeFromEnum(PensionSyncSubmissionType venmNESTSubmissionType, ref string rstrPensionSyncSubmissionType)
        {
            switch (venmNESTSubmissionType)
            {
                case PensionSyncSubmissionType.None: rstrPensionSyncSubmissionType = "None"; break;
                case PensionSyncSubmissionType.PensionPlaypen: rstrPensionSyncSubmissionType = "Pension Playpen"; break;
                case PensionSyncSubmissionType.Intermediary: rstrPensionSyncSubmissionType = "Intermediary"; break;
                case PensionSyncSubmissionType.IntermediaryScope: rstrPensionSyncSubmissionType = "Intermediary Scope"; break;
                case PensionSyncSubmissionType.IntermediaryCredentials: rstrPensionSyncSubmissionType = "Intermediary Credentials"; break;
                case PensionSyncSubmissionType.SmtAuthorisation: rstrPensionSyncSubmissionType = "SMT Authorisation"; break;
                case PensionSyncSubmissionType.MembershipAndContributions: rstrPensionSyncSubmissionType = "Membership and Contributions"; break;
                case PensionSyncSubmissionType.Membership: rstrPensionSyncSubmissionType = "Membership"; break;
                case PensionSyncSubmissionType.Contribution: rstrPensionSyncSubmissionType = "Contributions"; break;
                case PensionSyncSubmissionType.Job: rstrPensionSyncSubmissionType = "Job"; break;
                case PensionSyncSubmissionType.JobError: rstrPensionSyncSubmissionType = "Job Error"; break;
                case PensionSyncSubmissionType.WorkerInstruction: rstrPensionSyncSubmissionType = "Worker Instruction"; break;
                default: rstrPensionSyncSubmissionType = "None"; break;
            }
            return true;
        }
        /// <summary>
        /// Takes the destination as an int and compares it with each PensionSyncDestination member
        /// cast to int, so callers pass the enum value cast to int. An int that matches no member
        /// leaves the code unchanged. None yields the empty code, which
        /// GetPensionSyncEnumFromDestinationCode reads back as None.
        /// </summary>
        public bool GetPensionSyncDestinationCodeFromEnum(int venmPensionSyncDestination, ref string rstrPensionSyncDestinationCode)
        {
            switch (venmPensionSyncDestination)
            {
                case (int)PensionSyncDestination.None: rstrPensionSyncDestinationCode = ""; break;
                case (int)PensionSyncDestination.PensionPlaypen: rstrPensionSyncDestinationCode = "PPP"; break;
                case (int)PensionSyncDestination.LegalAndGeneral: rstrPensionSyncDestinationCode = "LGS"; break;
                case (int)PensionSyncDestination.PeoplesPension: rstrPensionSyncDestinationCode = "TPP"; break;
                case (int)PensionSyncDestination.SmartPension: rstrPensionSyncDestinationCode = "SMP"; break;
                case (int)PensionSyncDestination.NOW: rstrPensionSyncDestinationCode = "NOW"; break;
                case (int)PensionSyncDestination.Aviva: rstrPensionSyncDestinationCode = "AVC"; break;
            }
            return true;
        }
        /// <summary>
        /// This is the only conversion here that throws on an unknown input: a display name that is
        /// not listed, including null or a different spelling, raises an Exception instead of
        /// returning. Names must match the output of GetPensionSyncDestinationFromEnum exactly; for
        /// example, "None" gives "".
        /// </summary>
        public bool GetPensionSyncDestinationCodeConstantFromDestinationConstant(string vstrDestination, ref string renmDestinationCode)
        {
            switch (vstrDestination)
            {
                case "None": renmDestinationCode = ""; break;
                case "Pension Playpen": renmDestinationCode = "PPP"; break;
                case "Legal & General": renmDestinationCode = "LGS"; break;
                case "People's Pension": renmDestinationCode = "TPP"; break;
                case "Smart Pension": renmDestinationCode = "SMP"; break;
                case "NOW:Pensions": renmDestinationCode = "NOW"; break;
                case "Aviva": renmDestinationCode = "AVC"; break;
                default: throw new Exception("Cannot find Pension Sync Destination Code using Destination name!");
            }
            return true;
        }
        /// <summary>
        /// Produces the display names that the name-based methods read back. An int that matches no
        /// member leaves the string unchanged.
        /// </summary>
        public bool GetPensionSyncDestinationFromEnum(int venmPensionSyncDestination, ref string rstrPensionSyncDestination)
        {
            switch (venmPensionSyncDestination)
            {
                case (int)PensionSyncDestination.None: rstrPensionSyncDestination = "None"; break;
                case (int)PensionSyncDestination.PensionPlaypen: rstrPensionSyncDestination = "Pension Playpen"; break;
                case (int)PensionSyncDestination.LegalAndGeneral: rstrPensionSyncDestination = "Legal & General"; break;
                case (int)PensionSyncDestination.PeoplesPension: rstrPensionSyncDestination = "People's Pension"; break;
                case (int)PensionSyncDestination.SmartPension: rstrPensionSyncDestination = "Smart Pension"; break;
                case (int)PensionSyncDestination.NOW: rstrPensionSyncDestination = "NOW:Pensions"; break;
                case (int)PensionSyncDestination.Aviva: rstrPensionSyncDestination = "Aviva"; break;
            }
            return true;
        }
        /// <summary>
        /// Reverses GetPensionSyncDestinationFromEnum with exact matching. An unknown or null name
        /// leaves the enum unchanged and still returns true, unlike the name-to-code lookup above,
        /// which throws.
        /// </summary>
        public bool GetPensionSyncEnumFromDestination(string rstrPensionSyncDestination, ref PensionSyncDestination venmPensionSyncDestination)
        {
            switch (rstrPensionSyncDestination)
            {
                case "None": venmPensionSyncDestination = PensionSyncDestination.None; break;
                case "Legal & General": venmPensionSyncDestination = PensionSyncDestination.LegalAndGeneral; break;
                case "Pension Playpen": venmPensionSyncDestination = PensionSyncDestination.PensionPlaypen; break;
                case "People's Pension": venmPensionSyncDestination = PensionSyncDestination.PeoplesPension; break;
                case "Smart Pension": venmPensionSyncDestination = PensionSyncDestination.SmartPension; break;
                case "NOW:Pensions": venmPensionSyncDestination = PensionSyncDestination.NOW; break;
                case "Aviva": venmPensionSyncDestination = PensionSyncDestination.Aviva; break;
            }
            return true;
        }
        /// <summary>
        /// Reverses GetPensionSyncDestinationCodeFromEnum. The empty string maps to None, so an
        /// empty code round-trips to None, while null matches no case and leaves the enum
        /// unchanged.
        /// </summary>
        public bool GetPensionSyncEnumFromDestinationCode(string rstrPensionSyncDestinationCode, ref PensionSyncDestination venmPensionSyncDestination)
        {
            switch (rstrPensionSyncDestinationCode)
            {
                case "": venmPensionSyncDestination = PensionSyncDestination.None; break;
                case "LGS": venmPensionSyncDestination = PensionSyncDestination.LegalAndGeneral; break;
                case "PPP": venmPensionSyncDestination = PensionSyncDestination.PensionPlaypen; break;
                case "TPP": venmPensionSyncDestination = PensionSyncDestination.PeoplesPension; break;
                case "SMP": venmPensionSyncDestination = PensionSyncDestination.SmartPension; break;
                case "NOW": venmPensionSyncDestination = PensionSyncDestination.NOW; break;
                case "AVC": venmPensionSyncDestination = PensionSyncDestination.Aviva; break;
            }
            return true;
        }
        /// <summary>
        /// Goes straight from code to display name, combining the code-to-enum and enum-to-name
        /// steps; for example, "" gives "None". An unknown code leaves the string unchanged.
        /// </summary>
        public bool GetPensionSyncDestinationFromDestinationCode(string rstrPensionSyncDestinationCode, ref string vstrPensionSyncDestination)
        {
            switch (rstrPensionSyncDestinationCode)
            {
                case "": vstrPensionSyncDestination = "None"; break;
                case "LGS": vstrPensionSyncDestination = "Legal & General"; break;
                case "PPP": vstrPensionSyncDestination = "Pension Playpen"; break;
                case "TPP": vstrPensionSyncDestination = "People's Pension"; break;
                case "SMP": vstrPensionSyncDestination = "Smart Pension"; break;
                case "NOW": vstrPensionSyncDestination = "NOW:Pensions"; break;
                case "AVC": vstrPensionSyncDestination = "Aviva"; break;
            }
            return true;
        }
        /// <summary>
        /// Reads a one-letter schedule status: "D" gives Due and "O" gives Overdue. Every other
        /// value, including lower case, empty or null, gives None, so the ref enum is always
        /// written.
        /// </summary>
        public bool GetContributionPaymentStatusEnumFromNESTScheduleStatus(string vstrNESTScheduleStatus, ref ContributionPaymentStatus renmPaymentStatus)
        {
            bool blnReturn = true;
            try
            {
                switch (vstrNESTScheduleStatus)
                {
                    case "D": renmPaymentStatus = ContributionPaymentStatus.Due; break;
                    case "O": renmPaymentStatus = ContributionPaymentStatus.Overdue; break;
                    default: renmPaymentStatus = ContributionPaymentStatus.None; break;
                }
            }
            catch(Exception ex)
            {
                throw ex;
            }            
            return blnReturn;
        }
        /// <summary>
        /// Maps a NESTSubmissionStatus onto the payroll SubmissionStatus, where Pending becomes
        /// Unsubmitted rather than a same-named member. An unlisted value writes None and returns
        /// false, so false marks an input that has no mapping.
        /// </summary>
        public bool GetPayrollSubmissionStatusFromNestSubmissionStatus(NESTSubmissionStatus venmNESTSubmissionStatus, ref SubmissionStatus venmPayrollSubmissionStatus)
        {
            bool blnReturn = true;
            try
            {
                switch (venmNESTSubmissionStatus)
                {
                    case NESTSubmissionStatus.None: venmPayrollSubmissionStatus = SubmissionStatus.None; break;
                    case NESTSubmissionStatus.Pending: venmPayrollSubmissionStatus = SubmissionStatus.Unsubmitted; break;
                    case NESTSubmissionStatus.Partial: venmPayrollSubmissionStatus = SubmissionStatus.Partial; break;
                    case NESTSubmissionStatus.Successful: venmPayrollSubmissionStatus = SubmissionStatus.Successful; break;
                    case NESTSubmissionStatus.Failed: venmPayrollSubmissionStatus = SubmissionStatus.Failed; break;
                    default: venmPayrollSubmissionStatus = SubmissionStatus.None; blnReturn = false; break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// The ref parameter comes first here, before the input string. Most labels are the spaced
        /// enum name, but "Invalid Postponement" maps to PostponementAfterEnrolment. An unlisted
        /// label leaves the enum unchanged and true is still returned.
        /// </summary>
        public bool GetAEHealthCheckEnumForAEArea(ref AEHealthCheckArea renmAEHealthCheckArea, string strAEHealthCheckArea)
        {
            bool blnReturn = true;
            switch (strAEHealthCheckArea)
            {
                case "AE Pension Active": renmAEHealthCheckArea = AEHealthCheckArea.AEPensionActive; break;
                case "Contractual Enrolment": renmAEHealthCheckArea = AEHealthCheckArea.ContractualEnrolment; break;
                case "DB Transitional Period": renmAEHealthCheckArea = AEHealthCheckArea.DBTransitionalPeriod; break;
                case "Enrolment": renmAEHealthCheckArea = AEHealthCheckArea.Enrolment; break;
                case "Opting Out": renmAEHealthCheckArea = AEHealthCheckArea.OptingOut; break;
                case "Pension End Date": renmAEHealthCheckArea = AEHealthCheckArea.PensionEndDate; break;
                case "Postponement": renmAEHealthCheckArea = AEHealthCheckArea.Postponement; break;
                case "Invalid Postponement": renmAEHealthCheckArea = AEHealthCheckArea.PostponementAfterEnrolment; break;
                case "Duplicate Enrolment": renmAEHealthCheckArea = AEHealthCheckArea.DuplicateEnrolment; break;
            }
            return blnReturn;
        }
    }
}
