/*
 * Names the three choices for adjusting basic pay: reduce it, set it to zero, or leave it as it
 * is.
 */
namespace DraleRix.Payroll.Constants
{
    public class BasicAdjustment
    {
        #region Constants
            public const string strReduceBasicPay = "Reduce Basic Pay";
            public const string strZeroiseBasicPay = "Zeroise Basic Pay";
            public const string strNoAdjustment = "No Adjustment";
        #endregion Constants
    }
}
