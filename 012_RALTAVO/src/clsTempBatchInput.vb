' Carries the fields of one batch input record as plain read-write properties: employee, company
' and addition/deduction keys, batch code and sequence number, hours and amount, a text value with
' its VarName and ShortCode, and flags for file import and processing. Each property reads or
' writes one private field directly; no setter checks or converts its value, and no property is
' worked out from another. The constructor sets nothing, so every field keeps its type default
' until a caller fills it in, for instance on the empty object clsTempBatchInputs.Add returns.
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempBatchInput")> _
Public Class clsTempBatchInput

    Private Const mstr_MODULE_NAME As String = "clsTempBatchInput"

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   code
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private mlngPKTempBatchInput As Long
    ''' <summary>
    ''' The key and code fields are Long, a 64-bit integer in .NET, and read 0 until they are set.
    ''' </summary>
    Private mlngFKEmployee As Long
    Private mlngFKAdditionDeduction As Long
    Private mlngBatchExtraInputType As Long
    Private mlngBatchCode As Long
    Private mlngSequenceNumber As Long
    ''' <summary>
    ''' Hours and amount are kept side by side as independent Doubles; nothing here multiplies,
    ''' totals or cross-checks them.
    ''' </summary>
    Private mdblHours As Double
    Private mdblAmount As Double
    Private mlngFKCompany As Long
    ''' <summary>
    ''' The string fields start as Nothing, so calling a String method such as Trim on an unset
    ''' property raises a null reference error.
    ''' </summary>
    Private mstrValue As String
    ''' <summary>
    ''' Both flags start False, so a new record reads as not imported from a file and not processed
    ''' until a caller sets them.
    ''' </summary>
    Private mblnFileImport As Boolean
    ''' <summary>
    ''' CreatedDate is not stamped on construction; until it is set it holds the minimum Date value.
    ''' </summary>
    Private mdtmCreatedDate As Date
    Private mblnProcessed As Boolean
    Private mstrVarName As String
    Private mstrShortCode As String

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   Class methods and properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------
    '   Properties
    '------------------------------------------------------------------------------------------------------------------------------------------
    Public Property ShortCode() As String
        Get
            ShortCode = mstrShortCode
        End Get
        Set(ByVal pstrShortCode As String)
            mstrShortCode = pstrShortCode
        End Set
    End Property

    Public Property PKTempBatchInput() As Long
        Get
            PKTempBatchInput = mlngPKTempBatchInput
        End Get
        Set(ByVal plngPKTempBulkEmpAddDed As Long)
            ' The key is stored as given, with no check that another record does not already use
            ' it.
            mlngPKTempBatchInput = plngPKTempBulkEmpAddDed
        End Set
    End Property

    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal plngFKEmployee As Long)
            mlngFKEmployee = plngFKEmployee
        End Set
    End Property

    Public Property FKAdditionDeduction() As Long
        Get
            FKAdditionDeduction = mlngFKAdditionDeduction
        End Get
        Set(ByVal plngFKAdditionDeduction As Long)
            mlngFKAdditionDeduction = plngFKAdditionDeduction
        End Set
    End Property

    Public Property BatchExtraInputType() As Long
        Get
            BatchExtraInputType = mlngBatchExtraInputType
        End Get
        Set(ByVal plngBatchExtraInputType As Long)
            mlngBatchExtraInputType = plngBatchExtraInputType
        End Set
    End Property

    Public Property BatchCode() As Long
        Get
            BatchCode = mlngBatchCode
        End Get
        Set(ByVal plngBatchCode As Long)
            mlngBatchCode = plngBatchCode
        End Set
    End Property

    Public Property SequenceNumber() As Long
        Get
            SequenceNumber = mlngSequenceNumber
        End Get
        Set(ByVal plngSequenceNumber As Long)
            ' Any Long is accepted, including 0 and negatives; this class does not order or number
            ' records by it.
            mlngSequenceNumber = plngSequenceNumber
        End Set
    End Property

    Public Property Hours() As Double
        Get
            Hours = mdblHours
        End Get
        Set(ByVal pdblHours As Double)
            mdblHours = pdblHours
        End Set
    End Property

    Public Property Amount() As Double
        Get
            Amount = mdblAmount
        End Get
        Set(ByVal pdblAmount As Double)
            mdblAmount = pdblAmount
        End Set
    End Property

    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal plngFKCompany As Long)
            mlngFKCompany = plngFKCompany
        End Set
    End Property

    Public Property Value() As String
        Get
            Value = mstrValue
        End Get
        Set(ByVal pstrValue As String)
            mstrValue = pstrValue
        End Set
    End Property

    Public Property FileImport() As Boolean
        Get
            FileImport = mblnFileImport
        End Get
        Set(ByVal pblnFileImport As Boolean)
            mblnFileImport = pblnFileImport
        End Set
    End Property

    Public Property CreatedDate() As Date
        Get
            CreatedDate = mdtmCreatedDate
        End Get
        Set(ByVal pdtmCreatedDate As Date)
            mdtmCreatedDate = pdtmCreatedDate
        End Set
    End Property

    Public Property Processed() As Boolean
        Get
            Processed = mblnProcessed
        End Get
        Set(ByVal pblnProcessed As Boolean)
            mblnProcessed = pblnProcessed
        End Set
    End Property

    Public Property VarName() As String
        Get
            VarName = mstrVarName
        End Get
        Set(ByVal pstrVarName As String)
            mstrVarName = pstrVarName
        End Set
    End Property

End Class
