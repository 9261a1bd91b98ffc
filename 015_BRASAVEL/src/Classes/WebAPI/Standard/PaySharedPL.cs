/*
 * Carries one pay record's Shared PL details as plain properties: this period's amount and date
 * range, split days taken this period alongside decBFSplitDaysTaken, a week number, row state
 * flags and pay keys. Every setter stores its value unchanged, so no rule links the two split-day
 * counts, the dates or blnSharedPLNotDue to the amount; callers must keep those consistent
 * themselves.
 */
using System;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    /// <summary>
    /// Holds the properties for the Shared PL summary details
    /// </summary>
    public class PaySharedPL
    {
        #region Payroll/UI Properties

        private bool _blnSharedPLNotDue;
        /// <summary>
        /// Both split-day counts are decimal, so fractional days such as 0.5 are held exactly; the
        /// class never adds decBFSplitDaysTaken and decSplitDaysTakenThisPeriod, so any total is
        /// formed by the caller.
        /// </summary>
        private decimal _decBFSplitDaysTaken;
        private decimal _decSharedPLThisPeriodAmount;
        private decimal _decSplitDaysTakenThisPeriod;
        /// <summary>
        /// Unset, these dates hold DateTime.MinValue rather than null, which is the value to test
        /// when a period has no dates.
        /// </summary>
        private DateTime _dtmSharedPLThisPeriodEndDate;
        private DateTime _dtmSharedPLThisPeriodStartDate;
        private int _lngenmRowState;
        private int _lngenmRowSyncState;
        /// <summary>
        /// lngFKPay and lngWeekNo are int while lngWFKPay and lngWPKPaySharedPL are long; copying a
        /// long key into lngFKPay needs an explicit cast that throws or wraps above 2,147,483,647.
        /// </summary>
        private int _lngFKPay;
        private int _lngWeekNo;
        private long _lngWFKPay;
        private long _lngWPKPaySharedPL;
        /// <summary>
        /// strSharedPLNotDueReason starts as null, not an empty string, until set.
        /// </summary>
        private String _strSharedPLNotDueReason;

        /// <summary>
        /// Shared PL Not Due, set through UI
        /// </summary>
        public bool blnSharedPLNotDue
        {
            get { return _blnSharedPLNotDue; }
            set 
            {
                _blnSharedPLNotDue = value;
            }
        }

        public decimal decBFSplitDaysTaken
        {
            get { return _decBFSplitDaysTaken; }
            set
            {
                _decBFSplitDaysTaken = value;
            }
        }

        public decimal decSharedPLThisPeriodAmount
        {
            get { return _decSharedPLThisPeriodAmount; }
            set
            {
                _decSharedPLThisPeriodAmount = value;
            }
        }

        public decimal decSplitDaysTakenThisPeriod
        {
            get { return _decSplitDaysTakenThisPeriod; }
            set
            {
                _decSplitDaysTakenThisPeriod = value;
            }
        }

        public DateTime dtmSharedPLThisPeriodEndDate
        {
            get { return _dtmSharedPLThisPeriodEndDate; }
            set
            {
                _dtmSharedPLThisPeriodEndDate = value;
            }
        }

        public DateTime dtmSharedPLThisPeriodStartDate
        {
            get { return _dtmSharedPLThisPeriodStartDate; }
            set
            {
                _dtmSharedPLThisPeriodStartDate = value;
            }
        }

        public int lngenmRowState
        {
            get { return _lngenmRowState; }
            set
            {
                _lngenmRowState = value;
            }
        }

        public int lngenmRowSyncState
        {
            get { return _lngenmRowSyncState; }
            set
            {
                _lngenmRowSyncState = value;
            }
        }

        public int lngFKPay
        {
            get { return _lngFKPay; }
            set
            {
                _lngFKPay = value;
            }
        }

        /// <summary>
        /// Holds whatever week number the caller sets; it reads zero when unset, and no range is
        /// enforced.
        /// </summary>
        public int lngWeekNo
        {
            get { return _lngWeekNo; }
            set
            {
                _lngWeekNo = value;
            }
        }

        public long lngWFKPay
        {
            get { return _lngWFKPay; }
            set
            {
                _lngWFKPay = value;
            }
        }

        public long lngWPKPaySharedPL
        {
            get { return _lngWPKPaySharedPL; }
            set
            {
                _lngWPKPaySharedPL = value;
            }
        }

        /// <summary>
        /// Shared PL Not Due text, set through UI
        /// </summary>
        public String strSharedPLNotDueReason
        {
            get { return _strSharedPLNotDueReason; }
            set 
            {
                _strSharedPLNotDueReason = value;
            }
        }

        #endregion
    }
}
