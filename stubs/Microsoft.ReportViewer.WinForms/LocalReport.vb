' Stand-in for Microsoft.Reporting.WinForms (the ReportViewer control library): LocalReport,
' its data sources and parameters, and rendering. No report design (.rdlc/.rdl) is read: the
' report is rendered plainly as its name, its parameter values and the rows of its data sources.

Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Microsoft.Reporting.WinForms

  Public Enum ProcessingMode
    Local = 0
  End Enum

  Public Delegate Function CreateStreamCallback(ByVal name As String, ByVal extension As String, ByVal encoding As Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As Stream

  Public Class ReportParameter

    Public Sub New(ByVal name As String, ByVal value As String)
      Me.Name = name
      Values.Add(value)
    End Sub

    ''' <summary>A parameter the viewer would not prompt for when not visible; here nothing prompts.</summary>
    Public Sub New(ByVal name As String, ByVal value As String, ByVal visible As Boolean)
      Me.New(name, value)
    End Sub

    Public Property Name As String = ""
    Public ReadOnly Property Values As New Specialized.StringCollection

  End Class

  Public Class ReportDataSource

    Public Sub New()
    End Sub

    Public Sub New(ByVal name As String, ByVal dataSourceValue As Object)
      Me.Name = name
      Value = dataSourceValue
    End Sub

    Public Property Name As String = ""
    Public Property Value As Object

  End Class

  Public Class ReportDataSourceCollection
    Inherits Collection(Of ReportDataSource)
  End Class

  Public NotInheritable Class Warning
  End Class

  Public Class LocalProcessingException
    Inherits Exception

    Public Sub New(ByVal message As String)
      MyBase.New(message)
    End Sub

  End Class

  Public Class LocalReport

    Private ReadOnly mcolParameters As New List(Of ReportParameter)

    Public Property ReportPath As String = ""
    Public Property ReportEmbeddedResource As String = ""
    Public Property EnableExternalImages As Boolean
    Public ReadOnly Property DataSources As New ReportDataSourceCollection

    ''' <summary>Sets each parameter by name, replacing a value set earlier.</summary>
    Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
      For Each objParameter As ReportParameter In parameters
        mcolParameters.RemoveAll(Function(p) String.Equals(p.Name, objParameter.Name, StringComparison.OrdinalIgnoreCase))
        mcolParameters.Add(objParameter)
      Next
    End Sub

    Friend Function ToPlainReport() As PlainReport
      Dim objReport As New PlainReport With {.Title = ReportName()}
      For Each objParameter As ReportParameter In mcolParameters
        objReport.Values.Add(New KeyValuePair(Of String, String)(objParameter.Name, String.Join(", ", objParameter.Values.Cast(Of String)())))
      Next
      For Each objSource As ReportDataSource In DataSources
        For Each tblData As Data.DataTable In PlainReport.ToTables(objSource.Value)
          If tblData.TableName = "" Then tblData.TableName = objSource.Name
          objReport.Tables.Add(tblData)
        Next
      Next
      Return objReport
    End Function

    Private Function ReportName() As String
      Dim strName As String = If(ReportEmbeddedResource <> "", ReportEmbeddedResource, ReportPath)
      If strName = "" Then Throw New LocalProcessingException("The report definition for report '' has not been specified.")
      Return Path.GetFileNameWithoutExtension(strName.Replace("\"c, "/"c))
    End Function

    ''' <summary>Renders "PDF" as one stream or "Image" as one PNG stream per page, each stream asked
    ''' for from createStream.</summary>
    Public Sub Render(ByVal format As String, ByVal deviceInfo As String, ByVal createStream As CreateStreamCallback, <Out> ByRef warnings As Warning())
      Dim objReport As PlainReport = ToPlainReport()
      warnings = New Warning() {}
      Select Case format.ToUpperInvariant()
        Case "PDF"
          objReport.WritePdf(createStream(objReport.Title, "pdf", Nothing, "application/pdf", False))
        Case "IMAGE"
          Dim colPages As List(Of List(Of String)) = objReport.Pages()
          For intPage As Integer = 0 To colPages.Count - 1
            objReport.WritePng(createStream(objReport.Title & If(intPage = 0, "", "_" & intPage), "png", Nothing, "image/png", False), colPages(intPage))
          Next
        Case Else
          Throw New LocalProcessingException("The rendering extension '" & format & "' is not supported by this renderer.")
      End Select
    End Sub

    Public Function Render(ByVal format As String, ByVal deviceInfo As String, <Out> ByRef mimeType As String, <Out> ByRef encoding As String, <Out> ByRef fileNameExtension As String, <Out> ByRef streams As String(), <Out> ByRef warnings As Warning()) As Byte()
      Dim objStream As New MemoryStream
      Dim strMimeType As String = "", strExtension As String = ""
      Render(format, deviceInfo,
             Function(name, extension, enc, mime, seek)
               strMimeType = mime
               strExtension = extension
               Return objStream
             End Function, warnings)
      mimeType = strMimeType
      encoding = Nothing
      fileNameExtension = strExtension
      streams = New String() {}
      Return objStream.ToArray()
    End Function

  End Class

End Namespace
