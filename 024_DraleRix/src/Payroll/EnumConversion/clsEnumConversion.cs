/*
 * Turns payroll, report, audit and contact enum values, plus a few plain integer codes and
 * letters, into display text, and turns pay frequencies into numeric period steps. Three calling
 * styles appear: static methods that return the text and fall back to an empty string on an
 * unlisted value, instance methods that write into a ref argument and return a bool, and one
 * static payment-method lookup that throws on an unlisted value. Among the ref methods, only the
 * increment, audit category, audit sub-category and file extension lookups report false and reset
 * their output. The rest return true and leave the ref argument untouched when nothing matches.
 * The class holds no fields, so calls are independent.
 */
using DraleRix.Generic.Enums;
using DraleRix.Payroll.Enums;
using DraleRix.Reports.Enums;
using System;

namespace DraleRix.Payroll.EnumConversion
{
    public class clsEnumConversion
    {
        /// <summary>
        /// Takes the action as a plain int rather than an enum: 1 Email Report, 2 Send to Portal, 3
        /// Export, 4 Print Report, 5 Print Preview. The cases are written out of numeric order,
        /// which has no effect on matching. A value such as 0 or 6 leaves rstrActionName unchanged
        /// and still returns true.
        /// </summary>
        public bool GetGlobalAutomatedReportActionFromEnum(int venmAutomatedReportAction, ref string rstrActionName)
        {
            switch (venmAutomatedReportAction)
            {
                #region "Send Email"
                case 1:
                {
                    rstrActionName = "Email Report";
                }
                break;
                #endregion

                #region "Export"
                case 3:
                {
                    rstrActionName = "Export";
                }
                break;
                #endregion

                #region "Send to Portal"
                case 2:
                {
                    rstrActionName = "Send to Portal";
                }
                break;
                #endregion

                #region "Print Report"
                case 4:
                {
                    rstrActionName = "Print Report";
                }
                break;
                #endregion

                #region "Print Preview"
                case 5:
                {
                    rstrActionName = "Print Preview";
                }
                break;
                    #endregion
            }

            return true;
        }

        /// <summary>
        /// Maps each ReportType to recipient text for display; an unlisted value leaves
        /// rstrRecipient unchanged, and the method returns true in every case.
        /// </summary>
        public bool GetGlobalAutomatedReportRecipientFromEnum(ReportType venmAutomatedReportRecipient, ref string rstrRecipient)
        {
            switch (venmAutomatedReportRecipient)
            {
                case ReportType.None:
                    {
                        // None counts as a match, so the ref argument is overwritten with an empty
                        // string and the result is still true; a caller cannot tell this apart
                        // from an unmatched value whose ref argument was already empty.
                        rstrRecipient = "";
                    }
                    break;
                case ReportType.Company:
                    {
                        rstrRecipient = "Company";
                    }
                    break;
                case ReportType.Employee:
                    {
                        rstrRecipient = "Employee";
                    }
                    break;
                case ReportType.All:
                    {
                        // All names both recipients together as "Company & Employee" rather than
                        // using a separate word.
                        rstrRecipient = "Company & Employee";
                    }
                    break;
            }
            return true;
        }

        /// <summary>
        /// Takes a plain int code: 0 Male, 1 Female, 2 Both. Any other value, for example 3 or -1,
        /// leaves rstrGender as passed and still returns true.
        /// </summary>
        public bool GetGenderFromEnum(int venmGender, ref string rstrGender)
        {
            switch (venmGender)
            {
                #region "Male"
                case 0:
                {
                    rstrGender = "Male";
                }
                break;
                #endregion

                #region "Female"
                case 1:
                {
                    rstrGender = "Female";
                }
                break;
                #endregion

                #region "Both"
                case 2:
                {
                    rstrGender = "Both";
                }
                break;
                #endregion
            }

            return true;
        }

