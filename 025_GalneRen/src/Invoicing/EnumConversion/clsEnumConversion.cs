/*
 * Translates invoicing enum values to and from the display text spelled out in the switch
 * statements. Each FromEnum method writes the text for a listed member into its ref string and
 * returns true, or returns false without assigning. Each FromConstant method goes the other way:
 * it matches the ToString text of its argument against literal cases and writes the enum member
 * into its ref parameter. Both directions depend on the same literals, so a round trip holds only
 * while both switches spell a label identically. An example is WaitingForApproval to "Waiting for
 * Approval" and back. The class keeps no state, so calls need no particular order.
 */
using System;
using GalneRen.Invoicing.Enums;

namespace GalneRen.Invoicing.EnumConversion
{
    /// <summary>
    /// The methods are instance members that read no fields, so any instance gives the same
    /// results.
    /// </summary>
    public class clsEnumConversion
    {
        /// <summary>
        /// The caller must pass an initialised string because the parameter is ref, not out. That
        /// string stays as passed when false is returned. This happens, for example, for an integer
        /// cast to InvoiceStatus that matches no declared member.
        /// </summary>
        public bool GetInvoiceStatusConstantFromEnum(InvoiceStatus venmInvoiceStatus, ref string rstrInvoiceStatus)
        {
            switch (venmInvoiceStatus)
            {
                // The parentheses mark the empty status, and GetInvoiceStatusEnumFromConstant
                // matches this exact text back to None.
                case InvoiceStatus.None:
                    rstrInvoiceStatus = "(None)";
                    break;
                case InvoiceStatus.Building:
                    rstrInvoiceStatus = "Building";
                    break;
                case InvoiceStatus.WaitingForApproval:
                    // The label has spaces and a lowercase "for", unlike the member name, and the
                    // reverse lookup relies on this exact spelling.
                    rstrInvoiceStatus = "Waiting for Approval";
                    break;
                case InvoiceStatus.Approved:
                    rstrInvoiceStatus = "Approved";
                    break;
                case InvoiceStatus.Generated:
                    rstrInvoiceStatus = "Generated";
                    break;
                case InvoiceStatus.Sent:
                    rstrInvoiceStatus = "Sent";
                    break;
                case InvoiceStatus.Paid:
                    rstrInvoiceStatus = "Paid";
                    break;
                case InvoiceStatus.Cancelled:
                    rstrInvoiceStatus = "Cancelled";
                    break;
                case InvoiceStatus.Credited:
                    rstrInvoiceStatus = "Credited";
                    break;
                // This is reached only by values outside the listed members. It skips the
                // assignment, so the caller's string is left untouched.
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Produces payment method labels that GetPaymentMethodEnumFromConstant reads back. For
        /// example, AccountPayable gives "Account Payable", which converts back to AccountPayable.
        /// </summary>
        public bool GetPaymentMethodConstantFromEnum(PaymentMethod venmPaymentMethod, ref string rstrPaymentMethod)
        {
            switch (venmPaymentMethod)
            {
                case PaymentMethod.None:
                    rstrPaymentMethod = "(None)";
                    break;
                case PaymentMethod.Cash:
                    rstrPaymentMethod = "Cash";
                    break;
                case PaymentMethod.Cheque:
                    rstrPaymentMethod = "Cheque";
                    break;
                case PaymentMethod.AccountPayable:
                    rstrPaymentMethod = "Account Payable";
                    break;
                case PaymentMethod.DirectDebit:
                    rstrPaymentMethod = "Direct Debit";
                    break;
                case PaymentMethod.OnlineBankingPayment:
                    rstrPaymentMethod = "Online Banking Payment";
                    break;
                // Unlike the other labels, this one keeps the member name unchanged in capitals.
                case PaymentMethod.BACS:
                    rstrPaymentMethod = "BACS";
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// The labels here are the member names themselves, apart from None, which becomes
        /// "(None)".
        /// </summary>
        public bool GetSendMethodConstantFromEnum(SendMethod venmSendMethod, ref string rstrSendMethod)
        {
            switch (venmSendMethod)
            {
                case SendMethod.None:
                    rstrSendMethod = "(None)";
                    break;
                case SendMethod.Print:
                    rstrSendMethod = "Print";
                    break;
                case SendMethod.Email:
                    rstrSendMethod = "Email";
                    break;
                case SendMethod.Portal:
                    rstrSendMethod = "Portal";
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Invoice and Credit map to their own names, so GetInvoiceTypeEnumFromConstant can read
        /// them back unchanged.
        /// </summary>
        public bool GetInvoiceTypeConstantFromEnum(InvoiceType venmInvoiceType, ref string rstrInvoiceType)
        {
            switch (venmInvoiceType)
            {
                case InvoiceType.None:
                    rstrInvoiceType = "(None)";
                    break;
                case InvoiceType.Invoice:
                    rstrInvoiceType = "Invoice";
                    break;
                case InvoiceType.Credit:
                    rstrInvoiceType = "Credit";
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// DirectDebit converts to text here, and GetInvoiceMethodEnumFromConstant has a matching
        /// "Direct Debit" case. That text therefore converts back to DirectDebit.
        /// </summary>
        public bool GetInvoiceMethodConstantFromEnum(InvoiceMethod venmInvoiceMethod, ref string rstrInvoiceMethod)
        {
            switch (venmInvoiceMethod)
            {
                case InvoiceMethod.None:
                    rstrInvoiceMethod = "(None)";
                    break;
                // String cases match by exact, case-sensitive comparison, so this lowercase "with"
                // must stay identical to the case in GetInvoiceMethodEnumFromConstant.
                case InvoiceMethod.CashWithOrder:
                    rstrInvoiceMethod = "Cash with Order";
                    break;
                case InvoiceMethod.PaymentOnAccount:
                    rstrInvoiceMethod = "Payment on Account";
                    break;
                case InvoiceMethod.DirectDebit:
                    rstrInvoiceMethod = "Direct Debit";
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// The chase level text reads back through GetAutoChaseLevelEnumFromConstant, where the
        /// cases are listed in a different order. Order has no effect because each label is
        /// distinct.
        /// </summary>
        public bool GetAutoChaseLevelConstantFromEnum(AutoChaseLevel venmAutoChaseLevel, ref string rstrAutoChaseLevel)
        {
            switch (venmAutoChaseLevel)
            {
                case AutoChaseLevel.None:
                    rstrAutoChaseLevel = "(None)";
                    break;
                case AutoChaseLevel.DoNotChase:
                    rstrAutoChaseLevel = "Do Not Chase";
                    break;
                case AutoChaseLevel.ApprovalRequired:
                    rstrAutoChaseLevel = "Approval Required";
                    break;
                case AutoChaseLevel.Automatic:
                    rstrAutoChaseLevel = "Automatic";
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// There is no "(None)" case here. Only FixedFee, MultiPriceList and SinglePriceList
        /// produce text, and any other value returns false.
        /// </summary>
        public bool GetBillingModelConstantFromEnum(BillingModel venmBillingModel, ref string rstrBillingModel)
        {
            switch (venmBillingModel)
            {
                case BillingModel.FixedFee:
                    rstrBillingModel = "Fixed Fee";
                    break;
                case BillingModel.MultiPriceList:
                    // "Pricelist" is written as one word, unlike the member name MultiPriceList.
                    // GetBillingModelEnumFromConstant matches this one-word form.
                    rstrBillingModel = "Multi Pricelist";
                    break;
                case BillingModel.SinglePriceList:
                    rstrBillingModel = "Single Pricelist";
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// The two integration labels carry a "(CSV)" suffix.
        /// GetAccountingIntegrationEnumFromConstant matches those exact strings, so the suffix is
        /// part of the stored value.
        /// </summary>
        public bool GetAccountingIntegrationFromEnum(AccountingIntegration venmAccountingIntegration, ref string rstrAccountingIntegration)
        {
            switch (venmAccountingIntegration)
            {
                case AccountingIntegration.None:
                    rstrAccountingIntegration = "";
                    break;
                case AccountingIntegration.MicrosoftDynamicsCRMCSV:
                    rstrAccountingIntegration = "Microsoft Dynamics CRM (CSV)";
                    break;
                case AccountingIntegration.EncoreCSV:
                    rstrAccountingIntegration = "Encore Accounts (CSV)";
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// No method in this class converts this text back to InvoiceDateOption.
        /// </summary>
        public bool GetInvoiceDateOptionFomEnum(InvoiceDateOption venmInvoiceDateOption, ref string rstrInvoiceDateOption)
        {
            switch (venmInvoiceDateOption)
            {
                case InvoiceDateOption.GenerationDate:
                    rstrInvoiceDateOption = "Generation Date";
                    break;
                case InvoiceDateOption.LastDayOfPeriod:
                    rstrInvoiceDateOption = "Last Day of Period";
                    break;
                case InvoiceDateOption.LastDayOfPeriodUnlessWithinPeriod:
                    // The text says "Except Within Period" where the member name says
                    // "UnlessWithinPeriod". A search by label will not find the member name.
                    rstrInvoiceDateOption = "Last Day of Period Except Within Period";
                    break;
                default:
                    return false;
            }

            return true;
        }


        /// <summary>
        /// The parameter is typed as a Constants value but is compared through its ToString text.
        /// Matching is exact and case-sensitive, so "approved" in lowercase falls to the default
        /// and returns false.
        /// </summary>
        public bool GetInvoiceStatusEnumFromConstant(GalneRen.Invoicing.Constants.InvoiceStatus vstrInvoiceStatus, ref InvoiceStatus renmInvoiceStatus)
        {
            switch (vstrInvoiceStatus.ToString())
            {
                // This reverses the "(None)" text written by GetInvoiceStatusConstantFromEnum. The
                // remaining cases are listed alphabetically rather than in enum order.
                case "(None)":
                    renmInvoiceStatus = InvoiceStatus.None;
                    break;
                case "Approved":
                    renmInvoiceStatus = InvoiceStatus.Approved;
                    break;
                case "Building":
                    renmInvoiceStatus = InvoiceStatus.Building;
                    break;
                case "Cancelled":
                    renmInvoiceStatus = InvoiceStatus.Cancelled;
                    break;
                case "Credited":
                    renmInvoiceStatus = InvoiceStatus.Credited;
                    break;
                case "Generated":
                    renmInvoiceStatus = InvoiceStatus.Generated;
                    break;
                case "Paid":
                    renmInvoiceStatus = InvoiceStatus.Paid;
                    break;
                case "Sent":
                    renmInvoiceStatus = InvoiceStatus.Sent;
                    break;
                case "Waiting for Approval":
                    renmInvoiceStatus = InvoiceStatus.WaitingForApproval;
                    break;
                // Unmatched text leaves renmInvoiceStatus as the caller passed it, so a false
                // result must be checked before the value is used.
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// This mirrors GetPaymentMethodConstantFromEnum label for label. For example, "Online
        /// Banking Payment" yields OnlineBankingPayment and "BACS" yields BACS.
        /// </summary>
        public bool GetPaymentMethodEnumFromConstant(GalneRen.Invoicing.Constants.PaymentMethod vstrPaymentMethod, ref PaymentMethod renmPaymentMethod)
        {
            switch (vstrPaymentMethod.ToString())
            {
                case "(None)":
                    renmPaymentMethod = PaymentMethod.None;
                    break;
                case "Account Payable":
                    renmPaymentMethod = PaymentMethod.AccountPayable;
                    break;
                case "BACS":
                    renmPaymentMethod = PaymentMethod.BACS;
                    break;
                case "Cash":
                    renmPaymentMethod = PaymentMethod.Cash;
                    break;
                case "Cheque":
                    renmPaymentMethod = PaymentMethod.Cheque;
                    break;
                case "Direct Debit":
                    renmPaymentMethod = PaymentMethod.DirectDebit;
                    break;
                case "Online Banking Payment":
                    renmPaymentMethod = PaymentMethod.OnlineBankingPayment;
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Reverses the send method labels. Since they equal the member names, "Email" gives
        /// SendMethod.Email.
        /// </summary>
        public bool GetSendMethodEnumFromConstant(GalneRen.Invoicing.Constants.SendMethod vstrSendMethod, ref SendMethod renmSendMethod)
        {
            switch (vstrSendMethod.ToString())
            {
                case "(None)":
                    renmSendMethod = SendMethod.None;
                    break;
                case "Email":
                    renmSendMethod = SendMethod.Email;
                    break;
                case "Portal":
                    renmSendMethod = SendMethod.Portal;
                    break;
                case "Print":
                    renmSendMethod = SendMethod.Print;
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Reverses the invoice type labels. Any text other than "(None)", "Credit" or "Invoice"
        /// returns false.
        /// </summary>
        public bool GetInvoiceTypeEnumFromConstant(GalneRen.Invoicing.Constants.InvoiceType vstrInvoiceType, ref InvoiceType renmInvoiceType)
        {
            switch (vstrInvoiceType.ToString())
            {
                case "(None)":
                    renmInvoiceType = InvoiceType.None;
                    break;
                case "Credit":
                    renmInvoiceType = InvoiceType.Credit;
                    break;
                case "Invoice":
                    renmInvoiceType = InvoiceType.Invoice;
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Unlike the other reverse methods, this one takes a plain string, so ToString returns the
        /// same text. A null argument throws NullReferenceException at the switch rather than
        /// returning false.
        /// </summary>
        public bool GetInvoiceMethodEnumFromConstant(string vstrInvoiceMethod, ref InvoiceMethod renmInvoiceMethod)
        {
            switch (vstrInvoiceMethod.ToString())
            {
                case "(None)":
                    renmInvoiceMethod = InvoiceMethod.None;
                    break;
                case "Cash with Order":
                    renmInvoiceMethod = InvoiceMethod.CashWithOrder;
                    break;
                case "Payment on Account":
                    renmInvoiceMethod = InvoiceMethod.PaymentOnAccount;
                    break;
                // This is the same "Direct Debit" text that GetPaymentMethodEnumFromConstant maps
                // to PaymentMethod.DirectDebit. The target enum is chosen by which method is
                // called, not by the text.
                case "Direct Debit":
                    renmInvoiceMethod = InvoiceMethod.DirectDebit;
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Like GetBillingModelConstantFromEnum, this has no "(None)" case, so "(None)" returns
        /// false.
        /// </summary>
        public bool GetBillingModelEnumFromConstant(Constants.BillingModel vstrBillingModel, ref BillingModel renmBillingModel)
        {
            switch (vstrBillingModel.ToString())
            {
                case "Fixed Fee":
                    renmBillingModel = BillingModel.FixedFee;
                    break;
                case "Multi Pricelist":
                    renmBillingModel = BillingModel.MultiPriceList;
                    break;
                case "Single Pricelist":
                    renmBillingModel = BillingModel.SinglePriceList;
                    break;
                default:
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Matches the four labels written by GetAutoChaseLevelConstantFromEnum. For example, "Do
        /// Not Chase" becomes DoNotChase.
        /// </summary>
        public bool GetAutoChaseLevelEnumFromConstant(Constants.AutoChaseLevel vstrAutoChaseLevel, ref AutoChaseLevel renmAutoChaseLevel)
        {
            switch (vstrAutoChaseLevel.ToString())
            {
                case "(None)":
                    renmAutoChaseLevel = AutoChaseLevel.None;
                    break;
                case "Do Not Chase":
                    renmAutoChaseLevel = AutoChaseLevel.DoNotChase;
                    break;
                case "Automatic":
                    renmAutoChaseLevel = AutoChaseLevel.Automatic;
                    break;
                case "Approval Required":
                    renmAutoChaseLevel = AutoChaseLevel.ApprovalRequired;
                    break;
            }

            return true;
        }

        /// <summary>
        /// Matches the integration labels written by GetAccountingIntegrationFromEnum, including
        /// the "(CSV)" suffix. For example, "Encore Accounts (CSV)" becomes EncoreCSV.
        /// </summary>
        public bool GetAccountingIntegrationEnumFromConstant(Constants.AccountingIntegration vstrAccountingIntegration, ref AccountingIntegration renmAccountingIntegration)
        {
            switch (vstrAccountingIntegration.ToString())
            {
                case "":
                    renmAccountingIntegration = AccountingIntegration.None;
                    break;
                case "Encore Accounts (CSV)":
                    renmAccountingIntegration = AccountingIntegration.EncoreCSV;
                    break;
                case "Microsoft Dynamics CRM (CSV)":
                    renmAccountingIntegration = AccountingIntegration.MicrosoftDynamicsCRMCSV;
                    break;
            }

            return true;
        }
    }

}
