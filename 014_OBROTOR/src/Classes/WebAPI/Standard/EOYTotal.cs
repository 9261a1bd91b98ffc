/*
 * Holds one record as public get/set auto-properties with no methods: two booleans, twenty-one
 * decimals, eight integers and six strings, so nothing in the type checks values or keeps them
 * consistent with each other.
 */
using System.Data.SqlClient;
using System.Xml.Serialization;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class EOYTotal
    {
        /// <summary>
        /// Both flags start as false until something assigns them.
        /// </summary>
        public bool blnAlreadySentByBACS { get; set; }
        public bool blnP32ReportRun { get; set; }
        /// <summary>
        /// The amounts use decimal rather than double, so base-ten fractions such as 0.10 are
        /// stored exactly and sums gather no binary rounding error; each starts at 0.
        /// </summary>
        public decimal decCalculatedIRReturns { get; set; }
        public decimal decCISDeductions { get; set; }
        public decimal decEmpAllowanceDue { get; set; }
        public decimal decEmploymentAllowance { get; set; }
        public decimal decIRPayments { get; set; }
        public decimal decNICHoliday { get; set; }
        public decimal decOSPPCompensation { get; set; }
        public decimal decOSPPRecovery { get; set; }
        public decimal decOverpaymentWithheld { get; set; }
        public decimal decSAPNIComp { get; set; }
        public decimal decSAPRecovery { get; set; }
        public decimal decSAPSMPSPPSSPFunding { get; set; }
        public decimal decShPPCompensation { get; set; }
        public decimal decShPPRecovery { get; set; }
        public decimal decSMPNIComp { get; set; }
        public decimal decSMPRecovery { get; set; }
        public decimal decSPPNIComp { get; set; }
        public decimal decSPPRecovery { get; set; }
        public decimal decSSPRecovery { get; set; }
        public decimal decSubContractorPayments { get; set; }
        public decimal decTaxFunding { get; set; }
        /// <summary>
        /// The integer fields start at 0 when unset, so a zero key or year cannot be told apart
        /// from one that was never assigned.
        /// </summary>
        public int lngenmRowState { get; set; }
        public int lngenmRowSyncState { get; set; }
        public int lngFKCompany { get; set; }
        public int lngMonthNumber { get; set; }
        public int lngPKEOYTotal { get; set; }
        public int lngTaxYear { get; set; }
        public int lngWFKCompany { get; set; }
        public int lngWPKEOYTotal { get; set; }
        /// <summary>
        /// The strings start as null, not empty, so readers must allow for null.
        /// </summary>
        public string strCISMRCorrelationID { get; set; }
        public string strCISMRError { get; set; }
        public string strCISMRStatus { get; set; }
        public string strNotes { get; set; }
        public string strNotes2 { get; set; }
        public string strRTIError { get; set; }
    }
}
