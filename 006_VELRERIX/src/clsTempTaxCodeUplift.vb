' Holds one row of temporary tax-code change data: a record key, the company it belongs to, the
' employee's number and name, and the tax code before and after. Every property stores and returns
' its value unchanged with no checks, so unset strings read back as Nothing and unset keys as 0.
Imports System.Runtime.InteropServices

<ProgId("clsTempTaxCodeUplift_NET.clsTempTaxCodeUplift")> _
Public Class clsTempTaxCodeUplift
	
	Private Const mstr_MODULE_NAME As String = "clsTempTaxCodeUplift"

	Private mlngPKTempTaxCodeUplift As Integer
	Private mlngFKCompany As Integer
	Private mstrEmployeeNumber As String
	Private mstrEmployeeName As String
	''' <summary>
	''' The old and new codes are independent strings; nothing here compares them or requires them
	''' to differ.
	''' </summary>
	Private mstrOldTaxCode As String
	Private mstrNewTaxCode As String
	
	Public Property PKTempTaxCodeUplift() As Integer
		Get 
			PKTempTaxCodeUplift = mlngPKTempTaxCodeUplift
		End Get
		Set(ByVal lngPKTempTaxCodeUplift As Integer)
			mlngPKTempTaxCodeUplift = lngPKTempTaxCodeUplift
		End Set
	End Property
	
	Public Property FKCompany() As Integer
		Get 
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal lngFKCompany As Integer)
			mlngFKCompany = lngFKCompany
		End Set
	End Property
	
	Public Property EmployeeNumber() As String
		Get 
			EmployeeNumber = mstrEmployeeNumber
		End Get
		Set(ByVal strEmployeeNumber As String)
			mstrEmployeeNumber = strEmployeeNumber
		End Set
	End Property
	
	Public Property EmployeeName() As String
		Get 
			EmployeeName = mstrEmployeeName
		End Get
		Set(ByVal strEmployeeName As String)
			mstrEmployeeName = strEmployeeName
		End Set
	End Property
	
	Public Property OldTaxCode() As String
		Get 
			OldTaxCode = mstrOldTaxCode
		End Get
		Set(ByVal strOldTaxCode As String)
			mstrOldTaxCode = strOldTaxCode
		End Set
	End Property
	
	Public Property NewTaxCode() As String
		Get 
			NewTaxCode = mstrNewTaxCode
		End Get
		Set(ByVal strNewTaxCode As String)
			mstrNewTaxCode = strNewTaxCode
		End Set
	End Property
End Class
