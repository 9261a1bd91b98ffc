' Keeps a user-to-employee link as three integer keys, which callers read and write through
' properties with no checks, and the ProgId below names the class for COM.
Imports System.Runtime.InteropServices

''' <summary>
''' Links one user to one employee. All three keys are Integer and stay 0 until set.
''' </summary>
<ProgId("clsUserEmployee_NET.clsUserEmployee")> _
Public Class clsUserEmployee
	
	Private Const mstr_MODULE_NAME As String = "clsUserEmployee"

	''' <summary>
	''' Each field backs one property, and its setter stores any value as given, including negatives
	''' or repeated keys.
	''' </summary>
	Private mlngPKUserEmployee As Integer
	Private mlngFKUser As Integer
	Private mlngFKEmployee As Integer
	
	Public Property PKUserEmployee() As Integer
		Get 
			' Assigning to the property name returns the field's value.
			PKUserEmployee = mlngPKUserEmployee
		End Get
		Set(ByVal lngPKUserEmployee As Integer)
			mlngPKUserEmployee = lngPKUserEmployee
		End Set
	End Property
	
	Public Property FKUser() As Integer
		Get 
			FKUser = mlngFKUser
		End Get
		Set(ByVal lngFKUser As Integer)
			mlngFKUser = lngFKUser
		End Set
	End Property
	
	Public Property FKEmployee() As Integer
		Get 
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal lngFKEmployee As Integer)
			mlngFKEmployee = lngFKEmployee
		End Set
	End Property
End Class
