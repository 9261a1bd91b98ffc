' Holds the settings of one report run as a flat set of read/write properties. Each property is
' backed by a private field declared at the top of the class. There are no constructors and no
' methods, so a caller sets whichever properties apply and then hands the instance on. Readers get
' back the last stored value, or the field's default if nothing was set. Most accessors simply
' pass the value through. The identifier-like ones (report, company, employee, grouping, tax
' period, tax year, invoice, report mode) run the field through IsNumericNet in the getter and
' return 0 when it is rejected. A few properties expose a different type from their field, so the
' value is converted on the way in and again on the way out.
Imports BRASAVEL
Imports GalneRen1718
Imports DORVAVO

''' <summary>
''' Until a setter runs, each field keeps its .NET default: False for Booleans, 0 for numbers,
''' Nothing for strings and the DataSet, the first enum value (numeric 0) for enums, and
''' Date.MinValue for dates. Readers therefore cannot tell an unset value from a real one that
''' happens to equal the default.
''' </summary>
Public Class clsReportValues
    ''' <summary>
    ''' The setters store whatever they are given: no trimming, range checks or cross-checks between
    ''' properties. Any combination of values is accepted and kept exactly as assigned.
    ''' </summary>
    Private mstrPayFrequency As String
    Private mstrReportName As String
    Private mstrCompanyName As String
    ''' <summary>
    ''' This field is a String even though CompanyId exposes an Integer. The setter turns the number
    ''' into text, for example 42 becomes "42", and the getter converts it back with CInt.
    ''' </summary>
    Private mlngCompanyId As String
    ''' <summary>
    ''' The tax period bounds are plain Integers. TaxPeriodStart and TaxPeriodEnd screen them with
    ''' IsNumericNet when read, and nothing here requires the start to be no later than the end.
    ''' </summary>
    Private mlngTaxPeriodStart As Integer
    Private mlngTaxPeriodEnd As Integer
    Private mbIncAllPayFreq As Boolean
    Private mbIncLeavers As Boolean
    Private mblnDoNotPrintBoxes As Boolean
    Private mblnPrintFromCalculation As Boolean
    ''' <summary>
    ''' The three group-by selectors are Integers read through IsNumericNet with a 0 fallback. They
    ''' are separate from the GroupByLvl strings further down, and nothing keeps the two sets in
    ''' step.
    ''' </summary>
    Private mlngGroupByDivision As Integer
    Private mlngGroupByDepartment As Integer
    Private mlngGroupByLocation As Integer
    Private mlngReportId As Integer
    Private mbExport As Boolean
    Private mlngEmployeeId As Integer
    Private mstrEmployeeName As String
    Private mstrSelectionCode As String
    ''' <summary>
    ''' The grouping levels are free text, returned exactly as set with no numeric screening. An
    ''' unset level reads back as Nothing, not as an empty string.
    ''' </summary>
    Private mstrGroupByLvl1 As String
    Private mstrGroupByLvl2 As String
    Private mstrGroupByLvl3 As String
    Private mstrNINO As String
    ''' <summary>
    ''' ReportMode is stored as text although the property is an Integer. Setting 7 stores "7", and
    ''' reading relies on implicit String-to-Integer conversion to turn it back into 7.
    ''' </summary>
    Private mlngReportMode As String
    Private mbNoFields As Boolean
    ''' <summary>
    ''' The tax year and the date-like values below are kept as strings. They are never parsed here,
    ''' so whatever format the setter supplies is the format every reader receives.
    ''' </summary>
    Private mstrTaxYear As String
    Private mstrGiroDate As String
    Private mstrDateFrom As String
    Private mstrDateTo As String
    Private mstrTranCode As String
    Private mstrPayslipMessage As String
    ''' <summary>
    ''' The font size is stored as given. Zero or negative values are not rejected here.
    ''' </summary>
    Private mlngFontSize As Integer
    Private mblnSelectAllAdditionDeductions As Boolean
    Private mblnShowBasicPay As Boolean
    Private mblnShowSSP As Boolean
    Private mblnShowSMP As Boolean
    Private mblnShowSAP As Boolean
    Private mblnShowSPP As Boolean
    Private mblnShowStudentLoans As Boolean
    Private mblnShowTaxCredits As Boolean
    ''' <summary>
    ''' These two keys are strings, unlike the Integer division, department and location keys that
    ''' follow. The Integer keys are not screened by IsNumericNet on read.
    ''' </summary>
    Private mstrPKAddDed As String
    Private mstrPKLUAEO As String
    Private mlngPKDivision As Integer
    Private mlngPKDepartment As Integer
    Private mlngPKLocation As Integer
    Private mblnDummyReport As Boolean
    Private mblnPrintPreview As Boolean
    Private mlngBatchCode As Integer
    ''' <summary>
    ''' The from/to bounds for division, department and location are strings. The class does not
    ''' compare them, so a From that sorts after its To is kept unchanged.
    ''' </summary>
    Private mstrDivisionFrom As String
    Private mstrDepartmentFrom As String
    Private mstrLocationFrom As String
    Private mstrDivisionTo As String
    Private mstrDepartmentTo As String
    Private mstrLocationTo As String
    Private mblnDisablePayFreq As Boolean
    Private mstrProcessingDate As String
    Private mblnSuppressSuperceded As Boolean
    Private mlngFKPay As Integer
    ''' <summary>
    ''' Each absence type has its own Boolean, set independently. Any mix of them is accepted,
    ''' including all False.
    ''' </summary>
    Private mblnAbsenceAuthorised As Boolean
    Private mblnAbsenceUnauthorised As Boolean
    Private mblnAbsenceSick As Boolean
    Private mblnAbsenceAdoption As Boolean
    Private mblnAbsenceMaternity As Boolean
    Private mblnAbsencePaternity As Boolean
    Private mblnAbsenceHoliday As Boolean
    Private mblnSuppressEmployees As Boolean
    Private mblnGlobalReport As Boolean
    Private mstrMultipleCompanies As String
    Private mstrWhereSQL As String
    Private mblnIncAlreadyPrinted As Boolean
    Private mblnAuditProcessing As Boolean
    ''' <summary>
    ''' The join-date range and the selection date are real Date values. They read as Date.MinValue
    ''' until they are assigned.
    ''' </summary>
    Private mdatJoinDateFrom As Date
    Private mdatJoinDateTo As Date
    Private mdatSelectionDate As Date
    Private mblnCSVEmpImport As Boolean
    Private mblnAutomatedReports As Boolean
    Private mlngFKSection As Integer
    Private mblnExcludeEmails As Boolean
    Private mstrCompanyArray As String
    Private mblnFBIReport As Boolean
    ''' <summary>
    ''' This field and the other qg-typed fields below keep the enum type on both the field and the
    ''' property, so no conversion happens for them.
    ''' </summary>
    Private mlngStatus As qgP45P46Status
    Private mblnSummary As Boolean
    Private mblnShowAddresses As Boolean
    Private mblnCTCodeOnly As Boolean
    Private mlngTaxCodeSelection As Integer
    Private mstrFBIResponse As String
    Private mblnRoyLine As Boolean
    Private mblnPayPeriodDetails As Boolean
    Private mlngCompanyCount As Integer
    Private mblnMultiCompany As Boolean
    ''' <summary>
    ''' The value is held as a Double and returned exactly as stored.
    ''' </summary>
    Private mdblSubcontractorUTR As Double
    Private mlngFirstChequeNumber As Integer
    Private mblnPayAndBill As Boolean
    Private mlngNetToGross As qgCalculationTypeEnum
    Private mdblPayAmount As Double
    Private mstrNICodeLetter As String
    Private mblnExceptionReport As Boolean
    Private mblnDeclarationP46 As Boolean
    ''' <summary>
    ''' The leaver and received date ranges are two independent pairs. No From is checked against
    ''' its To, and unset ends read as Date.MinValue.
    ''' </summary>
    Private mdatLeftDateTo As Date
    Private mdatLeftDateFrom As Date
    Private mdatReceivedDateTo As Date
    Private mdatReceivedDateFrom As Date
    ''' <summary>
    ''' The four email flags are stored separately, and the class does not keep them mutually
    ''' exclusive. For example, WithEmails and NoEmails can both be True at once.
    ''' </summary>
    Private mblnWithEmails As Boolean
    Private mblnEmployeeEmail As Boolean
    Private mblnCompanyEmail As Boolean
    Private mblnNoEmails As Boolean
    Private mlngSectionNumber As Integer
    Private mlngSequenceNumber As Integer
    Private mstrReference As String
    ''' <summary>
    ''' The field has an enum type but is exposed as an Integer through P45Part1Type, so it is
    ''' converted at each access.
    ''' </summary>
    Private mintP45Part1Type As qgP45Part1
    Private mblnGlobalIRRem As Boolean
    Private mlngNatwestPaymentType As qgNatwestPaymentType
    Private mstrTemplateRef As String
    Private mblnExportGalraliaStatutory As Boolean
    Private mblnSSPNI As Boolean
    Private mblnEmployeeUpdate As Boolean
    Private mblnSSRS As Boolean
    Private mblnPDV As Boolean
    Private mstrSubmissionNo As String
    Private mblneDocPrinterPDFPro As Boolean
    Private mblnRunSilently As Boolean
    ''' <summary>
    ''' Holds a reference to whatever DataSet is assigned. The class neither creates nor disposes
    ''' it, so the DataSet's lifetime stays with the caller.
    ''' </summary>
    Private mdsDatset As DataSet
    Private mblnNewPagePerCompany As Boolean
    Private mblnSubmitRTI As Boolean
    Private mdatDueDate As Date
    Private mblnOverrideDate As Boolean
    Private mlngRTIActionAfterPayslip As Integer
    Private mlngEnrolmentType As qgAutoEnrolment
    Private mlngCompanyOptions As qgCompanyOptions
    Private mlngNVRStatus As qgNVRStatus
    ''' <summary>
    ''' These earnings and weekly values are stored exactly as supplied. None of them is derived
    ''' from the others inside this class.
    ''' </summary>
    Private mdblAverageWeeklyEarnings As Double
    Private mdblWeeklySMPCurrentTaxYear As Double
    Private mdblWeeklySMPPreviousTaxYear As Double
    ''' <summary>
    ''' This field is a Long, matching its property, unlike most count-like fields here, which are
    ''' Integers.
    ''' </summary>
    Private mlngWeeksInPreviousTaxYear As Long
    Private mdtmQualifyingWeek As Date
    Private mstrCompanyListQuarterlyTaxReport As String
    Private mblnAWECreated As Boolean
    Private mlngTaxYearPK As Integer
    Private mblnExportPDF As Boolean
    Private mstrExportPDFPath As String
    Private mblnExcludeAlreadyEmailed As Boolean
    Private mlngFKEmployeeSMP As Long
    Private mblnSelectionActivity As Boolean
    Private mlngPKInvoice As Integer
    ''' <summary>
    ''' An Integer field behind a Long property: the getter widens the value and the setter narrows
    ''' it.
    ''' </summary>
    Private mlngDivisor As Integer

    ''' <summary>
    ''' Reads widen the Integer field to Long without loss. Writes pass the Long down into the
    ''' Integer field, so only values within the Integer range can be kept.
    ''' </summary>
    Public Property Divisor() As Long
        Get
            Return mlngDivisor
        End Get
        Set(ByVal value As Long)
            ' This assignment narrows Long to Integer. For example, 12 is stored as 12, but a
            ' value above 2,147,483,647 cannot be represented in the field.
            mlngDivisor = value

        End Set
    End Property
    Public Property SelectionActivity() As Boolean
        Get
            Return mblnSelectionActivity
        End Get
        Set(ByVal value As Boolean)
            mblnSelectionActivity = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed and stored as a Long, whereas FKPay and FKSection are Integers. Keys above the
    ''' Integer range therefore survive here.
    ''' </summary>
    Public Property FKEmployeeSMP() As Long
        Get
            Return mlngFKEmployeeSMP
        End Get
        Set(ByVal value As Long)
            mlngFKEmployeeSMP = value
        End Set
    End Property
    Public Property ExcludeAlreadyEmailed() As Boolean
        Get
            Return mblnExcludeAlreadyEmailed
        End Get
        Set(ByVal value As Boolean)
            mblnExcludeAlreadyEmailed = value
        End Set
    End Property

    ''' <summary>
    ''' The path is stored verbatim. It is not checked for existence and is not linked to ExportPDF,
    ''' so setting one does not affect the other.
    ''' </summary>
    Public Property ExportPDFPath() As String
        Get
            Return mstrExportPDFPath
        End Get
        Set(ByVal value As String)
            mstrExportPDFPath = value
        End Set
    End Property

    Public Property ExportPDF() As Boolean
        Get
            Return mblnExportPDF
        End Get
        Set(ByVal value As Boolean)
            mblnExportPDF = value
        End Set
    End Property

    Public Property AWECreated() As Boolean
        Get
            Return mblnAWECreated
        End Get
        Set(ByVal value As Boolean)
            mblnAWECreated = value
        End Set
    End Property
    Public Property CompanyListQuarterlyTaxReport() As String
        Get
            Return mstrCompanyListQuarterlyTaxReport
        End Get
        Set(ByVal value As String)
            mstrCompanyListQuarterlyTaxReport = value
        End Set
    End Property
    ''' <summary>
    ''' The average weekly earnings figure is not calculated here. It stays 0 until a caller assigns
    ''' it, and AWECreated is not updated when it changes.
    ''' </summary>
    Public Property AverageWeeklyEarnings() As Double
        Get
            Return mdblAverageWeeklyEarnings
        End Get
        Set(ByVal value As Double)
            mdblAverageWeeklyEarnings = value
        End Set
    End Property
    Public Property WeeklySMPCurrentTaxYear() As Double
        Get
            Return mdblWeeklySMPCurrentTaxYear
        End Get
        Set(ByVal value As Double)
            mdblWeeklySMPCurrentTaxYear = value
        End Set
    End Property
    Public Property WeeklySMPPreviousTaxYear() As Double
        Get
            Return mdblWeeklySMPPreviousTaxYear
        End Get
        Set(ByVal value As Double)
            mdblWeeklySMPPreviousTaxYear = value
        End Set
    End Property
    ''' <summary>
    ''' The week count is a Long stored as given. Zero or negative counts are not rejected.
    ''' </summary>
    Public Property WeeksInPreviousTaxYear() As Long
        Get
            Return mlngWeeksInPreviousTaxYear
        End Get
        Set(ByVal value As Long)
            mlngWeeksInPreviousTaxYear = value
        End Set
    End Property
    ''' <summary>
    ''' The qualifying week is a Date that reads as Date.MinValue until set.
    ''' </summary>
    Public Property QualifyingWeek() As Date
        Get
            Return mdtmQualifyingWeek
        End Get
        Set(ByVal value As Date)
            mdtmQualifyingWeek = value
        End Set
    End Property

    Public Property CompanyOptions() As qgCompanyOptions
        Get
            Return mlngCompanyOptions
        End Get
        Set(ByVal value As qgCompanyOptions)
            mlngCompanyOptions = value
        End Set
    End Property
    Public Property NVRStatus() As qgNVRStatus
        Get
            Return mlngNVRStatus
        End Get
        Set(ByVal value As qgNVRStatus)
            mlngNVRStatus = value
        End Set
    End Property


    Public Property EnrolmentType() As qgAutoEnrolment
        Get
            Return mlngEnrolmentType
        End Get
        Set(ByVal value As qgAutoEnrolment)
            mlngEnrolmentType = value
        End Set
    End Property
    Public Property RTIActionAfterPayslip() As Integer
        Get
            Return mlngRTIActionAfterPayslip
        End Get
        Set(ByVal value As Integer)
            mlngRTIActionAfterPayslip = value
        End Set
    End Property
    ''' <summary>
    ''' OverrideDate and DueDate are independent. DueDate keeps its assigned value whether
    ''' OverrideDate is True or False.
    ''' </summary>
    Public Property OverrideDate() As Boolean
        Get
            Return mblnOverrideDate
        End Get
        Set(ByVal value As Boolean)
            mblnOverrideDate = value
        End Set
    End Property
    Public Property DueDate() As Date
        Get
            Return mdatDueDate
        End Get
        Set(ByVal value As Date)
            mdatDueDate = value
        End Set
    End Property
    Public Property SubmitRTI() As Boolean
        Get
            Return mblnSubmitRTI
        End Get
        Set(ByVal value As Boolean)
            mblnSubmitRTI = value
        End Set
    End Property

    Public Property NewPagePerCompany() As Boolean
        Get
            Return mblnNewPagePerCompany
        End Get
        Set(ByVal value As Boolean)
            mblnNewPagePerCompany = value
        End Set
    End Property

    ''' <summary>
    ''' Get and set pass the same DataSet reference through. Assigning Nothing clears it, and later
    ''' reads then return Nothing.
    ''' </summary>
    Public Property dsDatset() As DataSet
        Get
            Return mdsDatset
        End Get
        Set(ByVal value As DataSet)
            mdsDatset = value
        End Set
    End Property

    ''' <summary>
    ''' A plain flag stored as given; nothing in the class acts on it.
    ''' </summary>
    Public Property RunSilently() As Boolean
        Get
            Return mblnRunSilently
        End Get
        Set(ByVal value As Boolean)
            mblnRunSilently = value
        End Set
    End Property

    Public Property eDocPrinterPDFPro() As Boolean
        Get
            Return mblneDocPrinterPDFPro
        End Get
        Set(ByVal value As Boolean)
            mblneDocPrinterPDFPro = value
        End Set
    End Property


    Public Property SubmissionNo() As String
        Get
            Return mstrSubmissionNo
        End Get
        Set(ByVal value As String)
            mstrSubmissionNo = value
        End Set
    End Property
    Public Property SSRS() As Boolean
        Get
            Return mblnSSRS
        End Get
        Set(ByVal value As Boolean)
            mblnSSRS = value
        End Set
    End Property

    Public Property PDV() As Boolean
        Get
            Return mblnPDV
        End Get
        Set(ByVal value As Boolean)
            mblnPDV = value
        End Set
    End Property
    Public Property EmployeeUpdate() As Boolean
        Get
            Return mblnEmployeeUpdate
        End Get
        Set(ByVal value As Boolean)
            mblnEmployeeUpdate = value
        End Set
    End Property
    Public Property SSPNI() As Boolean
        Get
            Return mblnSSPNI
        End Get
        Set(ByVal value As Boolean)
            mblnSSPNI = value
        End Set
    End Property

    Public Property ExportGalraliaStatutory() As Boolean
        Get
            Return mblnExportGalraliaStatutory
        End Get
        Set(ByVal value As Boolean)
            mblnExportGalraliaStatutory = value
        End Set
    End Property

    Public Property NatwestPaymentType() As qgNatwestPaymentType
        Get
            Return mlngNatwestPaymentType
        End Get
        Set(ByVal value As qgNatwestPaymentType)
            mlngNatwestPaymentType = value
        End Set
    End Property

    Public Property TemplateRef() As String
        Get
            Return mstrTemplateRef
        End Get
        Set(ByVal value As String)
            mstrTemplateRef = value
        End Set
    End Property
    Public Property GlobalIRRem() As Boolean
        Get
            Return mblnGlobalIRRem
        End Get
        Set(ByVal value As Boolean)
            mblnGlobalIRRem = value
        End Set
    End Property

    ''' <summary>
    ''' The property is an Integer over an enum field. The setter converts the Integer to the enum,
    ''' and any number is accepted even if no enum member has that value. The getter converts it
    ''' back, so the number read equals the number written.
    ''' </summary>
    Public Property P45Part1Type() As Integer
        Get
            Return mintP45Part1Type
        End Get
        Set(ByVal value As Integer)
            ' Implicit Integer-to-enum conversion happens here. For example, storing 2 keeps
            ' numeric 2 in the enum-typed field.
            mintP45Part1Type = value
        End Set
    End Property

    Public Property Reference() As String
        Get
            Return mstrReference
        End Get
        Set(ByVal value As String)
            mstrReference = value
        End Set
    End Property

    Public Property SequenceNumber() As Integer
        Get
            Return mlngSequenceNumber
        End Get
        Set(ByVal value As Integer)
            mlngSequenceNumber = value
        End Set
    End Property

    Public Property SectionNumber() As Integer
        Get
            Return mlngSectionNumber
        End Get
        Set(ByVal value As Integer)
            mlngSectionNumber = value
        End Set
    End Property
    Public Property EmployeeEmail() As Boolean
        Get
            Return mblnEmployeeEmail
        End Get
        Set(ByVal value As Boolean)
            mblnEmployeeEmail = value
        End Set
    End Property

    Public Property CompanyEmail() As Boolean
        Get
            Return mblnCompanyEmail
        End Get
        Set(ByVal value As Boolean)
            mblnCompanyEmail = value
        End Set
    End Property

    Public Property NoEmails() As Boolean
        Get
            Return mblnNoEmails
        End Get
        Set(ByVal value As Boolean)
            mblnNoEmails = value
        End Set
    End Property

    Public Property WithEmails() As Boolean
        Get
            Return mblnWithEmails
        End Get
        Set(ByVal value As Boolean)
            mblnWithEmails = value
        End Set
    End Property

    ''' <summary>
    ''' The received-date bounds are Dates. Unset bounds read as Date.MinValue, and the class never
    ''' compares To with From.
    ''' </summary>
    Public Property ReceivedDateTo() As Date
        Get
            Return mdatReceivedDateTo
        End Get
        Set(ByVal value As Date)
            mdatReceivedDateTo = value
        End Set
    End Property

    Public Property ReceivedDateFrom() As Date
        Get
            Return mdatReceivedDateFrom
        End Get
        Set(ByVal value As Date)
            mdatReceivedDateFrom = value
        End Set
    End Property
    Public Property LeftDateTo() As Date
        Get
            Return mdatLeftDateTo
        End Get
        Set(ByVal value As Date)
            mdatLeftDateTo = value
        End Set
    End Property

    Public Property LeftDateFrom() As Date
        Get
            Return mdatLeftDateFrom
        End Get
        Set(ByVal value As Date)
            mdatLeftDateFrom = value
        End Set
    End Property

    Public Property DeclarationP46() As Boolean
        Get
            Return mblnDeclarationP46
        End Get
        Set(ByVal value As Boolean)
            mblnDeclarationP46 = value
        End Set
    End Property
    Public Property ExceptionReport() As Boolean
        Get
            Return mblnExceptionReport
        End Get
        Set(ByVal value As Boolean)
            mblnExceptionReport = value
        End Set
    End Property

    Public Property NICodeLetter() As String
        Get
            Return mstrNICodeLetter
        End Get
        Set(ByVal value As String)
            mstrNICodeLetter = value
        End Set
    End Property
    ''' <summary>
    ''' The amount is a Double stored as supplied, with no rounding applied here.
    ''' </summary>
    Public Property PayAmount() As Double
        Get
            Return mdblPayAmount
        End Get
        Set(ByVal value As Double)
            mdblPayAmount = value
        End Set
    End Property
    ''' <summary>
    ''' Typed as the imported calculation-type enum on both the field and the property, so no
    ''' conversion occurs.
    ''' </summary>
    Public Property NetToGross() As qgCalculationTypeEnum
        Get
            Return mlngNetToGross
        End Get
        Set(ByVal value As qgCalculationTypeEnum)
            mlngNetToGross = value
        End Set
    End Property
    Public Property PayAndBill() As Boolean
        Get
            Return mblnPayAndBill
        End Get
        Set(ByVal value As Boolean)
            mblnPayAndBill = value
        End Set
    End Property

    Public Property FirstChequeNumber() As Integer
        Get
            Return mlngFirstChequeNumber
        End Get
        Set(ByVal value As Integer)
            mlngFirstChequeNumber = value
        End Set
    End Property

    Public Property SubcontractorUTR() As Double
        Get
            Return mdblSubcontractorUTR
        End Get
        Set(ByVal value As Double)
            mdblSubcontractorUTR = value
        End Set
    End Property

    Public Property MultiCompany() As Boolean
        Get
            Return mblnMultiCompany
        End Get
        Set(ByVal value As Boolean)
            mblnMultiCompany = value
        End Set
    End Property

    ''' <summary>
    ''' CompanyCount is stored on its own. It is not derived from MultiCompany, CompanyArray or
    ''' MultipleCompanies, so a caller must keep them consistent.
    ''' </summary>
    Public Property CompanyCount() As Integer
        Get
            Return mlngCompanyCount
        End Get
        Set(ByVal value As Integer)
            mlngCompanyCount = value
        End Set
    End Property
    Public Property PayPeriodDetails() As Boolean
        Get
            Return mblnPayPeriodDetails
        End Get
        Set(ByVal value As Boolean)
            mblnPayPeriodDetails = value
        End Set
    End Property

    Public Property RoyLine() As Boolean
        Get
            Return mblnRoyLine
        End Get
        Set(ByVal value As Boolean)
            mblnRoyLine = value
        End Set
    End Property
    Public Property FBIResponse() As String
        Get
            Return mstrFBIResponse
        End Get
        Set(ByVal value As String)
            mstrFBIResponse = value
        End Set
    End Property
    Public Property TaxCodeSelection() As Integer
        Get
            Return mlngTaxCodeSelection
        End Get
        Set(ByVal value As Integer)
            mlngTaxCodeSelection = value
        End Set
    End Property
    Public Property CTCodeOnly() As Boolean
        Get
            Return mblnCTCodeOnly
        End Get
        Set(ByVal value As Boolean)
            mblnCTCodeOnly = value
        End Set
    End Property
    Public Property ShowAddresses() As Boolean
        Get
            Return mblnShowAddresses
        End Get
        Set(ByVal value As Boolean)
            mblnShowAddresses = value
        End Set
    End Property
    Public Property Summary() As Boolean
        Get
            Return mblnSummary
        End Get
        Set(ByVal value As Boolean)
            mblnSummary = value
        End Set
    End Property
    ''' <summary>
    ''' Status keeps its enum type end to end. Unset, it holds the enum's zero value.
    ''' </summary>
    Public Property Status() As qgP45P46Status
        Get
            Return mlngStatus
        End Get
        Set(ByVal value As qgP45P46Status)
            mlngStatus = value
        End Set
    End Property

    Public Property FBIReport() As Boolean
        Get
            Return mblnFBIReport
        End Get
        Set(ByVal value As Boolean)
            mblnFBIReport = value
        End Set
    End Property

    ''' <summary>
    ''' CompanyArray is a single String despite its name. No splitting or parsing happens in this
    ''' class.
    ''' </summary>
    Public Property CompanyArray() As String
        Get
            Return mstrCompanyArray
        End Get
        Set(ByVal value As String)
            mstrCompanyArray = value
        End Set
    End Property

    Public Property ExcludeEmails() As Boolean
        Get
            Return mblnExcludeEmails
        End Get
        Set(ByVal value As Boolean)
            mblnExcludeEmails = value
        End Set
    End Property

    Public Property FKSection() As Integer
        Get
            Return mlngFKSection
        End Get
        Set(ByVal value As Integer)
            mlngFKSection = value
        End Set
    End Property
    Public Property ShowSPP() As Boolean
        Get
            Return mblnShowSPP
        End Get
        Set(ByVal value As Boolean)
            mblnShowSPP = value
        End Set
    End Property

    Public Property ShowSAP() As Boolean
        Get
            Return mblnShowSAP
        End Get
        Set(ByVal value As Boolean)
            mblnShowSAP = value
        End Set
    End Property

    Public Property CSVEmpImport() As Boolean
        Get
            Return mblnCSVEmpImport
        End Get
        Set(ByVal value As Boolean)
            mblnCSVEmpImport = value
        End Set
    End Property

    ''' <summary>
    ''' The join-date bounds read as Date.MinValue until assigned, and no ordering between them is
    ''' enforced.
    ''' </summary>
    Public Property JoinDateTo() As Date
        Get
            Return mdatJoinDateTo
        End Get
        Set(ByVal value As Date)
            mdatJoinDateTo = value
        End Set
    End Property
    Public Property JoinDateFrom() As Date
        Get
            Return mdatJoinDateFrom
        End Get
        Set(ByVal value As Date)
            mdatJoinDateFrom = value
        End Set
    End Property
    Public Property SelectionDate() As Date
        Get
            Return mdatSelectionDate
        End Get
        Set(ByVal value As Date)
            mdatSelectionDate = value
        End Set
    End Property
    Public Property AuditProcessing() As Boolean
        Get
            Return mblnAuditProcessing
        End Get
        Set(ByVal value As Boolean)
            mblnAuditProcessing = value
        End Set
    End Property
    Public Property IncAlreadyPrinted() As Boolean
        Get
            Return mblnIncAlreadyPrinted
        End Get
        Set(ByVal value As Boolean)
            mblnIncAlreadyPrinted = value
        End Set
    End Property
    ''' <summary>
    ''' The text is returned exactly as set. The class does not build, combine or alter it.
    ''' </summary>
    Public Property WhereSQL() As String
        Get
            Return mstrWhereSQL
        End Get
        Set(ByVal value As String)
            mstrWhereSQL = value
        End Set
    End Property
    ''' <summary>
    ''' Another free-text company value, held independently of CompanyArray and
    ''' CompanyListQuarterlyTaxReport.
    ''' </summary>
    Public Property MultipleCompanies() As String
        Get
            Return mstrMultipleCompanies
        End Get
        Set(ByVal value As String)
            mstrMultipleCompanies = value
        End Set
    End Property
    Public Property GlobalReport() As Boolean
        Get
            Return mblnGlobalReport
        End Get
        Set(ByVal value As Boolean)
            mblnGlobalReport = value
        End Set
    End Property
    Public Property SuppressEmployees() As Boolean
        Get
            Return mblnSuppressEmployees
        End Get
        Set(ByVal value As Boolean)
            mblnSuppressEmployees = value
        End Set
    End Property
    Public Property AbsenceHoliday() As Boolean
        Get
            Return mblnAbsenceHoliday
        End Get
        Set(ByVal value As Boolean)
            mblnAbsenceHoliday = value
        End Set
    End Property

    Public Property AbsencePaternity() As Boolean
        Get
            Return mblnAbsencePaternity
        End Get
        Set(ByVal value As Boolean)
            mblnAbsencePaternity = value
        End Set
    End Property
    Public Property AbsenceMaternity() As Boolean
        Get
            Return mblnAbsenceMaternity
        End Get
        Set(ByVal value As Boolean)
            mblnAbsenceMaternity = value
        End Set
    End Property
    Public Property AbsenceAdoption() As Boolean
        Get
            Return mblnAbsenceAdoption
        End Get
        Set(ByVal value As Boolean)
            mblnAbsenceAdoption = value
        End Set
    End Property
    Public Property AbsenceSick() As Boolean
        Get
            Return mblnAbsenceSick
        End Get
        Set(ByVal value As Boolean)
            mblnAbsenceSick = value
        End Set
    End Property
    Public Property AbsenceUnauthorised() As Boolean
        Get
            Return mblnAbsenceUnauthorised
        End Get
        Set(ByVal value As Boolean)
            mblnAbsenceUnauthorised = value
        End Set
    End Property
    Public Property AbsenceAuthorised() As Boolean
        Get
            Return mblnAbsenceAuthorised
        End Get
        Set(ByVal value As Boolean)
            mblnAbsenceAuthorised = value
        End Set
    End Property
    Public Property FKPay() As Integer
        Get
            Return mlngFKPay
        End Get
        Set(ByVal value As Integer)
            mlngFKPay = value
        End Set
    End Property

    Public Property SuppressSuperceded() As Boolean
        Get
            Return mblnSuppressSuperceded
        End Get
        Set(ByVal value As Boolean)
            mblnSuppressSuperceded = value
        End Set
    End Property


    ''' <summary>
    ''' The processing date is a string and is not parsed or validated here.
    ''' </summary>
    Public Property ProcessingDate() As String
        Get
            Return mstrProcessingDate
        End Get
        Set(ByVal value As String)
            mstrProcessingDate = value
        End Set
    End Property
    Public Property DisablePayFreq() As Boolean
        Get
            Return mblnDisablePayFreq
        End Get
        Set(ByVal value As Boolean)
            mblnDisablePayFreq = value
        End Set
    End Property
    Public Property DummyReport() As Boolean
        Get
            Return mblnDummyReport
        End Get
        Set(ByVal value As Boolean)
            mblnDummyReport = value
        End Set
    End Property
    ''' <summary>
    ''' The range bounds from here to LocationTo are plain strings, set independently of each other.
    ''' </summary>
    Public Property DivisionFrom() As String
        Get
            Return mstrDivisionFrom
        End Get
        Set(ByVal value As String)
            mstrDivisionFrom = value
        End Set
    End Property
    Public Property DepartmentFrom() As String
        Get
            Return mstrDepartmentFrom
        End Get
        Set(ByVal value As String)
            mstrDepartmentFrom = value
        End Set
    End Property
    Public Property LocationFrom() As String
        Get
            Return mstrLocationFrom
        End Get
        Set(ByVal value As String)
            mstrLocationFrom = value
        End Set
    End Property
    Public Property DivisionTo() As String
        Get
            Return mstrDivisionTo
        End Get
        Set(ByVal value As String)
            mstrDivisionTo = value
        End Set
    End Property
    Public Property DepartmentTo() As String
        Get
            Return mstrDepartmentTo
        End Get
        Set(ByVal value As String)
            mstrDepartmentTo = value
        End Set
    End Property
    Public Property LocationTo() As String
        Get
            Return mstrLocationTo
        End Get
        Set(ByVal value As String)
            mstrLocationTo = value
        End Set
    End Property
    Public Property BatchCode() As Integer
        Get
            Return mlngBatchCode
        End Get
        Set(ByVal value As Integer)
            mlngBatchCode = value
        End Set
    End Property
    Public Property PrintPreview() As Boolean
        Get
            Return mblnPrintPreview
        End Get
        Set(ByVal value As Boolean)
            mblnPrintPreview = value
        End Set
    End Property
    Public Property PKLocation() As Integer
        Get
            Return mlngPKLocation
        End Get
        Set(ByVal value As Integer)
            mlngPKLocation = value
        End Set
    End Property

    Public Property PKDepartment() As Integer
        Get
            Return mlngPKDepartment
        End Get
        Set(ByVal value As Integer)
            mlngPKDepartment = value
        End Set
    End Property

    Public Property PKDivision() As Integer
        Get
            Return mlngPKDivision
        End Get
        Set(ByVal value As Integer)
            mlngPKDivision = value
        End Set
    End Property
    ''' <summary>
    ''' This flag and PKAddDed are independent. Setting the flag leaves PKAddDed unchanged, and the
    ''' reverse is also true.
    ''' </summary>
    Public Property SelectAllAdditionDeductions() As Boolean
        Get
            Return mblnSelectAllAdditionDeductions
        End Get
        Set(ByVal value As Boolean)
            mblnSelectAllAdditionDeductions = value
        End Set
    End Property

    Public Property ShowBasicPay() As Boolean
        Get
            Return mblnShowBasicPay
        End Get
        Set(ByVal value As Boolean)
            mblnShowBasicPay = value
        End Set
    End Property
    Public Property ShowSSP() As Boolean
        Get
            Return mblnShowSSP
        End Get
        Set(ByVal value As Boolean)
            mblnShowSSP = value
        End Set
    End Property
    Public Property ShowSMP() As Boolean
        Get
            Return mblnShowSMP
        End Get
        Set(ByVal value As Boolean)
            mblnShowSMP = value
        End Set
    End Property
    Public Property ShowStudentLoans() As Boolean
        Get
            Return mblnShowStudentLoans
        End Get
        Set(ByVal value As Boolean)
            mblnShowStudentLoans = value
        End Set
    End Property
    Public Property ShowTaxCredits() As Boolean
        Get
            Return mblnShowTaxCredits
        End Get
        Set(ByVal value As Boolean)
            mblnShowTaxCredits = value
        End Set
    End Property

    Public Property PrintFromCalculation() As Boolean
        Get
            Return mblnPrintFromCalculation
        End Get
        Set(ByVal value As Boolean)
            mblnPrintFromCalculation = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the stored Integer unchanged. An unset value reads as 0.
    ''' </summary>
    Public Property FontSize() As Integer
        Get
            Return mlngFontSize
        End Get
        Set(ByVal value As Integer)
            mlngFontSize = value
        End Set
    End Property
    Public Property PKLUAEO() As String
        Get
            Return mstrPKLUAEO
        End Get
        Set(ByVal value As String)
            mstrPKLUAEO = value
        End Set
    End Property
    Public Property PKAddDed() As String
        Get
            Return mstrPKAddDed
        End Get
        Set(ByVal value As String)
            mstrPKAddDed = value
        End Set
    End Property
    Public Property PayslipMessage() As String
        Get
            Return mstrPayslipMessage
        End Get
        Set(ByVal value As String)
            mstrPayslipMessage = value
        End Set
    End Property
    Public Property TranCode() As String
        Get
            Return mstrTranCode
        End Get
        Set(ByVal value As String)
            mstrTranCode = value
        End Set
    End Property
    Public Property GiroDate() As String
        Get
            Return mstrGiroDate
        End Get
        Set(ByVal value As String)
            mstrGiroDate = value
        End Set
    End Property
    ''' <summary>
    ''' DateFrom and DateTo are strings, compared and parsed nowhere in this class.
    ''' </summary>
    Public Property DateFrom() As String
        Get
            Return mstrDateFrom
        End Get
        Set(ByVal value As String)
            mstrDateFrom = value
        End Set
    End Property
    Public Property DateTo() As String
        Get
            Return mstrDateTo
        End Get
        Set(ByVal value As String)
            mstrDateTo = value
        End Set
    End Property
    Public Property TaxYear() As String
        Get
            Return mstrTaxYear
        End Get
        Set(ByVal value As String)
            mstrTaxYear = value
        End Set
    End Property
    Public Property NoFields() As Boolean
        Get
            Return mbNoFields
        End Get
        Set(ByVal value As Boolean)
            mbNoFields = value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns 0 when IsNumericNet rejects the stored text. Otherwise the text is
    ''' implicitly converted to Integer, so "7" reads back as 7.
    ''' </summary>
    Public Property ReportMode() As Integer
        Get
            If IsNumericNet(mlngReportMode) = True Then
                Return mlngReportMode
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            ' The Integer is implicitly turned into text here. For example, 3 is stored as "3".
            mlngReportMode = value
        End Set
    End Property
    Public Property NINO() As String
        Get
            Return mstrNINO
        End Get
        Set(ByVal value As String)
            mstrNINO = value
        End Set
    End Property
    Public Property GroupByLvl3() As String
        Get
            Return mstrGroupByLvl3
        End Get
        Set(ByVal value As String)
            mstrGroupByLvl3 = value
        End Set
    End Property
    Public Property GroupByLvl2() As String
        Get
            Return mstrGroupByLvl2
        End Get
        Set(ByVal value As String)
            mstrGroupByLvl2 = value
        End Set
    End Property
    Public Property GroupByLvl1() As String
        Get
            Return mstrGroupByLvl1
        End Get
        Set(ByVal value As String)
            mstrGroupByLvl1 = value
        End Set
    End Property

    Public Property DoNotPrintBoxes() As Boolean
        Get
            Return mblnDoNotPrintBoxes
        End Get
        Set(ByVal value As Boolean)
            mblnDoNotPrintBoxes = value
        End Set
    End Property
    Public Property SelectionCode() As String
        Get
            Return mstrSelectionCode
        End Get
        Set(ByVal value As String)
            mstrSelectionCode = value
        End Set
    End Property
    Public Property EmployeeName() As String
        Get
            Return mstrEmployeeName
        End Get
        Set(ByVal value As String)
            mstrEmployeeName = value
        End Set
    End Property
    ''' <summary>
    ''' The getter screens the Integer field with IsNumericNet and returns 0 only when that check
    ''' rejects it. Otherwise the stored value, or 0 if it was never set, comes back unchanged.
    ''' </summary>
    Public Property EmployeeId() As Integer
        Get
            If IsNumericNet(mlngEmployeeId) = True Then
                Return mlngEmployeeId
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            mlngEmployeeId = value
        End Set
    End Property


    Public Property Export() As Boolean
        Get
            Return mbExport
        End Get
        Set(ByVal value As Boolean)
            mbExport = value
        End Set
    End Property

    ''' <summary>
    ''' Same 0-fallback pattern as EmployeeId: the stored Integer comes back unless IsNumericNet
    ''' rejects it.
    ''' </summary>
    Public Property ReportId() As Integer
        Get
            If IsNumericNet(mlngReportId) = True Then
                Return mlngReportId
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            mlngReportId = value
        End Set
    End Property

    ''' <summary>
    ''' The only getter here that converts explicitly. The field holds text, so CInt turns it back
    ''' into a number once IsNumericNet accepts it.
    ''' </summary>
    Public Property CompanyId() As Integer
        Get
            If IsNumericNet(mlngCompanyId) = True Then
                ' Worked example: after CompanyId = 42 the field holds "42", and CInt returns 42.
                Return CInt(mlngCompanyId)
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            ' The Integer is implicitly converted to its text form before storing, for example 42
            ' becomes "42".
            mlngCompanyId = value
        End Set
    End Property
    ''' <summary>
    ''' Like GroupByDepartment and GroupByDivision, the getter returns the Integer field unless
    ''' IsNumericNet rejects it, in which case it returns 0.
    ''' </summary>
    Public Property GroupByLocation() As Integer
        Get
            If IsNumericNet(mlngGroupByLocation) = True Then
                Return mlngGroupByLocation
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            mlngGroupByLocation = value
        End Set
    End Property
    Public Property GroupByDepartment() As Integer
        Get
            If IsNumericNet(mlngGroupByDepartment) = True Then
                Return mlngGroupByDepartment
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            mlngGroupByDepartment = value
        End Set
    End Property
    ''' <summary>
    ''' With no access modifier, a property in a VB class defaults to Public, so this one is as
    ''' reachable as its neighbours.
    ''' </summary>
    Property GroupByDivision() As Integer
        Get
            If IsNumericNet(mlngGroupByDivision) = True Then
                Return mlngGroupByDivision
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            mlngGroupByDivision = value
        End Set
    End Property
    Public Property IncLeavers() As Boolean
        Get
            Return mbIncLeavers
        End Get
        Set(ByVal value As Boolean)
            mbIncLeavers = value
        End Set
    End Property
    ''' <summary>
    ''' The end period comes back as stored unless IsNumericNet rejects it, in which case 0 is
    ''' returned. It is never compared with TaxPeriodStart.
    ''' </summary>
    Public Property TaxPeriodEnd() As Integer
        Get
            If IsNumericNet(mlngTaxPeriodEnd) = True Then
                Return mlngTaxPeriodEnd
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            mlngTaxPeriodEnd = value
        End Set
    End Property
    ''' <summary>
    ''' The start period uses the same screening and 0 fallback as TaxPeriodEnd.
    ''' </summary>
    Public Property TaxPeriodStart() As Integer
        Get
            If IsNumericNet(mlngTaxPeriodStart) = True Then
                Return mlngTaxPeriodStart
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            mlngTaxPeriodStart = value
        End Set
    End Property
    ''' <summary>
    ''' The report name is free text and reads as Nothing when unset.
    ''' </summary>
    Public Property ReportName() As String
        Get
            Return mstrReportName
        End Get
        Set(ByVal value As String)
            mstrReportName = value
        End Set
    End Property
    Public Property PayFrequency() As String
        Get
            Return mstrPayFrequency
        End Get
        Set(ByVal value As String)
            mstrPayFrequency = value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            Return mstrCompanyName
        End Get
        Set(ByVal value As String)
            mstrCompanyName = value
        End Set
    End Property
    Public Property AutomatedReports() As Boolean
        Get
            Return mblnAutomatedReports
        End Get
        Set(ByVal value As Boolean)
            mblnAutomatedReports = value
        End Set
    End Property

    ''' <summary>
    ''' The tax-year key follows the IsNumericNet pattern and returns 0 on rejection. It is
    ''' independent of the TaxYear string.
    ''' </summary>
    Public Property TaxYearPK() As Integer
        Get
            If IsNumericNet(mlngTaxYearPK) = True Then
                Return mlngTaxYearPK
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            mlngTaxYearPK = value
        End Set
    End Property
    ''' <summary>
    ''' The invoice key follows the same pattern: the stored Integer is returned, or 0 when
    ''' IsNumericNet rejects it.
    ''' </summary>
    Public Property PKInvoice() As Integer
        Get
            If IsNumericNet(mlngPKInvoice) = True Then
                Return mlngPKInvoice
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            mlngPKInvoice = value
        End Set
    End Property
End Class
