/*
 * Names tax treatments as text: net, gross, and a separate incentive entry.
 */
namespace DraleRix.Payroll.Constants
{
    public class TaxTreatment
    {
        #region Constants
            public const string strNet = "Net";
            public const string strGross = "Gross";

            public const string strIncentive = "Incentive";
        #endregion Constants
    }
}
