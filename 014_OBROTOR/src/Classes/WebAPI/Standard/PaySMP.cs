/*
 * A plain data carrier for one pay week's figures. Every public property reads and writes its own
 * private backing field with no validation, conversion or events, so whatever a caller or
 * serializer assigns is stored unchanged.
 */
using System;

namespace OBROTOR.Classes.WebAPI.Standard
{
    public class PaySMP
    {
        private bool __blnFirstSixWeeks;
        public bool blnFirstSixWeeks { get => __blnFirstSixWeeks; set => __blnFirstSixWeeks = value; }
        private bool __blnSMPNotDue;
        public bool blnSMPNotDue { get => __blnSMPNotDue; set => __blnSMPNotDue = value; }
        private decimal __decBFKITDays;
        public decimal decBFKITDays { get => __decBFKITDays; set => __decBFKITDays = value; }
        private decimal __decKITDays;
        public decimal decKITDays { get => __decKITDays; set => __decKITDays = value; }
        private decimal __decSMPAmount;
        public decimal decSMPAmount { get => __decSMPAmount; set => __decSMPAmount = value; }
        /// <summary>
        /// Both dates are non-nullable DateTime, so an unset date reads as DateTime.MinValue rather
        /// than null.
        /// </summary>
        private DateTime __dtmSMPEndDate;
        public DateTime dtmSMPEndDate { get => __dtmSMPEndDate; set => __dtmSMPEndDate = value; }
        private DateTime __dtmSMPStartDate;
        public DateTime dtmSMPStartDate { get => __dtmSMPStartDate; set => __dtmSMPStartDate = value; }
        /// <summary>
        /// The row-state values are plain ints with no enum check, so any integer is accepted.
        /// </summary>
        private int __lngenmRowState;
        public int lngenmRowState { get => __lngenmRowState; set => __lngenmRowState = value; }
        private int __lngenmRowSyncState;
        public int lngenmRowSyncState { get => __lngenmRowSyncState; set => __lngenmRowSyncState = value; }
        /// <summary>
        /// lngFKPay is an int while lngWFKPay and lngWPKPaySMP are long, so moving a long key into
        /// lngFKPay needs an explicit cast.
        /// </summary>
        private int __lngFKPay;
        public int lngFKPay { get => __lngFKPay; set => __lngFKPay = value; }
        private int __lngWeekNo;
        public int lngWeekNo { get => __lngWeekNo; set => __lngWeekNo = value; }
        private long __lngWFKPay;
        public long lngWFKPay { get => __lngWFKPay; set => __lngWFKPay = value; }
        private long __lngWPKPaySMP;
        public long lngWPKPaySMP { get => __lngWPKPaySMP; set => __lngWPKPaySMP = value; }
        private string __strSMPNotDueReason;
        public string strSMPNotDueReason { get => __strSMPNotDueReason; set => __strSMPNotDueReason = value; }
    }
}
