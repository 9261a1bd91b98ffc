''' <summary>
''' Pairs one user key with one company key and carries six Boolean permissions and two whole-number
''' settings for that pairing. Properties only read and write their fields, so nothing here enforces
''' that EmployeeEdit or EmployeeDelete implies EmployeeView, or that CompanyEdit implies
''' CompanyView; any combination the caller sets is kept. clsUserCompanys.Add creates instances of
''' this class.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsUserCompany_NET.clsUserCompany")>
Public Class clsUserCompany
	
	Private Const mstr_MODULE_NAME As String = "clsUserCompany"
	''' <summary>
	''' Despite the lng prefix, the keys are Integer (32-bit), so a larger Long from clsUser
	''' overflows when it is assigned here.
	''' </summary>
	Private mlngPKUserCompany As Integer
	Private mlngFKUser As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' Every permission starts False, so a new pairing grants nothing until each flag is set.
	''' </summary>
	Private mblnEmployeeView As Boolean
	Private mblnEmployeeEdit As Boolean
	Private mblnEmployeeBackProcess As Boolean
	Private mblnEmployeeDelete As Boolean
	Private mblnCompanyView As Boolean
	Private mblnCompanyEdit As Boolean
	''' <summary>
	''' Both settings are bare Integers with no enumeration or range check; the default is 0.
	''' </summary>
	Private mlngRTIActionAfterPayslip As Integer
	Private mlngRTIActionAfterP32 As Integer
	
	Public Property PKUserCompany() As Integer
		Get
			PKUserCompany = mlngPKUserCompany
		End Get
		Set(ByVal Value As Integer)
			mlngPKUserCompany = Value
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
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property EmployeeView() As Boolean
		Get
			EmployeeView = mblnEmployeeView
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeView = Value
		End Set
	End Property
	
	Public Property EmployeeEdit() As Boolean
		Get
			EmployeeEdit = mblnEmployeeEdit
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeEdit = Value
		End Set
	End Property
	
	Public Property EmployeeBackProcess() As Boolean
		Get
			EmployeeBackProcess = mblnEmployeeBackProcess
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeBackProcess = Value
		End Set
	End Property
	
	Public Property EmployeeDelete() As Boolean
		Get
			EmployeeDelete = mblnEmployeeDelete
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeDelete = Value
		End Set
	End Property
	
	Public Property CompanyView() As Boolean
		Get
			CompanyView = mblnCompanyView
		End Get
		Set(ByVal Value As Boolean)
			mblnCompanyView = Value
		End Set
	End Property
	
	Public Property CompanyEdit() As Boolean
		Get
			CompanyEdit = mblnCompanyEdit
		End Get
		Set(ByVal Value As Boolean)
			mblnCompanyEdit = Value
		End Set
	End Property
	
	Public Property RTIActionAfterPayslip() As Integer
		Get
			RTIActionAfterPayslip = mlngRTIActionAfterPayslip
		End Get
		Set(ByVal Value As Integer)
			mlngRTIActionAfterPayslip = Value
		End Set
	End Property
	
	Public Property RTIActionAfterP32() As Integer
		Get
			RTIActionAfterP32 = mlngRTIActionAfterP32
		End Get
		Set(ByVal Value As Integer)
			mlngRTIActionAfterP32 = Value
		End Set
	End Property
End Class
