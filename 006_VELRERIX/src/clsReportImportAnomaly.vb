''' <summary>
''' Stores one record as seven properties: Integer keys and counters plus three strings, each read
''' and written through its own private field with no checks or conversion. The Integers read 0 and
''' the strings read Nothing until set. The ProgId attribute names the class for COM callers.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportImportAnomaly_NET.clsReportImportAnomaly")>
Public Class clsReportImportAnomaly

	Const mstr_MODULE_NAME As String = "clsReportImportAnomaly"

    Private mlngPKReportImportAnomaly As Integer
    ''' <summary>
    ''' BatchCode and SequenceNumber are Integer, so values are limited to the 32-bit range, and
    ''' assigning a larger Long raises an overflow on conversion.
    ''' </summary>
    Private mlngBatchCode As Integer
    Private mlngSequenceNumber As Integer
    Private mstrEmployee As String
    Private mstrStaffNumber As String
    ''' <summary>
    ''' The anomaly text is stored as given, with no length limit or trimming applied here.
    ''' </summary>
    Private mstrAnomaly As String
    Private mlngFKUser As Integer

    Public Property PKReportImportAnomaly() As Integer
        Get
            PKReportImportAnomaly = mlngPKReportImportAnomaly
        End Get
        Set(ByVal lngValue As Integer)
            mlngPKReportImportAnomaly = lngValue
        End Set
    End Property

    Public Property BatchCode() As Integer
        Get
            BatchCode = mlngBatchCode
        End Get
        Set(ByVal lngValue As Integer)
            mlngBatchCode = lngValue
        End Set
    End Property

    Public Property SequenceNumber() As Integer
        Get
            SequenceNumber = mlngSequenceNumber
        End Get
        Set(ByVal lngValue As Integer)
            mlngSequenceNumber = lngValue
        End Set
    End Property

    Public Property Employee() As String
        Get
            Employee = mstrEmployee
        End Get
        Set(ByVal strValue As String)
            mstrEmployee = strValue
        End Set
    End Property

    Public Property StaffNumber() As String
        Get
            StaffNumber = mstrStaffNumber
        End Get
        Set(ByVal strValue As String)
            mstrStaffNumber = strValue
        End Set
    End Property

    Public Property Anomaly() As String
        Get
            Anomaly = mstrAnomaly
        End Get
        Set(ByVal strValue As String)
            mstrAnomaly = strValue
        End Set
    End Property

    Public Property FKUser() As Integer
        Get
            FKUser = mlngFKUser
        End Get
        Set(ByVal lngValue As Integer)
            mlngFKUser = lngValue
        End Set
    End Property
End Class