        /// <summary>
        /// Returns the text directly instead of through a ref argument. The local starts as an
        /// empty string and only the two cases reassign it, so any CHAPSPaymentType other than
        /// Normal and SameDay comes back as "". SameDay is written with a space as "Same Day".
        /// </summary>
        public static String GetCHAPSPaymentTypeConstantFromEnum(CHAPSPaymentType venmPaymentType)
        {
            String mstrChapsPaymentType = "";
            switch (venmPaymentType)
            {
                case CHAPSPaymentType.Normal:
                    {
                        mstrChapsPaymentType = "Normal";
                    }
                    break;

                case CHAPSPaymentType.SameDay:
                    {
                        mstrChapsPaymentType = "Same Day";
                    }
                    break;
            }
            return mstrChapsPaymentType;
        }

        /// <summary>
        /// Uses the same empty-string fallback as the CHAPS lookup: only Divorced, Married, Single
        /// and Widowed produce text, each equal to its member name, and any other MaritalStatus
        /// value returns "".
        /// </summary>
        public static String GetMaritalStatusConstantFromEnum(MaritalStatus vlngenmMaritalStatus)
        {
            String mstrConstant = "";
            switch (vlngenmMaritalStatus)
            {
                case MaritalStatus.Divorced:
                    {
                        mstrConstant = "Divorced";
                    }
                    break;
                case MaritalStatus.Married:
                    {
                        mstrConstant = "Married";
                    }
                    break;
                case MaritalStatus.Single:
                    {
                        mstrConstant = "Single";
                    }
                    break;
                case MaritalStatus.Widowed:
                    {
                        mstrConstant = "Widowed";
                    }
                    break;
            }

            return mstrConstant;
        }

        /// <summary>
        /// Net, Gross and Incentive return their own member names; every other TaxTreatment value
        /// returns the initial empty string.
        /// </summary>
        public static String GetTaxTreatmentConstantFromEnum(TaxTreatment vlngenmTaxTreatment)
        {
            String mstrConstant = "";
            switch (vlngenmTaxTreatment)
            {
                case TaxTreatment.Net:
                    {
                        mstrConstant = "Net";
                    }
                    break;
                case TaxTreatment.Gross:
                    {
                        mstrConstant = "Gross";
                    }
                    break;
                case TaxTreatment.Incentive:
                    {
                        mstrConstant = "Incentive";
                    }
                    break;
            }
            return mstrConstant;
        }

        /// <summary>
        /// LimitedCompany and SoleTrader are split into two words ("Limited Company", "Sole
        /// Trader"); Company, Partnership and Trust return their member names, and anything else
        /// returns "".
        /// </summary>
        public static String GetBusinessTypeConstantFromEnum(BusinessType vlngenmBusinessType)
        {
            String mstrConstant = "";
            switch (vlngenmBusinessType)
            {
                case BusinessType.Company:
                    {
                        mstrConstant = "Company";
                    }
                    break;
                case BusinessType.LimitedCompany:
                    {
                        mstrConstant = "Limited Company";
                    }
                    break;
                case BusinessType.Partnership:
                    {
                        mstrConstant = "Partnership";
                    }
                    break;
                case BusinessType.SoleTrader:
                    {
                        mstrConstant = "Sole Trader";
                    }
                    break;
                case BusinessType.Trust:
                    {
                        mstrConstant = "Trust";
                    }
                    break;
            }
            return mstrConstant;
        }

        /// <summary>
        /// Text is the member name split into words, for example ZeroiseBasicPay gives "Zeroise
        /// Basic Pay"; an unlisted BasicAdjustment returns "".
        /// </summary>
        public static String GetBasicAdjustmentConstantFromEnum(BasicAdjustment vlngenmSSPBasicPayAdjustment)
        {
            String mstrConstant = "";
            switch (vlngenmSSPBasicPayAdjustment)
            {
                case BasicAdjustment.NoAdjustment:
                    {
                        mstrConstant = "No Adjustment";
                    }
                    break;
                case BasicAdjustment.ReduceBasicPay:
                    {
                        mstrConstant = "Reduce Basic Pay";
                    }
                    break;
                case BasicAdjustment.ZeroiseBasicPay:
                    {
                        mstrConstant = "Zeroise Basic Pay";
                    }
                    break;
            }
            return mstrConstant;
        }

