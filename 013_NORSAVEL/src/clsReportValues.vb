''' <summary>
''' Holds the choices made for one report or export run as a settings bag: each option is a private
''' field with a Public Property that reads or writes it, and the class has no other methods. A
''' caller fills in the properties it needs and hands the object on, and the code that runs the
''' report reads them back. Setters assign with no validation and no cross-checks, so range pairs
''' such as DateFrom/DateTo or TaxPeriodStart/TaxPeriodEnd keep whatever order they were given.
''' Several Integer getters pass the stored value through IsNumericNet first and return 0 when it is
''' rejected. Where a property's type differs from its field's, Visual Basic's implicit conversion
''' runs on every read and write. Fields never set keep .NET defaults: False, 0, Nothing or
''' Date.MinValue.
''' </summary>
Class clsReportValues
     
    
    'State for the selections
 
    Private mstrPayFrequency As String
    Private mstrReportName As String
    Private mstrCompanyName As String
    ''' <summary>
    ''' Typed as String even though the CompanyId property reads and writes Integer, so each write
    ''' turns the number into text (42 becomes "42") and each read turns the text back into an
    ''' Integer. The only assignment is in that setter, so the field holds either Nothing or the
    ''' text of an Integer.
    ''' </summary>
    Private mlngCompanyId As String
    ''' <summary>
    ''' Start of the tax-period range, paired with mlngTaxPeriodEnd below; the two are independent
    ''' Integers, so nothing here keeps the start at or below the end.
    ''' </summary>
    Private mlngTaxPeriodStart As Integer
    Private mlngTaxPeriodEnd As Integer
    Private mbIncAllPayFreq As Boolean 'not used in 3a. - kept for backward compat.b4 global comp
    Private mbIncLeavers As Boolean
    Private mblnDoNotPrintBoxes As Boolean
    Private mblnPrintFromCalculation As Boolean
    Private mlngGroupByDivision As Integer
    Private mlngGroupByDepartment As Integer
    Private mlngGroupByLocation As Integer
    Private mlngReportId As Integer
    Private mbExport As Boolean
    Private mlngEmployeeId As Integer
    Private mstrEmployeeName As String
    Private mstrSelectionCode As String
    Private mstrGroupByLvl1 As String
    Private mstrGroupByLvl2 As String
    Private mstrGroupByLvl3 As String
    'Build 123 new fields for 3d
    Private mstrNINO As String
    ''' <summary>
    ''' Same arrangement as mlngCompanyId: a String behind the Integer ReportMode property,
    ''' converted on each read and write. The ReportMode setter is its only writer, so it holds
    ''' Nothing or the text of an Integer.
    ''' </summary>
    Private mlngReportMode As String
    Private mbNoFields As Boolean
    Private mstrTaxYear As String
    Private mstrGiroDate As String
    Private mstrDateFrom As String
    Private mstrDateTo As String
    Private mstrTranCode As String
    Private mstrPayslipMessage As String
    Private mlngFontSize As Integer

    'build 34 and above applicable:
    Private mblnSelectAllAdditionDeductions As Boolean
    Private mblnShowBasicPay As Boolean
    Private mblnShowSSP As Boolean
    Private mblnShowSMP As Boolean
    Private mblnShowSAP As Boolean
    Private mblnShowSPP As Boolean
    Private mblnShowStudentLoans As Boolean
    Private mblnShowASPP As Boolean
    Private mblnShowShPP As Boolean
    Private mblnShowTaxCredits As Boolean
    Private mstrPKAddDed As String
    Private mstrPKLUAEO As String
    'Build 142
    Private mlngPKDivision As Integer
    Private mlngPKDepartment As Integer
    Private mlngPKLocation As Integer
    'Build 144
    Private mblnDummyReport As Boolean
    Private mblnPrintPreview As Boolean
    'Build 145
    Private mlngBatchCode As Integer
    Private mstrDivisionFrom As String
    Private mstrDepartmentFrom As String
    Private mstrLocationFrom As String
    Private mstrDivisionTo As String
    Private mstrDepartmentTo As String
    Private mstrLocationTo As String
    ' build 152
    ' new field - for suppression of superceded records,
    ' irrespective of totaltype flag
    Private mblnDisablePayFreq As Boolean
    Private mstrProcessingDate As String
    Private mblnSuppressSuperceded As Boolean
    'Build 176
    Private mlngFKPay As Integer
    Private mblnAbsenceAuthorised As Boolean
    Private mblnAbsenceUnauthorised As Boolean
    Private mblnAbsenceSick As Boolean
    Private mblnAbsenceAdoption As Boolean
    Private mblnAbsenceMaternity As Boolean
    Private mblnAbsencePaternity As Boolean
    Private mblnAbsenceHoliday As Boolean
    'Build 183
    ' suppress employees for this report.
    Private mblnSuppressEmployees As Boolean
    'Build 184 - global reporting
    Private mblnGlobalReport As Boolean
    Private mstrMultipleCompanies As String
    Private mstrWhereSQL As String
    Private mblnIncAlreadyPrinted As Boolean
    Private mblnAuditProcessing As Boolean
    'Build 190 -new selection values
    Private mdatJoinDateFrom As Date
    Private mdatJoinDateTo As Date
    Private mdatSelectionDate As Date
    '211
    Private mblnCSVEmpImport As Boolean
    '225
    Private mblnAutomatedReports As Boolean
    'Build 232
    Private mlngFKSection As Integer
    'Build 235
    Private mblnExcludeEmails As Boolean
    'Build 236
    Private mstrCompanyArray As String
    'Build 251
    Private mblnFBIReport As Boolean
    Private mlngStatus As modEnums.qgP45P46Status
    Private mblnSummary As Boolean
    Private mblnShowAddresses As Boolean
    Private mblnCTCodeOnly As Boolean
    Private mlngTaxCodeSelection As Integer
    Private mstrFBIResponse As String
    Private mblnRoyLine As Boolean
    Private mblnPayPeriodDetails As Boolean
    'Build 252
    Private mlngCompanyCount As Integer
    Private mblnMultiCompany As Boolean
    'Build 262
    Private mdblSubcontractorUTR As Double
    Private mlngFirstChequeNumber As Integer
    'Build 269
    Private mblnPayAndBill As Boolean
    Private mlngNetToGross As modEnums.qgCalculationTypeEnum
    Private mdblPayAmount As Double
    Private mstrNICodeLetter As String
    Private mblnExceptionReport As Boolean
    Private mblnDeclarationP46 As Boolean
    Private mdatLeftDateTo As Date
    Private mdatLeftDateFrom As Date
    Private mdatReceivedDateTo As Date
    Private mdatReceivedDateFrom As Date
    Private mblnWithEmails As Boolean
    Private mblnEmployeeEmail As Boolean
    Private mblnCompanyEmail As Boolean
    Private mblnNoEmails As Boolean
    Private mlngSectionNumber As Integer
    Private mlngSequenceNumber As Integer
    Private mstrReference As String
    'Build 225
    Private mintP45Part1Type As modEnums.qgP45Part1
    'Build 244
    Private mblnGlobalIRRem As Boolean
    'Build 256
    Private mlngNatwestPaymentType As modEnums.qgNatwestPaymentType
    'Build 279
    Private mstrTemplateRef As String
    Private mblnExportGalraliaStatutory As Boolean
    Private mblnSSPNI As Boolean
    'Build 291
    Private mblnEmployeeUpdate As Boolean
    Private mblnSSRS As Boolean
    Private mblnPDV As Boolean
    Private mstrSubmissionNo As String
    'FA Adobe
    Private mblneDocPrinterPDFPro As Boolean
    Private mblnRunSilently As Boolean
    ''' <summary>
    ''' Declared with no As clause, so the field is an Object. The Boolean written through
    ''' NewPagePerCompany is boxed into it, and each read converts it back.
    ''' </summary>
    Private mblnNewPagePerCompany
    Private mblnTotalsOnly As Boolean
    Private mblnAllCompaniesNoPageThrow As Boolean
    Private mblnSubmitRTI As Boolean
    Private mblnCreateRTIXML As Boolean
    Private mlngRTIActionAfterPayslip As Integer
    Private mblnQuarterlyTaxReportFirst As Boolean
    Private mblnQuarterlyTaxReportSecond As Boolean
    Private mdatDueDate As Date
    Private mblnOverrideDate As Boolean
    Private mblnApacs18 As Boolean
    Private mblnSageJournal As Boolean
    Private mlngRTIActionAfterP32Report As Integer
    Private mblnHMRCPaymentsExport As Boolean
    Private mblnShowActiveEmployees As Boolean
    Private mdblAverageWeeklyEarnings As Double
    Private mdblWeeklySMPCurrentTaxYear As Double
    Private mdblWeeklySMPPreviousTaxYear As Double
    Private mlngWeeksInPreviousTaxYear As Long
    Private mdtmQualifyingWeek As Date
    Private mblnAWECreated As Boolean
    Private mblnClearEmploymentAllowance As Boolean
    Private mblnEmpAllowance As Boolean
    Private mstrEmpAllowanceCompanies As String
    Private mlngEmpAllowanceCount As Long
    Private mdblPenPay As Double
    ''' <summary>
    ''' A Long behind the Double AutomatedReportAction property, so fractional values are rounded
    ''' when they are stored (see that setter).
    ''' </summary>
    Private mlngAutomatedReportAction As Long
    Private mlngHMRCPaymentsExportStart As Long
    Private mblnHMRCPaymentsExportPopulatePaidToHMRCAutomatically As Boolean
    Private mlngHMRCPaymentsExportEnd As Long
    Private mblnExportPDF As Boolean
    Private mstrExportPDFPath As String
    Private mblnAbsenceSharedParentalLeave As Boolean
    Private mblnExcludeAlreadyEmailed As Boolean
    Private mlngFKEmployeeSMP As Long
    Private mblnSelectionActivity As Boolean
    ''' <summary>
    ''' Holds a clsSelectionActivity reference handed in by a caller; this class never creates one,
    ''' so it stays Nothing until SelectionActivityObject is assigned.
    ''' </summary>
    Private mobjSelectionObject As GalneRen.Payroll.clsSelectionActivity
    Private mblnIncludeAPACS18SUN As Boolean
    Private mlngPKInvoice As Integer
    ''' <summary>
    ''' An Integer behind the Long Divisor property, so every write is narrowed to the Integer
    ''' range.
    ''' </summary>
    Private mlngDivisor As Integer
    Private mlngBacsFileType As modEnums.qgBACSFormatEnum

    ''' <summary>
    ''' Passes a qgBACSFormatEnum value through unchanged; unset, it reads as the enum value whose
    ''' number is 0.
    ''' </summary>
    Public Property BacsFileType() As qgBACSFormatEnum
        Get
            BacsFileType = mlngBacsFileType
        End Get
        Set(ByVal Value As qgBACSFormatEnum)
            mlngBacsFileType = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Long over an Integer field. Reads widen with no loss. Writes must fit the Integer
    ''' range.
    ''' </summary>
    Public Property Divisor() As Long
        Get
            Divisor = mlngDivisor
        End Get
        Set(ByVal Value As Long)
            ' The Long is narrowed here. A value such as 3,000,000,000 is outside Integer range
            ' and throws OverflowException, so the field keeps its previous value.
            mlngDivisor = Value
        End Set
    End Property

    ''' <summary>
    ''' Hands over the same clsSelectionActivity reference in both directions, so the setter's
    ''' caller and every reader share one instance, and changes made through it are seen by all of
    ''' them.
    ''' </summary>
    Public Property SelectionActivityObject() As GalneRen.Payroll.clsSelectionActivity
        Get
            SelectionActivityObject = mobjSelectionObject
        End Get
        Set(ByVal Value As GalneRen.Payroll.clsSelectionActivity)
            mobjSelectionObject = Value
        End Set
    End Property

    ''' <summary>
    ''' A separate flag. Setting it neither creates, clears nor checks SelectionActivityObject, so
    ''' it can read True while no object is assigned.
    ''' </summary>
    Public Property SelectionActivity() As Boolean
        Get
            SelectionActivity = mblnSelectionActivity
        End Get
        Set(ByVal Value As Boolean)
            mblnSelectionActivity = Value
        End Set
    End Property

    ''' <summary>
    ''' Long key stored as given; it reads 0 until set, and nothing here checks that it refers to an
    ''' existing record.
    ''' </summary>
    Public Property FKEmployeeSMP() As Long
        Get
            FKEmployeeSMP = mlngFKEmployeeSMP
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployeeSMP = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of ExcludeEmails, WithEmails, NoEmails, EmployeeEmail and CompanyEmail; no
    ''' setter clears or checks the others, so any combination can be True at once.
    ''' </summary>
    Public Property ExcludeAlreadyEmailed() As Boolean
        Get
            ExcludeAlreadyEmailed = mblnExcludeAlreadyEmailed
        End Get
        Set(ByVal Value As Boolean)
            mblnExcludeAlreadyEmailed = Value
        End Set
    End Property

    ''' <summary>
    ''' Path text stored as given and Nothing until set. The class does not check that the path
    ''' exists or that ExportPDF is True.
    ''' </summary>
    Public Property ExportPDFPath() As String
        Get
            ExportPDFPath = mstrExportPDFPath
        End Get
        Set(ByVal Value As String)
            mstrExportPDFPath = Value
        End Set
    End Property

    ''' <summary>
    ''' False until set. Setting it does not fill ExportPDFPath, so a True flag can sit beside a
    ''' Nothing path.
    ''' </summary>
    Public Property ExportPDF() As Boolean
        Get
            ExportPDF = mblnExportPDF
        End Get
        Set(ByVal Value As Boolean)
            mblnExportPDF = Value
        End Set
    End Property

    ''' <summary>
    ''' Start of the HMRC payments export range. It and HMRCPaymentsExportEnd are separate Longs
    ''' with no ordering enforced, and both read 0 until set.
    ''' </summary>
    Public Property HMRCPaymentsExportStart() As Long
        Get
            HMRCPaymentsExportStart = mlngHMRCPaymentsExportStart
        End Get
        Set(ByVal Value As Long)
            mlngHMRCPaymentsExportStart = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of HMRCPaymentsExport; turning either on does not change the other.
    ''' </summary>
    Public Property HMRCPaymentsExportPopulatePaidToHMRCAutomatically() As Boolean
        Get
            HMRCPaymentsExportPopulatePaidToHMRCAutomatically = mblnHMRCPaymentsExportPopulatePaidToHMRCAutomatically
        End Get
        Set(ByVal Value As Boolean)
            mblnHMRCPaymentsExportPopulatePaidToHMRCAutomatically = Value
        End Set
    End Property

    Public Property HMRCPaymentsExportEnd() As Long
        Get
            HMRCPaymentsExportEnd = mlngHMRCPaymentsExportEnd
        End Get
        Set(ByVal Value As Long)
            mlngHMRCPaymentsExportEnd = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Double over a Long field. Reads widen exactly for any value within plus or minus
    ''' 2 to the power 53.
    ''' </summary>
    Public Property AutomatedReportAction() As Double
        Get
            AutomatedReportAction = mlngAutomatedReportAction
        End Get
        Set(ByVal Value As Double)
            ' The Double is converted to Long here. Visual Basic rounds to the nearest whole
            ' number and sends ties to the even neighbour, so 2.6 stores 3, 2.5 stores 2 and 3.5
            ' stores 4. A value outside the Long range throws OverflowException.
            mlngAutomatedReportAction = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a binary Double with no rounding, so a decimal such as 0.1 is held only
    ''' approximately; any rounding to a fixed number of places is left to the code that reads it.
    ''' </summary>
    Public Property PenPay() As Double
        Get
            PenPay = mdblPenPay
        End Get
        Set(ByVal Value As Double)
            mdblPenPay = Value
        End Set
    End Property

    ''' <summary>
    ''' Not derived from EmpAllowanceCompanies or EmpAllowance; each of the three is set on its own,
    ''' and nothing here checks that the count matches the company text.
    ''' </summary>
    Public Property EmpAllowanceCount() As Long
        Get
            EmpAllowanceCount = mlngEmpAllowanceCount
        End Get
        Set(ByVal Value As Long)
            mlngEmpAllowanceCount = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain text passed through unparsed; this class does not split it into companies or count
    ''' them.
    ''' </summary>
    Public Property EmpAllowanceCompanies() As String
        Get
            EmpAllowanceCompanies = mstrEmpAllowanceCompanies
        End Get
        Set(ByVal Value As String)
            mstrEmpAllowanceCompanies = Value
        End Set
    End Property

    Public Property EmpAllowance() As Boolean
        Get
            EmpAllowance = mblnEmpAllowance
        End Get
        Set(ByVal Value As Boolean)
            mblnEmpAllowance = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of EmpAllowance; setting one leaves the other as it was.
    ''' </summary>
    Public Property ClearEmploymentAllowance() As Boolean
        Get
            ClearEmploymentAllowance = mblnClearEmploymentAllowance
        End Get
        Set(ByVal Value As Boolean)
            mblnClearEmploymentAllowance = Value
        End Set
    End Property

    Public Property AWECreated() As Boolean
        Get
            AWECreated = mblnAWECreated
        End Get
        Set(ByVal Value As Boolean)
            mblnAWECreated = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a Double exactly as given; no rounding or range check happens here, so negative or
    ''' zero values are stored too.
    ''' </summary>
    Public Property AverageWeeklyEarnings() As Double
        Get
            AverageWeeklyEarnings = mdblAverageWeeklyEarnings
        End Get
        Set(ByVal Value As Double)
            mdblAverageWeeklyEarnings = Value
        End Set
    End Property

    ''' <summary>
    ''' The current-year and previous-year weekly figures are two unrelated Doubles; neither setter
    ''' derives one from the other or from AverageWeeklyEarnings.
    ''' </summary>
    Public Property WeeklySMPCurrentTaxYear() As Double
        Get
            WeeklySMPCurrentTaxYear = mdblWeeklySMPCurrentTaxYear
        End Get
        Set(ByVal Value As Double)
            mdblWeeklySMPCurrentTaxYear = Value
        End Set
    End Property

    Public Property WeeklySMPPreviousTaxYear() As Double
        Get
            WeeklySMPPreviousTaxYear = mdblWeeklySMPPreviousTaxYear
        End Get
        Set(ByVal Value As Double)
            mdblWeeklySMPPreviousTaxYear = Value
        End Set
    End Property

    ''' <summary>
    ''' A Long with no range check, so a count of 0 or a negative count is stored as it comes; it
    ''' reads 0 until set.
    ''' </summary>
    Public Property WeeksInPreviousTaxYear() As Long
        Get
            WeeksInPreviousTaxYear = mlngWeeksInPreviousTaxYear
        End Get
        Set(ByVal Value As Long)
            mlngWeeksInPreviousTaxYear = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads Date.MinValue until assigned; the setter does not move the date to any particular day
    ''' of the week.
    ''' </summary>
    Public Property QualifyingWeek() As Date
        Get
            QualifyingWeek = mdtmQualifyingWeek
        End Get
        Set(ByVal Value As Date)
            mdtmQualifyingWeek = Value
        End Set
    End Property

    Public Property ShowActiveEmployees() As Boolean
        Get
            ShowActiveEmployees = mblnShowActiveEmployees
        End Get
        Set(ByVal Value As Boolean)
            mblnShowActiveEmployees = Value
        End Set
    End Property

    Public Property HMRCPaymentsExport() As Boolean
        Get
            HMRCPaymentsExport = mblnHMRCPaymentsExport
        End Get
        Set(ByVal Value As Boolean)
            mblnHMRCPaymentsExport = Value
        End Set
    End Property

    Public Property SageJournal() As Boolean
        Get
            SageJournal = mblnSageJournal
        End Get
        Set(ByVal Value As Boolean)
            mblnSageJournal = Value
        End Set
    End Property

    ''' <summary>
    ''' A separate flag from DueDate: assigning DueDate does not turn this on, and turning this on
    ''' does not change DueDate.
    ''' </summary>
    Public Property OverrideDate() As Boolean
        Get
            OverrideDate = mblnOverrideDate
        End Get
        Set(ByVal Value As Boolean)
            mblnOverrideDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads Date.MinValue until set, whatever OverrideDate holds.
    ''' </summary>
    Public Property DueDate() As Date
        Get
            DueDate = mdatDueDate
        End Get
        Set(ByVal Value As Date)
            mdatDueDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of QuarterlyTaxReportFirst; neither setter clears the other, so both can be True
    ''' together.
    ''' </summary>
    Public Property QuarterlyTaxReportSecond() As Boolean
        Get
            QuarterlyTaxReportSecond = mblnQuarterlyTaxReportSecond
        End Get
        Set(ByVal Value As Boolean)
            mblnQuarterlyTaxReportSecond = Value
        End Set
    End Property

    Public Property QuarterlyTaxReportFirst() As Boolean
        Get
            QuarterlyTaxReportFirst = mblnQuarterlyTaxReportFirst
        End Get
        Set(ByVal Value As Boolean)
            mblnQuarterlyTaxReportFirst = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of SubmitRTI; setting SubmitRTI True does not also set this flag.
    ''' </summary>
    Public Property CreateRTIXML() As Boolean
        Get
            CreateRTIXML = mblnCreateRTIXML
        End Get
        Set(ByVal Value As Boolean)
            mblnCreateRTIXML = Value
        End Set
    End Property

    Public Property SubmitRTI() As Boolean
        Get
            SubmitRTI = mblnSubmitRTI
        End Get
        Set(ByVal Value As Boolean)
            mblnSubmitRTI = Value
        End Set
    End Property

    Public Property AllCompaniesNoPageThrow() As Boolean
        Get
            AllCompaniesNoPageThrow = mblnAllCompaniesNoPageThrow
        End Get
        Set(ByVal Value As Boolean)
            mblnAllCompaniesNoPageThrow = Value
        End Set
    End Property

    Public Property TotalsOnly() As Boolean
        Get
            TotalsOnly = mblnTotalsOnly
        End Get
        Set(ByVal Value As Boolean)
            mblnTotalsOnly = Value
        End Set
    End Property


    ''' <summary>
    ''' Reads the Object field back as a Boolean. A field that is still Nothing converts to False,
    ''' and a write boxes the Boolean again.
    ''' </summary>
    Public Property NewPagePerCompany() As Boolean
        Get
            NewPagePerCompany = mblnNewPagePerCompany
        End Get
        Set(ByVal Value As Boolean)
            mblnNewPagePerCompany = Value
        End Set
    End Property

    Public Property RunSilently() As Boolean
        Get
            RunSilently = mblnRunSilently
        End Get
        Set(ByVal Value As Boolean)
            mblnRunSilently = Value
        End Set
    End Property

    Public Property eDocPrinterPDFPro() As Boolean
        Get
            eDocPrinterPDFPro = mblneDocPrinterPDFPro
        End Get
        Set(ByVal Value As Boolean)
            mblneDocPrinterPDFPro = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, so leading zeros and non-digit characters in the value survive unchanged.
    ''' </summary>
    Public Property SubmissionNo() As String
        Get
            SubmissionNo = mstrSubmissionNo
        End Get
        Set(ByVal Value As String)
            mstrSubmissionNo = Value
        End Set
    End Property

    Public Property SSRS() As Boolean
        Get
            SSRS = mblnSSRS
        End Get
        Set(ByVal Value As Boolean)
            mblnSSRS = Value
        End Set
    End Property

    Public Property PDV() As Boolean
        Get
            PDV = mblnPDV
        End Get
        Set(ByVal Value As Boolean)
            mblnPDV = Value
        End Set
    End Property

    Public Property EmployeeUpdate() As Boolean
        Get
            EmployeeUpdate = mblnEmployeeUpdate
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeeUpdate = Value
        End Set
    End Property

    Public Property SSPNI() As Boolean
        Get
            SSPNI = mblnSSPNI
        End Get
        Set(ByVal Value As Boolean)
            mblnSSPNI = Value
        End Set
    End Property

    Public Property ExportGalraliaStatutory() As Boolean
        Get
            ExportGalraliaStatutory = mblnExportGalraliaStatutory
        End Get
        Set(ByVal Value As Boolean)
            mblnExportGalraliaStatutory = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes a qgNatwestPaymentType value through unchanged; until set it reads as the enum value
    ''' whose number is 0.
    ''' </summary>
    Public Property NatwestPaymentType() As modEnums.qgNatwestPaymentType
        Get
            NatwestPaymentType = mlngNatwestPaymentType
        End Get
        Set(ByVal Value As modEnums.qgNatwestPaymentType)
            mlngNatwestPaymentType = Value
        End Set
    End Property

    Public Property TemplateRef() As String
        Get
            TemplateRef = mstrTemplateRef
        End Get
        Set(ByVal Value As String)
            mstrTemplateRef = Value
        End Set
    End Property

    Public Property GlobalIRRem() As Boolean
        Get
            GlobalIRRem = mblnGlobalIRRem
        End Get
        Set(ByVal Value As Boolean)
            mblnGlobalIRRem = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer outside, qgP45Part1 inside. Any Integer is accepted and cast to the enum with no
    ''' check that it names a defined member, and a read returns the number that was stored.
    ''' </summary>
    Public Property P45Part1Type() As Integer
        Get
            P45Part1Type = mintP45Part1Type
        End Get
        Set(ByVal Value As Integer)
            mintP45Part1Type = Value
        End Set
    End Property

    Public Property Reference() As String
        Get
            Reference = mstrReference
        End Get
        Set(ByVal Value As String)
            mstrReference = Value
        End Set
    End Property

    ''' <summary>
    ''' SequenceNumber and SectionNumber are separate Integers with no link between them; both read
    ''' 0 until set.
    ''' </summary>
    Public Property SequenceNumber() As Integer
        Get
            SequenceNumber = mlngSequenceNumber
        End Get
        Set(ByVal Value As Integer)
            mlngSequenceNumber = Value
        End Set
    End Property

    Public Property SectionNumber() As Integer
        Get
            SectionNumber = mlngSectionNumber
        End Get
        Set(ByVal Value As Integer)
            mlngSectionNumber = Value
        End Set
    End Property

    Public Property EmployeeEmail() As Boolean
        Get
            EmployeeEmail = mblnEmployeeEmail
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeeEmail = Value
        End Set
    End Property

    Public Property CompanyEmail() As Boolean
        Get
            CompanyEmail = mblnCompanyEmail
        End Get
        Set(ByVal Value As Boolean)
            mblnCompanyEmail = Value
        End Set
    End Property

    Public Property NoEmails() As Boolean
        Get
            NoEmails = mblnNoEmails
        End Get
        Set(ByVal Value As Boolean)
            mblnNoEmails = Value
        End Set
    End Property

    ''' <summary>
    ''' One of several email flags that are kept apart; nothing here makes WithEmails and NoEmails
    ''' mutually exclusive.
    ''' </summary>
    Public Property WithEmails() As Boolean
        Get
            WithEmails = mblnWithEmails
        End Get
        Set(ByVal Value As Boolean)
            mblnWithEmails = Value
        End Set
    End Property

    ''' <summary>
    ''' Upper bound of the received-date range. It and ReceivedDateFrom are separate Dates with no
    ''' ordering check, and each reads Date.MinValue until set.
    ''' </summary>
    Public Property ReceivedDateTo() As Date
        Get
            ReceivedDateTo = mdatReceivedDateTo
        End Get
        Set(ByVal Value As Date)
            mdatReceivedDateTo = Value
        End Set
    End Property

    Public Property ReceivedDateFrom() As Date
        Get
            ReceivedDateFrom = mdatReceivedDateFrom
        End Get
        Set(ByVal Value As Date)
            mdatReceivedDateFrom = Value
        End Set
    End Property

    ''' <summary>
    ''' Upper bound of the leaving-date range, independent of LeftDateFrom; a From later than the To
    ''' is stored without complaint.
    ''' </summary>
    Public Property LeftDateTo() As Date
        Get
            LeftDateTo = mdatLeftDateTo
        End Get
        Set(ByVal Value As Date)
            mdatLeftDateTo = Value
        End Set
    End Property

    Public Property LeftDateFrom() As Date
        Get
            LeftDateFrom = mdatLeftDateFrom
        End Get
        Set(ByVal Value As Date)
            mdatLeftDateFrom = Value
        End Set
    End Property

    Public Property DeclarationP46() As Boolean
        Get
            DeclarationP46 = mblnDeclarationP46
        End Get
        Set(ByVal Value As Boolean)
            mblnDeclarationP46 = Value
        End Set
    End Property

    Public Property ExceptionReport() As Boolean
        Get
            ExceptionReport = mblnExceptionReport
        End Get
        Set(ByVal Value As Boolean)
            mblnExceptionReport = Value
        End Set
    End Property

    ''' <summary>
    ''' A String, so nothing here limits it to one character or to any set of letters.
    ''' </summary>
    Public Property NICodeLetter() As String
        Get
            NICodeLetter = mstrNICodeLetter
        End Get
        Set(ByVal Value As String)
            mstrNICodeLetter = Value
        End Set
    End Property

    ''' <summary>
    ''' A Double stored exactly as given. It is not linked to NetToGross, which has to be set
    ''' separately to say how the amount is treated.
    ''' </summary>
    Public Property PayAmount() As Double
        Get
            PayAmount = mdblPayAmount
        End Get
        Set(ByVal Value As Double)
            mdblPayAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes a qgCalculationTypeEnum value through unchanged; unset, it reads as the enum value
    ''' whose number is 0.
    ''' </summary>
    Public Property NetToGross() As modEnums.qgCalculationTypeEnum
        Get
            NetToGross = mlngNetToGross
        End Get
        Set(ByVal Value As modEnums.qgCalculationTypeEnum)
            mlngNetToGross = Value
        End Set
    End Property

    Public Property PayAndBill() As Boolean
        Get
            PayAndBill = mblnPayAndBill
        End Get
        Set(ByVal Value As Boolean)
            mblnPayAndBill = Value
        End Set
    End Property

    ''' <summary>
    ''' An Integer, so the largest starting number it can hold is 2,147,483,647; it reads 0 until
    ''' set.
    ''' </summary>
    Public Property FirstChequeNumber() As Integer
        Get
            FirstChequeNumber = mlngFirstChequeNumber
        End Get
        Set(ByVal Value As Integer)
            mlngFirstChequeNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes the Double through unchanged; see mdblSubcontractorUTR for what a Double can and
    ''' cannot keep.
    ''' </summary>
    Public Property SubcontractorUTR() As Double
        Get
            SubcontractorUTR = mdblSubcontractorUTR
        End Get
        Set(ByVal Value As Double)
            mdblSubcontractorUTR = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of CompanyCount and GlobalReport; setting this flag does not change the count or
    ''' the other flag.
    ''' </summary>
    Public Property MultiCompany() As Boolean
        Get
            MultiCompany = mblnMultiCompany
        End Get
        Set(ByVal Value As Boolean)
            mblnMultiCompany = Value
        End Set
    End Property


    ''' <summary>
    ''' Set by callers, not counted from CompanyArray or MultipleCompanies, so it can differ from
    ''' the number of companies named there.
    ''' </summary>
    Public Property CompanyCount() As Integer
        Get
            CompanyCount = mlngCompanyCount
        End Get
        Set(ByVal Value As Integer)
            mlngCompanyCount = Value
        End Set
    End Property

    Public Property PayPeriodDetails() As Boolean
        Get
            PayPeriodDetails = mblnPayPeriodDetails
        End Get
        Set(ByVal Value As Boolean)
            mblnPayPeriodDetails = Value
        End Set
    End Property


    Public Property FBIResponse() As String
        Get
            FBIResponse = mstrFBIResponse
        End Get
        Set(ByVal Value As String)
            mstrFBIResponse = Value
        End Set
    End Property

    ''' <summary>
    ''' An Integer with no range check; any value, including 0 or a negative one, is stored.
    ''' </summary>
    Public Property TaxCodeSelection() As Integer
        Get
            TaxCodeSelection = mlngTaxCodeSelection
        End Get
        Set(ByVal Value As Integer)
            mlngTaxCodeSelection = Value
        End Set
    End Property

    Public Property CTCodeOnly() As Boolean
        Get
            CTCodeOnly = mblnCTCodeOnly
        End Get
        Set(ByVal Value As Boolean)
            mblnCTCodeOnly = Value
        End Set
    End Property


    Public Property ShowAddresses() As Boolean
        Get
            ShowAddresses = mblnShowAddresses
        End Get
        Set(ByVal Value As Boolean)
            mblnShowAddresses = Value
        End Set
    End Property

    Public Property Summary() As Boolean
        Get
            Summary = mblnSummary
        End Get
        Set(ByVal Value As Boolean)
            mblnSummary = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes a qgP45P46Status value through unchanged, with no check that it is a defined member.
    ''' </summary>
    Public Property Status() As modEnums.qgP45P46Status
        Get
            Status = mlngStatus
        End Get
        Set(ByVal Value As modEnums.qgP45P46Status)
            mlngStatus = Value
        End Set
    End Property


    Public Property FBIReport() As Boolean
        Get
            FBIReport = mblnFBIReport
        End Get
        Set(ByVal Value As Boolean)
            mblnFBIReport = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds one String, not an array; nothing in this class splits it or checks it against
    ''' MultipleCompanies.
    ''' </summary>
    Public Property CompanyArray() As String
        Get
            CompanyArray = mstrCompanyArray
        End Get
        Set(ByVal Value As String)
            mstrCompanyArray = Value
        End Set
    End Property

    Public Property ExcludeEmails() As Boolean
        Get
            ExcludeEmails = mblnExcludeEmails
        End Get
        Set(ByVal Value As Boolean)
            mblnExcludeEmails = Value
        End Set
    End Property

    Public Property FKSection() As Integer
        Get
            FKSection = mlngFKSection
        End Get
        Set(ByVal Value As Integer)
            'Build 232
            mlngFKSection = Value
        End Set
    End Property


    Public Property ShowSPP() As Boolean
        Get
            ShowSPP = mblnShowSPP
        End Get
        Set(ByVal Value As Boolean)
            mblnShowSPP = Value
        End Set

    End Property

    Public Property ShowSAP() As Boolean
        Get
            ShowSAP = mblnShowSAP
        End Get
        Set(ByVal Value As Boolean)
            mblnShowSAP = Value
        End Set
    End Property

    Public Property ShowShPP() As Boolean
        Get
            ShowShPP = mblnShowShPP
        End Get
        Set(ByVal Value As Boolean)
            mblnShowShPP = Value
        End Set
    End Property

    Public Property CSVEmpImport() As Boolean
        Get
            CSVEmpImport = mblnCSVEmpImport
        End Get
        Set(ByVal Value As Boolean)
            mblnCSVEmpImport = Value
        End Set
    End Property
    'Build 190
    Public Property JoinDateTo() As Date
        Get
            JoinDateTo = mdatJoinDateTo
        End Get
        Set(ByVal Value As Date)
            mdatJoinDateTo = Value
        End Set
    End Property

    ''' <summary>
    ''' Lower bound of the join-date range, independent of JoinDateTo; both read Date.MinValue until
    ''' set, and no ordering is enforced.
    ''' </summary>
    Public Property JoinDateFrom() As Date
        Get
            JoinDateFrom = mdatJoinDateFrom
        End Get
        Set(ByVal Value As Date)
            mdatJoinDateFrom = Value
        End Set
    End Property

    ''' <summary>
    ''' A single Date separate from the join, leaving and received ranges; it reads Date.MinValue
    ''' until set.
    ''' </summary>
    Public Property SelectionDate() As Date
        Get
            SelectionDate = mdatSelectionDate
        End Get
        Set(ByVal Value As Date)
            mdatSelectionDate = Value
        End Set
    End Property

    Public Property AuditProcessing() As Boolean
        Get
            AuditProcessing = mblnAuditProcessing
        End Get
        Set(ByVal Value As Boolean)
            mblnAuditProcessing = Value
        End Set
    End Property

    Public Property IncAlreadyPrinted() As Boolean
        Get
            IncAlreadyPrinted = mblnIncAlreadyPrinted
        End Get
        Set(ByVal Value As Boolean)
            mblnIncAlreadyPrinted = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored verbatim: this class neither checks the text nor changes it before handing it back.
    ''' </summary>
    Public Property WhereSQL() As String
        Get
            WhereSQL = mstrWhereSQL
        End Get
        Set(ByVal Value As String)
            mstrWhereSQL = Value
        End Set
    End Property

    ''' <summary>
    ''' Text kept apart from CompanyArray and EmpAllowanceCompanies; none of the three setters
    ''' copies into the others.
    ''' </summary>
    Public Property MultipleCompanies() As String
        Get
            MultipleCompanies = mstrMultipleCompanies
        End Get
        Set(ByVal Value As String)
            mstrMultipleCompanies = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of MultiCompany and CompanyCount; setting it does not fill either.
    ''' </summary>
    Public Property GlobalReport() As Boolean
        Get
            GlobalReport = mblnGlobalReport
        End Get
        Set(ByVal Value As Boolean)
            mblnGlobalReport = Value
        End Set
    End Property

    Public Property SuppressEmployees() As Boolean
        Get
            SuppressEmployees = mblnSuppressEmployees
        End Get
        Set(ByVal Value As Boolean)
            mblnSuppressEmployees = Value
        End Set
    End Property

    ''' <summary>
    ''' Each absence-type flag is a separate Boolean. None of their setters clears another, so any
    ''' mix of absence types can be selected, and all read False until set.
    ''' </summary>
    Public Property AbsenceHoliday() As Boolean
        Get
            AbsenceHoliday = mblnAbsenceHoliday
        End Get
        Set(ByVal Value As Boolean)
            'Build 176
            mblnAbsenceHoliday = Value
        End Set
    End Property

    Public Property AbsencePaternity() As Boolean
        Get
            AbsencePaternity = mblnAbsencePaternity
        End Get
        Set(ByVal Value As Boolean)
            'Build 176
            mblnAbsencePaternity = Value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same rule as the other absence flags: False until set, and independent of every
    ''' other absence flag.
    ''' </summary>
    Public Property AbsenceSharedParentalLeave() As Boolean
        Get
            AbsenceSharedParentalLeave = mblnAbsenceSharedParentalLeave
        End Get
        Set(ByVal Value As Boolean)
            mblnAbsenceSharedParentalLeave = Value
        End Set
    End Property

    Public Property AbsenceMaternity() As Boolean
        Get
            AbsenceMaternity = mblnAbsenceMaternity
        End Get
        Set(ByVal Value As Boolean)
            'Build 176
            mblnAbsenceMaternity = Value
        End Set
    End Property

    Public Property AbsenceAdoption() As Boolean
        Get
            AbsenceAdoption = mblnAbsenceAdoption
        End Get
        Set(ByVal Value As Boolean)
            'Build 176
            mblnAbsenceAdoption = Value
        End Set
    End Property

    Public Property AbsenceSick() As Boolean
        Get
            AbsenceSick = mblnAbsenceSick
        End Get
        Set(ByVal Value As Boolean)
            'Build 176
            mblnAbsenceSick = Value
        End Set
    End Property

    Public Property AbsenceUnauthorised() As Boolean
        Get
            AbsenceUnauthorised = mblnAbsenceUnauthorised
        End Get
        Set(ByVal Value As Boolean)
            'Build 176
            mblnAbsenceUnauthorised = Value
        End Set
    End Property


    Public Property AbsenceAuthorised() As Boolean
        Get
            AbsenceAuthorised = mblnAbsenceAuthorised
        End Get
        Set(ByVal Value As Boolean)
            'Build 176
            mblnAbsenceAuthorised = Value
        End Set
    End Property


    ''' <summary>
    ''' An Integer key stored as given and 0 until set; nothing here checks that it refers to an
    ''' existing record.
    ''' </summary>
    Public Property FKPay() As Integer
        Get
            FKPay = mlngFKPay
        End Get
        Set(ByVal Value As Integer)
            'Build 176
            mlngFKPay = Value
        End Set
    End Property


    Public Property SuppressSuperceded() As Boolean
        Get
            SuppressSuperceded = mblnSuppressSuperceded
        End Get
        Set(ByVal Value As Boolean)
            'build 152
            mblnSuppressSuperceded = Value
        End Set
    End Property


    ''' <summary>
    ''' Held as unparsed text. The setter stores it whatever SuppressSuperceded holds, so a reader
    ''' has to check that flag itself.
    ''' </summary>
    Public Property ProcessingDate() As String
        Get
            ProcessingDate = mstrProcessingDate
        End Get
        Set(ByVal Value As String)
            'new field, only applicable if blnSuppressSuperceded = true
            mstrProcessingDate = Value
        End Set
    End Property


    Public Property DisablePayFreq() As Boolean
        Get
            DisablePayFreq = mblnDisablePayFreq
        End Get
        Set(ByVal Value As Boolean)
            'Build 152 - new field
            mblnDisablePayFreq = Value
        End Set
    End Property


    Public Property DummyReport() As Boolean
        Get
            DummyReport = mblnDummyReport
        End Get
        Set(ByVal Value As Boolean)
            mblnDummyReport = Value
        End Set
    End Property

    Public Property DivisionFrom() As String
        Get
            DivisionFrom = mstrDivisionFrom
        End Get
        Set(ByVal Value As String)
            'Build 145 - avoid alteration of mlngPKDivision
            mstrDivisionFrom = Value
        End Set
    End Property

    ''' <summary>
    ''' The From and To bounds for division, department and location are six separate Strings. None
    ''' of their setters touches another bound or PKDivision, PKDepartment or PKLocation, and no
    ''' ordering between a From and its To is checked.
    ''' </summary>
    Public Property DepartmentFrom() As String
        Get
            DepartmentFrom = mstrDepartmentFrom
        End Get
        Set(ByVal Value As String)
            mstrDepartmentFrom = Value
        End Set
    End Property

    Public Property LocationFrom() As String
        Get
            LocationFrom = mstrLocationFrom
        End Get
        Set(ByVal Value As String)
            mstrLocationFrom = Value
        End Set
    End Property


    Public Property DivisionTo() As String
        Get
            DivisionTo = mstrDivisionTo
        End Get
        Set(ByVal Value As String)
            mstrDivisionTo = Value
        End Set
    End Property

    Public Property DepartmentTo() As String
        Get
            DepartmentTo = mstrDepartmentTo
        End Get
        Set(ByVal Value As String)
            mstrDepartmentTo = Value
        End Set
    End Property

    Public Property LocationTo() As String
        Get
            LocationTo = mstrLocationTo
        End Get
        Set(ByVal Value As String)
            mstrLocationTo = Value
        End Set
    End Property


    ''' <summary>
    ''' An Integer that reads 0 until set; this class does not pair it with an upper bound.
    ''' </summary>
    Public Property BatchCode() As Integer
        Get
            BatchCode = mlngBatchCode
        End Get
        Set(ByVal Value As Integer)
            'Build 145 new field
            '(acts as starting selection value for PKPAYBATCH)
            mlngBatchCode = Value
        End Set
    End Property

    Public Property PrintPreview() As Boolean
        Get
            PrintPreview = mblnPrintPreview
        End Get
        Set(ByVal Value As Boolean)
            'Build 144 - new field
            mblnPrintPreview = Value
        End Set
    End Property


    ''' <summary>
    ''' PKLocation, PKDepartment and PKDivision are plain Integer pass-throughs. Unlike the GroupBy
    ''' properties, their getters do not call IsNumericNet.
    ''' </summary>
    Public Property PKLocation() As Integer
        Get
            PKLocation = mlngPKLocation
        End Get
        Set(ByVal Value As Integer)
            mlngPKLocation = Value
        End Set
    End Property


    Public Property PKDepartment() As Integer
        Get
            PKDepartment = mlngPKDepartment
        End Get
        Set(ByVal Value As Integer)
            mlngPKDepartment = Value
        End Set
    End Property


    Public Property PKDivision() As Integer
        Get
            PKDivision = mlngPKDivision
        End Get
        Set(ByVal Value As Integer)
            mlngPKDivision = Value
        End Set
    End Property

    Public Property SelectAllAdditionDeductions() As Boolean
        Get
            SelectAllAdditionDeductions = mblnSelectAllAdditionDeductions
        End Get
        Set(ByVal Value As Boolean)
            'Build 157 - deprecated
            mblnSelectAllAdditionDeductions = Value
        End Set
    End Property

    Public Property ShowBasicPay() As Boolean
        Get
            ShowBasicPay = mblnShowBasicPay
        End Get
        Set(ByVal Value As Boolean)
            'Build 157 - deprecated - left for POST12A payslip reports only
            mblnShowBasicPay = Value
        End Set
    End Property

    Public Property ShowSSP() As Boolean
        Get
            ShowSSP = mblnShowSSP
        End Get
        Set(ByVal Value As Boolean)
            'Build 157 - deprecated
            mblnShowSSP = Value
        End Set
    End Property

    Public Property ShowSMP() As Boolean
        Get
            ShowSMP = mblnShowSMP
        End Get
        Set(ByVal Value As Boolean)
            'Build 157 - deprecated
            mblnShowSMP = Value
        End Set
    End Property

    Public Property ShowStudentLoans() As Boolean
        Get
            ShowStudentLoans = mblnShowStudentLoans
        End Get
        Set(ByVal Value As Boolean)
            'Build 157 - deprecated
            mblnShowStudentLoans = Value
        End Set
    End Property

    Public Property ShowASPP() As Boolean
        Get
            ShowASPP = mblnShowASPP
        End Get
        Set(ByVal Value As Boolean)
            'Build 157 - deprecated
            mblnShowASPP = Value
        End Set
    End Property

    Public Property ShowTaxCredits() As Boolean
        Get
            ShowTaxCredits = mblnShowTaxCredits
        End Get
        Set(ByVal Value As Boolean)
            'Build 157  - deprecated - left for POST12A payslip reports only
            mblnShowTaxCredits = Value
        End Set
    End Property

    Public Property PrintFromCalculation() As Boolean
        Get
            PrintFromCalculation = mblnPrintFromCalculation
        End Get
        Set(ByVal Value As Boolean)
            mblnPrintFromCalculation = Value
        End Set
    End Property


    ''' <summary>
    ''' An Integer with no range check, so 0 (the unset value) and negative sizes are stored as
    ''' given.
    ''' </summary>
    Public Property FontSize() As Integer
        Get
            FontSize = mlngFontSize
        End Get
        Set(ByVal Value As Integer)
            mlngFontSize = Value
        End Set
    End Property


    ''' <summary>
    ''' Stored as text and handed back unparsed; nothing here checks it against PKAddDed.
    ''' </summary>
    Public Property PKLUAEO() As String
        Get
            PKLUAEO = mstrPKLUAEO
        End Get
        Set(ByVal Value As String)
            mstrPKLUAEO = Value
        End Set
    End Property


    ''' <summary>
    ''' Text passed through unchanged; it reads Nothing until set.
    ''' </summary>
    Public Property PKAddDed() As String
        Get
            PKAddDed = mstrPKAddDed
        End Get
        Set(ByVal Value As String)
            mstrPKAddDed = Value
        End Set
    End Property

    ''' <summary>
    ''' Message text stored verbatim, with no length limit applied here.
    ''' </summary>
    Public Property PayslipMessage() As String
        Get
            PayslipMessage = mstrPayslipMessage
        End Get
        Set(ByVal Value As String)
            mstrPayslipMessage = Value
        End Set
    End Property

    Public Property TranCode() As String
        Get
            TranCode = mstrTranCode
        End Get
        Set(ByVal Value As String)
            mstrTranCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Dates in this group are Strings: nothing here parses them, so their format is whatever the
    ''' caller supplies.
    ''' </summary>
    Public Property GiroDate() As String
        Get
            GiroDate = mstrGiroDate
        End Get
        Set(ByVal Value As String)
            mstrGiroDate = Value
        End Set
    End Property



    ''' <summary>
    ''' Held as text, like DateTo; a From later than the To, or text that is not a date, is stored
    ''' without complaint.
    ''' </summary>
    Public Property DateFrom() As String
        Get
            DateFrom = mstrDateFrom
        End Get
        Set(ByVal Value As String)
            mstrDateFrom = Value
        End Set
    End Property


    Public Property DateTo() As String
        Get
            DateTo = mstrDateTo
        End Get
        Set(ByVal Value As String)
            mstrDateTo = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, so nothing here checks its format or that it is consistent with TaxPeriodStart
    ''' and TaxPeriodEnd.
    ''' </summary>
    Public Property TaxYear() As String
        Get
            TaxYear = mstrTaxYear
        End Get
        Set(ByVal Value As String)
            mstrTaxYear = Value
        End Set
    End Property

    Public Property NoFields() As Boolean
        Get
            NoFields = mbNoFields
        End Get
        Set(ByVal Value As Boolean)
            mbNoFields = Value
        End Set
    End Property


    'Build 122
    Public Property ReportMode() As Integer
        Get
            ' The String field is passed to IsNumericNet. Only when that accepts it is the text
            ' converted to Integer and returned; otherwise the getter's implicit return value
            ' stays 0. For example, after ReportMode = 5 the field holds "5", and an accepted
            ' check gives 5 back.
            If IsNumericNet(mlngReportMode) Then
                ReportMode = mlngReportMode
            End If
        End Get
        Set(ByVal Value As Integer)
            ' The Integer is turned into text here, so writing 5 stores "5"; this is the only
            ' place the field is assigned.
            mlngReportMode = Value
        End Set
    End Property

    Public Property NINO() As String
        Get
            NINO = mstrNINO
        End Get
        Set(ByVal Value As String)
            mstrNINO = Value
        End Set
    End Property

    ''' <summary>
    ''' The three GroupByLvl strings are independent of each other and of the Integer
    ''' GroupByDivision, GroupByDepartment and GroupByLocation properties; setting one updates none
    ''' of the others.
    ''' </summary>
    Public Property GroupByLvl3() As String
        Get
            GroupByLvl3 = mstrGroupByLvl3
        End Get
        Set(ByVal Value As String)
            mstrGroupByLvl3 = Value
        End Set
    End Property

    Public Property GroupByLvl2() As String
        Get
            GroupByLvl2 = mstrGroupByLvl2
        End Get
        Set(ByVal Value As String)
            mstrGroupByLvl2 = Value
        End Set
    End Property

    Public Property GroupByLvl1() As String
        Get
            GroupByLvl1 = mstrGroupByLvl1
        End Get
        Set(ByVal Value As String)
            mstrGroupByLvl1 = Value
        End Set
    End Property

    Public Property DoNotPrintBoxes() As Boolean
        Get
            DoNotPrintBoxes = mblnDoNotPrintBoxes
        End Get
        Set(ByVal Value As Boolean)
            mblnDoNotPrintBoxes = Value
        End Set
    End Property


    ''' <summary>
    ''' Text stored as given and Nothing until set.
    ''' </summary>
    Public Property SelectionCode() As String
        Get
            SelectionCode = mstrSelectionCode
        End Get
        Set(ByVal Value As String)
            mstrSelectionCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of EmployeeId: setting either one leaves the other unchanged, so the two can
    ''' refer to different people.
    ''' </summary>
    Public Property EmployeeName() As String
        Get
            EmployeeName = mstrEmployeeName
        End Get
        Set(ByVal Value As String)
            mstrEmployeeName = Value
        End Set
    End Property

    Public Property EmployeeId() As Integer
        Get
            ' The stored Integer goes through IsNumericNet. When that returns True the value is
            ' returned as it is; otherwise the getter returns 0, the default of its implicit
            ' return value.
            If IsNumericNet(mlngEmployeeId) Then
                EmployeeId = mlngEmployeeId
            End If
        End Get
        Set(ByVal Value As Integer)
            mlngEmployeeId = Value
        End Set
    End Property

    Public Property Export() As Boolean
        Get
            Export = mbExport
        End Get
        Set(ByVal Value As Boolean)
            mbExport = Value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same guarded pattern: the stored Integer is returned only if IsNumericNet
    ''' accepts it, and otherwise 0.
    ''' </summary>
    Public Property ReportId() As Integer
        Get
            If IsNumericNet(mlngReportId) Then
                ReportId = mlngReportId
            End If
        End Get
        Set(ByVal Value As Integer)
            mlngReportId = Value
        End Set
    End Property

    Public Property CompanyId() As Integer
        Get
            ' Runs IsNumericNet on the stored text before converting it. After CompanyId = 42 the
            ' field holds "42", and an accepted check returns 42; a rejected one returns 0.
            If IsNumericNet(mlngCompanyId) Then
                CompanyId = mlngCompanyId
            End If
        End Get
        Set(ByVal Value As Integer)
            ' The Integer becomes its text form here, for example 42 becomes "42"; this is the
            ' field's only writer.
            mlngCompanyId = Value
        End Set
    End Property

    ''' <summary>
    ''' The three GroupBy getters below share one rule: the Integer is returned only when
    ''' IsNumericNet accepts it, and otherwise the getter falls back to 0.
    ''' </summary>
    Public Property GroupByLocation() As Integer
        Get
            If IsNumericNet(mlngGroupByLocation) Then
                GroupByLocation = mlngGroupByLocation
            End If
        End Get
        Set(ByVal Value As Integer)
            mlngGroupByLocation = Value
        End Set
    End Property

    Public Property GroupByDepartment() As Integer
        Get
            If IsNumericNet(mlngGroupByDepartment) Then
                GroupByDepartment = mlngGroupByDepartment
            End If
        End Get
        Set(ByVal Value As Integer)
            mlngGroupByDepartment = Value
        End Set
    End Property

    Public Property GroupByDivision() As Integer
        Get
            If IsNumericNet(mlngGroupByDivision) Then
                GroupByDivision = mlngGroupByDivision
            End If

        End Get
        Set(ByVal Value As Integer)
            mlngGroupByDivision = Value
        End Set
    End Property

    Public Property IncLeavers() As Boolean
        Get
            IncLeavers = mbIncLeavers
        End Get
        Set(ByVal Value As Boolean)
            mbIncLeavers = Value
        End Set
    End Property


    ''' <summary>
    ''' Returned through the IsNumericNet guard, or 0 when it is rejected. It is not compared with
    ''' TaxPeriodStart, so an end below the start reads back unchanged.
    ''' </summary>
    Public Property TaxPeriodEnd() As Integer
        Get
            If IsNumericNet(mlngTaxPeriodEnd) Then
                TaxPeriodEnd = mlngTaxPeriodEnd
            End If
        End Get
        Set(ByVal Value As Integer)
            mlngTaxPeriodEnd = Value
        End Set
    End Property


    ''' <summary>
    ''' Guarded by IsNumericNet like TaxPeriodEnd. For example, a stored 3 comes back as 3 when
    ''' accepted; otherwise the implicit return value stays 0.
    ''' </summary>
    Public Property TaxPeriodStart() As Integer
        Get
            If IsNumericNet(mlngTaxPeriodStart) Then
                TaxPeriodStart = mlngTaxPeriodStart
            End If
        End Get
        Set(ByVal Value As Integer)
            mlngTaxPeriodStart = Value
        End Set
    End Property

    Public Property ReportName() As String
        Get
            ReportName = mstrReportName
        End Get
        Set(ByVal Value As String)
            mstrReportName = Value
        End Set
    End Property

    ''' <summary>
    ''' Text stored as given; it is unrelated to DisablePayFreq, which is a separate flag that does
    ''' not clear or check this value.
    ''' </summary>
    Public Property PayFrequency() As String
        Get
            PayFrequency = mstrPayFrequency
        End Get
        Set(ByVal Value As String)
            mstrPayFrequency = Value
        End Set
    End Property


    ''' <summary>
    ''' Independent of CompanyId; setting the id does not look up or change the name.
    ''' </summary>
    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(ByVal Value As String)
            mstrCompanyName = Value
        End Set
    End Property

    ''' <summary>
    ''' A flag separate from AutomatedReportAction; neither setter changes the other.
    ''' </summary>
    Public Property AutomatedReports() As Boolean
        Get
            AutomatedReports = mblnAutomatedReports
        End Get
        Set(ByVal Value As Boolean)
            mblnAutomatedReports = Value
        End Set
    End Property

    ''' <summary>
    ''' An Integer stored with no range or enum check; RTIActionAfterP32Report below follows the
    ''' same rule.
    ''' </summary>
    Public Property RTIActionAfterPayslip() As Integer
        Get
            RTIActionAfterPayslip = mlngRTIActionAfterPayslip
        End Get
        Set(ByVal Value As Integer)
            mlngRTIActionAfterPayslip = Value
        End Set
    End Property

    Public Property RTIActionAfterP32Report() As Integer
        Get
            RTIActionAfterP32Report = mlngRTIActionAfterP32Report
        End Get
        Set(ByVal Value As Integer)
            mlngRTIActionAfterP32Report = Value
        End Set
    End Property

    Public Property IncludeAPACS18SUN() As Boolean
        Get
            IncludeAPACS18SUN = mblnIncludeAPACS18SUN
        End Get
        Set(ByVal Value As Boolean)
            mblnIncludeAPACS18SUN = Value
        End Set
    End Property

    Public Property PKInvoice() As Integer
        Get
            ' Returned through the IsNumericNet guard; when the check fails the getter returns 0.
            If IsNumericNet(mlngPKInvoice) Then
                PKInvoice = mlngPKInvoice
            End If
        End Get
        Set(ByVal Value As Integer)
            mlngPKInvoice = Value
        End Set
    End Property

    ' The data set the report run hands back.

    Public Property dsDatset() As DataSet
        Get
            ' Returns the same DataSet reference that was assigned, not a copy, so table changes
            ' made by one holder are seen by every other. It is Nothing until set.
            Return mdsDatset
        End Get
        Set(ByVal Value As DataSet)
            mdsDatset = Value
        End Set
    End Property
    ''' <summary>
    ''' The backing field is declared after its property; Visual Basic does not depend on member
    ''' order within a class.
    ''' </summary>
    Private mdsDatset As DataSet

End Class
