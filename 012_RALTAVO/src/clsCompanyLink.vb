Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Data class for one CompanyLink row, joining the company in FKCompany to the one in
''' FKCompanyLinkedTo. Values are kept as set, with no checks.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyLink_NET.clsCompanyLink")> Public Class clsCompanyLink
	'
	' *** CLASS clsCompanyLink
	' *** MODULE clsCompanyLink
	' *** Description:
	' ***  This is a data class for the CompanyLink table
	'

	Private Const mstr_MODULE_NAME As String = "clsCompanyLink"

	' Table field member variables
	Private mlngPKCompanyLink As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' Both keys read as 0 until set, and nothing here stops a company from being linked to itself.
	''' </summary>
	Private mlngFKCompanyLinkedTo As Integer

	' ****************************************************************
	' Table field property definitions, note the following
	' (1) they are all read write
	'
	
	Public Property PKCompanyLink() As Integer
		Get
			PKCompanyLink = mlngPKCompanyLink
		End Get
		Set
			mlngPKCompanyLink = value
		End Set
	End Property
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set
			mlngFKCompany = value
		End Set
	End Property
	
	Public Property FKCompanyLinkedTo() As Integer
		Get
			FKCompanyLinkedTo = mlngFKCompanyLinkedTo
		End Get
		Set
			mlngFKCompanyLinkedTo = value
		End Set
	End Property
End Class