        /// <summary>
        /// Covers ten PayStatus values. The compound names are spelled out in words, with Emp
        /// written as Employee and PayFreq as Pay Frequency, and PayPeriodNextNotAdvancePeriod
        /// gives "Pay Period Next Not Advanced Period". OpenandPaid, however, comes back run
        /// together as "OpenandPaid", so code comparing against this text must use that exact form.
        /// Any unlisted status returns "".
        /// </summary>
        public static String GetPayStatusConstantFromEnum(PayStatus vlngenmPayStatus)
        {
            String mstrConstant = "";
            switch (vlngenmPayStatus)
            {
                case PayStatus.None:
                    {
                        mstrConstant = "None";
                    }
                    break;
                case PayStatus.Opened:
                    {
                        mstrConstant = "Opened";
                    }
                    break;
                case PayStatus.OpenandPaid:
                    {
                        mstrConstant = "OpenandPaid";
                    }
                    break;
                case PayStatus.Closed:
                    {
                        mstrConstant = "Closed";
                    }
                    break;
                case PayStatus.Superseded:
                    {
                        mstrConstant = "Superseded";
                    }
                    break;
                case PayStatus.SavedAndEmpChanged:
                    {
                        mstrConstant = "Saved And Employee Changed";
                    }
                    break;
                case PayStatus.SavedAndEmpPayFreqChanged:
                    {
                        mstrConstant = "Saved And Employee Pay Frequency Changed";
                    }
                    break;
                case PayStatus.SavedAndPayParamChanged:
                    {
                        mstrConstant = "Saved And Pay Parameter Changed";
                    }
                    break;
                case PayStatus.OpenedandBackProcessed:
                    {
                        mstrConstant = "Opened and Back Processed";
                    }
                    break;
                case PayStatus.PayPeriodNextNotAdvancePeriod:
                    {
                        mstrConstant = "Pay Period Next Not Advanced Period";
                    }
                    break;
            }

            return mstrConstant;
        }

