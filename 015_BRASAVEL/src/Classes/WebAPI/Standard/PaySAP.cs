/*
 * Holds one PaySAP record as a mutable object of two flags, an amount, a start and end date, day
 * and week counts, and keys, each property reading and writing its own private field with no
 * checks.
 */
using System;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class PaySAP
    {
        private bool mblnFirstSixWeeks;
        private bool mblnSAPNotDue;
        private decimal mdecSAPAmount;
        /// <summary>
        /// An unset DateTime stays at DateTime.MinValue and the decimal at 0, so a new instance
        /// reads as those values rather than as missing.
        /// </summary>
        private DateTime mdtmSAPEndDate;
        private DateTime mdtmSAPStartDate;
        private int mlngBFKITDays;
        private int mlngenmRowState;
        private int mlngenmRowSyncState;
        private int mlngFKPay;
        private int mlngKITDays;
        private int mlngWeekNo;
        /// <summary>
        /// Declared Int64, the same type as long, so the two W keys take 64-bit values while
        /// lngFKPay stays int.
        /// </summary>
        private Int64 mlngWFKPay;
        private Int64 mlngWPKPaySAP;
        private string mstrSAPNotDueReason;

        public bool blnFirstSixWeeks { get => mblnFirstSixWeeks; set => mblnFirstSixWeeks = value; }
        public bool blnSAPNotDue { get => mblnSAPNotDue; set => mblnSAPNotDue = value; }
        public decimal decSAPAmount { get => mdecSAPAmount; set => mdecSAPAmount = value; }
        public DateTime dtmSAPEndDate { get => mdtmSAPEndDate; set => mdtmSAPEndDate = value; }
        public DateTime dtmSAPStartDate { get => mdtmSAPStartDate; set => mdtmSAPStartDate = value; }
        public int lngBFKITDays { get => mlngBFKITDays; set => mlngBFKITDays = value; }
        public int lngenmRowState { get => mlngenmRowState; set => mlngenmRowState = value; }
        public int lngenmRowSyncState { get => mlngenmRowSyncState; set => mlngenmRowSyncState = value; }
        public int lngFKPay { get => mlngFKPay; set => mlngFKPay = value; }
        public int lngKITDays { get => mlngKITDays; set => mlngKITDays = value; }
        public int lngWeekNo { get => mlngWeekNo; set => mlngWeekNo = value; }
        public long lngWFKPay { get => mlngWFKPay; set => mlngWFKPay = value; }
        public long lngWPKPaySAP { get => mlngWPKPaySAP; set => mlngWPKPaySAP = value; }
        /// <summary>
        /// Nothing ties this text to blnSAPNotDue; either can be set without the other.
        /// </summary>
        public string strSAPNotDueReason { get => mstrSAPNotDueReason; set => mstrSAPNotDueReason = value; }
    }
}
