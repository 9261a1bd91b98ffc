' Stand-in for the ReportViewer control of Microsoft.Reporting.WinForms: shows its LocalReport
' rendered plainly as text, with a Print button that raises Print and, unless it is cancelled,
' prints the rendered pages on the default printer.

Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

  Public Enum DisplayMode
    PrintLayout = 1
  End Enum

  Public Class RenderingCompleteEventArgs
    Inherits EventArgs
  End Class

  Public Delegate Sub RenderingCompleteEventHandler(ByVal sender As Object, ByVal e As RenderingCompleteEventArgs)

  Public Class ReportViewer
    Inherits UserControl

    Private ReadOnly mobjView As New PlainReportView
    Private ReadOnly mobjLocalReport As New LocalReport

    Public Event Print As CancelEventHandler
    Public Event RenderingBegin As CancelEventHandler
    Public Event RenderingComplete As RenderingCompleteEventHandler

    Public Sub New()
      Dim tsTools As New ToolStrip With {.Dock = DockStyle.Top}
      tsTools.Items.Add("Print", Nothing, AddressOf PrintClick)
      Controls.Add(mobjView)
      Controls.Add(tsTools)
    End Sub

    Public Property ProcessingMode As ProcessingMode = ProcessingMode.Local

    Public ReadOnly Property LocalReport As LocalReport
      Get
        Return mobjLocalReport
      End Get
    End Property

    ''' <summary>Renders the report again and shows it.</summary>
    Public Sub RefreshReport()
      Dim objBegin As New CancelEventArgs
      RaiseEvent RenderingBegin(Me, objBegin)
      If objBegin.Cancel Then Return
      Try
        mobjView.ShowReport(mobjLocalReport.ToPlainReport())
      Catch ex As LocalProcessingException
        mobjView.Text = ex.Message
      End Try
      RaiseEvent RenderingComplete(Me, New RenderingCompleteEventArgs)
    End Sub

    ''' <summary>The plain view has one layout; as in the real viewer, switching renders again.</summary>
    Public Sub SetDisplayMode(ByVal mode As DisplayMode)
      RefreshReport()
    End Sub

    Private Sub PrintClick(ByVal sender As Object, ByVal e As EventArgs)
      Dim objPrint As New CancelEventArgs
      RaiseEvent Print(Me, objPrint)
      If Not objPrint.Cancel Then mobjLocalReport.ToPlainReport().Print("", 1, False, False, 0, 0)
    End Sub

  End Class

End Namespace
