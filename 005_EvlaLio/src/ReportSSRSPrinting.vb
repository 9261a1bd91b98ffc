' Renders an embedded local report from the first table of a DataSet and then either prints it
' page by page or writes it out as PDF. PrintSSRSReport builds the report and its data source and
' sets parameters, then calls Export. Export renders through a stream callback that collects pages
' in the shared m_streams list and counts them in mintPageCount. Only the EMF image path returns
' True, which leads to Print. Print then draws one metafile per PrintPage event, using
' m_currentPageIndex. Dispose closes whatever streams remain in the list.
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Text
Imports Microsoft.Reporting.WinForms
Imports BRASAVEL

Public Class ReportSSRSPrinting
    Implements IDisposable

    Private m_currentPageIndex As Integer
    Private m_streams As IList(Of Stream)

    Private mintPageCount As Integer

    ' Routine to provide to the report renderer a stream to
    ' which the renderer can write.
    Private Function CreateStream(name As String, _
          fileNameExtension As String, _
          encoding As Encoding, _
          mimeType As String, _
          willSeek As Boolean) _
          As Stream
        Dim mystream As Stream = New MemoryStream()
        Dim dblPageCount As Double
        Dim strPageCount As String = ""
        Dim fracNumber As Integer
        ' For report 33 or 163 with P45Part1Type 0, only every fourth (33) or third (163) rendered
        ' page is kept. With fracNumber 4, pages 0, 4 and 8 give whole quotients and are added,
        ' while page 1 gives "0.25" and is dropped. Dropped pages still receive a stream, but it
        ' never reaches m_streams and so is never printed.
        If gObjReportValues.P45Part1Type = 0 And (gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 163) Then
            If gObjReportValues.ReportId = 163 Then
                fracNumber = 3
            Else
                fracNumber = 4
            End If

            If mintPageCount <> 0 Then
                dblPageCount = mintPageCount / fracNumber
                ' The invariant culture guarantees "." as the decimal separator, so the Contains
                ' test below works under any regional setting.
                strPageCount = dblPageCount.ToString(CultureInfo.InvariantCulture)
            End If

            If strPageCount.Contains(".") = False Then
                m_streams.Add(mystream)
            End If
            mintPageCount = mintPageCount + 1
        Else
            m_streams.Add(mystream)
            mintPageCount = mintPageCount + 1
        End If
        Return mystream
    End Function

    Private Function CreatePDFStream(name As String, _
      fileNameExtension As String, _
      encoding As Encoding, _
      mimeType As String, _
      willSeek As Boolean) _
      As Stream

        ' Each call opens the same ExportPDFPath with FileMode.Create, and the page filter below
        ' matches CreateStream.
        Dim mystream As Stream = New FileStream(gObjReportValues.ExportPDFPath, FileMode.Create)
        Dim dblPageCount As Double
        Dim strPageCount As String = ""
        Dim fracNumber As Integer
        If gObjReportValues.P45Part1Type = 0 And (gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 163) Then
            If gObjReportValues.ReportId = 163 Then
                fracNumber = 3
            Else
                fracNumber = 4
            End If

            If mintPageCount <> 0 Then
                dblPageCount = mintPageCount / fracNumber
                strPageCount = dblPageCount.ToString(CultureInfo.InvariantCulture)
            End If
            If strPageCount.Contains(".") = False Then
                m_streams.Add(mystream)
            End If
            mintPageCount = mintPageCount + 1
        Else
            m_streams.Add(mystream)
            mintPageCount = mintPageCount + 1
        End If
        Return mystream
    End Function

    ' Export the given report as an EMF (Enhanced Metafile) file.
    Private Function Export(report As LocalReport, vstrPageWidth As String, vstrPageHeight As String, vstrPageTop As String, vstrPageLeft As String) As Boolean
        Dim deviceInfo As String
        ' Only the margins get "in" appended here, so callers must include units in the width and
        ' height strings.
        deviceInfo = "<DeviceInfo><OutputFormat>EMF</OutputFormat>" + _
                "<PageWidth>" + vstrPageWidth + "</PageWidth>" + _
                "<PageHeight>" + vstrPageHeight + "</PageHeight>" + _
                "<MarginTop>" + vstrPageTop + "in</MarginTop>" + _
                "<MarginLeft>" + vstrPageLeft + "in</MarginLeft>" + _
                "<MarginRight>0in</MarginRight>" + _
                "<HumanReadablePDF>True</HumanReadablePDF>" + _
                "</DeviceInfo>"

        Try
            Dim warnings As Microsoft.Reporting.WinForms.Warning()
            ' Both are reset before rendering because the stream callbacks increment the count and
            ' append to the list.
            mintPageCount = 0
            m_streams = New List(Of Stream)()

            If gObjReportValues.ExportPDF = True Then
                report.Render("PDF", deviceInfo, AddressOf CreatePDFStream, warnings)
            ElseIf gObjReportValues.eDocPrinterPDFPro = True Then
                report.Render("PDF", deviceInfo, AddressOf CreateStream, warnings)
            Else
                report.Render("Image", deviceInfo, AddressOf CreateStream, warnings)
            End If
            ' PDF file streams are closed so the file is flushed. In-memory streams are rewound so
            ' Metafile can read each page from its start.
            For Each stream As Stream In m_streams
                If gObjReportValues.ExportPDF = True Then
                    stream.Close()
                Else
                    stream.Position = 0
                End If

            Next
            ' Only the image render returns True, so PDF output is never sent to the printer.
            If gObjReportValues.eDocPrinterPDFPro = True Or gObjReportValues.ExportPDF = True Then
                Export = False
            Else
                Export = True
            End If
        Catch ex As Exception
            ' A "negative size" inner error is shown as a margin message, and every failure
            ' returns False so nothing is printed.
            If ex.InnerException IsNot Nothing AndAlso ex.InnerException.ToString.Contains("The negative size") = True Then
                MsgBox("Print is outside page boundary. Please adjust margins.")

            Else
                MsgBox(If(ex.InnerException, ex).ToString)

            End If
            Return False
        End Try

    End Function

    ' Handler for PrintPageEvents
    Private Sub PrintPage(sender As Object, ev As PrintPageEventArgs)
        Dim pageImage As New Metafile(m_streams(m_currentPageIndex))
        ' Shifting by the hard margins places the image at the physical page origin instead of the
        ' printable-area origin.
        Dim adjustedRect As New Rectangle(ev.PageBounds.Left - CInt(ev.PageSettings.HardMarginX), ev.PageBounds.Top - CInt(ev.PageSettings.HardMarginY), ev.PageBounds.Width, ev.PageBounds.Height)
        ' Draw a white background for the report
        ev.Graphics.FillRectangle(Brushes.White, adjustedRect)

        ' Draw the report content
        ev.Graphics.DrawImage(pageImage, adjustedRect)
        pageImage.Dispose()
        ' Prepare for the next page. Make sure we haven't hit the end.
        m_currentPageIndex += 1

        'Prepare for the next page and make sure we didn't hit the last page
        ev.HasMorePages = (m_currentPageIndex < m_streams.Count)

    End Sub

    Private Sub Print(vlngReportId As Long)
        Dim printDoc As New PrintDocument()

        ' Export must have filled m_streams first, or this throws.
        If m_streams Is Nothing OrElse m_streams.Count = 0 Then
            Throw New Exception("Error: no stream to print.")
        End If
        AssignPrinter(vlngReportId, printDoc)
        If Not printDoc.PrinterSettings.IsValid Then
            Throw New Exception("Error: cannot find the default printer.")
        Else
            AddHandler printDoc.PrintPage, AddressOf PrintPage
            ' The index is reset so each print job starts from the first collected page.
            m_currentPageIndex = 0
            printDoc.Print()
        End If
    End Sub

    Public Sub PrintSSRSReport(vstrReportName As String, _
                               vstrQueryName As String, _
                               vdsSSRSReport As DataSet, _
                               vstrPageWidth As String, _
                               vstrPageHeight As String, _
                               vstrPageTop As String, _
                               vstrPageLeft As String, _
                               vlngReportId As Long)

        Dim DataSource As ReportDataSource
        Dim ReportList As LocalReport = New LocalReport()

        DataSource = New ReportDataSource()


        ' External images are enabled only for reports 186 and 199.
        If gObjReportValues.ReportId = 186 Or gObjReportValues.ReportId = 199 Then
            ReportList.EnableExternalImages = True
        End If

        ' The report name is appended straight to the prefix with no separator, so the caller
        ' supplies the rest of the resource path.
        ReportList.ReportEmbeddedResource = "EvlaLio" & vstrReportName

        DataSource.Name = vstrQueryName
        ' Only the first table is bound, and vstrQueryName must match the dataset name the report
        ' expects.
        DataSource.Value = vdsSSRSReport.Tables(0)

        ReportList.DataSources.Add(DataSource)

        SetSSRSParams(ReportList, vlngReportId)

        ' Print runs only after a successful EMF render.
        If Export(ReportList, vstrPageWidth, vstrPageHeight, vstrPageTop, vstrPageLeft) Then
                Print(vlngReportId)
        End If

    End Sub

#Region "IDisposable Members"

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting the list to Nothing afterwards makes a second Dispose call do nothing.
        If m_streams IsNot Nothing Then
            For Each stream As Stream In m_streams
                stream.Close()
            Next
            m_streams = Nothing
        End If
    End Sub

#End Region

End Class
