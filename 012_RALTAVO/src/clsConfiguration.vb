' Keeps one set of system-wide settings in memory, one private field behind each read-write
' property, so an instance is only as complete as the values its callers assign. Each getter
' returns its own field and each setter overwrites only that field. No member reads another, so
' settings can be filled in any order and no property depends on another. Nothing in the class
' loads, saves or resets the values. Option Strict Off lets callers assign mismatched types, which
' are converted at run time on assignment.
Option Strict Off
Option Explicit On
''' <summary>
''' Holds one set of system settings. Every setter stores its value as given, with no range, format
''' or null check, so any rule about valid values is kept by the callers. Unlike the collection
''' classes, it carries no ProgId attribute.
''' </summary>
Public Class clsConfiguration

    ''' <summary>
    ''' Private Const, so its text is fixed at compile time, cannot change at run time and cannot be
    ''' seen outside this class.
    ''' </summary>
    Const mstr_MODULE_NAME As String = "clsConfiguration"

    'local variable(s) to hold property value(s)
    Private mlngPKConfiguration As Long
    ''' <summary>
    ''' Until assigned, Long and Double fields read 0, Booleans False, Dates midnight on 1 January
    ''' of year 1, and Strings Nothing rather than a zero-length string. Len of Nothing is 0, but
    ''' calling a String method on it throws.
    ''' </summary>
    Private mlngFKVariant As Long
    Private mdtmDateLastArchived As Date
    Private mlngMigrationMode As Long
    Private mstrVersion As String
    Private mlngReportTimeDelay As Long
    Private mdtmDemoEndDate As Date
    Private mblnDeveloper As Boolean
    Private mblnSuppressOrderMessage As Boolean
    Private mblnSuppressEOYMessage As Boolean
    Private mblnTelveRa As Boolean
    Private mblnClientCodeSet As Boolean
    Private mlngSelectNumberofCompanies As Long
    Private mlngCompanyIndex As Long
    Private mblnUseSystemDate As Boolean
    Private mblnReportInitialise As Boolean
    Private mblnSearchAllCompaniesForEmployee As Boolean
    Private mblnEmploymentAgencyBilling As Boolean
    Private mblnUmbrellaCompany As Boolean
    ''' <summary>
    ''' The six high-water-mark fields are separate Doubles; no code here keeps them in any order
    ''' relative to each other or above zero.
    ''' </summary>
    Private mdblP6HighWaterMark As Double
    Private mdblP9HighWaterMark As Double
    Private mdblSl1HighWaterMark As Double
    Private mdblSl2HighWaterMark As Double
    Private mdblRemHighWaterMark As Double
    Private mdblNotHighWaterMark As Double
    Private mdtmVersionReminder As Date
    Private mstrLatestDownloadedVersion As String
    Private mstrPdfPayslipFilePath As String
    Private mblnWinDefPrinter As Boolean
    Private mstrGALRALIAServerName As String
    Private mstrGALRALIAInstanceName As String
    Private mlngGALRALIASystemDatabaseID As Long
    Private mstrGALRALIAIniLocation As String
    Private mstrUserName As String
    Private mstrPassword As String
    Private mstrDomain As String
    Private mstrIPAddress As String
    Private mblnThreePartP45Stat As Boolean
    Private mblnSQLBackupUsed As Boolean
    Private mblnShowCompanyRef As Boolean
    Private mblnNoParallelRun As Boolean
    Private mblnCompRefInCompCbo As Boolean
    Private mblnLeaveClosed As Boolean
    Private mstrCMECExportPath As String
    Private mblnDisableLoginCount As Boolean
    Private mblnFBINoDelay As Boolean
    Private mstrPayslipEmailSubject As String
    Private mblnPasswordEmployeePayslips As Boolean
    Private mblnRTIEnabled As Boolean
    Private mblnRTICompression As Boolean
    Private mstrEP60FolderPath As String
    Private mblnAutoAllocateFunding As Boolean
    Private mblnAutoAdjustForStatutoryFunding As Boolean
    Private mdtmRTIQuerySubmissionsDate As Date
    Private mblnDoNotAdjustEffectiveDates As Boolean
    Private mstrSageJournalPath As String
    Private mblnPayrollLiteDemo As Boolean
    Private mblnHourlyNetCalculations As Boolean
    Private mstrServer As String
    Private mlngPortNumber As Long
    Private mblnSubmissionInProgress As Boolean
    Private mlngFKUserOfSubmitter As Long
    Private mstrEPayslipFolderPath As String
    Private mstrEP45FolderPath As String
    Private mstrP32FolderPath As String
    Private mstrEP60EmailSubject As String
    Private mstrEP45EmailSubject As String
    Private mstrP32EmailSubject As String
    Private mlngCustomerTypeEnum As Long
    Private mblnPasswordP32Reports As Boolean
    Private mstrMigrationPath As String
    Private mblnTaxBillInProgress As Boolean
    Private mlngEnumFeatureSet As Long
    Private mblnIncludeEOYDeclarations As Boolean
    Private mblnUseBureauEmailMessage As Boolean
    ''' <summary>
    ''' SSRSStartWM and SSRSEndWM are separate fields, and neither setter reads the other, so the
    ''' order in which the two are assigned does not matter.
    ''' </summary>
    Private mlngSSRSStartWM As Long
    Private mlngSSRSEndWM As Long
    Private mlngenmUIStyle As Long

    ''' <summary>
    ''' Long is 64-bit here. Under Option Strict Off, assigning it to a 32-bit Integer narrows
    ''' silently and raises an overflow above 2,147,483,647.
    ''' </summary>
    Public Property PKConfiguration() As Long
        Get
            ' Inside Get, assigning to the property's own name sets the value to return; it does
            ' not call the setter or recurse into the getter.
            PKConfiguration = mlngPKConfiguration
        End Get
        Set(ByVal vlngPKConfiguration As Long)
            ' The parameter is ByVal, so changing the caller's variable after the call leaves the
            ' stored key as it was.
            mlngPKConfiguration = vlngPKConfiguration
        End Set
    End Property

    Public Property FKVariant() As Long
        Get
            ' With Option Strict Off a caller may assign a String such as "42" here and it is
            ' converted to 42 at run time, while text such as "abc" raises InvalidCastException at
            ' the assignment.
            FKVariant = mlngFKVariant
        End Get
        Set(ByVal vlngFKVariant As Long)
            ' A Boolean assigned here is converted by VB rules, True becoming -1 and False 0, so a
            ' flag passed by mistake is stored as a key value.
            mlngFKVariant = vlngFKVariant
        End Set
    End Property

    ''' <summary>
    ''' Reads as year 1 until assigned, so it compares earlier than any real date.
    ''' </summary>
    Public Property DateLastArchived() As Date
        Get
            ' Date is a value type, so the getter hands back a copy and changing it does not alter
            ' the stored field.
            DateLastArchived = mdtmDateLastArchived
        End Get
        Set(ByVal vdtmDateLastArchived As Date)
            mdtmDateLastArchived = vdtmDateLastArchived
        End Set
    End Property

    ''' <summary>
    ''' Raw number with no enum behind it; any Long is accepted.
    ''' </summary>
    Public Property MigrationMode() As Long
        Get
            MigrationMode = mlngMigrationMode
        End Get
        Set(ByVal vlngMigrationMode As Long)
            ' Under Option Strict Off a Double assigned here is rounded to the nearest whole
            ' number, halves going to the even one: 2.5 stores 2 and 3.5 stores 4.
            mlngMigrationMode = vlngMigrationMode
        End Set
    End Property

    ''' <summary>
    ''' Kept as text; nothing here parses or orders it.
    ''' </summary>
    Public Property Version() As String
        Get
            ' Returns Nothing when never set; comparing it with "" using the VB = operator counts
            ' as equal, but calling a String method such as Trim on it throws.
            Version = mstrVersion
        End Get
        Set(ByVal vstrVersion As String)
            ' Strings are immutable, so keeping the caller's reference is enough; reassigning the
            ' caller's variable later does not change this field.
            mstrVersion = vstrVersion
        End Set
    End Property

    ''' <summary>
    ''' Any Long is accepted, including zero and negatives; the unit is not fixed here.
    ''' </summary>
    Public Property ReportTimeDelay() As Long
        Get
            ReportTimeDelay = mlngReportTimeDelay
        End Get
        Set(ByVal vlngReportTimeDelay As Long)
            mlngReportTimeDelay = vlngReportTimeDelay
        End Set
    End Property

    ''' <summary>
    ''' Reads as year 1 until assigned, which compares earlier than any real date.
    ''' </summary>
    Public Property DemoEndDate() As Date
        Get
            DemoEndDate = mdtmDemoEndDate
        End Get
        Set(ByVal vdtmDemoEndDate As Date)
            ' The time-of-day part is kept as given, so comparing this with a date-only value such
            ' as Today can differ by hours on the same day.
            mdtmDemoEndDate = vdtmDemoEndDate
        End Set
    End Property

    Public Property Developer() As Boolean
        Get
            Developer = mblnDeveloper
        End Get
        Set(ByVal vblnDeveloper As Boolean)
            ' Under Option Strict Off any nonzero number assigned to a Boolean property becomes
            ' True, so 2 and -1 both read back as True and 0 as False.
            mblnDeveloper = vblnDeveloper
        End Set
    End Property

    Public Property SuppressOrderMessage() As Boolean
        Get
            SuppressOrderMessage = mblnSuppressOrderMessage
        End Get
        Set(ByVal vblnSuppressOrderMessage As Boolean)
            ' Setting this flag does not change SuppressEOYMessage or any other member; each
            ' suppression flag is kept on its own.
            mblnSuppressOrderMessage = vblnSuppressOrderMessage
        End Set
    End Property

    Public Property SuppressEOYMessage() As Boolean
        Get
            SuppressEOYMessage = mblnSuppressEOYMessage
        End Get
        Set(ByVal vblnSuppressEOYMessage As Boolean)
            mblnSuppressEOYMessage = vblnSuppressEOYMessage
        End Set
    End Property

    Public Property TelveRa() As Boolean
        Get
            TelveRa = mblnTelveRa
        End Get
        Set(ByVal vblnTelveRa As Boolean)
            ' Stored and returned as given, with no effect on any other member.
            mblnTelveRa = vblnTelveRa
        End Set
    End Property

    Public Property ClientCodeSet() As Boolean
        Get
            ClientCodeSet = mblnClientCodeSet
        End Get
        Set(ByVal vblnClientCodeSet As Boolean)
            ' Only the flag is kept; setting it stores no code value and changes nothing else in
            ' the instance.
            mblnClientCodeSet = vblnClientCodeSet
        End Set
    End Property

    ''' <summary>
    ''' Zero and negatives are accepted. Nothing here ties this value to CompanyIndex or keeps the
    ''' index within it.
    ''' </summary>
    Public Property SelectNumberofCompanies() As Long
        Get
            SelectNumberofCompanies = mlngSelectNumberofCompanies
        End Get
        Set(ByVal vlngSelectNumberofCompanies As Long)
            mlngSelectNumberofCompanies = vlngSelectNumberofCompanies
        End Set
    End Property

    Public Property CompanyIndex() As Long
        Get
            ' Negative values such as -1 are kept as well, so code that uses this as a list or
            ' array index must bound-check it before use.
            CompanyIndex = mlngCompanyIndex
        End Get
        Set(ByVal vlngCompanyIndex As Long)
            mlngCompanyIndex = vlngCompanyIndex
        End Set
    End Property

    Public Property UseSystemDate() As Boolean
        Get
            UseSystemDate = mblnUseSystemDate
        End Get
        Set(ByVal vblnUseSystemDate As Boolean)
            ' Only the flag is kept; no date is captured, read or stored here when it is set.
            mblnUseSystemDate = vblnUseSystemDate
        End Set
    End Property

    Public Property ReportInitialise() As Boolean
        Get
            ReportInitialise = mblnReportInitialise
        End Get
        Set(ByVal vblnReportInitialise As Boolean)
            mblnReportInitialise = vblnReportInitialise
        End Set
    End Property

    Public Property SearchAllCompaniesForEmployee() As Boolean
        Get
            SearchAllCompaniesForEmployee = mblnSearchAllCompaniesForEmployee
        End Get
        Set(ByVal vblnSearchAllCompaniesForEmployee As Boolean)
            ' Independent of CompanyIndex and SelectNumberofCompanies; setting it narrows or
            ' widens nothing here.
            mblnSearchAllCompaniesForEmployee = vblnSearchAllCompaniesForEmployee
        End Set
    End Property

    Public Property EmploymentAgencyBilling() As Boolean
        Get
            EmploymentAgencyBilling = mblnEmploymentAgencyBilling
        End Get
        Set(ByVal vblnEmploymentAgencyBilling As Boolean)
            mblnEmploymentAgencyBilling = vblnEmploymentAgencyBilling
        End Set
    End Property

    ''' <summary>
    ''' EmploymentAgencyBilling and UmbrellaCompany are separate flags; both may be True at once,
    ''' since nothing here makes them exclusive.
    ''' </summary>
    Public Property UmbrellaCompany() As Boolean
        Get
            UmbrellaCompany = mblnUmbrellaCompany
        End Get
        Set(ByVal vblnUmbrellaCompany As Boolean)
            mblnUmbrellaCompany = vblnUmbrellaCompany
        End Set
    End Property

    ''' <summary>
    ''' Double values are kept unrounded. Equality tests between them can fail after arithmetic
    ''' because of binary rounding, so compare with a tolerance.
    ''' </summary>
    Public Property P6HighWaterMark() As Double
        Get
            ' Returns the stored Double exactly as set; NaN and infinities are kept too, and NaN
            ' compares unequal to every value, itself included.
            P6HighWaterMark = mdblP6HighWaterMark
        End Get
        Set(ByVal vdblP6HighWaterMark As Double)
            ' Under Option Strict Off a numeric string assigned here is converted using the
            ' current culture's decimal separator, so the same text can give different values on
            ' machines with different regional settings.
            mdblP6HighWaterMark = vdblP6HighWaterMark
        End Set
    End Property

    Public Property P9HighWaterMark() As Double
        Get
            P9HighWaterMark = mdblP9HighWaterMark
        End Get
        Set(ByVal vdblP9HighWaterMark As Double)
            mdblP9HighWaterMark = vdblP9HighWaterMark
        End Set
    End Property

    ''' <summary>
    ''' The Sl1 and Sl2 marks are stored separately; raising one leaves the other unchanged.
    ''' </summary>
    Public Property Sl1HighWaterMark() As Double
        Get
            Sl1HighWaterMark = mdblSl1HighWaterMark
        End Get
        Set(ByVal vdblSl1HighWaterMark As Double)
            mdblSl1HighWaterMark = vdblSl1HighWaterMark
        End Set
    End Property

    Public Property Sl2HighWaterMark() As Double
        Get
            Sl2HighWaterMark = mdblSl2HighWaterMark
        End Get
        Set(ByVal vdblSl2HighWaterMark As Double)
            mdblSl2HighWaterMark = vdblSl2HighWaterMark
        End Set
    End Property

    Public Property RemHighWaterMark() As Double
        Get
            RemHighWaterMark = mdblRemHighWaterMark
        End Get
        Set(ByVal vdblRemHighWaterMark As Double)
            mdblRemHighWaterMark = vdblRemHighWaterMark
        End Set
    End Property

    Public Property NotHighWaterMark() As Double
        Get
            NotHighWaterMark = mdblNotHighWaterMark
        End Get
        Set(ByVal vdblNotHighWaterMark As Double)
            mdblNotHighWaterMark = vdblNotHighWaterMark
        End Set
    End Property

    ''' <summary>
    ''' Reads as year 1 until assigned.
    ''' </summary>
    Public Property VersionReminder() As Date
        Get
            ' When unassigned this reads year 1, so a test such as "the reminder date has passed"
            ' against Now is True for a fresh instance.
            VersionReminder = mdtmVersionReminder
        End Get
        Set(ByVal vdtmVersionReminder As Date)
            mdtmVersionReminder = vdtmVersionReminder
        End Set
    End Property

    ''' <summary>
    ''' Held apart from Version; nothing here compares the two.
    ''' </summary>
    Public Property LatestDownloadedVersion() As String
        Get
            ' If version text is compared as strings, VB compares character by character, so "10"
            ' sorts before "9"; compare the numeric parts instead.
            LatestDownloadedVersion = mstrLatestDownloadedVersion
        End Get
        Set(ByVal vstrLatestDownloadedVersion As String)
            mstrLatestDownloadedVersion = vstrLatestDownloadedVersion
        End Set
    End Property

    ''' <summary>
    ''' Paths are not checked for existence, separators or length when set.
    ''' </summary>
    Public Property PdfPayslipFilePath() As String
        Get
            PdfPayslipFilePath = mstrPdfPayslipFilePath
        End Get
        Set(ByVal vstrPdfPayslipFilePath As String)
            ' Kept with or without a trailing separator, so joining a file name onto it is more
            ' robust with Path.Combine than with plain concatenation.
            mstrPdfPayslipFilePath = vstrPdfPayslipFilePath
        End Set
    End Property

    Public Property WinDefPrinter() As Boolean
        Get
            WinDefPrinter = mblnWinDefPrinter
        End Get
        Set(ByVal vblnWinDefPrinter As Boolean)
            ' Stored as given; setting it does not read or change PdfPayslipFilePath.
            mblnWinDefPrinter = vblnWinDefPrinter
        End Set
    End Property

    Public Property GALRALIAServerName() As String
        Get
            GALRALIAServerName = mstrGALRALIAServerName
        End Get
        Set(ByVal vstrGALRALIAServerName As String)
            ' Server name and instance name are kept in separate fields; nothing here joins them
            ' into one connection target.
            mstrGALRALIAServerName = vstrGALRALIAServerName
        End Set
    End Property

    Public Property GALRALIAInstanceName() As String
        Get
            GALRALIAInstanceName = mstrGALRALIAInstanceName
        End Get
        Set(ByVal vstrGALRALIAInstanceName As String)
            mstrGALRALIAInstanceName = vstrGALRALIAInstanceName
        End Set
    End Property

    ''' <summary>
    ''' Any Long is accepted; 0 is also the unassigned value, so the two cannot be told apart.
    ''' </summary>
    Public Property GALRALIASystemDatabaseID() As Long
        Get
            GALRALIASystemDatabaseID = mlngGALRALIASystemDatabaseID
        End Get
        Set(ByVal vlngGALRALIASystemDatabaseID As Long)
            mlngGALRALIASystemDatabaseID = vlngGALRALIASystemDatabaseID
        End Set
    End Property

    Public Property GALRALIAIniLocation() As String
        Get
            ' Stored as given; the file is not opened or read when the value is set.
            GALRALIAIniLocation = mstrGALRALIAIniLocation
        End Get
        Set(ByVal vstrGALRALIAIniLocation As String)
            mstrGALRALIAIniLocation = vstrGALRALIAIniLocation
        End Set
    End Property

    ''' <summary>
    ''' These connection strings are stored verbatim and returned unchanged.
    ''' </summary>
    Public Property UserName() As String
        Get
            UserName = mstrUserName
        End Get
        Set(ByVal vstrUserName As String)
            mstrUserName = vstrUserName
        End Set
    End Property

    Public Property Password() As String
        Get
            Password = mstrPassword
        End Get
        Set(ByVal vstrPassword As String)
            ' Nothing is accepted and replaces any earlier value, just as a zero-length string
            ' would.
            mstrPassword = vstrPassword
        End Set
    End Property

    Public Property Domain() As String
        Get
            Domain = mstrDomain
        End Get
        Set(ByVal vstrDomain As String)
            mstrDomain = vstrDomain
        End Set
    End Property

    ''' <summary>
    ''' Text only; it is not parsed or checked as an address.
    ''' </summary>
    Public Property IPAddress() As String
        Get
            IPAddress = mstrIPAddress
        End Get
        Set(ByVal vstrIPAddress As String)
            mstrIPAddress = vstrIPAddress
        End Set
    End Property

    Public Property ThreePartP45Stat() As Boolean
        Get
            ThreePartP45Stat = mblnThreePartP45Stat
        End Get
        Set(ByVal vblnThreePartP45Stat As Boolean)
            ' Stored and returned unchanged, with no effect on other members.
            mblnThreePartP45Stat = vblnThreePartP45Stat
        End Set
    End Property

    Public Property SQLBackupUsed() As Boolean
        Get
            SQLBackupUsed = mblnSQLBackupUsed
        End Get
        Set(ByVal vblnSQLBackupUsed As Boolean)
            mblnSQLBackupUsed = vblnSQLBackupUsed
        End Set
    End Property

    Public Property ShowCompanyRef() As Boolean
        Get
            ShowCompanyRef = mblnShowCompanyRef
        End Get
        Set(ByVal vblnShowCompanyRef As Boolean)
            ' ShowCompanyRef and CompRefInCompCbo are separate flags; setting one does not set the
            ' other.
            mblnShowCompanyRef = vblnShowCompanyRef
        End Set
    End Property

    Public Property NoParallelRun() As Boolean
        Get
            NoParallelRun = mblnNoParallelRun
        End Get
        Set(ByVal vblnNoParallelRun As Boolean)
            mblnNoParallelRun = vblnNoParallelRun
        End Set
    End Property

    Public Property CompRefInCompCbo() As Boolean
        Get
            CompRefInCompCbo = mblnCompRefInCompCbo
        End Get
        Set(ByVal vblnCompRefInCompCbo As Boolean)
            mblnCompRefInCompCbo = vblnCompRefInCompCbo
        End Set
    End Property

    Public Property LeaveClosed() As Boolean
        Get
            LeaveClosed = mblnLeaveClosed
        End Get
        Set(ByVal vblnLeaveClosed As Boolean)
            ' Reads False until assigned, like every Boolean property in this class.
            mblnLeaveClosed = vblnLeaveClosed
        End Set
    End Property

    ''' <summary>
    ''' Stored verbatim; the folder is not checked or created.
    ''' </summary>
    Public Property CMECExportPath() As String
        Get
            CMECExportPath = mstrCMECExportPath
        End Get
        Set(ByVal vstrCMECExportPath As String)
            mstrCMECExportPath = vstrCMECExportPath
        End Set
    End Property

    Public Property DisableLoginCount() As Boolean
        Get
            DisableLoginCount = mblnDisableLoginCount
        End Get
        Set(ByVal vblnDisableLoginCount As Boolean)
            ' Only the flag is kept; no count is held or reset here.
            mblnDisableLoginCount = vblnDisableLoginCount
        End Set
    End Property

    Public Property FBINoDelay() As Boolean
        Get
            FBINoDelay = mblnFBINoDelay
        End Get
        Set(ByVal vblnFBINoDelay As Boolean)
            mblnFBINoDelay = vblnFBINoDelay
        End Set
    End Property

    ''' <summary>
    ''' Nothing until assigned, not a zero-length string.
    ''' </summary>
    Public Property PayslipEmailSubject() As String
        Get
            PayslipEmailSubject = mstrPayslipEmailSubject
        End Get
        Set(ByVal vstrPayslipEmailSubject As String)
            ' A zero-length string and Nothing are both stored as given; String.IsNullOrEmpty
            ' treats the two alike when the value is read back.
            mstrPayslipEmailSubject = vstrPayslipEmailSubject
        End Set
    End Property

    Public Property PasswordEmployeePayslips() As Boolean
        Get
            PasswordEmployeePayslips = mblnPasswordEmployeePayslips
        End Get
        Set(ByVal vblnPasswordEmployeePayslips As Boolean)
            mblnPasswordEmployeePayslips = vblnPasswordEmployeePayslips
        End Set
    End Property

    Public Property RTIEnabled() As Boolean
        Get
            RTIEnabled = mblnRTIEnabled
        End Get
        Set(ByVal vblnRTIEnabled As Boolean)
            ' RTICompression is stored even while RTIEnabled is False; neither setter reads or
            ' changes the other.
            mblnRTIEnabled = vblnRTIEnabled
        End Set
    End Property

    Public Property RTICompression() As Boolean
        Get
            RTICompression = mblnRTICompression
        End Get
        Set(ByVal vblnRTICompression As Boolean)
            mblnRTICompression = vblnRTICompression
        End Set
    End Property

    ''' <summary>
    ''' Folder paths in this class are stored verbatim; none is checked or created when set.
    ''' </summary>
    Public Property EP60FolderPath() As String
        Get
            EP60FolderPath = mstrEP60FolderPath
        End Get
        Set(ByVal vstrEP60FolderPath As String)
            mstrEP60FolderPath = vstrEP60FolderPath
        End Set
    End Property

    Public Property AutoAllocateFunding() As Boolean
        Get
            AutoAllocateFunding = mblnAutoAllocateFunding
        End Get
        Set(ByVal vblnAutoAllocateFunding As Boolean)
            ' AutoAllocateFunding and AutoAdjustForStatutoryFunding are independent flags; either,
            ' both or neither may be True.
            mblnAutoAllocateFunding = vblnAutoAllocateFunding
        End Set
    End Property

    Public Property AutoAdjustForStatutoryFunding() As Boolean
        Get
            AutoAdjustForStatutoryFunding = mblnAutoAdjustForStatutoryFunding
        End Get
        Set(ByVal vblnAutoAdjustForStatutoryFunding As Boolean)
            mblnAutoAdjustForStatutoryFunding = vblnAutoAdjustForStatutoryFunding
        End Set
    End Property

    ''' <summary>
    ''' Reads as year 1 until assigned.
    ''' </summary>
    Public Property RTIQuerySubmissionsDate() As Date
        Get
            RTIQuerySubmissionsDate = mdtmRTIQuerySubmissionsDate
        End Get
        Set(ByVal vdtmRTIQuerySubmissionsDate As Date)
            ' The time-of-day part is kept, so two values on the same day can still compare as
            ' unequal.
            mdtmRTIQuerySubmissionsDate = vdtmRTIQuerySubmissionsDate
        End Set
    End Property

    Public Property DoNotAdjustEffectiveDates() As Boolean
        Get
            DoNotAdjustEffectiveDates = mblnDoNotAdjustEffectiveDates
        End Get
        Set(ByVal vblnDoNotAdjustEffectiveDates As Boolean)
            ' Only the flag is kept; no effective date is stored or adjusted here.
            mblnDoNotAdjustEffectiveDates = vblnDoNotAdjustEffectiveDates
        End Set
    End Property

    Public Property SageJournalPath() As String
        Get
            SageJournalPath = mstrSageJournalPath
        End Get
        Set(ByVal vstrSageJournalPath As String)
            ' Stored as given; the folder is not checked or created.
            mstrSageJournalPath = vstrSageJournalPath
        End Set
    End Property

    Public Property PayrollLiteDemo() As Boolean
        Get
            PayrollLiteDemo = mblnPayrollLiteDemo
        End Get
        Set(ByVal vblnPayrollLiteDemo As Boolean)
            ' Separate from DemoEndDate; setting this flag does not set or clear that date.
            mblnPayrollLiteDemo = vblnPayrollLiteDemo
        End Set
    End Property

    Public Property HourlyNetCalculations() As Boolean
        Get
            HourlyNetCalculations = mblnHourlyNetCalculations
        End Get
        Set(ByVal vblnHourlyNetCalculations As Boolean)
            mblnHourlyNetCalculations = vblnHourlyNetCalculations
        End Set
    End Property

    Public Property Server() As String
        Get
            Server = mstrServer
        End Get
        Set(ByVal vstrServer As String)
            ' Stored separately from IPAddress and PortNumber; nothing here builds an address from
            ' the three.
            mstrServer = vstrServer
        End Set
    End Property

    ''' <summary>
    ''' Any Long is accepted, including values outside 0 to 65535.
    ''' </summary>
    Public Property PortNumber() As Long
        Get
            PortNumber = mlngPortNumber
        End Get
        Set(ByVal vlngPortNumber As Long)
            ' A value such as 70000 or -1 is kept here; passing it to System.Net.IPEndPoint would
            ' raise ArgumentOutOfRangeException there rather than at this setter.
            mlngPortNumber = vlngPortNumber
        End Set
    End Property

    ''' <summary>
    ''' A plain flag. This class never sets or clears it on its own; only callers change it.
    ''' </summary>
    Public Property SubmissionInProgress() As Boolean
        Get
            SubmissionInProgress = mblnSubmissionInProgress
        End Get
        Set(ByVal vblnSubmissionInProgress As Boolean)
            ' Setting or clearing this flag leaves FKUserOfSubmitter as it was, so a stale
            ' submitter ID can remain after the flag is cleared.
            mblnSubmissionInProgress = vblnSubmissionInProgress
        End Set
    End Property

    ''' <summary>
    ''' 0 until assigned, so an unassigned submitter reads the same as an ID of 0.
    ''' </summary>
    Public Property FKUserOfSubmitter() As Long
        Get
            FKUserOfSubmitter = mlngFKUserOfSubmitter
        End Get
        Set(ByVal vlngFKUserOfSubmitter As Long)
            ' Under Option Strict Off a numeric string is converted on assignment, so "7" stores
            ' 7.
            mlngFKUserOfSubmitter = vlngFKUserOfSubmitter
        End Set
    End Property

    Public Property EPayslipFolderPath() As String
        Get
            EPayslipFolderPath = mstrEPayslipFolderPath
        End Get
        Set(ByVal vstrEPayslipFolderPath As String)
            ' Stored as given; the folder is not checked or created.
            mstrEPayslipFolderPath = vstrEPayslipFolderPath
        End Set
    End Property

    Public Property EP45FolderPath() As String
        Get
            EP45FolderPath = mstrEP45FolderPath
        End Get
        Set(ByVal vstrEP45FolderPath As String)
            mstrEP45FolderPath = vstrEP45FolderPath
        End Set
    End Property

    Public Property P32FolderPath() As String
        Get
            ' Each document type has its own folder and subject property, with no fallback between
            ' them, so an unset P32 path reads Nothing even when EP60FolderPath is set.
            P32FolderPath = mstrP32FolderPath
        End Get
        Set(ByVal vstrP32FolderPath As String)
            mstrP32FolderPath = vstrP32FolderPath
        End Set
    End Property

    Public Property EP60EmailSubject() As String
        Get
            EP60EmailSubject = mstrEP60EmailSubject
        End Get
        Set(ByVal vstrEP60EmailSubject As String)
            ' Kept as given; nothing here fills in a default subject when it is Nothing.
            mstrEP60EmailSubject = vstrEP60EmailSubject
        End Set
    End Property

    Public Property EP45EmailSubject() As String
        Get
            EP45EmailSubject = mstrEP45EmailSubject
        End Get
        Set(ByVal vstrEP45EmailSubject As String)
            mstrEP45EmailSubject = vstrEP45EmailSubject
        End Set
    End Property

    Public Property P32EmailSubject() As String
        Get
            P32EmailSubject = mstrP32EmailSubject
        End Get
        Set(ByVal vstrP32EmailSubject As String)
            mstrP32EmailSubject = vstrP32EmailSubject
        End Set
    End Property

    ''' <summary>
    ''' Raw Long; nothing here maps it to an enum or rejects unknown values.
    ''' </summary>
    Public Property CustomerTypeEnum() As Long
        Get
            CustomerTypeEnum = mlngCustomerTypeEnum
        End Get
        Set(ByVal vlngCustomerTypeEnum As Long)
            mlngCustomerTypeEnum = vlngCustomerTypeEnum
        End Set
    End Property

    Public Property PasswordP32Reports() As Boolean
        Get
            ' Independent of PasswordEmployeePayslips; setting one leaves the other unchanged.
            PasswordP32Reports = mblnPasswordP32Reports
        End Get
        Set(ByVal vblnPasswordP32Reports As Boolean)
            mblnPasswordP32Reports = vblnPasswordP32Reports
        End Set
    End Property

    Public Property MigrationPath() As String
        Get
            ' Independent of MigrationMode; a path may be stored while the mode is 0, and the
            ' reverse.
            MigrationPath = mstrMigrationPath
        End Get
        Set(ByVal vstrMigrationPath As String)
            mstrMigrationPath = vstrMigrationPath
        End Set
    End Property

    ''' <summary>
    ''' A plain flag that only callers set or clear.
    ''' </summary>
    Public Property TaxBillInProgress() As Boolean
        Get
            TaxBillInProgress = mblnTaxBillInProgress
        End Get
        Set(ByVal vblnTaxBillInProgress As Boolean)
            mblnTaxBillInProgress = vblnTaxBillInProgress
        End Set
    End Property

    ''' <summary>
    ''' Raw Long; no enum conversion or validation happens here.
    ''' </summary>
    Public Property EnumFeatureSet() As Long
        Get
            EnumFeatureSet = mlngEnumFeatureSet
        End Get
        Set(ByVal vlngEnumFeatureSet As Long)
            ' Under Option Strict Off an Enum member assigned here is stored as its underlying
            ' number, and reading it back gives that Long, not the Enum.
            mlngEnumFeatureSet = vlngEnumFeatureSet
        End Set
    End Property

    Public Property IncludeEOYDeclarations() As Boolean
        Get
            ' Independent of SuppressEOYMessage; both flags may hold any combination.
            IncludeEOYDeclarations = mblnIncludeEOYDeclarations
        End Get
        Set(ByVal vblnIncludeEOYDeclarations As Boolean)
            mblnIncludeEOYDeclarations = vblnIncludeEOYDeclarations
        End Set
    End Property

    Public Property UseBureauEmailMessage() As Boolean
        Get
            UseBureauEmailMessage = mblnUseBureauEmailMessage
        End Get
        Set(ByVal vblnUseBureauEmailMessage As Boolean)
            ' Stored as given, with no effect on the email subject properties.
            mblnUseBureauEmailMessage = vblnUseBureauEmailMessage
        End Set
    End Property

    ''' <summary>
    ''' Nothing here keeps the start at or below SSRSEndWM.
    ''' </summary>
    Public Property SSRSStartWM() As Long
        Get
            SSRSStartWM = mlngSSRSStartWM
        End Get
        Set(ByVal vlngSSRSStartWM As Long)
            ' For example, a start of 10 with an end of 5 is kept exactly as given.
            mlngSSRSStartWM = vlngSSRSStartWM
        End Set
    End Property

    Public Property SSRSEndWM() As Long
        Get
            ' Reads 0 until assigned, so a fresh instance has a range of 0 to 0.
            SSRSEndWM = mlngSSRSEndWM
        End Get
        Set(ByVal vlngSSRSEndWM As Long)
            mlngSSRSEndWM = vlngSSRSEndWM
        End Set
    End Property

    ''' <summary>
    ''' Raw Long; nothing here maps it to an enum or rejects unknown values.
    ''' </summary>
    Public Property enmUIStyle() As Long
        Get
            enmUIStyle = mlngenmUIStyle
        End Get
        Set(ByVal vlngenmUIStyle As Long)
            ' Any Long is stored as given, including values that match no style.
            mlngenmUIStyle = vlngenmUIStyle
        End Set
    End Property

End Class
