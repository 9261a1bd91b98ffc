namespace GalneRen.Payroll.Constants
{
    /// <summary>
    /// Headers for the redeclaration grid. They are the same as
    /// DeclarationOfComplianceDataGridColumnHeaders except for the jobholder counts ("re-enrolled")
    /// and the re-enrolment date.
    /// </summary>
    public class RedeclarationOfComplianceDataGridColumnHeaders
    {
        public const string strGovernmentGatewayId = "Government Gateway Id";


        public const string strLetterCode = "Letter Code";

        public const string strYourTitle = "Title";

        public const string strYourForenames = "Your Forename";

        public const string strYourSurname = "Your Surname";

        public const string strYourAddress1 = "Your Address 1";

        public const string strYourAddress2 = "Your Address 2";

        public const string strYourAddress3 = "Your Address 3";

        public const string strYourAddress4 = "Your Address 4";

        public const string strYourPostCode = "Your PostCode";

        public const string strYourTelephone = "Your Telephone";

        public const string strYourEmail = "Your Email";

        public const string strRelationshipToEmployer = "Relationship To Employer";

        public const string strEmployerTitle = "Employer senior contact title";

        public const string strEmployerForenames = "Employer senior contact first name";

        public const string strEmployerSurname = "Employer senior contact last name";

        public const string strEmployerAddress1 = "Employer Address Line 1";

        public const string strEmployerAddress2 = "Employer Address Line 2";

        public const string strEmployerAddress3 = "Employer Address Line 3";

        public const string strEmployerAddress4 = "Employer City";

        public const string strEmployerPostCode = "Employer Postcode";

        public const string strEmployerTelephone = "Employer Senior Contact Telephone";

        public const string strEmployerEmail = "Employer senior contact email address";

        public const string strCompanyName = "Employer Name";

        public const string strCompaniesHouseNumber = "Companies House Number";

        public const string strVATRegistrationNumber = "VAT Registration Number";

        public const string strPAYERef = "PAYE scheme reference (1)";

        public const string strPensionSchemeReference = "EPSR or Unique Employer NEST ID scheme (1)";

        public const string strBeneficiary = "Name of pension scheme provider (1)";

        public const string strBeneficiaryAddress1 = "Pension scheme provider address line 1 (1)";

        public const string strBeneficiaryAddress2 = "Pension scheme provider address line 2 (1)";

        public const string strBeneficiaryAddress3 = "Pension scheme provider address line 3 (1)";

        public const string strBeneficiaryAddress4 = "Pension scheme provider city (1)";

        public const string strBeneficiaryPostCode = "Pension scheme provider postcode (1)";

        /// <summary>
        /// The text says "re-enrolled", unlike the declaration class.
        /// </summary>
        public const string strNumberOfEligibleJobholders = "Number of eligible jobholders re-enrolled into Pension Scheme (1)";

        public const string strNumberOfEmployees = "Total number of workers";

        public const string strNumberOfExistingSchemeMembers = "Workers already in a qualifying scheme";

        public const string strNumberOfTransitionalPeriod = "Eligible jobholders subject to transitional period";

        /// <summary>
        /// Takes the place of the declaration's "Deferral date" column.
        /// </summary>
        public const string strReenrolmentDate = "Auto re-enrolment date";

        public const string strPensionSchemeType = "Pension scheme type (1)";

        public const string strWorkersNotAccountedFor = "Other workers";


        public const string strIndustrialAndProvidentSocietyNumber = "Industrial and Provident Society Number";

        public const string strRegisteredCharityNumber = "Registered Charity Number";

        public const string strEmployerContactJobTitle = "Employer senior contact job title";

        public const string strEmployerContactEmailPreferred = "Employer senior contact email preferred";

        public const string strEmployerCounty = "Employer County";

        public const string strEmployerCountry = "Employer Country";

        public const string strPAYERef2 = "PAYE scheme reference (2)";

        public const string strPAYERef3 = "PAYE scheme reference (3)";

        public const string strPAYERef4 = "PAYE scheme reference (4)";

        public const string strBeneficiaryCounty = "Pension scheme provider county (1)";

        public const string strBeneficiaryCountry = "Pension scheme provider country (1)";

        public const string strPensionFundName = "Pension scheme name (1)";

        public const string strPensionSchemeRegistryNumber = "PSR (1)";

        public const string strPensionSchemeType2 = "Pension scheme type (2)";

        public const string strPensionSchemeReference2 = "EPSR or Unique Employer NEST ID scheme (2)";

        public const string strPensionSchemeProvider2 = "Name of pension scheme provider (2)";

        public const string strPensionSchemePostcode2 = "Pension scheme provider postcode (2)";

        public const string strPensionScheme2Address1 = "Pension scheme provider address line 1 (2)";

        public const string strPensionScheme2Address2 = "Pension scheme provider address line 2 (2)";

        public const string strPensionScheme2Address3 = "Pension scheme provider address line 3 (2)";

        public const string strPensionScheme2Address4 = "Pension scheme provider city (2)";

        public const string strPensionSchemeCounty2 = "Pension scheme provider county (2)";

        public const string strPensionSchemeCountry2 = "Pension scheme provider country (2)";

        public const string strPensionSchemeRegistryNumber2 = "PSR (2)";

        public const string strNumberOfEligibleJobholders2 = "Number of eligible jobholders re-enrolled into Pension Scheme (2)";

        public const string strPensionFundName2 = "Pension scheme name (2)";

        public const string strPensionSchemeType3 = "Pension scheme type (3)";

        public const string strPensionSchemeReference3 = "EPSR or Unique Employer NEST ID scheme (3)";

        public const string strPensionSchemeProvider3 = "Name of pension scheme provider (3)";

        public const string strPensionSchemePostcode3 = "Pension scheme provider postcode (3)";

        public const string strPensionScheme3Address1 = "Pension scheme provider address line 1 (3)";

        public const string strPensionScheme3Address2 = "Pension scheme provider address line 2 (3)";

        public const string strPensionScheme3Address3 = "Pension scheme provider address line 3 (3)";

        public const string strPensionScheme3Address4 = "Pension scheme provider city (3)";

        public const string strPensionSchemeCounty3 = "Pension scheme provider county (3)";

        public const string strPensionSchemeCountry3 = "Pension scheme provider country (3)";

        public const string strPensionSchemeRegistryNumber3 = "PSR (3)";

        public const string strNumberOfEligibleJobholders3 = "Number of eligible jobholders re-enrolled into Pension Scheme (3)";

        public const string strPensionFundName3 = "Pension scheme name (3)";
    }
}
