/*
 * Holds one record as public auto-properties with no logic: decimal amounts, two dates, a flag, a
 * reason string and integer fields.
 */
using System;
using System.Data.SqlClient;
using System.Xml.Serialization;
using OBROTOR.Classes.PayrollProcessing.Shared.Enumeration;
using OBROTOR.Classes.PayrollProcessing.Shared.Persisting;
using OBROTOR.PR;

namespace OBROTOR.Classes.WebAPI.Standard
{
    public class PaySharedPL
    {  
        public bool blnSharedPLNotDue { get; set; }
        public decimal decBFSplitDaysTaken { get; set; }
        public decimal decSharedPLThisPeriodAmount { get; set; }
        public decimal decSplitDaysTakenThisPeriod { get; set; }
        /// <summary>
        /// An unset DateTime reads DateTime.MinValue, never null.
        /// </summary>
        public DateTime dtmSharedPLThisPeriodEndDate { get; set; }
        public DateTime dtmSharedPLThisPeriodStartDate { get; set; }
        public int lngenmRowState { get; set; }
        public int lngenmRowSyncState { get; set; }
        /// <summary>
        /// lngFKPay is int while lngWFKPay and lngWPKPaySharedPL are long, so copying a long value
        /// into lngFKPay needs an explicit cast.
        /// </summary>
        public int lngFKPay { get; set; }
        public int lngWeekNo { get; set; }
        public long lngWFKPay { get; set; }
        public long lngWPKPaySharedPL { get; set; }
        public string strSharedPLNotDueReason { get; set; }
    }
}
