''' <summary>
''' Shows one report bound to its data. Outside preview mode it prints once when the timer fires and
''' then closes itself.
''' </summary>
Friend Class frmReportViewer
  Inherits System.Windows.Forms.Form

  Private Const mstr_MODULE_NAME As String = "frmReportViewer"

  Private mcmdTALMEVIK As ADODB.Command

  Private mobjCrystalReport As CrystalDecisions.CrystalReports.Engine.ReportDocument
  Private mrstReport As ADODB.Recordset

  Private mblnViewReport As Boolean
  Private mblnDownloadFinished As Boolean

  ''' <summary>
  ''' Load reads this field, so it must be set before the form is shown.
  ''' </summary>
  Public WriteOnly Property Report() As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Set(ByVal Value As CrystalDecisions.CrystalReports.Engine.ReportDocument)
      '---------------------------------------------------------------------------------------'
      ' Description : Property allowing the object holding the report instance to be passed
      '				      to the form
      '---------------------------------------------------------------------------------------'
      On Error GoTo ErrLabel
      '
      mobjCrystalReport = Value
      '
      Exit Property
      '
ErrLabel:
      With Err
        ' This only renames a generic assembly-level Source, so a Source set deeper in the call
        ' chain reaches the caller unchanged.
        If .Source = My.Application.Info.AssemblyName Then .Source = "frmReportViewer.Report (Property Set)"
        .Raise(Err.Number, .Source, Err.Description)
      End With
      '
    End Set
  End Property


  ''' <summary>
  ''' Load reads this field, so it must be set before the form is shown.
  ''' </summary>
  Public WriteOnly Property Recordset() As ADODB.Recordset
    Set(ByVal Value As ADODB.Recordset)
      '---------------------------------------------------------------------------------------'
      ' Description : Property allowing the recordset set by the report generation object to
      '				      be passed to this form
      '---------------------------------------------------------------------------------------'
      On Error GoTo ErrLabel
      '
      mrstReport = Value
      '
      Exit Property
      '
ErrLabel:
      With Err
        If .Source = My.Application.Info.AssemblyName Then .Source = "frmReportViewer.Recordset (Property Set)"
        .Raise(Err.Number, .Source, Err.Description)
      End With
      '
    End Set
  End Property


  ''' <summary>
  ''' The result is also kept in mblnViewReport, and printing from the timer depends on it being
  ''' True.
  ''' </summary>
  Private Function ViewReport(ByRef robjCrystalReport As CrystalDecisions.CrystalReports.Engine.ReportDocument,
                              ByRef rrstReport As ADODB.Recordset) As Boolean
    '---------------------------------------------------------------------------------------------------'
    ' Description : This process will attempt to link & view the report passed from the report
    '				      specific form level scope.
    '
    '				      If a recordset is expected and has not been passed from the report
    '				      generating process then no data is displayed and the procedure returns false.
    '
    'NOTE : NT4.0 Users may experience problems linking the current database table objects to
    '			 the report table objects following a "Unified MDAC installation". To resolve these
    '			 problems reinstall Crystal Report 8.5.
    '---------------------------------------------------------------------------------------------------'
    On Error GoTo ErrLabel
    '
    Cursor.Current = Cursors.WaitCursor
    '
    SetDefaultOrientation(robjCrystalReport, gObjReportValues.ReportId)
    '
    If gObjReportValues.NoFields Then
      'the report doesn't require any title fields setting-up
      '
      With CrystalActiveXReportViewer1
        ' In this path the report gets no data source or refresh, and it is shown even when no
        ' preview was asked for.
        .ReportSource = robjCrystalReport
        .Show()
        '
        Cursor.Current = Cursors.Default
        '
        ViewReport = True
      End With
    Else
      If (Not robjCrystalReport Is Nothing) And ((Not rrstReport Is Nothing) Or IO.Directory.Exists("C:\Datset TALMEVIK Reports")) Then
        ' The folder's presence alone decides the data source. When it exists, the recordset
        ' passed in is ignored.
        If (IO.Directory.Exists("C:\Datset TALMEVIK Reports")) Then
          'Set the Dataset generated in modReports to this report
          robjCrystalReport.SetDataSource(mdsSSRS.Tables(0))
        Else
          'Set the recordset generated in modReports to this report
          robjCrystalReport.SetDataSource(rrstReport)
        End If
        '
        robjCrystalReport.Refresh()
        '
        With CrystalActiveXReportViewer1
          .ReportSource = robjCrystalReport
          ' Outside preview mode the source is still bound, because the timer prints from the same
          ' report object.
          If gObjReportValues.PrintPreview Then
            .Show()
          End If
          '
          Cursor.Current = Cursors.Default
          '
          ViewReport = True
        End With
      Else
        ViewReport = False
      End If
    End If
    '
    mblnViewReport = ViewReport

    Exit Function
    '
