' Shows a report in a local-mode report viewer, filled from the first table of a supplied DataSet.
' Callers must set the title, report name, query name, dataset, report ID and page values before
' the form loads, because the Load handler reads them straight away. When the user prints from the
' viewer, its own print is cancelled and the job goes to shared margin and report-running routines
' with the stored page values, unless the PDF printer flag is set. Closing the form resets the
' thread culture to a day-first date format.
Imports Microsoft.Reporting.WinForms
Imports System.Globalization

Public Class frmSSRSViewer

    Private mstrReportTitle As String
    Private mstrReportName As String
    Private mstrQueryName As String
    ''' <summary>
    ''' Only Tables(0) is bound. If this is Nothing at load, the error handler in LoadReport shows
    ''' the message instead of a report.
    ''' </summary>
    Private mdsDatset As DataSet
    ''' <summary>
    ''' Starts False so that the first RenderingComplete switches the viewer to print layout. It is
    ''' then set True so the switch happens only once.
    ''' </summary>
    Private mblnSetPrintLayout As Boolean
    Private mlngReportID As Long
    ''' <summary>
    ''' The four page values stay strings and are passed unchanged to AdjustSSRSMargins and
    ''' RunSSRSReport when printing.
    ''' </summary>
    Dim mstrPageWidth As String
    Dim mstrPageHeight As String
    Dim mstrPageTop As String
    Dim mstrPageLeft As String

    Public Property PageLeft() As String
        Get
            Return mstrPageLeft
        End Get
        Set(value As String)
            mstrPageLeft = value
        End Set
    End Property

    Public Property PageTop() As String
        Get
            Return mstrPageTop
        End Get
        Set(ByVal value As String)
            mstrPageTop = value
        End Set
    End Property

    Public Property PageHeight() As String
        Get
            Return mstrPageHeight
        End Get
        Set(ByVal value As String)
            mstrPageHeight = value
        End Set
    End Property

    Public Property PageWidth() As String
        Get
            Return mstrPageWidth
        End Get
        Set(ByVal value As String)
            mstrPageWidth = value
        End Set
    End Property

    Public Property ReportID() As Long
        Get
            Return mlngReportID
        End Get
        Set(ByVal value As Long)
            mlngReportID = value
        End Set
    End Property

    Public Property SetPrintLayout() As Boolean
        Get
            Return mblnSetPrintLayout
        End Get
        Set(ByVal value As Boolean)
            mblnSetPrintLayout = value
        End Set
    End Property

    Public Property dsDatset() As DataSet
        Get
            Return mdsDatset
        End Get
        Set(ByVal value As DataSet)
            mdsDatset = value
        End Set
    End Property

    Public Property ReportTitle() As String
        Get
            Return mstrReportTitle
        End Get
        Set(ByVal value As String)
            mstrReportTitle = value
        End Set
    End Property

    Public Property ReportName() As String
        Get
            Return mstrReportName
        End Get
        Set(ByVal value As String)
            mstrReportName = value
        End Set
    End Property

    Public Property QueryName() As String
        Get
            Return mstrQueryName
        End Get
        Set(ByVal value As String)
            mstrQueryName = value
        End Set
    End Property

    Private Sub frmSSRSViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' This affects date formatting for all code that runs on this thread after the form
        ' closes. Both the long and short patterns are set to the same day-first format.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-GB")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.DateSeparator = "/"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.LongDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"

    End Sub

    Private Sub frmSSRSViewer_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F1 opens help for this form through ShowHelp.
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If

    End Sub

    Private Sub frmSSRSViewer_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub

    Private Sub frmSSRSViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadReport()
    End Sub
    Private Sub LoadReport()
        Dim rds As ReportDataSource

        On Error GoTo ErrLabel

        ' ReportViewer2 is used in Handles clauses, so assigning a new instance moves the Print
        ' and RenderingComplete handlers to it.
        ReportViewer2 = New ReportViewer

        ReportViewer2.Dock = DockStyle.Fill
        Text = ReportTitle
        ' The size is fixed and does not depend on PageWidth or PageHeight.
        ClientSize = New System.Drawing.Size(700, 900)

        ReportViewer2.ProcessingMode = ProcessingMode.Local
        ' No separator is added, so ReportName must begin with the dot; ".rptX.rdlc" gives
        ' "NORSAVEL.rptX.rdlc".
        ReportViewer2.LocalReport.ReportEmbeddedResource = "NORSAVEL" & ReportName


        rds = New ReportDataSource
        ' The name must match the dataset name declared in the report definition, or the report
        ' cannot find its data.
        rds.Name = QueryName
        rds.Value = mdsDatset.Tables(0)
        ReportViewer2.LocalReport.DataSources.Add(rds)

        ' Parameters for ReportID are filled before the viewer is added and refreshed.
        SetSSRSParams(ReportViewer2.LocalReport, ReportID)
        Me.Controls.Add(ReportViewer2)

        ReportViewer2.RefreshReport()

        Exit Sub
' A failure at any step shows the description and number. The form still opens, possibly without
' the viewer added.
ErrLabel:
        MsgBox(Err.Description & "  " & Err.Number)
    End Sub

    Private Sub ReportViewer2_Print1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ReportViewer2.Print
        On Error GoTo ErrLabel
        ' Returning here leaves e.Cancel False, so the viewer's own print goes ahead.
        If gObjReportValues.eDocPrinterPDFPro Then
            Exit Sub
        End If

        gObjReportValues.PrintPreview = False
        AdjustSSRSMargins(ReportID, PageLeft, PageTop)
        ' The report is run again through the shared routine using this form's stored values.
        RunSSRSReport(ReportTitle, ReportName, QueryName, PageWidth, PageHeight, PageTop, PageLeft, ReportID)
        ' Cancelling stops the viewer's own print. An error before this line jumps past it, so the
        ' built-in print still runs.
        e.Cancel = True
        Exit Sub

ErrLabel:
        MsgBox(Err.Description & "  " & Err.Number)
    End Sub

    Private Sub ReportViewer2_RenderingComplete(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.RenderingCompleteEventArgs) Handles ReportViewer2.RenderingComplete
        If SetPrintLayout = False Then
            ReportViewer2.SetDisplayMode(DisplayMode.PrintLayout)
            SetPrintLayout = True
        End If
    End Sub


    Private Sub frmSSRSViewer_Load_1(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
