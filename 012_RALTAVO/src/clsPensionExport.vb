' Holds one pension export definition as plain fields: the target folder, the delimiter, a source
' query, the full SQL text and separate header, trailer, FROM, WHERE, ORDER BY and GROUP BY
' pieces, plus a staff-number flag. Nothing here joins the SQL pieces, checks them against SQL, or
' runs anything, so whatever builds or runs the export owns that work. clsPensionExportDetail rows
' refer to a definition through their FKPensionExport value, which matches PKPensionExport.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

''' <summary>
''' Registered for COM under the clsTempHolMaint_NET prefix.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPensionExport")> Public Class clsPensionExport
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExport"
	
	Private mlngPKPensionExport As Long
	''' <summary>
	''' FKBeneficiary is a Long key with no check that the row it names exists.
	''' </summary>
	Private mlngFKBeneficiary As Long
	Private mstrFileDefinitionName As String
	''' <summary>
	''' Setting SQL does not change the separate pieces, and setting a piece does not rebuild SQL.
	''' </summary>
	Private mstrSQL As String
	''' <summary>
	''' The folder string is stored as given; no path separator is added and the folder is not
	''' checked for existence.
	''' </summary>
	Private mstrExportFolder As String
	''' <summary>
	''' Delimiter is a String, so a multi-character delimiter is kept whole.
	''' </summary>
	Private mstrDelimiter As String
	Private mstrSourceQuery As String
	''' <summary>
	''' The header and trailer SQL are kept apart from the FROM, WHERE, ORDER BY and GROUP BY
	''' pieces, so a caller can query them separately.
	''' </summary>
	Private mstrSQLHeader As String
	Private mstrSQLTrailer As String
	Private mstrSQLFrom As String
	Private mstrSQLWhere As String
	Private mstrSQLOrderBy As String
	Private mstrSQLGroupBy As String
	''' <summary>
	''' UseStaffNo only stores a flag; nothing in this class acts on it.
	''' </summary>
	Private mblnUseStaffNo As Boolean
	
	Public Property PKPensionExport() As Long
		Get 
			PKPensionExport = mlngPKPensionExport
		End Get
		Set(ByVal Value As Long)
			mlngPKPensionExport = Value
		End Set
	End Property
	
	Public Property FKBeneficiary() As Long
		Get 
			FKBeneficiary = mlngFKBeneficiary
		End Get
		Set(ByVal Value As Long)
			mlngFKBeneficiary = Value
		End Set
	End Property
	
	Public Property FileDefinitionName() As String
		Get 
			FileDefinitionName = mstrFileDefinitionName
		End Get
		Set(ByVal Value As String)
			mstrFileDefinitionName = Value
		End Set
	End Property
	
	Public Property SQL() As String
		Get 
			SQL = mstrSQL
		End Get
		Set(ByVal Value As String)
			mstrSQL = Value
		End Set
	End Property
	
	Public Property ExportFolder() As String
		Get 
			ExportFolder = mstrExportFolder
		End Get
		Set(ByVal Value As String)
			mstrExportFolder = Value
		End Set
	End Property
	
	Public Property Delimiter() As String
		Get 
			Delimiter = mstrDelimiter
		End Get
		Set(ByVal Value As String)
			mstrDelimiter = Value
		End Set
	End Property
	
	Public Property SourceQuery() As String
		Get 
			SourceQuery = mstrSourceQuery
		End Get
		Set(ByVal Value As String)
			mstrSourceQuery = Value
		End Set
	End Property
	
	Public Property SQLHeader() As String
		Get 
			SQLHeader = mstrSQLHeader
		End Get
		Set(ByVal Value As String)
			mstrSQLHeader = Value
		End Set
	End Property
	
	Public Property SQLTrailer() As String
		Get 
			SQLTrailer = mstrSQLTrailer
		End Get
		Set(ByVal Value As String)
			mstrSQLTrailer = Value
		End Set
	End Property
	
	Public Property SQLFrom() As String
		Get 
			SQLFrom = mstrSQLFrom
		End Get
		Set(ByVal Value As String)
			mstrSQLFrom = Value
		End Set
	End Property
	
	Public Property SQLWhere() As String
		Get 
			SQLWhere = mstrSQLWhere
		End Get
		Set(ByVal Value As String)
			mstrSQLWhere = Value
		End Set
	End Property
	
	Public Property SQLOrderBy() As String
		Get 
			SQLOrderBy = mstrSQLOrderBy
		End Get
		Set(ByVal Value As String)
			mstrSQLOrderBy = Value
		End Set
	End Property
	
	Public Property SQLGroupBy() As String
		Get 
			SQLGroupBy = mstrSQLGroupBy
		End Get
		Set(ByVal Value As String)
			mstrSQLGroupBy = Value
		End Set
	End Property
	
	Public Property UseStaffNo() As Boolean
		Get 
			UseStaffNo = mblnUseStaffNo
		End Get
		Set(ByVal Value As Boolean)
			mblnUseStaffNo = Value
		End Set
	End Property
End Class
