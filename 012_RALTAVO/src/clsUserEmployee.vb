''' <summary>
''' Pairs one user key with one employee key under its own Integer identifier; each property only
''' reads and writes its field. clsUserEmployees.Add creates instances of this class.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsUserEmployee_NET.clsUserEmployee")>
Public Class clsUserEmployee
	
	
	Private Const mstr_MODULE_NAME As String = "clsUserEmployee"
	Private mlngPKUserEmployee As Integer
	Private mlngFKUser As Integer
	Private mlngFKEmployee As Integer
	
	Public Property PKUserEmployee() As Integer
		Get
			PKUserEmployee = mlngPKUserEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngPKUserEmployee = Value
		End Set
	End Property
	
	Public Property FKUser() As Integer
		Get
			FKUser = mlngFKUser
		End Get
		Set(ByVal Value As Integer)
			mlngFKUser = Value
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
End Class
