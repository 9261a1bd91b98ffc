/*
 * Lists the report types and the bracketed placeholder tokens for company, employee and enrolment
 * letter details. The placeholder classes form an inheritance chain from company to employee to
 * enrolment letter. Each later class exposes every token of the classes above it through its own
 * name, and a token added to a base class becomes visible in all derived ones.
 */
namespace GalneRen.Reports.Constants {
	public class ReportPlaceholderBase {
	}

	/// <summary>
	/// The All value carries a trailing space, so exact comparisons must include that space; the
	/// other types have none.
	/// </summary>
	public class ReportType {
		public const string strNONE = "None";
		public const string strALL = "All ";
		public const string strCOMPANY = "Company";
		public const string strEMPLOYEE = "Employee";
		public const string strGLOBAL = "Global";
	}

	/// <summary>
	/// Each token is a field name in square brackets. The company and primary contact blocks share
	/// address, postcode, email and telephone tokens, but only the primary contact has title,
	/// forename, surname and mobile tokens.
	/// </summary>
	public class CompanyPlaceholder {
		public const string strCOMPANY_NAME = "[CompanyName]";
		public const string strCOMPANY_ADDRESS1 = "[CompanyAddress1]";
		public const string strCOMPANY_ADDRESS2 = "[CompanyAddress2]";
		public const string strCOMPANY_ADDRESS3 = "[CompanyAddress3]";
		public const string strCOMPANY_ADDRESS4 = "[CompanyAddress4]";
		public const string strCOMPANY_POSTCODE = "[CompanyPostCode]";
		public const string strCOMPANY_EMAIL = "[CompanyEmail]";
		public const string strCOMPANY_TELEPHONE = "[CompanyTelephone]";
		public const string strPRIMARY_CONTACT_TITLE = "[PrimaryContactTitle]";
		public const string strPRIMARY_CONTACT_FORENAME = "[PrimaryContactForename]";
		public const string strPRIMARY_CONTACT_SURNAME = "[PrimaryContactSurname]";
		public const string strPRIMARY_CONTACT_ADDRESS1 = "[PrimaryContactAddress1]";
		public const string strPRIMARY_CONTACT_ADDRESS2 = "[PrimaryContactAddress2]";
		public const string strPRIMARY_CONTACT_ADDRESS3 = "[PrimaryContactAddress3]";
		public const string strPRIMARY_CONTACT_ADDRESS4 = "[PrimaryContactAddress4]";
		public const string strPRIMARY_CONTACT_POSTCODE = "[PrimaryContactPostCode]";
		public const string strPRIMARY_CONTACT_EMAIL = "[PrimaryContactEmail]";
		public const string strPRIMARY_CONTACT_TELEPHONE = "[PrimaryContactTelephone]";
		public const string strPRIMARY_CONTACT_MOBILE = "[PrimaryContactMobile]";
	}

	/// <summary>
	/// Const members are static, so EmployeePlaceholder.strCOMPANY_NAME names the same token as
	/// CompanyPlaceholder.strCOMPANY_NAME. The employee block adds ten tokens of its own and has no
	/// mobile token.
	/// </summary>
	public class EmployeePlaceholder : CompanyPlaceholder {
		public const string strEMPLOYEE_TITLE = "[EmployeeTitle]";
		public const string strEMPLOYEE_FORENAME = "[EmployeeForename]";
		public const string strEMPLOYEE_SURNAME = "[EmployeeSurname]";
		public const string strEMPLOYEE_ADDRESS1 = "[EmployeeAddress1]";
		public const string strEMPLOYEE_ADDRESS2 = "[EmployeeAddress2]";
		public const string strEMPLOYEE_ADDRESS3 = "[EmployeeAddress3]";
		public const string strEMPLOYEE_ADDRESS4 = "[EmployeeAddress4]";
		public const string strEMPLOYEE_POSTCODE = "[EmployeePostCode]";
		public const string strEMPLOYEE_EMAIL = "[EmployeeEmail]";
		public const string strEMPLOYEE_TELEPHONE = "[EmployeeTelephone]";
	}

	/// <summary>
	/// Adds tokens for the provider name, deferral and enrolment dates, an enrolment contact block,
	/// the generation date, contribution percentages, triggers for three periods and lower
	/// thresholds for two periods, weekly and monthly.
	/// </summary>
	public class AutoEnrolmentLetterPlaceholder : EmployeePlaceholder {
		public const string strPENSION_PROVIDER_NAME = "[PensionProviderName]";
		public const string strDEFERRAL_DATE = "[DeferralDate]";
		public const string strENROLMENT_DATE = "[EnrolmentDate]";
		public const string strAUTO_ENROLMENT_CONTACT_TITLE = "[AutoEnrolmentContactTitle]";
		public const string strAUTO_ENROLMENT_CONTACT_FORENAME = "[AutoEnrolmentContactForename]";
		public const string strAUTO_ENROLMENT_CONTACT_SURNAME = "[AutoEnrolmentContactSurname]";
		public const string strAUTO_ENROLMENT_CONTACT_ADDRESS1 = "[AutoEnrolmentContactAddress1]";
		public const string strAUTO_ENROLMENT_CONTACT_ADDRESS2 = "[AutoEnrolmentContactAddress2]";
		public const string strAUTO_ENROLMENT_CONTACT_ADDRESS3 = "[AutoEnrolmentContactAddress3]";
		public const string strAUTO_ENROLMENT_CONTACT_ADDRESS4 = "[AutoEnrolmentContactAddress4]";
		public const string strAUTO_ENROLMENT_CONTACT_POSTCODE = "[AutoEnrolmentContactPostCode]";
		public const string strAUTO_ENROLMENT_CONTACT_EMAIL = "[AutoEnrolmentContactEmail]";
		public const string strAUTO_ENROLMENT_CONTACT_TELEPHONE = "[AutoEnrolmentContactTelephone]";
		public const string strAUTO_ENROLMENT_CONTACT_MOBILE = "[AutoEnrolmentContactMobile]";
		public const string strDATE_LETTER_GENERATED = "[DateLetterGenerated]";
		public const string strAUTO_ENROLMENT_TRIGGER_WEEKLY = "[AutoEnrolmentTriggerWeekly]";
		public const string strAUTO_ENROLMENT_TRIGGER_MONTHLY = "[AutoEnrolmentTriggerMonthly]";
		public const string strAUTO_ENROLMENT_TRIGGER_ANNUAL = "[AutoEnrolmentTriggerAnnual]";
		public const string strAUTO_ENROLMENT_EE_PERCENTAGE = "[AutoEnrolmentEEPercentage]";
		public const string strAUTO_ENROLMENT_ER_PERCENTAGE = "[AutoEnrolmentERPercentage]";
        public const string strAUTO_ENROLMENT_LOWERTHRESHOLD_WEEKLY = "[AutoEnrolmentLowerThresholdWeekly]";
        public const string strAUTO_ENROLMENT_LOWERTHRESHOLD_MONTHLY = "[AutoEnrolmentLowerThresholdMonthly]";
    }
}
