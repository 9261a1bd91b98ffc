' Holds one record of application settings in clsConfiguration and keeps any number of such
' records in clsConfigurations, which wraps a one-based Visual Basic Collection. Every property of
' clsConfiguration is a plain get/set pair: the getter returns exactly what the last setter
' stored, with no validation, conversion or link to any other property. Fields never set keep
' their type default: 0, False, Nothing for strings, and the default Date. clsConfigurations
' creates each record itself in Add and hands back the same instance it stored, so callers fill in
' a record after adding it. Records are then reached by position or by the optional string key
' given to Add. The Imports line supplies the ProgId attribute that registers clsConfigurations
' for COM clients.
Imports System.Runtime.InteropServices

''' <summary>
''' Each field is private and is reached only through its matching property. No property reads or
''' changes another field, so properties can be set in any order, and a partly filled record is
''' still a valid object.
''' </summary>
Public Class clsConfiguration

    Private Const mstr_MODULE_NAME As String = "clsConfiguration"

    ''' <summary>
    ''' Long in VB.NET is 64-bit. A value stored here and later assigned to an Integer overflows
    ''' with an error if it is above Integer.MaxValue, for example 3000000000.
    ''' </summary>
    Private mlngPKConfiguration As Long
    Private mlngFKVariant As Long
    ''' <summary>
    ''' Unset Date fields hold the default Date value. Comparing a Date to Nothing in VB tests
    ''' against that same default, so either test detects a date that was never assigned.
    ''' </summary>
    Private mdtmDateLastArchived As Date
    Private mlngMigrationMode As Long
    ''' <summary>
    ''' String fields start as Nothing, not "". VB's Len and = "" treat Nothing as empty, but
    ''' calling .Length or .Trim on an unset string throws NullReferenceException.
    ''' </summary>
    Private mstrVersion As String
    Private mlngReportTimeDelay As Long
    Private mdtmDemoEndDate As Date
    Private mblnDeveloper As Boolean
    Private mblnSuppressOrderMessage As Boolean
    Private mblnSuppressEOYMessage As Boolean
    Private mblnGlasgowCouncil As Boolean
    Private mblnClientCodeSet As Boolean
    Private mlngSelectNumberofCompanies As Long
    Private mlngCompanyIndex As Long
    Private mblnUseSystemDate As Boolean
    Private mblnReportInitialise As Boolean
    Private mblnSearchAllCompaniesForEmployee As Boolean
    Private mblnEmploymentAgencyBilling As Boolean
    Private mblnUmbrellaCompany As Boolean
    ''' <summary>
    ''' The six high-water-mark values are Double, so they follow binary floating point. A value
    ''' such as 0.1 is not held exactly, and equality tests against these fields can fail by a tiny
    ''' margin.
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
    'Added 09-04-2018. CA62.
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
    Private mblnFBINoDelay As Boolean 'CA51
    Private mstrPayslipEmailSubject As String
    Private mblnPasswordEmployeePayslips As Boolean
    Private mblnRTIEnabled As Boolean
    Private mblnRTICompression As Boolean
    Private mstrEP60FolderPath As String
    Private mblnAutoAllocateFunding As Boolean
    Private mblnAutoAdjustForStatutoryFunding As Boolean
    Private mdtmRTIQuerySubmissionsDate As Date
    Private mblnDoNotAdjustEffectiveDates As Boolean

    Private mstrSageJournalPath As String 'CA 70 12/12/2018

    Private mblnPayrollLiteDemo As Boolean

    Private mblnHourlyNetCalculations As Boolean 'CA1262

    Private mstrServer As String

    Private mlngPortNumber As Long

    Private mblnSubmissionInProgress As Boolean

    Private mlngFKUserOfSubmitter As Long

    'CA1363 16-01-2019
    Private mstrEPayslipFolderPath As String
    Private mstrEP45FolderPath As String
    Private mstrP32FolderPath As String
    Private mstrEP60EmailSubject As String
    Private mstrEP45EmailSubject As String
    Private mstrP32EmailSubject As String
    '    Changed 25/10/2007
    Private mlngCustomerTypeEnum As Long

    Private mblnPasswordP32Reports As Boolean


    Private mstrMigrationPath As String

    Private mblnTaxBillInProgress As Boolean

    ''' <summary>
    ''' This and the other enum-named Long fields below store raw numbers, not an enum type. Any
    ''' Long is accepted, including values that no enumeration defines.
    ''' </summary>
    Private mlngEnumFeatureSet As Long
    Private mblnIncludeEOYDeclarations As Boolean
    Private mblnUseBureauEmailMessage As Boolean

    ''' <summary>
    ''' The start and end values are independent. Nothing here keeps the start at or below the end.
    ''' </summary>
    Private mlngSSRSStartWM As Long
    Private mlngSSRSEndWM As Long
    Private mlngenmUIStyle As Long
    ''' <summary>
    ''' These filename formats are stored verbatim. Any placeholders they contain are interpreted by
    ''' callers, not by this class.
    ''' </summary>
    Private mstrEPayslipPDFFilenameFormat As String
    Private mstrEP45PDFFilenameFormat As String
    Private mstrEP32PDFFilenameFormat As String
    Private mstrEP60PDFFilenameFormat As String
    Private mstrOtherReportsPDFFilenameFormat As String
    Private mlngenmInvoiceMigrationStatus As Long
    Private mdtmInvoiceMigrationDate As Date

    Private mlngenmPortalActivationStatus As Long

    '    Changed 25/10/2007
    Public Property CustomerTypeEnum() As Long
        Get
            ' Assigning to the property name sets the getter's return value, exactly as Return
            ' would. Every getter in this file uses this form.
            CustomerTypeEnum = mlngCustomerTypeEnum
        End Get
        Set(vlngCustomerTypeEnum As Long)
            ' Setter parameters without ByVal or ByRef are ByVal by default. Reassigning the
            ' parameter could never affect the caller's variable.
            mlngCustomerTypeEnum = vlngCustomerTypeEnum
        End Set
    End Property


    ''' <summary>
    ''' Nothing checks that this value is unique. Two records in clsConfigurations can carry the
    ''' same number, because the collection only enforces uniqueness of the string key passed to
    ''' Add.
    ''' </summary>
    Public Property PKConfiguration() As Long
        Get
            PKConfiguration = mlngPKConfiguration
        End Get
        Set(vlngPKConfiguration As Long)
            mlngPKConfiguration = vlngPKConfiguration
        End Set
    End Property

    Public Property FKVariant() As Long
        Get
            FKVariant = mlngFKVariant
        End Get
        Set(vlngFKVariant As Long)
            mlngFKVariant = vlngFKVariant
        End Set
    End Property

    Public Property DateLastArchived() As Date
        Get
            DateLastArchived = mdtmDateLastArchived
        End Get
        Set(vdtmDateLastArchived As Date)
            mdtmDateLastArchived = vdtmDateLastArchived
        End Set
    End Property

    Public Property MigrationMode() As Long
        Get
            MigrationMode = mlngMigrationMode
        End Get
        Set(vlngMigrationMode As Long)
            mlngMigrationMode = vlngMigrationMode
        End Set
    End Property

    ''' <summary>
    ''' Held as text. Ordinal string comparison would place "10" before "9", so any ordering of
    ''' versions has to parse the value first.
    ''' </summary>
    Public Property Version() As String
        Get
            Version = mstrVersion
        End Get
        Set(vstrVersion As String)
            mstrVersion = vstrVersion
        End Set
    End Property

    ''' <summary>
    ''' A bare number: the class fixes no unit and accepts zero or negative values.
    ''' </summary>
    Public Property ReportTimeDelay() As Long
        Get
            ReportTimeDelay = mlngReportTimeDelay
        End Get
        Set(vlngReportTimeDelay As Long)
            mlngReportTimeDelay = vlngReportTimeDelay
        End Set
    End Property

    Public Property DemoEndDate() As Date
        Get
            DemoEndDate = mdtmDemoEndDate
        End Get
        Set(vdtmDemoEndDate As Date)
            mdtmDemoEndDate = vdtmDemoEndDate
        End Set
    End Property

    Public Property Developer() As Boolean
        Get
            Developer = mblnDeveloper
        End Get
        Set(vblnDeveloper As Boolean)
            mblnDeveloper = vblnDeveloper
        End Set
    End Property

    Public Property SuppressOrderMessage() As Boolean
        Get
            SuppressOrderMessage = mblnSuppressOrderMessage
        End Get
        Set(vblnSuppressOrderMessage As Boolean)
            mblnSuppressOrderMessage = vblnSuppressOrderMessage
        End Set
    End Property

    '15-11-2006
    Public Property SuppressEOYMessage() As Boolean
        Get
            SuppressEOYMessage = mblnSuppressEOYMessage
        End Get
        Set(vblnSuppressEOYMessage As Boolean)
            mblnSuppressEOYMessage = vblnSuppressEOYMessage
        End Set
    End Property

    ''' <summary>
    ''' The backing field's name differs from the property name. A search for the property name will
    ''' not find its storage.
    ''' </summary>
    Public Property RenretroCouncil() As Boolean
        Get
            RenretroCouncil = mblnGlasgowCouncil
        End Get
        Set(vblnGlasgowCouncil As Boolean)
            mblnGlasgowCouncil = vblnGlasgowCouncil
        End Set
    End Property

    Public Property ClientCodeSet() As Boolean
        Get
            ClientCodeSet = mblnClientCodeSet
        End Get
        Set(vblnClientCodeSet As Boolean)
            mblnClientCodeSet = vblnClientCodeSet
        End Set
    End Property

    Public Property SelectNumberofCompanies() As Long
        Get
            SelectNumberofCompanies = mlngSelectNumberofCompanies
        End Get
        Set(vlngSelectNumberofCompanies As Long)
            mlngSelectNumberofCompanies = vlngSelectNumberofCompanies
        End Set
    End Property

    ''' <summary>
    ''' Not checked against SelectNumberofCompanies, so it can hold any Long, including values above
    ''' that count or below zero.
    ''' </summary>
    Public Property CompanyIndex() As Long
        Get
            CompanyIndex = mlngCompanyIndex
        End Get
        Set(vlngCompanyIndex As Long)
            mlngCompanyIndex = vlngCompanyIndex
        End Set
    End Property

    Public Property UseSystemDate() As Boolean
        Get
            UseSystemDate = mblnUseSystemDate
        End Get
        Set(vblnUseSystemDate As Boolean)
            mblnUseSystemDate = vblnUseSystemDate
        End Set
    End Property

    Public Property ReportInitialise() As Boolean
        Get
            ReportInitialise = mblnReportInitialise
        End Get
        Set(vblnReportInitialise As Boolean)
            mblnReportInitialise = vblnReportInitialise
        End Set
    End Property

    '    Added 08/04/2003
    Public Property SearchAllCompaniesForEmployee() As Boolean
        Get
            SearchAllCompaniesForEmployee = mblnSearchAllCompaniesForEmployee
        End Get
        Set(vblnSearchAllCompaniesForEmployee As Boolean)
            mblnSearchAllCompaniesForEmployee = vblnSearchAllCompaniesForEmployee
        End Set
    End Property

    '    Added 08/04/2003
    Public Property EmploymentAgencyBilling() As Boolean
        Get
            EmploymentAgencyBilling = mblnEmploymentAgencyBilling
        End Get
        Set(vblnEmploymentAgencyBilling As Boolean)
            mblnEmploymentAgencyBilling = vblnEmploymentAgencyBilling
        End Set
    End Property

    Public Property UmbrellaCompany() As Boolean
        Get
            UmbrellaCompany = mblnUmbrellaCompany
        End Get
        Set(vblnUmbrellaCompany As Boolean)
            mblnUmbrellaCompany = vblnUmbrellaCompany
        End Set
    End Property

    'Added 13/02/2001
    ' for the infamous "30k bug" from Q2
    Public Property P6HighWaterMark() As Double
        Get
            P6HighWaterMark = mdblP6HighWaterMark
        End Get
        Set(vdblP6HighWaterMark As Double)
            mdblP6HighWaterMark = vdblP6HighWaterMark
        End Set
    End Property

    Public Property P9HighWaterMark() As Double
        Get
            P9HighWaterMark = mdblP9HighWaterMark
        End Get
        Set(vdblP9HighWaterMark As Double)
            mdblP9HighWaterMark = vdblP9HighWaterMark
        End Set
    End Property

    Public Property Sl1HighWaterMark() As Double
        Get
            Sl1HighWaterMark = mdblSl1HighWaterMark
        End Get
        Set(vdblSl1HighWaterMark As Double)
            mdblSl1HighWaterMark = vdblSl1HighWaterMark
        End Set
    End Property

    Public Property Sl2HighWaterMark() As Double
        Get
            Sl2HighWaterMark = mdblSl2HighWaterMark
        End Get
        Set(vdblSl2HighWaterMark As Double)
            mdblSl2HighWaterMark = vdblSl2HighWaterMark
        End Set
    End Property

    Public Property RemHighWaterMark() As Double
        Get
            RemHighWaterMark = mdblRemHighWaterMark
        End Get
        Set(vdblRemHighWaterMark As Double)
            mdblRemHighWaterMark = vdblRemHighWaterMark
        End Set
    End Property

    Public Property NotHighWaterMark() As Double
        Get
            NotHighWaterMark = mdblNotHighWaterMark
        End Get
        Set(vdblNotHighWaterMark As Double)
            mdblNotHighWaterMark = vdblNotHighWaterMark
        End Set
    End Property

    ''' <summary>
    ''' Accepts any Date, including one earlier than DateLastArchived or the default Date.
    ''' </summary>
    Public Property VersionReminder() As Date
        Get
            VersionReminder = mdtmVersionReminder
        End Get
        Set(vdtmVersionReminder As Date)
            mdtmVersionReminder = vdtmVersionReminder
        End Set
    End Property

    Public Property LatestDownloadedVersion() As String
        Get
            LatestDownloadedVersion = mstrLatestDownloadedVersion
        End Get
        Set(vstrVersion As String)
            ' Writes only the latest-downloaded value. Version keeps its own value even though
            ' this parameter is named the same way.
            mstrLatestDownloadedVersion = vstrVersion
        End Set
    End Property

    Public Property PdfPayslipFilePath() As String
        Get
            PdfPayslipFilePath = mstrPdfPayslipFilePath
        End Get
        Set(vstrPdfPayslipFilePath As String)
            mstrPdfPayslipFilePath = vstrPdfPayslipFilePath
        End Set
    End Property

    Public Property WinDefPrinter() As Boolean
        Get
            WinDefPrinter = mblnWinDefPrinter
        End Get
        Set(vblnWinDefPrinter As Boolean)
            mblnWinDefPrinter = vblnWinDefPrinter
        End Set
    End Property

    ''' <summary>
    ''' The four GALRALIA settings are independent values. None is checked against the others.
    ''' </summary>
    Public Property GALRALIAServerName() As String
        Get
            GALRALIAServerName = mstrGALRALIAServerName
        End Get
        Set(vstrGALRALIAServerName As String)
            mstrGALRALIAServerName = vstrGALRALIAServerName
        End Set
    End Property

    Public Property GALRALIAInstanceName() As String
        Get
            GALRALIAInstanceName = mstrGALRALIAInstanceName
        End Get
        Set(vstrGALRALIAInstanceName As String)
            mstrGALRALIAInstanceName = vstrGALRALIAInstanceName
        End Set
    End Property

    Public Property GALRALIASystemDatabaseID() As Long
        Get
            GALRALIASystemDatabaseID = mlngGALRALIASystemDatabaseID
        End Get
        Set(vlngGALRALIASystemDatabaseID As Long)
            mlngGALRALIASystemDatabaseID = vlngGALRALIASystemDatabaseID
        End Set
    End Property

    Public Property GALRALIAIniLocation() As String
        Get
            GALRALIAIniLocation = mstrGALRALIAIniLocation
        End Get
        Set(vstrGALRALIAIniLocation As String)
            mstrGALRALIAIniLocation = vstrGALRALIAIniLocation
        End Set
    End Property

    'Added 09-04-2018. CA62.
    Public Property UserName() As String
        Get
            ' This and the five properties that follow store their text or flag as given. For
            ' example, IPAddress is never parsed, so any string is accepted.
            UserName = mstrUserName
        End Get
        Set(ByVal Value As String)
            mstrUserName = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Password = mstrPassword
        End Get
        Set(ByVal Value As String)
            mstrPassword = Value
        End Set
    End Property

    Public Property Domain() As String
        Get
            Domain = mstrDomain
        End Get
        Set(ByVal Value As String)
            mstrDomain = Value
        End Set
    End Property

    Public Property IPAddress() As String
        Get
            IPAddress = mstrIPAddress
        End Get
        Set(ByVal Value As String)
            mstrIPAddress = Value
        End Set
    End Property

    Public Property ThreePartP45Stat() As Boolean
        Get
            ' The name ends in Stat, but this is an ordinary Boolean flag with no calculation
            ' behind it.
            ThreePartP45Stat = mblnThreePartP45Stat
        End Get
        Set(ByVal Value As Boolean)
            mblnThreePartP45Stat = Value
        End Set
    End Property

    Public Property SQLBackupUsed() As Boolean
        Get
            SQLBackupUsed = mblnSQLBackupUsed
        End Get
        Set(ByVal Value As Boolean)
            mblnSQLBackupUsed = Value
        End Set
    End Property

    Public Property ShowCompanyRef() As Boolean
        Get
            ShowCompanyRef = mblnShowCompanyRef
        End Get
        Set(ByVal Value As Boolean)
            mblnShowCompanyRef = Value
        End Set
    End Property


    'End of 09-04-2018. CA62.

    Public Property NoParallelRun() As Boolean
        Get
            ' Nothing in this class enforces the flag. Code that honours it must read it from the
            ' same record instance.
            NoParallelRun = mblnNoParallelRun
        End Get
        Set(ByVal Value As Boolean)
            mblnNoParallelRun = Value
        End Set
    End Property

    Public Property CompRefInCompCbo() As Boolean
        Get
            CompRefInCompCbo = mblnCompRefInCompCbo
        End Get
        Set(ByVal Value As Boolean)
            mblnCompRefInCompCbo = Value
        End Set
    End Property

    Public Property LeaveClosed() As Boolean
        Get
            LeaveClosed = mblnLeaveClosed
        End Get
        Set(ByVal Value As Boolean)
            mblnLeaveClosed = Value
        End Set
    End Property

    Public Property CMECExportPath() As String
        Get
            CMECExportPath = mstrCMECExportPath
        End Get
        Set(ByVal Value As String)
            mstrCMECExportPath = Value
        End Set
    End Property

    Public Property DisableLoginCount() As Boolean
        Get
            DisableLoginCount = mblnDisableLoginCount
        End Get
        Set(ByVal Value As Boolean)
            mblnDisableLoginCount = Value
        End Set
    End Property

    'CA51
    Public Property FBINoDelay() As Boolean
        Get
            FBINoDelay = mblnFBINoDelay
        End Get
        Set(ByVal Value As Boolean)
            mblnFBINoDelay = Value
        End Set
    End Property

    Public Property PayslipEmailSubject() As String
        Get
            PayslipEmailSubject = mstrPayslipEmailSubject
        End Get
        Set(vstrPayslipEmailSubject As String)
            mstrPayslipEmailSubject = vstrPayslipEmailSubject
        End Set
    End Property

    Public Property PasswordEmployeePayslips() As Boolean
        Get
            PasswordEmployeePayslips = mblnPasswordEmployeePayslips
        End Get
        Set(vblnPasswordEmployeePayslips As Boolean)
            mblnPasswordEmployeePayslips = vblnPasswordEmployeePayslips
        End Set
    End Property

    Public Property RTIEnabled() As Boolean
        Get
            RTIEnabled = mblnRTIEnabled
        End Get
        Set(vblnRTIEnabled As Boolean)
            ' Independent of RTICompression. Either flag can be True while the other is False.
            mblnRTIEnabled = vblnRTIEnabled
        End Set
    End Property

    '06-07-2018 CA56  RTI Migration CA - Migration
    Public Property RTICompression() As Boolean
        Get
            RTICompression = mblnRTICompression
        End Get
        Set(ByVal Value As Boolean)
            mblnRTICompression = Value
        End Set
    End Property
    'End of  06-07-2018 CA56  RTI Migration CA - Migration

    Public Property EP60FolderPath() As String
        Get
            EP60FolderPath = mstrEP60FolderPath
        End Get
        Set(vstrEP60FolderPath As String)
            mstrEP60FolderPath = vstrEP60FolderPath
        End Set
    End Property

    Public Property AutoAllocateFunding() As Boolean
        Get
            AutoAllocateFunding = mblnAutoAllocateFunding
        End Get
        Set(vblnAutoAllocateFunding As Boolean)
            ' Independent of AutoAdjustForStatutoryFunding. Setting one never changes the other.
            mblnAutoAllocateFunding = vblnAutoAllocateFunding
        End Set
    End Property

    Public Property AutoAdjustForStatutoryFunding() As Boolean
        Get
            AutoAdjustForStatutoryFunding = mblnAutoAdjustForStatutoryFunding
        End Get
        Set(vblnAutoAdjustForStatutoryFunding As Boolean)
            mblnAutoAdjustForStatutoryFunding = vblnAutoAdjustForStatutoryFunding
        End Set
    End Property

    Public Property RTIQuerySubmissionsDate() As Date
        Get
            ' Returns the default Date if never assigned, which compares as earlier than any real
            ' date.
            RTIQuerySubmissionsDate = mdtmRTIQuerySubmissionsDate
        End Get
        Set(vdtmRTIQuerySubmissionsDate As Date)
            mdtmRTIQuerySubmissionsDate = vdtmRTIQuerySubmissionsDate
        End Set
    End Property

    Public Property DoNotAdjustEffectiveDates() As Boolean
        Get
            DoNotAdjustEffectiveDates = mblnDoNotAdjustEffectiveDates
        End Get
        Set(vblnDoNotAdjustEffectiveDates As Boolean)
            ' A stored flag only. Whether dates are adjusted depends on code that reads this
            ' value.
            mblnDoNotAdjustEffectiveDates = vblnDoNotAdjustEffectiveDates
        End Set
    End Property

    Public Property SageJournalPath() As String
        Get
            SageJournalPath = mstrSageJournalPath
        End Get
        Set(vstrSageJournalPath As String)
            mstrSageJournalPath = vstrSageJournalPath
        End Set
    End Property

    Public Property PayrollLiteDemo() As Boolean
        Get
            PayrollLiteDemo = mblnPayrollLiteDemo
        End Get
        Set(vblnPayrollLiteDemo As Boolean)
            mblnPayrollLiteDemo = vblnPayrollLiteDemo
        End Set
    End Property

    'CA1262 Enable Hhly Net Calculations
    Public Property HourlyNetCalculations() As Boolean
        Get
            HourlyNetCalculations = mblnHourlyNetCalculations
        End Get
        Set(ByVal Value As Boolean)
            mblnHourlyNetCalculations = Value
        End Set
    End Property

    'Added 20040312 Fault 8855

    Public Property Server() As String
        Get
            ' Server and PortNumber are separate values. Neither setter checks that the other has
            ' been set.
            Server = mstrServer
        End Get
        Set(ByVal vData As String)
            mstrServer = vData
        End Set
    End Property

    Public Property PortNumber() As Long
        Get
            PortNumber = mlngPortNumber
        End Get
        Set(ByVal vData As Long)
            ' Any Long is accepted here. For example, 70000 or -1 is stored unchanged even though
            ' neither is a valid TCP port.
            mlngPortNumber = vData
        End Set
    End Property
    'End 20040312 Fault 8855

    Public Property SubmissionInProgress() As Boolean
        Get
            ' An in-memory flag on this one instance. It signals only to code that holds the same
            ' clsConfiguration object, and setting it does not record FKUserOfSubmitter.
            SubmissionInProgress = mblnSubmissionInProgress
        End Get
        Set(ByVal Value As Boolean)
            mblnSubmissionInProgress = Value
        End Set
    End Property

    Public Property FKUserOfSubmitter() As Long
        Get
            FKUserOfSubmitter = mlngFKUserOfSubmitter
        End Get
        Set(ByVal Value As Long)
            ' Left as 0 until assigned. Clearing SubmissionInProgress does not reset it.
            mlngFKUserOfSubmitter = Value
        End Set
    End Property

    'CA1363 16-01-2019
    Public Property EPayslipFolderPath() As String
        Get
            ' This folder path and the email subjects below are stored as given. No trailing
            ' separator is added and no folder existence check is made.
            EPayslipFolderPath = mstrEPayslipFolderPath
        End Get
        Set(vstrEPayslipFolderPath As String)
            mstrEPayslipFolderPath = vstrEPayslipFolderPath
        End Set
    End Property

    Public Property EP45FolderPath() As String
        Get
            EP45FolderPath = mstrEP45FolderPath
        End Get
        Set(vstrEP45FolderPath As String)
            mstrEP45FolderPath = vstrEP45FolderPath
        End Set
    End Property

    Public Property P32FolderPath() As String
        Get
            P32FolderPath = mstrP32FolderPath
        End Get
        Set(vstrP32FolderPath As String)
            mstrP32FolderPath = vstrP32FolderPath
        End Set
    End Property

    Public Property EP60EmailSubject() As String
        Get
            EP60EmailSubject = mstrEP60EmailSubject
        End Get
        Set(vstrEP60EmailSubject As String)
            mstrEP60EmailSubject = vstrEP60EmailSubject
        End Set
    End Property

    Public Property EP45EmailSubject() As String
        Get
            EP45EmailSubject = mstrEP45EmailSubject
        End Get
        Set(vstrEP45EmailSubject As String)
            mstrEP45EmailSubject = vstrEP45EmailSubject
        End Set
    End Property

    Public Property P32EmailSubject() As String
        Get
            P32EmailSubject = mstrP32EmailSubject
        End Get
        Set(vstrP32EmailSubject As String)
            mstrP32EmailSubject = vstrP32EmailSubject
        End Set
    End Property
    'End CA1363

    '20061212 Fault 9216 - added P32 reports password setting.
    Public Property PasswordP32Reports() As Boolean
        Get
            PasswordP32Reports = mblnPasswordP32Reports
        End Get
        Set(vblnPasswordP32Reports As Boolean)
            mblnPasswordP32Reports = vblnPasswordP32Reports
        End Set
    End Property

    '20090427
    Public Property MigrationPath() As String
        Get
            MigrationPath = mstrMigrationPath
        End Get
        Set(vstrMigrationPath As String)
            mstrMigrationPath = vstrMigrationPath
        End Set
    End Property

    'Updated 20080825
    Public Property TaxBillInProgress() As Boolean
        Get
            ' Like SubmissionInProgress, a plain flag on this instance with no locking. Two
            ' callers can both read False and both set True.
            TaxBillInProgress = mblnTaxBillInProgress
        End Get
        Set(vblnTaxBillInProgress As Boolean)
            mblnTaxBillInProgress = vblnTaxBillInProgress
        End Set
    End Property

    Public Property EnumFeatureSet() As Long
        Get
            EnumFeatureSet = mlngEnumFeatureSet
        End Get
        Set(plngEnumFeatureSet As Long)
            ' Raw Long, so any value is stored. Callers compare it against their own feature
            ' values.
            mlngEnumFeatureSet = plngEnumFeatureSet
        End Set
    End Property

    Public Property IncludeEOYDeclarations() As Boolean
        Get
            IncludeEOYDeclarations = mblnIncludeEOYDeclarations
        End Get
        Set(Value As Boolean)
            mblnIncludeEOYDeclarations = Value
        End Set
    End Property
    Public Property UseBureauEmailMessage() As Boolean
        Get
            UseBureauEmailMessage = mblnUseBureauEmailMessage
        End Get
        Set(Value As Boolean)
            mblnUseBureauEmailMessage = Value
        End Set
    End Property

    Public Property SSRSStartWM() As Long
        Get
            SSRSStartWM = mlngSSRSStartWM
        End Get
        Set(plngSSRSStartWM As Long)
            mlngSSRSStartWM = plngSSRSStartWM
        End Set
    End Property

    Public Property SSRSEndWM() As Long
        Get
            SSRSEndWM = mlngSSRSEndWM
        End Get
        Set(plngSSRSEndWM As Long)
            mlngSSRSEndWM = plngSSRSEndWM
        End Set
    End Property

    Public Property enmUIStyle() As Long
        Get
            enmUIStyle = mlngenmUIStyle
        End Get
        Set(Value As Long)
            mlngenmUIStyle = Value
        End Set
    End Property

    Public Property EPayslipPDFFilenameFormat() As String
        Get
            EPayslipPDFFilenameFormat = mstrEPayslipPDFFilenameFormat
        End Get
        Set(Value As String)
            mstrEPayslipPDFFilenameFormat = Value
        End Set
    End Property

    Public Property EP45PDFFilenameFormat() As String
        Get
            EP45PDFFilenameFormat = mstrEP45PDFFilenameFormat
        End Get
        Set(Value As String)
            mstrEP45PDFFilenameFormat = Value
        End Set
    End Property

    Public Property EP32PDFFilenameFormat() As String
        Get
            EP32PDFFilenameFormat = mstrEP32PDFFilenameFormat
        End Get
        Set(Value As String)
            mstrEP32PDFFilenameFormat = Value
        End Set
    End Property

    Public Property EP60PDFFilenameFormat() As String
        Get
            EP60PDFFilenameFormat = mstrEP60PDFFilenameFormat
        End Get
        Set(Value As String)
            mstrEP60PDFFilenameFormat = Value
        End Set
    End Property

    Public Property OtherReportsPDFFilenameFormat() As String
        Get
            OtherReportsPDFFilenameFormat = mstrOtherReportsPDFFilenameFormat
        End Get
        Set(Value As String)
            mstrOtherReportsPDFFilenameFormat = Value
        End Set
    End Property

    Public Property enmInvoiceMigrationStatus() As Long
        Get
            enmInvoiceMigrationStatus = mlngenmInvoiceMigrationStatus
        End Get
        Set(Value As Long)
            ' Not tied to InvoiceMigrationDate. Changing the status leaves the date as it was, and
            ' the reverse also holds.
            mlngenmInvoiceMigrationStatus = Value
        End Set
    End Property

    Public Property InvoiceMigrationDate() As Date
        Get
            InvoiceMigrationDate = mdtmInvoiceMigrationDate
        End Get
        Set(Value As Date)
            mdtmInvoiceMigrationDate = Value
        End Set
    End Property

    Public Property enmPortalActivationStatus() As Long
        Get
            enmPortalActivationStatus = mlngenmPortalActivationStatus
        End Get
        Set(Value As Long)
            mlngenmPortalActivationStatus = Value
        End Set
    End Property

