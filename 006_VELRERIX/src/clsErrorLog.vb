''' <summary>
''' One error log entry. Every property passes its value through unchanged. ErrorDate is
''' Date.MinValue and the strings are Nothing until they are assigned.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsErrorLog_NET.clsErrorLog")> Public Class clsErrorLog

    'local constant(s)
    Private Const mstr_MODULE_NAME As String = "clsErrorLog"

    'local variable(s) to hold property value(s)
    Private mlngPKErrorLog As Integer
    ''' <summary>
    ''' A Date with no time-zone information; it holds whatever the caller supplies, and nothing
    ''' here stamps the current time.
    ''' </summary>
    Private mdtmErrorDate As Date
    Private mstrUserName As String
    ''' <summary>
    ''' Integer, the same type as Err.Number, so an error number can be copied in without
    ''' conversion.
    ''' </summary>
    Private mlngErrorNumber As Integer
    Private mstrErrorDescription As String
    ''' <summary>
    ''' Free text with no length limit applied here. Any truncation has to happen wherever the entry
    ''' is stored.
    ''' </summary>
    Private mstrErrorSource As String

    Public Property PKErrorLog() As Integer
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            PKErrorLog = mlngPKErrorLog
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Integer)
            mlngPKErrorLog = Value
        End Set
    End Property
    Public Property ErrorDate() As Date
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            ErrorDate = mdtmErrorDate
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Date)
            mdtmErrorDate = Value
        End Set
    End Property
    Public Property UserName() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            UserName = mstrUserName
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrUserName = Value
        End Set
    End Property
    Public Property ErrorNumber() As Integer
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            ErrorNumber = mlngErrorNumber
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Integer)
            mlngErrorNumber = Value
        End Set
    End Property
    Public Property ErrorDescription() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            ErrorDescription = mstrErrorDescription
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrErrorDescription = Value
        End Set
    End Property
    Public Property ErrorSource() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            ErrorSource = mstrErrorSource
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrErrorSource = Value
        End Set
    End Property

End Class
