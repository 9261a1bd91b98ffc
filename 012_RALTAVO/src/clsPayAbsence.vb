' Holds the values of one absence entry in private fields exposed through read/write properties
' that store and return values unchanged, with no validation. Under Option Strict Off, values of
' other types are converted implicitly on assignment.
Option Strict Off
Option Explicit On
''' <summary>
''' The ProgId attribute gives the class the identifier that late-bound COM clients use to create
''' it, once the assembly is registered for COM.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayAbsence_NET.clsPayAbsence")> Public Class clsPayAbsence
	'---------------------------------------------------------------------------------------
	' Module Name	: clsPayAbsence
	' Description	: Business Logic Entity for table PP_tblPayAbsence
	'---------------------------------------------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "clsPayAbsence"
	
	'local variable(s) to hold property value(s)
	Private mlngPKPayAbsence As Integer 'local copy
	''' <summary>
	''' Despite the mlng prefix, these fields are 32-bit Integer. Assigning a value above
	''' 2,147,483,647 throws OverflowException, while FKEmployeeAbsence, a Long, accepts it.
	''' </summary>
	Private mlngFKPay As Integer 'local copy
	''' <summary>
	''' Nothing checks that AbsenceStartDate falls on or before AbsenceEndDate.
	''' </summary>
	Private mdtmAbsenceStartDate As Date 'local copy
	Private mdtmAbsenceEndDate As Date 'local copy
	''' <summary>
	''' AbsenceHours is an Integer, so 7.5 is stored as 8 and 6.5 as 6 by banker's rounding.
	''' </summary>
	Private mlngAbsenceHours As Integer 'local copy
	Private mblnAbsenceAuthorised As Boolean 'local copy
	Private mstrAbsenceDescription As String 'local copy
	
	Private mlngFKEmployeeAbsence As Long
	
	Public Property PKPayAbsence() As Integer
		Get
			PKPayAbsence = mlngPKPayAbsence
		End Get
		Set(ByVal Value As Integer)
			mlngPKPayAbsence = Value
		End Set
	End Property
	
	Public Property FKPay() As Integer
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal Value As Integer)
			mlngFKPay = Value
		End Set
	End Property
	
	Public Property AbsenceStartDate() As Date
		Get
			AbsenceStartDate = mdtmAbsenceStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmAbsenceStartDate = Value
		End Set
	End Property
	
	Public Property AbsenceEndDate() As Date
		Get
			AbsenceEndDate = mdtmAbsenceEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmAbsenceEndDate = Value
		End Set
	End Property
	
	Public Property AbsenceHours() As Integer
		Get
			AbsenceHours = mlngAbsenceHours
		End Get
		Set(ByVal Value As Integer)
			mlngAbsenceHours = Value
		End Set
	End Property
	
	Public Property AbsenceAuthorised() As Boolean
		Get
			AbsenceAuthorised = mblnAbsenceAuthorised
		End Get
		Set(ByVal Value As Boolean)
			mblnAbsenceAuthorised = Value
		End Set
	End Property
	
	Public Property AbsenceDescription() As String
		Get
			AbsenceDescription = mstrAbsenceDescription
		End Get
		Set(ByVal Value As String)
			mstrAbsenceDescription = Value
		End Set
	End Property
	
	Public Property FKEmployeeAbsence() As Long
		Get
			FKEmployeeAbsence = mlngFKEmployeeAbsence
		End Get
		Set(ByVal Value As Long)
			mlngFKEmployeeAbsence = Value
		End Set
	End Property

End Class
