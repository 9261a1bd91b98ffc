' Holds one record of company letter settings as a plain in-memory value: a primary key, foreign
' keys to related records, three Boolean flags and two text fields. Each value sits in a private
' field behind a read/write property, and nothing here checks, loads or saves it. Other code fills
' an instance and reads it back. clsCompanyAELetterss creates instances through its Add method and
' keeps them in a Collection. Option Strict Off lets code in this file convert types implicitly
' and make late-bound calls.
Option Strict Off
Option Explicit On

''' <summary>
''' The ProgId attribute gives the class a fixed COM name for interop, so changing it changes the
''' name COM clients must use to create it.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCompanyAELetters")> Public Class clsCompanyAELetters

	Private Const mstr_MODULE_NAME As String = "clsCompanyAELetters"

	'local variable(s) to hold property value(s)
	Private mlngPKCompanyAELetters As Long
    'local variable(s) to hold property value(s)
    Private mlngFKPensionFund As Long
    'local variable(s) to hold property value(s)
    Private mlngFKCompany As Long
	'local variable(s) to hold property value(s)
	Private mlngFKGeneralAEQueries As Long
	'local variable(s) to hold property value(s)
	Private mlngFKSignatoryAELetters As Long
	'local variable(s) to hold property value(s)
	Private mlngFKEmpOptOut As Long
	'local variable(s) to hold property value(s)
	Private mlngFKEmpOptIn As Long
	'local variable(s) to hold property value(s)
	Private mblnApplyDCPhasing As Boolean
	'local variable(s) to hold property value(s)
	Private mstrHowToOptOut As String

	'local variable(s) to hold property value(s)
	Private mstrHowToOptInNewEmp As String

	'local variable(s) to hold property value(s)
	Private mblnEmpRejoinOnceIn12months As Boolean

    'local variable(s) to hold property value(s)
    Private mblnEmailLettersToEmployees As Boolean

    ''' <summary>
    ''' Each property below is a bare get/set pair over its own field, with no validation or change
    ''' tracking, so any value, including 0 or a negative key, is stored exactly as given.
    ''' </summary>
    Public Property PKCompanyAELetters() As Long
        Get
            ' Assigning to the property name inside Get sets the value the getter returns, the
            ' older Visual Basic equivalent of Return.
            PKCompanyAELetters = mlngPKCompanyAELetters
        End Get
        Set(ByVal Value As Long)
            mlngPKCompanyAELetters = Value
        End Set
    End Property

    ''' <summary>
    ''' Long is 64-bit in Visual Basic .NET, and a new instance reports 0 for every key property
    ''' until one is assigned.
    ''' </summary>
    Public Property FKPensionFund() As Long
        Get
            FKPensionFund = mlngFKPensionFund
        End Get
        Set(ByVal Value As Long)
            mlngFKPensionFund = Value
        End Set
    End Property

    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Long)
            mlngFKCompany = Value
        End Set
    End Property

    Public Property FKGeneralAEQueries() As Long
        Get
            FKGeneralAEQueries = mlngFKGeneralAEQueries
        End Get
        Set(ByVal Value As Long)
            mlngFKGeneralAEQueries = Value
        End Set
    End Property


    Public Property FKSignatoryAELetters() As Long
        Get
            FKSignatoryAELetters = mlngFKSignatoryAELetters
        End Get
        Set(ByVal Value As Long)
            mlngFKSignatoryAELetters = Value
        End Set
    End Property

    Public Property FKEmpOptOut() As Long
        Get
            FKEmpOptOut = mlngFKEmpOptOut
        End Get
        Set(ByVal Value As Long)
            mlngFKEmpOptOut = Value
        End Set
    End Property

    Public Property FKEmpOptIn() As Long
        Get
            FKEmpOptIn = mlngFKEmpOptIn
        End Get
        Set(ByVal Value As Long)
            mlngFKEmpOptIn = Value
        End Set
    End Property

    ''' <summary>
    ''' All three Boolean flags start as False, so a record that was never filled reads as every
    ''' option switched off.
    ''' </summary>
    Public Property ApplyDCPhasing() As Boolean
        Get
            ApplyDCPhasing = mblnApplyDCPhasing
        End Get
        Set(ByVal Value As Boolean)
            mblnApplyDCPhasing = Value
        End Set
    End Property

    ''' <summary>
    ''' The text properties start as Nothing rather than an empty string. Len and Visual Basic
    ''' string comparison treat Nothing as empty, but calling a String method such as Trim on the
    ''' returned value throws.
    ''' </summary>
    Public Property HowToOptOut() As String
        Get
            HowToOptOut = mstrHowToOptOut
        End Get
        Set(ByVal Value As String)
            mstrHowToOptOut = Value
        End Set
    End Property

    Public Property HowToOptInNewEmp() As String
        Get
            HowToOptInNewEmp = mstrHowToOptInNewEmp
        End Get
        Set(ByVal Value As String)
            mstrHowToOptInNewEmp = Value
        End Set
    End Property


    ''' <summary>
    ''' A set here only changes this object's field; nothing is written elsewhere until other code
    ''' reads the property.
    ''' </summary>
    Public Property EmpRejoinOnceIn12months() As Boolean
        Get
            EmpRejoinOnceIn12months = mblnEmpRejoinOnceIn12months
        End Get
        Set(ByVal Value As Boolean)
            mblnEmpRejoinOnceIn12months = Value
        End Set
    End Property

    Public Property EmailLettersToEmployees() As Boolean
        Get
            EmailLettersToEmployees = mblnEmailLettersToEmployees
        End Get
        Set(ByVal Value As Boolean)
            mblnEmailLettersToEmployees = Value
        End Set
    End Property

End Class
