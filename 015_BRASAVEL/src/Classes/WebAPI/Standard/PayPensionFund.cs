/*GENERATED INFORMATION 03/11/2020 10:57:28*/
namespace BRASAVEL.Classes.WebAPI.Standard
{
    /// <summary>
    /// Holds settable values with no logic: eight bool flags, six decimals, six int and two long
    /// keys or states, and one string. Values left unset stay false, zero or null. The name prefix
    /// does not fix the type, because some lng members are int and others are long, so check each
    /// declared type before assigning to it or from it.
    /// </summary>
    public class PayPensionFund
    {
        public bool BlnAEPension { get; set; }
        public bool blnEmployeePercentage { get; set; }
        public bool blnEmployerPaysEeNIRebate { get; set; }
        public bool blnEmployerPercentage { get; set; }
        public bool blnERNISavingIncluded { get; set; }
        public bool blnLimits { get; set; }
        public bool blnMainPension { get; set; }
        public bool blnSalaryExchange { get; set; }
        public decimal decEePensionablePay { get; set; }
        public decimal decEePercent { get; set; }
        public decimal decErPensionablePay { get; set; }
        public decimal decErPercent { get; set; }
        public decimal decMPEE { get; set; }
        public decimal decMPER { get; set; }
        public int lngenmRowState { get; set; }
        public int lngenmRowSyncState { get; set; }
        public int lngFKPay { get; set; }
        public int lngWFKAEGroup { get; set; }
        public long lngWFKPay { get; set; }
        public int lngWFKPaymentSource { get; set; }
        public int lngWFKPensionFund { get; set; }
        public long lngWPKPayPensionFund { get; set; }
        public string strEmployeeSchemeRef { get; set; }
    }
}
