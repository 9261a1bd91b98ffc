' Shows a local report in a ReportViewer, built on load from the title, embedded report name, data
' source name, dataset, report ID and page settings the caller sets through the properties. When
' the user prints, a separate report run through RunSSRSReport replaces the viewer's own print,
' unless gObjReportValues.eDocPrinterPDFPro is set. The viewer's Load event switches a fixed list
' of report IDs to print layout once, and the SetPrintLayout flag records that this has happened.
' Closing the form resets the thread's culture to en-GB with a dd/MM/yyyy date format.
Imports Microsoft.Reporting.WinForms
Imports BRASAVEL
Imports DORVAVO
Imports GalneRen1718.Enumerations
Imports GalneRen1718.gIEnumerations

Public Class frmSSRSViewer

    Private mstrReportTitle As String
    Private mstrReportName As String
    Private mstrQueryName As String
    ''' <summary>
    ''' Only the first table of this dataset is bound to the report, under the name held in
    ''' QueryName.
    ''' </summary>
    Private mdsDatset As DataSet
    ''' <summary>
    ''' Becomes True once print layout has been applied, so the Load handler switches display mode
    ''' only once per form.
    ''' </summary>
    Private mblnSetPrintLayout As Boolean
    Private mlngReportID As Long
    ''' <summary>
    ''' Page size and margins stay strings and are passed unchanged to AdjustSSRSMargins and
    ''' RunSSRSReport.
    ''' </summary>
    Private mstrPageWidth As String
    Private mstrPageHeight As String
    Private mstrPageTop As String
    Private mstrPageLeft As String

#Region "Properties"
    Public Property PageLeft() As String

        Get

            Return mstrPageLeft

        End Get

        Set(ByVal Value As String)

            mstrPageLeft = Value

        End Set

    End Property

    Public Property PageTop() As String

        Get

            Return mstrPageTop

        End Get

        Set(ByVal Value As String)

            mstrPageTop = Value

        End Set

    End Property

    Public Property PageHeight() As String

        Get

            Return mstrPageHeight

        End Get

        Set(ByVal Value As String)

            mstrPageHeight = Value

        End Set

    End Property

    Public Property PageWidth() As String

        Get

            Return mstrPageWidth

        End Get

        Set(ByVal Value As String)

            mstrPageWidth = Value

        End Set

    End Property

    Public Property ReportID() As Long

        Get

            Return mlngReportID

        End Get

        Set(ByVal Value As Long)

            mlngReportID = Value

        End Set

    End Property

    Public Property SetPrintLayout() As Boolean

        Get

            Return mblnSetPrintLayout

        End Get

        Set(ByVal Value As Boolean)

            mblnSetPrintLayout = Value

        End Set

    End Property

    Public Property dsDatset() As DataSet

        Get

            Return mdsDatset

        End Get

        Set(ByVal value As dataset)

            mdsDatset = value

        End Set

    End Property

    Public Property ReportTitle() As String

        Get

            Return Me.mstrReportTitle

        End Get

        Set(ByVal value As String)

            Me.mstrReportTitle = value

        End Set

    End Property

    Public Property ReportName() As String

        Get

            Return Me.mstrReportName

        End Get

        Set(ByVal value As String)

            Me.mstrReportName = value

        End Set

    End Property
    Public Property QueryName() As String

        Get

            Return Me.mstrQueryName

        End Get

        Set(ByVal value As String)

            Me.mstrQueryName = value

        End Set

    End Property


#End Region

    Private Sub frmSSRSViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

    End Sub

    Private Sub frmSSRSViewer_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs)

    End Sub


    'Set the region information date format
    Private Sub frmSSRSViewer_FormClosed1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Changes the calling thread's culture, not just this form's. Any date formatted or parsed
        ' on that thread after the viewer closes uses day-first order, and the long pattern is
        ' forced to the same numeric form as the short one.
        With System.Threading.Thread.CurrentThread
            .CurrentCulture = New System.Globalization.CultureInfo("en-GB")
            .CurrentCulture.DateTimeFormat.DateSeparator = "/"
            .CurrentCulture.DateTimeFormat.LongDatePattern = "dd/MM/yyyy"
            .CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        End With

    End Sub

    Private Sub frmSSRSViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call LoadReport()

    End Sub
    Private Sub LoadReport()
        'Sets the local report that will be run
        'Set the correct data report query to the datasource
        'And run the report

        On Error GoTo L0


        Dim objDatasource As ReportDataSource

        ' Assigning a new instance to the event-wired field moves the Print and Load handlers onto
        ' this viewer, because VB rewires Handles clauses when a WithEvents field is reassigned.
        ReportViewer2 = New ReportViewer

        ReportViewer2.Dock = DockStyle.Fill


        Me.Text = ReportTitle

        Me.ClientSize = New System.Drawing.Size(700, 900)

        ReportViewer2.ProcessingMode() = ProcessingMode.Local

        ' These checks read the shared gObjReportValues.ReportId, while SetSSRSParams below
        ' receives this form's own ReportID, so the two must agree for both to apply.
        If gObjReportValues.ReportId = 186 Or gObjReportValues.ReportId = 199 Then

            ReportViewer2.LocalReport.EnableExternalImages = True

        End If
        ' No separator is inserted, so ReportName must begin with the rest of the resource path
        ' after the project prefix.
        ReportViewer2.LocalReport.ReportEmbeddedResource = ("EvlaLio" & Me.ReportName)

        objDatasource = New ReportDataSource
        objDatasource.Name = Me.QueryName

        ' If the dataset was never set or has no tables, this raises an error that jumps to L0,
        ' and the user sees only a message box with an empty viewer.
        objDatasource.Value = Me.mdsDatset.Tables(0)

        Me.ReportViewer2.LocalReport.DataSources.Add(objDatasource)

        'Sets the report parameters
        SetSSRSParams(ReportViewer2.LocalReport, Me.ReportID)

        Me.Controls.Add(ReportViewer2)

        ReportViewer2.RefreshReport()

        ' The width is chosen after the report is refreshed and overrides the 700 set above. For
        ' example, ID 181 gives 1100, ID 180 gives 900, and any other ID gives 800.
        If gObjReportValues.ReportId = 181 Or gObjReportValues.ReportId = 187 Or gObjReportValues.ReportId = 182 Then

            Me.Width = 1100

        ElseIf gObjReportValues.ReportId = 180 Then

            Me.Width = 900

        Else

            Me.Width = 800

        End If

        Exit Sub

