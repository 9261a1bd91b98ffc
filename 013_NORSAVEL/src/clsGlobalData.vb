' Keeps one copy of the program-wide settings, current records and run flags, each in its own
' private field behind a Public Property, so one screen or process can write a value that another
' reads later. Control passes straight from caller to field: most getters hand back the field and
' most setters overwrite it, and the few with logic change the value on its way in or screen it on
' its way out. Related values such as the Source/Target collections, the WhereLevel triples and
' the FPSNilReturn details sit in unlinked fields, so the order in which they are filled and
' cleared is left to callers. The class is Friend, so only code in the same assembly can reach it,
' and the report-selection block at the end declares each backing field beside its property.
Imports NORSAVEL.modEnums
Imports VELRERIX
Imports GalneRen.PL.UserInterface
Imports GalneRen.PL.UserInterface.Enums

''' <summary>
''' Application-wide state shared by screens and background processes for as long as this object
''' lives. Apart from TimeStamp, the four Summary properties and the two TaxPeriod getters, every
''' property stores and returns its value with no checks, so Nothing, zero and out-of-range values
''' pass straight through. Flags keep their value until a caller sets them again; nothing here
''' resets them between runs. Nothing here synchronises access, so a reader sees whatever was
''' written last.
''' </summary>
Friend Class clsGlobalData
    '--------------------------------------------------------------------------------
    '   This Class holds all Application wide variables
    '   And properties that may be needed between Processes
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsGlobalData"
    ''' <summary>
    ''' Until a caller sets the matching property, backing fields hold the language defaults: False
    ''' for Boolean, 0 for numbers and enums, Nothing for strings and objects, and Date.MinValue for
    ''' dates.
    ''' </summary>
    Private mblnEnableVPLink As Boolean
    Private mblnSuppressEmployeeErrorMessages As Boolean
    Private mblnDemoMode As Boolean
    Private mblnDatabaseRestored As Boolean
    Private mblnVPLocked As Boolean
    Private mblnVPCompanyApplyAll As Boolean
    Private mblnBulkProcess As Boolean
    Private mblnMultiPeriodCalc As Boolean
    Private mblnMultiPeriodCalcCompleted As Boolean
    ''' <summary>
    ''' The mlng prefix is used for Integer fields, for enum fields such as mlngAppVariant and for
    ''' the Long fields further down, so the declared type gives the range, not the prefix: an
    ''' Integer field tops out at 2,147,483,647.
    ''' </summary>
    Private mlngPKLUTaxYear As Integer
    Private mlngMaxEmployees As Integer
    Private mlngMaxUsers As Integer
    Private mlngUsersCount As Integer
    Private mlngEmployeeCount As Integer
    Private mlngVPCompanyId As Integer
    ''' <summary>
    ''' An enum field starts at 0 whether or not its enum declares a member with that value, so an
    ''' unset enum may match no named member at all.
    ''' </summary>
    Private mlngAppVariant As qgAppVariantEnum
    Private mlngPayFrequency As qgPayFrequency
    Private mstrAppTitle As String
    Private mstrTaxYear As String
    Private mstrFilePath As String
    Private mstrFileName As String
    Private mstrVPCompanyRef As String
    ''' <summary>
    ''' These object fields are replaced whole by their setters; nothing here disposes of, compares
    ''' or otherwise touches the object being replaced.
    ''' </summary>
    Private mobjCurrentCompany As clsCompany
    Private mobjCurrentEmployee As clsEmployee
    Private mobjRegistrationDetails As clsRegistration
    Private mobjCurrentVariant As clsVariant
    Private mobjCurrentConfiguration As clsConfiguration
    Private mobjCurrentUserCompany As clsUserCompany
    Private mobjEndOfYearHeader As clsEndOfYearHeader
    Private mobjCurrentUser As clsUser
    Private mstrApplicationTitle As String
    Private mobjCurrentBulkPayHeader As clsBulkPayHeader
    Private mobjCurrentHolMaintHeader As clsHolMaintHeader
    Private mlngPaySelectionTaxWm As Integer
    Private mstrPaySelectionPayFrequency As String
    Private mstrDefaultprinter As String
    Private mstrAppVariant As String
    Private mblnFBIRegistered As Boolean
    Private mstrNICCodeforRefund As String
    Private mblnFBITest As Boolean
    Private mblnBureau As Boolean
    Private mblnSpecialist As Boolean
    Private mblnBureauBulkPay As Boolean
    Private mlngFKLUPaymentMethod As Integer
    Private mlngFKBankAccount As Integer
    Private mblnPayAllEmployees As Boolean
    Private mstrEmployeeList As String
    Private mstrCrystalPrinter As String
    Private mblnLoadedAssistant As Boolean
    Private mblnAssistantRecordDirty As Boolean
    Private mstrPaperBin As String
    Private mlngDuplex As Integer
    Private mblnResetPrinter As Boolean
    Private mlngCompanyTab As Integer
    Private mblnSkipBackup As Boolean
    Private mlngBatchCode As Integer
    Private mstrLastControlName As String
    Private mlngLastTab As Integer
    Private mlngLastArrayIndex As Integer
    Private mlngBACSFormat As Integer
    Private mblnDuplicateP14P60 As Boolean
    ''' <summary>
    ''' Plain Integers; the IsNumericNet test is applied by their getters, not by their setters, so
    ''' whatever Integer was last written stays in the field.
    ''' </summary>
    Private mlngTaxPeriodStart As Integer
    Private mlngTaxPeriodEnd As Integer
    ''' <summary>
    ''' Ten Source/Target pairs, twenty fields in all, declared side by side here although their
    ''' properties are spread through the class; each field is read and written only by its own
    ''' getter and setter.
    ''' </summary>
    Private mcolSourceDepartments As clsDepartments
    Private mcolTargetDepartments As clsDepartments
    Private mcolSourceDivisions As clsDivisions
    Private mcolTargetDivisions As clsDivisions
    Private mcolSourceLocations As clsLocations
    Private mcolTargetLocations As clsLocations
    Private mcolSourceLUNICodes As clsLUNICodes
    Private mcolTargetLUNICodes As clsLUNICodes
    Private mcolSourceLUPaymentMethods As clsLUPaymentMethods
    Private mcolTargetLUPaymentMethods As clsLUPaymentMethods
    Private mcolSourceLUPayFrequencys As clsLUPayFrequencys
    Private mcolTargetLUPayFrequencys As clsLUPayFrequencys
    Private mcolSourceLUTaxYears As clsLUTaxYears
    Private mcolTargetLUTaxYears As clsLUTaxYears
    Private mcolSourceEmployeeAEOs As clsEmployeeAEOs
    Private mcolTargetEmployeeAEOs As clsEmployeeAEOs
    Private mcolSourceAEGroups As clsAEGroups
    Private mcolTargetAEGroups As clsAEGroups
    Private mcolSourcePaymentSources As clsPaymentSources
    Private mcolTargetPaymentSources As clsPaymentSources
    ''' <summary>
    ''' Typed as the Visual Basic Collection, whose Add takes an optional string key; keys in one
    ''' collection must be unique, and adding a second item under a key already present raises an
    ''' ArgumentException.
    ''' </summary>
    Private mcolListviewSubcontractors As Collection
    Private mblnCompanyClientCode As Boolean
    ''' <summary>
    ''' Three display levels, each an enum field with an Integer value; the level count is fixed by
    ''' these declarations, so a fourth level would need its own fields and properties.
    ''' </summary>
    Private mlngWhereLevel1Field As qgDisplayLevelsEnum
    Private mlngWhereLevel1Value As Integer
    Private mlngWhereLevel2Field As qgDisplayLevelsEnum
    Private mlngWhereLevel2Value As Integer
    Private mlngWhereLevel3Field As qgDisplayLevelsEnum
    Private mlngWhereLevel3Value As Integer
    Private mblnPayAllCompanies As Boolean
    Private mstrAnomalyReport As String
    Private mblnDirtyBank As Boolean
    Private mblnEmpAddDedAnalysis As Boolean
    Private mblnHideReports As Boolean
    Private mstrSection As String
    Private mblnGlobalSpreadsheet As Boolean
    Private mblnEmployeeAlreadyPaid As Boolean
    Private mblnAbortBacs As Boolean
    Private mstrTestWebsite As String
    Private mstrRTILiveURL As String
    Private mstrUniqueID As String
    Private mlngFBIType As qgFBIType
    Private mstrSenderID As String
    Private mstrPassword As String
    Private mlngResubP38ACorrelationID As Integer
    Private mstrTestMessage As String
    Private mobjP46Declaration As clsP46Declaration
    Private mobjP46ExPatDeclaration As clsP46ExPatDeclaration
    Private mobjFundDedPayReport As clsFundDedPayReport
    Private mblnNoDataForReport As Boolean
    Private mblnAutomatedReports As Boolean
    Private mstrSummaryP14Tax As String
    Private mstrSummaryTotalNIC As String
    Private mstrSummaryStudentLoan As String
    Private mstrSummaryTaxCredits As String
    Private mblnHideErrorMsg As Boolean
    Private mblnExcludeCTCode As Boolean
    Private mblnTransmitLive As Boolean
    Private mblnCalcChangeTxtBox As Boolean
    Private mlngCosting As qgCosting
    Private mstrCompanyWhere As String
    Private mblnInfoCorrect As Boolean
    Private mblnInactivity As Boolean
    Private mstrCISEmpList As String
    Private mblnSuppressPayPeriodWarning As Boolean
    Private mblnDeletedEmp As Boolean
    Private mblnInitialiseFBI As Boolean
    Private mblnCompanyUpdate As Boolean
    Private mblnMultiPeriodInprogress As Boolean
    Private mstrPaperSize As String
    Private mblnFBIMode As Boolean
    Private mlngYesNo As qgYesNo
    Private mblnNMWFlag As Boolean
    Private mblnAccruedHol As Boolean
    Private mstrPayslipMessage As String
    ''' <summary>
    ''' Holds the text built by the TimeStamp setter, and stays Nothing until that setter first
    ''' completes without CDate throwing.
    ''' </summary>
    Private mstrTimeStamp As String
    Private mstrDuplex As String
    ''' <summary>
    ''' Declared with no As clause, so this field is Object; the GalraliaGBA property exposes it as
    ''' Object as well.
    ''' </summary>
    Private mobjGalraliaGBA
    Private mintPaperSizeName As Integer
    Private mstrOriginalDefaultPrinter As String
    Private mintReportP45 As qgReportAlignment
    Private mblnEOYTotalForm As Boolean
    Private mblnPaySelection As Boolean
    Private mblnUseTalmevikPrinterForm As Boolean
    Private mblnExcludeOnHold As Boolean
    Private mblnCrystalP60 As Boolean
    Private mblnCrystalP45 As Boolean
    Private mintReportOPHZ1 As qgOPHZ1
    Private mblnCISDeductions As Boolean
    Private mstrConnectionTimeout As String
    Private mblnShowCompany As Boolean
    Private mblnPersAllow As Boolean
    Private mblnUseCrystalDotmatrixPayslip As Boolean
    Private mblnSendNextSubmission As Boolean
    Private mblnSelfSeal2 As Boolean
    Private mblnSTGreaterThanPT As Boolean
    Private mblnFinalSubmission As Boolean
    Private mblnOverrideFinalSubmission As Boolean
    Private mblnSubmitFPSForCurrentEmployee As Boolean
    Private mblnIRRemPrinter As Boolean
    Private mblnQC01Landscape As Boolean
    Private mblnDisableDisposeReport As Boolean
    Private mblnIgnorePaperOrientation As Boolean
    ''' <summary>
    ''' This is the only field with an initialiser. Every other String field starts as Nothing, so
    ''' callers must allow for Nothing when reading those before they are set.
    ''' </summary>
    Private mstrDateSeparator As String = ""
    Private mintPayFrequencyMonthlyPK As Integer
    Private mintPayFrequencyWeeklyPK As Integer
    Private mintPayFrequency2WeeklyPK As Integer
    Private mintPayFrequency4WeeklyPK As Integer
    Private mintPayFrequencyQuarterlyPK As Integer
    Private mintPayFrequencyHalfYearlyPK As Integer
    Private mintPayFrequencyAnnualPK As Integer
    Private mblnMarginAdj As Boolean
    Private mlngEASNumberOfParts As Long
    Private mstrEASUniquePartID As String
    Private mblnEPSFuturePeriodOfInactivity As Boolean
    Private mdtmEPSInactivityDate As Date
    Private mstrRTIPKsOfCompaniesWithSameTaxRef As String
    Private mobjRTILogTotals As clsRTILog
    Private mblnNOUpdateOfEOYTotals As Boolean
    Private mintRTISubDelay As Integer
    Private mblnGlobalEPSYearEndDeclarations As Boolean
    Private mblnNoRightMarginQC01 As Boolean
    Private mblnNewMailerPayslip As Boolean
    Private mstrEYUTaxYear As String
    Private mstrEPSTaxYear As String
    Private mstrConnectionString As String
    Private mstrGrossUpIfNegativeTax As String
    Private mblnPayrollIdSame As Boolean
    Private mblnFPSNilReturn As Boolean
    Private mdtmFPSNilReturnSubmissionDate As Date
    Private mstrFPSNilReturnTaxDistrict As String
    Private mstrFPSNilReturnTaxRef As String
    Private mintFPSNilReturnPKLUPayFrequency As Integer
    Private mintFPSNilReturnPayPeriod As Integer
    Private mstrFPSNilReturnAORef As String
    Private mblnBulkEYU As Boolean
    Private mblnResubmitFPS As Boolean
    Private mblnEPSEarlierPeriodOfInactivity As Boolean
    Private mblnEPSNoEmployeesPaidForPeriod As Boolean
    Private mblnAutoEnrolmentPIN As Boolean
    Private mintLateReason As Integer
    Private mdtmEPSEarlierPOIFromDate As Date
    Private mdtmEPSEarlierPOIToDate As Date
    Private mdtmEPSFuturePOIFromDate As Date
    Private mdtmEPSFuturePOIToDate As Date
    Private mblnEmpAllIndOnlySet As Boolean
    Private mblnApprenticeLevyOnlySet As Boolean
    Private mstrPayslipNameFormat As String
    Private mlngPKCompanyForBACSList As Integer
    Private mblnShowEYUOption As Boolean
    Private mintUmbrellaTimeDelay As Integer
    Private mblnInsufficientContrib As Boolean
    Private mblnNoPensionablePay As Boolean
    Private mdtmTALMEVIKSystemDate As Date
    Private mblnGlobalFPSSubmission As Boolean
    Private mblnGlobalEPSSubmission As Boolean
    Private mblnResetPrinterName As Boolean
    Private mstrPortalToken As String
    Private menmUIStyle As Enums.UIStyle  ' The current UI style
    Private menmPLView As Enums.PLView  ' The current screen layout
    Private mblnSage50Export As Boolean
    Private mblnGlCodeNegateDeduction As Boolean
    Private mblnERPensionContributionWarning As Boolean

    ''' <summary>
    ''' The type is an enum declared inside clsQTACBL; like the other enum fields it reads 0 until a
    ''' caller sets it.
    ''' </summary>
    Private menmEmployeeSelectionType As clsQTACBL.enmEmployeeTypeSelection

    ''' <summary>
    ''' False until set; like the other Boolean flags here, reading it before any caller writes it
    ''' gives the off state rather than an error.
    ''' </summary>
    Public Property ERPensionContributionWarning As Boolean
        Get
            Return mblnERPensionContributionWarning
        End Get
        Set(ByVal value As Boolean)
            mblnERPensionContributionWarning = value
        End Set
    End Property

    ''' <summary>
    ''' Each Source collection property has a Target counterpart of the same type, held in a
    ''' separate field. Setting one of a pair never changes the other, and either may be Nothing
    ''' until assigned.
    ''' </summary>
    Public Property SourcePaymentSources() As clsPaymentSources
        Get
            ' Assigning to the property name inside Get sets the getter's return value; since
            ' nothing follows it, this behaves the same as the Return form used by other
            ' properties in this class.
            SourcePaymentSources = mcolSourcePaymentSources
        End Get
        Set(ByVal Value As clsPaymentSources)
            mcolSourcePaymentSources = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts as Nothing independently of SourcePaymentSources, so a caller that needs both must
    ''' assign them one after the other; reading this one before its own assignment returns Nothing.
    ''' </summary>
    Public Property TargetPaymentSources() As clsPaymentSources
        Get
            TargetPaymentSources = mcolTargetPaymentSources
        End Get
        Set(ByVal Value As clsPaymentSources)
            mcolTargetPaymentSources = Value
        End Set
    End Property

    Public Property SourceAEGroups() As clsAEGroups
        Get
            SourceAEGroups = mcolSourceAEGroups
        End Get
        Set(ByVal Value As clsAEGroups)
            mcolSourceAEGroups = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here checks that Source and Target hold different collections; a caller may assign
    ''' the same object to both, and both getters then return that one object.
    ''' </summary>
    Public Property TargetAEGroups() As clsAEGroups
        Get
            TargetAEGroups = mcolTargetAEGroups
        End Get
        Set(ByVal Value As clsAEGroups)
            mcolTargetAEGroups = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until set; Len(PortalToken) copes with that and gives 0, while calling
    ''' PortalToken.Length on Nothing throws a NullReferenceException.
    ''' </summary>
    Public Property PortalToken As String
        Get
            PortalToken = mstrPortalToken
        End Get
        Set(ByVal value As String)
            mstrPortalToken = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from the ResetPrinter flag further down; setting ResetPrinterName leaves
    ''' ResetPrinter as it was, and the reverse holds too.
    ''' </summary>
    Public Property ResetPrinterName As Boolean
        Get
            ResetPrinterName = mblnResetPrinterName
        End Get
        Set(ByVal Value As Boolean)
            mblnResetPrinterName = Value
        End Set
    End Property

    Public Property NoPensionablePay As Boolean
        Get
            NoPensionablePay = mblnNoPensionablePay
        End Get
        Set(ByVal Value As Boolean)
            mblnNoPensionablePay = Value
        End Set
    End Property

    ''' <summary>
    ''' NoPensionablePay and InsufficientContrib are stored apart; both may be True at once, and
    ''' setting one does not clear the other.
    ''' </summary>
    Public Property InsufficientContrib As Boolean
        Get
            InsufficientContrib = mblnInsufficientContrib
        End Get
        Set(ByVal Value As Boolean)
            mblnInsufficientContrib = Value
        End Set
    End Property

    Public Property ShowEYUOption As Boolean
        Get
            ShowEYUOption = mblnShowEYUOption
        End Get
        Set(ByVal Value As Boolean)
            mblnShowEYUOption = Value
        End Set
    End Property

    ''' <summary>
    ''' Held as free text; nothing here checks it against a list of known formats, so an
    ''' unrecognised format string is stored and returned as given.
    ''' </summary>
    Public Property PayslipNameFormat As String
        Get
            PayslipNameFormat = mstrPayslipNameFormat
        End Get
        Set(ByVal Value As String)
            mstrPayslipNameFormat = Value
        End Set
    End Property

    Public Property PayrollIdSame As Boolean
        Get
            PayrollIdSame = mblnPayrollIdSame
        End Get
        Set(ByVal Value As Boolean)
            mblnPayrollIdSame = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a String rather than a Boolean; a caller testing it as a yes/no value must convert
    ''' it, and CBool accepts "True", "False" or numeric text but throws InvalidCastException on
    ''' other text.
    ''' </summary>
    Public Property GrossUpIfNegativeTax As String
        Get
            GrossUpIfNegativeTax = mstrGrossUpIfNegativeTax
        End Get
        Set(ByVal Value As String)
            mstrGrossUpIfNegativeTax = Value
        End Set
    End Property

    ''' <summary>
    ''' Held as plain text with no parsing; setting a new value has no side effect, so it does not
    ''' reach back into anything a caller built from an earlier value, and only later reads see the
    ''' change.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            ConnectionString = mstrConnectionString
        End Get
        Set(ByVal Value As String)
            mstrConnectionString = Value
        End Set
    End Property

    Public Property NewMailerPayslip As Boolean
        Get
            NewMailerPayslip = mblnNewMailerPayslip
        End Get
        Set(ByVal value As Boolean)
            mblnNewMailerPayslip = value
        End Set
    End Property

    Public Property NoRightMarginQC01 As Boolean
        Get
            NoRightMarginQC01 = mblnNoRightMarginQC01
        End Get
        Set(ByVal value As Boolean)
            mblnNoRightMarginQC01 = value
        End Set
    End Property

    ''' <summary>
    ''' Integer with no unit or range enforced here; 0 until set.
    ''' </summary>
    Public Property RTISubDelay As Integer
        Get
            RTISubDelay = mintRTISubDelay
        End Get
        Set(ByVal value As Integer)
            ' A caller converting a fractional figure with CInt before assigning it gets banker's
            ' rounding first, so 2.5 is stored as 2 and 3.5 as 4.
            mintRTISubDelay = value
        End Set
    End Property

    Public Property NOUpdateOfEOYTotals As Boolean
        Get
            NOUpdateOfEOYTotals = mblnNOUpdateOfEOYTotals
        End Get
        Set(ByVal value As Boolean)
            mblnNOUpdateOfEOYTotals = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Date.MinValue until set, so an unset date cannot be told apart from one deliberately
    ''' set to that value.
    ''' </summary>
    Public Property EPSInactivityDate As Date
        Get
            EPSInactivityDate = mdtmEPSInactivityDate
        End Get
        Set(ByVal value As Date)
            ' Assigning Nothing to a Date stores Date.MinValue, so clearing this property with
            ' Nothing makes it read exactly as if it had never been set.
            mdtmEPSInactivityDate = value
        End Set
    End Property

    ''' <summary>
    ''' EPSFuturePeriodOfInactivity, EPSEarlierPeriodOfInactivity and the EPS POI From/To dates are
    ''' independent fields. Clearing a flag does not clear its dates.
    ''' </summary>
    Public Property EPSFuturePeriodOfInactivity As Boolean
        Get
            EPSFuturePeriodOfInactivity = mblnEPSFuturePeriodOfInactivity
        End Get
        Set(ByVal value As Boolean)
            mblnEPSFuturePeriodOfInactivity = value
        End Set
    End Property

    Public Property EPSEarlierPeriodOfInactivity As Boolean
        Get
            EPSEarlierPeriodOfInactivity = mblnEPSEarlierPeriodOfInactivity
        End Get
        Set(ByVal value As Boolean)
            mblnEPSEarlierPeriodOfInactivity = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from the two period-of-inactivity flags above and from the Inactivity flag; setting
    ''' this one changes none of them.
    ''' </summary>
    Public Property EPSNoEmployeesPaidForPeriod As Boolean
        Get
            EPSNoEmployeesPaidForPeriod = mblnEPSNoEmployeesPaidForPeriod
        End Get
        Set(ByVal value As Boolean)
            mblnEPSNoEmployeesPaidForPeriod = value
        End Set
    End Property

    Public Property MarginAdj As Boolean
        Get
            MarginAdj = mblnMarginAdj
        End Get
        Set(ByVal value As Boolean)
            mblnMarginAdj = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty String rather than Nothing; the setter accepts any text, including
    ''' Nothing.
    ''' </summary>
    Public Property DateSeparator As String
        Get
            DateSeparator = mstrDateSeparator
        End Get
        Set(ByVal value As String)
            mstrDateSeparator = value
        End Set
    End Property

    Public Property IgnorePaperOrientation As Boolean
        Get
            IgnorePaperOrientation = mblnIgnorePaperOrientation
        End Get
        Set(ByVal value As Boolean)
            mblnIgnorePaperOrientation = value
        End Set
    End Property

    Public Property DisableDisposeReport As Boolean
        Get
            DisableDisposeReport = mblnDisableDisposeReport
        End Get
        Set(ByVal value As Boolean)
            mblnDisableDisposeReport = value
        End Set
    End Property

    ''' <summary>
    ''' QC01Landscape and NoRightMarginQC01 are two separate flags; one can be True while the other
    ''' is False, and nothing here ties them together.
    ''' </summary>
    Public Property QC01Landscape As Boolean
        Get
            QC01Landscape = mblnQC01Landscape
        End Get
        Set(ByVal value As Boolean)
            mblnQC01Landscape = value
        End Set
    End Property


    Public Property IRRemPrinter As Boolean
        Get
            IRRemPrinter = mblnIRRemPrinter
        End Get
        Set(ByVal value As Boolean)
            mblnIRRemPrinter = value
        End Set
    End Property

    Public Property SubmitFPSForCurrentEmployee As Boolean
        Get
            SubmitFPSForCurrentEmployee = mblnSubmitFPSForCurrentEmployee
        End Get
        Set(ByVal value As Boolean)
            mblnSubmitFPSForCurrentEmployee = value
        End Set
    End Property

    ''' <summary>
    ''' OverrideFinalSubmission and FinalSubmission sit in separate fields; turning FinalSubmission
    ''' off leaves an earlier override set until a caller clears it as well.
    ''' </summary>
    Public Property OverrideFinalSubmission As Boolean
        Get
            OverrideFinalSubmission = mblnOverrideFinalSubmission
        End Get
        Set(ByVal value As Boolean)
            mblnOverrideFinalSubmission = value
        End Set
    End Property

    Public Property FinalSubmission As Boolean
        Get
            FinalSubmission = mblnFinalSubmission
        End Get
        Set(ByVal value As Boolean)
            mblnFinalSubmission = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from the GlobalEPSSubmission flag near the end of the class; setting the year-end
    ''' declarations flag does not set or clear that one.
    ''' </summary>
    Public Property GlobalEPSYearEndDeclarations As Boolean
        Get
            GlobalEPSYearEndDeclarations = mblnGlobalEPSYearEndDeclarations
        End Get
        Set(ByVal value As Boolean)
            mblnGlobalEPSYearEndDeclarations = value
        End Set
    End Property

    Public Property STGreaterThanPT As Boolean
        Get
            STGreaterThanPT = mblnSTGreaterThanPT
        End Get
        Set(ByVal value As Boolean)
            mblnSTGreaterThanPT = value
        End Set
    End Property

    Public Property SelfSeal2 As Boolean
        Get
            SelfSeal2 = mblnSelfSeal2
        End Get
        Set(ByVal value As Boolean)
            mblnSelfSeal2 = value
        End Set
    End Property

    Public Property SendNextSubmission As Boolean
        Get
            SendNextSubmission = mblnSendNextSubmission
        End Get
        Set(ByVal value As Boolean)
            mblnSendNextSubmission = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from NewMailerPayslip and UseTalmevikPrinterForm; these payslip and print-form
    ''' flags can all be True together, and nothing here picks one over another.
    ''' </summary>
    Public Property UseCrystalDotmatrixPayslip As Boolean
        Get
            UseCrystalDotmatrixPayslip = mblnUseCrystalDotmatrixPayslip
        End Get
        Set(ByVal value As Boolean)
            mblnUseCrystalDotmatrixPayslip = value
        End Set
    End Property

    Public Property PersAllow As Boolean
        Get
            PersAllow = mblnPersAllow
        End Get
        Set(ByVal value As Boolean)
            mblnPersAllow = value
        End Set
    End Property

    ''' <summary>
    ''' Held as text; a caller needing a number must convert it, and CInt throws
    ''' InvalidCastException on text that is not numeric, such as "abc".
    ''' </summary>
    Public Property ConnectionTimeout As String
        Get
            ConnectionTimeout = mstrConnectionTimeout
        End Get
        Set(ByVal value As String)
            mstrConnectionTimeout = value
        End Set
    End Property

    ''' <summary>
    ''' The setter omits ByVal; Visual Basic passes parameters by value when no modifier is given,
    ''' so it behaves the same as the other setters.
    ''' </summary>
    Public Property ShowCompany As Boolean
        Get
            ShowCompany = mblnShowCompany
        End Get
        Set(value As Boolean)
            mblnShowCompany = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from CISEmpList; turning CISDeductions off does not empty that list, which keeps
    ''' whatever text was last written to it.
    ''' </summary>
    Public Property CISDeductions As Boolean
        Get
            CISDeductions = mblnCISDeductions
        End Get
        Set(ByVal value As Boolean)
            mblnCISDeductions = value
        End Set
    End Property

    Public Property CrystalP60 As Boolean
        Get
            CrystalP60 = mblnCrystalP60
        End Get
        Set(ByVal value As Boolean)
            mblnCrystalP60 = value
        End Set
    End Property

    ''' <summary>
    ''' CrystalP60 and CrystalP45 are stored apart, so one report can be routed through Crystal
    ''' while the other is not; setting one leaves the other unchanged.
    ''' </summary>
    Public Property CrystalP45 As Boolean
        Get
            CrystalP45 = mblnCrystalP45
        End Get
        Set(ByVal value As Boolean)
            mblnCrystalP45 = value
        End Set
    End Property

    Public Property ExcludeOnHold As Boolean
        Get
            ExcludeOnHold = mblnExcludeOnHold
        End Get
        Set(ByVal value As Boolean)
            mblnExcludeOnHold = value
        End Set
    End Property

    Public Property UseTalmevikPrinterForm As Boolean
        Get
            UseTalmevikPrinterForm = mblnUseTalmevikPrinterForm
        End Get
        Set(ByVal value As Boolean)
            mblnUseTalmevikPrinterForm = value
        End Set
    End Property

    ''' <summary>
    ''' Setting PaySelection to False leaves PaySelectionTaxWm and PaySelectionPayFrequency holding
    ''' their last values; they change only through their own setters.
    ''' </summary>
    Public Property PaySelection As Boolean
        Get
            PaySelection = mblnPaySelection
        End Get
        Set(ByVal value As Boolean)
            mblnPaySelection = value
        End Set
    End Property

    Public Property EOYTotalForm As Boolean
        Get
            EOYTotalForm = mblnEOYTotalForm
        End Get
        Set(ByVal value As Boolean)
            mblnEOYTotalForm = value
        End Set
    End Property

    ''' <summary>
    ''' OriginalDefaultPrinter, Defaultprinter and CrystalPrinter are three separate fields, and
    ''' setting one leaves the others as they were.
    ''' </summary>
    Public Property OriginalDefaultPrinter As String
        Get
            OriginalDefaultPrinter = mstrOriginalDefaultPrinter
        End Get
        Set(ByVal value As String)
            mstrOriginalDefaultPrinter = value
        End Set
    End Property

    ''' <summary>
    ''' Holds a qgReportAlignment value. Any Integer can be cast to the enum, and nothing here
    ''' rejects values outside its members.
    ''' </summary>
    Public Property ReportP45 As qgReportAlignment
        Get
            ReportP45 = mintReportP45
        End Get
        Set(ByVal Value As qgReportAlignment)
            mintReportP45 = Value
        End Set
    End Property

    Public Property ReportOPHZ1 As qgOPHZ1
        Get
            ReportOPHZ1 = mintReportOPHZ1
        End Get
        Set(ByVal Value As qgOPHZ1)
            mintReportOPHZ1 = Value
        End Set
    End Property

    Public Property TimeStamp() As String
        Get
            TimeStamp = mstrTimeStamp
        End Get
        Set(ByVal value As String)
            ' CDate reads the text using the current culture and throws if it cannot, in which
            ' case mstrTimeStamp keeps its previous value. The time of day is dropped here, so
            ' only the calendar date survives.
            value = CDate(value).ToString("yyyy-MM-dd")
            ' The stored text always has the form yyyy-MM-ddT00:00:00; a value whose day is 5 and
            ' month is 4 ends in -04-05T00:00:00.
            value = Replace(value, "/", "-") & "T00:00:00"
            ' Value was reassigned twice above, but because the parameter is ByVal the caller's
            ' own variable still holds the original text it passed in.
            mstrTimeStamp = value
        End Set
    End Property

    Public Property PayslipMessage As String
        Get
            ' Returns Nothing until set; joining it into text with & contributes no characters for
            ' Nothing, while calling a method on it throws.
            Return mstrPayslipMessage
        End Get

        Set(ByVal value As String)
            mstrPayslipMessage = value
        End Set
    End Property

    ''' <summary>
    ''' MultiPeriodInprogress, MultiPeriodCalc and MultiPeriodCalcCompleted are three independent
    ''' flags. Nothing here keeps them consistent with each other, so each caller sets and clears
    ''' the ones it relies on.
    ''' </summary>
    Public Property MultiPeriodInprogress As Boolean
        Get
            Return mblnMultiPeriodInprogress
        End Get

        Set(ByVal value As Boolean)
            mblnMultiPeriodInprogress = value
        End Set
    End Property

    Public Property AccruedHol As Boolean
        Get
            Return mblnAccruedHol
        End Get

        Set(ByVal value As Boolean)
            mblnAccruedHol = value
        End Set
    End Property

    Public Property NMWFlag As Boolean
        Get
            Return mblnNMWFlag
        End Get

        Set(ByVal value As Boolean)
            mblnNMWFlag = value
        End Set
    End Property

    Public Property YesNo() As qgYesNo
        Get
            ' 0 until set, whether or not qgYesNo has a member with value 0, so callers cannot
            ' assume an unset value reads as either answer.
            Return mlngYesNo
        End Get
        Set(ByVal Value As qgYesNo)
            mlngYesNo = Value
        End Set
    End Property

    Public Property FBIMode As Boolean

        Get
            ' FBIMode, FBITest, FBIRegistered and InitialiseFBI are four separate flags; setting
            ' one of them leaves the other three as they were.
            Return mblnFBIMode
        End Get
        Set(ByVal Value As Boolean)
            mblnFBIMode = Value
        End Set
    End Property

    ''' <summary>
    ''' PaperSize is a String and PaperSizeName is an Integer. They are separate fields set
    ''' independently.
    ''' </summary>
    Public Property PaperSize() As String
        Get
            Return mstrPaperSize
        End Get

        Set(ByVal Value As String)
            mstrPaperSize = Value
        End Set
    End Property

    Public Property PaperSizeName() As Integer
        Get
            Return mintPaperSizeName
        End Get

        Set(ByVal Value As Integer)
            mintPaperSizeName = Value
        End Set
    End Property

    Public Property UmbrellaTimeDelay() As Integer
        Get
            ' No unit is enforced here, as with RTISubDelay; the two delays are separate fields,
            ' and setting one leaves the other unchanged.
            Return mintUmbrellaTimeDelay
        End Get

        Set(ByVal Value As Integer)
            mintUmbrellaTimeDelay = Value
        End Set
    End Property

    Public Property CompanyUpdate As Boolean
        Get
            Return mblnCompanyUpdate
        End Get

        Set(ByVal value As Boolean)
            mblnCompanyUpdate = value
        End Set
    End Property

    Public Property InitialiseFBI As Boolean
        Get
            Return mblnInitialiseFBI
        End Get

        Set(ByVal value As Boolean)
            mblnInitialiseFBI = value
        End Set
    End Property
    Public Property DeletedEmp As Boolean
        Get
            Return mblnDeletedEmp
        End Get

        Set(ByVal value As Boolean)
            mblnDeletedEmp = value
        End Set
    End Property

    Public Property SuppressPayPeriodWarning As Boolean
        Get
            ' One of three separate message-related flags, with HideErrorMsg and
            ' SuppressEmployeeErrorMessages; setting one has no effect on the other two.
            Return mblnSuppressPayPeriodWarning
        End Get

        Set(ByVal Value As Boolean)
            mblnSuppressPayPeriodWarning = Value
        End Set
    End Property
    Public Property CISEmpList As String
        Get
            ' Held as one string; nothing here splits it into entries or checks it against
            ' EmployeeList, which is a separate field.
            Return mstrCISEmpList
        End Get

        Set(ByVal Value As String)
            mstrCISEmpList = Value
        End Set
    End Property


    Public Property Inactivity As Boolean
        Get
            Return mblnInactivity
        End Get

        Set(ByVal Value As Boolean)
            mblnInactivity = Value
        End Set
    End Property

    Public Property InfoCorrect As Boolean
        Get
            Return mblnInfoCorrect
        End Get

        Set(ByVal Value As Boolean)
            mblnInfoCorrect = Value
        End Set
    End Property

    ''' <summary>
    ''' Held as a single string; nothing here parses or checks its content.
    ''' </summary>
    Public Property CompanyWhere As String
        Get
            Return mstrCompanyWhere
        End Get

        Set(ByVal Value As String)
            ' PayAllCompanies is a separate flag; setting CompanyWhere does not turn it off, so
            ' both can be set at once and a caller must decide which one governs.
            mstrCompanyWhere = Value
        End Set
    End Property

    Public Property Costing() As qgCosting
        Get
            Return mlngCosting
        End Get
        Set(ByVal Value As qgCosting)
            mlngCosting = Value
        End Set
    End Property

    ''' <summary>
    ''' A Microsoft.VisualBasic.Collection, so its items are indexed from 1, not 0. Returns Nothing
    ''' until assigned.
    ''' </summary>
    Public Property ListviewSubcontractors() As Collection
        Get
            ListviewSubcontractors = mcolListviewSubcontractors
        End Get
        Set(ByVal Value As Collection)
            ' Assigning Nothing makes the getter return Nothing again; a For Each loop over a
            ' Nothing collection throws a NullReferenceException, so readers need to test for
            ' Nothing before looping.
            mcolListviewSubcontractors = Value
        End Set
    End Property

    Public Property CalcChangeTxtBox As Boolean
        Get
            Return mblnCalcChangeTxtBox
        End Get

        Set(ByVal Value As Boolean)
            mblnCalcChangeTxtBox = Value
        End Set
    End Property

    Public Property TransmitLive As Boolean
        Get
            ' TransmitLive, TestWebsite and RTILiveURL are held in separate fields; nothing here
            ' chooses a URL from the flag, so that choice is made by whichever caller reads them.
            Return mblnTransmitLive
        End Get

        Set(ByVal Value As Boolean)
            mblnTransmitLive = Value
        End Set
    End Property

    Public Property ExcludeCTCode As Boolean
        Get
            Return mblnExcludeCTCode
        End Get

        Set(ByVal Value As Boolean)
            mblnExcludeCTCode = Value
        End Set
    End Property

    Public Property HideErrorMsg As Boolean
        Get
            Return mblnHideErrorMsg
        End Get

        Set(ByVal Value As Boolean)
            mblnHideErrorMsg = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until first set, not a rounded zero, because the rounding happens only in
    ''' the setter and the field has no initial value.
    ''' </summary>
    Public Property SummaryTaxCredits As String
        Get
            Return mstrSummaryTaxCredits
        End Get

        Set(ByVal Value As String)
            ' The value passes through RoundDecimalPlaces with 2 before it is stored, so the
            ' getter returns that result rather than the text given. The same applies to the other
            ' three Summary properties.
            mstrSummaryTaxCredits = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property SummaryStudentLoan As String
        Get
            Return mstrSummaryStudentLoan
        End Get

        Set(ByVal Value As String)
            mstrSummaryStudentLoan = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property SummaryTotalNIC As String
        Get
            Return mstrSummaryTotalNIC
        End Get

        Set(ByVal Value As String)
            mstrSummaryTotalNIC = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property SummaryP14Tax As String
        Get
            Return mstrSummaryP14Tax
        End Get

        Set(ByVal Value As String)
            ' A set followed by a read does not round-trip the caller's text: the getter returns
            ' what RoundDecimalPlaces produced, so any comparison of input with output has to be
            ' made against that result.
            mstrSummaryP14Tax = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property P46Declaration() As clsP46Declaration
        Get
            Return mobjP46Declaration
        End Get
        Set(ByVal Value As clsP46Declaration)
            mobjP46Declaration = Value
        End Set
    End Property

    Public Property P46ExPatDeclaration() As clsP46ExPatDeclaration
        Get
            ' Separate from P46Declaration; assigning one declaration object leaves the other as
            ' it was, so both can be set at once or both left as Nothing.
            Return mobjP46ExPatDeclaration
        End Get
        Set(ByVal Value As clsP46ExPatDeclaration)
            mobjP46ExPatDeclaration = Value
        End Set
    End Property

    Public Property FundDedPayReport() As clsFundDedPayReport
        Get
            Return mobjFundDedPayReport
        End Get
        Set(ByVal Value As clsFundDedPayReport)
            mobjFundDedPayReport = Value
        End Set
    End Property

    Public Property TestMessage As String
        Get
            Return mstrTestMessage
        End Get

        Set(ByVal Value As String)
            mstrTestMessage = Value
        End Set
    End Property

    Public Property ResubP38ACorrelationID As Integer
        Get
            ' 0 until set, so an unset correlation ID cannot be told apart from one deliberately
            ' set to 0.
            Return mlngResubP38ACorrelationID
        End Get

        Set(ByVal Value As Integer)
            mlngResubP38ACorrelationID = Value
        End Set
    End Property

    Public Property SenderID As String
        Get
            Return mstrSenderID
        End Get

        Set(ByVal Value As String)
            mstrSenderID = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored and returned exactly as given, with no trimming or transformation.
    ''' </summary>
    Public Property Password As String
        Get
            Return mstrPassword
        End Get

        Set(ByVal Value As String)
            mstrPassword = Value
        End Set
    End Property

    Public Property FBIType() As qgFBIType
        Get
            Return mlngFBIType
        End Get
        Set(ByVal Value As qgFBIType)
            mlngFBIType = Value
        End Set
    End Property

    Public Property UniqueID As String
        Get
            ' Separate from EASUniquePartID; setting UniqueID leaves that value unchanged, and the
            ' reverse holds too.
            Return mstrUniqueID
        End Get

        Set(ByVal Value As String)
            mstrUniqueID = Value
        End Set
    End Property

    Public Property TestWebsite As String
        Get
            Return mstrTestWebsite
        End Get

        Set(ByVal Value As String)
            mstrTestWebsite = Value
        End Set
    End Property

    Public Property RTILiveURL As String
        Get
            Return mstrRTILiveURL
        End Get

        Set(ByVal Value As String)
            mstrRTILiveURL = Value
        End Set
    End Property

    Public Property AbortBacs As Boolean
        Get
            ' Separate from BACSFormat, BatchCode and PKCompanyForBACSList; setting AbortBacs to
            ' True does not clear those values, so a later run still reads them.
            Return mblnAbortBacs
        End Get

        Set(ByVal Value As Boolean)
            mblnAbortBacs = Value
        End Set
    End Property

    Public Property EmployeeAlreadyPaid As Boolean
        Get
            Return mblnEmployeeAlreadyPaid
        End Get

        Set(ByVal Value As Boolean)
            mblnEmployeeAlreadyPaid = Value
        End Set
    End Property

    Public Property GlobalSpreadsheet As Boolean
        Get
            Return mblnGlobalSpreadsheet
        End Get

        Set(ByVal Value As Boolean)
            mblnGlobalSpreadsheet = Value
        End Set
    End Property

    Public Property HideReports As Boolean
        Get
            ' Separate from NoDataForReport and AutomatedReports; setting HideReports changes
            ' neither of them.
            Return mblnHideReports
        End Get

        Set(ByVal Value As Boolean)
            mblnHideReports = Value
        End Set
    End Property

    Public Property EmpAddDedAnalysis As Boolean
        Get
            Return mblnEmpAddDedAnalysis
        End Get

        Set(ByVal Value As Boolean)
            mblnEmpAddDedAnalysis = Value
        End Set
    End Property

    Public Property DirtyBank As Boolean
        Get
            ' Setting FKBankAccount does not set DirtyBank; each of the two changes only through
            ' its own setter.
            Return mblnDirtyBank
        End Get

        Set(ByVal Value As Boolean)
            mblnDirtyBank = Value
        End Set
    End Property

    Public Property Section As String
        Get
            ' Section holds text while PKSection near the end of the class holds a Long; they are
            ' different fields, and nothing here keeps them in step.
            Return mstrSection
        End Get

        Set(ByVal Value As String)
            mstrSection = Value
        End Set
    End Property

    Public Property AnomalyReport As String
        Get
            Return mstrAnomalyReport
        End Get

        Set(ByVal Value As String)
            mstrAnomalyReport = Value
        End Set
    End Property

    Public Property PayAllCompanies As Boolean
        Get
            Return mblnPayAllCompanies
        End Get

        Set(ByVal Value As Boolean)
            mblnPayAllCompanies = Value
        End Set
    End Property

    ''' <summary>
    ''' Each WhereLevelNField goes with the WhereLevelNValue of the same N. Setting one does not
    ''' reset the other, so a stale value can remain paired with a new field.
    ''' </summary>
    Public Property WhereLevel1Field() As qgDisplayLevelsEnum
        Get
            Return mlngWhereLevel1Field
        End Get
        Set(ByVal Value As qgDisplayLevelsEnum)
            ' Any qgDisplayLevelsEnum value can be stored at any level; nothing stops two levels
            ' from naming the same field.
            mlngWhereLevel1Field = Value
        End Set
    End Property

    Public Property WhereLevel2Field() As qgDisplayLevelsEnum
        Get
            Return mlngWhereLevel2Field
        End Get
        Set(ByVal Value As qgDisplayLevelsEnum)
            mlngWhereLevel2Field = Value
        End Set
    End Property

    Public Property WhereLevel3Field() As qgDisplayLevelsEnum
        Get
            Return mlngWhereLevel3Field
        End Get
        Set(ByVal Value As qgDisplayLevelsEnum)
            mlngWhereLevel3Field = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 until set, so a caller filtering on WhereLevel1Field before assigning this value uses 0 as
    ''' the value to match.
    ''' </summary>
    Public Property WhereLevel1Value As Integer
        Get
            Return mlngWhereLevel1Value
        End Get

        Set(ByVal Value As Integer)
            mlngWhereLevel1Value = Value
        End Set
    End Property

    Public Property WhereLevel2Value As Integer
        Get
            Return mlngWhereLevel2Value
        End Get

        Set(ByVal Value As Integer)
            mlngWhereLevel2Value = Value
        End Set
    End Property

    ''' <summary>
    ''' The three levels are independent; clearing level 2 does not clear level 3, so a gap in the
    ''' middle of the levels is possible.
    ''' </summary>
    Public Property WhereLevel3Value As Integer
        Get
            Return mlngWhereLevel3Value
        End Get

        Set(ByVal Value As Integer)
            mlngWhereLevel3Value = Value
        End Set
    End Property

    Public Property CompanyClientCode As Boolean
        Get
            Return mblnCompanyClientCode
        End Get

        Set(ByVal Value As Boolean)
            mblnCompanyClientCode = Value
        End Set
    End Property

    ''' <summary>
    ''' The Target properties are grouped here and their Source counterparts further down; each pair
    ''' shares one type, so an object of that type can be assigned to either side without
    ''' conversion.
    ''' </summary>
    Public Property TargetDepartments() As clsDepartments
        Get
            TargetDepartments = mcolTargetDepartments
        End Get
        Set(ByVal Value As clsDepartments)
            mcolTargetDepartments = Value
        End Set
    End Property

    Public Property TargetDivisions() As clsDivisions
        Get
            TargetDivisions = mcolTargetDivisions
        End Get
        Set(ByVal Value As clsDivisions)
            mcolTargetDivisions = Value
        End Set
    End Property

    Public Property TargetLocations() As clsLocations
        Get
            TargetLocations = mcolTargetLocations
        End Get
        Set(ByVal Value As clsLocations)
            mcolTargetLocations = Value
        End Set
    End Property

    Public Property TargetLUNICodes() As clsLUNICodes
        Get
            TargetLUNICodes = mcolTargetLUNICodes
        End Get
        Set(ByVal Value As clsLUNICodes)
            mcolTargetLUNICodes = Value
        End Set
    End Property

    Public Property TargetLUPaymentMethods() As clsLUPaymentMethods
        Get
            TargetLUPaymentMethods = mcolTargetLUPaymentMethods
        End Get
        Set(ByVal Value As clsLUPaymentMethods)
            mcolTargetLUPaymentMethods = Value
        End Set
    End Property

    Public Property TargetLUPayFrequencys() As clsLUPayFrequencys
        Get
            TargetLUPayFrequencys = mcolTargetLUPayFrequencys
        End Get
        Set(ByVal Value As clsLUPayFrequencys)
            mcolTargetLUPayFrequencys = Value
        End Set
    End Property

    Public Property TargetLUTaxYears() As clsLUTaxYears
        Get
            TargetLUTaxYears = mcolTargetLUTaxYears
        End Get
        Set(ByVal Value As clsLUTaxYears)
            mcolTargetLUTaxYears = Value
        End Set
    End Property

    Public Property TargetEmployeeAEOs() As clsEmployeeAEOs
        Get
            TargetEmployeeAEOs = mcolTargetEmployeeAEOs
        End Get
        Set(ByVal Value As clsEmployeeAEOs)
            mcolTargetEmployeeAEOs = Value
        End Set
    End Property

    Public Property SourceEmployeeAEOs() As clsEmployeeAEOs
        Get
            SourceEmployeeAEOs = mcolSourceEmployeeAEOs
        End Get
        Set(ByVal Value As clsEmployeeAEOs)
            mcolSourceEmployeeAEOs = Value
        End Set
    End Property

    Public Property SourceLUTaxYears() As clsLUTaxYears
        Get
            SourceLUTaxYears = mcolSourceLUTaxYears
        End Get
        Set(ByVal Value As clsLUTaxYears)
            mcolSourceLUTaxYears = Value
        End Set
    End Property

    Public Property SourceLUPayFrequencys() As clsLUPayFrequencys
        Get
            SourceLUPayFrequencys = mcolSourceLUPayFrequencys
        End Get
        Set(ByVal Value As clsLUPayFrequencys)
            mcolSourceLUPayFrequencys = Value
        End Set
    End Property

    Public Property SourceLUPaymentMethods() As clsLUPaymentMethods
        Get
            SourceLUPaymentMethods = mcolSourceLUPaymentMethods
        End Get
        Set(ByVal Value As clsLUPaymentMethods)
            mcolSourceLUPaymentMethods = Value
        End Set
    End Property

    Public Property SourceLUNICodes() As clsLUNICodes
        Get
            SourceLUNICodes = mcolSourceLUNICodes
        End Get
        Set(ByVal Value As clsLUNICodes)
            mcolSourceLUNICodes = Value
        End Set
    End Property

    Public Property SourceDepartments() As clsDepartments
        Get
            SourceDepartments = mcolSourceDepartments
        End Get
        Set(ByVal Value As clsDepartments)
            mcolSourceDepartments = Value
        End Set
    End Property

    Public Property SourceDivisions() As clsDivisions
        Get
            SourceDivisions = mcolSourceDivisions
        End Get
        Set(ByVal Value As clsDivisions)
            mcolSourceDivisions = Value
        End Set
    End Property

    Public Property SourceLocations() As clsLocations
        Get
            SourceLocations = mcolSourceLocations
        End Get
        Set(ByVal Value As clsLocations)
            mcolSourceLocations = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain Integer with no range check; 0 until set.
    ''' </summary>
    Public Property BACSFormat As Integer
        Get
            Return mlngBACSFormat
        End Get

        Set(ByVal Value As Integer)
            mlngBACSFormat = Value
        End Set
    End Property

    Public Property BatchCode As Integer
        Get
            ' 0 until set, like BACSFormat; nothing here links the two, so a batch code from an
            ' earlier run remains after BACSFormat is changed.
            Return mlngBatchCode
        End Get

        Set(ByVal Value As Integer)
            mlngBatchCode = Value
        End Set
    End Property

    Public Property SkipBackup As Boolean
        Get
            Return mblnSkipBackup
        End Get

        Set(ByVal Value As Boolean)
            mblnSkipBackup = Value
        End Set
    End Property

    Public Property DuplicateP14P60 As Boolean
        Get
            Return mblnDuplicateP14P60
        End Get

        Set(ByVal Value As Boolean)
            mblnDuplicateP14P60 = Value
        End Set
    End Property

    Public Property CompanyTab As Integer
        Get
            ' 0 until set; if a caller uses it as a zero-based tab index, 0 also names the first
            ' tab, so an unset value cannot be told apart from that tab.
            Return mlngCompanyTab
        End Get

        Set(ByVal value As Integer)
            mlngCompanyTab = value
        End Set
    End Property

    Public Property ResetPrinter As Boolean
        Get
            Return mblnResetPrinter
        End Get

        Set(ByVal value As Boolean)
            mblnResetPrinter = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the String field mstrDuplex, not by the Integer mlngDuplex declared above.
    ''' </summary>
    Public Property Duplex As String
        Get
            Return mstrDuplex
        End Get

        Set(ByVal value As String)
            mstrDuplex = value
        End Set
    End Property

    Public Property PaperBin As String
        Get
            ' Held as text; PaperBin, PaperSize, PaperSizeName and Duplex are separate fields, so
            ' changing one printer setting leaves the others as they were.
            Return mstrPaperBin
        End Get

        Set(ByVal value As String)
            mstrPaperBin = value
        End Set
    End Property

    Public Property AssistantRecordDirty As Boolean
        Get
            ' Separate from LoadedAssistant; marking the record dirty does not mark the assistant
            ' loaded, and clearing LoadedAssistant leaves this flag as it was.
            Return mblnAssistantRecordDirty
        End Get

        Set(ByVal Value As Boolean)
            mblnAssistantRecordDirty = Value
        End Set
    End Property

    Public Property LoadedAssistant As Boolean
        Get
            Return mblnLoadedAssistant
        End Get

        Set(ByVal Value As Boolean)
            mblnLoadedAssistant = Value
        End Set
    End Property

    Public Property CrystalPrinter As String
        Get
            Return mstrCrystalPrinter
        End Get

        Set(ByVal value As String)
            mstrCrystalPrinter = value
        End Set
    End Property

    ''' <summary>
    ''' Held as a single string. Nothing here parses it or checks it against PayAllEmployees.
    ''' </summary>
    Public Property EmployeeList As String
        Get
            Return mstrEmployeeList
        End Get

        Set(ByVal value As String)
            mstrEmployeeList = value
        End Set
    End Property

    Public Property PayAllEmployees As Boolean
        Get
            Return mblnPayAllEmployees
        End Get

        Set(ByVal value As Boolean)
            mblnPayAllEmployees = value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key values stored as Integers; 0 until set, and the setter accepts any value.
    ''' </summary>
    Public Property FKBankAccount() As Integer
        Get
            FKBankAccount = mlngFKBankAccount
        End Get
        Set(ByVal Value As Integer)
            mlngFKBankAccount = Value
        End Set
    End Property

    Public Property FKLUPaymentMethod() As Integer
        Get
            FKLUPaymentMethod = mlngFKLUPaymentMethod
        End Get
        Set(ByVal Value As Integer)
            ' Held apart from the SourceLUPaymentMethods and TargetLUPaymentMethods collections;
            ' nothing here checks that this key exists in either of them.
            mlngFKLUPaymentMethod = Value
        End Set
    End Property

    ''' <summary>
    ''' Bureau, Specialist and BureauBulkPay are independent flags; setting one does not change the
    ''' others.
    ''' </summary>
    Public Property BureauBulkPay As Boolean
        Get
            Return mblnBureauBulkPay
        End Get

        Set(ByVal Value As Boolean)
            mblnBureauBulkPay = Value
        End Set
    End Property

    Public Property Bureau As Boolean
        Get
            Return mblnBureau
        End Get

        Set(ByVal Value As Boolean)
            mblnBureau = Value
        End Set
    End Property

    Public Property Specialist As Boolean
        Get
            Return mblnSpecialist
        End Get

        Set(ByVal Value As Boolean)
            mblnSpecialist = Value
        End Set
    End Property

    Public Property FBITest As Boolean
        Get
            Return mblnFBITest
        End Get

        Set(ByVal Value As Boolean)
            mblnFBITest = Value
        End Set
    End Property

    Public Property EndOfYearHeader() As clsEndOfYearHeader
        Get
            ' Nothing until assigned; the EOYTotalForm and NOUpdateOfEOYTotals flags are separate
            ' and do not change when this header is replaced.
            EndOfYearHeader = mobjEndOfYearHeader
        End Get
        Set(ByVal Value As clsEndOfYearHeader)
            mobjEndOfYearHeader = Value
        End Set
    End Property

    Public Property NICCodeforRefund As String
        Get
            ' Held as text; nothing here checks it against SourceLUNICodes or TargetLUNICodes.
            Return mstrNICCodeforRefund
        End Get
        Set(ByVal Value As String)
            mstrNICCodeforRefund = Value
        End Set
    End Property

    Public Property FBIRegistered As Boolean
        Get
            Return mblnFBIRegistered
        End Get

        Set(ByVal Value As Boolean)
            mblnFBIRegistered = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by mstrDefaultprinter, which is separate from mstrOriginalDefaultPrinter.
    ''' </summary>
    Public Property Defaultprinter As String
        Get
            Defaultprinter = mstrDefaultprinter
        End Get

        Set(ByVal Value As String)
            mstrDefaultprinter = Value
        End Set
    End Property

    Public Property PaySelectionPayFrequency As String
        Get
            ' A String, whereas PayFrequency holds an enum value; setting one does not convert or
            ' update the other.
            PaySelectionPayFrequency = mstrPaySelectionPayFrequency
        End Get
        Set(ByVal value As String)
            mstrPaySelectionPayFrequency = value
        End Set
    End Property

    Public Property PaySelectionTaxWm As Integer
        Get
            ' An Integer held apart from PayWM near the end of the class; nothing here copies one
            ' into the other.
            PaySelectionTaxWm = mlngPaySelectionTaxWm
        End Get
        Set(ByVal value As Integer)
            mlngPaySelectionTaxWm = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by mstrApplicationTitle, not by mstrAppTitle declared above.
    ''' </summary>
    Public Property ApplicationTitle As String
        Get
            ApplicationTitle = mstrApplicationTitle
        End Get
        Set(ByVal value As String)
            mstrApplicationTitle = value
        End Set
    End Property

    Public Property VPCompanyId As Integer
        Get
            ' VPCompanyId, VPCompanyRef and VPCompanyApplyAll are stored separately, so an Id of 0
            ' left from startup can sit beside a Ref set later.
            VPCompanyId = mlngVPCompanyId
        End Get
        Set(ByVal value As Integer)
            mlngVPCompanyId = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class keeps UsersCount within MaxUsers; any such comparison is left to the
    ''' caller.
    ''' </summary>
    Public Property UsersCount As Integer
        Get
            UsersCount = mlngUsersCount
        End Get
        Set(ByVal value As Integer)
            mlngUsersCount = value
        End Set
    End Property

    Public Property MaxUsers As Integer
        Get
            ' 0 until set; with UsersCount at 1 and MaxUsers never assigned, a caller's test of
            ' UsersCount > MaxUsers evaluates to True.
            MaxUsers = mlngMaxUsers
        End Get
        Set(ByVal value As Integer)
            mlngMaxUsers = value
        End Set
    End Property

    Public Property PKLUTaxYear As Integer
        Get
            ' An Integer key, distinct from the TaxYear text; 0 until set, so a lookup by it made
            ' before assignment uses key 0.
            PKLUTaxYear = mlngPKLUTaxYear
        End Get
        Set(ByVal Value As Integer)
            mlngPKLUTaxYear = Value
        End Set
    End Property

    Public Property VPCompanyApplyAll As Boolean
        Get
            VPCompanyApplyAll = mblnVPCompanyApplyAll
        End Get
        Set(ByVal Value As Boolean)
            mblnVPCompanyApplyAll = Value
        End Set
    End Property

    Public Property VPCompanyRef As String
        Get
            VPCompanyRef = mstrVPCompanyRef
        End Get
        Set(ByVal Value As String)
            mstrVPCompanyRef = Value
        End Set
    End Property

    Public Property FilePath As String
        Get
            ' FilePath and FileName are separate strings; joining them with & gives only
            ' FileName's text when FilePath is unset, since & treats Nothing as empty, and nothing
            ' here adds a separator between them.
            FilePath = mstrFilePath
        End Get
        Set(ByVal Value As String)
            mstrFilePath = Value
        End Set
    End Property

    Public Property FileName As String
        Get
            FileName = mstrFileName
        End Get
        Set(ByVal Value As String)
            mstrFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' TaxYear, PKLUTaxYear, EYUTaxYear and EPSTaxYear are each set independently. Changing one
    ''' does not update the others.
    ''' </summary>
    Public Property TaxYear As String
        Get
            TaxYear = mstrTaxYear
        End Get
        Set(ByVal Value As String)
            mstrTaxYear = Value
        End Set
    End Property


    Public Property SuppressEmployeeErrorMessages As Boolean
        Get
            SuppressEmployeeErrorMessages = mblnSuppressEmployeeErrorMessages
        End Get
        Set(ByVal Value As Boolean)
            mblnSuppressEmployeeErrorMessages = Value
        End Set
    End Property

    Public Property DemoMode As Boolean
        Get
            DemoMode = mblnDemoMode
        End Get
        Set(ByVal Value As Boolean)
            mblnDemoMode = Value
        End Set
    End Property

    Public Property DatabaseRestored As Boolean
        Get
            ' Separate from SkipBackup; setting DatabaseRestored does not change that flag, and
            ' the reverse holds too.
            DatabaseRestored = mblnDatabaseRestored
        End Get
        Set(ByVal Value As Boolean)
            mblnDatabaseRestored = Value
        End Set
    End Property

    Public Property MaxEmployees As Integer
        Get
            ' 0 until set; with EmployeeCount at 3 and MaxEmployees never assigned, a caller's
            ' test of EmployeeCount > MaxEmployees evaluates to True.
            Return mlngMaxEmployees
        End Get
        Set(ByVal Value As Integer)
            mlngMaxEmployees = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until assigned, and the setter accepts Nothing.
    ''' </summary>
    Public Property CurrentConfiguration() As clsConfiguration
        Get
            CurrentConfiguration = mobjCurrentConfiguration
        End Get
        Set(ByVal Value As clsConfiguration)
            mobjCurrentConfiguration = Value
        End Set
    End Property

    Public Property CurrentVariant() As clsVariant
        Get
            ' A clsVariant object kept apart from the AppVariant string; setting one does not fill
            ' the other.
            CurrentVariant = mobjCurrentVariant
        End Get
        Set(ByVal Value As clsVariant)
            mobjCurrentVariant = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until a company is assigned, and the setter accepts Nothing. Callers that
    ''' read company details must allow for that.
    ''' </summary>
    Public Property CurrentCompany() As clsCompany
        Get
            Return mobjCurrentCompany
        End Get
        Set(ByVal Value As clsCompany)
            mobjCurrentCompany = Value
        End Set
    End Property

    Public Property CurrentHolMaintHeader() As clsHolMaintHeader
        Get
            Return mobjCurrentHolMaintHeader
        End Get
        Set(ByVal Value As clsHolMaintHeader)
            mobjCurrentHolMaintHeader = Value
        End Set
    End Property

    Public Property CurrentBulkPayHeader() As clsBulkPayHeader
        Get
            ' Separate from the BulkProcess and BureauBulkPay flags; assigning a header sets
            ' neither flag.
            CurrentBulkPayHeader = mobjCurrentBulkPayHeader
        End Get
        Set(ByVal Value As clsBulkPayHeader)
            mobjCurrentBulkPayHeader = Value
        End Set
    End Property

    Public Property CurrentUserCompany() As clsUserCompany
        Get
            ' Held apart from CurrentUser and CurrentCompany; replacing either of those leaves
            ' this object in place, so the three can refer to different records until a caller
            ' updates them together.
            CurrentUserCompany = mobjCurrentUserCompany
        End Get
        Set(ByVal Value As clsUserCompany)
            mobjCurrentUserCompany = Value
        End Set
    End Property
    Public Property CurrentUser() As clsUser
        Get
            CurrentUser = mobjCurrentUser
        End Get
        Set(ByVal Value As clsUser)
            mobjCurrentUser = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until an employee is assigned, and the setter accepts Nothing.
    ''' </summary>
    Public Property CurrentEmployee() As clsEmployee
        Get
            CurrentEmployee = mobjCurrentEmployee
        End Get
        Set(ByVal Value As clsEmployee)
            mobjCurrentEmployee = Value
        End Set
    End Property

    Public Property RegistrationDetails() As clsRegistration
        Get
            ' Nothing until assigned; MaxUsers and MaxEmployees are separate Integers, so
            ' assigning registration details does not fill them.
            Return mobjRegistrationDetails
        End Get
        Set(ByVal Value As clsRegistration)
            mobjRegistrationDetails = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class keeps EmployeeCount within MaxEmployees; any limit check is up to the
    ''' caller.
    ''' </summary>
    Public Property EmployeeCount() As Integer
        Get
            Return mlngEmployeeCount
        End Get
        Set(ByVal Value As Integer)
            mlngEmployeeCount = Value
        End Set
    End Property

    Public Property PayFrequency() As qgPayFrequencyEnum
        Get
            Return mlngPayFrequency
        End Get
        Set(ByVal value As qgPayFrequencyEnum)
            mlngPayFrequency = value
        End Set
    End Property

    Public Property BulkProcess As Boolean
        Get
            ' Separate from BulkEYU and BureauBulkPay; each of these three bulk-related flags is
            ' set only through its own property.
            Return mblnBulkProcess
        End Get

        Set(ByVal Value As Boolean)
            mblnBulkProcess = Value
        End Set
    End Property

    Public Property MultiPeriodCalc As Boolean
        Get
            Return mblnMultiPeriodCalc
        End Get

        Set(ByVal value As Boolean)
            mblnMultiPeriodCalc = value
        End Set
    End Property

    Public Property MultiPeriodCalcCompleted As Boolean
        Get
            Return mblnMultiPeriodCalcCompleted
        End Get

        Set(ByVal value As Boolean)

            mblnMultiPeriodCalcCompleted = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the String field mstrAppVariant, not by the qgAppVariantEnum field mlngAppVariant.
    ''' </summary>
    Public Property AppVariant() As String
        Get
            AppVariant = mstrAppVariant
        End Get
        Set(ByVal Value As String)
            mstrAppVariant = Value
        End Set
    End Property
    Public Property LastControlName() As String
        Get
            LastControlName = mstrLastControlName
        End Get
        Set(ByVal Value As String)
            mstrLastControlName = Value
        End Set
    End Property

    ''' <summary>
    ''' LastControlName, LastArrayIndex and LastTab are separate fields. Each keeps its last value
    ''' until overwritten, so they can describe different controls.
    ''' </summary>
    Public Property LastArrayIndex() As Integer
        Get
            ' 0 until set; if read as a zero-based index it points at the first element even when
            ' no array position has been recorded.
            Return mlngLastArrayIndex
        End Get
        Set(ByVal Value As Integer)
            mlngLastArrayIndex = Value
        End Set
    End Property

    Public Property LastTab() As Integer
        Get
            LastTab = mlngLastTab
        End Get
        Set(ByVal Value As Integer)
            mlngLastTab = Value
        End Set
    End Property

    Public Property TaxPeriodEnd() As Integer
        Get
            ' When IsNumericNet rejects the stored value, the assignment is skipped and the getter
            ' returns 0, the default for an Integer property.
            If IsNumericNet(mlngTaxPeriodEnd) Then
            TaxPeriodEnd = mlngTaxPeriodEnd
            End If
        End Get
        Set(ByVal Value As Integer)
            ' Stored unchecked, including negative values such as -1.
            mlngTaxPeriodEnd = Value
        End Set
    End Property

    Public Property TaxPeriodStart() As Integer
        Get
            ' When IsNumericNet rejects the stored value, the getter returns 0. Nothing here keeps
            ' TaxPeriodStart at or below TaxPeriodEnd.
            If IsNumericNet(mlngTaxPeriodStart) Then
                TaxPeriodStart = mlngTaxPeriodStart
            End If
        End Get
        Set(ByVal Value As Integer)
            ' Any Integer is kept; with a start of 5 and an end of 2 stored, both getters hand
            ' back those numbers unchanged whenever IsNumericNet accepts them.
            mlngTaxPeriodStart = Value
        End Set
    End Property

    Public Property NoDataForReport As Boolean
        Get
            Return mblnNoDataForReport
        End Get

        Set(ByVal Value As Boolean)
            mblnNoDataForReport = Value
        End Set
    End Property

    Public Property AutomatedReports As Boolean
        Get
            Return mblnAutomatedReports
        End Get

        Set(ByVal Value As Boolean)
            mblnAutomatedReports = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed Object, so any value can be stored and callers must convert it before using its
    ''' members. Returns Nothing until assigned.
    ''' </summary>
    Public Property GalraliaGBA() As Object
        Get
            GalraliaGBA = mobjGalraliaGBA
        End Get
        Set(ByVal Value As Object)
            ' Stores whatever is given, including value types such as an Integer, which are boxed
            ' into the Object field.
            mobjGalraliaGBA = Value
        End Set
    End Property

    ''' <summary>
    ''' The seven PayFrequency PK properties are plain Integers, 0 until set. A caller reading one
    ''' before it is filled gets 0.
    ''' </summary>
    Public Property PayFrequencyMonthlyPK() As Integer
        Get
            Return mintPayFrequencyMonthlyPK
        End Get
        Set(ByVal value As Integer)
            mintPayFrequencyMonthlyPK = value
        End Set
    End Property

    Public Property PayFrequencyWeeklyPK() As Integer
        Get
            Return mintPayFrequencyWeeklyPK
        End Get
        Set(ByVal value As Integer)
            mintPayFrequencyWeeklyPK = value
        End Set
    End Property

    Public Property PayFrequency2WeeklyPK() As Integer
        Get
            ' Separate from PkPayFreq near the end of the class, which is a Long; nothing here
            ' copies between them.
            Return mintPayFrequency2WeeklyPK
        End Get
        Set(ByVal value As Integer)
            mintPayFrequency2WeeklyPK = value
        End Set
    End Property

    Public Property PayFrequency4WeeklyPK() As Integer
        Get
            Return mintPayFrequency4WeeklyPK
        End Get
        Set(ByVal value As Integer)
            mintPayFrequency4WeeklyPK = value
        End Set
    End Property

    Public Property PayFrequencyQuarterlyPK() As Integer
        Get
            Return mintPayFrequencyQuarterlyPK
        End Get
        Set(ByVal value As Integer)
            mintPayFrequencyQuarterlyPK = value
        End Set
    End Property

    Public Property PayFrequencyHalfYearlyPK() As Integer
        Get
            Return mintPayFrequencyHalfYearlyPK
        End Get
        Set(ByVal value As Integer)
            mintPayFrequencyHalfYearlyPK = value
        End Set
    End Property

    ''' <summary>
    ''' The seven keys have no duplicate check, so two frequencies can be given the same key and
    ''' both getters then return it.
    ''' </summary>
    Public Property PayFrequencyAnnualPK() As Integer
        Get
            Return mintPayFrequencyAnnualPK
        End Get
        Set(ByVal value As Integer)
            mintPayFrequencyAnnualPK = value
        End Set
    End Property

    ''' <summary>
    ''' Long, unlike the Integer counts elsewhere in this class; 0 until set.
    ''' </summary>
    Public Property EASNumberOfParts As Long
        Get
            Return mlngEASNumberOfParts
        End Get

        Set(ByVal value As Long)
            mlngEASNumberOfParts = value
        End Set
    End Property

    Public Property EASUniquePartID As String
        Get
            ' Text held apart from EASNumberOfParts; nothing here checks that a part ID falls
            ' within the number of parts.
            Return mstrEASUniquePartID
        End Get

        Set(ByVal value As String)
            mstrEASUniquePartID = value
        End Set
    End Property

    ''' <summary>
    ''' Held as a single string; nothing here parses or validates its content.
    ''' </summary>
    Public Property RTIPKsOfCompaniesWithSameTaxRef As String
        Get
            Return mstrRTIPKsOfCompaniesWithSameTaxRef
        End Get

        Set(ByVal value As String)
            mstrRTIPKsOfCompaniesWithSameTaxRef = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until assigned, and the setter accepts Nothing.
    ''' </summary>
    Public Property RTILogTotals() As clsRTILog
        Get
            RTILogTotals = mobjRTILogTotals
        End Get
        Set(ByVal Value As clsRTILog)
            mobjRTILogTotals = Value
        End Set
    End Property

    ''' <summary>
    ''' Turning FPSNilReturn off does not clear the FPSNilReturn detail fields. They keep whatever
    ''' was last set until each is overwritten.
    ''' </summary>
    Public Property FPSNilReturn As Boolean
        Get
            Return mblnFPSNilReturn
        End Get
        Set(ByVal value As Boolean)
            mblnFPSNilReturn = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Date.MinValue until set.
    ''' </summary>
    Public Property FPSNilReturnSubmissionDate As Date
        Get
            Return mdtmFPSNilReturnSubmissionDate
        End Get
        Set(ByVal value As Date)
            mdtmFPSNilReturnSubmissionDate = value
        End Set
    End Property

    Public Property FPSNilReturnTaxDistrict As String
        Get
            ' TaxDistrict and TaxRef are two separate strings; nothing here joins or checks them,
            ' so a caller needing a combined reference builds it itself.
            Return mstrFPSNilReturnTaxDistrict
        End Get
        Set(ByVal value As String)
            mstrFPSNilReturnTaxDistrict = value
        End Set
    End Property

    Public Property FPSNilReturnTaxRef As String
        Get
            Return mstrFPSNilReturnTaxRef
        End Get
        Set(ByVal value As String)
            mstrFPSNilReturnTaxRef = value
        End Set
    End Property

    Public Property FPSNilReturnPKLUPayFrequency As Integer
        Get
            ' An Integer key held apart from the seven PayFrequency PK properties; nothing checks
            ' that it equals one of them.
            Return mintFPSNilReturnPKLUPayFrequency
        End Get
        Set(ByVal value As Integer)
            mintFPSNilReturnPKLUPayFrequency = value
        End Set
    End Property

    Public Property FPSNilReturnPayPeriod As Integer
        Get
            ' Separate from TaxPeriodStart and TaxPeriodEnd and has no range check, so it returns
            ' 0 until set.
            Return mintFPSNilReturnPayPeriod
        End Get
        Set(ByVal value As Integer)
            mintFPSNilReturnPayPeriod = value
        End Set
    End Property
    Public Property FPSNilReturnAORef As String
        Get
            Return mstrFPSNilReturnAORef
        End Get
        Set(ByVal value As String)
            mstrFPSNilReturnAORef = value
        End Set
    End Property

    Public Property BulkEYU As Boolean
        Get
            ' BulkEYU, ShowEYUOption and EYUTaxYear are stored apart; turning BulkEYU on does not
            ' set a tax year.
            Return mblnBulkEYU
        End Get
        Set(ByVal value As Boolean)
            mblnBulkEYU = value
        End Set
    End Property

    Public Property ResubmitFPS As Boolean
        Get
            ' Separate from GlobalFPSSubmission and SubmitFPSForCurrentEmployee; setting
            ' ResubmitFPS changes neither.
            Return mblnResubmitFPS
        End Get
        Set(ByVal value As Boolean)
            mblnResubmitFPS = value
        End Set
    End Property

    Public Property EYUTaxYear As String
        Get
            Return mstrEYUTaxYear
        End Get

        Set(ByVal value As String)
            mstrEYUTaxYear = value
        End Set
    End Property

    Public Property EPSTaxYear As String
        Get
            Return mstrEPSTaxYear
        End Get

        Set(ByVal value As String)
            mstrEPSTaxYear = value
        End Set
    End Property

    Public Property AutoEnrolmentPIN As Boolean
        Get
            Return mblnAutoEnrolmentPIN
        End Get
        Set(ByVal value As Boolean)
            mblnAutoEnrolmentPIN = value
        End Set
    End Property

    Public Property LateReason As Integer
        Get
            ' An Integer with no range check; a value outside whatever list a caller uses is
            ' stored as given.
            Return mintLateReason
        End Get
        Set(ByVal value As Integer)
            mintLateReason = value
        End Set
    End Property

    ''' <summary>
    ''' Each of the four POI dates returns Date.MinValue until set. Nothing here keeps a From date
    ''' at or before its To date.
    ''' </summary>
    Public Property EPSEarlierPOIFromDate As Date
        Get
            Return mdtmEPSEarlierPOIFromDate
        End Get
        Set(ByVal value As Date)
            mdtmEPSEarlierPOIFromDate = value
        End Set
    End Property

    Public Property EPSEarlierPOIToDate As Date
        Get
            Return mdtmEPSEarlierPOIToDate
        End Get
        Set(ByVal value As Date)
            mdtmEPSEarlierPOIToDate = value
        End Set
    End Property

    Public Property EPSFuturePOIFromDate As Date
        Get
            Return mdtmEPSFuturePOIFromDate
        End Get
        Set(ByVal value As Date)
            mdtmEPSFuturePOIFromDate = value
        End Set
    End Property

    Public Property EPSFuturePOIToDate As Date
        Get
            Return mdtmEPSFuturePOIToDate
        End Get
        Set(ByVal value As Date)
            mdtmEPSFuturePOIToDate = value
        End Set
    End Property

    Public Property ApprenticeLevyOnlySet() As Boolean
        Get
            ' Separate from EmpAllIndOnlySet; both can be True together.
            Return mblnApprenticeLevyOnlySet
        End Get

        Set(ByVal value As Boolean)
            mblnApprenticeLevyOnlySet = value
        End Set
    End Property

    Public Property EmpAllIndOnlySet() As Boolean
        Get
            Return mblnEmpAllIndOnlySet
        End Get

        Set(ByVal value As Boolean)
            mblnEmpAllIndOnlySet = value
        End Set
    End Property

    Public Property PKCompanyForBACSList() As Integer
        Get
            ' An Integer key held apart from CurrentCompany; changing the current company does not
            ' update it.
            Return mlngPKCompanyForBACSList
        End Get

        Set(ByVal value As Integer)
            mlngPKCompanyForBACSList = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Date.MinValue until set; nothing here fills it from the machine clock.
    ''' </summary>
    Public Property TALMEVIKSystemDate() As Date
        Get
            Return mdtmTALMEVIKSystemDate
        End Get

        Set(ByVal value As Date)
            mdtmTALMEVIKSystemDate = value
        End Set
    End Property

    ''' <summary>
    ''' GlobalFPSSubmission and GlobalEPSSubmission are independent flags; both can be True at once.
    ''' </summary>
    Public Property GlobalFPSSubmission() As Boolean
        Get
            Return mblnGlobalFPSSubmission
        End Get

        Set(ByVal value As Boolean)
            mblnGlobalFPSSubmission = value
        End Set
    End Property

    Public Property GlobalEPSSubmission() As Boolean
        Get
            Return mblnGlobalEPSSubmission
        End Get

        Set(ByVal value As Boolean)
            mblnGlobalEPSSubmission = value
        End Set
    End Property

    ''' <summary>
    ''' 0 until set, whichever style that value names, if any.
    ''' </summary>
    Public Property UIStyle() As Enums.UIStyle
        Get
            ' ***** Return the user interface style
            UIStyle = menmUIStyle
        End Get
        Set(ByVal Value As Enums.UIStyle)
            ' ***** Place the user interface style
            menmUIStyle = Value
        End Set
    End Property

    ''' <summary>
    ''' Held apart from UIStyle, so the style and the screen layout can be changed independently.
    ''' </summary>
    Public Property PLView() As Enums.PLView
        Get
            ' ***** Return the PL screen type
            PLView = menmPLView
        End Get
        Set(ByVal Value As Enums.PLView)
            ' ***** Place the PL screen type
            menmPLView = Value
        End Set
    End Property

    Public Property EmployeeSelectionType As clsQTACBL.enmEmployeeTypeSelection
        Get
            Return menmEmployeeSelectionType
        End Get
        Set(value As clsQTACBL.enmEmployeeTypeSelection)
            menmEmployeeSelectionType = value
        End Set
    End Property

    Public Property Sage50Export As Boolean
        Get
            Return mblnSage50Export
        End Get
        Set(ByVal value As Boolean)
            mblnSage50Export = value
        End Set
    End Property


    ''' <summary>
    ''' Separate from the export flag above it; setting one leaves the other as it was.
    ''' </summary>
    Public Property GLCodeNegateDeduction As Boolean
        Get
            Return mblnGlCodeNegateDeduction
        End Get
        Set(ByVal value As Boolean)
            mblnGlCodeNegateDeduction = value
        End Set
    End Property

    ' The report run's selection: the tree node and tax years it was started for, and what it hands back.

    Public Property TreeViewKey() As String
        Get
            ' Nothing until set; its field is declared after this property, which Visual Basic
            ' allows because class members can appear in any order.
            Return mstrTreeViewKey
        End Get
        Set(ByVal Value As String)
            mstrTreeViewKey = Value
        End Set
    End Property
    Private mstrTreeViewKey As String

    Public Property NodeTag() As String
        Get
            ' NodeTag and NodeName are separate strings; setting one leaves the other holding
            ' whatever the last selection left there.
            Return mstrNodeTag
        End Get
        Set(ByVal Value As String)
            mstrNodeTag = Value
        End Set
    End Property
    Private mstrNodeTag As String

    Public Property NodeName() As String
        Get
            Return mstrNodeName
        End Get
        Set(ByVal Value As String)
            mstrNodeName = Value
        End Set
    End Property
    Private mstrNodeName As String

    Public Property TaxYearStart() As String
        Get
            ' Held as text, so compared as strings "9" sorts after "10"; a caller ordering
            ' TaxYearStart against TaxYearEnd needs to convert both first, and nothing here checks
            ' their order.
            Return mstrTaxYearStart
        End Get
        Set(ByVal Value As String)
            mstrTaxYearStart = Value
        End Set
    End Property
    Private mstrTaxYearStart As String

    Public Property TaxYearEnd() As String
        Get
            Return mstrTaxYearEnd
        End Get
        Set(ByVal Value As String)
            mstrTaxYearEnd = Value
        End Set
    End Property
    Private mstrTaxYearEnd As String

    Public Property PkPayFreq() As Long
        Get
            ' A Long, whereas the seven PayFrequency PK properties are Integers; copying a value
            ' above 2,147,483,647 from here into one of them throws an OverflowException when
            ' converted with CInt.
            Return mlngPkPayFreq
        End Get
        Set(ByVal Value As Long)
            mlngPkPayFreq = Value
        End Set
    End Property
    Private mlngPkPayFreq As Long

    Public Property PayWM() As Integer
        Get
            ' An Integer, 0 until set; nothing here derives it from PkPayFreq or from the tax
            ' years.
            Return mintPayWM
        End Get
        Set(ByVal Value As Integer)
            mintPayWM = Value
        End Set
    End Property
    Private mintPayWM As Integer

    Public Property ResultsVisible() As Boolean
        Get
            ' False until set, and not changed by any of the other selection properties in this
            ' block.
            Return mblnResultsVisible
        End Get
        Set(ByVal Value As Boolean)
            mblnResultsVisible = Value
        End Set
    End Property
    Private mblnResultsVisible As Boolean

    Public Property PKSection() As Long
        Get
            ' 0 until set; the Section text is not updated when this key changes.
            Return mlngPKSection
        End Get
        Set(ByVal Value As Long)
            mlngPKSection = Value
        End Set
    End Property
    Private mlngPKSection As Long

End Class
