/*
 * Three tax treatment labels: Net, Gross and Incentive.
 */
namespace GalneRen.Payroll.Constants
{
    public  class TaxTreatment
    {
        public const string strNet = "Net";

        public const string strGross = "Gross";

        public const string strIncentive = "Incentive";
    }
}
