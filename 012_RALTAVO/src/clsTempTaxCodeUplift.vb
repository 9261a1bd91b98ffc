''' <summary>
''' Holds one record of plain values: its own identifier, a company key, an employee number and
''' name, and an old and a new tax code. Each property only reads or writes its field, so codes are
''' kept as given, with no format check. clsTempTaxCodeUplifts.Add creates instances of this class.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempTaxCodeUplift_NET.clsTempTaxCodeUplift")>
Public Class clsTempTaxCodeUplift
	
	Private Const mstr_MODULE_NAME As String = "clsTempTaxCodeUplift"
	''' <summary>
	''' Despite the lng prefix, these keys are Integer (32-bit), so a value beyond that range
	''' overflows when it is assigned.
	''' </summary>
	Private mlngPKTempTaxCodeUplift As Integer
	Private mlngFKCompany As Integer
	Private mstrEmployeeNumber As String
	Private mstrEmployeeName As String
	Private mstrOldTaxCode As String
	Private mstrNewTaxCode As String
	
	Public Property PKTempTaxCodeUplift() As Integer
		Get
			PKTempTaxCodeUplift = mlngPKTempTaxCodeUplift
		End Get
		Set(ByVal Value As Integer)
			mlngPKTempTaxCodeUplift = Value
		End Set
	End Property
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property EmployeeNumber() As String
		Get
			EmployeeNumber = mstrEmployeeNumber
		End Get
		Set(ByVal Value As String)
			mstrEmployeeNumber = Value
		End Set
	End Property
	
	Public Property EmployeeName() As String
		Get
			EmployeeName = mstrEmployeeName
		End Get
		Set(ByVal Value As String)
			mstrEmployeeName = Value
		End Set
	End Property
	
	Public Property OldTaxCode() As String
		Get
			OldTaxCode = mstrOldTaxCode
		End Get
		Set(ByVal Value As String)
			mstrOldTaxCode = Value
		End Set
	End Property
	
	Public Property NewTaxCode() As String
		Get
			NewTaxCode = mstrNewTaxCode
		End Get
		Set(ByVal Value As String)
			mstrNewTaxCode = Value
		End Set
	End Property
End Class
