/*
 * Holds one pay record as a flat set of public read-write auto-properties, with no constructor,
 * methods or validation, so callers fill it and read it one property at a time. No property is
 * derived from another: totals and their parts are stored separately, and keeping them consistent
 * is up to whoever sets them. A property that is never set keeps its type default: zero for
 * numbers, false for flags, null for strings and DateTime.MinValue for dates.
 */
using System;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class Pay
    {
        /// <summary>
        /// This is the only long-typed key, and every other key-like property here is int, so only
        /// this one can hold a value above int.MaxValue.
        /// </summary>
        public long lngWPKPay { get; set; }  // WPK is Web assigned PK
        /// <summary>
        /// Despite the lng prefix, this property and the other lng properties in the class are int,
        /// so the prefix says nothing about the storage width.
        /// </summary>
        public int lngPKPay { get; set; }
        public int lngTaxYear { get; set; }
        public int lngLateSubmissionReason { get; set; }
        public int lngPayStatus { get; set; }
        public int lngFKEmployee { get; set; }
        public int lngFKRTILog { get; set; }
        public int lngFKPayBackProcessFirst { get; set; }
        public int lngFKPayBackProcessNext { get; set; }
        public int lngFKPayBackProcessPrevious { get; set; }
        public int lngWFKEmployee { get; set; }
        public int lngWFKDepartment { get; set; }
        public int lngWFKDivision { get; set; }
        public int lngWFKLocation { get; set; }
        /// <summary>
        /// These are plain ints with no range check, so any integer is accepted and giving it a
        /// meaning is left to the code that reads it.
        /// </summary>
        public int lngenmRowState { get; set; }
        public int lngenmRowSyncState { get; set; }
        public int lngEnmPortalRowStatus { get; set; }

        public int lngenmPaymentMethod { get; set; }
        public int lngenmPayFrequency { get; set; }
        public int lngenmPRPDefinition { get; set; }

        public int lngNIRecalcFromPeriod { get; set; }
        public int lngAEContZeroReason { get; set; }
        /// <summary>
        /// Every date here is a non-nullable DateTime, so a missing date cannot be null; it reads
        /// as DateTime.MinValue until set, and a reader that must tell unset from set has to check
        /// for that value.
        /// </summary>
        public DateTime dtmCreationDate { get; set; }
        public DateTime dtmPayDate { get; set; }
        public DateTime dtmPRPStartDate { get; set; }
        public DateTime dtmPRPEndDate { get; set; }
        public DateTime dtmDatePayslipEmailed { get; set; }
        public DateTime dtmUpdateContributionSubmissionsSent { get; set; }
        public DateTime dtmDirectorDate { get; set; }
        /// <summary>
        /// This is int while the surrounding amounts are decimal, so it holds only whole counts,
        /// and a fractional value needs an explicit conversion before it is assigned.
        /// </summary>
        public int lngNoWksPay { get; set; }
        public decimal decPayForPeriod { get; set; }
        public decimal decASPP { get; set; }
        public decimal decASPPReclaim { get; set; }
        /// <summary>
        /// Hours, rate and pay are three separate stored values, so changing decBasicHrs or
        /// decBasicRate does not recompute decBasicPay and the caller has to keep all three in
        /// step.
        /// </summary>
        public decimal decBasicHrs { get; set; }
        public decimal decBasicRate { get; set; }
        public decimal decBasicPay { get; set; }
        public decimal decBFASPP { get; set; }
        public decimal decBFGP { get; set; }
        public decimal decBFHolsTaken { get; set; }
        public decimal decBFNIGrs { get; set; }
        public decimal decBFNIEarnings { get; set; }
        public decimal decBFOSPP { get; set; }
        public decimal decBFRound { get; set; }
        public decimal decBFGrossPay { get; set; }
        public decimal decBFForeignTax { get; set; }
        public decimal decBFSAP { get; set; }
        public decimal decBFSharedPL { get; set; }
        public decimal decBFSLoan { get; set; }
        public decimal decBFSMP { get; set; }
        public decimal decBFSPP { get; set; }
        public decimal decBFSSP { get; set; }
        public decimal decBFTaxGrs { get; set; }
        public decimal decBFTax { get; set; }
        public decimal decBFKTax { get; set; }
        public decimal decBFWFTC { get; set; }
        public decimal decCFGrossPay { get; set; }
        public decimal decCFHolsTaken { get; set; }
        public decimal decCFRound { get; set; }
        public decimal decCFTotalFreePayTD { get; set; }
        public decimal decCFTotalTaxablePayTD { get; set; }
        public int lngCFPeriods { get; set; }
        public decimal decDedNoTaxNIC { get; set; }
        public decimal decDedNoTaxNoNIC { get; set; }
        public decimal decDedTaxNIC { get; set; }
        public decimal decDedTaxNoNIC { get; set; }
        public decimal decErNICReinvestment { get; set; }
        public decimal decErNICSaving { get; set; }
        public decimal decGrossPay { get; set; }
        public decimal decHolAllowance { get; set; }
        /// <summary>
        /// Because this is decimal, a fractional day count such as 2.5 can be stored.
        /// </summary>
        public decimal decHolDays { get; set; }
        public decimal decHolidayPayCredits { get; set; }

        public decimal decKTaxUnpaid { get; set; }
        /// <summary>
        /// This value is stored, not calculated, so it does not follow changes to decGrossPay or to
        /// any deduction property.
        /// </summary>
        public decimal decNetPay { get; set; }
        public decimal decNICars { get; set; }
        public decimal decNIEE { get; set; }
        public decimal decNIEeRebate { get; set; }
        public decimal decNIEeRefund { get; set; }

        public decimal decNIER { get; set; }
        public decimal decNIErRebate { get; set; }
        public decimal decNIErRefund { get; set; }

        public decimal decNITotal { get; set; }
        public decimal decOSPP { get; set; }
        public decimal decOSPPReclaim { get; set; }
        public decimal decOtherDeductions { get; set; }
        public decimal decP45GP { get; set; }
        public decimal decP45Tax { get; set; }
        public decimal decPayCF { get; set; }
        public decimal decPensionablePay { get; set; }
        public decimal decPensionDeductions { get; set; }
        public decimal decProRataDaysInPeriod { get; set; }
        public decimal decProRataDaysWorked { get; set; }
        public decimal decQEPRP { get; set; }
        public decimal decQualifyingEarnings { get; set; }
        public decimal decSAP { get; set; }
        public decimal decSAPReclaim { get; set; }
        public decimal decSharedPL { get; set; }
        public decimal decSharedPLReclaim { get; set; }
        public decimal decSLoanDedn { get; set; }
        public decimal decSMP { get; set; }
        public decimal decSMPReclaim { get; set; }
        public decimal decSPP { get; set; }
        public decimal decSPPReclaim { get; set; }
        /// <summary>
        /// The SSP counts are int while decSSP and decSSPAmount are decimal, so the counts are
        /// whole numbers and the amounts can carry fractions.
        /// </summary>
        public int lngSSPBasicAdj { get; set; }
        public int lngSSPDays { get; set; }
        public int lngSSPStdDays { get; set; }
        public decimal decSSP { get; set; }
        public decimal decTax { get; set; }
        public decimal decTaxCredits { get; set; }
        public decimal decTaxGrs { get; set; }
        // Cumulative Period / Period Counters
        public int lngTaxWM { get; set; }
        public int lngPayWM { get; set; }
        // Payment
        public int lngChequeNumber { get; set; }
        public decimal decSSPAmount { get; set; }

        /// <summary>
        /// Every bool here defaults to false, so an object whose flags were never set reads as all
        /// options off.
        /// </summary>
        public bool blnCalculateStudentLoan { get; set; }
        public bool blnCumulativeTaxBasis { get; set; }
        public bool blnDirector { get; set; }
        public bool blnDirectorsNIApplied { get; set; }
        public bool blnExactNICMethod { get; set; }
        public bool blnFinalPayment { get; set; }
        public bool blnForiegnTaxDeduction { get; set; }
        /// <summary>
        /// These two decimals sit among the flags but hold amounts rather than switches, and like
        /// the other decimals they start at 0.
        /// </summary>
        public decimal decUKlessForiegnTaxDeduction { get; set; }
        public decimal decBFUKlessForiegnTaxDeduction { get; set; }
        public bool blnGrossToNet { get; set; }
        public bool blnHolidayHours { get; set; }
        public bool blnLeaverInPeriod { get; set; }
        public bool blnP11ComboPrinted { get; set; }
        public bool blnP11NIPrinted { get; set; }
        public bool blnP11TaxPrinted { get; set; }
        public bool blnP45Printed { get; set; }
        public bool blnPayslipPrinted { get; set; }
        public bool blnPrintAssistantRecord { get; set; }
        public bool blnQPayMode { get; set; }
        public bool blnReportsIgnore { get; set; }
        public bool blnStarterInPeriod { get; set; }
        /// <summary>
        /// Strings that are never assigned are null rather than empty, so a reader that calls
        /// string methods on them needs a null check first.
        /// </summary>
        public string strBACSReference { get; set; }
        public string strNICode { get; set; }
        public string strNIRefundNICode { get; set; }
        public string strPayslipMessage { get; set; }
        public string strTaxCode { get; set; }
    }
}
