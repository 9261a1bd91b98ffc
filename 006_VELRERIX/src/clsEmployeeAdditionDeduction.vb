' Holds one EmployeeAdditionDeduction record in private fields, each behind a read-write property
' that returns the field on Get and stores the argument on Set, with no checks.
' clsEmployeeAdditionDeductions.Add creates each instance, adds it to that class's Collection and
' returns it for the caller to fill. The fields do not depend on one another, so they may be set
' in any order.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

''' <summary>
''' Late-bound COM callers must use this ProgId string exactly; it comes from the attribute, not
''' from the class name.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsEmployeeAdditionDeduction")> _
Public Class clsEmployeeAdditionDeduction
    'local constant for ourselves, in case the class gets renamed
    Private Const mstr_MODULE_NAME As String = "clsEmployeeAdditionDeduction"
    'local variable(s) to hold property value(s)
    Private mlngPKEmployeeAdditionDeduction As Int64
    ''' <summary>
    ''' Int64 is the same 64-bit type as VB's Long, so these keys match the Long keys of
    ''' clsEmployeeASPP and clsEmployeeBF. They can overflow the Integer keys of clsEmployeeAEO when
    ''' a value exceeds 2,147,483,647.
    ''' </summary>
    Private mlngFKAdditionDeduction As Int64
    Private mlngFKEmployee As Int64
    ''' <summary>
    ''' Stored independently of Value and Rate; changing this flag alters neither of them.
    ''' </summary>
    Private mblnHours As Boolean
    ''' <summary>
    ''' Under Option Strict Off a string such as "40" assigned to Value becomes 40.0, while a
    ''' non-numeric string raises InvalidCastException.
    ''' </summary>
    Private mdblValue As Double
    Private mdblLoanAmount As Double
    Private mdblBFLoanAmount As Double
    Private mdblLoanDeduction As Double
    Private mdblBFLoanDeduction As Double
    ''' <summary>
    ''' Starts at Date.MinValue until assigned, and assigning Nothing also yields Date.MinValue.
    ''' </summary>
    Private mdtmRBStartDate As Date
    Private mlngFKLUPaymentMethod As Int64
    Private mlngFKBankAccount As Int64
    Private mblnCISDedn As Boolean
    Private mlngFKCustomer As Int64
    Private mlngFKBillingRate As Int64
    ''' <summary>
    ''' Starts as Nothing until assigned, so member calls on an unset reference raise
    ''' NullReferenceException.
    ''' </summary>
    Private mstrPayandBillRef As String
    Private mblnUmbrellaExp As Boolean
    ''' <summary>
    ''' Rate and Value are separate fields; nothing here multiplies them or keeps one in step with
    ''' the other.
    ''' </summary>
    Private mdblRate As Double
    Private mlngFKGeneralLedger As Int64
    Private mlngFKDepartment As Int64

    Public Property PKEmployeeAdditionDeduction() As Int64
        Get
            ' Assigning to the property's own name inside Get sets the value Get returns; every
            ' getter in the class uses this form.
            PKEmployeeAdditionDeduction = mlngPKEmployeeAdditionDeduction
        End Get
        Set(ByVal Value As Int64)
            mlngPKEmployeeAdditionDeduction = Value
        End Set
    End Property
    Public Property FKAdditionDeduction() As Int64
        Get
            FKAdditionDeduction = mlngFKAdditionDeduction
        End Get
        Set(ByVal Value As Int64)
            mlngFKAdditionDeduction = Value
        End Set
    End Property
    Public Property FKEmployee() As Int64
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Int64)
            mlngFKEmployee = Value
        End Set
    End Property
    Public Property Hours() As Boolean
        Get
            Hours = mblnHours
        End Get
        Set(ByVal Value As Boolean)
            mblnHours = Value
        End Set
    End Property
    Public Property Value() As Double
        Get
            Value = mdblValue
        End Get
        Set(ByVal Value As Double)
            ' Inside this Set the parameter Value hides the property of the same name, so this
            ' line copies the argument into mdblValue rather than calling the property again.
            mdblValue = Value
        End Set
    End Property
    Public Property LoanAmount() As Double
        Get
            LoanAmount = mdblLoanAmount
        End Get
        Set(ByVal Value As Double)
            mdblLoanAmount = Value
        End Set
    End Property
    Public Property BFLoanAmount() As Double
        Get
            BFLoanAmount = mdblBFLoanAmount
        End Get
        Set(ByVal Value As Double)
            mdblBFLoanAmount = Value
        End Set
    End Property
    Public Property LoanDeduction() As Double
        Get
            LoanDeduction = mdblLoanDeduction
        End Get
        Set(ByVal Value As Double)
            mdblLoanDeduction = Value
        End Set
    End Property
    Public Property BFLoanDeduction() As Double
        Get
            BFLoanDeduction = mdblBFLoanDeduction
        End Get
        Set(ByVal Value As Double)
            mdblBFLoanDeduction = Value
        End Set
    End Property
    Public Property RBStartDate() As Date
        Get
            RBStartDate = mdtmRBStartDate
        End Get
        Set(ByVal Value As Date)
            mdtmRBStartDate = Value
        End Set
    End Property
    Public Property FKLUPaymentMethod() As Int64
        Get
            FKLUPaymentMethod = mlngFKLUPaymentMethod
        End Get
        Set(ByVal Value As Int64)
            mlngFKLUPaymentMethod = Value
        End Set
    End Property
    Public Property FKBankAccount() As Int64
        Get
            FKBankAccount = mlngFKBankAccount
        End Get
        Set(ByVal Value As Int64)
            mlngFKBankAccount = Value
        End Set
    End Property
    Public Property CISDedn() As Boolean
        Get
            CISDedn = mblnCISDedn
        End Get
        Set(ByVal Value As Boolean)
            mblnCISDedn = Value
        End Set
    End Property
    Public Property FKCustomer() As Int64
        Get
            FKCustomer = mlngFKCustomer
        End Get
        Set(ByVal Value As Int64)
            mlngFKCustomer = Value
        End Set
    End Property
    Public Property FKBillingRate() As Int64
        Get
            FKBillingRate = mlngFKBillingRate
        End Get
        Set(ByVal Value As Int64)
            mlngFKBillingRate = Value
        End Set
    End Property
    Public Property PayandBillRef() As String
        Get
            PayandBillRef = mstrPayandBillRef
        End Get
        Set(ByVal Value As String)
            mstrPayandBillRef = Value
        End Set
    End Property
    Public Property UmbrellaExp() As Boolean
        Get
            UmbrellaExp = mblnUmbrellaExp
        End Get
        Set(ByVal Value As Boolean)
            mblnUmbrellaExp = Value
        End Set
    End Property
    Public Property Rate() As Double
        Get
            Rate = mdblRate
        End Get
        Set(ByVal Value As Double)
            mdblRate = Value
        End Set
    End Property
    Public Property FKGeneralLedger() As Int64
        Get
            FKGeneralLedger = mlngFKGeneralLedger
        End Get
        Set(ByVal Value As Int64)
            mlngFKGeneralLedger = Value
        End Set
    End Property
    ''' <summary>
    ''' Like every key here, this accepts any Int64 including 0 or negatives; the class does not
    ''' check it against anything.
    ''' </summary>
    Public Property FKDepartment() As Int64
        Get
            FKDepartment = mlngFKDepartment
        End Get
        Set(ByVal Value As Int64)
            mlngFKDepartment = Value
        End Set
    End Property
End Class
