/*
 * Three labels for how basic pay is adjusted, ranging from reducing it to zeroing it, or none.
 */
namespace GalneRen.Payroll.Constants
{
    public  class BasicAdjustment
    {

        public const string strReduceBasicPay = "Reduce Basic Pay";
        public const string strZeroiseBasicPay = "Zeroise Basic Pay";
        public const string strNoAdjustment = "No Adjustment";
    }
}
