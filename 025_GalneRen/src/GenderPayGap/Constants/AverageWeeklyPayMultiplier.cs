/*
 * Holds two shared decimal multipliers, one for monthly and one for annual amounts, as static
 * readonly fields.
 */
namespace GalneRen.GenderPayGap.Constants
{
    public class AverageWeeklyPayMultiplier
    {
        public static readonly decimal decMonthly = 4.35M;
        public static readonly decimal decAnnually = 52.18M;
    }
}
