Option Strict Off
Option Explicit On

''' <summary>
''' Holds a set of lookup values for a caller; each property only reads or writes its own private
''' field, with no checks or conversion.
''' </summary>
Public Class clsImportExportParameter

    Private Const mstr_MODULE_NAME As String = "clsImportExportParameter"

    ''' <summary>
    ''' Until assigned, the integer fields hold 0, the string fields hold Nothing and the dates hold
    ''' Date.MinValue, so a reader cannot tell an unset value from one set to these defaults.
    ''' </summary>
    Private mlngResponseType As Integer
    Private mstrNINumber As String
    Private mdtmStartDate As Date
    Private mdtmEndDate As Date
    Private mlngEmployeeID As Integer
    Private mstrStaffNumber As String
    Private mstrPayrollStatus As String

#Region " Properties "

    Public Property ResponseType() As Integer
        Get
            Return mlngResponseType
        End Get
        Set(ByVal value As Integer)
            mlngResponseType = value
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as given, so any trimming, casing or format check must happen before
    ''' assignment.
    ''' </summary>
    Public Property NINumber() As String
        Get
            Return mstrNINumber
        End Get
        Set(ByVal value As String)
            mstrNINumber = value
        End Set
    End Property

    Public Property StaffNumber() As String
        Get
            Return mstrStaffNumber
        End Get
        Set(ByVal value As String)
            mstrStaffNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing ties StartDate to EndDate, so a start later than the end is kept as is.
    ''' </summary>
    Public Property StartDate() As Date
        Get
            Return mdtmStartDate
        End Get
        Set(ByVal value As Date)
            mdtmStartDate = value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return mdtmEndDate
        End Get
        Set(ByVal value As Date)
            mdtmEndDate = value
        End Set
    End Property

    Public Property EmployeeID() As Integer
        Get
            Return mlngEmployeeID
        End Get
        Set(ByVal value As Integer)
            mlngEmployeeID = value
        End Set
    End Property

    Public Property PayrollStatus() As String
        Get
            Return mstrPayrollStatus
        End Get
        Set(ByVal value As String)
            mstrPayrollStatus = value
        End Set
    End Property

#End Region

End Class
