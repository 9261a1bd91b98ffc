Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Data class for one CompanyIndex row. Values are stored exactly as set, with no checks, and an
''' unset Integer field reads as 0.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyIndex_NET.clsCompanyIndex")> Public Class clsCompanyIndex

	'
	' *** CLASS clsCompanyIndex
	' *** MODULE clsCompanyIndex
	' *** Description:
	' ***  This is a data class for the CompanyIndex table
	'

	Private Const mstr_MODULE_NAME As String = "clsCompanyIndex"

	' Table field member variables
	Private mlngPKCompanyIndex As Integer
	''' <summary>
	''' Holds the company key for this row; nothing here checks that such a company exists.
	''' </summary>
	Private mlngFKCompany As Integer
	Private mlngCompanyIndex As Integer

	' ****************************************************************
	' Table field property definitions, note the following
	' (1) they are all read write
	'
	
	Public Property PKCompanyIndex() As Integer
		Get
			PKCompanyIndex = mlngPKCompanyIndex
		End Get
		Set
			mlngPKCompanyIndex = value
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
	
	Public Property CompanyIndex() As Integer
		Get
			CompanyIndex = mlngCompanyIndex
		End Get
		Set
			mlngCompanyIndex = value
		End Set
	End Property
End Class
