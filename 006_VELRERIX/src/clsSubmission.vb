' Holds one submission record as plain data: its key, a company link, a scheduled date and time,
' and a file name. Each property reads or writes its field with no checks. clsSubmissions.Add
' creates instances in its collection and returns them for the caller to fill.
Imports System.Runtime.InteropServices
<ProgId("clsSubmission_NET.clsSubmission")>
Public Class clsSubmission

    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Class Constants "

    Private Const mstr_MODULE_NAME As String = "clsSubmission"

#End Region

#Region " Member variables "

    Private mlngPKSubmission As Integer
    Private mlngFKCompany As Integer
    ''' <summary>
    ''' Reads as Date.MinValue until set, so an unscheduled submission looks the same as one set to
    ''' that value.
    ''' </summary>
    Private mdtmFBIScheduleDateTime As Date
    ''' <summary>
    ''' Stored as given; no path or extension check is made.
    ''' </summary>
    Private mstrEOYFileName As String

#End Region 'Member variables

#Region " Class Methods "


#End Region 'Class Methods

#Region " Class Properties "

    Public Property PKSubmission() As Integer
        Get
            PKSubmission = mlngPKSubmission
        End Get
        Set(lngNewValue As Integer)
            mlngPKSubmission = lngNewValue
        End Set
    End Property

    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(lngNewValue As Integer)
            mlngFKCompany = lngNewValue
        End Set
    End Property

    Public Property FBIScheduleDateTime() As Date
        Get
            FBIScheduleDateTime = mdtmFBIScheduleDateTime
        End Get
        Set(dtmNewValue As Date)
            mdtmFBIScheduleDateTime = dtmNewValue
        End Set
    End Property

    Public Property EOYFileName() As String
        Get
            EOYFileName = mstrEOYFileName
        End Get
        Set(strNewValue As String)
            mstrEOYFileName = strNewValue
        End Set
    End Property

#End Region 'class properties

End Class
