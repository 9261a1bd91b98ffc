' Holds one record in memory as three independent properties: PKRTIDetails and FKRTILog as 64-bit
' Long numbers, and CompanyNames as a string. Each property reads or writes its own private field
' directly, with no checks. clsRTIDetailss creates these objects in its Add method and keeps them
' by position or key.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsRTIDetails")> Public Class clsRTIDetails
    
    Const mstr_MODULE_NAME As String = "clsRTIDetails"
    
    Private mlngPKRTIDetails As Long
    Private mlngFKRTILog As Long
    ''' <summary>
    ''' Nothing until CompanyNames is set.
    ''' </summary>
    Private mstrCompanyNames As String
    
    Public Property PKRTIDetails() As Long
        Get
            
            PKRTIDetails = mlngPKRTIDetails
            
        End Get
        Set(ByVal Value As Long)
            
            mlngPKRTIDetails = Value
            
        End Set
    End Property
    
    Public Property FKRTILog() As Long
        Get
            
            FKRTILog = mlngFKRTILog
            
        End Get
        Set(ByVal Value As Long)
            
            mlngFKRTILog = Value
            
        End Set
    End Property
    
    Public Property CompanyNames() As String
        Get
            
            CompanyNames = mstrCompanyNames
            
        End Get
        Set(ByVal Value As String)
            
            mstrCompanyNames = Value
            
        End Set
    End Property
    
End Class
