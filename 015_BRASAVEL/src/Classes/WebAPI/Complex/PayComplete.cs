/*
 * Bundles one Pay record with the lists of entries that belong to it (additions and deductions,
 * AEOs, holidays, NI, pension funds, SAP, shared parental leave, sick, SMP and SPP) into one JSON
 * object for the web API. Under MemberSerialization.OptIn only fields marked JsonProperty are
 * serialized, so a new field needs that attribute to be sent.
 */
using System.Collections.Generic;
using Newtonsoft.Json;
using BRASAVEL.Classes.WebAPI.Standard;

namespace BRASAVEL.Classes.WebAPI.Complex
{
    [JsonObject(MemberSerialization.OptIn)]
    public class PayComplete
    {
        #region Properties
        [JsonProperty]
        public Pay Pay;
        [JsonProperty]
        public List<PayAdditionDeduction> PayAdditionDeductions;
        [JsonProperty]
        public List<PayAEO> PayAEOs;
        [JsonProperty]
        public List<PayHoliday> PayHolidays;
        [JsonProperty]
        public List<PayNI> PayNIs;
        [JsonProperty]
        public List<PayPensionFund> PayPensionFunds;
        [JsonProperty]
        public List<PaySAP> PaySAPs;
        [JsonProperty]
        public List<PaySharedPL> PaySharedPLs;
        [JsonProperty]
        public List<PaySick> PaySicks;
        [JsonProperty]
        public List<PaySMP> PaySMPs;
        [JsonProperty]
        public List<PaySPP> PaySPPs;
        #endregion

        #region Constructors
        #endregion

        #region Methods
        #endregion
    }
}
