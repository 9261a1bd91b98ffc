using System;

namespace NorteTor.NEST.NESTSetupNewEmployerFormData
{
    /// <summary>
    /// The values the NEST new employer screen collects, which clsNESTSetupNewEmployer.SubmitNewEmployer
    /// turns into a set up new employer request.
    /// </summary>
    public class clsNESTSetupNewEmployerFormData
    {
        /// <summary>
        /// How the contribution payment due date is set: NEST's default, a number of days after the
        /// end of the pay reference period, or a day of the month.
        /// </summary>
        public enum enmPaymentDueBasis
        {
            NESTDefault,
            PRPRelativePostInvoice,
            SpecificDayOfMonth
        }

        public int lngPKCompany { get; set; }
        public DateTime dtmStagingDate { get; set; }
        public string strNumberOfWorkers { get; set; } = "";

        public string strContactTitle { get; set; } = "";
        public string strContactForename { get; set; } = "";
        public string strContactSurname { get; set; } = "";
        public string strContactAddress1 { get; set; } = "";
        public string strContactAddress2 { get; set; } = "";
        public string strContactTownCity { get; set; } = "";
        public string strContactCountry { get; set; } = "";
        public string strContactPostCode { get; set; } = "";
        public string strContactEmailAddress { get; set; } = "";
        public string strContactPhone { get; set; } = "";

        public string strGroupName { get; set; } = "";
        public string strEarningBasis { get; set; } = "";
        public bool blnLegalMinimumConts { get; set; }
        public string strPaymentFrequency { get; set; } = "";

        public enmPaymentDueBasis enmPaymentDueDateBasis { get; set; }
        public int intDaysAfterEndOfPeriod { get; set; }
        public int intDayOfMonth { get; set; }
        public bool blnOnPRPEnd { get; set; }
    }
}
