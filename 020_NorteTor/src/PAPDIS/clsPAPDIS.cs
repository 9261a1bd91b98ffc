using System;
using DORVAVO.Datasets.Extended;
using GalneRen.AutoEnrolment.Enums;
using clsDefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues;

namespace NorteTor.PAPDIS
{
    /// <summary>
    /// Assessment codes sent in a PAPDIS document for the worker's auto enrolment category.
    /// </summary>
    public enum PensionSyncAssessmentCodeSend
    {
        Not_assessed = 0,
        Eligible_jobholder = 1,
        Non_eligible_jobholder = 2,
        Entitled_worker = 3,
        Enrolled_worker = 4
    }

    /// <summary>
    /// Event codes of a PAPDIS document: Status carries no event, Input an enrolment, Opt_in an
    /// opt in, and State_input the enrolment of a worker already in a qualifying scheme.
    /// </summary>
    public enum PensionSyncEventCodeResponse
    {
        Status = 0,
        Input = 1,
        Opt_in = 2,
        State_input = 3
    }

    /// <summary>
    /// Exit reason codes: leaving employment, or ceasing to be an active member of the scheme
    /// (which ends the pension contributions).
    /// </summary>
    public enum PensionSyncExitReasonCode
    {
        Left_employment = 1,
        Ceased_membership = 2
    }

    /// <summary>
    /// Turns a payroll PAPDIS row into the codes of a PAPDIS document.
    /// </summary>
    public class clsPAPDIS
    {
        /// <summary>
        /// A worker already in a qualifying scheme before staging is an enrolled worker; otherwise
        /// the code follows the row's auto enrolment category.
        /// </summary>
        public int GetPapdisAssessmentCode(dstxPapdis.vwPapdisRow vdrPapdis)
        {
            if (vdrPapdis.blnEmpInQualifyingSchemePriorToStaging)
            {
                return (int)PensionSyncAssessmentCodeSend.Enrolled_worker;
            }

            switch ((AutoEnrolmentCategory)vdrPapdis.lngAECategory)
            {
                case AutoEnrolmentCategory.EligibleJobholder:
                    return (int)PensionSyncAssessmentCodeSend.Eligible_jobholder;
                case AutoEnrolmentCategory.NonEligibleJobholder:
                    return (int)PensionSyncAssessmentCodeSend.Non_eligible_jobholder;
                case AutoEnrolmentCategory.EntitledWorker:
                    return (int)PensionSyncAssessmentCodeSend.Entitled_worker;
                default:
                    return (int)PensionSyncAssessmentCodeSend.Not_assessed;
            }
        }

        /// <summary>
        /// The event code of the row's auto enrolment activity: an enrolment, an opt in, or no
        /// event.
        /// </summary>
        public int GetPapdisEventCode(dstxPapdis.vwPapdisRow vdrPapdis)
        {
            switch ((Activities)vdrPapdis.lngAutoEnrolType)
            {
                case Activities.EmployeeAutoEnrolled:
                case Activities.EmployeeAutoEnrolledAge22:
                case Activities.EmployeeContractuallyEnrolled:
                case Activities.EnrolledAfterCeasedQualifyingScheme:
                case Activities.EnrolledOnThreeYearAnniversary:
                case Activities.EmployeeReenrolled:
                    return (int)PensionSyncEventCodeResponse.Input;
                case Activities.EnrolmentOccurredAfterOptIn:
                    return (int)PensionSyncEventCodeResponse.Opt_in;
                default:
                    return (int)PensionSyncEventCodeResponse.Status;
            }
        }

        /// <summary>
        /// A leave date makes a leaver; otherwise a pension end date makes the worker cease
        /// membership. Returns false, leaving the outputs unchanged, when the row has neither.
        /// </summary>
        public bool GetPapdisExitInformation(dstxPapdis.vwPapdisRow vdrPapdis, ref DateTime rdtmExitDate, ref int rintExitReasonCode)
        {
            if (vdrPapdis.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
            {
                rdtmExitDate = vdrPapdis.dtmLeaveDate;
                rintExitReasonCode = (int)PensionSyncExitReasonCode.Left_employment;
                return true;
            }

            if (vdrPapdis.dtmPensionEndDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
            {
                rdtmExitDate = vdrPapdis.dtmPensionEndDate;
                rintExitReasonCode = (int)PensionSyncExitReasonCode.Ceased_membership;
                return true;
            }

            return false;
        }
    }
}