End Class

''' <summary>
''' The ProgId attribute registers the class under this name for COM clients that create it with
''' CreateObject.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsConfigurations")> Public Class clsConfigurations

    Private Const mstr_MODULE_NAME As String = "clsConfigurations"

    ''' <summary>
    ''' Created in the constructor, so it is never Nothing after New. It is a Visual Basic
    ''' Collection: positions run from 1 to Count, and keys are strings.
    ''' </summary>
    Private mcolConfiguration As Collection

    ''' <summary>
    ''' Returns the live inner collection, not a copy. Anything added or removed through it shows up
    ''' in Count and Item, including objects that are not clsConfiguration, which Item would then
    ''' fail to return.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolConfiguration
        End Get
    End Property

    ''' <summary>
    ''' Creates a new record, stores it under the optional key and returns it. The caller fills in
    ''' the properties afterwards, and those changes are visible through Item because it is the same
    ''' object.
    ''' </summary>
    Public Function Add(Optional vstrKey As String = "") As clsConfiguration

        ' Any error from here on, such as a duplicate key, jumps to ErrLabel instead of
        ' propagating directly.
        On Error GoTo ErrLabel

        Const PROCEDURE_NAME As String = "Add"

        Dim objConfiguration As clsConfiguration

        objConfiguration = New clsConfiguration

        ' An empty key, or Nothing since Len(Nothing) is 0, adds the record unkeyed. Such a record
        ' can only be reached by position, for example Item(1).
        If Len(vstrKey) = 0 Then
            mcolConfiguration.Add(objConfiguration)
        Else
            ' Adding a key already present raises an error. The handler then re-raises it, so
            ' nothing is added and the new record is discarded.
            mcolConfiguration.Add(objConfiguration, vstrKey)
        End If
        Add = objConfiguration
        ' Clears only the local reference. The collection and the returned value still point to
        ' the same record.
        objConfiguration = Nothing

        Exit Function

