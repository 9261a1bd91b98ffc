/*
 * Display texts for the pension type, with a None choice; plain == comparison matches exact case
 * only.
 */
namespace DraleRix.AutoEnrolment.Constants
{
    public class AEPensionType
    {
        public const string strNone = "None";
        public const string strOccupationalPension = "Occupational Pension";
        public const string strPersonalPension = "Personal Pension";
    }
}
