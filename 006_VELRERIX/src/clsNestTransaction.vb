' Carries one record of a web API exchange for a company. It holds the method called, a numeric
' status and a NestStatus string, the HTTP status code, acknowledgement id, expected completion
' time, results URI, error code and message. It also holds the tax period, amount payable,
' schedule reference and approval acknowledgement. Every member is a stored field with a matching
' read/write property; nothing is computed, checked or sent from here.
Option Strict Off
Option Explicit On

Public Class clsNestTransaction

    Private Const mstr_MODULE_NAME As String = "clsNestTransaction"
    ''' <summary>
    ''' These numeric fields are VB.NET Long, which is 64-bit, whereas the neighbouring classes use
    ''' 32-bit Integer for their keys. Moving values between them needs widening or a checked
    ''' narrowing.
    ''' </summary>
    Private mlngPKNestTransaction As Long
    Private mlngFKCompany As Long
    ''' <summary>
    ''' enmWebApiMethod and enmStatus hold raw Long values; no enum type is applied here, so any
    ''' number is accepted.
    ''' </summary>
    Private mlngenmWebApiMethod As Long
    Private mlngenmStatus As Long
    ''' <summary>
    ''' HttpStatusCode is a plain number with no range check.
    ''' </summary>
    Private mlngHttpStatusCode As Long
    Private mlngAcknowledgementId As Long
    ''' <summary>
    ''' Date fields start at Date's default, 1 January of year 1, until set. An unset expected
    ''' completion time or creation date therefore cannot be told apart from that value by type
    ''' alone.
    ''' </summary>
    Private mdtmExpectedCompletionTime As Date
    ''' <summary>
    ''' String fields are Nothing until set.
    ''' </summary>
    Private mstrNestStatus As String
    Private mstrResultsUri As String
    Private mstrErrorCode As String
    Private mstrErrorMessage As String
    Private mlngTaxPeriod As Long
    ''' <summary>
    ''' The amount is a Double, so it is binary floating point and values like 0.10 are held
    ''' approximately; rounding is left to callers.
    ''' </summary>
    Private mdblTotalAmountPayable As Double
    Private mstrScheduleRefNumber As String
    ''' <summary>
    ''' Kept apart from AcknowledgementId; setting one never changes the other.
    ''' </summary>
    Private mlngApproveForPaymentAckID As Long
    Private mdtmDateCreated As Date

    Public Property PKNestTransaction() As Long
        Get
            PKNestTransaction = mlngPKNestTransaction
        End Get
        Set(ByVal Value As Long)
            mlngPKNestTransaction = Value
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

    Public Property enmWebApiMethod() As Long
        Get
            enmWebApiMethod = mlngenmWebApiMethod
        End Get
        Set(ByVal Value As Long)
            mlngenmWebApiMethod = Value
        End Set
    End Property

    Public Property enmStatus() As Long
        Get
            enmStatus = mlngenmStatus
        End Get
        Set(ByVal Value As Long)
            mlngenmStatus = Value
        End Set
    End Property

    Public Property HttpStatusCode() As Long
        Get
            HttpStatusCode = mlngHttpStatusCode
        End Get
        Set(ByVal Value As Long)
            mlngHttpStatusCode = Value
        End Set
    End Property

    Public Property AcknowledgementId() As Long
        Get
            AcknowledgementId = mlngAcknowledgementId
        End Get
        Set(ByVal Value As Long)
            mlngAcknowledgementId = Value
        End Set
    End Property

    Public Property ExpectedCompletionTime() As Date
        Get
            ExpectedCompletionTime = mdtmExpectedCompletionTime
        End Get
        Set(ByVal Value As Date)
            mdtmExpectedCompletionTime = Value
        End Set
    End Property

    Public Property NestStatus() As String
        Get
            NestStatus = mstrNestStatus
        End Get
        Set(ByVal Value As String)
            mstrNestStatus = Value
        End Set
    End Property

    Public Property ResultsUri() As String
        Get
            ResultsUri = mstrResultsUri
        End Get
        Set(ByVal Value As String)
            mstrResultsUri = Value
        End Set
    End Property

    Public Property ErrorCode() As String
        Get
            ErrorCode = mstrErrorCode
        End Get
        Set(ByVal Value As String)
            mstrErrorCode = Value
        End Set
    End Property

    Public Property ErrorMessage() As String
        Get
            ErrorMessage = mstrErrorMessage
        End Get
        Set(ByVal Value As String)
            mstrErrorMessage = Value
        End Set
    End Property

    Public Property TaxPeriod() As Long
        Get
            TaxPeriod = mlngTaxPeriod
        End Get
        Set(ByVal Value As Long)
            mlngTaxPeriod = Value
        End Set
    End Property

    Public Property TotalAmountPayable() As Double
        Get
            TotalAmountPayable = mdblTotalAmountPayable
        End Get
        Set(ByVal Value As Double)
            mdblTotalAmountPayable = Value
        End Set
    End Property

    Public Property ScheduleRefNumber() As String
        Get
            ScheduleRefNumber = mstrScheduleRefNumber
        End Get
        Set(ByVal Value As String)
            mstrScheduleRefNumber = Value
        End Set
    End Property

    Public Property ApproveForPaymentAckID() As Long
        Get
            ApproveForPaymentAckID = mlngApproveForPaymentAckID
        End Get
        Set(ByVal Value As Long)
            mlngApproveForPaymentAckID = Value
        End Set
    End Property

    Public Property DateCreated() As Date
        Get
            DateCreated = mdtmDateCreated
        End Get
        Set(ByVal Value As Date)
            mdtmDateCreated = Value
        End Set
    End Property

End Class
