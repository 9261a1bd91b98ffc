' Holds one error log entry: PKErrorLog, ErrorDate, UserName, ErrorNumber, ErrorDescription and
' ErrorSource. Each property stores and returns its private field unchanged, with no checks.
' clsErrorLogs.Add creates the instances, and callers fill in every field themselves.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsErrorLog_NET.clsErrorLog")> Public Class clsErrorLog
	
	Private Const mstr_MODULE_NAME As String = "clsErrorLog"
	
	'local copy
	
	Private mlngPKErrorLog As Integer
	
	''' <summary>
	''' An unset ErrorDate reads as Date's default minimum value, not the current time; nothing here
	''' stamps it.
	''' </summary>
	Private mdtmErrorDate As Date
	
	Private mstrUserName As String
	
	''' <summary>
	''' ErrorNumber is a 32-bit Integer, the same type as Err.Number, so an Err number copies in
	''' without conversion.
	''' </summary>
	Private mlngErrorNumber As Integer
	
	Private mstrErrorDescription As String
	
	''' <summary>
	''' ErrorSource and the other String fields are Nothing until set.
	''' </summary>
	Private mstrErrorSource As String
	
	
	Public Property PKErrorLog() As Integer
        Get
            PKErrorLog = mlngPKErrorLog
        End Get
        Set(ByVal Value As Integer)
            mlngPKErrorLog = Value
        End Set
	End Property
	
	
	Public Property ErrorDate() As Date
        Get
            ErrorDate = mdtmErrorDate
        End Get
        Set(ByVal Value As Date)
            mdtmErrorDate = Value
        End Set
	End Property
	
	
	Public Property UserName() As String
        Get
            UserName = mstrUserName
        End Get
        Set(ByVal Value As String)
            mstrUserName = Value
        End Set
	End Property
	
	
	Public Property ErrorNumber() As Integer
        Get
            ErrorNumber = mlngErrorNumber
        End Get
        Set(ByVal Value As Integer)
            mlngErrorNumber = Value
        End Set
	End Property
	
	
	Public Property ErrorDescription() As String
        Get
            ErrorDescription = mstrErrorDescription
        End Get
        Set(ByVal Value As String)
            mstrErrorDescription = Value
        End Set
	End Property
	
	
	Public Property ErrorSource() As String
        Get
            ErrorSource = mstrErrorSource
        End Get
        Set(ByVal Value As String)
            mstrErrorSource = Value
        End Set
	End Property
End Class
