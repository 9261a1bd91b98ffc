/*
 * Converts payroll enum values into fixed strings. For payroll status, payment method and pay
 * frequency, it also turns those strings back into enum values. Each method is a single switch
 * that reads and writes no shared state, so the methods can be called in any order. Most static
 * methods return a string and give an empty string for values they do not list. The instance
 * methods write a ref argument and report success through a bool, though several of them return
 * true whatever the input. The text-to-enum methods match only the exact, case-sensitive strings
 * their enum-to-text partners write, so both sides of each pair must change together.
 */
using System;
using GalneRen.Payroll.Enums;
using GalneRen.Generic.Enums;

namespace GalneRen.Payroll.EnumConversion
{
    /// <summary>
    /// The class has no fields and its instance methods use no instance state, so any new
    /// clsEnumConversion serves them equally; the static methods need no object at all.
    /// </summary>
    public class clsEnumConversion
    {
        /// <summary>
        /// Returns the member's own name as text for the four listed payment types. A value cast
        /// from an unlisted number falls through the switch and comes back as an empty string,
        /// which callers cannot tell apart from a deliberate blank.
        /// </summary>
        public static string GetPaymentTypeConstantFromEnum(PaymentType venmPaymentType)
        {
            string functionReturnValue = "";
            switch (venmPaymentType)
            {
                case PaymentType.None:
                    functionReturnValue = "None";
                    break;
                case PaymentType.Ordinary:
                    functionReturnValue = "Ordinary";
                    break;
                case PaymentType.Bonus:
                    functionReturnValue = "Bonus";
                    break;
                case PaymentType.Termination:
                    functionReturnValue = "Termination";
                    break;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// SameDay becomes "Same Day" with a space, so this text is not the enum member name. Any
        /// other value, including one cast from an unlisted number, returns an empty string.
        /// </summary>
        public static string GetCHAPSPaymentTypeConstantFromEnum(CHAPSPaymentType venmPaymentType)
        {
            string functionReturnValue = "";
            switch (venmPaymentType)
            {
                case CHAPSPaymentType.Normal:
                    functionReturnValue = "Normal";
                    break;
                case CHAPSPaymentType.SameDay:
                    functionReturnValue = "Same Day";
                    break;
            }
            return functionReturnValue;
        }
        public static string GetMaritalStatusConstantFromEnum(MaritalStatus vlngenmMaritalStatus)
        {
            string functionReturnValue = "";
            switch (vlngenmMaritalStatus)
            {
                // The labels are written as Enums.MaritalStatus because, inside this class, the
                // bare name MaritalStatus in an expression resolves to the static
                // MaritalStatus(int) method declared further down rather than to the enum type.
                case Enums.MaritalStatus.Divorced:
                    functionReturnValue = "Divorced";
                    break;
                case Enums.MaritalStatus.Married:
                    functionReturnValue = "Married";
                    break;
                case Enums.MaritalStatus.Single:
                    functionReturnValue = "Single";
                    break;
                case Enums.MaritalStatus.Widowed:
                    functionReturnValue = "Widowed";
                    break;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Maps the three tax treatments to their member names; any value outside those three gives
        /// an empty string.
        /// </summary>
        public static string GetTaxTreatmentConstantFromEnum(TaxTreatment vlngenmTaxTreatment)
        {
            string functionReturnValue = "";
            switch (vlngenmTaxTreatment)
            {
                case TaxTreatment.Net:
                    functionReturnValue = "Net";
                    break;
                case TaxTreatment.Gross:
                    functionReturnValue = "Gross";
                    break;
                case TaxTreatment.Incentive:
                    functionReturnValue = "Incentive";
                    break;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// LimitedCompany and SoleTrader gain a space in their text, as "Limited Company" and "Sole
        /// Trader", so the output differs from the member name for those two. Unlisted values give
        /// an empty string.
        /// </summary>
        public static string GetBusinessTypeConstantFromEnum(BusinessType vlngenmBusinessType)
        {
            string functionReturnValue = "";
            switch (vlngenmBusinessType)
            {
                case BusinessType.Company:
                    functionReturnValue = "Company";
                    break;
                case BusinessType.LimitedCompany:
                    functionReturnValue = "Limited Company";
                    break;
                case BusinessType.Partnership:
                    functionReturnValue = "Partnership";
                    break;
                case BusinessType.SoleTrader:
                    functionReturnValue = "Sole Trader";
                    break;
                case BusinessType.Trust:
                    functionReturnValue = "Trust";
                    break;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// The three adjustment choices map to spaced phrases such as "Zeroise Basic Pay"; anything
        /// else gives an empty string.
        /// </summary>
        public static string GetBasicAdjustmentConstantFromEnum(BasicAdjustment vlngenmSSPBasicPayAdjustment)
        {
            string functionReturnValue = "";
            switch (vlngenmSSPBasicPayAdjustment)
            {
                case BasicAdjustment.NoAdjustment:
                    functionReturnValue = "No Adjustment";
                    break;
                case BasicAdjustment.ReduceBasicPay:
                    functionReturnValue = "Reduce Basic Pay";
                    break;
                case BasicAdjustment.ZeroiseBasicPay:
                    functionReturnValue = "Zeroise Basic Pay";
                    break;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Covers ten pay statuses. Most of the text adds spaces or expands the member name; for
        /// example, SavedAndEmpChanged becomes "Saved And Employee Changed". OpenandPaid is
        /// returned as "OpenandPaid" with no spaces, and PayPeriodNextNotAdvancePeriod becomes "Pay
        /// Period Next Not Advanced Period". Code that compares against these strings must use them
        /// exactly as written here.
        /// </summary>
        public static string GetPayStatusConstantFromEnum(PayStatus vlngenmPayStatus)
        {
            string functionReturnValue = "";
            switch (vlngenmPayStatus)
            {
                case PayStatus.None:
                    functionReturnValue = "None";
                    break;
                case PayStatus.Opened:
                    functionReturnValue = "Opened";
                    break;
                case PayStatus.OpenandPaid:
                    functionReturnValue = "OpenandPaid";
                    break;
                case PayStatus.Closed:
                    functionReturnValue = "Closed";
                    break;
                case PayStatus.Superseded:
                    functionReturnValue = "Superseded";
                    break;
                case PayStatus.SavedAndEmpChanged:
                    functionReturnValue = "Saved And Employee Changed";
                    break;
                case PayStatus.SavedAndEmpPayFreqChanged:
                    functionReturnValue = "Saved And Employee Pay Frequency Changed";
                    break;
                case PayStatus.SavedAndPayParamChanged:
                    functionReturnValue = "Saved And Pay Parameter Changed";
                    break;
                case PayStatus.OpenedandBackProcessed:
                    functionReturnValue = "Opened and Back Processed";
                    break;
                case PayStatus.PayPeriodNextNotAdvancePeriod:
                    functionReturnValue = "Pay Period Next Not Advanced Period";
                    break;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// The enum-to-text partner of GetPayrollStatusEnumFromConstant. It writes one of six
        /// status texts into rstrPayrollStatus and returns true. None and any unlisted value return
        /// false and leave rstrPayrollStatus exactly as the caller passed it, so the result must be
        /// checked before the ref value is used.
        /// </summary>
        public bool GetPayrollStatusConstantFromEnum(PayrollStatus venmPayrollStatus, ref string rstrPayrollStatus)
        {
            switch (venmPayrollStatus)
            {
                // None is rejected by its own case rather than mapped to text, giving it the same
                // outcome as the default branch.
                case PayrollStatus.None:
                    return false;
                case PayrollStatus.Active:
                    rstrPayrollStatus = "Active";
                    break;
                case PayrollStatus.Left:
                    rstrPayrollStatus = "Left";
                    break;
                case PayrollStatus.OnHold:
                    // The hyphen in "On-hold" has to match the label tested in
                    // GetPayrollStatusEnumFromConstant, or a round trip through text would return
                    // false.
                    rstrPayrollStatus = "On-hold";
                    break;
                case PayrollStatus.TradeDispute:
                    rstrPayrollStatus = "Trade Dispute";
                    break;
                case PayrollStatus.Deceased:
                    rstrPayrollStatus = "Deceased";
                    break;
                case PayrollStatus.DueToLeave:
                    rstrPayrollStatus = "Due to Leave";
                    break;
                default:
                    return false;
            }
            return true;
        }
        /// <summary>
        /// Reverses GetPayrollStatusConstantFromEnum. The string switch compares exactly and
        /// case-sensitively, so "active" or "Active " returns false, and a null argument matches no
        /// label and also returns false. On false, renmPayrollStatus is left untouched. No text
        /// maps to None, so None never comes back from here. Example: "Due to Leave" sets
        /// DueToLeave and returns true.
        /// </summary>
        public bool GetPayrollStatusEnumFromConstant(string vstrPayrollStatus, ref PayrollStatus renmPayrollStatus)
        {
            switch (vstrPayrollStatus)
            {
                case "Active":
                    renmPayrollStatus = PayrollStatus.Active;
                    break;
                case "Left":
                    renmPayrollStatus = PayrollStatus.Left;
                    break;
                case "On-hold":
                    renmPayrollStatus = PayrollStatus.OnHold;
                    break;
                case "Trade Dispute":
                    renmPayrollStatus = PayrollStatus.TradeDispute;
                    break;
                case "Deceased":
                    renmPayrollStatus = PayrollStatus.Deceased;
                    break;
                case "Due to Leave":
                    renmPayrollStatus = PayrollStatus.DueToLeave;
                    break;
                default:
                    return false;
            }
            return true;
        }
        /// <summary>
        /// Unlike GetPaymentMethodConstantFromEnum, this returns "BOBS" without a trailing space,
        /// and it signals an unlisted value by throwing instead of returning false. Example:
        /// PaymentMethod.BACS gives "BACS". A value cast from an unused number reaches the default
        /// branch and throws NullReferenceException.
        /// </summary>
        public static string GetPaymentMethodDescriptionFromEnum(PaymentMethod venmPaymentMethod)
        {
            try
            {
                switch (venmPaymentMethod)
                {
                    case PaymentMethod.None:
                        return "None";
                    case PaymentMethod.Cash:
                        return "Cash";
                    case PaymentMethod.Cheque:
                        return "Cheque";
                    case PaymentMethod.Giro:
                        return "Giro";
                    case PaymentMethod.BOBS:
                        return "BOBS";
                    case PaymentMethod.Autopay:
                        return "Autopay";
                    case PaymentMethod.BACS:
                        return "BACS";
                    case PaymentMethod.Faxpay:
                        return "Faxpay";
                    case PaymentMethod.Telepay:
                        return "Telepay";
                    case PaymentMethod.PayFlow:
                        return "PayFlow";
                    default:
                        throw new NullReferenceException("Payment method enum not recognised.");
                }
            }
            catch (Exception e)
            {
                // The catch adds nothing of its own. Whatever was thrown inside the try, including
                // the exception from the default branch, reaches the caller with its original type
                // and message.
                throw e;
            }
        }
        /// <summary>
        /// Accepts the exact texts written by GetPaymentMethodConstantFromEnum, not those of
        /// GetPaymentMethodDescriptionFromEnum. The BOBS label here carries a trailing space, so
        /// "BOBS" without it falls to default and returns false. Unmatched or null input leaves
        /// renmPaymentMethod unchanged.
        /// </summary>
        public bool GetPaymentMethodEnumFromConstant(string vstrPaymentMethod, ref PaymentMethod renmPaymentMethod)
        {
            switch (vstrPaymentMethod)
            {
                case "None":
                    renmPaymentMethod = PaymentMethod.None;
                    break;
                case "Autopay":
                    renmPaymentMethod = PaymentMethod.Autopay;
                    break;
                case "BACS":
                    renmPaymentMethod = PaymentMethod.BACS;
                    break;
                // The trailing space is part of the label and pairs with the text written for BOBS
                // in GetPaymentMethodConstantFromEnum. Removing it from one side alone would stop
                // BOBS from round-tripping through text.
                case "BOBS ":
                    renmPaymentMethod = PaymentMethod.BOBS;
                    break;
                case "Cash":
                    renmPaymentMethod = PaymentMethod.Cash;
                    break;
                case "Cheque":
                    renmPaymentMethod = PaymentMethod.Cheque;
                    break;
                case "Faxpay":
                    renmPaymentMethod = PaymentMethod.Faxpay;
                    break;
                case "Giro":
                    renmPaymentMethod = PaymentMethod.Giro;
                    break;
                case "PayFlow":
                    renmPaymentMethod = PaymentMethod.PayFlow;
                    break;
                case "Telepay":
                    renmPaymentMethod = PaymentMethod.Telepay;
                    break;
                default:
                    return false;
            }
            return true;
        }
        /// <summary>
        /// Writes the text for each of the ten listed payment methods, None included, and returns
        /// true. Only a value outside those ten returns false and leaves rstrPaymentMethod
        /// unchanged.
        /// </summary>
        public bool GetPaymentMethodConstantFromEnum(PaymentMethod venmPaymentMethod, ref string rstrPaymentMethod)
        {
            switch (venmPaymentMethod)
            {
                case PaymentMethod.None:
                    rstrPaymentMethod = "None";
                    break;
                case PaymentMethod.Autopay:
                    rstrPaymentMethod = "Autopay";
                    break;
                case PaymentMethod.BACS:
                    rstrPaymentMethod = "BACS";
                    break;
                case PaymentMethod.BOBS:
                    // Kept with a trailing space to match the "BOBS " label in
                    // GetPaymentMethodEnumFromConstant.
                    rstrPaymentMethod = "BOBS ";
                    break;
                case PaymentMethod.Cash:
                    rstrPaymentMethod = "Cash";
                    break;
                case PaymentMethod.Cheque:
                    rstrPaymentMethod = "Cheque";
                    break;
                case PaymentMethod.Faxpay:
                    rstrPaymentMethod = "Faxpay";
                    break;
                case PaymentMethod.Giro:
                    rstrPaymentMethod = "Giro";
                    break;
                case PaymentMethod.PayFlow:
                    rstrPaymentMethod = "PayFlow";
                    break;
                case PaymentMethod.Telepay:
                    rstrPaymentMethod = "Telepay";
                    break;
                default:
                    return false;
            }
            return true;
        }
        /// <summary>
        /// Unlike most of the static mappers, an unlisted value does not give an empty string: the
        /// default branch returns "Weekly". Together with GetPayFrequencyEnumFromConstant, a value
        /// cast from an unused number therefore becomes "Weekly" and then PayFrequencyWeekly with a
        /// true result. PayFrequencyNone gives "None", which the reverse method also maps to weekly
        /// but reports as false.
        /// </summary>
        public static string GetPayFrequencyConstantFromEnum(PayFrequency venmPayFrequency)
        {
            string functionReturnValue = "";
            try
            {
                switch (venmPayFrequency)
                {
                    case PayFrequency.PayFrequencyNone:
                        functionReturnValue = "None";
                        break;
                    case PayFrequency.PayFrequencyMonthly:
                        functionReturnValue = "Monthly";
                        break;
                    case PayFrequency.PayFrequencyWeekly:
                        functionReturnValue = "Weekly";
                        break;
                    case PayFrequency.PayFrequency2Weekly:
                        functionReturnValue = "2-weekly";
                        break;
                    case PayFrequency.PayFrequency4Weekly:
                        functionReturnValue = "4-weekly";
                        break;
                    case PayFrequency.PayFrequencyQuarterly:
                        functionReturnValue = "Quarterly";
                        break;
                    case PayFrequency.PayFrequencyHalfYearly:
                        functionReturnValue = "Half-Yearly";
                        break;
                    case PayFrequency.PayFrequencyAnnually:
                        // Annually is written as "Annual", the label
                        // GetPayFrequencyEnumFromConstant expects; changing one without the other
                        // breaks the round trip.
                        functionReturnValue = "Annual";
                        break;
                    default:
                        functionReturnValue = "Weekly";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Fills two ref outputs at once: a one-character frequency code and a count of weeks per
        /// period. Every input, listed or not, sets both, so callers need not preset them. None,
        /// Monthly, Quarterly and Half-Yearly all share "M" with 1, so a reader of these outputs
        /// cannot tell them apart. Example: PayFrequency4Weekly gives "4" and 4;
        /// PayFrequency2Weekly gives "2" and 2.
        /// </summary>
        public static void GetPAYEXPayFrequencyValuesFromEnum(PayFrequency venmPayFrequency, ref string strPayFreq, ref short intPayWks)
        {
            try
            {
                switch (venmPayFrequency)
                {
                    case PayFrequency.PayFrequencyNone:
                    case PayFrequency.PayFrequencyMonthly:
                    case PayFrequency.PayFrequencyQuarterly:
                    case PayFrequency.PayFrequencyHalfYearly:
                        strPayFreq = "M";
                        intPayWks = 1;
                        break;
                    case PayFrequency.PayFrequencyWeekly:
                        strPayFreq = "W";
                        intPayWks = 1;
                        break;
                    case PayFrequency.PayFrequency2Weekly:
                        strPayFreq = "2";
                        intPayWks = 2;
                        break;
                    case PayFrequency.PayFrequency4Weekly:
                        strPayFreq = "4";
                        intPayWks = 4;
                        break;
                    // Annual has its own code "A" but still a week count of 1. The count is above
                    // 1 only for the 2-weekly and 4-weekly codes.
                    case PayFrequency.PayFrequencyAnnually:
                        strPayFreq = "A";
                        intPayWks = 1;
                        break;
                    default:
                        strPayFreq = "M";
                        intPayWks = 1;
                        break;
                }
            }
            catch (Exception ex)
            {
                // Rethrows whatever the try raised without change; the switch itself only assigns
                // values.
                throw ex;
            }
        }
        /// <summary>
        /// Reverses GetPayFrequencyConstantFromEnum. The ref argument is written on every path. A
        /// recognised text sets its frequency and returns true, while "None", any unknown text and
        /// null all set PayFrequencyWeekly and return false. A caller that ignores the result
        /// therefore gets weekly. Example: "Half-Yearly" gives PayFrequencyHalfYearly and true, but
        /// "Half-yearly" with a lower-case y gives weekly and false, since the labels compare
        /// case-sensitively.
        /// </summary>
        public bool GetPayFrequencyEnumFromConstant(string vstrPayFrequency, ref PayFrequency renmPayFrequency)
        {
            bool functionReturnValue = true;
            try
            {
                switch (vstrPayFrequency)
                {
                    // None maps to weekly rather than to PayFrequencyNone, with false marking that
                    // no real frequency was supplied.
                    case "None":
                        renmPayFrequency = PayFrequency.PayFrequencyWeekly;
                        functionReturnValue = false;
                        break;
                    case "Monthly":
                        renmPayFrequency = PayFrequency.PayFrequencyMonthly;
                        break;
                    case "Weekly":
                        renmPayFrequency = PayFrequency.PayFrequencyWeekly;
                        break;
                    case "2-weekly":
                        renmPayFrequency = PayFrequency.PayFrequency2Weekly;
                        break;
                    case "4-weekly":
                        renmPayFrequency = PayFrequency.PayFrequency4Weekly;
                        break;
                    case "Quarterly":
                        renmPayFrequency = PayFrequency.PayFrequencyQuarterly;
                        break;
                    case "Half-Yearly":
                        renmPayFrequency = PayFrequency.PayFrequencyHalfYearly;
                        break;
                    case "Annual":
                        renmPayFrequency = PayFrequency.PayFrequencyAnnually;
                        break;
                    default:
                        renmPayFrequency = PayFrequency.PayFrequencyWeekly;
                        functionReturnValue = false;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Three fuel types map to text, with AllOther written as "All other". Unlisted values
        /// return false without writing rstrBenefitInKindFuelType.
        /// </summary>
        public bool GetBenefitInKindFuelTypeConstantFromEnum(BenefitsInKindFuelType venmBenefitInKindFuelType, ref string rstrBenefitInKindFuelType)
        {
            bool functionReturnValue = true;
            switch (venmBenefitInKindFuelType)
            {
                case BenefitsInKindFuelType.None:
                    rstrBenefitInKindFuelType = "None";
                    break;
                case BenefitsInKindFuelType.Diesel:
                    rstrBenefitInKindFuelType = "Diesel";
                    break;
                case BenefitsInKindFuelType.AllOther:
                    rstrBenefitInKindFuelType = "All other";
                    break;
                default:
                    functionReturnValue = false;
                    break;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Instance overload for gender held as an int: 0 writes "Male" and 1 writes "Female". It
        /// returns true for every input, so for any other number the only sign of no match is that
        /// rstrGender keeps whatever the caller passed in. The static GetGenderFromEnum further
        /// down returns an empty string in that case instead.
        /// </summary>
        public bool GetGenderFromEnum(int venmGender, ref string rstrGender)
        {
            switch (venmGender)
            {
                case 0:
                    rstrGender = "Male";
                    break;
                case 1:
                    rstrGender = "Female";
                    break;
            }
            return true;
        }
        /// <summary>
        /// Each text starts with a letter and full stop taken from the member's prefix, and several
        /// members share a letter: M has three variants and N has six, each with its own wording.
        /// The listed letters run A, B, C, E, F, G, I, J, K, L, M and N. Unlisted values return
        /// false and leave rstrBenefitInKindType unchanged.
        /// </summary>
        public bool GetBenefitInKindTypeConstantFromEnum(BenefitsInKindType venmBenefitInKindType, ref string rstrBenefitInKindType)
        {
            bool functionReturnValue = true;
            switch (venmBenefitInKindType)
            {
                case BenefitsInKindType.None:
                    rstrBenefitInKindType = "None";
                    break;
                case BenefitsInKindType.A_AssetsTransferred:
                    rstrBenefitInKindType = "A. Assets transferred";
                    break;
                case BenefitsInKindType.B_PaymentsMadeOnBehalfOfEmployee:
                    rstrBenefitInKindType = "B. Payments made on behalf of employee";
                    break;
                case BenefitsInKindType.C_VouchersAndCreditCards:
                    rstrBenefitInKindType = "C. Vouchers and credit cards";
                    break;
                case BenefitsInKindType.E_MileageAllowanceAndPassengerPayments:
                    rstrBenefitInKindType = "E. Mileage allowance and passenger payments";
                    break;
                case BenefitsInKindType.F_CarsAndCarFuel:
                    rstrBenefitInKindType = "F. Cars and car fuel";
                    break;
                case BenefitsInKindType.G_VansAndVanFuel:
                    rstrBenefitInKindType = "G. Vans and van fuel";
                    break;
                case BenefitsInKindType.I_PrivateMedicalTreatmentOrInsurance:
                    rstrBenefitInKindType = "I. Private medical treatment or insurance";
                    break;
                case BenefitsInKindType.J_QualifyingRelocationExpensesPaymentsAndBenefits:
                    rstrBenefitInKindType = "J. Qualifying relocation expenses payments and benefits";
                    break;
                case BenefitsInKindType.K_ServicesSupplied:
                    rstrBenefitInKindType = "K. Services supplied";
                    break;
                case BenefitsInKindType.L_AssetsPlacedAtTheEmployeesDisposal:
                    rstrBenefitInKindType = "L. Assets placed at the employees disposal";
                    break;
                case BenefitsInKindType.M_OtherItemsClass1A:
                    rstrBenefitInKindType = "M. Other items - Class 1A";
                    break;
                case BenefitsInKindType.M_OtherItemsNonClass1A:
                    rstrBenefitInKindType = "M. Other items - Non Class 1A";
                    break;
                case BenefitsInKindType.M_OtherItemsIncomeTaxPaidForDirector:
                    rstrBenefitInKindType = "M. Other items - Income tax paid for director";
                    break;
                case BenefitsInKindType.N_TravellingAndSubsistencePayments:
                    rstrBenefitInKindType = "N. Travelling and subsistence payments";
                    break;
                case BenefitsInKindType.N_Entertainment:
                    rstrBenefitInKindType = "N. Entertainment";
                    break;
                case BenefitsInKindType.N_GeneralExpensesAllowanceForBusinessTravel:
                    rstrBenefitInKindType = "N. General expenses allowance for business travel";
                    break;
                case BenefitsInKindType.N_PaymentsForUseOfHomeTelephone:
                    rstrBenefitInKindType = "N. Payments for use of home telephone";
                    break;
                case BenefitsInKindType.N_NonQualifyingRelocationExpenses:
                    rstrBenefitInKindType = "N. Non qualifying relocation expenses";
                    break;
                case BenefitsInKindType.N_OtherExpenses:
                    rstrBenefitInKindType = "N. Other expenses";
                    break;
                default:
                    functionReturnValue = false;
                    break;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Always returns true. Each listed function writes its label, and several labels differ
        /// from the member name; for example, P45 becomes "P45s" and AELetters becomes "AE Letters
        /// (AECC)". An unlisted value leaves rstrEmailFunction unchanged.
        /// </summary>
        public bool GetEmailFunctionFromEnum(EmailFunction venmEmailFunction, ref string rstrEmailFunction)
        {
            switch (venmEmailFunction)
            {
                case EmailFunction.NotSet:
                    rstrEmailFunction = "Not Set";
                    break;
                case EmailFunction.GlobalAutomatedReports:
                    rstrEmailFunction = "Automated Reports v2.0"; 
                    break;
                case EmailFunction.P45:
                    rstrEmailFunction = "P45s";
                    break;
                case EmailFunction.P60:
                    rstrEmailFunction = "P60s";
                    break;
                case EmailFunction.Payslip:
                    rstrEmailFunction = "Payslips";
                    break;
                case EmailFunction.AELetters:
                    rstrEmailFunction = "AE Letters (AECC)";
                    break;
                case EmailFunction.AllFunctions:
                    rstrEmailFunction = "All Functions";
                    break;
            }
            return true;
        }
        /// <summary>
        /// Takes the action as a plain int, not an enum: 1 is "Email Report", 2 "Send to Portal", 3
        /// "Export", 4 "Print Report" and 5 "Print Preview". The cases list 3 before 2, which has
        /// no effect on a switch. The method returns true for every input; numbers outside 1 to 5,
        /// including 0, leave rstrActionName unchanged.
        /// </summary>
        public bool GetGlobalAutomatedReportActionFromEnum(int venmAutomatedReportAction, ref string rstrActionName)
        {
            switch (venmAutomatedReportAction)
            {
                case 1:
                    rstrActionName = "Email Report";
                    break;
                case 3:
                    rstrActionName = "Export";
                    break;
                case 2:
                    rstrActionName = "Send to Portal";
                    break;
                case 4:
                    rstrActionName = "Print Report"; 
                    break;
                case 5:
                    rstrActionName = "Print Preview";
                    break;
            }
            return true;
        }
        /// <summary>
        /// Returns true for every input. ReportType.None writes an empty string rather than leaving
        /// the ref alone. All writes "Company &amp; Employee", the same text GetRecipientFromEnum
        /// uses for CompanyAndEmployee. Values outside the four cases leave rstrRecipient
        /// unchanged.
        /// </summary>
        public bool GetGlobalAutomatedReportRecipientFromEnum(Reports.Enums.ReportType venmAutomatedReportRecipient, ref string rstrRecipient)
        {
            switch (venmAutomatedReportRecipient)
            {
                case Reports.Enums.ReportType.None:
                    rstrRecipient = "";
                    break;
                case Reports.Enums.ReportType.Company:
                    rstrRecipient = "Company";
                    break;
                case Reports.Enums.ReportType.Employee:
                    rstrRecipient = "Employee";
                    break;
                case Reports.Enums.ReportType.All:
                    rstrRecipient = "Company & Employee";
                    break;
            }
            return true;
        }
        /// <summary>
        /// Follows GetGlobalAutomatedReportRecipientFromEnum for the Recipient enum, except that
        /// None writes "Not Set" instead of an empty string. It always returns true, and unlisted
        /// values leave rstrRecipient unchanged.
        /// </summary>
        public bool GetRecipientFromEnum(Recipient venmRecipient, ref string rstrRecipient)
        {
            switch (venmRecipient)
            {
                case Recipient.None:
                    rstrRecipient = "Not Set";
                    break;
                case Recipient.Company:
                    rstrRecipient = "Company";
                    break;
                case Recipient.Employee:
                    rstrRecipient = "Employee";
                    break;
                case Recipient.CompanyAndEmployee:
                    rstrRecipient = "Company & Employee";
                    break;
            }
            return true;
        }
        /// <summary>
        /// Static form of the int gender mapping: 0 gives "Male", 1 gives "Female", and any other
        /// number, negative or large, gives an empty string.
        /// </summary>
        public static string GetGenderFromEnum(int venmGender)
        {
            string functionReturnValue = "";
            switch (venmGender)
            {
                case 0:
                    functionReturnValue = "Male";
                    break;
                case 1:
                    functionReturnValue = "Female";
                    break;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Increment is counted in the unit named by GetIncrementNameFromPayFrequencyEnum: weeks
        /// for weekly kinds, months for the rest. Example: Quarterly gives 3 with "Month" naming
        /// the interval, HalfYearly gives 6, Annually 12. None and unknown values give 0 and false.
        /// </summary>
        public bool GetIncrementFromPayFrequencyEnum(PayFrequency venmPayFrequency, ref int rintIncrement)
        {
            bool functionReturnValue = true;
            try
            {
                switch (venmPayFrequency)
                {
                    // None is handled like an unknown value: rintIncrement is set to 0 rather than
                    // left unchanged, and the method returns false. A caller that adds the
                    // increment without checking the result would add nothing.
                    case PayFrequency.PayFrequencyNone:
                        rintIncrement = 0;
                        functionReturnValue = false;
                        break;
                    // Monthly and Weekly both give 1; only the unit name from
                    // GetIncrementNameFromPayFrequencyEnum separates them. Likewise, 2-weekly
                    // gives 2 with "Week" and 4-weekly gives 4 with "Week".
                    case PayFrequency.PayFrequencyMonthly:
                        rintIncrement = 1;
                        break;
                    case PayFrequency.PayFrequencyWeekly:
                        rintIncrement = 1;
                        break;
                    case PayFrequency.PayFrequency2Weekly:
                        rintIncrement = 2;
                        break;
                    case PayFrequency.PayFrequency4Weekly:
                        rintIncrement = 4;
                        break;
                    case PayFrequency.PayFrequencyQuarterly:
                        rintIncrement = 3;
                        break;
                    case PayFrequency.PayFrequencyHalfYearly:
                        rintIncrement = 6;
                        break;
                    case PayFrequency.PayFrequencyAnnually:
                        rintIncrement = 12;
                        break;
                    default:
                        rintIncrement = 0;
                        functionReturnValue = false;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Used for increment interval when creating records after a payroll run.
        /// </summary>
        public static string GetIncrementNameFromPayFrequencyEnum(PayFrequency venmPayFrequency)
        {
            try
            {
                switch (venmPayFrequency)
                {
                    // None returns the text "None" instead of throwing, whereas
                    // GetIncrementFromPayFrequencyEnum reports None as a failure with 0. Only
                    // values outside the eight listed cases reach the default branch and throw.
                    case PayFrequency.PayFrequencyNone:
                        return "None";
                    case PayFrequency.PayFrequencyMonthly:
                        return "Month";
                    case PayFrequency.PayFrequencyWeekly:
                        return "Week";
                    case PayFrequency.PayFrequency2Weekly:
                        return "Week";
                    case PayFrequency.PayFrequency4Weekly:
                        return "Week";
                    case PayFrequency.PayFrequencyQuarterly:
                        return "Month";
                    case PayFrequency.PayFrequencyHalfYearly:
                        return "Month";
                    case PayFrequency.PayFrequencyAnnually:
                        return "Month";
                    default:
                        // This ArgumentNullException is caught by the catch below and rethrown, so
                        // the caller receives it with its type and message unchanged.
                        throw new ArgumentNullException("Pay frequency not provided.");
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Covers HMRC, Pension and Portal. The default branch both clears rstrAuditCategory to an
        /// empty string and returns false, so on failure the ref never keeps earlier text, unlike
        /// several methods above.
        /// </summary>
        public bool GetAuditCategoryFromEnum(AuditCategory venmAuditCategory, ref string rstrAuditCategory)
        {
            bool functionReturnValue = true;
            try
            {
                switch (venmAuditCategory)
                {
                    case AuditCategory.HMRC:
                        rstrAuditCategory = "HMRC";
                        break;
                    case AuditCategory.Pension:
                        rstrAuditCategory = "Pension";
                        break;
                    case AuditCategory.Portal:
                        rstrAuditCategory = "Portal";
                        break;
                    default:
                        rstrAuditCategory = "";
                        functionReturnValue = false;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Same pattern as GetAuditCategoryFromEnum, applied to the sub-category. RTI, NEST and
        /// "Pension Sync" succeed; anything else clears the ref and returns false.
        /// </summary>
        public bool GetAuditSubCategoryFromEnum(AuditSubCategory venmAuditSubCategory, ref string rstrAuditSubCategory)
        {
            bool functionReturnValue = true;
            try
            {
                switch (venmAuditSubCategory)
                {
                    case AuditSubCategory.RTI:
                        rstrAuditSubCategory = "RTI";
                        break;
                    case AuditSubCategory.NEST:
                        rstrAuditSubCategory = "NEST";
                        break;
                    case AuditSubCategory.PensionSync:
                        rstrAuditSubCategory = "Pension Sync";
                        break;
                    default:
                        rstrAuditSubCategory = "";
                        functionReturnValue = false;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Writes a lower-case extension with no leading dot, so building a file name needs the
        /// separator added separately; for example, FileExtension.CSV gives "csv". Unlisted values
        /// clear the ref and return false.
        /// </summary>
        public bool GetExtensionFromEnum(Generic.Enums.FileExtension venmFileExtension, ref string rstrFileExtension)
        {
            bool functionReturnValue = true;
            try
            {
                switch (venmFileExtension)
                {
                    case Generic.Enums.FileExtension.JSON:
                        rstrFileExtension = "json";
                        break;
                    case Generic.Enums.FileExtension.PDF:
                        rstrFileExtension = "pdf";
                        break;
                    case Generic.Enums.FileExtension.TXT:
                        rstrFileExtension = "txt";
                        break;
                    case Generic.Enums.FileExtension.XML:
                        rstrFileExtension = "xml";
                        break;
                    case Generic.Enums.FileExtension.CSV:
                        rstrFileExtension = "csv";
                        break;
                    default:
                        rstrFileExtension = "";
                        functionReturnValue = false;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Returns true for every input, since neither a case nor a default branch sets the flag to
        /// false. An unlisted status leaves strSubmissionStatus as it was passed in. Each listed
        /// status is written as its member name unchanged.
        /// </summary>
        public bool GetSubmissionStatusFromEnum(SubmissionStatus venmSubmissionStatus, ref string strSubmissionStatus)
        {
            bool functionReturnValue = true;
            try
            {
                switch (venmSubmissionStatus)
                {
                    case SubmissionStatus.None:
                        strSubmissionStatus = "None";
                        break;
                    case SubmissionStatus.Unsubmitted:
                        strSubmissionStatus = "Unsubmitted";
                        break;
                    case SubmissionStatus.Successful:
                        strSubmissionStatus = "Successful";
                        break;
                    case SubmissionStatus.Failed:
                        strSubmissionStatus = "Failed";
                        break;
                    case SubmissionStatus.Partial:
                        strSubmissionStatus = "Partial";
                        break;
                    case SubmissionStatus.Response:
                        strSubmissionStatus = "Response";
                        break;
                    case SubmissionStatus.Pending:
                        strSubmissionStatus = "Pending";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Returns true regardless of input. PensionSync is written as "Pension Sync", the same
        /// text the audit sub-category uses, and unlisted values leave rstrAccountType unchanged.
        /// </summary>
        public bool GetAccountTypeFromEnum(AccountType venmAccountType, ref string rstrAccountType)
        {
            bool functionReturnValue = true;
            try
            {
                switch (venmAccountType)
                {
                    case AccountType.RTI:
                        rstrAccountType = "RTI";
                        break;
                    case AccountType.Portal:
                        rstrAccountType = "Portal";
                        break;
                    case AccountType.NEST:
                        rstrAccountType = "NEST";
                        break;
                    case AccountType.PensionSync:
                        rstrAccountType = "Pension Sync";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Instance form of the contact type mapping. It always returns true and leaves
        /// rstrContactType unchanged for unlisted values. The static overload just below returns
        /// the same five texts but gives an empty string for unlisted values.
        /// </summary>
        public bool GetContactTypeFromEnum(ContactType venmContactType, ref string rstrContactType)
        {
            bool functionReturnValue = true;
            try
            {
                switch (venmContactType)
                {
                    case ContactType.Primary:
                        rstrContactType = "Primary";
                        break;
                    case ContactType.AutoEnrolment:
                        rstrContactType = "Auto Enrolment";
                        break;
                    case ContactType.HMRC:
                        rstrContactType = "HMRC";
                        break;
                    case ContactType.Payroll:
                        rstrContactType = "Payroll";
                        break;
                    case ContactType.Invoice:
                        rstrContactType = "Invoice";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// AutoEnrolment is the one member whose text gains a space, as "Auto Enrolment"; the other
        /// four use the member name as is.
        /// </summary>
        public static string GetContactTypeFromEnum(ContactType venmContactType)
        {
            string functionReturnValue = "";
            try
            {
                switch (venmContactType)
                {
                    case ContactType.Primary:
                        functionReturnValue = "Primary";
                        break;
                    case ContactType.AutoEnrolment:
                        functionReturnValue = "Auto Enrolment";
                        break;
                    case ContactType.HMRC:
                        functionReturnValue = "HMRC";
                        break;
                    case ContactType.Payroll:
                        functionReturnValue = "Payroll";
                        break;
                    case ContactType.Invoice:
                        functionReturnValue = "Invoice";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Returns all values of the NICodeLetter1718 enum through Enum.GetValues. Only the exact
        /// text "1718" is accepted; any other text, or null, skips the switch and throws
        /// ArgumentOutOfRangeException. The array holds NICodeLetter1718 values, not NICodeLetter,
        /// so passing an element to GetNICodeLetterFromEnum needs a cast between the two enums.
        /// </summary>
        public static Array GetNICodeLettersByTaxYear(string strTaxYear)
        {
            switch (strTaxYear)
            {
                case "1718":
                    return Enum.GetValues(typeof(NICodeLetter1718));
            }
            throw new ArgumentOutOfRangeException("Unexpected tax year value.");
        }
        /// <summary>
        /// Sixteen letters map to their own single-character text. The cases are not in
        /// alphabetical order, but a switch does not depend on case order. Any unlisted value gives
        /// an empty string through the default branch.
        /// </summary>
        public static string GetNICodeLetterFromEnum(NICodeLetter venmNICodeLetter)
        {
            string functionReturnValue = "";
            try
            {
                switch (venmNICodeLetter)
                {
                    case NICodeLetter.A:
                        functionReturnValue = "A";
                        break;
                    case NICodeLetter.B:
                        functionReturnValue = "B";
                        break;
                    case NICodeLetter.C:
                        functionReturnValue = "C";
                        break;
                    case NICodeLetter.D:
                        functionReturnValue = "D";
                        break;
                    case NICodeLetter.E:
                        functionReturnValue = "E";
                        break;
                    case NICodeLetter.F:
                        functionReturnValue = "F";
                        break;
                    case NICodeLetter.G:
                        functionReturnValue = "G";
                        break;
                    case NICodeLetter.S:
                        functionReturnValue = "S";
                        break;
                    case NICodeLetter.X:
                        functionReturnValue = "X";
                        break;
                    case NICodeLetter.J:
                        functionReturnValue = "J";
                        break;
                    case NICodeLetter.L:
                        functionReturnValue = "L";
                        break;
                    case NICodeLetter.M:
                        functionReturnValue = "M";
                        break;
                    case NICodeLetter.Z:
                        functionReturnValue = "Z";
                        break;
                    case NICodeLetter.I:
                        functionReturnValue = "I";
                        break;
                    case NICodeLetter.K:
                        functionReturnValue = "K";
                        break;
                    case NICodeLetter.H:
                        functionReturnValue = "H";
                        break;
                    default:
                        functionReturnValue = "";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Maps a one-letter code to a text band of hours; for example, "A" gives "Less than 15.99"
        /// and "D" gives "30 or More". Matching is case-sensitive, so "a", a longer string or null
        /// returns an empty string.
        /// </summary>
        public static string GetNormalHoursWorkedFromLetter(string vstrLetter)
        {
            string functionReturnValue = "";
            try
            {
                switch (vstrLetter)
                {
                    case "A":
                        functionReturnValue = "Less than 15.99";
                        break;
                    case "B":
                        functionReturnValue = "16 to 23";
                        break;
                    case "C":
                        functionReturnValue = "24 to 29";
                        break;
                    case "D":
                        functionReturnValue = "30 or More";
                        break;
                    case "E":
                        functionReturnValue = "Other";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Maps a marital status held as an int: 0 is "Single", 1 "Married", 2 "Widowed" and 3
        /// "Divorced", and other numbers give an empty string. Because this method shares its name
        /// with the MaritalStatus enum, GetMaritalStatusConstantFromEnum must qualify its case
        /// labels.
        /// </summary>
        public static string MaritalStatus(int vintMaritalStatus)
        {
            string functionReturnValue = "";
            try
            {
                switch (vintMaritalStatus)
                {
                    case 3:
                        functionReturnValue = "Divorced";
                        break;
                    case 1:
                        functionReturnValue = "Married";
                        break;
                    case 0:
                        functionReturnValue = "Single";
                        break;
                    case 2:
                        functionReturnValue = "Widowed";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Nineteen titles map to text. RtHon is the one whose text differs from the member name,
        /// becoming "Rt. Hon." with full stops. Unlisted values give an empty string.
        /// </summary>
        public static string GetTitleFromEnum(Title venmTitle)
        {
            string functionReturnValue = "";
            try
            {
                switch (venmTitle)
                {
                    case Title.Mr:
                        functionReturnValue = "Mr";
                        break;
                    case Title.Mrs:
                        functionReturnValue = "Mrs";
                        break;
                    case Title.Miss:
                        functionReturnValue = "Miss";
                        break;
                    case Title.Ms:
                        functionReturnValue = "Ms";
                        break;
                    case Title.Dr:
                        functionReturnValue = "Dr";
                        break;
                    case Title.Prof:
                        functionReturnValue = "Prof";
                        break;
                    case Title.Sir:
                        functionReturnValue = "Sir";
                        break;
                    case Title.Rev:
                        functionReturnValue = "Rev";
                        break;
                    case Title.Lord:
                        functionReturnValue = "Lord";
                        break;
                    case Title.Lady:
                        functionReturnValue = "Lady";
                        break;
                    case Title.Earl:
                        functionReturnValue = "Earl";
                        break;
                    case Title.Duke:
                        functionReturnValue = "Duke";
                        break;
                    case Title.Duchess:
                        functionReturnValue = "Duchess";
                        break;
                    case Title.Prince:
                        functionReturnValue = "Prince";
                        break;
                    case Title.Princess:
                        functionReturnValue = "Princess";
                        break;
                    case Title.RtHon:
                        functionReturnValue = "Rt. Hon.";
                        break;
                    case Title.Cllr:
                        functionReturnValue = "Cllr";
                        break;
                    case Title.Dame:
                        functionReturnValue = "Dame";
                        break;
                    case Title.Madam:
                        functionReturnValue = "Madam";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Returns the same text as GetTitleFromEnum for each of the thirteen titles it lists. A
        /// title picked through FemaleTitle therefore compares equal, as text, with the same title
        /// picked through Title. Unlisted values give an empty string.
        /// </summary>
        public static string GetFemaleTitleFromEnum(FemaleTitle venmTitle)
        {
            string functionReturnValue = "";
            try
            {
                switch (venmTitle)
                {
                    case FemaleTitle.Mrs:
                        functionReturnValue = "Mrs";
                        break;
                    case FemaleTitle.Miss:
                        functionReturnValue = "Miss";
                        break;
                    case FemaleTitle.Ms:
                        functionReturnValue = "Ms";
                        break;
                    case FemaleTitle.Dr:
                        functionReturnValue = "Dr";
                        break;
                    case FemaleTitle.Prof:
                        functionReturnValue = "Prof";
                        break;
                    case FemaleTitle.Rev:
                        functionReturnValue = "Rev";
                        break;
                    case FemaleTitle.Lady:
                        functionReturnValue = "Lady";
                        break;
                    case FemaleTitle.Duchess:
                        functionReturnValue = "Duchess";
                        break;
                    case FemaleTitle.Princess:
                        functionReturnValue = "Princess";
                        break;
                    case FemaleTitle.RtHon:
                        functionReturnValue = "Rt. Hon.";
                        break;
                    case FemaleTitle.Cllr:
                        functionReturnValue = "Cllr";
                        break;
                    case FemaleTitle.Dame:
                        functionReturnValue = "Dame";
                        break;
                    case FemaleTitle.Madam:
                        functionReturnValue = "Madam";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Eleven titles map to text. Dr, Prof, Rev, RtHon and Cllr also appear in
        /// GetFemaleTitleFromEnum with identical wording, so the text alone does not show which
        /// enum produced it.
        /// </summary>
        public static string GetMaleTitleFromEnum(MaleTitle venmTitle)
        {
            string functionReturnValue = "";
            try
            {
                switch (venmTitle)
                {
                    case MaleTitle.Mr:
                        functionReturnValue = "Mr";
                        break;
                    case MaleTitle.Dr:
                        functionReturnValue = "Dr";
                        break;
                    case MaleTitle.Prof:
                        functionReturnValue = "Prof";
                        break;
                    case MaleTitle.Sir:
                        functionReturnValue = "Sir";
                        break;
                    case MaleTitle.Rev:
                        functionReturnValue = "Rev";
                        break;
                    case MaleTitle.Lord:
                        functionReturnValue = "Lord";
                        break;
                    case MaleTitle.Earl:
                        functionReturnValue = "Earl";
                        break;
                    case MaleTitle.Duke:
                        functionReturnValue = "Duke";
                        break;
                    case MaleTitle.Prince:
                        functionReturnValue = "Prince";
                        break;
                    case MaleTitle.RtHon:
                        functionReturnValue = "Rt. Hon.";
                        break;
                    case MaleTitle.Cllr:
                        functionReturnValue = "Cllr";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Turns an absence kind into heading text. The three holiday kinds (days, hours and
        /// credits) share the single text "Holiday". The method always returns true, and its
        /// default branch does nothing, so an unlisted absence type leaves rstrFormTitle as the
        /// caller passed it.
        /// </summary>
        public bool GetFormTitleFromEnum(AbsenceType venmAbsenceType, ref string rstrFormTitle)
        {
            bool functionReturnValue = true;
            try
            {
                switch (venmAbsenceType)
                {
                    case AbsenceType.AdoptionPay:
                        rstrFormTitle = "Statutory Adoption Pay";
                        break;
                    case AbsenceType.AuthorisedHoliday:
                        rstrFormTitle = "Authorised Holiday";
                        break;
                    case AbsenceType.HolidayDays:
                    case AbsenceType.HolidayHours:
                    case AbsenceType.HolidayCredits:
                        rstrFormTitle = "Holiday";
                        break;
                    case AbsenceType.KITDays:
                        rstrFormTitle = "Keep in Touch Days";
                        break;
                    case AbsenceType.MaternityPay:
                        rstrFormTitle = "Statutory Maternity Pay";
                        break;
                    case AbsenceType.PartnerSharedParentalPay:
                        rstrFormTitle = "Partner Shared Parental Pay";
                        break;
                    case AbsenceType.PaternityPay:
                        rstrFormTitle = "Statutory Paternity Pay";
                        break;
                    case AbsenceType.SharedParentalPay:
                        rstrFormTitle = "Statutory Shared Parental Pay";
                        break;
                    case AbsenceType.SickPay:
                        rstrFormTitle = "Statutory Sick Pay";
                        break;
                    case AbsenceType.UnauthorisedHoliday:
                        rstrFormTitle = "Unauthorised Holiday";
                        break;
                    default:
                        break;
                }
            }
            catch (Exception ex)
            {
                // Passes any exception from the try block on to the caller; the switch above only
                // assigns strings, so this catch changes no result.
                throw ex;
            }
            return functionReturnValue;
        }
    }
}
