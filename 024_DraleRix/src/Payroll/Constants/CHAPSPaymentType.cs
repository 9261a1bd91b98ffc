/*
 * Names the two payment speeds, normal and same day, as text.
 */
namespace DraleRix.Payroll.Constants
{
    public class CHAPSPaymentType
    {
        #region Constants
            public const string strNormal = "Normal";
            public const string strSameDay = "Same Day";
        #endregion Constants
    }
}
