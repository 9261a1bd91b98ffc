/*
 * Groups fixed values for automatic enrolment: display text for activities, opt-in states and
 * pension types, whole-number minimum contribution rates per phase with totals derived at compile
 * time, and a relief at source factor. Every member is const, so each value is copied into any
 * assembly that uses it, and changing a value needs those assemblies rebuilt.
 */
namespace GalneRen.AutoEnrolment.Constants {
    /// <summary>
    /// Text for each kind of enrolment activity. Two members hold identical text, so a stored
    /// activity value cannot show which of the two constants produced it.
    /// </summary>
    public class AutoEnrolmentActivity {
		public const string strEMPLOYEE_AUTO_ENROLLED = "Automatically Enrolled";
		public const string strEMPLOYEE_AUTO_ENROLLED_22 = "Automatically Enrolled";
		public const string strENROLMENT_AFTER_OPT_IN = "Opted In";
		public const string strEMPLOYEE_IN_QUALIFYING_SCHEME_PRIOR_TO_STAGING = "Employee in Qualifying Scheme Prior to Staging";
		public const string strDB_TRANSITIONAL_PERIOD_APPLIED = "DB Transitional Period Applied";
		public const string strPOSTPONEMENT_APPLIED = "Assessment Postponed";
		public const string strPENSION_CONTRIBUTION_ENDED = "Pension Contributions Ended";
		public const string strEMPLOYEE_OPT_OUT = "Opted Out";
		public const string strEMPLOYEE_ASSESSED_NON_ELIGIBLE = "Assessed as Non Eligible Jobholder";
		public const string strEMPLOYEE_ASSESSED_ENTITLED_WORKER = "Assessed as Entitled Worker";
		public const string strEMPLOYEE_CONTRACTUALLY_ENROLLED = "Contractually Enrolled";
		public const string strENROLLED_AFTER_CEASED_QUALIFYING_SCHEME = "Enrolled after end of Qualifying Scheme";
		public const string strENROLLED_ON_THREE_YEAR_ANNIVERSARY = "Enrolled on three year anniversary";
		public const string strEMPLOYEE_ASSESSED_WORKER = "Assessed as Worker";
	}

	public class OptInStatus {
		public const string strNotOptedIn = "Not Opted In";
		public const string strOptInThisPeriod = "Opt In This Period";
		public const string strOptInPreviousPeriod = "Opt In Previous Period";
	}

	public class AEPensionType {
		public const string strNone = "None";
		public const string strOccupationalPension = "Occupational Pension";
		public const string strPersonalPension = "Personal Pension";
	}

    /// <summary>
    /// Each phase total is the employee rate plus the employer rate, summed at compile time: phase
    /// one 1 + 1 = 2, phase two 3 + 2 = 5, phase three 5 + 3 = 8.
    /// </summary>
    public class MinimumContributionRates {
        public const int intEEMinimumContributionPhaseOne = 1;
        public const int intERMinimumContributionPhaseOne = 1;
        public const int intTotalMinimumContributionPhaseOne = intEEMinimumContributionPhaseOne + intERMinimumContributionPhaseOne;
        public const int intEEMinimumContributionPhaseTwo = 3;
        public const int intERMinimumContributionPhaseTwo = 2;
        public const int intTotalMinimumContributionPhaseTwo = intEEMinimumContributionPhaseTwo + intERMinimumContributionPhaseTwo;
        public const int intEEMinimumContributionPhaseThree = 5;
        public const int intERMinimumContributionPhaseThree = 3;
        public const int intTotalMinimumContributionPhaseThree = intEEMinimumContributionPhaseThree + intERMinimumContributionPhaseThree;
    }

    // NOTE, these should be where we keep the relief at source multiplier
    public class AECalculation {
        /// <summary>
        /// Despite its prefix this is a double, not an int. Multiplying an amount by it keeps 80
        /// per cent, so 50.00 becomes 40.00.
        /// </summary>
        public const double intReliefAtSourceMultiplier = 0.8;
    }
}