        /// <summary>
        /// Static lookup that returns from inside each case, so no case needs a break. An unlisted
        /// PaymentMethod reaches the default branch, which throws; the catch block rethrows the
        /// exception, so the caller receives it rather than an empty string.
        /// </summary>
        public static string GetPaymentMethodDescriptionFromEnum(PaymentMethod venmPaymentMethod)
        {
            try
            {
                switch (venmPaymentMethod)
                {
                        #region None ...

                    case PaymentMethod.None:
                    {
                        return "None";
                    }

                        #endregion

                        #region Cash ...

                    case PaymentMethod.Cash:
                    {
                        return "Cash";
                    }

                        #endregion

                        #region Cheque ...

                    case PaymentMethod.Cheque:
                    {
                        return "Cheque";
                    }

                        #endregion

                        #region Giro ...

                    case PaymentMethod.Giro:
                    {
                        return "Giro";
                    }

                        #endregion

                        #region BOBS ...

                    case PaymentMethod.BOBS:
                    {
                        return "BOBS";
                    }

                        #endregion

                        #region Autopay ...

                    case PaymentMethod.Autopay:
                    {
                        return "Autopay";
                    }

                        #endregion

                        #region BACS ...

                    case PaymentMethod.BACS:
                    {
                        return "BACS";
                    }

                        #endregion

                        #region Faxpay ...

                    case PaymentMethod.Faxpay:
                    {
                        return "Faxpay";
                    }

                        #endregion

                        #region Telepay ...

                    case PaymentMethod.Telepay:
                    {
                        return "Telepay";
                    }

                        #endregion

                        #region PayFlow ...

                    case PaymentMethod.PayFlow:
                    {
                        return "PayFlow";
                    }

                        #endregion

                    default:
                    {
                        // A caller that wants to handle an unrecognised payment method has to
                        // catch NullReferenceException, or a base type, because that is the type
                        // thrown here.
                        throw new NullReferenceException("Payment method enum not recognised.");
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        } // GetPaymentMethodDescriptionFromEnum

        /// <summary>
        /// Instance overload that gives the same ten texts as the static version but has no default
        /// branch. An unlisted PaymentMethod leaves rstrPaymentMethodDescription as passed and
        /// returns true instead of throwing, so the two overloads behave differently on bad input.
        /// </summary>
        public bool GetPaymentMethodDescriptionFromEnum(PaymentMethod venmPaymentMethod, ref string rstrPaymentMethodDescription)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmPaymentMethod)
                {
                        #region None ...

                    case PaymentMethod.None:
                    {
                        rstrPaymentMethodDescription = "None";
                        break;
                    }

                        #endregion

                        #region Cash ...

                    case PaymentMethod.Cash:
                    {
                        rstrPaymentMethodDescription = "Cash";
                        break;
                    }

                        #endregion

                        #region Cheque ...

                    case PaymentMethod.Cheque:
                    {
                        rstrPaymentMethodDescription = "Cheque";
                        break;
                    }

                        #endregion

                        #region Giro ...

                    case PaymentMethod.Giro:
                    {
                        rstrPaymentMethodDescription = "Giro";
                        break;
                    }

                        #endregion

                        #region BOBS ...

                    case PaymentMethod.BOBS:
                    {
                        rstrPaymentMethodDescription = "BOBS";
                        break;
                    }

                        #endregion

                        #region Autopay ...

                    case PaymentMethod.Autopay:
                    {
                        rstrPaymentMethodDescription = "Autopay";
                        break;
                    }

                        #endregion

                        #region BACS ...

                    case PaymentMethod.BACS:
                    {
                        rstrPaymentMethodDescription = "BACS";
                        break;
                    }

                        #endregion

                        #region Faxpay ...

                    case PaymentMethod.Faxpay:
                    {
                        rstrPaymentMethodDescription = "Faxpay";
                        break;
                    }

                        #endregion

                        #region Telepay ...

                    case PaymentMethod.Telepay:
                    {
                        rstrPaymentMethodDescription = "Telepay";
                        break;
                    }

                        #endregion

                        #region PayFlow ...

                    case PaymentMethod.PayFlow:
                    {
                        rstrPaymentMethodDescription = "PayFlow";
                        break;
                    }

                        #endregion
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return mblnReturn;
        } // GetPaymentMethodDescriptionFromEnum

        /// <summary>
        /// Writes hyphenated text for the multi-period frequencies ("2-Weekly", "4-Weekly",
        /// "Half-Yearly"). PayFrequencyNone has no case here, so it and any other unlisted value
        /// leave the ref argument unchanged with a true result. GetIncrementFromPayFrequencyEnum,
        /// by contrast, returns false for those values.
        /// </summary>
        public bool GetPayFrequencyDescriptionFromEnum(PayFrequency venmPayFrequency, ref string rstrPayFrequencyDescription)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmPayFrequency)
                {
                        #region 2-Weekly ...

                    case PayFrequency.PayFrequency2Weekly:
                    {
                        rstrPayFrequencyDescription = "2-Weekly";
                        break;
                    }

                        #endregion

                        #region 4-Weekly ...

                    case PayFrequency.PayFrequency4Weekly:
                    {
                        rstrPayFrequencyDescription = "4-Weekly";
                        break;
                    }

                        #endregion

                        #region Annually ...

                    case PayFrequency.PayFrequencyAnnually:
                    {
                        rstrPayFrequencyDescription = "Annually";
                        break;
                    }

                        #endregion

                        #region Half Yearly ...

                    case PayFrequency.PayFrequencyHalfYearly:
                    {
                        rstrPayFrequencyDescription = "Half-Yearly";
                        break;
                    }

                        #endregion

                        #region Monthly ...

                    case PayFrequency.PayFrequencyMonthly:
                    {
                        rstrPayFrequencyDescription = "Monthly";
                        break;
                    }

                        #endregion

                        #region Quarterly ...

                    case PayFrequency.PayFrequencyQuarterly:
                    {
                        rstrPayFrequencyDescription = "Quarterly";
                        break;
                    }

                        #endregion

                        #region Weekly ...

                    case PayFrequency.PayFrequencyWeekly:
                    {
                        rstrPayFrequencyDescription = "Weekly";
                        break;
                    }

                        #endregion
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return mblnReturn;
        } // GetPayFrequencyDescriptionFromEnum

        /// <summary>
        /// Gives the step between pay periods in the frequency's own unit. Weekly, 2-Weekly and
        /// 4-Weekly give 1, 2 and 4, matching a count of weeks, while Monthly, Quarterly,
        /// Half-Yearly and Annually give 1, 3, 6 and 12, matching a count of months. Weekly and
        /// Monthly both yield 1, so the increment alone does not identify the frequency, and the
        /// caller must know which unit applies.
        /// </summary>
        public bool GetIncrementFromPayFrequencyEnum(PayFrequency venmPayFrequency, ref int rintIncrement)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmPayFrequency)
                {
                        #region Not Set ...

                    // PayFrequencyNone is treated like an unknown value: the increment is zeroed
                    // and the method reports false. A caller checking only rintIncrement sees 0,
                    // and one checking the result sees failure.
                    case PayFrequency.PayFrequencyNone:
                    {
                        rintIncrement = 0;
                        mblnReturn = false;
                        break;
                    }

                        #endregion

                        #region Monthly ...

                    case PayFrequency.PayFrequencyMonthly:
                    {
                        rintIncrement = 1;
                        break;
                    }

                        #endregion

                        #region Weekly ...

                    case PayFrequency.PayFrequencyWeekly:
                    {
                        rintIncrement = 1;
                        break;
                    }

                        #endregion

                        #region 2-Weekly ...

                    case PayFrequency.PayFrequency2Weekly:
                    {
                        rintIncrement = 2;
                        break;
                    }

                        #endregion

                        #region 4-Weekly ...

                    case PayFrequency.PayFrequency4Weekly:
                    {
                        rintIncrement = 4;
                        break;
                    }

                        #endregion

                        #region Quarterly ...

                    case PayFrequency.PayFrequencyQuarterly:
                    {
                        rintIncrement = 3;
                        break;
                    }

                        #endregion

                        #region Half-Yearly ...

                    case PayFrequency.PayFrequencyHalfYearly:
                    {
                        rintIncrement = 6;
                        break;
                    }

                        #endregion

                        #region Annually ...

                    case PayFrequency.PayFrequencyAnnually:
                    {
                        rintIncrement = 12;
                        break;
                    }

                        #endregion

                    // Any value outside the listed frequencies also sets 0 and false, so every
                    // path through this method assigns the ref argument.
                    default:
                    {
                        rintIncrement = 0;
                        mblnReturn = false;
                        break;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return mblnReturn;
        } // GetIncrementFromPayFrequencyEnum

        /// <summary>
        /// Only HMRC, Pension and Portal produce text. Every other AuditCategory sets an empty
        /// string and returns false, so the result can be used directly as a success flag.
        /// </summary>
        public bool GetAuditCategoryFromEnum(AuditCategory venmAuditCategory, ref string rstrAuditCategory)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmAuditCategory)
                {
                    case AuditCategory.HMRC:
                    {
                        rstrAuditCategory = "HMRC";
                        break;
                    }
                    case AuditCategory.Pension:
                    {
                        rstrAuditCategory = "Pension";
                        break;
                    }
                    case AuditCategory.Portal:
                    {
                        rstrAuditCategory = "Portal";
                        break;
                    }
                    default:
                    {
                        // Clearing to an empty string means a failed lookup never leaves text from
                        // an earlier call in a variable the caller reuses.
                        rstrAuditCategory = "";
                        mblnReturn = false;
                        break;
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }

            return mblnReturn;
        }

