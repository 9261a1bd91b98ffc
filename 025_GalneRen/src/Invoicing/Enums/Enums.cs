////////////////////  ENUMS  ////////////////////

namespace GalneRen.Invoicing.Enums
{
    /// <summary>
    /// This information will be stored to described the specified Invoicing status of a company.
    /// InvoicingStatus:
    /// None : This represents the default value. Not in use yet
    /// Building : Here I will search in jobs which should be part of that invoice and are part (and created invoice has is_interim = 1).
    /// WaitingForApproval: invoice is building completed. we need show approvel button.
    /// Approved : Here we wanot to create invoice job mapping
    /// Generated: we dont need show build button in this. we need show approve button. + we need to create PDF
    /// Sent  : after generating pdf we need to keep status sent.
    /// </summary>
    /// 
    public enum InvoiceStatus
    {
        /// <summary>
        /// Stored values identify a status, so existing numbers must not change. New states need
        /// new numbers.
        /// </summary>
        None = 0,
        Building = 1,
        WaitingForApproval = 2,
        Approved = 3,
        Generated = 4,
        Sent = 5,
        Paid = 6,
        /// <summary>
        /// Cancelled, Credited and Interim come after Sent and Paid by number only. The numeric
        /// order is not a lifecycle order.
        /// </summary>
        Cancelled = 7,
        Credited = 8,
        Interim = 9,
        GeneratedForCorrectionOnly = 10,
        Ready = 11,
        PostProcessing = 12,
        Dispatching = 13
    }

    /// <summary>
    /// This information will be stored to described the specified Invoicing type of a company.
    /// InvoiceType:
    /// None : This represents the default value. Not in use yet
    /// Invoice : Company invoice + invoice +. + invoice = total_amount;
    /// Credit : Any
    /// </summary>
    /// 
    public enum InvoiceType
    {
        None = 0,
        /// <summary>
        /// Values are fixed at 0, 1 and 2 because they are stored with the invoice.
        /// </summary>
        Invoice = 1,
        Credit = 2
    }
    /// <summary>
    /// This information will be stored to describe the specified payment method for invoice 
    /// InvoiceMethod:
    /// None : This represents the default value. Not in use yet
    /// CashWithOrder : Invoicing payment method inform that before make order , payement is need to complete. 
    /// PaymentOnAccount : Invoicing payment method inform that after make order company can pay their invoice online, cash or cheque
    /// </summary>
    /// 
    public enum InvoiceMethod
    {
        None = 0,
        /// <summary>
        /// These members take implicit values: CashWithOrder is 1 and PaymentOnAccount is 2.
        /// Inserting a member above them would renumber them.
        /// </summary>
        CashWithOrder,
        PaymentOnAccount,
        DirectDebit
    }

    /// <summary>
    /// Specifies how an invoice has been paid.
    /// </summary>
    public enum PaymentMethod
    {
        /// <summary>
        /// This enum shares its name with GalneRen.Payroll.Enums.PaymentMethod but is a different
        /// type. Cash, Cheque and BACS share numbers in both, but 3 to 5 mean different methods, so
        /// casting between the two by number is only valid for those shared values.
        /// </summary>
        None = 0,
        Cash = 1,
        Cheque = 2,
        AccountPayable = 3,
        DirectDebit = 4,
        OnlineBankingPayment = 5,
        BACS = 6
    }

    public enum RegularChargeSystemID
    {
        /// <summary>
        /// None is 0 so an unset charge reads as no system charge.
        /// </summary>
        None = 0,
        PayrollProcessing = 1,
        Discount = 2,
        Reprocessing = 3,
        NilReturn = 4
    }

    public enum SendMethod
    {
        /// <summary>
        /// Numbers 2 and 3 line up with ReportAction.Portal only by coincidence: ReportAction uses
        /// 2 for Portal and 1 for Email, so these values are not interchangeable.
        /// </summary>
        None = 0,
        Print = 1,
        Email = 2,
        Portal = 3
    }

    /// <summary>
    /// The texts are in Invoicing.Constants.AccountingIntegration.
    /// </summary>
    public enum AccountingIntegration
    {
        None = 0,
        MicrosoftDynamicsCRMCSV = 1,
        EncoreCSV = 2
    }

    /// <summary>
    /// The texts are in Invoicing.Constants.AutoChaseLevel.
    /// </summary>
    public enum AutoChaseLevel
    {
        None = 0,
        DoNotChase = 1,
        ApprovalRequired = 2,
        Automatic = 3
    }

    /// <summary>
    /// The texts are in Invoicing.Constants.BillingModel.
    /// </summary>
    public enum BillingModel
    {
        FixedFee = 0,
        SinglePriceList = 1,
        MultiPriceList = 2
    }

    /// <summary>
    /// The texts are in Invoicing.Constants.InvoiceDateOption.
    /// </summary>
    public enum InvoiceDateOption
    {
        GenerationDate = 0,
        LastDayOfPeriod = 1,
        LastDayOfPeriodUnlessWithinPeriod = 2
    }

    /// <summary>
    /// Whether a reprocessed payslip is charged for.
    /// </summary>
    public enum ReprocessingChargable
    {
        NotChargeable = 0,
        Chargeable = 1
    }
}
