' Holds one AEO record in private fields, each behind a read-write property whose Get returns the
' field and whose Set stores the argument, with no checks or side effects. clsEmployeeAEOs.Add
' creates each instance, adds it to that class's Collection and returns it, so callers fill the
' fields afterwards through these properties. No property reads or changes another field, so
' assignments can come in any order. Under Option Strict Off, a value of the wrong type is
' converted when it is assigned at run time rather than rejected at compile time.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

''' <summary>
''' Late-bound COM callers create this class by this exact ProgId string; it comes from the
''' attribute, so renaming the class does not change it.
''' </summary>
<ProgId("clsEmployeeAEO_NET.clsEmployeeAEO")> _
Public Class clsEmployeeAEO
    'local constant for ourselves, in case the class gets renamed
    Private Const mstr_MODULE_NAME As String = "clsEmployeeAEO"
    'object representation of columns in the associated database table, EmployeeAEO
    'local variable(s) to hold property value(s)
    Private mlngPKEmployeeAEO As Integer
    ''' <summary>
    ''' Keys in this class are 32-bit Integer, while the other record classes here use Long or
    ''' Int64; a larger value such as 3,000,000,000 passed through the property is converted at run
    ''' time and raises OverflowException.
    ''' </summary>
    Private mlngFKEmployee As Integer
    Private mlngFKLUAEO As Integer
    ''' <summary>
    ''' Amounts are Double; under Option Strict Off a string such as "12.50" assigned to the
    ''' property becomes 12.5, while a non-numeric string raises InvalidCastException.
    ''' </summary>
    Private mdblValue As Double
    Private mdblLoanAmount As Double
    Private mdblBFLoanAmount As Double
    Private mdblLoanDeduction As Double
    Private mdblBFLoanDeduction As Double
    ''' <summary>
    ''' Date fields start at Date.MinValue, and assigning Nothing also gives that value, so an unset
    ''' date cannot be told apart from one explicitly set to Date.MinValue.
    ''' </summary>
    Private mdtmRBStartDate As Date
    ''' <summary>
    ''' String fields start as Nothing until assigned, so calling a member such as Trim on an unset
    ''' value raises NullReferenceException.
    ''' </summary>
    Private mstrAEOReferenceNumber As String
    Private mdtmAEODateOfIssue As Date
    Private mdtmAEODateReceived As Date
    Private mdtmFinishDate As Date
    Private mstrAOEIssuingBodyReference As String
    ''' <summary>
    ''' Booleans start False; a numeric assignment converts, so 0 becomes False and any other
    ''' number, for example -1 or 5, becomes True.
    ''' </summary>
    Private mblnAEOApplyAdminCharge As Boolean
    Private mdblProtectedEarnings As Double
    Private mblnPaymentsFinished As Boolean
    Private mblnCAOEARequired As Boolean

    Public Property PKEmployeeAEO() As Integer
        Get
            ' Assigning to the property's own name inside Get sets the value Get returns; every
            ' getter in the class uses this form.
            PKEmployeeAEO = mlngPKEmployeeAEO
        End Get
        Set(ByVal Value As Integer)
            mlngPKEmployeeAEO = Value
        End Set
    End Property
    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngFKEmployee = Value
        End Set
    End Property
    Public Property FKLUAEO() As Integer
        Get
            FKLUAEO = mlngFKLUAEO
        End Get
        Set(ByVal Value As Integer)
            mlngFKLUAEO = Value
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
    Public Property AEOReferenceNumber() As String
        Get
            AEOReferenceNumber = mstrAEOReferenceNumber
        End Get
        Set(ByVal Value As String)
            mstrAEOReferenceNumber = Value
        End Set
    End Property
    Public Property AEODateOfIssue() As Date
        Get
            AEODateOfIssue = mdtmAEODateOfIssue
        End Get
        Set(ByVal Value As Date)
            mdtmAEODateOfIssue = Value
        End Set
    End Property
    Public Property AEODateReceived() As Date
        Get
            AEODateReceived = mdtmAEODateReceived
        End Get
        Set(ByVal Value As Date)
            mdtmAEODateReceived = Value
        End Set
    End Property
    Public Property FinishDate() As Date
        Get
            FinishDate = mdtmFinishDate
        End Get
        Set(ByVal Value As Date)
            mdtmFinishDate = Value
        End Set
    End Property
    Public Property AOEIssuingBodyReference() As String
        Get
            AOEIssuingBodyReference = mstrAOEIssuingBodyReference
        End Get
        Set(ByVal Value As String)
            mstrAOEIssuingBodyReference = Value
        End Set
    End Property
    Public Property AEOApplyAdminCharge() As Boolean
        Get
            AEOApplyAdminCharge = mblnAEOApplyAdminCharge
        End Get
        Set(ByVal Value As Boolean)
            mblnAEOApplyAdminCharge = Value
        End Set
    End Property
    Public Property ProtectedEarnings() As Double
        Get
            ProtectedEarnings = mdblProtectedEarnings
        End Get
        Set(ByVal Value As Double)
            mdblProtectedEarnings = Value
        End Set
    End Property
    Public Property PaymentsFinished() As Boolean
        Get
            PaymentsFinished = mblnPaymentsFinished
        End Get
        Set(ByVal Value As Boolean)
            mblnPaymentsFinished = Value
        End Set
    End Property
    ''' <summary>
    ''' PaymentsFinished and CAOEARequired are separate flags; setting one never changes the other
    ''' or FinishDate.
    ''' </summary>
    Public Property CAOEARequired() As Boolean
        Get
            CAOEARequired = mblnCAOEARequired
        End Get
        Set(ByVal Value As Boolean)
            mblnCAOEARequired = Value
        End Set
    End Property
End Class
