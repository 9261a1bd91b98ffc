namespace GalneRen.Generic.Enums
{
    /// <summary>
    /// Kind of a clsMessage. The first four share their numbers with the business layer's
    /// clsEnum.enmMessageType, so a message converts between the two by number.
    /// </summary>
    public enum MessageType
    {
        Urgent = 0,
        Critical = 1,
        Warning = 2,
        Information = 3,
        Error = 4,
        Failure = 5,
        Validation = 6
    }

    /// <summary>
    /// File types that clsIO writes; the texts are in Generic.Constants.FileExtension.
    /// </summary>
    public enum FileExtension
    {
        XML,
        JSON,
        PDF,
        TXT,
        CSV,
        XLS
    }

    /// <summary>
    /// Company contact types (lngenmContactType); the texts are in Generic.Constants.ContactType.
    /// </summary>
    public enum ContactType
    {
        SELECT = 0,
        Primary = 1,
        AutoEnrolment = 2,
        HMRC = 3,
        Payroll = 4,
        Invoice = 5,
        SolePoint = 6,
        LeadContact = 7,
        Authoriser = 8,
        FormDeclarationSignatory = 9,
        Secondary = 10,
        EmailAndPDF = 11,
        Fax = 12,
        Mail = 13,
        Manual = 14,
        Portal = 15
    }

    /// <summary>
    /// Which companies a global report or screen covers (clsSelection.enmGlobalSelectionType).
    /// </summary>
    public enum GlobalSelectionType
    {
        All,
        Company,
        Section,
        Selection,
        Processed,
        SingleCompany
    }

    /// <summary>
    /// The texts are in Generic.Constants.NotificationType.
    /// </summary>
    public enum NotificationType
    {
        Information,
        Reminder,
        Upload,
        Message,
        Warning
    }

    /// <summary>
    /// How an invoice charge is priced (lngenmAmountType).
    /// </summary>
    public enum AmountType
    {
        None = 0,
        Value = 1,
        Rate = 2,
        SystemRate = 3
    }

    /// <summary>
    /// The licensed feature set held in tblConfiguration.lngEnumFeatureSet.
    /// </summary>
    public enum FeatureSet
    {
        Standard = 0,
        Development = 1,
        Automatic = 2,
        Portal = 3,
        // Further feature sets that callers act on as their own cases.
        Specialist = 4,
        FostersPort = 5,
        FostersPortStarSuite = 6,
        FostersStarSuite = 7,
        FostersSelect = 8,
        Lite = 9,
        Monthly = 10,
        YDA = 11,
        Professional = 12,
        Enterprise = 13,
        Complete = 14,
        Core = 15
    }

    /// <summary>
    /// tblConfiguration.lngCustomerTypeEnum.
    /// </summary>
    public enum CustomerType
    {
        None = 0,
        RalbeVex = 1
    }

    /// <summary>
    /// tblConfiguration.lngenmInvoiceMigrationStatus.
    /// </summary>
    public enum InvoiceMigrationStatus
    {
        None = 0,
        Done = 1
    }
}
