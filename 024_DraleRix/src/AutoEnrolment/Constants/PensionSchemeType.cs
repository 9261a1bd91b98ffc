/*
 * Scheme type texts without the word Pension, unlike the similar AEPensionType values.
 */
namespace DraleRix.AutoEnrolment.Constants
{
    public class PensionSchemeType
    {
        //AE Pension types
        public const string strNONE = "None";
        public const string strOCCUPATIONAL = "Occupational";
        public const string strPERSONAL = "Personal";
    }
}
