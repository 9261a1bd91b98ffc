/*
 * Holds one set of hours, gender, period pay, bonus, hourly rate and a full-pay-relevant flag,
 * each a plain get/set property over a private field.
 */
namespace TelreNia.GenderPayGapData
{
    public class clsGenderPayGapDataOutput
    {
        private decimal _HoursWorked;
        public decimal HoursWorked
        {
            get { return _HoursWorked; }
            set { _HoursWorked = value; }
        }
        /// <summary>
        /// Gender is an unconstrained string and stays null until it is set.
        /// </summary>
        private string _Gender;
        public string Gender
        {
            get { return _Gender; }
            set { _Gender = value; }
        }
        private decimal _TotalPayInPeriod;
        public decimal TotalPayInPeriod
        {
            get { return _TotalPayInPeriod; }
            set { _TotalPayInPeriod = value; }
        }
        /// <summary>
        /// HourlyRate is not derived here from TotalPayInPeriod and HoursWorked, so the caller must
        /// set it.
        /// </summary>
        private decimal _HourlyRate;
        public decimal HourlyRate
        {
            get { return _HourlyRate; }
            set { _HourlyRate = value; }
        }
        private decimal _TotalBonusInPeriod;
        public decimal TotalBonusInPeriod
        {
            get { return _TotalBonusInPeriod; }
            set { _TotalBonusInPeriod = value; }
        }
        private bool _FullPayRelevantEmployee;
        public bool FullPayRelevantEmployee
        {
            get { return _FullPayRelevantEmployee; }
            set { _FullPayRelevantEmployee = value; }
        }
    }
}
