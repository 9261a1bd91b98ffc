''' <summary>
''' Holds one personal rep record with an employee key: a key, a title key, name parts, four address
''' lines and a postcode, each a plain property over a private field. clsPersonalReps.Add creates
''' instances with all values unset, and no property checks or trims what it stores.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPersonalRep_NET.clsPersonalRep")> Public Class clsPersonalRep

	Const mstr_MODULE_NAME As String = "clsPersonalRep"

	Private mlngPKPersonalRep As Integer 'int
	''' <summary>
	''' Option Strict is not set here, so setting these Integer properties from a string or Double
	''' converts implicitly, and a value that can't convert raises at run time.
	''' </summary>
	Private mlngFKTitlePersonalRep As Integer 'int
	Private mlngFKEmployee As Integer 'int
	''' <summary>
	''' String fields start as Nothing, not an empty string, until set. Len and the &amp; operator
	''' treat Nothing as empty, but calling a String method on it throws.
	''' </summary>
	Private mstrPersonalRepSurname As String
	Private mstrPersonalRepForenames As String
	Private mstrPersonalRepAddress1 As String
	Private mstrPersonalRepAddress2 As String
	Private mstrPersonalRepAddress3 As String
	Private mstrPersonalRepAddress4 As String
	''' <summary>
	''' The postcode is stored exactly as given, with no format check.
	''' </summary>
	Private mstrPersonalRepPostCode As String


	Public Property PKPersonalRep() As Integer
		Get
			PKPersonalRep = mlngPKPersonalRep
		End Get
		Set(ByVal Value As Integer)
			mlngPKPersonalRep = Value
		End Set
	End Property

	Public Property FKTitlePersonalRep() As Integer
		Get
			FKTitlePersonalRep = mlngFKTitlePersonalRep
		End Get
		Set(ByVal Value As Integer)
			mlngFKTitlePersonalRep = Value
		End Set
	End Property

	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmployee = Value
		End Set
	End Property

	Public Property PersonalRepSurname() As String
		Get
			PersonalRepSurname = mstrPersonalRepSurname
		End Get
		Set(ByVal Value As String)
			mstrPersonalRepSurname = Value
		End Set
	End Property

	Public Property PersonalRepForenames() As String
		Get
			PersonalRepForenames = mstrPersonalRepForenames
		End Get
		Set(ByVal Value As String)
			mstrPersonalRepForenames = Value
		End Set
	End Property

	Public Property PersonalRepAddress1() As String
		Get
			PersonalRepAddress1 = mstrPersonalRepAddress1
		End Get
		Set(ByVal Value As String)
			mstrPersonalRepAddress1 = Value
		End Set
	End Property

	Public Property PersonalRepAddress2() As String
		Get
			PersonalRepAddress2 = mstrPersonalRepAddress2
		End Get
		Set(ByVal Value As String)
			mstrPersonalRepAddress2 = Value
		End Set
	End Property

	Public Property PersonalRepAddress3() As String
		Get
			PersonalRepAddress3 = mstrPersonalRepAddress3
		End Get
		Set(ByVal Value As String)
			mstrPersonalRepAddress3 = Value
		End Set
	End Property

	Public Property PersonalRepAddress4() As String
		Get
			PersonalRepAddress4 = mstrPersonalRepAddress4
		End Get
		Set(ByVal Value As String)
			mstrPersonalRepAddress4 = Value
		End Set
	End Property

	Public Property PersonalRepPostCode() As String
		Get
			PersonalRepPostCode = mstrPersonalRepPostCode
		End Get
		Set(ByVal Value As String)
			mstrPersonalRepPostCode = Value
		End Set
	End Property

End Class
