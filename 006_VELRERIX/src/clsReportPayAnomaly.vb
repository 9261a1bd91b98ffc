' Holds one pay anomaly row as properties: Int32 values for PKReportPayAnomaly and FKUser, and
' strings for Employee, StaffNumber, Anomaly, CompanyName, ClientCode and CompNameExtended. Each
' property only reads or writes its own private field, with no checks, trimming or formatting, so
' values come back exactly as stored. clsReportPayAnomalys creates these objects through its Add
' method.
Imports System.Runtime.InteropServices

<ProgId("clsReportPayAnomaly_NET.clsReportPayAnomaly")> Public Class clsReportPayAnomaly
    
    Const mstr_MODULE_NAME As String = "clsReportPayAnomaly"
    
    ''' <summary>
    ''' Int32 here, unlike the 64-bit Long fields in the other classes, so values run only to
    ''' 2,147,483,647. Assigning a larger Long, such as 2,147,483,648, raises an OverflowException
    ''' in the conversion.
    ''' </summary>
    Private mlngPKReportPayAnomaly As Int32
    Private mstrEmployee As String
    ''' <summary>
    ''' StaffNumber is kept as a string, so leading zeros and letters survive, and sorting by it is
    ''' textual: "10" sorts before "9".
    ''' </summary>
    Private mstrStaffNumber As String
    Private mstrAnomaly As String
    Private mstrCompanyName As String
    Private mstrClientCode As String
    Private mlngFKUser As Int32
    ''' <summary>
    ''' CompNameExtended is separate from CompanyName; neither is built from the other, so each must
    ''' be set.
    ''' </summary>
    Private mstrCompNameExtended As String
    
    Public Property PKReportPayAnomaly() As Int32
        Get
            
            PKReportPayAnomaly = mlngPKReportPayAnomaly
            
        End Get
        Set(ByVal Value As Int32)
            
            mlngPKReportPayAnomaly = Value
            
        End Set
    End Property
    
    Public Property CompNameExtended() As String
        Get
            
            CompNameExtended = mstrCompNameExtended
            
        End Get
        Set(ByVal Value As String)
            
            mstrCompNameExtended = Value
            
        End Set
    End Property
    
    Public Property Employee() As String
        Get
            
            Employee = mstrEmployee
            
        End Get
        Set(ByVal Value As String)
            
            mstrEmployee = Value
            
        End Set
    End Property
    
    Public Property StaffNumber() As String
        Get
            
            StaffNumber = mstrStaffNumber
            
        End Get
        Set(ByVal Value As String)
            
            mstrStaffNumber = Value
            
        End Set
    End Property
    
    Public Property Anomaly() As String
        Get
            
            Anomaly = mstrAnomaly
            
        End Get
        Set(ByVal Value As String)
            
            mstrAnomaly = Value
            
        End Set
    End Property
    
    Public Property CompanyName() As String
        Get
            
            CompanyName = mstrCompanyName
            
        End Get
        Set(ByVal Value As String)
            
            mstrCompanyName = Value
            
        End Set
    End Property
    
    Public Property ClientCode() As String
        Get
            
            ClientCode = mstrClientCode
            
        End Get
        Set(ByVal Value As String)
            
            mstrClientCode = Value
            
        End Set
    End Property
    
    Public Property FKUser() As Int32
        Get
            
            FKUser = mlngFKUser
            
        End Get
        Set(ByVal Value As Int32)
            
            mlngFKUser = Value
            
        End Set
    End Property
    
End Class
