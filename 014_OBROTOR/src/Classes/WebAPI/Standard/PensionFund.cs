/*
 * Declares two data-only classes, PensionFund and PayAdditionDeduction, made only of public
 * auto-properties with no logic, checks or methods. All their values are set and read by other
 * code, so each property keeps its type default (false, 0, or null for strings) until something
 * assigns it.
 */
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX;
using OBROTOR;
using OBROTOR.Classes.WebAPI;

namespace OBROTOR.Classes.WebAPI.Standard
{
    /// <summary>
    /// Holds pension fund settings as flags, decimal amounts, integer keys and code strings;
    /// nothing here links the flags to the amounts, so any rule between them must be kept by the
    /// code that fills the object.
    /// </summary>
    public class PensionFund
    {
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
        public string strNOWERCode { get; set; }
        public string strNOWPayCode { get; set; }
        public string strNOWSchemeCode { get; set; }
        public string strPensionFundName { get; set; }
        public string strSchemeRef { get; set; }       
    }

    /// <summary>
    /// Holds one pay addition or deduction entry; unlike the other integer keys in this document's
    /// classes, lngWFKPay and lngWPKPayAdditionDeduction are long, so copying them into an int
    /// needs an explicit cast.
    /// </summary>
    public class PayAdditionDeduction
    {
        public bool blnCISDedn { get; set; }
        public bool blnHours { get; set; }
        public bool blnSalaryExchange { get; set; }
        public bool blnUmbrellaExp { get; set; }
        public decimal decAmount { get; set; }
        public decimal decBFLoanAmount { get; set; }
        public decimal decBFLoanDeduction { get; set; }
        public decimal decGrossedUpAmount { get; set; }
        public decimal decNumberOfHours { get; set; }
        public decimal decRate { get; set; }
        public int lngenmRowState { get; set; }
        public int lngenmRowSyncState { get; set; }
        public int lngFKPay { get; set; }
        public int lngWFKAdditionDeduction { get; set; }
        public int lngWFKDepartment { get; set; }
        public long lngWFKPay { get; set; }
        public long lngWPKPayAdditionDeduction { get; set; }
        /// <summary>
        /// StrVarName starts with a capital S, unlike the other str-prefixed names, so any lookup
        /// by exact, case-sensitive property name must use this spelling.
        /// </summary>
        public string StrVarName { get; set; }        
    }
}
