using System.Collections.Generic;
using System.Linq;
using OBROTOR;
using QUAVOLIX.Datasets.Nested;
using OBROTOR.Classes.WebAPI.Standard;
using OBROTOR.Classes.WebAPI.Responses;

namespace OBROTOR.Classes.WebAPI.Complex
{
    /// <summary>
    /// Holds all massaged data from dstPay as a root object
    /// ready to be serialised as JSON object
    /// </summary>
    public class PayComplete
    {
        /// <summary>
        /// Newtonsoft serialises public fields under these names, so renaming a field changes the
        /// JSON that is sent.
        /// </summary>
        public Pay Pay;
        public List<PayAdditionDeduction> PayAdditionDeductions;
        public List<PayAEO> PayAEOs;
        public List<PayHoliday> PayHolidays;
        public List<PayNI> PayNIs;
        public List<PayPensionFund> PayPensionFunds;
        /// <summary>
        /// Holds one entry per adoption pay week for this pay record. A null list is written as
        /// null, not as an empty array.
        /// </summary>
        public List<PaySAP> PaySAPs;
        public List<PaySharedPL> PaySharedPLs;
        public List<PaySick> PaySicks;
        public List<PaySMP> PaySMPs;
        public List<PaySPP> PaySPPs;
    }
    /// <summary>
    /// Holds all massaged data from a complete message read
    /// </summary>
    public class PayCompleteResult
    {
        /// <summary>
        /// Holds the service result for the whole pay record.
        /// </summary>
        public clsResult Pay;
    }
}