        /// <summary>
        /// Follows the same pattern as the category lookup: RTI, NEST and PensionSync (written as
        /// "Pension Sync") succeed, and anything else clears the ref argument and returns false.
        /// </summary>
        public bool GetAuditSubCategoryFromEnum(AuditSubCategory venmAuditSubCategory, ref string rstrAuditSubCategory)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmAuditSubCategory)
                {
                    case AuditSubCategory.RTI:
                    {
                        rstrAuditSubCategory = "RTI";
                        break;
                    }
                    case AuditSubCategory.NEST:
                    {
                        rstrAuditSubCategory = "NEST";
                        break;
                    }
                    case AuditSubCategory.PensionSync:
                    {
                        rstrAuditSubCategory = "Pension Sync";
                        break;
                    }
                    default:
                    {
                        rstrAuditSubCategory = "";
                        mblnReturn = false;
                        break;
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }

            return mblnReturn;
        }

        /// <summary>
        /// Returns the extension in lower case without a leading dot, for example FileExtension.PDF
        /// gives "pdf", so a caller building a file name adds the dot itself. An unlisted value
        /// clears the ref argument and returns false.
        /// </summary>
        public bool GetExtensionFromEnum(FileExtension venmFileExtension, ref string rstrFileExtension)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmFileExtension)
                {
                    case FileExtension.JSON:
                    {
                        rstrFileExtension = "json";
                        break;
                    }
                    case FileExtension.PDF:
                    {
                        rstrFileExtension = "pdf";
                        break;
                    }
                    case FileExtension.TXT:
                    {
                        rstrFileExtension = "txt";
                        break;
                    }
                    case FileExtension.XML:
                    {
                        rstrFileExtension = "xml";
                        break;
                    }
                    case FileExtension.CSV:
                    {
                        rstrFileExtension = "csv";
                        break;
                    }
                    default:
                    {
                        rstrFileExtension = "";
                        mblnReturn = false;
                        break;
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }

            return mblnReturn;
        }

        /// <summary>
        /// Each of the seven listed SubmissionStatus values writes its own member name as text.
        /// There is no default, so an unlisted value leaves strSubmissionStatus as passed and the
        /// result is still true.
        /// </summary>
        public bool GetSubmissionStatusFromEnum(SubmissionStatus venmSubmissionStatus, ref string strSubmissionStatus)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmSubmissionStatus)
                {
                    case SubmissionStatus.None:
                    {
                        strSubmissionStatus = "None";
                        break;
                    }
                    case SubmissionStatus.Unsubmitted:
                    {
                        strSubmissionStatus = "Unsubmitted";
                        break;
                    }
                    case SubmissionStatus.Successful:
                    {
                        strSubmissionStatus = "Successful";
                        break;
                    }
                    case SubmissionStatus.Failed:
                    {
                        strSubmissionStatus = "Failed";
                        break;
                    }
                    case SubmissionStatus.Partial:
                    {
                        strSubmissionStatus = "Partial";
                        break;
                    }
                    case SubmissionStatus.Response:
                    {
                        strSubmissionStatus = "Response";
                        break;
                    }
                    case SubmissionStatus.Pending:
                    {
                        strSubmissionStatus = "Pending";
                        break;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return mblnReturn;
        } // GetSubmissionStatusFromEnum

        /// <summary>
        /// RTI, Portal, NEST and PensionSync map to text, with PensionSync written as "Pension
        /// Sync", the same text the audit sub-category lookup gives. Any other AccountType leaves
        /// the ref argument unchanged and returns true.
        /// </summary>
        public bool GetAccountTypeFromEnum(AccountType venmAccountType, ref string rstrAccountType)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmAccountType)
                {
                    case AccountType.RTI:
                    {
                        rstrAccountType = "RTI";
                        break;
                    }
                    case AccountType.Portal:
                    {
                        rstrAccountType = "Portal";
                        break;
                    }
                    case AccountType.NEST:
                    {
                        rstrAccountType = "NEST";
                        break;
                    }
                    case AccountType.PensionSync:
                    {
                        rstrAccountType = "Pension Sync";
                        break;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return mblnReturn;
        } // GetAccountTypeFromEnum

        /// <summary>
        /// AutoEnrolment is written as "Auto Enrolment"; the other four listed contact types return
        /// their member names. There is no default branch, so an unlisted value changes nothing and
        /// still returns true.
        /// </summary>
        public bool GetContactTypeFromEnum(ContactType venmContactType, ref string rstrContactType)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmContactType)
                {
                    case ContactType.Primary:
                    {
                        rstrContactType = "Primary";
                        break;
                    }
                    case ContactType.AutoEnrolment:
                    {
                        rstrContactType = "Auto Enrolment";
                        break;
                    }
                    case ContactType.HMRC:
                    {
                        rstrContactType = "HMRC";
                        break;
                    }
                    case ContactType.Payroll:
                    {
                        rstrContactType = "Payroll";
                        break;
                    }
                    case ContactType.Invoice:
                    {
                        rstrContactType = "Invoice";
                        break;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return mblnReturn;
        } // GetContactTypeFromEnum

        /// <summary>
        /// Each of the sixteen listed letters maps to a one-character string equal to its member
        /// name, for example NICodeLetter.J gives "J". The cases are not in alphabetical order,
        /// which does not affect matching. An unlisted value leaves rstrNICodeLetter unchanged and
        /// returns true.
        /// </summary>
        public bool GetNICodeLetterFromEnum(NICodeLetter venmNICodeLetter, ref string rstrNICodeLetter)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmNICodeLetter)
                {
                    case NICodeLetter.A:
                    {
                        rstrNICodeLetter = "A";
                        break;
                    }
                    case NICodeLetter.B:
                    {
                        rstrNICodeLetter = "B";
                        break;
                    }
                    case NICodeLetter.C:
                    {
                        rstrNICodeLetter = "C";
                        break;
                    }
                    case NICodeLetter.D:
                    {
                        rstrNICodeLetter = "D";
                        break;
                    }
                    case NICodeLetter.E:
                    {
                        rstrNICodeLetter = "E";
                        break;
                    }
                    case NICodeLetter.F:
                    {
                        rstrNICodeLetter = "F";
                        break;
                    }
                    case NICodeLetter.G:
                    {
                        rstrNICodeLetter = "G";
                        break;
                    }
                    case NICodeLetter.S:
                    {
                        rstrNICodeLetter = "S";
                        break;
                    }
                    case NICodeLetter.X:
                    {
                        rstrNICodeLetter = "X";
                        break;
                    }
                    case NICodeLetter.J:
                    {
                        rstrNICodeLetter = "J";
                        break;
                    }
                    case NICodeLetter.L:
                    {
                        rstrNICodeLetter = "L";
                        break;
                    }
                    case NICodeLetter.M:
                    {
                        rstrNICodeLetter = "M";
                        break;
                    }
                    case NICodeLetter.Z:
                    {
                        rstrNICodeLetter = "Z";
                        break;
                    }
                    case NICodeLetter.I:
                    {
                        rstrNICodeLetter = "I";
                        break;
                    }
                    case NICodeLetter.K:
                    {
                        rstrNICodeLetter = "K";
                        break;
                    }
                    case NICodeLetter.H:
                    {
                        rstrNICodeLetter = "H";
                        break;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return mblnReturn;
        } // GetNICodeLetterFromEnum

        /// <summary>
        /// Takes a letter string rather than an enum and maps A to E onto hours bands: A "Less than
        /// 15.99", B "16 to 23", C "24 to 29", D "30 or More", E "Other". String cases match
        /// exactly and are case-sensitive, so "a" matches nothing. A null vstrLetter also matches
        /// no case without throwing, which leaves the ref argument as passed with a true result.
        /// </summary>
        public bool GetNormalHoursWorkedFromLetter(string vstrLetter, ref string rstrNormalHoursWorked)
        {
            bool mblnReturn = true;

            try
            {
                switch (vstrLetter)
                {
                    case "A":
                    {
                        rstrNormalHoursWorked = "Less than 15.99";
                        break;
                    }
                    case "B":
                    {
                        rstrNormalHoursWorked = "16 to 23";
                        break;
                    }
                    case "C":
                    {
                        rstrNormalHoursWorked = "24 to 29";
                        break;
                    }
                    case "D":
                    {
                        rstrNormalHoursWorked = "30 or More";
                        break;
                    }
                    case "E":
                    {
                        rstrNormalHoursWorked = "Other";
                        break;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return mblnReturn;
        } // GetNormalHoursWorkedFromLetter

        /// <summary>
        /// Every listed title writes its member name except RtHon, which gives "Rt. Hon." with
        /// punctuation. An unlisted Title leaves rstrTitle unchanged and returns true.
        /// </summary>
        public bool GetTitleFromEnum(Title venmTitle, ref string rstrTitle)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmTitle)
                {
                    case Title.Mr:
                    {
                        rstrTitle = "Mr";
                        break;
                    }
                    case Title.Mrs:
                    {
                        rstrTitle = "Mrs";
                        break;
                    }
                    case Title.Miss:
                    {
                        rstrTitle = "Miss";
                        break;
                    }
                    case Title.Ms:
                    {
                        rstrTitle = "Ms";
                        break;
                    }
                    case Title.Dr:
                    {
                        rstrTitle = "Dr";
                        break;
                    }
                    case Title.Prof:
                    {
                        rstrTitle = "Prof";
                        break;
                    }
                    case Title.Sir:
                    {
                        rstrTitle = "Sir";
                        break;
                    }
                    case Title.Rev:
                    {
                        rstrTitle = "Rev";
                        break;
                    }
                    case Title.Lord:
                    {
                        rstrTitle = "Lord";
                        break;
                    }
                    case Title.Lady:
                    {
                        rstrTitle = "Lady";
                        break;
                    }
                    case Title.Earl:
                    {
                        rstrTitle = "Earl";
                        break;
                    }
                    case Title.Duke:
                    {
                        rstrTitle = "Duke";
                        break;
                    }
                    case Title.Duchess:
                    {
                        rstrTitle = "Duchess";
                        break;
                    }
                    case Title.Prince:
                    {
                        rstrTitle = "Prince";
                        break;
                    }
                    case Title.Princess:
                    {
                        rstrTitle = "Princess";
                        break;
                    }
                    case Title.RtHon:
                    {
                        rstrTitle = "Rt. Hon.";
                        break;
                    }
                    case Title.Cllr:
                    {
                        rstrTitle = "Cllr";
                        break;
                    }
                    case Title.Dame:
                    {
                        rstrTitle = "Dame";
                        break;
                    }
                    case Title.Madam:
                    {
                        rstrTitle = "Madam";
                        break;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return mblnReturn;
        } // GetTitleFromEnum

        /// <summary>
        /// Produces a form heading for each absence type. AdoptionPay, MaternityPay, PaternityPay,
        /// SharedParentalPay and SickPay gain a "Statutory" prefix, for example SickPay gives
        /// "Statutory Sick Pay", while PartnerSharedParentalPay does not. KITDays is written out as
        /// "Keep in Touch Days". An unlisted value leaves rstrFormTitle as passed and returns true.
        /// </summary>
        public bool GetFormTitleFromEnum(AbsenceType venmAbsenceType, ref string rstrFormTitle)
        {
            bool mblnReturn = true;

            try
            {
                switch (venmAbsenceType)
                {
                    case AbsenceType.AdoptionPay:
                    {
                        rstrFormTitle = "Statutory Adoption Pay";
                        break;
                    }
                    case AbsenceType.AuthorisedHoliday:
                    {
                        rstrFormTitle = "Authorised Holiday";
                        break;
                    }
                    // HolidayDays, HolidayHours and HolidayCredits share one body, so all three
                    // give the same "Holiday" title and the unit does not appear in the text.
                    case AbsenceType.HolidayDays:
                    case AbsenceType.HolidayHours:
                    case AbsenceType.HolidayCredits:
                    {
                        rstrFormTitle = "Holiday";
                        break;
                    }
                    case AbsenceType.KITDays:
                    {
                        rstrFormTitle = "Keep in Touch Days";
                        break;
                    }
                    case AbsenceType.MaternityPay:
                    {
                        rstrFormTitle = "Statutory Maternity Pay";
                        break;
                    }
                    case AbsenceType.PartnerSharedParentalPay:
                    {
                        rstrFormTitle = "Partner Shared Parental Pay";
                        break;
                    }
                    case AbsenceType.PaternityPay:
                    {
                        rstrFormTitle = "Statutory Paternity Pay";
                        break;
                    }
                    case AbsenceType.SharedParentalPay:
                    {
                        rstrFormTitle = "Statutory Shared Parental Pay";
                        break;
                    }
                    case AbsenceType.SickPay:
                    {
                        rstrFormTitle = "Statutory Sick Pay";
                        break;
                    }
                    case AbsenceType.UnauthorisedHoliday:
                    {
                        rstrFormTitle = "Unauthorised Holiday";
                        break;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return mblnReturn;
        } // GetFormTitleFromEnum
    }
}
