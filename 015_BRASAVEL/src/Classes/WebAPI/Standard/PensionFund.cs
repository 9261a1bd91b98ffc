/*
 * Plain data carrier for one pension fund's settings: boolean options, decimal percentages and
 * contribution limits, integer keys and string codes. All are public auto-properties with no logic
 * or checks, so any value a caller or serializer assigns is kept as given.
 */
namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class PensionFund
    {
        #region Properties
        public bool blnDefaultAEPension { get; set; }
        public bool blnEmployeeCalcBetweenAELowerAndUpper { get; set; }
        public bool blnErCalcBetweenAELowerAndUpper { get; set; }
        public bool blnERNISavingIncluded { get; set; }
        public bool blnMaxContribution { get; set; }
        public bool blnNetPayArrangement { get; set; }
        public bool blnPapdisFormat { get; set; }
        public bool blnQualifyingScheme { get; set; }
        public bool blnSalaryExchange { get; set; }
        public bool blnSelfCertified { get; set; }
        public decimal decEePercentage { get; set; }
        public decimal decErNICReinvestment { get; set; }
        public decimal decErPercentage { get; set; }
        public decimal decMaximumContribution { get; set; }
        public decimal decMinEEContribution { get; set; }
        public decimal decMinTotalContribution { get; set; }
        public int lngAEPensionType { get; set; }
        public int lngenmRowState { get; set; }
        public int lngenmRowSyncState { get; set; }
        public int lngFKCompany { get; set; }
        public int lngPKPensionFund { get; set; }
        public int lngWFKAEGroup { get; set; }
        public int lngWFKBeneficiary { get; set; }
        public int lngWFKCompany { get; set; }
        public int lngWFKPaymentSource { get; set; }
        public int lngWPKPensionFund { get; set; }
        /// <summary>
        /// String properties have no initializer, so they are null until assigned, unlike the
        /// numeric fields, which start at zero.
        /// </summary>
        public string strNOWERCode { get; set; }
        public string strNOWPayCode { get; set; }
        public string strNOWSchemeCode { get; set; }
        public string strPensionFundName { get; set; }
        public string strSchemeRef { get; set; }
        /// <summary>
        /// lngFKAEGroup and lngFKPaymentsource sit beside the similarly named lngWFKAEGroup and
        /// lngWFKPaymentSource; the class does not link or copy between the pairs.
        /// </summary>
        public int lngFKAEGroup { get; set; }
        public int lngFKPaymentsource { get; set; }
        #endregion
    }
}
