' Holds one user's rights on one company, linking the two by their keys, plus the RTI action
' chosen for after a payslip and after P32. Each property stores and returns its field unchanged,
' so a new object has every permission False and both actions 0 until a caller sets them.
Imports System.Runtime.InteropServices

<ProgId("clsUserCompany_NET.clsUserCompany")> _
Public Class clsUserCompany
	
	Private Const mstr_MODULE_NAME As String = "clsUserCompany"

	' Other name that callers use for the qgRTIActionAfterPayslip values of RTIActionAfterPayslip / RTIActionAfterP32.
	Public Enum RTIAction
		''' <summary>
		''' xmlmsg takes its value from qgCreateFPSXML, so once converted to Integer, comparing an
		''' action with either name gives the same result.
		''' </summary>
		xmlmsg = qgRTIActionAfterPayslip.qgCreateFPSXML
	End Enum

	''' <summary>
	''' Keys here are 32-bit Integer, narrower than the Long keys on clsUser.
	''' </summary>
	Private mlngPKUserCompany As Integer
	Private mlngFKUser As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' The view, edit, back-process and delete rights are separate flags; granting edit does not
	''' grant view, and no combination is checked.
	''' </summary>
	Private mblnEmployeeView As Boolean
	Private mblnEmployeeEdit As Boolean
	Private mblnEmployeeBackProcess As Boolean
	Private mblnEmployeeDelete As Boolean
	Private mblnCompanyView As Boolean
	Private mblnCompanyEdit As Boolean
	''' <summary>
	''' The actions are held as plain Integer, so any number is accepted, including ones that match
	''' no member of either enum.
	''' </summary>
	Private mlngRTIActionAfterPayslip As Integer
	Private mlngRTIActionAfterP32 As Integer
	
	Public Property PKUserCompany() As Integer
		Get 
			PKUserCompany = mlngPKUserCompany
		End Get
		Set(ByVal lngPKUserCompany As Integer)
			mlngPKUserCompany = lngPKUserCompany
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
	
	Public Property FKCompany() As Integer
		Get 
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal lngFKCompany As Integer)
			mlngFKCompany = lngFKCompany
		End Set
	End Property
	
	Public Property EmployeeView() As Boolean
		Get 
			EmployeeView = mblnEmployeeView
		End Get
		Set(ByVal blnEmployeeView As Boolean)
			mblnEmployeeView = blnEmployeeView
		End Set
	End Property
	
	Public Property EmployeeEdit() As Boolean
		Get 
			EmployeeEdit = mblnEmployeeEdit
		End Get
		Set(ByVal blnEmployeeEdit As Boolean)
			mblnEmployeeEdit = blnEmployeeEdit
		End Set
	End Property
	
	Public Property EmployeeBackProcess() As Boolean
		Get 
			EmployeeBackProcess = mblnEmployeeBackProcess
		End Get
		Set(ByVal blnEmployeeBackProcess As Boolean)
			mblnEmployeeBackProcess = blnEmployeeBackProcess
		End Set
	End Property
	
	Public Property EmployeeDelete() As Boolean
		Get 
			EmployeeDelete = mblnEmployeeDelete
		End Get
		Set(ByVal blnEmployeeDelete As Boolean)
			mblnEmployeeDelete = blnEmployeeDelete
		End Set
	End Property
	
	Public Property CompanyView() As Boolean
		Get 
			CompanyView = mblnCompanyView
		End Get
		Set(ByVal blnCompanyView As Boolean)
			mblnCompanyView = blnCompanyView
		End Set
	End Property
	
	Public Property CompanyEdit() As Boolean
		Get 
			CompanyEdit = mblnCompanyEdit
		End Get
		Set(ByVal blnCompanyEdit As Boolean)
			mblnCompanyEdit = blnCompanyEdit
		End Set
	End Property
	
	Public Property RTIActionAfterPayslip() As Integer
		Get 
			RTIActionAfterPayslip = mlngRTIActionAfterPayslip
		End Get
		Set(ByVal lngRTIActionAfterPayslip As Integer)
			mlngRTIActionAfterPayslip = lngRTIActionAfterPayslip
		End Set
	End Property
	
	Public Property RTIActionAfterP32() As Integer
		Get 
			RTIActionAfterP32 = mlngRTIActionAfterP32
		End Get
		Set(ByVal lngRTIActionAfterP32 As Integer)
			mlngRTIActionAfterP32 = lngRTIActionAfterP32
		End Set
	End Property
End Class
