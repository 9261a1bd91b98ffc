/*
 * Holds one SPP record tied to a pay record as plain field-backed properties, with no logic or
 * validation. Until set, values keep the C# defaults: false, 0, DateTime.MinValue for both dates,
 * and null for the reason string.
 */
namespace OBROTOR.Classes.WebAPI.Standard
{
    using System;

    public class PaySPP
    {
        private bool _blnSPPNotDue;
        private decimal _decSPPAmount;
        /// <summary>
        /// Nothing compares the two dates, so an end date before the start date is stored as given.
        /// </summary>
        private DateTime _dtmSPPEndDate;
        private DateTime _dtmSPPStartDate;
        private int _lngenmRowState;
        private int _lngenmRowSyncState;
        /// <summary>
        /// Declared int while lngWFKPay is long, so this key is limited to the Int32 range and its
        /// sibling is not.
        /// </summary>
        private int _lngFKPay;
        private long _lngWFKPay;
        private long _lngWPKPaySPP;
        /// <summary>
        /// Stored independently of blnSPPNotDue. Setting one does not change the other, so callers
        /// must keep the two consistent.
        /// </summary>
        private string _strSPPNotDueReason;

        public bool blnSPPNotDue
        {
            get { return this._blnSPPNotDue; }
            set { this._blnSPPNotDue = value; }
        }

        public decimal decSPPAmount
        {
            get { return this._decSPPAmount; }
            set { this._decSPPAmount = value; }
        }

        public DateTime dtmSPPEndDate
        {
            get { return this._dtmSPPEndDate; }
            set { this._dtmSPPEndDate = value; }
        }

        public DateTime dtmSPPStartDate
        {
            get { return this._dtmSPPStartDate; }
            set { this._dtmSPPStartDate = value; }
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

        public long lngWFKPay
        {
            get { return this._lngWFKPay; }
            set { this._lngWFKPay = value; }
        }

        public long lngWPKPaySPP
        {
            get { return this._lngWPKPaySPP; }
            set { this._lngWPKPaySPP = value; }
        }

        public string strSPPNotDueReason
        {
            get { return this._strSPPNotDueReason; }
            set { this._strSPPNotDueReason = value; }
        }
    }
}
