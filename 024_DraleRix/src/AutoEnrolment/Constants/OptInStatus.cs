/*
 * Three opt-in states as display strings: none, this period, or a previous period.
 */
namespace DraleRix.AutoEnrolment.Constants
{
    public class OptInStatus
    {
        public const string strNotOptedIn = "Not Opted In";
        public const string strOptInThisPeriod = "Opt In This Period";
        public const string strOptInPreviousPeriod = "Opt In Previous Period";
    }
}
