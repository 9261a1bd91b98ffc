/*
 * Pairs a decimal Amount with a PayFrequency value in a simple get/set holder. Amount reads 0m
 * until it is set.
 */
namespace TelreNia.GenderPayGapData
{
    public class clsPayFrequencyChangedList
    {
        private decimal _decAmount;
        public decimal Amount
        {
            get { return _decAmount; }
            set { _decAmount = value; }
        }

        private GalneRen.Payroll.Enums.PayFrequency _enmPayFrequency;
        public GalneRen.Payroll.Enums.PayFrequency enmPayFrequency
        {
            get { return _enmPayFrequency; }
            set { _enmPayFrequency = value; }
        }

    }
}
