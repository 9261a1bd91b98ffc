''' <summary>
''' Carries seven values (a response type, NI number, staff number, start and end dates, employee ID
''' and payroll status) as get/set properties that store and return each value unchanged.
''' </summary>
Public Class clsImportExportParameter

#Region "Private Constants"
    Private Const mstr_MODULE_NAME As String = "clsImportExportParameter"
#End Region

#Region "Private Variables"
    ''' <summary>
    ''' The Integer fields start at 0, so a ResponseType or EmployeeID of 0 looks the same as one
    ''' never set.
    ''' </summary>
    Private mlngResponseType As Integer
    ''' <summary>
    ''' The String fields start as Nothing until assigned, so readers of NINumber, StaffNumber or
    ''' PayrollStatus should allow for Nothing.
    ''' </summary>
    Private mstrNINumber As String
    ''' <summary>
    ''' The two dates are stored separately; nothing here requires EndDate to fall on or after
    ''' StartDate.
    ''' </summary>
    Private mdtmStartDate As Date
    Private mdtmEndDate As Date
    Private mlngEmployeeID As Integer
    Private mstrStaffNumber As String
    Private mstrPayrollStatus As String
#End Region

#Region "Public Properties"

    Public Property ResponseType() As Integer
        Get
            Return mlngResponseType
        End Get
        Set(ByVal Value As Integer)
            mlngResponseType = Value
        End Set
    End Property

    Public Property NINumber() As String
        Get
            Return mstrNINumber
        End Get
        Set(ByVal Value As String)
            mstrNINumber = Value
        End Set
    End Property

    Public Property StaffNumber() As String
        Get
            Return mstrStaffNumber
        End Get
        Set(ByVal Value As String)
            mstrStaffNumber = Value
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            Return mdtmStartDate
        End Get
        Set(ByVal Value As Date)
            mdtmStartDate = Value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return mdtmEndDate
        End Get
        Set(ByVal Value As Date)
            mdtmEndDate = Value
        End Set
    End Property

    Public Property EmployeeID() As Integer
        Get
            Return mlngEmployeeID
        End Get
        Set(ByVal Value As Integer)
            mlngEmployeeID = Value
        End Set
    End Property

    ''' <summary>
    ''' PayrollStatus accepts any string, including Nothing or empty, with no trimming or check on
    ''' its form.
    ''' </summary>
    Public Property PayrollStatus() As String
        Get
            Return mstrPayrollStatus
        End Get
        Set(ByVal Value As String)
            mstrPayrollStatus = Value
        End Set
    End Property

#End Region
End Class
