' Holds the importer's run-wide settings and running state in one shared object. This covers
' source and target locations, database connection details, per-file names, the migration type,
' the log and problem file streams, counters, and the company, period and tax year being
' processed. Every property except SourceFolder is a plain field behind a Get/Set pair with no
' checks. Values therefore come back exactly as assigned, and unset fields keep their type
' defaults of Nothing, 0 or False. SourceFolder's setter stores the folder and then calls
' SetSourceFileNames, so assigning it triggers more work.
Option Strict Off
Option Explicit On

Friend Class clsGlobalData
	
	'The only global variables declared in the application should be
	'declared in this module.
	'These variables are all held as the Properties of the gobjGlobalData
	'class object, which is initialised in the Main() function.
	
	Private Const mstr_MODULE_NAME As String = "clsGlobalData"

    Private mlngSourceAppType As Integer
    ''' <summary>
    ''' Despite its prefix this field is a String; it backs SourceAppName, not SourceAppType.
    ''' </summary>
    Private mlngSourceAppName As String
	Private mstrSourceFolder As String
	Private mstrSourceFiles As String
	Private mstrSourceDBName As String
	Private mstrSourceDBPassword As String
	Private mstrSourceDBProvider As String
    Private mstrSourceFileCo As String
	Private mstrSourceFileEmp As String
	Private mstrSourceFilePay As String
	Private mstrSourceFileUsr As String
	Private mstrSourceFilePD As String
	Private mstrSourceFilePF As String
	Private mstrSourceFileGL As String
	Private mstrSourceFileINI As String
	''' <summary>
	''' These three counts start at 0 and change only when a caller assigns them; nothing in this
	''' class derives them from the source data.
	''' </summary>
	Private mlngSourceDivisionQty As Integer
	Private mlngSourceDepartmentQty As Integer
	Private mlngSourceLocationQty As Integer
	
	Private mstrTargetAppName As String
	Private mstrTargetFolder As String
	Private mstrTargetFiles As String
	Private mstrTargetDBName As String
	Private mstrTargetDBPassword As String
	Private mstrTargetDBProvider As String
	
	
	Private mlngMigrationType As Integer
	
	''' <summary>
	''' No collection is created in this class, so each of these four fields stays Nothing until a
	''' caller assigns one. Calling Count or Add on a getter's result before then throws
	''' NullReferenceException.
	''' </summary>
	Private mcolSourceFileNames As Microsoft.VisualBasic.Collection
	Private mcolTempEntityNames As Microsoft.VisualBasic.Collection
	Private mcolAppEntityNames As Microsoft.VisualBasic.Collection
	Private mcolTaxYears As Microsoft.VisualBasic.Collection
	
	Private mstrLogFileName As String
	''' <summary>
	''' The Scripting objects below are only held here; this class never opens, writes to, closes or
	''' releases them, so whoever assigns a stream is also responsible for closing it.
	''' </summary>
	Private mobjLogFile As Scripting.File
	Private mobjFileSystem As Scripting.FileSystemObject
	Private mobjLogFileTextStream As Scripting.TextStream
	Private mobjProblemsFileTextStream As Scripting.TextStream
	Private mstrProblemsFileName As String
	''' <summary>
	''' There is no increment method for these counters, so callers update them by reading and
	''' writing back, e.g. ProblemCount = ProblemCount + 1 turns 3 into 4.
	''' </summary>
	Private mlngProblemCount As Integer
	Private mlngCompanyCount As Integer
	Private mlngEmployeeCount As Integer
	Private mlngPayPeriodCount As Integer
	
	Private mstrCurrentCompanyName As String
	Private mlngPeriodNumber As Integer
	Private mdtmPayDate As Date
	
	''' <summary>
	''' Backs CurrentCompanyPK rather than a property of its own name. It is 0 until assigned, so a
	''' caller cannot tell an unset key from one deliberately set to 0.
	''' </summary>
	Private mlngPKCompany As Integer
	Private mlngPKLUTaxYear As Integer
	
	Private mlngPayFrequency As Integer
	Private mlngPKPayFrequency As Integer
	
	Private mblnClientCodeMode As Boolean
	Private mblnSearchAllCompaniesForEmployee As Boolean

    Private mstrTargetUserID As String
    Private mstrSourceUserID As String

    Private mblnSTGreaterThanPT As Boolean
	
	Private mlngEnumFeatureSet As GalneRen.Generic.Enums.FeatureSet 'Full, Pensions, NLW, Compact
	
	Public Property EnumFeatureSet() As GalneRen.Generic.Enums.FeatureSet
		Get
			EnumFeatureSet = mlngEnumFeatureSet
		End Get
		Set(ByVal Value As GalneRen.Generic.Enums.FeatureSet)
			mlngEnumFeatureSet = Value
		End Set
	End Property

    Public Property STGreaterThanPT() As Boolean
        Get
            STGreaterThanPT = mblnSTGreaterThanPT
        End Get
        Set(ByVal Value As Boolean)
            mblnSTGreaterThanPT = Value
        End Set
    End Property

    Public Property TargetUserID() As String
        Get
            TargetUserID = mstrTargetUserID
        End Get
        Set(ByVal Value As String)
            mstrTargetUserID = Value
        End Set
    End Property

    Public Property SourceUserID() As String
        Get
            SourceUserID = mstrSourceUserID
        End Get
        Set(ByVal Value As String)
            mstrSourceUserID = Value
        End Set
    End Property

    ''' <summary>
    ''' The Integer field is exposed as qgSourceAppTypeEnum through implicit conversion, which
    ''' compiles only because Option Strict is Off. Assigning a member whose value is 2 stores 2.
    ''' Reading returns whatever number the field holds, even one the enum does not name.
    ''' </summary>
    Public Property SourceAppType() As modEnums.qgSourceAppTypeEnum
        Get
            SourceAppType = mlngSourceAppType
        End Get
        Set(ByVal Value As modEnums.qgSourceAppTypeEnum)
            mlngSourceAppType = Value
        End Set
    End Property

    Public Property SourceAppName() As String
        Get
            SourceAppName = mlngSourceAppName
        End Get
        Set(ByVal Value As String)
            mlngSourceAppName = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike every other property here, setting this one has a side effect beyond storing the
    ''' value.
    ''' </summary>
    Public Property SourceFolder() As String
        Get
            SourceFolder = mstrSourceFolder
        End Get
        Set(ByVal Value As String)
            mstrSourceFolder = Value

            ' Runs after the field is assigned, so SetSourceFileNames sees the new folder if it
            ' reads SourceFolder; assigning the same folder twice runs it twice.
            Call SetSourceFileNames()
        End Set
    End Property

	Public Property SourceFiles() As String
		Get
			SourceFiles = mstrSourceFiles
		End Get
		Set(ByVal Value As String)
			mstrSourceFiles = Value
		End Set
	End Property
	
	Public Property SourceDBName() As String
		Get
			SourceDBName = mstrSourceDBName
		End Get
		Set(ByVal Value As String)
			mstrSourceDBName = Value
		End Set
	End Property
	
	Public Property SourceDBPassword() As String
		Get
			SourceDBPassword = mstrSourceDBPassword
		End Get
		Set(ByVal Value As String)
			mstrSourceDBPassword = Value
		End Set
	End Property
	
	Public Property SourceDBProvider() As String
		Get
			SourceDBProvider = mstrSourceDBProvider
		End Get
		Set(ByVal Value As String)
			mstrSourceDBProvider = Value
		End Set
	End Property
	
	Public Property SourceFileCo() As String
		Get
			SourceFileCo = mstrSourceFileCo
		End Get
		Set(ByVal Value As String)
			mstrSourceFileCo = Value
		End Set
	End Property
	
	Public Property SourceFileEmp() As String
		Get
			SourceFileEmp = mstrSourceFileEmp
		End Get
		Set(ByVal Value As String)
			mstrSourceFileEmp = Value
		End Set
	End Property
	
	Public Property SourceFilePay() As String
		Get
			SourceFilePay = mstrSourceFilePay
		End Get
		Set(ByVal Value As String)
			mstrSourceFilePay = Value
		End Set
	End Property
	
	Public Property SourceFileUsr() As String
		Get
			SourceFileUsr = mstrSourceFileUsr
		End Get
		Set(ByVal Value As String)
			mstrSourceFileUsr = Value
		End Set
	End Property
	
	Public Property SourceFilePD() As String
		Get
			SourceFilePD = mstrSourceFilePD
		End Get
		Set(ByVal Value As String)
			mstrSourceFilePD = Value
		End Set
	End Property
	
	Public Property SourceFilePF() As String
		Get
			SourceFilePF = mstrSourceFilePF
		End Get
		Set(ByVal Value As String)
			mstrSourceFilePF = Value
		End Set
	End Property
	
	Public Property SourceFileGL() As String
		Get
			SourceFileGL = mstrSourceFileGL
		End Get
		Set(ByVal Value As String)
			mstrSourceFileGL = Value
		End Set
	End Property
	
	Public Property SourceFileINI() As String
		Get
			SourceFileINI = mstrSourceFileINI
		End Get
		Set(ByVal Value As String)
			mstrSourceFileINI = Value
		End Set
	End Property
	
	Public Property SourceDivisionQty() As Integer
		Get
			SourceDivisionQty = mlngSourceDivisionQty
		End Get
		Set(ByVal Value As Integer)
			mlngSourceDivisionQty = Value
		End Set
	End Property
	
	Public Property SourceDepartmentQty() As Integer
		Get
			SourceDepartmentQty = mlngSourceDepartmentQty
		End Get
		Set(ByVal Value As Integer)
			mlngSourceDepartmentQty = Value
		End Set
	End Property
	
	Public Property SourceLocationQty() As Integer
		Get
			SourceLocationQty = mlngSourceLocationQty
		End Get
		Set(ByVal Value As Integer)
			mlngSourceLocationQty = Value
		End Set
	End Property
	
	Public Property TargetAppName() As String
		Get
			TargetAppName = mstrTargetAppName
		End Get
		Set(ByVal Value As String)
			mstrTargetAppName = Value
		End Set
	End Property
	
	Public Property TargetFolder() As String
		Get
			TargetFolder = mstrTargetFolder
		End Get
		Set(ByVal Value As String)
			mstrTargetFolder = Value
		End Set
	End Property
	
	Public Property TargetFiles() As String
		Get
			TargetFiles = mstrTargetFiles
		End Get
		Set(ByVal Value As String)
			mstrTargetFiles = Value
		End Set
	End Property
	
	Public Property TargetDBName() As String
		Get
			TargetDBName = mstrTargetDBName
		End Get
		Set(ByVal Value As String)
			mstrTargetDBName = Value
		End Set
	End Property
	
	Public Property TargetDBPassword() As String
		Get
			TargetDBPassword = mstrTargetDBPassword
		End Get
		Set(ByVal Value As String)
			mstrTargetDBPassword = Value
		End Set
	End Property
	
	
	Public Property TargetDBProvider() As String
		Get
			TargetDBProvider = mstrTargetDBProvider
		End Get
		Set(ByVal Value As String)
			mstrTargetDBProvider = Value
		End Set
	End Property
	
	''' <summary>
	''' Same implicit Integer-to-enum conversion as SourceAppType; with Option Strict On this Get
	''' and Set would not compile.
	''' </summary>
	Public Property MigrationType() As modEnums.qgMigrationTypeEnum
		Get
			MigrationType = mlngMigrationType
		End Get
		Set(ByVal Value As modEnums.qgMigrationTypeEnum)
			mlngMigrationType = Value
		End Set
	End Property
	
	''' <summary>
	''' The getter returns the stored reference, not a copy. Items a caller adds to or removes from
	''' the returned Collection therefore change the shared list for every other caller.
	''' </summary>
	Public Property SourceFileNames() As Microsoft.VisualBasic.Collection
		Get
			SourceFileNames = mcolSourceFileNames
		End Get
		Set(ByVal Value As Microsoft.VisualBasic.Collection)
			mcolSourceFileNames = Value
		End Set
	End Property
	
	Public Property TempEntityNames() As Microsoft.VisualBasic.Collection
		Get
			TempEntityNames = mcolTempEntityNames
		End Get
		Set(ByVal Value As Microsoft.VisualBasic.Collection)
			mcolTempEntityNames = Value
		End Set
	End Property
	
	Public Property AppEntityNames() As Microsoft.VisualBasic.Collection
		Get
			AppEntityNames = mcolAppEntityNames
		End Get
		Set(ByVal Value As Microsoft.VisualBasic.Collection)
			mcolAppEntityNames = Value
		End Set
	End Property
	
	Public Property TaxYears() As Microsoft.VisualBasic.Collection
		Get
			TaxYears = mcolTaxYears
		End Get
		Set(ByVal Value As Microsoft.VisualBasic.Collection)
			mcolTaxYears = Value
		End Set
	End Property
	
	Public Property LogFileName() As String
		Get
			LogFileName = mstrLogFileName
		End Get
		Set(ByVal Value As String)
			mstrLogFileName = Value
		End Set
	End Property
	
	
	''' <summary>
	''' A single shared FileSystemObject for callers that need one; it is Nothing unless something
	''' assigns it.
	''' </summary>
	Public Property FileSystem_Renamed() As Scripting.FileSystemObject
		Get
			FileSystem_Renamed = mobjFileSystem
		End Get
		Set(ByVal Value As Scripting.FileSystemObject)
			mobjFileSystem = Value
		End Set
	End Property
	
	''' <summary>
	''' Returns the same TextStream on each call, so writes made through it by different callers
	''' land in one stream in call order.
	''' </summary>
	Public Property LogFileTextStream() As Scripting.TextStream
		Get
			LogFileTextStream = mobjLogFileTextStream
		End Get
		Set(ByVal Value As Scripting.TextStream)
			mobjLogFileTextStream = Value
		End Set
	End Property
	
	Public Property ProblemsFileTextStream() As Scripting.TextStream
		Get
			ProblemsFileTextStream = mobjProblemsFileTextStream
		End Get
		Set(ByVal Value As Scripting.TextStream)
			mobjProblemsFileTextStream = Value
		End Set
	End Property
	
	Public Property LogFile() As Scripting.File
		Get
			LogFile = mobjLogFile
		End Get
		Set(ByVal Value As Scripting.File)
			mobjLogFile = Value
		End Set
	End Property
	
	Public Property ProblemsFileName() As String
		Get
			ProblemsFileName = mstrProblemsFileName
		End Get
		Set(ByVal Value As String)
			mstrProblemsFileName = Value
		End Set
	End Property
	
	Public Property ProblemCount() As Integer
		Get
			ProblemCount = mlngProblemCount
		End Get
		Set(ByVal Value As Integer)
			mlngProblemCount = Value
		End Set
	End Property
	
	Public Property CompanyCount() As Integer
		Get
			CompanyCount = mlngCompanyCount
		End Get
		Set(ByVal Value As Integer)
			mlngCompanyCount = Value
		End Set
	End Property
	
	Public Property EmployeeCount() As Integer
		Get
			EmployeeCount = mlngEmployeeCount
		End Get
		Set(ByVal Value As Integer)
			mlngEmployeeCount = Value
		End Set
	End Property
	
	Public Property PayPeriodCount() As Integer
		Get
			PayPeriodCount = mlngPayPeriodCount
		End Get
		Set(ByVal Value As Integer)
			mlngPayPeriodCount = Value
		End Set
	End Property
	
	Public Property CurrentCompanyName() As String
		Get
			CurrentCompanyName = mstrCurrentCompanyName
		End Get
		Set(ByVal Value As String)
			mstrCurrentCompanyName = Value
		End Set
	End Property
	
	Public Property PeriodNumber() As Integer
		Get
			PeriodNumber = mlngPeriodNumber
		End Get
		Set(ByVal Value As Integer)
			mlngPeriodNumber = Value
		End Set
	End Property
	
	''' <summary>
	''' Holds whatever Date was last assigned; before that it is the Date type's default value, not
	''' the current date.
	''' </summary>
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property
	
	''' <summary>
	''' The property name and field name differ, but this is the only access to mlngPKCompany in the
	''' class.
	''' </summary>
	Public Property CurrentCompanyPK() As Integer
		Get
			CurrentCompanyPK = mlngPKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngPKCompany = Value
		End Set
	End Property
	
	Public Property PKLUTaxYear() As Integer
		Get
			PKLUTaxYear = mlngPKLUTaxYear
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUTaxYear = Value
		End Set
	End Property
	
	''' <summary>
	''' Integer field exposed as modMain.qgPayFrequencyEnum via implicit conversion. PKPayFrequency
	''' below is a separate plain Integer, and setting one never changes the other.
	''' </summary>
	Public Property PayFrequency() As modMain.qgPayFrequencyEnum
		Get
			PayFrequency = mlngPayFrequency
		End Get
		Set(ByVal Value As modMain.qgPayFrequencyEnum)
			mlngPayFrequency = Value
		End Set
	End Property
	
	Public Property PKPayFrequency() As Integer
		Get
			PKPayFrequency = mlngPKPayFrequency
		End Get
		Set(ByVal Value As Integer)
			mlngPKPayFrequency = Value
		End Set
	End Property
	
	''' <summary>
	''' Both flags default to False until set; this class attaches no behaviour to either, so their
	''' effect lies entirely with the code that reads them.
	''' </summary>
	Public Property ClientCodeMode() As Boolean
		Get
			ClientCodeMode = mblnClientCodeMode
		End Get
		Set(ByVal Value As Boolean)
			mblnClientCodeMode = Value
		End Set
	End Property
	
	Public Property SearchAllCompaniesForEmployee() As Boolean
		Get
			SearchAllCompaniesForEmployee = mblnSearchAllCompaniesForEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnSearchAllCompaniesForEmployee = Value
		End Set
	End Property
End Class
