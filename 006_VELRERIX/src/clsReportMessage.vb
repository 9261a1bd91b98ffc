' Holds one message record as four independent properties: a PKReportMessage number, a
' MessageTypeEnum number, a MessageName and the MessageWithPlaceHolders text. Each property passes
' its value straight to and from its private field. clsReportMessages creates these objects
' through its Add method.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsReportMessage")> Public Class clsReportMessage
    
    Const mstr_MODULE_NAME As String = "clsReportMessage"
    
    Private mlngPKReportMessage As Long
    ''' <summary>
    ''' A plain Long, not an Enum type, so any whole number is accepted and nothing checks it
    ''' against a defined set.
    ''' </summary>
    Private mlngMessageTypeEnum As Long
    Private mstrMessageName As String
    ''' <summary>
    ''' Stored as given; nothing in this class fills in or checks the placeholders in it.
    ''' </summary>
    Private mstrMessageWithPlaceHolders As String
    
    Public Property PKReportMessage() As Long
        Get
            
            PKReportMessage = mlngPKReportMessage
            
        End Get
        Set(ByVal Value As Long)
            
            mlngPKReportMessage = Value
            
        End Set
    End Property
    
    Public Property MessageTypeEnum() As Long
        Get
            
            MessageTypeEnum = mlngMessageTypeEnum
            
        End Get
        Set(ByVal Value As Long)
            
            mlngMessageTypeEnum = Value
            
        End Set
    End Property
    
    Public Property MessageName() As String
        Get
            
            MessageName = mstrMessageName
            
        End Get
        Set(ByVal Value As String)
            
            mstrMessageName = Value
            
        End Set
    End Property
    
    Public Property MessageWithPlaceHolders() As String
        Get
            
            MessageWithPlaceHolders = mstrMessageWithPlaceHolders
            
        End Get
        Set(ByVal Value As String)
            
            mstrMessageWithPlaceHolders = Value
            
        End Set
    End Property
    
End Class
