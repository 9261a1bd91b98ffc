/*
 * Carries one sick-pay record linked to a pay record. It holds a sick period, a PIW period, day
 * and hour counts, earnings and amounts, plus row state fields. Every property is a direct get/set
 * over a private field, so the class does not tie decSSPDue to the counts, dates or earnings.
 * Unset members keep the C# defaults of false, 0, DateTime.MinValue or null.
 */
namespace OBROTOR.Classes.WebAPI.Standard
{
    using System;

    public class PaySick
    {
        private bool _blnSSPNotDue;
        /// <summary>
        /// decimal keeps base-10 amounts exact, so a figure like 123.45 is stored without binary
        /// rounding.
        /// </summary>
        private decimal _decAverageWeeklyEarnings;
        private decimal _decSSPDue;
        /// <summary>
        /// Declared decimal rather than int, so a part week such as 2.5 can be held.
        /// </summary>
        private decimal _decTotalNumberOfWeeks;
        /// <summary>
        /// The four dates form two separate ranges, sick and PIW. Neither the setters nor the class
        /// check their ordering or overlap.
        /// </summary>
        private DateTime _dtmEndPIW;
        private DateTime _dtmSickEndDate;
        private DateTime _dtmSickStartDate;
        private DateTime _dtmStartPIW;
        private int _lngenmRowState;
        private int _lngenmRowSyncState;
        private int _lngFKPay;
        /// <summary>
        /// Counts are plain int with no bound enforced by the setters, so any value, including a
        /// negative one, is stored as given.
        /// </summary>
        private int _lngQualifyingDays;
        private int _lngSickHours;
        /// <summary>
        /// Both waiting-day counts are separate fields, and nothing here relates one to the other.
        /// </summary>
        private int _lngTotalWaitingDays;
        private int _lngWaitingDays;
        /// <summary>
        /// A long key, while lngFKPay above is int, so the two pay references cover different
        /// ranges.
        /// </summary>
        private long _lngWFKPay;
        private long _lngWPKPaySick;
        /// <summary>
        /// Independent of blnSSPNotDue: a reason may be present while the flag is false, so code
        /// reading one should also check the other.
        /// </summary>
        private string _strSSPNotDueReason;

        public bool blnSSPNotDue
        {
            get { return this._blnSSPNotDue; }
            set { this._blnSSPNotDue = value; }
        }

        public decimal decAverageWeeklyEarnings
        {
            get { return this._decAverageWeeklyEarnings; }
            set { this._decAverageWeeklyEarnings = value; }
        }

        public decimal decSSPDue
        {
            get { return this._decSSPDue; }
            set { this._decSSPDue = value; }
        }

        public decimal decTotalNumberOfWeeks
        {
            get { return this._decTotalNumberOfWeeks; }
            set { this._decTotalNumberOfWeeks = value; }
        }

        public DateTime dtmEndPIW
        {
            get { return this._dtmEndPIW; }
            set { this._dtmEndPIW = value; }
        }

        public DateTime dtmSickEndDate
        {
            get { return this._dtmSickEndDate; }
            set { this._dtmSickEndDate = value; }
        }

        public DateTime dtmSickStartDate
        {
            get { return this._dtmSickStartDate; }
            set { this._dtmSickStartDate = value; }
        }

        public DateTime dtmStartPIW
        {
            get { return this._dtmStartPIW; }
            set { this._dtmStartPIW = value; }
        }

        public int lngenmRowState
        {
            get { return this._lngenmRowState; }
            set { this._lngenmRowState = value; }
        }

        public int lngenmRowSyncState
        {
            get { return this._lngenmRowSyncState; }
            set { this._lngenmRowSyncState = value; }
        }

        public int lngFKPay
        {
            get { return this._lngFKPay; }
            set { this._lngFKPay = value; }
        }

        public int lngQualifyingDays
        {
            get { return this._lngQualifyingDays; }
            set { this._lngQualifyingDays = value; }
        }

        public int lngSickHours
        {
            get { return this._lngSickHours; }
            set { this._lngSickHours = value; }
        }

        public int lngTotalWaitingDays
        {
            get { return this._lngTotalWaitingDays; }
            set { this._lngTotalWaitingDays = value; }
        }

        public int lngWaitingDays
        {
            get { return this._lngWaitingDays; }
            set { this._lngWaitingDays = value; }
        }

        public long lngWFKPay
        {
            get { return this._lngWFKPay; }
            set { this._lngWFKPay = value; }
        }

        public long lngWPKPaySick
        {
            get { return this._lngWPKPaySick; }
            set { this._lngWPKPaySick = value; }
        }

        public string strSSPNotDueReason
        {
            get { return this._strSSPNotDueReason; }
            set { this._strSSPNotDueReason = value; }
        }
    }
}
