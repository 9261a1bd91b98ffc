' Holds one monthly return record for a company: two Integer values, PKCISMonthlyReturn and
' FKCompany, plus five Boolean flags, namely NilReturnIndicator, EmploymentStatus,
' SubcontractorVerification, InformationCorrect and InactivityIndicator. Each sits behind a plain
' get/set property with no validation and no rule that links one flag to another.
' clsCISMonthlyReturns creates these objects and keeps them.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsCISMonthlyReturn_NET.clsCISMonthlyReturn")> Public Class clsCISMonthlyReturn
	
	'Local variable(s) to hold property value(s)
	Private mlngPKCISMonthlyReturn As Integer 'local copy
	Private mlngFKCompany As Integer 'local copy
	''' <summary>
	''' Each Boolean starts as False, so a new object reports all five flags as unset until a caller
	''' assigns them.
	''' </summary>
	Private mblnNilReturnIndicator As Boolean 'local copy
	Private mblnEmploymentStatus As Boolean 'local copy
	Private mblnSubcontractorVerification As Boolean 'local copy
	Private mblnInformationCorrect As Boolean 'local copy
	Private mblnInactivityIndicator As Boolean 'local copy
	
	Private Const mstr_MODULE_NAME As String = "clsCISMonthlyReturn"
	
	Public Property PKCISMonthlyReturn() As Integer
		Get
			PKCISMonthlyReturn = mlngPKCISMonthlyReturn
		End Get
		Set(ByVal Value As Integer)
			mlngPKCISMonthlyReturn = Value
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
	
	
	Public Property NilReturnIndicator() As Boolean
		Get
			NilReturnIndicator = mblnNilReturnIndicator
		End Get
		Set(ByVal Value As Boolean)
			mblnNilReturnIndicator = Value
		End Set
	End Property
	
	
	Public Property EmploymentStatus() As Boolean
		Get
			EmploymentStatus = mblnEmploymentStatus
		End Get
		Set(ByVal Value As Boolean)
			mblnEmploymentStatus = Value
		End Set
	End Property
	
	
	Public Property SubcontractorVerification() As Boolean
		Get
			SubcontractorVerification = mblnSubcontractorVerification
		End Get
		Set(ByVal Value As Boolean)
			mblnSubcontractorVerification = Value
		End Set
	End Property
	
	
	Public Property InformationCorrect() As Boolean
		Get
			InformationCorrect = mblnInformationCorrect
		End Get
		Set(ByVal Value As Boolean)
			mblnInformationCorrect = Value
		End Set
	End Property
	
	
	Public Property InactivityIndicator() As Boolean
		Get
			InactivityIndicator = mblnInactivityIndicator
		End Get
		Set(ByVal Value As Boolean)
			mblnInactivityIndicator = Value
		End Set
	End Property
End Class
