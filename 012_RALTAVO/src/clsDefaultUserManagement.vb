' Holds a set of user permission and display flags as Boolean read/write properties, plus an
' Integer key. No logic links them: each flag is stored and returned exactly as set. Instances are
' created through clsDefaultUserManagements.Add and filled in by the caller.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsDefaultUserManagement_NET.clsDefaultUserManagement")> Public Class clsDefaultUserManagement
	Private Const mstr_MODULE_NAME As String = "clsDefaultUserManagement"
	
	'local variable(s) to hold property values
	
    Private mlngPKDefaultUserManagement As Integer
    ''' <summary>
    ''' PKDefaultUserManagement is 0 until assigned. A 0 here can mean either that the caller never
    ''' set it or that it was set to 0; the class cannot tell which.
    ''' </summary>
    Public Property PKDefaultUserManagement() As Integer
        Get
            PKDefaultUserManagement = mlngPKDefaultUserManagement
        End Get
        Set(ByVal Value As Integer)
            mlngPKDefaultUserManagement = Value
        End Set
    End Property
    ''' <summary>
    ''' Every Boolean field starts as False, so a new instance has all flags off until the caller
    ''' sets them one by one.
    ''' </summary>
    Private mblnChangeEmployee As Boolean
    ''' <summary>
    ''' ChangeEmployee, DeleteEmployee and ViewEmployee are independent. Setting ChangeEmployee or
    ''' DeleteEmployee to True does not set ViewEmployee, so any rule linking them must be kept by
    ''' the caller.
    ''' </summary>
    Public Property ChangeEmployee() As Boolean
        Get
            ChangeEmployee = mblnChangeEmployee
        End Get
        Set(ByVal Value As Boolean)
            mblnChangeEmployee = Value
        End Set
    End Property
    Private mblnDeleteEmployee As Boolean
    Public Property DeleteEmployee() As Boolean
        Get
            DeleteEmployee = mblnDeleteEmployee
        End Get
        Set(ByVal Value As Boolean)
            mblnDeleteEmployee = Value
        End Set
    End Property
    Private mblnViewEmployee As Boolean
    Public Property ViewEmployee() As Boolean
        Get
            ViewEmployee = mblnViewEmployee
        End Get
        Set(ByVal Value As Boolean)
            mblnViewEmployee = Value
        End Set
    End Property
    Private mblnBackProcessEmployee As Boolean
    Public Property BackProcessEmployee() As Boolean
        Get
            BackProcessEmployee = mblnBackProcessEmployee
        End Get
        Set(ByVal Value As Boolean)
            mblnBackProcessEmployee = Value
        End Set
    End Property
    Private mblnViewCompany As Boolean
    Public Property ViewCompany() As Boolean
        Get
            ViewCompany = mblnViewCompany
        End Get
        Set(ByVal Value As Boolean)
            mblnViewCompany = Value
        End Set
    End Property
    ''' <summary>
    ''' ChangeCompany is stored without regard to ViewCompany or CreateCompanies; none of these
    ''' setters touches another field.
    ''' </summary>
    Private mblnChangeCompany As Boolean
    Public Property ChangeCompany() As Boolean
        Get
            ChangeCompany = mblnChangeCompany
        End Get
        Set(ByVal Value As Boolean)
            mblnChangeCompany = Value
        End Set
    End Property
    Private mblnFBI As Boolean
    Public Property FBI() As Boolean
        Get
            FBI = mblnFBI
        End Get
        Set(ByVal Value As Boolean)
            mblnFBI = Value
        End Set
    End Property
    ''' <summary>
    ''' Supervisor does not imply or switch on any other flag; each property must be set on its own.
    ''' </summary>
    Private mblnSupervisor As Boolean
    Public Property Supervisor() As Boolean
        Get
            Supervisor = mblnSupervisor
        End Get
        Set(ByVal Value As Boolean)
            mblnSupervisor = Value
        End Set
    End Property
    Private mblnAllowPayrollMode As Boolean
    Public Property AllowPayrollMode() As Boolean
        Get
            AllowPayrollMode = mblnAllowPayrollMode
        End Get
        Set(ByVal Value As Boolean)
            mblnAllowPayrollMode = Value
        End Set
    End Property
    Private mblnShowReportSelection As Boolean
    Public Property ShowReportSelection() As Boolean
        Get
            ShowReportSelection = mblnShowReportSelection
        End Get
        Set(ByVal Value As Boolean)
            mblnShowReportSelection = Value
        End Set
    End Property
    Private mblnCreateCompanies As Boolean
    Public Property CreateCompanies() As Boolean
        Get
            CreateCompanies = mblnCreateCompanies
        End Get
        Set(ByVal Value As Boolean)
            mblnCreateCompanies = Value
        End Set
    End Property
    ''' <summary>
    ''' BackupAllowed, like AllowPayrollMode and ShowReportSelection, has no side effects in its
    ''' setter, so assigning it changes only its own stored value.
    ''' </summary>
    Private mblnBackupAllowed As Boolean
    Public Property BackupAllowed() As Boolean
        Get
            BackupAllowed = mblnBackupAllowed
        End Get
        Set(ByVal Value As Boolean)
            mblnBackupAllowed = Value
        End Set
    End Property
    Private mblnHideBulletinMsg As Boolean
    Public Property HideBulletinMsg() As Boolean
        Get
            HideBulletinMsg = mblnHideBulletinMsg
        End Get
        Set(ByVal Value As Boolean)
            mblnHideBulletinMsg = Value
        End Set
    End Property
End Class
