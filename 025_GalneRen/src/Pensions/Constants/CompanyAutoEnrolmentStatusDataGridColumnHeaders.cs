/*
 * Supplies the header captions for grids showing automatic enrolment status, post-staging
 * summaries, employee activity and contributions, health check issues, provider submissions and
 * employees needing an uplift. Every member is a const string and each class serves one grid.
 * Captions such as Staff No and Surname are therefore repeated across classes and must be changed
 * in each place.
 */
using System;

namespace GalneRen.Pensions.Constants {
	public class CompanyAutoEnrolmentStatusDataGridColumnHeaders {
		public const string strCOMPANY_NAME = "Company Name";
		public const string strSTAGING_DATE = "Staging Date";
		public const string strBENEFICIARY_NAME = "Beneficiary Name";
		public const string strTALMEVIK_ASSESSING = "Talmevik Assessing";
        public const string strCHECKLIST_COMPLETE = "% Complete";
    }

	/// <summary>
	/// Prefixes such as lng and dtm do not match the member type: every member here is a string
	/// caption.
	/// </summary>
	public class CompanyAutoEnrolmentSummaryPostStagingDataGridColumnHeaders {
		public const string strCompanyName = "Company Name";
		public const string strPensionFundName = "Default Pension Fund";
		public const string lngCommsCount = "Communications Due";
		public const string lngSubmissionsCount = "Submissions Pending";
		public const string dtmLastSynced = "Last Synced";
		public const string dtmThreeYearAnniversary = "3 Year Anniversary";
		public const string dtmReEnrolmentDate = "Re-enrolment Date";
		public const string strWarning = "Warnings";
    }

	public class EmployeeAutoEnrolmentSummaryDataGridColumnHeaders {
		public const string strSTAFF_NO = "Staff No";
		public const string strSURNAME = "Surname";
		public const string strFORENAME = "Forenames";
		public const string strAE_CATEGORY = "AE Category";
		public const string strPENSION_FUND = "Pension Fund";
		public const string strEMPLOYEE_PERCENTAGE = "Ee %";
		public const string strEMPLOYER_PERCENTAGE = "Er %";
		public const string strLATEST_ACTIVITY = "Latest Activity";
	}

	public class EmployeeAutoEnrolmentActivityDataGridColumnHeaders {
		public const string strSTAFF_NO = "Staff No";
		public const string strFORENAMES = "Forenames";
		public const string strSURNAME = "Surname";
		public const string strDATE_CREATED = "Date Created";
		/// <summary>
		/// The member named for a start date holds the caption Auto Enrolment Activity Date, so the
		/// code name and the on-screen wording differ for this column.
		/// </summary>
		public const string strPRP_START_DATE = "Auto Enrolment Activity Date";
		public const string strACTIVITY_TYPE = "Activity Description";
		public const string strACTIVITY_ACTION = "Action";
	}

	public class EmployeeAutoEnrolmentContributionSummaryDataGridColumnHeaders {
		public const string strSTAFF_NO = "Staff No";
		public const string strFORENAMES = "Forenames";
		public const string strSURNAME = "Surname";
		public const string strPAYWM = "Pay Period";
		public const string strPAY_FREQUENCY = "Pay Frequency";
		/// <summary>
		/// The four monetary captions include a pound sign; the salary sacrifice caption does not.
		/// </summary>
		public const string strQUALIFYING_EARNINGS = "Qualifying Earnings (£)";
		public const string strPENSIONABLE_PAY = "Pensionable Pay (£)";
		public const string strEMPLOYEE_CONTRIBUTION = "Employee Contribution (£)";
		public const string strEMPLOYER_CONTRIBUTION = "Employer Contribution (£)";
		public const string strAVC_CONTRIBUTION = "AVC Contribution (£)";
        public const string strSALARY_SACRIFICE = "Salary Sacrifice";
    }

    /// <summary>
    /// Captions for the three columns of the health check grid.
    /// </summary>
    public class AEHealthCheckDataGridColumnHeaders {
        public const string strIssue = "Issue";
        public const string strArea = "Area";
        public const string strFix = "Fix";
    }

	public class PensionProviderAPISubmissionDataGridColumnHeaders {
		public const string strCOMPANY_NAME = "Company Name";
		public const string strSTATUS = "Status";
		public const string strSUBMISSION_ID = "Submission Id";
		public const string strDESTINATION = "Destination";
		public const string strFILE_TYPE = "File Type";
		/// <summary>
		/// The tax period column is captioned Period Number and the created-date column Date
		/// Submitted, so anything matching on captions must use the displayed wording.
		/// </summary>
		public const string strTAX_PERIOD = "Period Number";
		public const string strPAY_FREQUENCY = "Pay Frequency";
        public const string strDATE_CREATED = "Date Submitted";
        public const string strVIEW_FILE = "View File";
    }

    /// <summary>
    /// The Ee and Er captions come in two pairs, one pair for percentages and one for fixed
    /// amounts.
    /// </summary>
    public class EmployeesRequiringUpliftDataGridColumnHeaders {
        public const string strName = "Employee Name";
        public const string strEmployeePercentage = "Ee Percentage";
        public const string strEmployerPercentage = "Er Percentage";
        public const string strEmployeeFixedAmount = "Ee Fixed Amount";
        public const string strEmployerFixedAmount = "Er Fixed Amount";
    }
}
