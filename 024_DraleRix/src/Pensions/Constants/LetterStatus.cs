/*
 * Letter distribution states. Field names and texts differ: for example, strPending reads
 * "Distribution Required".
 */
namespace DraleRix.Pensions.Constants
{
    public class LetterStatus
    {
        public const string strPrinted = "Printed";
        public const string strEmailed = "Emailed";
        public const string strPortaled = "Sent to Portal";
        public const string strPending = "Distribution Required";
    }
}
