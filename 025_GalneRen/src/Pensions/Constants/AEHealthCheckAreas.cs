/*
 * Holds the area labels for automatic enrolment health check issues as const display strings. The
 * area captioned Invalid Postponement is held in strPostponementAfterEnrolment, whose name differs
 * from its text.
 */
namespace GalneRen.Pensions.Constants {
	public class AEHealthCheckAreas {
		public const string strAEPensionActive = "AE Pension Active";
		public const string strEnrolment = "Enrolment";
		public const string strContractualEnrolment = "Contractual Enrolment";
		public const string strDBTransitionalPeriod = "DB Transitional Period";
		public const string strPostponement = "Postponement";
		public const string strPensionEndDate = "Pension End Date";
		public const string strOptingOut = "Opting Out";
		public const string strPostponementAfterEnrolment = "Invalid Postponement";
		public const string strDuplicateEnrolment = "Duplicate Enrolment";
	}
}
