' Holds one row of temporary batch input as plain state: employee, company and addition or
' deduction keys, a batch code, a sequence number, hours, an amount, a free text value and flags
' for file import and processing. Each property reads or writes its own private field, with no
' checks, conversion or side effects. Nothing here checks that the keys match real rows, and
' nothing controls when Processed changes. clsTempBatchInputs.Add creates instances and returns
' the very object it stores, so properties set after Add are seen through that collection.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempBatchInput")> Public Class clsTempBatchInput

    Private Const mstr_MODULE_NAME As String = "clsTempBatchInput"

    ''' <summary>
    ''' Long is 64-bit in VB.NET, so these key and code fields accept values beyond the Integer
    ''' range; every numeric field reads 0 until it is set.
    ''' </summary>
    Private mlngPKTempBatchInput As Long
    Private mlngFKEmployee As Long
    Private mlngFKAdditionDeduction As Long
    Private mlngBatchExtraInputType As Long
    Private mlngBatchCode As Long
    Private mlngSequenceNumber As Long
    Private mdblHours As Double
    Private mdblAmount As Double
    Private mlngFKCompany As Long
    ''' <summary>
    ''' String fields start as Nothing rather than an empty string, so Value, VarName and ShortCode
    ''' return Nothing when read before any assignment.
    ''' </summary>
    Private mstrValue As String
    Private mblnFileImport As Boolean
    ''' <summary>
    ''' Starts at Date.MinValue until a caller assigns it; the class never stamps the time itself.
    ''' </summary>
    Private mdtmCreatedDate As Date
    ''' <summary>
    ''' False by default, and only the Processed setter changes it.
    ''' </summary>
    Private mblnProcessed As Boolean
    Private mstrVarName As String
    Private mstrShortCode As String

    Public Property ShortCode() As String
        Get
            ' Return here and assignment to the property name in the other getters behave the same
            ' way.
            Return mstrShortCode
        End Get
        Set(ByVal Value As String)
            mstrShortCode = Value
        End Set
    End Property

    Public Property PKTempBatchInput() As Long
        Get
            PKTempBatchInput = mlngPKTempBatchInput
        End Get
        Set(ByVal Value As Long)
            mlngPKTempBatchInput = Value
        End Set
    End Property
    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployee = Value
        End Set
    End Property
    Public Property FKAdditionDeduction() As Long
        Get
            FKAdditionDeduction = mlngFKAdditionDeduction
        End Get
        Set(ByVal Value As Long)
            mlngFKAdditionDeduction = Value
        End Set
    End Property
    Public Property BatchExtraInputType() As Long
        Get
            BatchExtraInputType = mlngBatchExtraInputType
        End Get
        Set(ByVal Value As Long)
            mlngBatchExtraInputType = Value
        End Set
    End Property
    Public Property BatchCode() As Long
        Get
            BatchCode = mlngBatchCode
        End Get
        Set(ByVal Value As Long)
            mlngBatchCode = Value
        End Set
    End Property
    Public Property SequenceNumber() As Long
        Get
            SequenceNumber = mlngSequenceNumber
        End Get
        Set(ByVal Value As Long)
            mlngSequenceNumber = Value
        End Set
    End Property
    ''' <summary>
    ''' Hours and Amount are binary Doubles, so decimal inputs are approximate: storing 0.1 + 0.2
    ''' reads back as 0.30000000000000004, not 0.3.
    ''' </summary>
    Public Property Hours() As Double
        Get
            Hours = mdblHours
        End Get
        Set(ByVal Value As Double)
            mdblHours = Value
        End Set
    End Property
    Public Property Amount() As Double
        Get
            Amount = mdblAmount
        End Get
        Set(ByVal Value As Double)
            mdblAmount = Value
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
    ''' <summary>
    ''' Inside the setter the parameter named Value hides the property, so mstrValue = Value copies
    ''' the argument; in the getter, Value is the return variable.
    ''' </summary>
    Public Property Value() As String
        Get
            Value = mstrValue
        End Get
        Set(ByVal Value As String)
            mstrValue = Value
        End Set
    End Property
    Public Property FileImport() As Boolean
        Get
            FileImport = mblnFileImport
        End Get
        Set(ByVal Value As Boolean)
            mblnFileImport = Value
        End Set
    End Property
    Public Property CreatedDate() As Date
        Get
            CreatedDate = mdtmCreatedDate
        End Get
        Set(ByVal Value As Date)
            mdtmCreatedDate = Value
        End Set
    End Property
    Public Property Processed() As Boolean
        Get
            Processed = mblnProcessed
        End Get
        Set(ByVal Value As Boolean)
            mblnProcessed = Value
        End Set
    End Property
    Public Property VarName() As String
        Get
            VarName = mstrVarName
        End Get
        Set(ByVal Value As String)
            mstrVarName = Value
        End Set
    End Property

End Class
