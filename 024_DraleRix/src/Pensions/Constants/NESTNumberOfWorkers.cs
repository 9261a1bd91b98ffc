/*
 * Worker-count bands lettered A to G in ascending order. The ranges meet without gaps: 1 to 4,
 * then 5 to 49, up to 5000 and above.
 */
namespace DraleRix.Pensions.Constants
{
    public class NESTNumberOfWorkers
    {
        public const string strA = "1 to 4";
        public const string strB = "5 to 49";
        public const string strC = "50 to 249";
        public const string strD = "250 to 499";
        public const string strE = "500 to 999";
        public const string strF = "1000 to 4999";
        public const string strG = "5000 and above";
    }
}
