' Stores three Integer values with no logic of its own. clsCompanyLinks.Add creates an instance
' with every field at 0, and the caller then fills it through the setters, which keep any value
' unchecked.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

<System.Runtime.InteropServices.ProgId("clsCompanyLink_NET.clsCompanyLink")> Public Class clsCompanyLink
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyLink"
	
	Private mlngPKCompanyLink As Integer
	Private mlngFKCompany As Integer
   ''' <summary>
   ''' Nothing here stops FKCompanyLinkedTo from equalling FKCompany or from repeating a pair
   ''' already stored.
   ''' </summary>
   Private mlngFKCompanyLinkedTo As Integer
	
	Public Property PKCompanyLink() As Integer
		Get
			PKCompanyLink = mlngPKCompanyLink
		End Get
		Set (value As Integer)
			mlngPKCompanyLink = value
		End Set
	End Property
	
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set (value As Integer)
			mlngFKCompany = value
		End Set
	End Property
	
	Public Property FKCompanyLinkedTo() As Integer
		Get
			FKCompanyLinkedTo = mlngFKCompanyLinkedTo
		End Get
		Set (value As Integer)
			mlngFKCompanyLinkedTo = value
		End Set
	End Property
End Class
