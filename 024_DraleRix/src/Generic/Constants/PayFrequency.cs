/*
 * Lists seven pay frequencies as display text, from weekly to annual; any string comparison
 * against them must match case and hyphens, as in 2-weekly, exactly.
 */
namespace DraleRix.Generic.Constants
{
    public class PayFrequency
    {
        #region Constants
            public const string strWEEKLY = "Weekly";
            public const string strMONTHLY = "Monthly";
            public const string str2WEEKLY = "2-weekly";
            public const string str4WEEKLY = "4-weekly";
            public const string strQUARTERLY = "Quarterly";
            public const string strHALF_YEARLY = "Half-Yearly";
            public const string strANNUAL = "Annual";
        #endregion Constants
    }
}
