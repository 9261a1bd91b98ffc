Option Strict Off
Option Explicit On
Imports VELRERIX
''' <summary>
''' Session-wide holder of values passed between forms. Apart from TimeStamp, the four Summary
''' setters and the TaxPeriod getters, every property stores and returns its value unchanged, with
''' no validation and no change notification. Until set, Booleans read False, numbers and enums read
''' 0, and Strings and objects read Nothing. Option Strict Off lets callers assign other types with
''' implicit narrowing conversion, so a bad conversion throws at run time rather than failing the
''' build.
''' </summary>
Public Class clsGlobalData
    Private Const mstr_MODULE_NAME As String = "clsGlobalData"
    'variables to hold global data
    Private mblnEnableVPLink As Boolean
    Private mblnSuppressEmployeeErrorMessages As Boolean
    Private mblnDemoMode As Boolean
    Private mblnDatabaseRestored As Boolean
    Private mblnVPLocked As Boolean
    Private mblnVPCompanyApplyAll As Boolean
    Private mblnBulkProcess As Boolean
    Private mblnMultiPeriodCalc As Boolean
    Private mblnMultiPeriodCalcCompleted As Boolean
    Private mlngPKLUTaxYear As Integer
    Private mlngMaxEmployees As Integer
    Private mlngMaxUsers As Integer
    Private mlngUsersCount As Integer
    Private mlngEmployeeCount As Integer
    Private mlngVPCompanyId As Integer
    Private mlngAppVariant As qgAppVariantEnum
    Private mlngPayFrequency As qgPayFrequency
    Private mstrAppTitle As String
    Private mstrTaxYear As String
    Private mstrFilePath As String
    Private mstrFileName As String
    Private mstrVPCompanyRef As String
    Private mobjCurrentCompany As clsCompany
    Private mobjCurrentEmployee As clsEmployee
    Private mobjRegistrationDetails As clsRegistration
    Private mobjCurrentVariant As clsVariant
    Private mobjCurrentConfiguration As clsConfiguration
    Private mobjCurrentUserCompany As clsUserCompany
    Private mobjCurrentUser As clsUser
    Private mstrApplicationTitle As String
    Private mlngPaySelectionTaxWm As Integer
    Private mstrPaySelectionPayFrequency As String
    Private mstrDefaultprinter As String
    Private mstrAppVariant As String                       'stored as text version of currentVariant PK Also subtituted for above enumerated value which is meaningless outside of debugging
    Private mblnFBIRegistered As Boolean
    Private mstrNICCodeforRefund As String
    Private mblnFBITest As Boolean
    Private mblnBureau As Boolean
    Private mblnBureauBulkPay As Boolean
    Private mlngFKLUPaymentMethod As Integer
    Private mlngFKBankAccount As Integer
    Private mblnPayAllEmployees As Boolean                  'Overwriting ssData property of the void form (Variant)
    Private mstrEmployeeList As String                      'Overwriting ssData property of the void form (Variant)
    Private mstrCrystalPrinter As String
    Private mblnLoadedAssistant As Boolean                '2.5B.01 No not done via global data
    Private mblnAssistantRecordDirty As Boolean                 '2.5B.02 No not done via global data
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
    Private mlngTaxPeriodStart As Integer
    Private mlngTaxPeriodEnd As Integer

    'Versions Variables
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

    'Variables for Where Clauses
    Private mcolListviewSubcontractors As Collection    'List of Ticked Records in Listview
    Private mblnCompanyClientCode As Boolean
    Private mlngWhereLevel1Field As qgDisplayLevelsEnum 'Set which Nominal Fields to use
    Private mlngWhereLevel1Value As Integer             'Store List of which Department/etc
    Private mlngWhereLevel2Field As qgDisplayLevelsEnum 'Set which Nominal Fields to use
    Private mlngWhereLevel2Value As Integer             'Store List of which Divisions/etc
    Private mlngWhereLevel3Field As qgDisplayLevelsEnum 'Set which Nominal Fields to use
    Private mlngWhereLevel3Value As Integer             'Store List of which Locations/etc
    Private mblnPayAllCompanies As Boolean              'Selected to pay all Related Cmps

    ''' <summary>
    ''' Any text can be stored here. The property does not restrict it to the three directives.
    ''' </summary>
    Private mstrAnomalyReport As String                 '1, 2 or 3 report directive for analysis reports
    Private mblnDirtyBank As Boolean
    Private mblnEmpAddDedAnalysis As Boolean            '(changed to boolean from string) 'E','A','X','S'
    Private mblnHideReports As Boolean
    Private mstrSection As String

    Private mblnGlobalSpreadsheet As Boolean
    Private mblnEmployeeAlreadyPaid As Boolean            ' param sent to fbi when FBI988. If True Then supress warning messages and
    Private mblnAbortBacs As Boolean                      ' during paymentglasGetBacsDetails og Boolean if unable to confirm bank details have been changed
    'NOTE ~ This prevents employee getting 2 payments
    ' E.g. if FBI erroneously includes emplyee in this PayRun NOTE: FBI988 should only include employee once  -EvNote2
    '2.5B.10 Test  Moved IRMark data to Regional data from frmTPWizard which is where defaults are incorrectly set. see formLoad code
    Private mstrTestWebsite As String         ' test or live
    Private mstrUniqueID As String           '2.5B.11
    Private mlngFBIType As qgFBIType          'Enum
    Private mstrSenderID As String
    Private mstrPassword As String
    Private mlngResubP38ACorrelationID As Integer
    Private mstrTestMessage As String
    Private mobjP46Declaration As clsP46Declaration
    Private mobjP46ExPatDeclaration As clsP46ExPatDeclaration
    Private mblnNoDataForReport As Boolean            ' for save file Report 123, not just warning dialogue
    Private mblnAutomatedReports As Boolean           ' 2.4C.04

    Private mstrSummaryP14Tax As String                          ' log 386 = summary report
    Private mstrSummaryTotalNIC As String
    Private mstrSummaryStudentLoan As String
    Private mstrSummaryTaxCredits As String
    Private mblnHideErrorMsg As Boolean                 '124

    Private mblnExcludeCTCode As Boolean             '2.5E.03 - BACS File change in School Code Extract
    Private mblnTransmitLive As Boolean

    Private mblnCalcChangeTxtBox As Boolean                ' Email notifies empData has changed  2.1

    Private mlngCosting As qgCosting
    Private mstrCompanyWhere As String
    Private mblnInfoCorrect As Boolean
    Private mblnInactivity As Boolean

    '2.4A.04 CIS Reporting
    Private mstrCISEmpList As String
    Private mblnSuppressPayPeriodWarning As Boolean
    Private mblnDeletedEmp As Boolean                 'General flag for deleted section, department or employee
    Private mblnInitialiseFBI As Boolean
    Private mblnCompanyUpdate As Boolean
    Private mblnMultiPeriodInprogress As Boolean            '2.4D.08 At the present time this in only used to bypass CIS confirmation when closing
    ' a company on the UserCompany form. Cannot find place that had to set this
    ' "true to stop gl showing twice. "
    Private mstrPaperSize As String
    Private mblnFBIMode As Boolean                    'New version of fbi 'False = old version 'True = new
    Private mlngYesNo As qgYesNo
    Private mblnNMWFlag As Boolean
    Private mblnAccruedHol As Boolean
    Private mstrPayslipMessage As String
    ''' <summary>
    ''' Holds the form built by the TimeStamp setter, with dashes between the date parts and a
    ''' midnight time appended.
    ''' </summary>
    Private mstrTimeStamp As String                'yyyy/mm/dd
    Private mstrDuplex As String
    Private mobjGalraliaGBA As Object                 'class object created for all 'GBA' entries 2.5E.02
    Private mintPaperSizeName As Integer              'For use with Crystal Reports   ' 2.5E.05
    Private mstrOriginalDefaultPrinter As String         ' used to save down Default printer before changing P45/ P60 printer 2.5E.06    " Reasonbeing Default printer used in all reports but user expects to
    '               default to laser for the P45 which usually the case
    '               Default printer APPLIES to all Crystal and normal reports e.g. Deductions
    '               shall be saved in glData as OriginalDefaultPrinter so we know what was set

    Private mintReportP45 As qgReportAlignment           'Flag to show if we are printing P45's in Portrait/Landscape
    Private mblnEOYTotalForm As Boolean                  'Most Crystal reports used in EOY using the new Commands (copy to sql server) from BL
    'Only two reports use the old method frmP60P35Options and frmP45Options - This is an indication
    Private mblnPaySelection As Boolean
    Private mblnUseTalmevikPrinterForm As Boolean
    Private mblnExcludeOnHold As Boolean                  '2.5E.15 EvNote39 For seperate Payment of Employees on Hold
    Private mblnCrystalP60 As Boolean
    Private mblnCrystalP45 As Boolean
    Private mintReportOPHZ1 As qgOPHZ1                 '2.51.11 Current Options or PreApril16 (KIT)
    Private mblnCISDeductions As Boolean
    Private mstrConnectionTimeout As String

    Private mblnShowCompany As Boolean

    '2.6.12/.13 Show Donated holiday and Who Added in Pers Allow table
    Private mblnPersAllow As Boolean
    Private mblnUseCrystalDotmatrixPayslip As Boolean       '2.7.01
    Private mblnSendNextSubmission As Boolean            '2.7.06 Next Live RTI submission not due

    '3.40.01 Not saved into global data for the following properties - used to
    'pass data from frmReportTreeview to frmReportManagerInclude on Report Manager Changes
    Private mstrTreeViewKey As String
    Private mintNodePos As Integer
    Private mstrNodeTag As String
    Private mstrNodeName As String

    '3.40.18  BUG6518  Take into account changing Tax Years in Report Manager
    Private mstrTaxYearStart As String
    Private mstrTaxYearEnd As String
    ''' <summary>
    ''' Declared Long while most other keys here are Integer. Under Option Strict Off, copying
    ''' PkPayFreq or PKSection into an Integer throws OverflowException once the value passes
    ''' 2147483647.
    ''' </summary>
    Private mlngPkPayFreq As Long
    Private mblnResultsVisible As Boolean
    Private mintPayWM As Integer
    Private mlngPKSection As Long
    Private mblnSTGreaterThanPT As Boolean       '3.71.01

    '3.71.03
    Private mblnSinglePDF As Boolean
    Private mblnSpecialist As Boolean          '4.2.35
    Private mstrPayslipNameFormat As String     '4.12
    Public Property PayslipNameFormat() As String
        Get
            Return mstrPayslipNameFormat
        End Get
        Set(ByVal Value As String)
            mstrPayslipNameFormat = Value
        End Set
    End Property
    Public Property Specialist() As Boolean
        Get
            Return mblnSpecialist
        End Get
        Set(ByVal Value As Boolean)
            mblnSpecialist = Value
        End Set
    End Property
    Public Property SinglePDF() As Boolean
        Get
            Return mblnSinglePDF
        End Get
        Set(ByVal Value As Boolean)
            mblnSinglePDF = Value
        End Set
    End Property
    Public Property STGreaterThanPT() As Boolean
        Get
            Return mblnSTGreaterThanPT
        End Get
        Set(ByVal Value As Boolean)
            mblnSTGreaterThanPT = Value
        End Set
    End Property
    ''' <summary>
    ''' Long, like PkPayFreq. Assigning it to an Integer is an implicit narrowing conversion that
    ''' fails at run time above Integer.MaxValue.
    ''' </summary>
    Public Property PKSection() As Long
        Get
            Return mlngPKSection
        End Get
        Set(ByVal Value As Long)
            mlngPKSection = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given, with no check against PkPayFreq or PayFrequency.
    ''' </summary>
    Public Property PayWM() As Integer
        Get
            Return mintPayWM
        End Get
        Set(ByVal Value As Integer)
            mintPayWM = Value
        End Set
    End Property
    Public Property ResultsVisible() As Boolean
        Get
            Return mblnResultsVisible
        End Get
        Set(ByVal Value As Boolean)
            mblnResultsVisible = Value
        End Set
    End Property

    Public Property PkPayFreq() As Long
        Get
            Return mlngPkPayFreq
        End Get
        Set(ByVal Value As Long)
            mlngPkPayFreq = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, not parsed as a date. Nothing checks that TaxYearStart comes before
    ''' TaxYearEnd.
    ''' </summary>
    Public Property TaxYearStart() As String
        Get
            Return mstrTaxYearStart
        End Get
        Set(ByVal Value As String)
            mstrTaxYearStart = Value
        End Set
    End Property

    Public Property TaxYearEnd() As String
        Get
            Return mstrTaxYearEnd
        End Get
        Set(ByVal Value As String)
            mstrTaxYearEnd = Value
        End Set
    End Property


    Public Property NodeName() As String
        Get
            Return mstrNodeName
        End Get
        Set(ByVal Value As String)
            mstrNodeName = Value
        End Set
    End Property

    Public Property NodeTag() As String
        Get
            Return mstrNodeTag
        End Get
        Set(ByVal Value As String)
            mstrNodeTag = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 until set, which cannot be told apart from a real position of 0.
    ''' </summary>
    Public Property NodePos() As Integer
        Get
            Return mintNodePos
        End Get
        Set(ByVal Value As Integer)
            mintNodePos = Value
        End Set
    End Property

    ''' <summary>
    ''' These four values carry one selected node from one form to the next. Each is set on its own,
    ''' so a reader can see a mix of old and new values if only some are assigned.
    ''' </summary>
    Public Property TreeViewKey() As String
        Get
            Return mstrTreeViewKey
        End Get
        Set(ByVal Value As String)
            mstrTreeViewKey = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain flag with no link to TransmitLive or FBITest.
    ''' </summary>
    Public Property SendNextSubmission() As Boolean
        Get
            Return mblnSendNextSubmission
        End Get
        Set(ByVal Value As Boolean)
            mblnSendNextSubmission = Value
        End Set
    End Property

    Public Property UseCrystalDotmatrixPayslip() As Boolean
        Get
            Return mblnUseCrystalDotmatrixPayslip
        End Get
        Set(ByVal Value As Boolean)
            mblnUseCrystalDotmatrixPayslip = Value
        End Set
    End Property
    Public Property PersAllow() As Boolean
        Get
            Return mblnPersAllow
        End Get
        Set(ByVal Value As Boolean)
            mblnPersAllow = Value
        End Set
    End Property
    ''' <summary>
    ''' Kept as text. Callers must convert it to a number before use.
    ''' </summary>
    Public Property ConnectionTimeout() As String
        '  ## PR1035
        Get
            Return mstrConnectionTimeout
        End Get
        Set(ByVal Value As String)
            mstrConnectionTimeout = Value
        End Set
    End Property

    Public Property ShowCompany() As Boolean
        '2.6.13 Show Alternative Company Name if not in client code
        Get
            Return mblnShowCompany
        End Get
        Set(ByVal Value As Boolean)
            mblnShowCompany = Value
        End Set
    End Property
    Public Property CISDeductions() As Boolean
        '2.6.17
        Get
            Return mblnCISDeductions
        End Get
        Set(ByVal Value As Boolean)
            mblnCISDeductions = Value
        End Set
    End Property
    Public Property CrystalP60() As Boolean
        '2.51.37
        Get
            Return mblnCrystalP60
        End Get
        Set(ByVal Value As Boolean)
            mblnCrystalP60 = Value
        End Set
    End Property
    Public Property CrystalP45() As Boolean
        '2.51.37
        Get
            Return mblnCrystalP45
        End Get
        Set(ByVal Value As Boolean)
            mblnCrystalP45 = Value
        End Set
    End Property
    Public Property ExcludeOnHold() As Boolean
        'EvNote39 2.5E.15
        Get
            Return mblnExcludeOnHold
        End Get
        Set(ByVal Value As Boolean)
            mblnExcludeOnHold = Value
        End Set
    End Property

    Public Property UseTalmevikPrinterForm() As Boolean
        'EvData52 2.5E.16 allows user to decide not to embed Talmevik printer form in Crys selection form
        Get
            Return mblnUseTalmevikPrinterForm
        End Get
        Set(ByVal Value As Boolean)
            mblnUseTalmevikPrinterForm = Value
        End Set
    End Property


    Public Property PaySelection() As Boolean
        Get
            Return mblnPaySelection
        End Get
        Set(ByVal Value As Boolean)
            mblnPaySelection = Value
        End Set
    End Property

    ' This next part is a way to keep defaultprinter stuff as it was
    ' but also allow another printer to be used without affecting user settings
    ' Save down with Options form load ## PR113
    Public Property EOYTotalForm() As Boolean
        '2.5E.13 Data44
        Get
            Return mblnEOYTotalForm
        End Get
        Set(ByVal Value As Boolean)
            mblnEOYTotalForm = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Defaultprinter never updates this value, and nothing here copies it back. Restoring
    ''' the earlier default printer after a P45 or P60 run is up to the caller that saved it.
    ''' </summary>
    Public Property OriginalDefaultPrinter() As String
        '2.5E.06 EvData43
        Get
            Return mstrOriginalDefaultPrinter
        End Get
        Set(ByVal Value As String)
            mstrOriginalDefaultPrinter = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0 until set. It is separate from CrystalP45, which is a plain flag.
    ''' </summary>
    Public Property ReportP45() As qgReportAlignment
        '2.5C.02 flag
        Get
            Return mintReportP45
        End Get
        Set(ByVal Value As qgReportAlignment)
            mintReportP45 = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0 until set, and the setter does not validate the value.
    ''' </summary>
    Public Property ReportOPHZ1() As qgOPHZ1
        '2.51.11 PR597
        Get
            Return mintReportOPHZ1
        End Get
        Set(ByVal Value As qgOPHZ1)
            mintReportOPHZ1 = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the string the setter built, never the caller's original text. It stays
    ''' Nothing until a value has been assigned once.
    ''' </summary>
    Public Property TimeStamp() As String
        Get
            Return mstrTimeStamp
        End Get
        Set(ByVal Value As String)
            ' CDate reads Value using the current culture's date rules, so "05/04/2018" means 5
            ' April under en-GB but 4 May under en-US. Text it cannot parse throws
            ' InvalidCastException before anything is assigned, which leaves the previous
            ' timestamp in place.
            Value = CDate(Value).ToString("yyyy-MM-dd")
            ' The stored text is always the date with dashes plus a fixed midnight time, so 19
            ' April 2018 at 14:30 becomes "2018-04-19T00:00:00". Any time of day in the input is
            ' dropped.
            Value = Replace(Value, "/", "-") & "T00:00:00"
            mstrTimeStamp = Value
        End Set
    End Property

    Public Property PayslipMessage() As String
        Get
            Return mstrPayslipMessage
        End Get
        Set(ByVal Value As String)
            mstrPayslipMessage = Value
        End Set
    End Property

    Public Property MultiPeriodInprogress() As Boolean
        Get
            Return mblnMultiPeriodInprogress
        End Get
        Set(ByVal Value As Boolean)
            mblnMultiPeriodInprogress = Value
        End Set
    End Property


    Public Property AccruedHol() As Boolean
        '2.51.01
        Get
            Return mblnAccruedHol
        End Get
        Set(ByVal Value As Boolean)
            mblnAccruedHol = Value
        End Set
    End Property

    Public Property NMWFlag() As Boolean
        '2.5E.01
        Get
            Return mblnNMWFlag
        End Get
        Set(ByVal Value As Boolean)
            mblnNMWFlag = Value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to 0 before assignment. It is not tied to any other property here.
    ''' </summary>
    Public Property YesNo() As qgYesNo
        '2.5E.25 allow for change Hide or show cover sheet
        Get
            Return mlngYesNo
        End Get
        Set(ByVal Value As qgYesNo)
            mlngYesNo = Value
        End Set
    End Property
    Public Property FBIMode() As Boolean
        Get
            Return mblnFBIMode
        End Get
        Set(ByVal Value As Boolean)
            mblnFBIMode = Value
        End Set
    End Property
    ''' <summary>
    ''' Only holds the size to restore later. This class never restores it.
    ''' </summary>
    Public Property PaperSize() As String
        'to save default papersize and restore after change if necessary
        Get
            Return mstrPaperSize
        End Get
        Set(ByVal Value As String)
            mstrPaperSize = Value
        End Set
    End Property

    Public Property PaperSizeName() As Integer
        '2.5E.05
        Get
            Return mintPaperSizeName
        End Get
        Set(ByVal Value As Integer)
            mintPaperSizeName = Value
        End Set
    End Property
    Public Property CompanyUpdate() As Boolean
        Get
            Return mblnCompanyUpdate
        End Get
        Set(ByVal Value As Boolean)
            mblnCompanyUpdate = Value
        End Set
    End Property

    Public Property InitialiseFBI() As Boolean
        Get
            Return mblnInitialiseFBI
        End Get
        Set(ByVal Value As Boolean)
            mblnInitialiseFBI = Value
        End Set
    End Property
    ''' <summary>
    ''' One flag shared by section, department and employee deletions. Whichever sets it last wins,
    ''' and it is not cleared automatically.
    ''' </summary>
    Public Property DeletedEmp() As Boolean
        'General flag 2.5A.21 for deleted section, department or employee
        Get
            Return mblnDeletedEmp
        End Get
        Set(ByVal Value As Boolean)
            mblnDeletedEmp = Value
        End Set
    End Property

    ''' <summary>
    ''' Remains in force for every later read until a caller resets it.
    ''' </summary>
    Public Property SuppressPayPeriodWarning() As Boolean
        Get
            Return mblnSuppressPayPeriodWarning
        End Get
        Set(ByVal Value As Boolean)
            mblnSuppressPayPeriodWarning = Value
        End Set
    End Property

    Public Property CISEmpList() As String
        Get
            Return mstrCISEmpList
        End Get
        Set(ByVal Value As String)
            mstrCISEmpList = Value
        End Set
    End Property

    Public Property Inactivity() As Boolean
        Get
            Return mblnInactivity
        End Get
        Set(ByVal Value As Boolean)
            mblnInactivity = Value
        End Set
    End Property

    Public Property InfoCorrect() As Boolean
        Get
            Return mblnInfoCorrect
        End Get
        Set(ByVal Value As Boolean)
            mblnInfoCorrect = Value
        End Set
    End Property

    ''' <summary>
    ''' Text stored as given, with no parsing or escaping here.
    ''' </summary>
    Public Property CompanyWhere() As String
        Get
            Return mstrCompanyWhere
        End Get
        Set(ByVal Value As String)
            mstrCompanyWhere = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0 until set, and any underlying value is accepted.
    ''' </summary>
    Public Property Costing() As qgCosting
        'EvNote 01v
        Get
            Return mlngCosting
        End Get
        Set(ByVal Value As qgCosting)
            mlngCosting = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds a reference to the caller's Collection, not a copy. Adding to or removing from the
    ''' returned Collection changes what every other reader of this property sees.
    ''' </summary>
    Public Property ListviewSubcontractors() As Collection
        Get
            ' Assigning to the property name sets the value the getter returns, the same as a
            ' Return statement.
            ListviewSubcontractors = mcolListviewSubcontractors
        End Get
        Set(ByVal Value As Collection)
            mcolListviewSubcontractors = Value
        End Set
    End Property

    ''' <summary>
    ''' A single Boolean, so repeated changes before a recalculation leave it at True, and it
    ''' records no count.
    ''' </summary>
    Public Property CalcChangeTxtBox() As Boolean
        Get
            ' Indicates user clcik calculate after INPUT changes
            ' Must be more than one occurence as more than one event can change data if this
            ' is to be used rather than check employees count
            Return mblnCalcChangeTxtBox
        End Get
        Set(ByVal Value As Boolean)
            mblnCalcChangeTxtBox = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns False until set, which is read as the test setting.
    ''' </summary>
    Public Property TransmitLive() As Boolean
        Get
            '2.6.01  i.e. True if Live or False if Test
            Return (mblnTransmitLive)
        End Get
        Set(ByVal Value As Boolean)
            mblnTransmitLive = Value
        End Set
    End Property

    Public Property ExcludeCTCode() As Boolean
        '2.5E(-.03) - BACS File change in School Code Extract
        ' Pay Analysis can be run on BACS Annual CT code deduction with out any err.
        ' messages arising due to CT Code not extracted from the BACS file
        ' This throws up the "Ask me later option" in TP wizard.
        ' TPAutomation process now forces the user to exlude the CT
        ' NOTE1: Terms of sub-system development agreement transfers an automatic agreement to have
        '   written programme(s) or changes made to a Programme
        '   E.g. At time FBI has a change see Email dated 14/10/2009
        '   This would mean maitenance code for TPWizard and Pay Analysis would be amended
        '   to include FBI bypass facility
        '   This process involves a new global data variable to hold the selection
        'New 2.5E.0301 No combined Where Clause  29/10/2009
        Get
            Return mblnExcludeCTCode
        End Get
        Set(ByVal Value As Boolean)
            mblnExcludeCTCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Persists for the session once set, until a caller assigns False.
    ''' </summary>
    Public Property HideErrorMsg() As Boolean
        '124 - PRef#75
        '   Used to suppress error message for lesser experienced users
        Get
            Return mblnHideErrorMsg
        End Get
        Set(ByVal Value As Boolean)
            mblnHideErrorMsg = Value
        End Set
    End Property


    Public Property SummaryTaxCredits() As String
        'log 386
        '   TP Reports Menu Page 3 Option 7 (short summary report) for TalmevikR 1718
        'Was:ee.TaxCredits- Changed 19/04/2018
        Get
            Return mstrSummaryTaxCredits
        End Get
        Set(ByVal Value As String)
            ' The stored text is whatever RoundDecimalPlaces returns for two places, not the
            ' assigned value. Reading SummaryTaxCredits back can therefore differ from what was
            ' set.
            mstrSummaryTaxCredits = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property SummaryStudentLoan() As String
        'log 386
        '   TP Reports Menu Page 3 Option 7 (short summary report) for TalmevikR 1718
        Get
            Return mstrSummaryStudentLoan
        End Get
        Set(ByVal Value As String)
            ' Stored through RoundDecimalPlaces to two places, like the other Summary properties,
            ' so the getter can return text different from the input.
            mstrSummaryStudentLoan = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property SummaryTotalNIC() As String
        'log 386
        '   TP Reports Menu Page 3 Option 7 (short summary report) for TalmevikR 1718
        Get
            Return mstrSummaryTotalNIC
        End Get
        Set(ByVal Value As String)
            ' Stored through RoundDecimalPlaces to two places. The getter returns that result, not
            ' the raw assigned value.
            mstrSummaryTotalNIC = RoundDecimalPlaces(Value, 2)
        End Set
    End Property


    Public Property SummaryP14Tax() As String
        'log 386
        '   TP Reports Menu Page 3 Option 7 (short summary report) for TalmevikR 1718
        Get
            Return mstrSummaryP14Tax
        End Get
        Set(ByVal Value As String)
            ' Stored through RoundDecimalPlaces to two places. The four Summary properties are set
            ' independently, and nothing here totals or cross-checks them.
            mstrSummaryP14Tax = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    ''' <summary>
    ''' Held by reference. The same declaration object is seen by every reader until it is replaced.
    ''' </summary>
    Public Property P46Declaration() As clsP46Declaration
        'log 396
        '   P46 Declaration
        Get
            Return mobjP46Declaration
        End Get
        Set(ByVal Value As clsP46Declaration)
            mobjP46Declaration = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept separately from P46Declaration. Setting one leaves the other as it was.
    ''' </summary>
    Public Property P46ExPatDeclaration() As clsP46ExPatDeclaration
        'P46 Declaration
        Get
            Return mobjP46ExPatDeclaration
        End Get
        Set(ByVal Value As clsP46ExPatDeclaration)
            mobjP46ExPatDeclaration = Value
        End Set
    End Property

    Public Property TestMessage() As String
        Get
            Return mstrTestMessage
        End Get
        Set(ByVal Value As String)
            mstrTestMessage = Value
        End Set
    End Property
    ''' <summary>
    ''' 0 until set, which callers cannot tell apart from a real key of 0.
    ''' </summary>
    Public Property ResubP38ACorrelationID() As Integer
        'log 398
        '   Resubmission of P38A when all saved digital files created for P38A are deleted
        '   Access user using National Insurance Company Name to create a resubmisssion Password
        '   E.g. Customers logging non-receipt of payment of ER1 to NI
        'Primary_Key for Resubmission record in BL.clsResubmission class
        Get
            Return mlngResubP38ACorrelationID
        End Get
        Set(ByVal Value As Integer)
            mlngResubP38ACorrelationID = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until set. It is not linked to Password, and each must be assigned separately.
    ''' </summary>
    Public Property SenderID() As String
        'log 394
        '   Alternate Sender ID
        Get
            Return mstrSenderID
        End Get
        Set(ByVal Value As String)
            mstrSenderID = Value
        End Set
    End Property

    Public Property Password() As String
        'log 394
        '   Alternate Sender ID
        Get
            Return mstrPassword
        End Get
        Set(ByVal Value As String)
            mstrPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 until set, whether or not 0 is a listed FBI type.
    ''' </summary>
    Public Property FBIType() As qgFBIType
        Get
            ' log 398
            ' Original                                              PolicyNumber
            ' ##--FROM 6th FEB for generic R&R------##
            ' Resubmission of P38A when all saved digital files     PolicyResubmission
            ' P64 End of Year Declaration (EMI)                     PolicyExpatP64
            ' P46 Declaration                                       PolicyExpatP46
            ' Pay Rate change                                       PolicyPayCode

            Return mlngFBIType
        End Get
        Set(ByVal Value As qgFBIType)
            mlngFBIType = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until set, and the value is not checked for uniqueness.
    ''' </summary>
    Public Property UniqueID() As String
        Get
            Return mstrUniqueID
        End Get
        Set(ByVal Value As String)
            mstrUniqueID = Value
        End Set
    End Property

    ''' <summary>
    ''' Any text is stored, not only the test or live values named in the field comment.
    ''' </summary>
    Public Property TestWebsite() As String
        'PR1001 2.5B.10 top of application set to take account of days of the week
        'from 2.5B.10 IRMark data moved to Regional data from frmTPWizard which is where defaults
        'are incorrectly set.  see formLoad code
        Get
            Return mstrTestWebsite
        End Get
        Set(ByVal Value As String)
            mstrTestWebsite = Value
        End Set
    End Property

    ''' <summary>
    ''' Stays True once set until a caller clears it, so a later BACS run sees the earlier abort
    ''' unless it resets the flag.
    ''' </summary>
    Public Property AbortBacs() As Boolean
        Get
            Return mblnAbortBacs
        End Get
        Set(ByVal Value As Boolean)
            mblnAbortBacs = Value
        End Set
    End Property

    ''' <summary>
    ''' Not cleared between employees here. The caller must reset it before checking the next
    ''' employee.
    ''' </summary>
    Public Property EmployeeAlreadyPaid() As Boolean
        '2.5B.10 - Used to confirm if employee has already been paid for period
        Get
            Return mblnEmployeeAlreadyPaid
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeeAlreadyPaid = Value
        End Set
    End Property

    Public Property GlobalSpreadsheet() As Boolean
        Get
            Return mblnGlobalSpreadsheet
        End Get
        Set(ByVal Value As Boolean)
            mblnGlobalSpreadsheet = Value
        End Set
    End Property

    Public Property HideReports() As Boolean
        Get
            Return mblnHideReports
        End Get
        Set(ByVal Value As Boolean)
            mblnHideReports = Value
        End Set
    End Property

    Public Property EmpAddDedAnalysis() As Boolean
        '2.5B.07 Re-instated to flag switching between Pay Anal & Emp. Add & Ded Reports
        'Updated 2.5C.29
        Get
            Return mblnEmpAddDedAnalysis
        End Get
        Set(ByVal Value As Boolean)
            mblnEmpAddDedAnalysis = Value
        End Set
    End Property
    Public Property DirtyBank() As Boolean
        '2.4D.05
        Get
            Return mblnDirtyBank
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyBank = Value
        End Set
    End Property
    Public Property Section() As String
        'log2 pr52 used in frmCoBanksSRP.cls
        Get
            Return mstrSection
        End Get
        Set(ByVal Value As String)
            mstrSection = Value
        End Set
    End Property

    ''' <summary>
    ''' Any text is stored, not only "1", "2" or "3".
    ''' </summary>
    Public Property AnomalyReport() As String
        Get
            ' set in frmAnalysis Reports and used in AppliedValues.cls
            Return mstrAnomalyReport
        End Get
        Set(ByVal Value As String)
            mstrAnomalyReport = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored independently of the WhereLevel properties. Setting it neither clears nor fills them.
    ''' </summary>
    Public Property PayAllCompanies() As Boolean
        '2.5B.01 - Set to true if "All Related Companies" radio button selected
        ' Also set to true, by Selection Where_Clause.cls, if "Lowest - by User_Company Authority"
        ' is selected. All Related Companies button also selects this option to access Where_Clause
        Get
            Return mblnPayAllCompanies
        End Get
        Set(ByVal Value As Boolean)
            mblnPayAllCompanies = Value
        End Set
    End Property

    ''' <summary>
    ''' Enum properties default to 0 whether or not 0 is a defined member. The setter accepts any
    ''' value of the underlying type without checking it.
    ''' </summary>
    Public Property WhereLevel1Field() As qgDisplayLevelsEnum
        '2.5B.01
        Get
            Return mlngWhereLevel1Field
        End Get
        Set(ByVal Value As qgDisplayLevelsEnum)
            mlngWhereLevel1Field = Value
        End Set
    End Property

    Public Property WhereLevel2Field() As qgDisplayLevelsEnum
        '2.5B.01
        Get
            Return mlngWhereLevel2Field
        End Get
        Set(ByVal Value As qgDisplayLevelsEnum)
            mlngWhereLevel2Field = Value
        End Set
    End Property

    Public Property WhereLevel3Field() As qgDisplayLevelsEnum
        '2.5B.01
        Get
            Return mlngWhereLevel3Field
        End Get
        Set(ByVal Value As qgDisplayLevelsEnum)
            mlngWhereLevel3Field = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 until set. The three level values are independent of their Field properties, so a value
    ''' can be left over from a previous field choice.
    ''' </summary>
    Public Property WhereLevel1Value() As Integer
        '2.5B.01
        Get
            Return mlngWhereLevel1Value
        End Get
        Set(ByVal Value As Integer)
            mlngWhereLevel1Value = Value
        End Set
    End Property

    Public Property WhereLevel2Value() As Integer
        '2.5B.01
        Get
            Return mlngWhereLevel2Value
        End Get
        Set(ByVal Value As Integer)
            mlngWhereLevel2Value = Value
        End Set
    End Property

    Public Property WhereLevel3Value() As Integer
        '2.5B.01
        Get
            Return mlngWhereLevel3Value
        End Get
        Set(ByVal Value As Integer)
            mlngWhereLevel3Value = Value
        End Set
    End Property

    ''' <summary>
    ''' A single value for the whole session, separate from any company record.
    ''' </summary>
    Public Property CompanyClientCode() As Boolean
        '2.5B.01 Company wide flag not Company record flag  29.10.08
        'For Reporting functions depending on regionalconstants setting
        Get
            Return mblnCompanyClientCode
        End Get
        Set(ByVal Value As Boolean)
            mblnCompanyClientCode = Value
        End Set
    End Property


    ''' <summary>
    ''' Source and Target collections are held as separate references. Setting one never fills,
    ''' copies into or clears its partner.
    ''' </summary>
    Public Property TargetDepartments() As clsDepartments
        '2.5B.08 2.5B.07
        Get
            Return mcolTargetDepartments
        End Get
        Set(ByVal Value As clsDepartments)
            mcolTargetDepartments = Value
        End Set
    End Property

    Public Property TargetDivisions() As clsDivisions
        '2.5B.08 2.5B.07
        Get
            Return mcolTargetDivisions
        End Get
        Set(ByVal Value As clsDivisions)
            mcolTargetDivisions = Value
        End Set
    End Property

    Public Property TargetLocations() As clsLocations
        '2.5B.08 2.5B.07
        Get
            Return mcolTargetLocations
        End Get
        Set(ByVal Value As clsLocations)
            mcolTargetLocations = Value
        End Set
    End Property

    Public Property TargetLUNICodes() As clsLUNICodes
        '2.5B.08 2.5B.07
        Get
            Return mcolTargetLUNICodes
        End Get
        Set(ByVal Value As clsLUNICodes)
            mcolTargetLUNICodes = Value
        End Set
    End Property

    Public Property TargetLUPaymentMethods() As clsLUPaymentMethods
        '2.5B.08 2.5B.07
        Get
            Return mcolTargetLUPaymentMethods
        End Get
        Set(ByVal Value As clsLUPaymentMethods)
            mcolTargetLUPaymentMethods = Value
        End Set
    End Property

    Public Property TargetLUPayFrequencys() As clsLUPayFrequencys
        '2.5B.08 2.5B.07
        Get
            Return mcolTargetLUPayFrequencys
        End Get
        Set(ByVal Value As clsLUPayFrequencys)
            mcolTargetLUPayFrequencys = Value
        End Set
    End Property

    Public Property TargetLUTaxYears() As clsLUTaxYears
        '2.5B.08 2.5B.07
        Get
            Return mcolTargetLUTaxYears
        End Get
        Set(ByVal Value As clsLUTaxYears)
            mcolTargetLUTaxYears = Value
        End Set
    End Property

    Public Property TargetEmployeeAEOs() As clsEmployeeAEOs
        '2.51.09 PR613
        Get
            Return mcolTargetEmployeeAEOs
        End Get
        Set(ByVal Value As clsEmployeeAEOs)
            mcolTargetEmployeeAEOs = Value
        End Set
    End Property

    ''' <summary>
    ''' Held by reference. Callers that change the returned collection change it for every reader.
    ''' </summary>
    Public Property SourceEmployeeAEOs() As clsEmployeeAEOs
        '2.51.09 PR613
        Get
            Return mcolSourceEmployeeAEOs
        End Get
        Set(ByVal Value As clsEmployeeAEOs)
            mcolSourceEmployeeAEOs = Value
        End Set
    End Property

    Public Property SourceLUTaxYears() As clsLUTaxYears
        '2.5B.08 2.5B.07
        Get
            Return mcolSourceLUTaxYears
        End Get
        Set(ByVal Value As clsLUTaxYears)
            mcolSourceLUTaxYears = Value
        End Set
    End Property

    Public Property SourceLUPayFrequencys() As clsLUPayFrequencys
        '2.5B.08 2.5B.07
        Get
            Return mcolSourceLUPayFrequencys
        End Get
        Set(ByVal Value As clsLUPayFrequencys)
            mcolSourceLUPayFrequencys = Value
        End Set
    End Property

    Public Property SourceLUPaymentMethods() As clsLUPaymentMethods
        '2.5B.08 2.5B.07
        Get
            Return mcolSourceLUPaymentMethods
        End Get
        Set(ByVal Value As clsLUPaymentMethods)
            mcolSourceLUPaymentMethods = Value
        End Set
    End Property

    Public Property SourceLUNICodes() As clsLUNICodes
        '2.5B.08 2.5B.07
        Get
            Return mcolSourceLUNICodes
        End Get
        Set(ByVal Value As clsLUNICodes)
            mcolSourceLUNICodes = Value
        End Set
    End Property

    Public Property SourceDepartments() As clsDepartments
        '2.5B.07
        Get
            Return mcolSourceDepartments
        End Get
        Set(ByVal Value As clsDepartments)
            mcolSourceDepartments = Value
        End Set
    End Property

    Public Property SourceDivisions() As clsDivisions
        '2.5B.07
        Get
            Return mcolSourceDivisions
        End Get
        Set(ByVal Value As clsDivisions)
            mcolSourceDivisions = Value
        End Set
    End Property
    Public Property SourceLocations() As clsLocations
        '2.5B.07
        Get
            Return mcolSourceLocations
        End Get
        Set(ByVal Value As clsLocations)
            mcolSourceLocations = Value
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is stored, so values other than the 0 and 1 described in the setter comment are
    ''' kept as given.
    ''' </summary>
    Public Property BACSFormat() As Integer
        '2.5A.25 BACS Credit/ Debit Format Processing
        Get
            Return mlngBACSFormat
        End Get
        Set(ByVal Value As Integer)
            'Pass flag 1=New format 0=Old format
            mlngBACSFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores any Integer without a range or uniqueness check. It stays 0 until set.
    ''' </summary>
    Public Property BatchCode() As Integer
        'FBI Auddis Batch Code  2.5A.23
        Get
            Return mlngBatchCode
        End Get
        Set(ByVal Value As Integer)
            mlngBatchCode = Value
        End Set

    End Property

    ''' <summary>
    ''' Applies until reset. Nothing here clears it after one backup is skipped.
    ''' </summary>
    Public Property SkipBackup() As Boolean
        Get
            Return mblnSkipBackup
        End Get
        Set(ByVal Value As Boolean)
            mblnSkipBackup = Value
        End Set
    End Property

    ''' <summary>
    ''' False until set. It stays at its last value across runs until reassigned.
    ''' </summary>
    Public Property DuplicateP14P60() As Boolean
        '2.5D.12
        Get
            Return mblnDuplicateP14P60
        End Get
        Set(ByVal Value As Boolean)
            mblnDuplicateP14P60 = Value
        End Set
    End Property

    ''' <summary>
    ''' An index stored as given. Nothing here checks it against the tab count of any form.
    ''' </summary>
    Public Property CompanyTab() As Integer
        Get
            Return mlngCompanyTab
        End Get
        Set(ByVal Value As Integer)
            mlngCompanyTab = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain flag. Setting it does not reset any printer by itself.
    ''' </summary>
    Public Property ResetPrinter() As Boolean
        'Set in ctlPrinterSetup, Reset in sreports after printing
        Get
            Return mblnResetPrinter
        End Get
        Set(ByVal Value As Boolean)
            mblnResetPrinter = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as text, not as a number. Callers must agree on the exact strings used.
    ''' </summary>
    Public Property Duplex() As String
        Get
            Return mstrDuplex
        End Get
        Set(ByVal Value As String)
            'Used to set Simplex widths in Sreports printing
            mstrDuplex = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. Nothing checks that the bin exists on the chosen printer.
    ''' </summary>
    Public Property PaperBin() As String
        Get
            Return mstrPaperBin
        End Get
        Set(ByVal Value As String)
            mstrPaperBin = Value
        End Set
    End Property

    ''' <summary>
    ''' Not cleared when LoadedAssistant changes. Each flag is set separately.
    ''' </summary>
    Public Property AssistantRecordDirty() As Boolean
        '2.5B.02
        Get
            Return mblnAssistantRecordDirty
        End Get
        Set(ByVal Value As Boolean)
            mblnAssistantRecordDirty = Value
        End Set
    End Property


    Public Property LoadedAssistant() As Boolean
        '2.5B.01
        Get
            Return mblnLoadedAssistant
        End Get
        Set(ByVal Value As Boolean)
            mblnLoadedAssistant = Value
        End Set
    End Property

    ''' <summary>
    ''' Separate from Defaultprinter. Setting one does not change the other.
    ''' </summary>
    Public Property CrystalPrinter() As String
        'For Crystal ~ Different process to InForm for DotMatrix (PDF can use different printers of any type/purpose)
        Get
            Return mstrCrystalPrinter
        End Get
        Set(ByVal Value As String)
            mstrCrystalPrinter = Value
        End Set
    End Property


    ''' <summary>
    ''' Free text stored as given. Its format is fixed by whoever builds it, not by this class.
    ''' </summary>
    Public Property EmployeeList() As String

        Get
            Return mstrEmployeeList
        End Get
        Set(ByVal Value As String)
            mstrEmployeeList = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of EmployeeList. Setting PayAllEmployees to True does not clear EmployeeList,
    ''' and a list does not reset this flag.
    ''' </summary>
    Public Property PayAllEmployees() As Boolean
        'Combines with mstrEmployeeList (Both not necessarily the list usually emp list)
        Get
            Return mblnPayAllEmployees
        End Get
        Set(ByVal Value As Boolean)
            mblnPayAllEmployees = Value
        End Set
    End Property

    Public Property FKBankAccount() As Integer
        Get
            ' Assigning to the property name is equivalent to Return here and in the other getters
            ' written this way.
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
            mlngFKLUPaymentMethod = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of Bureau and BulkProcess. Setting it does not change either of them.
    ''' </summary>
    Public Property BureauBulkPay() As Boolean
        '2.5B.05 (now implemented for v.2.6) set in paymentglas.GetEmployeesForProcessing
        ' and used in  PerAddDedRates.GetAllOnCosting, it's purpose is to allow showing of
        ' pay period information for several pay periods for bureau use control of bulk processing ~ Processing
        Get
            Return mblnBureauBulkPay
        End Get
        Set(ByVal Value As Boolean)
            mblnBureauBulkPay = Value
        End Set
    End Property

    Public Property Bureau() As Boolean
        Get
            Return mblnBureau
        End Get
        Set(ByVal Value As Boolean)
            mblnBureau = Value
        End Set
    End Property

    'end Bureau related information

    Public Property FBITest() As Boolean
        Get
            ' Version 2.1.  Test Submission to national insurance gateway
            Return mblnFBITest
        End Get
        Set(ByVal Value As Boolean)
            mblnFBITest = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until set, and any text is accepted.
    ''' </summary>
    Public Property NICCodeforRefund() As String
        'Sage "Money Due" Feature
        Get
            Return mstrNICCodeforRefund
        End Get
        Set(ByVal Value As String)
            mstrNICCodeforRefund = Value
        End Set
    End Property

    Public Property FBIRegistered() As Boolean
        Get
            Return mblnFBIRegistered
        End Get
        Set(ByVal Value As Boolean)
            mblnFBIRegistered = Value
        End Set
    End Property

    ''' <summary>
    ''' Separate from OriginalDefaultPrinter, CrystalPrinter and PaperBin. Changing one leaves the
    ''' others untouched.
    ''' </summary>
    Public Property Defaultprinter() As String
        Get
            Return mstrDefaultprinter
        End Get
        Set(ByVal Value As String)
            mstrDefaultprinter = Value
        End Set
    End Property


    ''' <summary>
    ''' Nothing until set. Any text is stored, whether or not it names a known pay frequency.
    ''' </summary>
    Public Property PaySelectionPayFrequency() As String
        Get
            PaySelectionPayFrequency = mstrPaySelectionPayFrequency
        End Get
        Set(ByVal Value As String)
            mstrPaySelectionPayFrequency = Value
        End Set
    End Property

    'Ref not used. (Saved to DB ?) O/P removed from payslip see folder for ideas for use
    'Set in PayCalcs.PostCalcCalculations just before call to Calculation.
    '1 = Normal
    '2 = Bonus if Bonusu tax selected in TP wizard. S/Ded query checks for 2 if ee option
    '   for average net was selected for not paid employees at start of TP
    Public Property PaySelectionTaxWm() As Integer
        Get
            PaySelectionTaxWm = mlngPaySelectionTaxWm
        End Get
        Set(ByVal Value As Integer)
            mlngPaySelectionTaxWm = Value

        End Set
    End Property

    Public Property ApplicationTitle() As String
        Get
            Return mstrApplicationTitle
        End Get
        Set(ByVal Value As String)
            mstrApplicationTitle = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 until set, and nothing checks it against VPCompanyRef.
    ''' </summary>
    Public Property VPCompanyId() As Integer
        Get
            ' id of company that is open in VP
            Return mlngVPCompanyId
        End Get
        Set(ByVal Value As Integer)
            mlngVPCompanyId = Value
        End Set
    End Property

    ''' <summary>
    ''' A stored count only. Nothing here increments or decrements it.
    ''' </summary>
    Public Property UsersCount() As Integer
        Get
            ' number of current users
            Return mlngUsersCount
        End Get
        Set(ByVal Value As Integer)
            mlngUsersCount = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing here compares MaxUsers with UsersCount. Any limit check has to be done where the
    ''' counts are used.
    ''' </summary>
    Public Property MaxUsers() As Integer
        Get
            Return mlngMaxUsers
        End Get
        Set(ByVal Value As Integer)
            mlngMaxUsers = Value
        End Set
    End Property

    ''' <summary>
    ''' The parentheses around the return value make no difference. It returns 0 until set, and
    ''' nothing confirms that a matching tax year record exists.
    ''' </summary>
    Public Property PKLUTaxYear() As Integer
        Get
            ' PK of tax year in LUTaxYear table habdling multiple records nned different pk
            Return (mlngPKLUTaxYear)
        End Get
        Set(ByVal Value As Integer)
            mlngPKLUTaxYear = Value
        End Set
    End Property

    Public Property VPCompanyApplyAll() As Boolean
        Get
            ' True if we want all users to be notified that a change
            ' has been made to a VP Company
            Return mblnVPCompanyApplyAll
        End Get
        Set(ByVal Value As Boolean)
            mblnVPCompanyApplyAll = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing until set. It is not kept in step with VPCompanyId by this class.
    ''' </summary>
    Public Property VPCompanyRef() As String
        Get
            ' the secondary ref used to link to VP
            Return mstrVPCompanyRef
        End Get
        Set(ByVal Value As String)
            mstrVPCompanyRef = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. Nothing here checks that the path exists or joins it with FileName.
    ''' </summary>
    Public Property FilePath() As String
        Get
            ' path of main db
            Return mstrFilePath
        End Get
        Set(ByVal Value As String)
            mstrFilePath = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept separately from FilePath. Callers combine the two themselves.
    ''' </summary>
    Public Property FileName() As String
        Get
            Return mstrFileName
        End Get
        Set(ByVal Value As String)
            mstrFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' Not linked to TaxYearStart, TaxYearEnd, PKLUTaxYear or the TaxPeriod properties. When the
    ''' tax year changes, each one must be set separately.
    ''' </summary>
    Public Property TaxYear() As String
        Get
            ' taxyear start
            Return mstrTaxYear
        End Get
        Set(ByVal Value As String)
            mstrTaxYear = Value
        End Set
    End Property

    ''' <summary>
    ''' Suppression lasts until a caller sets this back to False.
    ''' </summary>
    Public Property SuppressEmployeeErrorMessages() As Boolean
        Get
            ' used to prevent messages coming up when showing cliemtform for employee
            ' or deleting etmployee
            Return mblnSuppressEmployeeErrorMessages
        End Get
        Set(ByVal Value As Boolean)
            mblnSuppressEmployeeErrorMessages = Value
        End Set
    End Property

    Public Property DemoMode() As Boolean
        Get
            ' used to increase form size for demo
            Return mblnDemoMode
        End Get
        Set(ByVal Value As Boolean)
            mblnDemoMode = Value
        End Set
    End Property
    ''' <summary>
    ''' Set by callers and never cleared here, so it remains True for the rest of the session once
    ''' assigned.
    ''' </summary>
    Public Property DatabaseRestored() As Boolean
        Get
            Return mblnDatabaseRestored
        End Get
        Set(ByVal Value As Boolean)
            mblnDatabaseRestored = Value
        End Set
    End Property


    ''' <summary>
    ''' Not compared with EmployeeCount here, so a count above the maximum is stored without
    ''' complaint.
    ''' </summary>
    Public Property MaxEmployees() As Integer
        ' sum of demployees allowed on each company
        Get
            Return mlngMaxEmployees
        End Get
        Set(ByVal Value As Integer)
            mlngMaxEmployees = Value
        End Set
    End Property
    ''' <summary>
    ''' Held by reference and never replaced here. Nothing until the caller assigns it.
    ''' </summary>
    Public Property CurrentConfiguration() As clsConfiguration
        '  set by talmevik[appnam]
        Get
            Return mobjCurrentConfiguration
        End Get
        Set(ByVal Value As clsConfiguration)
            mobjCurrentConfiguration = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of AppVariant. Setting this object does not change the AppVariant string, and
    ''' setting the string does not change this object.
    ''' </summary>
    Public Property CurrentVariant() As clsVariant
        '  set by loader
        Get
            Return mobjCurrentVariant
        End Get
        Set(ByVal Value As clsVariant)
            mobjCurrentVariant = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the reference as given, Nothing included. Forms that read it share the same
    ''' clsCompany object, so a change made through one form is visible to the others.
    ''' </summary>
    Public Property CurrentCompany() As clsCompany
        Get
            ' set in frmUserCompanyEx
            'the curent company
            Return mobjCurrentCompany
        End Get
        Set(ByVal Value As clsCompany)
            mobjCurrentCompany = Value
        End Set
    End Property

    ''' <summary>
    ''' Accepts Nothing, and nothing here checks that it is set before use. Callers that dereference
    ''' it must handle the unset case themselves.
    ''' </summary>
    Public Property CurrentUserCompany() As clsUserCompany
        Get
            ' set in frmUserCompanyEx
            ' quite important this has a value as all
            Return mobjCurrentUserCompany
        End Get
        Set(ByVal Value As clsUserCompany)
            mobjCurrentUserCompany = Value
        End Set
    End Property

    ''' <summary>
    ''' Reference shared by all readers. Replacing it does not update CurrentUserCompany or
    ''' CurrentCompany, and those must be kept consistent by whoever sets them.
    ''' </summary>
    Public Property CurrentUser() As clsUser
        Get
            Return mobjCurrentUser
        End Get
        Set(ByVal Value As clsUser)
            mobjCurrentUser = Value
        End Set
    End Property

    ''' <summary>
    ''' The person form receives the same clsEmployee object, not a copy, so edits made there are
    ''' seen by the code that set it.
    ''' </summary>
    Public Property CurrentEmployee() As clsEmployee
        '  used to pass employee record to person form
        Get
            Return mobjCurrentEmployee
        End Get
        Set(ByVal vdata As clsEmployee)
            mobjCurrentEmployee = vdata
        End Set
    End Property

    Public Property RegistrationDetails() As clsRegistration
        Get
            Return mobjRegistrationDetails
        End Get
        Set(ByVal vdata As clsRegistration)
            mobjRegistrationDetails = vdata
        End Set
    End Property

    ''' <summary>
    ''' Set by callers and not recalculated here, so it can lag behind the actual number of
    ''' employees.
    ''' </summary>
    Public Property EmployeeCount() As Integer
        '  used in main form  to show total number of employees available for payroll
        Get
            Return mlngEmployeeCount
        End Get
        Set(ByVal Value As Integer)
            mlngEmployeeCount = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0 until CtlPayFreq or another caller sets it. The setter stores any value of the
    ''' underlying type without checking it is a defined member.
    ''' </summary>
    Public Property PayFrequency() As qgPayFrequencyEnum
        'Set in CtlPayFreq
        ' enumerated value defining talmevik database pay frequency
        ' e.g. daily = 5 etc "
        Get
            Return mlngPayFrequency
        End Get
        Set(ByVal Value As qgPayFrequencyEnum)
            mlngPayFrequency = Value
        End Set
    End Property

    ''' <summary>
    ''' Not reset by the wizards through this class. It keeps its last value until reassigned.
    ''' </summary>
    Public Property BulkProcess() As Boolean
        'Allocated by company wizard on exiting to typically select all employees
        ' true if we are running from CompanyWizard , false if running from PayrunWizard
        Get
            Return mblnBulkProcess
        End Get
        Set(ByVal Value As Boolean)
            mblnBulkProcess = Value
        End Set
    End Property

    ''' <summary>
    ''' MultiPeriodCalc, MultiPeriodCalcCompleted and MultiPeriodInprogress are separate flags. None
    ''' of their setters changes the others.
    ''' </summary>
    Public Property MultiPeriodCalc() As Boolean
        'PayRunWizard_Closing PayRunWizard_Load PayRunWizard_Initialise
        'Routing from PayrunWizard with two periods
        Get
            Return mblnMultiPeriodCalc
        End Get
        Set(ByVal Value As Boolean)
            mblnMultiPeriodCalc = Value
        End Set
    End Property

    ''' <summary>
    ''' Not reset automatically when a new calculation starts. It keeps its last value until a
    ''' caller assigns False.
    ''' </summary>
    Public Property MultiPeriodCalcCompleted() As Boolean
        'Used in Tpwizard and PayAnal subsystem PayCalcs.cls
        ' True when multi-period calculation has been completed preventing processing
        ' one period for employee Ok for BACS but not FBI
        'false otherwise
        Get
            Return mblnMultiPeriodCalcCompleted
        End Get
        Set(ByVal Value As Boolean)
            mblnMultiPeriodCalcCompleted = Value
        End Set
    End Property

    Public Property AppVariant() As String
        '  the current application variant
        Get
            Return mstrAppVariant
        End Get
        Set(ByVal Value As String)
            mstrAppVariant = Value
        End Set
    End Property
    Public Property LastControlName() As String

        'Not used anymore 2.5B.01
        Get
            Return mstrLastControlName
        End Get
        Set(ByVal Value As String)
            mstrLastControlName = Value
        End Set

    End Property

    Public Property LastArrayIndex() As Integer
        'Not used anymore 2.5B.01
        Get
            Return mlngLastArrayIndex
        End Get
        Set(ByVal Value As Integer)
            mlngLastArrayIndex = Value
        End Set

    End Property

    ''' <summary>
    ''' Shared by several forms, so one form can overwrite the tab another form saved.
    ''' </summary>
    Public Property LastTab() As Integer
        'Used with Colectmt, Cmpmt, Cmp1 and Options forms
        'Problem being that Mt and Cmp may select the same record after transient
        'animation the tab option must be set correctly hence having to save in globaldata as
        'read importance using option values replace this
        Get
            Return mlngLastTab
        End Get
        Set(ByVal Value As Integer)
            mlngLastTab = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores any Integer, including negatives, and nothing checks that TaxPeriodStart
    ''' is not after TaxPeriodEnd.
    ''' </summary>
    Public Property TaxPeriodEnd() As Integer
        Get
            ' CStr of an Integer always gives digits with an optional leading minus. This falls
            ' back to 0 only if IsNumericNet rejects that text. A period that was never set is 0
            ' on either path.
            If IsNumericNet(CStr(mlngTaxPeriodEnd)) Then
                Return mlngTaxPeriodEnd
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Integer)
            'The official end of Tax Year
            mlngTaxPeriodEnd = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of TaxPeriodEnd, TaxYear, TaxYearStart and PKLUTaxYear. Changing one never
    ''' updates the others.
    ''' </summary>
    Public Property TaxPeriodStart() As Integer

        Get
            ' Same guard as TaxPeriodEnd: 0 is returned only when IsNumericNet rejects the text
            ' form, and an unset start is 0 anyway.
            If IsNumericNet(CStr(mlngTaxPeriodStart)) Then
                Return mlngTaxPeriodStart
            Else
                Return 0
            End If

        End Get
        Set(ByVal Value As Integer)
            'The official start of Tax Year
            mlngTaxPeriodStart = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain flag. It must be reset by the caller, or a True from one report carries over to the
    ''' next.
    ''' </summary>
    Public Property NoDataForReport() As Boolean
        Get
            Return mblnNoDataForReport
        End Get
        Set(ByVal Value As Boolean)
            ' 2.2A.02
            ' shall be used to stop generation of PDF files with no data

            mblnNoDataForReport = Value
        End Set
    End Property

    Public Property AutomatedReports() As Boolean
        '2.4C.04
        ' true if reports shall be run automatically after a have been
        ' set up ready to run (no call to crystal reports)
        'In otherwards all necessary paramters will be setup in advance for
        'anomly reports to run automatically  (no call to mnuReports_MouseUp)
        Get
            AutomatedReports = mblnAutomatedReports
        End Get
        Set(ByVal Value As Boolean)
            mblnAutomatedReports = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared As Object, so member calls on it are late-bound under Option Strict Off. A missing
    ''' member fails only at run time.
    ''' </summary>
    Public Property GalraliaGBA() As Object
        '2.5E.02 122,123 S/Suspend End-Year GBA Param Init Microsoft Access UDT
        Get
            Return mobjGalraliaGBA
        End Get
        Set(ByVal Value As Object)
            mobjGalraliaGBA = Value
        End Set
    End Property


End Class
