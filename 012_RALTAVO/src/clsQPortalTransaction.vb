' Holds one portal transaction record in memory: a Long key, two Long coded values,
' enmWebAPIMethod and enmTransactionLocation, and four strings for status, token, error code and
' error message. Each property just stores and returns its own private field with no checking or
' conversion.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsQPortalTransaction")> _
Public Class clsQPortalTransaction

' Class to hold the properties of a standard object, plus get and set methods

    ' The name of this module
    Private Const mstr_MODULE_NAME As String = "clsQPortalTransaction"
     
    ' Member Properties
    Private mlngPKQPortalTransaction As Long
    ''' <summary>
    ''' The enm-prefixed fields are 64-bit Long values and start at 0; any value is accepted, as
    ''' nothing here limits them to a set list.
    ''' </summary>
    Private mlngenmWebAPIMethod As Long
    ''' <summary>
    ''' Status is free text stored as given and holds Nothing until set.
    ''' </summary>
    Private mstrStatus As String
    ''' <summary>
    ''' Token is kept as ordinary text for the life of the object and returned exactly as set.
    ''' </summary>
    Private mstrToken As String
    ''' <summary>
    ''' ErrorCode and ErrorMessage are separate fields; setting one leaves the other as it was, so
    ''' an earlier value stays unless each is set.
    ''' </summary>
    Private mstrErrorCode As String
    Private mstrErrorMessage As String
    Private mlngenmTransactionLocation As Long
     
    ' Properties - Get & Set
    ' Pk QPortalTransaction
    Public Property PKQPortalTransaction() As Long
        Get
            PKQPortalTransaction = mlngPKQPortalTransaction
        End Get
        Set(ByVal Value As Long)
            mlngPKQPortalTransaction = Value
        End Set
    End Property
     
    ' Web API Method
    Public Property enmWebAPIMethod() As Long
        Get
            enmWebAPIMethod = mlngenmWebAPIMethod
        End Get
        Set(ByVal Value As Long)
            mlngenmWebAPIMethod = Value
        End Set
    End Property
     
    ' Member Status
    Public Property Status() As String
        Get
            Status = mstrStatus
        End Get
        Set(ByVal Value As String)
            mstrStatus = Value
        End Set
    End Property
     
    ' Credential Token
    Public Property Token() As String
        Get
            Token = mstrToken
        End Get
        Set(ByVal Value As String)
            mstrToken = Value
        End Set
    End Property
     
    ' Error Code
    Public Property ErrorCode() As String
        Get
            ErrorCode = mstrErrorCode
        End Get
        Set(ByVal Value As String)
            mstrErrorCode = Value
        End Set
    End Property
     
    ' Error Message
    Public Property ErrorMessage() As String
        Get
            ErrorMessage = mstrErrorMessage
        End Get
        Set(ByVal Value As String)
            mstrErrorMessage = Value
        End Set
    End Property
     
    ' RESTfull ID Transaction Location
    Public Property enmTransactionLocation() As Long
        Get
            enmTransactionLocation = mlngenmTransactionLocation
        End Get
        Set(ByVal Value As Long)
            mlngenmTransactionLocation = Value
        End Set
    End Property
     
End Class
