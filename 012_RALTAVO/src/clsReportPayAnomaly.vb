''' <summary>
''' Holds one line of a pay anomaly report: an Integer key, an Integer FKUser, and the text values
''' Employee, StaffNumber, Anomaly, CompanyName, ClientCode and CompNameExtended. Each property
''' copies its value straight to or from one private field, with no check, trimming or length limit.
''' clsReportPayAnomalys.Add makes a new instance with all fields at their defaults and hands back
''' the stored object itself, so the caller fills it in after adding it. The ProgId string fixes the
''' name that COM clients use.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportPayAnomaly_NET.clsReportPayAnomaly")> _
Public Class clsReportPayAnomaly

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsReportPayAnomaly"

    '--------------------------------------------------------------------------------
    ' Control the mimimum level of error traping tolerated
    'NOTE: method vary from sub to sub
    '
    ' LEVEL   OPERATION                     SEVERITY    NOTES
    '   0   Abnormal error with impact to    Severe    Report error to software author
    '       critical part of the product.
    '
    '   1   A non-critical function failed.  Medium    Failure should not stop
    ' Notify the user of non-critical error.
    '--------------------------------------------------------------------------------
    ' TEMPLATE_INFO_TYPE="BusinessLogicError"

    '**********************************************************************************
    '   COMMENTS:   Business Logic information
    '
    '**********************************************************************************

    '--------------------------------------------------------------------------------
    'DECARATION
    '--------------------------------------------------------------------------------
    'local variable(s) to hold property value(s)
    Private mlngPKReportPayAnomaly As Integer
    ''' <summary>
    ''' Every String field starts as Nothing until it is set; reading one early gives Nothing, which
    ''' equals "" under the VB = operator but throws if a member such as Length is called on it.
    ''' </summary>
    Private mstrEmployee As String
    Private mstrStaffNumber As String
    Private mstrAnomaly As String
    Private mstrCompanyName As String
    Private mstrClientCode As String
    ''' <summary>
    ''' Despite the lng prefix, this field and the key field are Integer, which is 32-bit, so values
    ''' above 2,147,483,647 do not fit, unlike the Long keys in clsReportIRRemittance.
    ''' </summary>
    Private mlngFKUser As Integer
    ''' <summary>
    ''' CompNameExtended is held apart from CompanyName, and neither is built from the other, so
    ''' both must be set wherever both are read.
    ''' </summary>
    Private mstrCompNameExtended As String
    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public Property PKReportPayAnomaly() As Integer
        Get
            PKReportPayAnomaly = mlngPKReportPayAnomaly
        End Get
        Set(ByVal plngPKReportPayAnomaly As Integer)
            mlngPKReportPayAnomaly = plngPKReportPayAnomaly
        End Set
    End Property
    Public Property CompNameExtended() As String
        Get
            CompNameExtended = mstrCompNameExtended
        End Get
        Set(ByVal pstrCompNameExtended As String)
            mstrCompNameExtended = pstrCompNameExtended
        End Set
    End Property
    Public Property Employee() As String
        Get
            Employee = mstrEmployee
        End Get
        Set(ByVal pstrEmployee As String)
            mstrEmployee = pstrEmployee
        End Set
    End Property
    Public Property StaffNumber() As String
        Get
            StaffNumber = mstrStaffNumber
        End Get
        Set(ByVal pstrStaffNumber As String)
            mstrStaffNumber = pstrStaffNumber
        End Set
    End Property
    Public Property Anomaly() As String
        Get
            Anomaly = mstrAnomaly
        End Get
        Set(ByVal pstrAnomaly As String)
            mstrAnomaly = pstrAnomaly
        End Set
    End Property
    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(ByVal pstrCompanyName As String)
            mstrCompanyName = pstrCompanyName
        End Set
    End Property
    Public Property ClientCode() As String
        Get
            ClientCode = mstrClientCode
        End Get
        Set(ByVal pstrClientCode As String)
            mstrClientCode = pstrClientCode
        End Set
    End Property
    Public Property FKUser() As Integer
        Get
            FKUser = mlngFKUser
        End Get
        Set(ByVal plngFKUser As Integer)
            mlngFKUser = plngFKUser
        End Set
    End Property
End Class