L0:

        With Err
            ' After the message the sub ends, so the viewer may not have been added or refreshed.
            MsgBox(Err.Description & "  " & Err.Number, MsgBoxStyle.OkOnly)
        End With

    End Sub

    'Runs the ssrs report for printing
    Private Sub ReportViewer2_Print1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ReportViewer2.Print

        On Error GoTo L0

        Call mytestfunction()

        ' With this flag set the handler returns without cancelling, so the viewer's built-in
        ' printing goes ahead.
        If gObjReportValues.eDocPrinterPDFPro = True Then

            Exit Sub

        Else

            gObjReportValues.PrintPreview = False

            'Adjust the report margins
            AdjustSSRSMargins(Me.ReportID, PageLeft, PageTop)

            ' Remaps the shared report ID from the query name before the rerun, so those two
            ' reports still get external images enabled in LoadReport.
            If Me.QueryName = "qryReportSSRSQuarterlyTaxReport2" Then

                gObjReportValues.ReportId = 199

            ElseIf Me.QueryName = "Quarterly tax Report" Then

                gObjReportValues.ReportId = 186

            End If

            Call RunSSRSReport(Me.ReportTitle, Me.ReportName, Me.QueryName, Me.PageWidth, Me.PageHeight, Me.PageTop, Me.PageLeft, gObjReportValues.ReportId)


            ' Cancelling stops the viewer's own print, because the report has already been sent
            ' through RunSSRSReport.
            e.Cancel = True


        End If

        Exit Sub

L0:

        With Err
            ' Error 5 (invalid procedure call or argument) is skipped, and execution resumes at
            ' the statement after the one that failed. Any other error shows its message and ends
            ' the handler, which leaves the print uncancelled.
            If Err.Number = 5 Then
                Resume Next
            End If
            MsgBox(Err.Description & "  " & Err.Number, MsgBoxStyle.OkOnly)
        End With

    End Sub

    Private Sub ReportViewer2_RenderingComplete(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.RenderingCompleteEventArgs)

        If Me.SetPrintLayout = False And (gObjReportValues.ReportId = 184 Or gObjReportValues.ReportId = 175 Or gObjReportValues.ReportId = 195 Or gObjReportValues.ReportId = 176 Or gObjReportValues.ReportId = 177 Or gObjReportValues.ReportId = 185 Or gObjReportValues.ReportId = 186 Or gObjReportValues.ReportId = 189 Or gObjReportValues.ReportId = 196 Or gObjReportValues.ReportId = 197 Or gObjReportValues.ReportId = 198 Or gObjReportValues.ReportId = 199 Or gObjReportValues.ReportId = 201 Or gObjReportValues.ReportId = 203 Or gObjReportValues.ReportId = 204 Or gObjReportValues.ReportId = 207 Or gObjReportValues.ReportId = 213 Or gObjReportValues.ReportId = 214) Then

            Me.ReportViewer2.SetDisplayMode(DisplayMode.PrintLayout)

            Me.SetPrintLayout = True

        End If

    End Sub
    Private Sub ReportViewer2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportViewer2.Load

        ' Print layout is applied only while the flag is still False and only for the IDs listed.
        ' For example, ID 184 switches the first time the viewer loads and not again, while ID 180
        ' stays in normal layout.
        If Me.SetPrintLayout = False And (gObjReportValues.ReportId = 184 Or gObjReportValues.ReportId = 195 Or gObjReportValues.ReportId = 175 Or gObjReportValues.ReportId = 176 Or gObjReportValues.ReportId = 177 Or gObjReportValues.ReportId = 185 Or gObjReportValues.ReportId = 186 Or gObjReportValues.ReportId = 196 Or gObjReportValues.ReportId = 197 Or gObjReportValues.ReportId = 198 Or gObjReportValues.ReportId = 199 Or gObjReportValues.ReportId = 201 Or gObjReportValues.ReportId = 203 Or gObjReportValues.ReportId = 204 Or gObjReportValues.ReportId = 207 Or gObjReportValues.ReportId = 213 Or gObjReportValues.ReportId = 214) Then
            Me.ReportViewer2.SetDisplayMode(DisplayMode.PrintLayout)
            Me.SetPrintLayout = True
        End If


    End Sub
    Private Sub ReportViewer2_RenderingBegin(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ReportViewer2.RenderingBegin



    End Sub
End Class
