/*
 * Carries one employee's data as a flat set of public get/set properties, grouped by value type,
 * with no logic beyond three serialization checks. Three dates are nullable, and each has a
 * matching ShouldSerialize method. Serializers that follow that naming convention, such as
 * Json.NET, call the method and omit the field when the date is null or not later than the shared
 * default date constant. Every other property is always written.
 */
using System;
using GalneRen.Generic.Constants;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class Employee
    {
        public bool blnActiveAEPension { get; set; }
        public bool blnAlreadyInQualifyingScheme { get; set; }
        public bool blnApplyDirectorNIRules { get; set; }
        public bool blnCumulativeTaxBasis { get; set; }
        public bool blnDirector { get; set; }
        public bool blnEJTriggeredDuringQualifyingPension { get; set; }
        public bool blnEmpInQualifyingSchemePriorToStaging { get; set; }
        public bool blnExludedFromAE { get; set; }
        public bool blnHolidayHours { get; set; }
        public bool blnIrregularPayment { get; set; }
        public bool blnIsUkResident { get; set; }
        public bool blnOldPayrollIDUnknown { get; set; }
        public bool blnPostponementLetterReceived { get; set; }
        public bool blnSalaried { get; set; }
        public bool blnStudentLoan { get; set; }
        public bool blnSubcontractor { get; set; }

        public double dblPartnershipUTR { get; set; }
        public double dblSubContractorUTR { get; set; }

        /// <summary>
        /// Decimal amounts keep exact base-10 values, so money and hour figures round-trip without
        /// binary rounding, and they read as 0 when never assigned.
        /// </summary>
        public decimal decHolsAllowance { get; set; }
        public decimal decHolsTaken { get; set; }
        public decimal decP45GP { get; set; }
        public decimal decP45Tax { get; set; }
        public decimal decPayRate { get; set; }
        public decimal decQualifyingEarnings { get; set; }
        public decimal decSalary { get; set; }
        public decimal decStdHours { get; set; }

        /// <summary>
        /// These non-nullable dates have no ShouldSerialize method, so they are always written;
        /// when never assigned they hold DateTime.MinValue rather than being left out.
        /// </summary>
        public DateTime dtmAEEmployeeEligibleDate { get; set; }
        public DateTime dtmAESchemeJoinDate { get; set; }
        public DateTime dtmCategorisationDate { get; set; }
        public DateTime dtmContractualEnrolment { get; set; }
        public DateTime dtmDateEmpCeasedContribs { get; set; }
        public DateTime dtmDateEmpLastOptedOut { get; set; }
        /// <summary>
        /// Nullable, so an absent director date can be told apart from a set one; the check below
        /// decides whether it is serialized.
        /// </summary>
        public DateTime? dtmDirectorDate { get; set; }

        public bool ShouldSerializedtmDirectorDate()
        {
            // Both conditions are needed: HasValue guards the Value read, which throws
            // InvalidOperationException on null. The strict comparison also drops a date equal to
            // or earlier than the default constant, so a placeholder date is treated the same as
            // no date.
            return dtmDirectorDate.HasValue && dtmDirectorDate.Value > clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        }

        public DateTime dtmDOB { get; set; }
        public DateTime dtmEJPostponementDate { get; set; }
        public DateTime dtmEmpPostponementEndDate { get; set; }
        public DateTime dtmJobholderOptOut { get; set; }
        public DateTime dtmJoinDate { get; set; }
        public DateTime? dtmLeaveDate { get; set; }

        /// <summary>
        /// Same rule as for the director date: the leave date is serialized only when present and
        /// strictly after the default constant.
        /// </summary>
        public bool ShouldSerializedtmLeaveDate()
        {
            return dtmLeaveDate.HasValue && dtmLeaveDate.Value > clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        }

        public DateTime dtmOptInEnrolment { get; set; }
        public DateTime? dtmPayDate { get; set; }

        /// <summary>
        /// Same presence-and-after-default test, applied to the pay date.
        /// </summary>
        public bool ShouldSerializedtmPayDate()
        {
            return dtmPayDate.HasValue && dtmPayDate.Value > clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        }

        public DateTime dtmWorkerPostponeDate { get; set; }

        /// <summary>
        /// Integer codes whose meanings are not defined in this class; sender and receiver must
        /// agree on the values, and an unassigned field is sent as 0.
        /// </summary>
        public int lngAECategory { get; set; }
        public int lngBusinessType { get; set; }
        public int lngenmPayFrequency { get; set; }
        public int lngenmPaymentMethod { get; set; }
        public int lngenmPayrollStatus { get; set; }
        public int lngenmRowState { get; set; }
        public int lngenmRowSyncState { get; set; }
        public int lngFKCompany { get; set; }
        public int lngGender { get; set; }
        public int lngMaritalStatus { get; set; }
        public int lngNOWPensionRecordType { get; set; }
        public int lngPKEmployee { get; set; }
        public int lngRetirementAge { get; set; }
        public int lngTaxTreatment { get; set; }
        public int lngWFKCompany { get; set; }
        public int lngWFKDepartment { get; set; }
        public int lngWFKDivision { get; set; }
        public int lngWFKLocation { get; set; }
        public int lngWPKEmployee { get; set; }

        /// <summary>
        /// String properties start as null, and nothing in this class trims, checks or limits them,
        /// so they are passed on exactly as assigned.
        /// </summary>
        public string strAddress1 { get; set; }
        public string strAddress2 { get; set; }
        public string strAddress3 { get; set; }
        public string strAddress4 { get; set; }
        public string strCISCorrelationID { get; set; }
        public string strCISError { get; set; }
        public string strCISStatus { get; set; }
        public string strCompanyRegistrationNumber { get; set; }
        public string strCurTaxCode { get; set; }
        public string strEmailAddress { get; set; }
        public string strForeignCountry { get; set; }
        public string strForenames { get; set; }
        public string strHRVerificatioNo { get; set; }
        public string strIRPRNumber { get; set; }
        public string strNICode { get; set; }
        public string strNINumber { get; set; }
        public string strNormalHoursWorked { get; set; }
        public string strOptoutRef { get; set; }
        public string strPartnershipName { get; set; }
        public string strPassportNo { get; set; }
        public string strPhoneNumber { get; set; }
        public string strPhoneNumber2 { get; set; }
        public string strPostcode { get; set; }
        public string strStaffNo { get; set; }
        public string strSubcontractorVerificationNumber { get; set; }
        public string strSurname { get; set; }
        public string strTitle { get; set; }
        public string strTradingName { get; set; }
        public string strVATNumber { get; set; }
    }
}
