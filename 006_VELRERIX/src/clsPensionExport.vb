''' <summary>
''' Holds one export definition as plain settable values; clsPensionExports in this document creates
''' each instance through its Add and keeps it in a Collection. Every property reads or writes its
''' own private field with no validation or side effects, so a value comes back exactly as set and
''' properties can be set in any order. Unset fields keep .NET defaults: 0, Nothing or False. The
''' ProgId attribute fixes the name COM clients use to create the class.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExport")> Public Class clsPensionExport
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExport"
	
	
	Private mlngPKPensionExport As Long
	Private mlngFKBeneficiary As Long
	Private mstrFileDefinitionName As String
	''' <summary>
	''' Stored separately from the SQL fragment fields below, and nothing in this class builds one
	''' from the others, so keeping them consistent is up to the caller.
	''' </summary>
	Private mstrSQL As String
	Private mstrExportFolder As String
	''' <summary>
	''' Kept as a String, so nothing here limits the delimiter to one character or rejects an empty
	''' value.
	''' </summary>
	Private mstrDelimiter As String
	Private mstrSourceQuery As String
    Private mstrSQLHeader As String
    Private mstrSQLTrailer As String
    Private mstrSQLFrom As String
    Private mstrSQLWhere As String
    Private mstrSQLOrderBy As String
    Private mstrSQLGroupBy As String
	Private mblnUseStaffNo As Boolean
	
	
	Property PKPensionExport() As Long
		Get 
			' Assigning to the property name sets the getter's result, the same pattern every
			' getter in this class uses.
			PKPensionExport = mlngPKPensionExport
		End Get
		
		Set(ByVal Value As Long)
			mlngPKPensionExport = Value
		End Set
	End Property
	
	
	
	Property FKBeneficiary() As Long
		Get 
			FKBeneficiary = mlngFKBeneficiary
		End Get
		
		Set(ByVal Value As Long)
			mlngFKBeneficiary = Value
		End Set
	End Property
	
	
	
	Property FileDefinitionName() As String
		Get 
			FileDefinitionName = mstrFileDefinitionName
		End Get
		
		Set(ByVal Value As String)
			mstrFileDefinitionName = Value
		End Set
	End Property
	
	
	
	Property SQL() As String
		Get 
			SQL = mstrSQL
		End Get
		
		Set(ByVal Value As String)
			mstrSQL = Value
		End Set
	End Property
	
	
	
	Property ExportFolder() As String
		Get 
			ExportFolder = mstrExportFolder
		End Get
		
		Set(ByVal Value As String)
			mstrExportFolder = Value
		End Set
	End Property
	
	
	
	Property Delimiter() As String
		Get 
			Delimiter = mstrDelimiter
		End Get
		
		Set(ByVal Value As String)
			mstrDelimiter = Value
		End Set
	End Property
	
	
	
	Property SourceQuery() As String
		Get 
			SourceQuery = mstrSourceQuery
		End Get
		
		Set(ByVal Value As String)
			mstrSourceQuery = Value
		End Set
	End Property
	
	
	
	Property SQLHeader() As String
		Get 
			SQLHeader = mstrSQLHeader
		End Get
		
		Set(ByVal Value As String)
			mstrSQLHeader = Value
		End Set
	End Property
	
	
	
	Property SQLTrailer() As String
		Get 
			SQLTrailer = mstrSQLTrailer
		End Get
		
		Set(ByVal Value As String)
			mstrSQLTrailer = Value
		End Set
	End Property
	
	
	
	Property SQLFrom() As String
		Get 
			SQLFrom = mstrSQLFrom
		End Get
		
		Set(ByVal Value As String)
			mstrSQLFrom = Value
		End Set
	End Property
	
	
	
	Property SQLWhere() As String
		Get 
			SQLWhere = mstrSQLWhere
		End Get
		
		Set(ByVal Value As String)
			mstrSQLWhere = Value
		End Set
	End Property
	
	
	
	Property SQLOrderBy() As String
		Get 
			SQLOrderBy = mstrSQLOrderBy
		End Get
		
		Set(ByVal Value As String)
			mstrSQLOrderBy = Value
		End Set
	End Property
	
	
	
	Property SQLGroupBy() As String
		Get 
			SQLGroupBy = mstrSQLGroupBy
		End Get
		
		Set(ByVal Value As String)
			mstrSQLGroupBy = Value
		End Set
	End Property
	
	
	
	Property UseStaffNo() As Boolean
		Get 
			UseStaffNo = mblnUseStaffNo
		End Get
		
		Set(ByVal Value As Boolean)
			mblnUseStaffNo = Value
		End Set
	End Property
	
End Class
