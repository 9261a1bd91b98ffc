/*
 * Holds one holiday-pay record as plain state. Each private field backs one public property whose
 * getter returns it and whose setter stores the incoming value unchanged. No property validates,
 * converts or derives anything, and no field is read by any other member. So every value,
 * including dates, row-state integers and keys, is exactly what the last caller assigned.
 * Consistency between related amounts, such as credits accrued, taken and adjusted, is not
 * enforced here and rests with the code that fills and reads the object.
 */
using DORVAVO;
using System;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class PayHoliday
    {
        private bool _blnHolidayHours;
        /// <summary>
        /// The BF, this-period and taken credit amounts are independent decimals. No property here
        /// sums or nets them, so any running balance must be computed and kept in step by the
        /// caller.
        /// </summary>
        private decimal _decBFHolidayPayCreditsAccrued;
        private decimal _decBFHolidayPayCreditsTaken;
        private decimal _decHolidayPayCreditsAccruedThisPeriod;
        private decimal _decHolidayPayCreditsTaken;
        private decimal _decHolidayTaken;
        /// <summary>
        /// Both dates default to DateTime.MinValue until set, and nothing checks that the start
        /// precedes the end.
        /// </summary>
        private DateTime _dtmEndDate;
        private DateTime _dtmStartDate;
        /// <summary>
        /// Row state and sync state are stored as raw ints, so any value is accepted; no range
        /// check is made here.
        /// </summary>
        private int _lngenmRowState;
        private int _lngenmRowSyncState;
        /// <summary>
        /// The pay key is an int while the two W-prefixed keys below are long. Copying a long key
        /// into this property therefore needs an explicit cast, which can overflow above
        /// int.MaxValue.
        /// </summary>
        private int _lngFKPay;
        private long _lngWFKPay;
        private long _lngWPKPayHoliday;
        private bool _blnReleaseHolCreds;
        private decimal _decBFHolCreditsAdjustment;
        private decimal _decHolidayCreditsAdjustment;
        /// <summary>
        /// Like every decimal here, this defaults to 0 when unset, so a zero cannot be told apart
        /// from a value that was never assigned.
        /// </summary>
        private decimal _decHolidayGPPer;
        private decimal _decHolsAllowance;

        public bool blnHolidayHours
        {
            get
            {
                return _blnHolidayHours;
            }
            set
            {
                _blnHolidayHours = value;
            }
        }

        public bool blnReleaseHolCreds
        {
            get
            {
                return _blnReleaseHolCreds;
            }
            set
            {
                _blnReleaseHolCreds = value;
            }
        }

        public decimal decBFHolCreditsAdjustment
        {
            get
            {
                return _decBFHolCreditsAdjustment;
            }
            set
            {
                _decBFHolCreditsAdjustment = value;
            }
        }


        public decimal decBFHolidayPayCreditsAccrued
        {
            get
            {
                return _decBFHolidayPayCreditsAccrued;
            }
            set
            {
                _decBFHolidayPayCreditsAccrued = value;
            }
        }

        public decimal decBFHolidayPayCreditsTaken
        {
            get
            {
                return _decBFHolidayPayCreditsTaken;
            }
            set
            {
                _decBFHolidayPayCreditsTaken = value;
            }
        }

        public decimal decHolidayCreditsAdjustment
        {
            get
            {
                return _decHolidayCreditsAdjustment;
            }
            set
            {
                _decHolidayCreditsAdjustment = value;
            }
        }

        public decimal decHolidayGPPer
        {
            get
            {
                return _decHolidayGPPer;
            }
            set
            {
                _decHolidayGPPer = value;
            }
        }

        public decimal decHolidayPayCreditsAccruedThisPeriod
        {
            get
            {
                return _decHolidayPayCreditsAccruedThisPeriod;
            }
            set
            {
                _decHolidayPayCreditsAccruedThisPeriod = value;
            }
        }

        public decimal decHolidayPayCreditsTaken
        {
            get
            {
                return _decHolidayPayCreditsTaken;
            }
            set
            {
                _decHolidayPayCreditsTaken = value;
            }
        }

        public decimal decHolidayTaken
        {
            get
            {
                return _decHolidayTaken;
            }
            set
            {
                _decHolidayTaken = value;
            }
        }

        public decimal decHolsAllowance
        {
            get
            {
                return _decHolsAllowance;
            }
            set
            {
                _decHolsAllowance = value;
            }
        }

        /// <summary>
        /// The setter keeps the DateTime exactly as given, including its Kind and time of day.
        /// </summary>
        public DateTime dtmEndDate
        {
            get
            {
                return _dtmEndDate;
            }
            set
            {
                _dtmEndDate = value;
            }
        }

        public DateTime dtmStartDate
        {
            get
            {
                return _dtmStartDate;
            }
            set
            {
                _dtmStartDate = value;
            }
        }

        public int lngenmRowState
        {
            get
            {
                return _lngenmRowState;
            }
            set
            {
                _lngenmRowState = value;
            }
        }

        public int lngenmRowSyncState
        {
            get
            {
                return _lngenmRowSyncState;
            }
            set
            {
                _lngenmRowSyncState = value;
            }
        }

        public int lngFKPay
        {
            get
            {
                return _lngFKPay;
            }
            set
            {
                _lngFKPay = value;
            }
        }


        /// <summary>
        /// Assigning this property does not touch lngFKPay; the int and long pay keys are held
        /// separately and can disagree.
        /// </summary>
        public long lngWFKPay
        {
            get
            {
                return _lngWFKPay;
            }
            set
            {
                _lngWFKPay = value;
            }
        }

        public long lngWPKPayHoliday
        {
            get
            {
                return _lngWPKPayHoliday;
            }
            set
            {
                _lngWPKPayHoliday = value;
            }
        }


    }
}
