/*
 * Carries one sick-pay entry for a pay record as a flat JSON object: the sick dates, PIW dates,
 * waiting and qualifying day counts, sick hours, average weekly earnings, SSP due and a reason
 * when SSP is not due. Every property carries JsonProperty, so all of them are serialized under
 * OptIn.
 */
using System;
using Newtonsoft.Json;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    [JsonObject(MemberSerialization.OptIn)]
    public class PaySick
    {
        #region Properties
        [JsonProperty]
        public bool blnSSPNotDue { get; set; }
        [JsonProperty]
        public decimal decAverageWeeklyEarnings { get; set; }
        [JsonProperty]
        public decimal decSSPDue { get; set; }
        [JsonProperty]
        public decimal decTotalNumberOfWeeks { get; set; }
        /// <summary>
        /// The DateTime properties are not nullable, so a date that is absent from the incoming
        /// JSON stays at DateTime.MinValue.
        /// </summary>
        [JsonProperty]
        public DateTime dtmEndPIW { get; set; }
        [JsonProperty]
        public DateTime dtmSickEndDate { get; set; }
        [JsonProperty]
        public DateTime dtmSickStartDate { get; set; }
        [JsonProperty]
        public DateTime dtmStartPIW { get; set; }
        [JsonProperty]
        public int lngenmRowState { get; set; }
        [JsonProperty]
        public int lngenmRowSyncState { get; set; }
        [JsonProperty]
        public int lngFKPay { get; set; }
        [JsonProperty]
        public int lngQualifyingDays { get; set; }
        [JsonProperty]
        public int lngSickHours { get; set; }
        [JsonProperty]
        public int lngTotalWaitingDays { get; set; }
        [JsonProperty]
        public int lngWaitingDays { get; set; }
        /// <summary>
        /// lngWFKPay and lngWPKPaySick are long, unlike the int lngFKPay, so they can hold values
        /// beyond the int range.
        /// </summary>
        [JsonProperty]
        public long lngWFKPay { get; set; }
        [JsonProperty]
        public long lngWPKPaySick { get; set; }
        [JsonProperty]
        public string strSSPNotDueReason { get; set; }
        #endregion

        #region Constructors
        #endregion

        #region Methods
        #endregion
    }
}
