' Holds one user's account record and personal settings in memory as plain fields behind
' read/write properties. No property validates, converts or links its value to another: each
' setter stores what it gets and each getter returns it. Until something sets them, flags read
' False, numbers 0, strings Nothing and LastLoggedIn Date.MinValue. Option Strict Off permits
' implicit narrowing and late binding in the code of this class.
Option Strict Off
Option Explicit On

Public Class clsUser

	Private Const mstr_MODULE_NAME As String = "clsUser"

	''' <summary>
	''' Long in Visual Basic .NET is 64-bit, while FKUser on clsUserCompany and clsUserReportPrinter
	''' is a 32-bit Integer, so copying this value there narrows it and overflows above
	''' 2,147,483,647.
	''' </summary>
	Private mlngPKUser As Long
	Private mstrUserName As String
	''' <summary>
	''' The password is kept as an ordinary string exactly as set; nothing in this class checks or
	''' transforms it.
	''' </summary>
	Private mstrPassword As String
	''' <summary>
	''' Locked and LoggedOn are separate flags; setting one never changes the other.
	''' </summary>
	Private mblnLocked As Boolean
	Private mblnLoggedOn As Boolean
	Private mblnSupervisor As Boolean
	Private mlngFKCompany As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' The Restore flags and ShowSplashScreen are only stored here; whether anything is restored or
	''' shown depends on the code that reads them.
	''' </summary>
	Private mblnRestoreWindowState As Boolean
	Private mblnShowSplashScreen As Boolean
	Private mblnRestoreCurrentCompany As Boolean
	Private mblnRestoreCurrentEmployee As Boolean
	Private mblnRestoreGroupingPriority As Boolean
	''' <summary>
	''' Window state, zoom level, company index and the search and comparison fields are bare
	''' numbers, and their allowed values are not enforced anywhere in this class.
	''' </summary>
	Private mlngMDIWindowState As Long
	''' <summary>
	''' QPayMode and QPayModeAllowed are independent, so QPayMode can be True while QPayModeAllowed
	''' is False unless a caller prevents it.
	''' </summary>
	Private mblnQPayMode As Boolean
	Private mblnArchive As Boolean
	Private mblnQPayModeAllowed As Boolean
	Private mblnShowReportSelection As Boolean
	Private mblnShowReportMaximized As Boolean
	Private mlngReportZoomLevel As Long
	Private mstrDefaultArchivePath As String
	Private mblnCreateCompanies As Boolean
	Private mlngFKCurrentSection As Long
	Private mblnFBIAllowed As Boolean
    ''' <summary>
    ''' Five separate label strings; each stays Nothing until set, so readers should expect Nothing
    ''' as well as empty text.
    ''' </summary>
    Private mstrUserDefinedLabel1 As String
    Private mstrUserDefinedLabel2 As String
    Private mstrUserDefinedLabel3 As String
    Private mstrUserDefinedLabel4 As String
    Private mstrUserDefinedLabel5 As String
	Private mblnDisableQuerySub As Boolean
	Private mlngSelectNumberOfCompanies As Long
	Private mblnBackupAllowed As Boolean
	Private mlngCompanyIndex As Long
	Private mlngBulletinNumber As Long
	Private mblnHideBulletinMsg As Boolean
	Private mblnHideXMLMsg As Boolean
	Private mlngLoginCount As Long
	''' <summary>
	''' Date is a value type, so an unset LastLoggedIn reads as Date.MinValue rather than Nothing.
	''' </summary>
	Private mdtmLastLoggedIn As Date
	Private mblnRTIUIEnabled As Boolean
	Private mstrHMRCExportFolderPath As String
	Private mlngSearchField As Long
	Private mlngComparisonField As Long
	Private mblnAutoGenerateEmpLetters As Boolean
	Private mblnProduceExportFilesAfterPayrollClosed As Boolean
	Private mstrDisplayName As String
	Private mlngFKRole As Long
	Private mblnDataSecurityAdviceRejected As Boolean
	Private mblnProcessPortalUpdates As Boolean
	
	''' <summary>
	''' Each getter assigns to the property name, which in Visual Basic sets the value returned when
	''' the Get block ends.
	''' </summary>
	Public Property PKUser() As Long
		Get 
			PKUser = mlngPKUser
		End Get
		Set(ByVal lngPKUser As Long)
			mlngPKUser = lngPKUser
		End Set
	End Property
	
	
	Public Property UserName() As String
		Get 
			UserName = mstrUserName
		End Get
		Set(ByVal strUserName As String)
			mstrUserName = strUserName
		End Set
	End Property
	
	''' <summary>
	''' Set stores whatever reference it is given, so passing Nothing leaves the password Nothing,
	''' not empty.
	''' </summary>
	Public Property Password() As String
		Get 
			Password = mstrPassword
		End Get
		Set(ByVal strPassword As String)
			mstrPassword = strPassword
		End Set
	End Property
	
	Public Property Locked() As Boolean
		Get 
			Locked = mblnLocked
		End Get
		Set(ByVal blnLocked As Boolean)
			mblnLocked = blnLocked
		End Set
	End Property
	
	Public Property LoggedOn() As Boolean
		Get 
			LoggedOn = mblnLoggedOn
		End Get
		Set(ByVal blnLoggedOn As Boolean)
			mblnLoggedOn = blnLoggedOn
		End Set
	End Property
	
	''' <summary>
	''' Supervisor is a plain flag, independent of FKRole; this class grants nothing based on it.
	''' </summary>
	Public Property Supervisor() As Boolean
		Get 
			Supervisor = mblnSupervisor
		End Get
		Set(ByVal blnSupervisor As Boolean)
			mblnSupervisor = blnSupervisor
		End Set
	End Property
	
	''' <summary>
	''' FKCompany and FKEmployee read 0 until assigned; nothing here confirms that the company or
	''' employee exists.
	''' </summary>
	Public Property FKCompany() As Long
		Get 
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal lngFKCompany As Long)
			mlngFKCompany = lngFKCompany
		End Set
	End Property
	
	Public Property FKEmployee() As Long
		Get 
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal lngFKEmployee As Long)
			mlngFKEmployee = lngFKEmployee
		End Set
	End Property
	
	Public Property RestoreWindowState() As Boolean
		Get 
			RestoreWindowState = mblnRestoreWindowState
		End Get
		Set(ByVal blnRestoreWindowState As Boolean)
			mblnRestoreWindowState = blnRestoreWindowState
		End Set
	End Property
	
	Public Property ShowSplashScreen() As Boolean
		Get 
			ShowSplashScreen = mblnShowSplashScreen
		End Get
		Set(ByVal blnShowSplashScreen As Boolean)
			mblnShowSplashScreen = blnShowSplashScreen
		End Set
	End Property
	
	Public Property RestoreCurrentCompany() As Boolean
		Get 
			RestoreCurrentCompany = mblnRestoreCurrentCompany
		End Get
		Set(ByVal blnRestoreCurrentCompany As Boolean)
			mblnRestoreCurrentCompany = blnRestoreCurrentCompany
		End Set
	End Property
	
	Public Property RestoreCurrentEmployee() As Boolean
		Get 
			RestoreCurrentEmployee = mblnRestoreCurrentEmployee
		End Get
		Set(ByVal blnRestoreCurrentEmployee As Boolean)
			mblnRestoreCurrentEmployee = blnRestoreCurrentEmployee
		End Set
	End Property
	
	Public Property RestoreGroupingPriority() As Boolean
		Get 
			RestoreGroupingPriority = mblnRestoreGroupingPriority
		End Get
		Set(ByVal blnRestoreGroupingPriority As Boolean)
			mblnRestoreGroupingPriority = blnRestoreGroupingPriority
		End Set
	End Property
	
	Public Property MDIWindowState() As Long
		Get 
			MDIWindowState = mlngMDIWindowState
		End Get
		Set(ByVal lngMDIWindowState As Long)
			mlngMDIWindowState = lngMDIWindowState
		End Set
	End Property
	
	Public Property QPayMode() As Boolean
		Get 
			QPayMode = mblnQPayMode
		End Get
		Set(ByVal blnQPayMode As Boolean)
			mblnQPayMode = blnQPayMode
		End Set
	End Property
	
	Public Property Archive() As Boolean
		Get 
			Archive = mblnArchive
		End Get
		Set(ByVal blnArchive As Boolean)
			mblnArchive = blnArchive
		End Set
	End Property
	
	Public Property QPayModeAllowed() As Boolean
		Get 
			QPayModeAllowed = mblnQPayModeAllowed
		End Get
		Set(ByVal blnQPayModeAllowed As Boolean)
			mblnQPayModeAllowed = blnQPayModeAllowed
		End Set
	End Property
	
	Public Property ShowReportSelection() As Boolean
		Get 
			ShowReportSelection = mblnShowReportSelection
		End Get
		Set(ByVal blnShowReportSelection As Boolean)
			mblnShowReportSelection = blnShowReportSelection
		End Set
	End Property
	
	Public Property ShowReportMaximized() As Boolean
		Get 
			ShowReportMaximized = mblnShowReportMaximized
		End Get
		Set(ByVal blnShowReportMaximized As Boolean)
			mblnShowReportMaximized = blnShowReportMaximized
		End Set
	End Property
	
	''' <summary>
	''' No lower or upper bound is applied, so a zero or negative zoom is stored as given.
	''' </summary>
	Public Property ReportZoomLevel() As Long
		Get 
			ReportZoomLevel = mlngReportZoomLevel
		End Get
		Set(ByVal lngReportZoomLevel As Long)
			mlngReportZoomLevel = lngReportZoomLevel
		End Set
	End Property
	
	''' <summary>
	''' The path is stored as given; nothing here checks that the folder exists or can be reached.
	''' </summary>
	Public Property DefaultArchivePath() As String
		Get 
			DefaultArchivePath = mstrDefaultArchivePath
		End Get
		Set(ByVal strDefaultArchivePath As String)
			mstrDefaultArchivePath = strDefaultArchivePath
		End Set
	End Property
	
	Public Property CreateCompanies() As Boolean
		Get 
			CreateCompanies = mblnCreateCompanies
		End Get
		Set(ByVal blnCreateCompanies As Boolean)
			mblnCreateCompanies = blnCreateCompanies
		End Set
	End Property
	
	Public Property FKCurrentSection() As Long
		Get 
			FKCurrentSection = mlngFKCurrentSection
		End Get
		Set(ByVal lngFKCurrentSection As Long)
			mlngFKCurrentSection = lngFKCurrentSection
		End Set
	End Property
	
	Public Property FBIAllowed() As Boolean
		Get 
			FBIAllowed = mblnFBIAllowed
		End Get
		Set(ByVal blnFBIAllowed As Boolean)
			mblnFBIAllowed = blnFBIAllowed
		End Set
	End Property
	
	Public Property UserDefinedLabel1() As String
		Get 
			UserDefinedLabel1 = mstrUserDefinedLabel1
		End Get
		Set(ByVal strUserDefinedLabel1 As String)
			mstrUserDefinedLabel1 = strUserDefinedLabel1
		End Set
	End Property
	
	Public Property UserDefinedLabel2() As String
		Get 
			UserDefinedLabel2 = mstrUserDefinedLabel2
		End Get
		Set(ByVal strUserDefinedLabel2 As String)
			mstrUserDefinedLabel2 = strUserDefinedLabel2
		End Set
	End Property
	
	Public Property UserDefinedLabel3() As String
		Get 
			UserDefinedLabel3 = mstrUserDefinedLabel3
		End Get
		Set(ByVal strUserDefinedLabel3 As String)
			mstrUserDefinedLabel3 = strUserDefinedLabel3
		End Set
	End Property
	
	Public Property UserDefinedLabel4() As String
		Get 
			UserDefinedLabel4 = mstrUserDefinedLabel4
		End Get
		Set(ByVal strUserDefinedLabel4 As String)
			mstrUserDefinedLabel4 = strUserDefinedLabel4
		End Set
	End Property
	
	Public Property UserDefinedLabel5() As String
		Get 
			UserDefinedLabel5 = mstrUserDefinedLabel5
		End Get
		Set(ByVal strUserDefinedLabel5 As String)
			mstrUserDefinedLabel5 = strUserDefinedLabel5
		End Set
	End Property
	
	Public Property DisableQuerySub() As Boolean
		Get 
			DisableQuerySub = mblnDisableQuerySub
		End Get
		Set(ByVal blnDisableQuerySub As Boolean)
			mblnDisableQuerySub = blnDisableQuerySub
		End Set
	End Property
	
	''' <summary>
	''' Any Long is accepted, including zero or negative values; no limit is applied.
	''' </summary>
	Public Property SelectNumberOfCompanies() As Long
		Get 
			SelectNumberOfCompanies = mlngSelectNumberOfCompanies
		End Get
		Set(ByVal lngSelectNumberOfCompanies As Long)
			mlngSelectNumberOfCompanies = lngSelectNumberOfCompanies
		End Set
	End Property
	
	Public Property BackupAllowed() As Boolean
		Get 
			BackupAllowed = mblnBackupAllowed
		End Get
		Set(ByVal blnBackupAllowed As Boolean)
			mblnBackupAllowed = blnBackupAllowed
		End Set
	End Property
	
	''' <summary>
	''' CompanyIndex is independent of FKCompany; changing one does not update the other.
	''' </summary>
	Public Property CompanyIndex() As Long
		Get 
			CompanyIndex = mlngCompanyIndex
		End Get
		Set(ByVal lngCompanyIndex As Long)
			mlngCompanyIndex = lngCompanyIndex
		End Set
	End Property
	
	Public Property BulletinNumber() As Long
		Get 
			BulletinNumber = mlngBulletinNumber
		End Get
		Set(ByVal lngBulletinNumber As Long)
			mlngBulletinNumber = lngBulletinNumber
		End Set
	End Property
	
	''' <summary>
	''' HideBulletinMsg and HideXMLMsg are kept apart from BulletinNumber; setting the number does
	''' not reset either flag.
	''' </summary>
	Public Property HideBulletinMsg() As Boolean
		Get 
			HideBulletinMsg = mblnHideBulletinMsg
		End Get
		Set(ByVal blnHideBulletinMsg As Boolean)
			mblnHideBulletinMsg = blnHideBulletinMsg
		End Set
	End Property
	
	Public Property HideXMLMsg() As Boolean
		Get 
			HideXMLMsg = mblnHideXMLMsg
		End Get
		Set(ByVal blnHideXMLMsg As Boolean)
			mblnHideXMLMsg = blnHideXMLMsg
		End Set
	End Property
	
	''' <summary>
	''' LoginCount is only stored; nothing here increments it on logon, so the caller must update it
	''' along with LastLoggedIn.
	''' </summary>
	Public Property LoginCount() As Long
		Get 
			LoginCount = mlngLoginCount
		End Get
		Set(ByVal lngLoginCount As Long)
			mlngLoginCount = lngLoginCount
		End Set
	End Property
	
	Public Property LastLoggedIn() As Date
		Get 
			LastLoggedIn = mdtmLastLoggedIn
		End Get
		Set(ByVal dtmLastLoggedIn As Date)
			mdtmLastLoggedIn = dtmLastLoggedIn
		End Set
	End Property
	
	
	''' <summary>
	''' RTIUIEnabled has no link to HMRCExportFolderPath; a path can be set while this flag is
	''' False.
	''' </summary>
	Public Property RTIUIEnabled() As Boolean
		Get 
			RTIUIEnabled = mblnRTIUIEnabled
		End Get
		Set(ByVal blnRTIUIEnabled As Boolean)
			mblnRTIUIEnabled = blnRTIUIEnabled
		End Set
	End Property
	
	''' <summary>
	''' Like DefaultArchivePath, this folder path is kept as given, with no trailing-separator or
	''' existence check.
	''' </summary>
	Public Property HMRCExportFolderPath() As String
		Get 
			HMRCExportFolderPath = mstrHMRCExportFolderPath
		End Get
		Set(ByVal strHMRCExportFolderPath As String)
			mstrHMRCExportFolderPath = strHMRCExportFolderPath
		End Set
	End Property
	
	Public Property SearchField() As Long
		Get 
			SearchField = mlngSearchField
		End Get
		Set(ByVal lngSearchField As Long)
			mlngSearchField = lngSearchField
		End Set
	End Property
	
	Public Property ComparisonField() As Long
		Get 
			ComparisonField = mlngComparisonField
		End Get
		Set(ByVal lngComparisonField As Long)
			mlngComparisonField = lngComparisonField
		End Set
	End Property
	
	Public Property AutoGenerateEmpLetters() As Boolean
		Get 
			AutoGenerateEmpLetters = mblnAutoGenerateEmpLetters
		End Get
		Set(ByVal blnAutoGenerateEmpLetters As Boolean)
			mblnAutoGenerateEmpLetters = blnAutoGenerateEmpLetters
		End Set
	End Property
	
	Public Property ProduceExportFilesAfterPayrollClosed() As Boolean
		Get 
			ProduceExportFilesAfterPayrollClosed = mblnProduceExportFilesAfterPayrollClosed
		End Get
		Set(ByVal blnProduceExportFilesAfterPayrollClosed As Boolean)
			mblnProduceExportFilesAfterPayrollClosed = blnProduceExportFilesAfterPayrollClosed
		End Set
	End Property
	
	''' <summary>
	''' DisplayName is separate from UserName; setting one leaves the other unchanged, so both must
	''' be filled.
	''' </summary>
	Public Property DisplayName() As String
		Get 
			DisplayName = mstrDisplayName
		End Get
		Set(ByVal strDisplayName As String)
			mstrDisplayName = strDisplayName
		End Set
	End Property
	
	''' <summary>
	''' The role key is 64-bit like the other keys in this class and reads 0 until set.
	''' </summary>
	Public Property FKRole() As Long
		Get 
			FKRole = mlngFKRole
		End Get
		Set(ByVal lngFKRole As Long)
			mlngFKRole = lngFKRole
		End Set
	End Property
	
	''' <summary>
	''' A True value stays until a caller sets it back; the class never resets it.
	''' </summary>
	Public Property DataSecurityAdviceRejected() As Boolean
		Get 
			DataSecurityAdviceRejected = mblnDataSecurityAdviceRejected
		End Get
		Set(ByVal blnDataSecurityAdviceRejected As Boolean)
			mblnDataSecurityAdviceRejected = blnDataSecurityAdviceRejected
		End Set
	End Property
	
	''' <summary>
	''' Like the other flags, this reads False for a new clsUser until a caller sets it.
	''' </summary>
	Public Property ProcessPortalUpdates() As Boolean
		Get 
			ProcessPortalUpdates = mblnProcessPortalUpdates
		End Get
		Set(ByVal blnProcessPortalUpdates As Boolean)
			mblnProcessPortalUpdates = blnProcessPortalUpdates
		End Set
	End Property
End Class
