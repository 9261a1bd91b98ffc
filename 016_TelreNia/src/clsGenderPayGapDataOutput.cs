/*
 * Holds one record of pay data as five read-write properties, each a plain pass-through to its
 * private field with no validation, so unset values stay at zero.
 */
namespace TelreNia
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
        /// Stored as a plain integer code, and any int value is accepted.
        /// </summary>
        private int _Gender;

        public int Gender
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
        /// Stored independently: setting hours or total pay never recomputes this rate.
        /// </summary>
        private decimal _HourlyRate;

        public decimal HourlyRate
        {

            get { return _HourlyRate; }
            set { _HourlyRate = value; }

        }

        private decimal _TotalBonus;

        public decimal TotalBonus
        {

            get { return _TotalBonus; }
            set { _TotalBonus = value; }

        }

    }
}
