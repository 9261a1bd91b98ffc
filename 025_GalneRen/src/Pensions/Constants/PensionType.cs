/*
 * Defines display text for pension types, communication reference types, letter states, enrolment
 * categories, sync destinations and their short codes, file and sync submission kinds, NEST
 * submission states and types, and NEST workforce size bands. Every member is a const string, so
 * stored or compared values must match this exact text. Several classes reuse the same words, such
 * as None, each in its own member.
 */
namespace GalneRen.Pensions.Constants {
	public class PensionType {
		public const string strOccupational = "Occupational";
		public const string strPersonal = "Personal";
	}

	public class EmployeeReferenceTypeForComms {
		public const string strSTAFF_NUMBER = "Staff Number";
		public const string strNI_NUMBER = "NI Number";
		public const string strPAYROLL_ID = "Payroll ID";
	}
	
	/// <summary>
	/// Each letter state has its own caption. The pending state reads Distribution Required rather
	/// than echoing its member name.
	/// </summary>
	public class LetterStatus {
		public const string strPrinted = "Printed";
		public const string strEmailed = "Emailed";
		public const string strPortaled = "Sent to Portal";
		public const string strPending = "Distribution Required";
	}
	
	public class AutoEnrolmentCategory {
		public const string strNOT_YET_ASSESSED = "Not Yet Assessed";
		public const string strENTITLED_WORKER = "Entitled Worker";
		public const string strNON_ELIGIBLE_JOBHOLDER = "Non Eligible Jobholder";
		public const string strELIGIBLE_JOBHOLDER = "Eligible Jobholder";
		public const string strDOB_MISSING = "DOB Missing";
		public const string strWORKER = "Worker";
	}
	
	public class PensionSyncDestination {
		public const string strNONE = "None";
		public const string strPENSION_PLAYPEN = "Pension Playpen";
		public const string strLEGAL_AND_GENERAL = "Legal & General";
		public const string strPEOPLES_PENSION = "People's Pension";
		public const string strSMART_PENSION = "Smart Pension";
		public const string strNOW = "NOW:Pensions";
		public const string strAVIVA = "Aviva";
	}

	/// <summary>
	/// Short codes that pair with PensionSyncDestination only by matching member names; nothing in
	/// the code links the two classes, so adding a destination needs a member in both.
	/// </summary>
	public class PensionSyncDestinationCode {
		public const string strNONE = "";
		public const string strPENSION_PLAYPEN = "PPP";
		public const string strLEGAL_AND_GENERAL = "LGS";
		public const string strPEOPLES_PENSION = "TPP";
		public const string strSMART_PENSION = "SMP";
		public const string strNOW = "NOW";
		public const string strAVIVA = "AVC";
	}

	/// <summary>
	/// The full and pay period variants of membership hold the same text, and so do the two
	/// contributions variants. A stored value of Membership or Contributions therefore cannot show
	/// which variant produced it.
	/// </summary>
	public class PensionFileSubmissionType {
		public const string strNone = "None";
		public const string strPreStagingAssessment = "Pre Staging Assessment";
		public const string strFullMembership = "Membership";
		public const string strPayPeriodMemberShip = "Membership";
		public const string strFullContributions = "Contributions";
		public const string strPayPeriodContributions = "Contributions";
		public const string strPayPeriodMembershipAndContributions = "Membership & Contributions";

	}

	/// <summary>
	/// Submission kinds for sync traffic, from authorisation and credential steps to jobs and
	/// worker instructions. Here the combined kind reads Membership and Contributions, while
	/// PensionFileSubmissionType uses an ampersand, so the two sets do not compare equal as text.
	/// </summary>
	public class PensionSyncSubmissionType {
		public const string strNONE = "None";
		public const string strPENSION_PLAYPEN = "Pension Playpen";
		public const string strINTERMEDIARY = "Intermediary";
		public const string strINTERMEDIARY_SCOPE = "Intermediary Scope";
		public const string strINTERMEDIARY_CREDENTIALS = "Intermediary Credentials";
		public const string strSMT_AUTHORISATION = "SMT Authorisation";
		public const string strMEMBERSHIP_AND_CONTRIBUTIONS = "Membership and Contributions";
		public const string strMEMBERSHIP = "Membership";
		public const string strCONTRIBUTIONS = "Contributions";
		public const string strJOB = "Job";
		public const string strJOB_ERROR = "Job Error";
		public const string strWORKER_INSTRUCTION = "Worker Instruction";
	}

	public class NESTSubmissionStatus {
		public const string strNone = "None";
		public const string strPending = "Pending";
		public const string strPartial = "Partial";
		public const string strSuccessful = "Successful";
		public const string strFailed = "Failed";
	}

	public class NESTSubmissionType {
		public const string strNone = "None";
		public const string strEnrolWorkers = "Enrol Workers";
		public const string strContributions = "Contributions";
		public const string strApproveForPayment = "Approve For Payment";
		public const string strSetUpNewEmployer = "Set Up New Employer";
		public const string strRetrieveOptOuts = "Retrieve Opt-Outs";
		public const string strRetrieveSchedules = "Retrieve Schedules";
		public const string strRetrieveCurrentSetupDetails = "Current Setup Details";
		public const string strRetrieveStoppedContributions = "Retrieve Stopped Contributions";
		public const string strRetrieveRefunds = "Retrieve Refunds";
	}
	
	/// <summary>
	/// Workforce size bands with no gaps or overlaps, so each count falls in exactly one band: 60
	/// workers falls in strC (50 to 249), and 5000 falls in strG.
	/// </summary>
	public class NESTNumberOfWorkers {
		public const string strA = "1 to 4";
		public const string strB = "5 to 49";
		public const string strC = "50 to 249";
		public const string strD = "250 to 499";
		public const string strE = "500 to 999";
		public const string strF = "1000 to 4999";
		public const string strG = "5000 and above";
	}
}