ErrLabel:
        With Err()
            ' An error raised inside this assembly gets this method's name as its Source, so the
            ' caller sees where it came from. Errors whose Source is another component keep their
            ' original Source.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsConfigurations.Add"
            ' Re-raises with the original number and description, so callers can still test
            ' Err.Number for the specific failure.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' Default property, so callers can write configs(1) or configs("key"). An Integer argument
    ''' selects by 1-based position and a String by key. An out-of-range position or an unknown key
    ''' raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(vvntIndexOrKey As Object) As clsConfiguration
        Get
            Item = mcolConfiguration.Item(vvntIndexOrKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            ' Reflects the live collection, including items added through CollectionObj.
            Count = mcolConfiguration.Count
        End Get
    End Property

    Public Sub Remove(vvntIndexOrKey As Object)
        ' Removing by position shifts every later item down by one. With three items, removing 2
        ' makes the old item 3 become item 2.
        mcolConfiguration.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()

        Dim lngIndex As Integer

        ' Removes from the last position down, so each removal leaves the lower positions
        ' unchanged. With Count = 3 it removes 3, then 2, then 1; a forward loop would skip items
        ' and then run past the end.
        For lngIndex = mcolConfiguration.Count To 1 Step -1 'Do for all objects
            mcolConfiguration.Remove(lngIndex)                               'Remove
        Next

    End Sub

    ''' <summary>
    ''' Called from New, so the collection exists before any other member can run.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        mcolConfiguration = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Call Clear()
        mcolConfiguration = Nothing
    End Sub
End Class