ErrLabel:
    With Err
      If .Source = My.Application.Info.AssemblyName Then .Source = "frmReportViewer.ViewReport"
      .Raise(Err.Number, .Source, Err.Description)
    End With
    '
  End Function

  Private Sub frmReportViewer_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)

  End Sub

  Private Sub frmReportViewer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    '---------------------------------------------------------------------------------------'
    ' Description : Form constructor responsible for the initial set-up of the object
    '---------------------------------------------------------------------------------------'
    On Error GoTo ErrLabel
    '
    DisplayFormIcon(Me)
    '
    If gobjGlobalData.CurrentUser.ShowReportMaximized Then
      Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End If
    '
    If ViewReport(mobjCrystalReport, mrstReport) = False Then
      MsgBox("Can't view report", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, My.Application.Info.Title)
      ' Close does not leave Load, so the steps below still run. mblnViewReport stays False,
      ' though, so the tick will not print.
      Me.Close()
    End If
    '
    If gObjReportValues.PrintPreview = False Then
      If gobjGlobalData.CurrentConfiguration.ReportTimeDelay > 0 Then
        ' The delay is in seconds and the interval in milliseconds, so a delay of 3 gives 3000. A
        ' very large delay overflows CInt and is raised as an error.
        Me.tmrReport.Interval = CInt(gobjGlobalData.CurrentConfiguration.ReportTimeDelay * 1000)
        Me.tmrReport.Enabled = True
      Else
        ' A delay of zero or less falls back to one second.
        Me.tmrReport.Interval = 1000
        Me.tmrReport.Enabled = True
      End If
    End If
    '
    Me.CrystalActiveXReportViewer1.Zoom(CInt(gobjGlobalData.CurrentUser.ReportZoomLevel))
    '
    Exit Sub
    '
ErrLabel:
    With Err
      If .Source = My.Application.Info.AssemblyName Then .Source = "frmReportViewer.Form_Load"
      .Raise(Err.Number, .Source, Err.Description)
    End With
    '
  End Sub

  Private Sub frmReportViewer_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
    '---------------------------------------------------------------------------------------'
    ' Description : Form constructor to control the window resizing
    '---------------------------------------------------------------------------------------'
    On Error GoTo ErrLabel
    '
    With Me.CrystalActiveXReportViewer1
      .Top = 0
      .Left = 0
      .Height = Me.ClientRectangle.Height
      .Width = Me.ClientRectangle.Width
    End With
    '
    Exit Sub
    '
ErrLabel:
    With Err
      If .Source = My.Application.Info.AssemblyName Then .Source = "frmReportViewer.Form_Resize"
      .Raise(Err.Number, .Source, Err.Description)
    End With
    '
  End Sub

  ''' <summary>
  ''' Dispose calls this only once, guarded by its static flag.
  ''' </summary>
  Private Sub Form_Terminate_Renamed()
    '---------------------------------------------------------------------------------------'
    ' Description : Tidy-up all object operations on close
    '---------------------------------------------------------------------------------------'
    On Error GoTo ErrLabel
    '
    mobjCrystalReport = Nothing
    mrstReport = Nothing
    '
    Exit Sub
    '
ErrLabel:
    With Err
      ' Unlike the other handlers, this fills only an empty Source.
      If .Source = "" Then .Source = "frmReportViewer.Form_Terminate"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Sub

  Private Sub tmrReport_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrReport.Tick
    '-----------------------------------------------------------------------------------------'
    ' Description : Timing mechanism to automatically close the report after a configured delay
    '-----------------------------------------------------------------------------------------'

    Dim m_oPrinterSettings As New System.Drawing.Printing.PrinterSettings

    Dim m_oPageSettings As New System.Drawing.Printing.PageSettings

    Dim m_oPrintDocument As New System.Drawing.Printing.PrintDocument

    On Error GoTo ErrLabel

    ' The timer starts enabled from the designer, so it ticks even in preview mode. Disabling it
    ' first makes each run a single shot.
    Me.tmrReport.Enabled = False

    ' Not binds tighter than And, so this reads as "not preview, and the report was bound".
    If Not gObjReportValues.PrintPreview And mblnViewReport Then
      ' The window is hidden first so it is not seen while the print job runs.
      Me.Visible = False
      ' This prints one copy, uncollated. The page range 0 to 0 prints all pages.
      mobjCrystalReport.PrintToPrinter(1, False, 0, 0)
      Me.Close()
    End If
    '
    Exit Sub
    '
ErrLabel:
    With Err
      If .Source = My.Application.Info.AssemblyName Then .Source = "frmReportViewer.tmrReport_Timer"
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Sub

End Class
