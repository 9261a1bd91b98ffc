' Holds one message link as a PKReportMessageLink number, FKCompany, FKEmployee and FKUser
' numbers, and a Message string. Each property reads or writes only its own private field, with no
' validation. clsReportMessageLinks creates these objects through its Add method and stores them
' by position or key.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsReportMessageLink")> Public Class clsReportMessageLink
    
    Const mstr_MODULE_NAME As String = "clsReportMessageLink"
    
    Private mlngPKReportMessageLink As Long
    ''' <summary>
    ''' The three FK fields are independent 64-bit Long values. Each reads 0 until set, and no
    ''' property checks that they belong together.
    ''' </summary>
    Private mlngFKCompany As Long
    Private mlngFKEmployee As Long
    Private mlngFKUser As Long
    ''' <summary>
    ''' Nothing until Message is set, not an empty string.
    ''' </summary>
    Private mstrMessage As String
    
    Public Property PKReportMessageLink() As Long
        Get
            
            PKReportMessageLink = mlngPKReportMessageLink
            
        End Get
        Set(ByVal Value As Long)
            
            mlngPKReportMessageLink = Value
            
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
    
    Public Property FKEmployee() As Long
        Get
            
            FKEmployee = mlngFKEmployee
            
        End Get
        Set(ByVal Value As Long)
            
            mlngFKEmployee = Value
            
        End Set
    End Property
    
    Public Property FKUser() As Long
        Get
            
            FKUser = mlngFKUser
            
        End Get
        Set(ByVal Value As Long)
            
            mlngFKUser = Value
            
        End Set
    End Property
    
    Public Property Message() As String
        Get
            
            Message = mstrMessage
            
        End Get
        Set(ByVal Value As String)
            
            mstrMessage = Value
            
        End Set
    End Property
    
End Class
