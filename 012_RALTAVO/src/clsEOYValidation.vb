' Holds one validation entry as six plain properties: PKEOYValidation, FKCompany, Description,
' EmployeeName, EmployeeStaffNo and PayPeriod. Each getter returns its private field and each
' setter overwrites it without checks, so zero, negative numbers or Nothing are kept as given.
' clsEOYValidations.Add creates these objects and returns them for the caller to fill in.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsEOYValidation_NET.clsEOYValidation")> Public Class clsEOYValidation
	
	'local variable(s) to hold property value(s)
	Private Const mstr_MODULE_NAME As String = "clsEOYValidation"
	''' <summary>
	''' Integer is 32-bit here, while clsEYU uses 64-bit Long keys; with Option Strict Off, copying
	''' a Long above 2147483647 into this field overflows at run time.
	''' </summary>
	Private mlngPKEOYValidation As Integer 'local copy
	Public Property PKEOYValidation() As Integer
        Get
            PKEOYValidation = mlngPKEOYValidation
        End Get
        Set(ByVal Value As Integer)
            mlngPKEOYValidation = Value
        End Set
	End Property
	Private mlngFKCompany As Integer 'local copy
	Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngFKCompany = Value
        End Set
	End Property
	Private mstrDescription As String 'local copy
	Public Property Description() As String
        Get
            Description = mstrDescription
        End Get
        Set(ByVal Value As String)
            mstrDescription = Value
        End Set
	End Property
	Private mstrEmployeeName As String 'local copy
	Public Property EmployeeName() As String
        Get
            EmployeeName = mstrEmployeeName
        End Get
        Set(ByVal Value As String)
            mstrEmployeeName = Value
        End Set
	End Property
	Private mstrEmployeeStaffNo As String 'local copy
	Public Property EmployeeStaffNo() As String
        Get
            EmployeeStaffNo = mstrEmployeeStaffNo
        End Get
        Set(ByVal Value As String)
            mstrEmployeeStaffNo = Value
        End Set
	End Property
	Private mlngPayPeriod As Integer 'local copy
	Public Property PayPeriod() As Integer
        Get
            PayPeriod = mlngPayPeriod
        End Get
        Set(ByVal Value As Integer)
            mlngPayPeriod = Value
        End Set
	End Property
End Class
