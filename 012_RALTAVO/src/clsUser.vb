''' <summary>
''' Holds one user's account values, permission flags and display preferences, each in a private
''' field behind one property that reads and writes it with no checks. No property touches another
''' field, so the object keeps no rule linking them: setting LoggedOn changes neither LoginCount nor
''' LastLoggedIn, and QPayMode can be True while QPayModeAllowed is False. A freshly built instance
''' has every Boolean False, every number 0, every string Nothing and LastLoggedIn at Date.MinValue
''' until a caller sets them.
''' </summary>
Public Class clsUser
	
	Private Const mstr_MODULE_NAME As String = "clsUser"
	''' <summary>
	''' The key fields here are Long (64-bit), wider than the Integer keys in clsUserCompany and
	''' clsUserEmployee, so a value copied into those narrower fields must fit 32 bits.
	''' </summary>
	Private mlngPKUser As Long
	Private mstrUserName As String
	''' <summary>
	''' Returned exactly as it was set; this class does not change the value in any way.
	''' </summary>
	Private mstrPassword As String
	''' <summary>
	''' All three flags start False, so a new instance reads as unlocked, logged off and not a
	''' supervisor until they are set.
	''' </summary>
	Private mblnLocked As Boolean
	Private mblnLoggedOn As Boolean
	Private mblnSupervisor As Boolean
	''' <summary>
	''' An unset key reads as 0, the Long default, so 0 cannot be told apart from a key that was
	''' never set.
	''' </summary>
	Private mlngFKCompany As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' Each restore flag is stored apart from the value it names; for example, setting
	''' RestoreCurrentCompany changes neither FKCompany nor CompanyIndex.
	''' </summary>
	Private mblnRestoreWindowState As Boolean
	Private mblnShowSplashScreen As Boolean
	Private mblnRestoreCurrentCompany As Boolean
	Private mblnRestoreCurrentEmployee As Boolean
	Private mblnRestoreGroupingPriority As Boolean
	''' <summary>
	''' Kept as a bare Long, so any window-state enumeration must be converted on the way in and
	''' out, with no range check here.
	''' </summary>
	Private mlngMDIWindowState As Long
	''' <summary>
	''' The mode and the flag that allows it are separate fields, and neither setter reads the
	''' other.
	''' </summary>
	Private mblnQPayMode As Boolean
	Private mblnArchive As Boolean
	Private mblnQPayModeAllowed As Boolean
	Private mblnShowReportSelection As Boolean
	Private mblnShowReportMaximized As Boolean
	''' <summary>
	''' No range check is made, so any Long is kept, including the default 0.
	''' </summary>
	Private mlngReportZoomLevel As Long
	''' <summary>
	''' The path strings stay Nothing until set; the Visual Basic = operator treats Nothing as equal
	''' to "", and Len returns 0 for it.
	''' </summary>
	Private mstrDefaultArchivePath As String
	Private mblnCreateCompanies As Boolean
	Private mlngFKCurrentSection As Long
	Private mblnFBIAllowed As Boolean
	''' <summary>
	''' Five independent label strings, each set and read alone, with no shared storage or indexing
	''' between them.
	''' </summary>
	Private mstrUserDefinedLabel1 As String
	Private mstrUserDefinedLabel2 As String
	Private mstrUserDefinedLabel3 As String
	Private mstrUserDefinedLabel4 As String
	Private mstrUserDefinedLabel5 As String
	Private mblnDisableQuerySub As Boolean
	''' <summary>
	''' Stored as given, with no check against the number of companies the user can actually reach.
	''' </summary>
	Private mlngSelectNumberOfCompanies As Long
	Private mblnBackupAllowed As Boolean
	''' <summary>
	''' Kept apart from FKCompany; neither setter updates the other, so the two can disagree if only
	''' one is changed.
	''' </summary>
	Private mlngCompanyIndex As Long
	''' <summary>
	''' The bulletin number and the two hide flags are independent, so hiding a message does not
	''' clear or change BulletinNumber.
	''' </summary>
	Private mlngBulletinNumber As Long
	Private mblnHideBulletinMsg As Boolean
	Private mblnHideXMLMsg As Boolean
	''' <summary>
	''' LoginCount changes only when a caller sets it, and LastLoggedIn reads as Date.MinValue until
	''' it is set.
	''' </summary>
	Private mlngLoginCount As Long
	Private mdtmLastLoggedIn As Date
	Private mblnRTIUIEnabled As Boolean
	''' <summary>
	''' Any folder path is accepted, including an empty one; nothing here checks that the folder
	''' exists.
	''' </summary>
	Private mstrHMRCExportFolderPath As String
	''' <summary>
	''' Both are bare Long values with no enumeration or range check in this class.
	''' </summary>
	Private mlngSearchField As Long
	Private mlngComparisonField As Long
	Private mblnAutoGenerateEmpLetters As Boolean
	Private mblnProduceExportFilesAfterPayrollClosed As Boolean
	''' <summary>
	''' Stored apart from UserName; neither is derived from the other.
	''' </summary>
	Private mstrDisplayName As String
	''' <summary>
	''' A role key of 0 means unset, and it is independent of the Supervisor flag.
	''' </summary>
	Private mlngFKRole As Long
	
	Public Property PKUser() As Long
		Get
			PKUser = mlngPKUser
		End Get
		Set(ByVal Value As Long)
			mlngPKUser = Value
		End Set
	End Property
	
	Public Property UserName() As String
		Get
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
	
	Public Property Locked() As Boolean
		Get
			Locked = mblnLocked
		End Get
		Set(ByVal Value As Boolean)
			mblnLocked = Value
		End Set
	End Property
	
	Public Property LoggedOn() As Boolean
		Get
			LoggedOn = mblnLoggedOn
		End Get
		Set(ByVal Value As Boolean)
			mblnLoggedOn = Value
		End Set
	End Property
	
	Public Property Supervisor() As Boolean
		Get
			Supervisor = mblnSupervisor
		End Get
		Set(ByVal Value As Boolean)
			mblnSupervisor = Value
		End Set
	End Property
	
	Public Property FKCompany() As Long
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Long)
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property FKEmployee() As Long
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Long)
			mlngFKEmployee = Value
		End Set
	End Property
	
	Public Property RestoreWindowState() As Boolean
		Get
			RestoreWindowState = mblnRestoreWindowState
		End Get
		Set(ByVal Value As Boolean)
			mblnRestoreWindowState = Value
		End Set
	End Property
	
	Public Property ShowSplashScreen() As Boolean
		Get
			ShowSplashScreen = mblnShowSplashScreen
		End Get
		Set(ByVal Value As Boolean)
			mblnShowSplashScreen = Value
		End Set
	End Property
	
	Public Property RestoreCurrentCompany() As Boolean
		Get
			RestoreCurrentCompany = mblnRestoreCurrentCompany
		End Get
		Set(ByVal Value As Boolean)
			mblnRestoreCurrentCompany = Value
		End Set
	End Property
	
	Public Property RestoreCurrentEmployee() As Boolean
		Get
			RestoreCurrentEmployee = mblnRestoreCurrentEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnRestoreCurrentEmployee = Value
		End Set
	End Property
	
	Public Property RestoreGroupingPriority() As Boolean
		Get
			RestoreGroupingPriority = mblnRestoreGroupingPriority
		End Get
		Set(ByVal Value As Boolean)
			mblnRestoreGroupingPriority = Value
		End Set
	End Property
	
	Public Property MDIWindowState() As Long
		Get
			MDIWindowState = mlngMDIWindowState
		End Get
		Set(ByVal Value As Long)
			mlngMDIWindowState = Value
		End Set
	End Property
	
	Public Property QPayMode() As Boolean
		Get
			QPayMode = mblnQPayMode
		End Get
		Set(ByVal Value As Boolean)
			mblnQPayMode = Value
		End Set
	End Property
	
	Public Property Archive() As Boolean
		Get
			Archive = mblnArchive
		End Get
		Set(ByVal Value As Boolean)
			mblnArchive = Value
		End Set
	End Property
	
	Public Property QPayModeAllowed() As Boolean
		Get
			QPayModeAllowed = mblnQPayModeAllowed
		End Get
		Set(ByVal Value As Boolean)
			mblnQPayModeAllowed = Value
		End Set
	End Property
	
	Public Property ShowReportSelection() As Boolean
		Get
			ShowReportSelection = mblnShowReportSelection
		End Get
		Set(ByVal Value As Boolean)
			mblnShowReportSelection = Value
		End Set
	End Property
	
	Public Property ShowReportMaximized() As Boolean
		Get
			ShowReportMaximized = mblnShowReportMaximized
		End Get
		Set(ByVal Value As Boolean)
			mblnShowReportMaximized = Value
		End Set
	End Property
	
	Public Property ReportZoomLevel() As Long
		Get
			ReportZoomLevel = mlngReportZoomLevel
		End Get
		Set(ByVal Value As Long)
			mlngReportZoomLevel = Value
		End Set
	End Property
	
	Public Property DefaultArchivePath() As String
		Get
			DefaultArchivePath = mstrDefaultArchivePath
		End Get
		Set(ByVal Value As String)
			mstrDefaultArchivePath = Value
		End Set
	End Property
	
	Public Property CreateCompanies() As Boolean
		Get
			CreateCompanies = mblnCreateCompanies
		End Get
		Set(ByVal Value As Boolean)
			mblnCreateCompanies = Value
		End Set
	End Property
	
	Public Property FKCurrentSection() As Long
		Get
			FKCurrentSection = mlngFKCurrentSection
		End Get
		Set(ByVal Value As Long)
			mlngFKCurrentSection = Value
		End Set
	End Property
	
	Public Property FBIAllowed() As Boolean
		Get
			FBIAllowed = mblnFBIAllowed
		End Get
		Set(ByVal Value As Boolean)
			mblnFBIAllowed = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel1() As String
		Get
			UserDefinedLabel1 = mstrUserDefinedLabel1
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel1 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel2() As String
		Get
			UserDefinedLabel2 = mstrUserDefinedLabel2
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel2 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel3() As String
		Get
			UserDefinedLabel3 = mstrUserDefinedLabel3
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel3 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel4() As String
		Get
			UserDefinedLabel4 = mstrUserDefinedLabel4
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel4 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel5() As String
		Get
			UserDefinedLabel5 = mstrUserDefinedLabel5
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel5 = Value
		End Set
	End Property
	
	Public Property DisableQuerySub() As Boolean
		Get
			DisableQuerySub = mblnDisableQuerySub
		End Get
		Set(ByVal Value As Boolean)
			mblnDisableQuerySub = Value
		End Set
	End Property
	
	Public Property SelectNumberOfCompanies() As Long
		Get
			SelectNumberOfCompanies = mlngSelectNumberOfCompanies
		End Get
		Set(ByVal Value As Long)
			mlngSelectNumberOfCompanies = Value
		End Set
	End Property
	
	Public Property BackupAllowed() As Boolean
		Get
			BackupAllowed = mblnBackupAllowed
		End Get
		Set(ByVal Value As Boolean)
			mblnBackupAllowed = Value
		End Set
	End Property
	
	Public Property CompanyIndex() As Long
		Get
			CompanyIndex = mlngCompanyIndex
		End Get
		Set(ByVal Value As Long)
			mlngCompanyIndex = Value
		End Set
	End Property
	
	Public Property BulletinNumber() As Long
		Get
			BulletinNumber = mlngBulletinNumber
		End Get
		Set(ByVal Value As Long)
			mlngBulletinNumber = Value
		End Set
	End Property
	
	Public Property HideBulletinMsg() As Boolean
		Get
			HideBulletinMsg = mblnHideBulletinMsg
		End Get
		Set(ByVal Value As Boolean)
			mblnHideBulletinMsg = Value
		End Set
	End Property
	
	Public Property HideXMLMsg() As Boolean
		Get
			HideXMLMsg = mblnHideXMLMsg
		End Get
		Set(ByVal Value As Boolean)
			mblnHideXMLMsg = Value
		End Set
	End Property
	
	Public Property LoginCount() As Long
		Get
			LoginCount = mlngLoginCount
		End Get
		Set(ByVal Value As Long)
			mlngLoginCount = Value
		End Set
	End Property
	
	Public Property LastLoggedIn() As Date
		Get
			LastLoggedIn = mdtmLastLoggedIn
		End Get
		Set(ByVal Value As Date)
			mdtmLastLoggedIn = Value
		End Set
	End Property
	
	Public Property RTIUIEnabled() As Boolean
		Get
			RTIUIEnabled = mblnRTIUIEnabled
		End Get
		Set(ByVal Value As Boolean)
			mblnRTIUIEnabled = Value
		End Set
	End Property
	
	Public Property HMRCExportFolderPath() As String
		Get
			HMRCExportFolderPath = mstrHMRCExportFolderPath
		End Get
		Set(ByVal Value As String)
			mstrHMRCExportFolderPath = Value
		End Set
	End Property
	
	Public Property SearchField() As Long
		Get
			SearchField = mlngSearchField
		End Get
		Set(ByVal Value As Long)
			mlngSearchField = Value
		End Set
	End Property
	
	Public Property ComparisonField() As Long
		Get
			ComparisonField = mlngComparisonField
		End Get
		Set(ByVal Value As Long)
			mlngComparisonField = Value
		End Set
	End Property
	
	Public Property AutoGenerateEmpLetters() As Boolean
		Get
			AutoGenerateEmpLetters = mblnAutoGenerateEmpLetters
		End Get
		Set(ByVal Value As Boolean)
			mblnAutoGenerateEmpLetters = Value
		End Set
	End Property
	
	Public Property ProduceExportFilesAfterPayrollClosed() As Boolean
		Get
			ProduceExportFilesAfterPayrollClosed = mblnProduceExportFilesAfterPayrollClosed
		End Get
		Set(ByVal Value As Boolean)
			mblnProduceExportFilesAfterPayrollClosed = Value
		End Set
	End Property
	
	Public Property DisplayName() As String
		Get
			DisplayName = mstrDisplayName
		End Get
		Set(ByVal Value As String)
			mstrDisplayName = Value
		End Set
	End Property
	
	Public Property FKRole() As Long
		Get
			FKRole = mlngFKRole
		End Get
		Set(ByVal Value As Long)
			mlngFKRole = Value
		End Set
	End Property
End Class
