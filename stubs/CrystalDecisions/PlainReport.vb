' Plain renderer shared by the report stand-ins (CrystalDecisions and Microsoft.Reporting.WinForms):
' the report designs (.rpt, .rdlc) are not to be had, so a report is rendered as what it was given:
' its title, its named values (formula fields or parameters) and the rows of its data, as text lines,
' a PDF of those lines, PNG page images, or a read-only text view.

Imports System.Collections
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Friend Class PlainReport

  Private Const LINES_PER_PAGE As Integer = 85
  Private Const CHARS_PER_LINE As Integer = 120

  Public Title As String = ""
  Public ReadOnly Values As New List(Of KeyValuePair(Of String, String))
  Public ReadOnly Tables As New List(Of DataTable)

  ''' <summary>The tables of a data source: a DataSet, DataTable, DataView, data reader, list of
  ''' objects, or an ADO-style recordset (Fields, EOF, MoveFirst, MoveNext).</summary>
  Public Shared Function ToTables(ByVal vobjSource As Object) As List(Of DataTable)
    Dim colTables As New List(Of DataTable)
    If vobjSource Is Nothing Then
    ElseIf TypeOf vobjSource Is DataSet Then
      colTables.AddRange(CType(vobjSource, DataSet).Tables.Cast(Of DataTable)())
    ElseIf TypeOf vobjSource Is DataTable Then
      colTables.Add(CType(vobjSource, DataTable))
    ElseIf TypeOf vobjSource Is DataView Then
      colTables.Add(CType(vobjSource, DataView).ToTable())
    ElseIf TypeOf vobjSource Is IDataReader Then
      Dim tblData As New DataTable
      tblData.Load(CType(vobjSource, IDataReader))
      colTables.Add(tblData)
    ElseIf TypeOf vobjSource Is IEnumerable AndAlso Not TypeOf vobjSource Is String Then
      colTables.Add(ObjectsToTable(CType(vobjSource, IEnumerable)))
    Else
      colTables.Add(RecordsetToTable(vobjSource))
    End If
    Return colTables
  End Function

  Private Shared Function ObjectsToTable(ByVal vcolItems As IEnumerable) As DataTable
    Dim tblData As New DataTable
    Dim colProperties As PropertyDescriptorCollection = Nothing
    For Each objItem As Object In vcolItems
      If colProperties Is Nothing Then
        colProperties = TypeDescriptor.GetProperties(objItem)
        For Each objProperty As PropertyDescriptor In colProperties
          tblData.Columns.Add(objProperty.Name)
        Next
      End If
      Dim rowData As DataRow = tblData.NewRow()
      For Each objProperty As PropertyDescriptor In colProperties
        rowData(objProperty.Name) = If(objProperty.GetValue(objItem), DBNull.Value)
      Next
      tblData.Rows.Add(rowData)
    Next
    Return tblData
  End Function

  Private Shared Function RecordsetToTable(ByVal vobjRecordset As Object) As DataTable
    Dim tblData As New DataTable
    Dim intField As Integer
    For intField = 0 To vobjRecordset.Fields.Count - 1
      tblData.Columns.Add(CStr(vobjRecordset.Fields(intField).Name))
    Next
    If vobjRecordset.RecordCount = 0 Then Return tblData
    vobjRecordset.MoveFirst()
    Do Until vobjRecordset.EOF
      Dim rowData As DataRow = tblData.NewRow()
      For intField = 0 To tblData.Columns.Count - 1
        rowData(intField) = If(vobjRecordset.Fields(intField).Value, DBNull.Value)
      Next
      tblData.Rows.Add(rowData)
      vobjRecordset.MoveNext()
    Loop
    vobjRecordset.MoveFirst()
    Return tblData
  End Function

  ''' <summary>The report as text lines, wrapped to the page width.</summary>
  Public Function Lines() As List(Of String)
    Dim colLines As New List(Of String) From {Title, ""}
    For Each kvpValue In Values
      colLines.Add(kvpValue.Key & " = " & kvpValue.Value)
    Next
    For Each tblData As DataTable In Tables
      colLines.Add("")
      If tblData.TableName <> "" Then colLines.Add(tblData.TableName)
      colLines.Add(String.Join(" | ", tblData.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
      For Each rowData As DataRow In tblData.Rows
        colLines.Add(String.Join(" | ", rowData.ItemArray.Select(Function(v) Convert.ToString(v))))
      Next
      colLines.Add(tblData.Rows.Count & " row(s)")
    Next
    Dim colWrapped As New List(Of String)
    For Each strLine As String In colLines
      Do While strLine.Length > CHARS_PER_LINE
        colWrapped.Add(strLine.Substring(0, CHARS_PER_LINE))
        strLine = "  " & strLine.Substring(CHARS_PER_LINE)
      Loop
      colWrapped.Add(strLine)
    Next
    Return colWrapped
  End Function

  Public Function Pages() As List(Of List(Of String))
    Dim colLines As List(Of String) = Lines()
    Dim colPages As New List(Of List(Of String))
    For intFirst As Integer = 0 To colLines.Count - 1 Step LINES_PER_PAGE
      colPages.Add(colLines.GetRange(intFirst, Math.Min(LINES_PER_PAGE, colLines.Count - intFirst)))
    Next
    Return colPages
  End Function

  ''' <summary>Writes the lines as a PDF of A4 pages in the standard Courier font.</summary>
  Public Sub WritePdf(ByVal vobjStream As Stream)
    Dim colPages As List(Of List(Of String)) = Pages()
    Dim colObjects As New List(Of String)
    ' 1 catalog, 2 page tree, 3 font, then a page and its content per page.
    Dim sbKids As New StringBuilder
    For intPage As Integer = 0 To colPages.Count - 1
      sbKids.Append(4 + 2 * intPage & " 0 R ")
    Next
    colObjects.Add("<< /Type /Catalog /Pages 2 0 R >>")
    colObjects.Add("<< /Type /Pages /Kids [" & sbKids.ToString() & "] /Count " & colPages.Count & " >>")
    colObjects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
    For intPage As Integer = 0 To colPages.Count - 1
      Dim sbText As New StringBuilder("BT /F1 7.5 Tf 9 TL 36 806 Td" & vbLf)
      For Each strLine As String In colPages(intPage)
        sbText.Append("(" & strLine.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") Tj T*" & vbLf)
      Next
      sbText.Append("ET")
      colObjects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & 5 + 2 * intPage & " 0 R >>")
      colObjects.Add("<< /Length " & Latin1.GetByteCount(sbText.ToString()) & " >>" & vbLf & "stream" & vbLf & sbText.ToString() & vbLf & "endstream")
    Next
    Dim colOffsets As New List(Of Long)
    Dim lngStart As Long = vobjStream.Position
    WriteLatin1(vobjStream, "%PDF-1.4" & vbLf)
    For intObject As Integer = 0 To colObjects.Count - 1
      colOffsets.Add(vobjStream.Position - lngStart)
      WriteLatin1(vobjStream, intObject + 1 & " 0 obj" & vbLf & colObjects(intObject) & vbLf & "endobj" & vbLf)
    Next
    Dim lngXref As Long = vobjStream.Position - lngStart
    Dim sbXref As New StringBuilder("xref" & vbLf & "0 " & colObjects.Count + 1 & vbLf & "0000000000 65535 f " & vbLf)
    For Each lngOffset As Long In colOffsets
      sbXref.Append(lngOffset.ToString("0000000000") & " 00000 n " & vbLf)
    Next
    sbXref.Append("trailer" & vbLf & "<< /Size " & colObjects.Count + 1 & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & lngXref & vbLf & "%%EOF" & vbLf)
    WriteLatin1(vobjStream, sbXref.ToString())
  End Sub

  ''' <summary>Draws one page of lines as an A4 PNG image at 96 dpi.</summary>
  Public Sub WritePng(ByVal vobjStream As Stream, ByVal vcolLines As List(Of String))
    Using bmpPage As New Bitmap(794, 1123)
      Using grPage As Graphics = Graphics.FromImage(bmpPage), fntText As New Font(FontFamily.GenericMonospace, 7.5F)
        grPage.Clear(Color.White)
        For intLine As Integer = 0 To vcolLines.Count - 1
          grPage.DrawString(vcolLines(intLine), fntText, Brushes.Black, 48, 48 + 12 * intLine)
        Next
      End Using
      bmpPage.Save(vobjStream, ImageFormat.Png)
    End Using
  End Sub

  ''' <summary>Prints pages vintFirstPage to vintLastPage (1-based; 0 for all) on the named printer,
  ''' or the default printer when the name is empty.</summary>
  Public Sub Print(ByVal vstrPrinterName As String, ByVal vintCopies As Integer, ByVal vblnCollate As Boolean, ByVal vblnLandscape As Boolean, ByVal vintFirstPage As Integer, ByVal vintLastPage As Integer)
    Dim colPages As List(Of List(Of String)) = Pages()
    Dim intPage As Integer = If(vintFirstPage > 0, vintFirstPage - 1, 0)
    Dim intLast As Integer = If(vintLastPage > 0, Math.Min(vintLastPage, colPages.Count), colPages.Count) - 1
    If intPage > intLast Then Return
    Using objPrint As New Printing.PrintDocument
      If vstrPrinterName <> "" Then objPrint.PrinterSettings.PrinterName = vstrPrinterName
      objPrint.PrinterSettings.Copies = CShort(Math.Max(1, vintCopies))
      objPrint.PrinterSettings.Collate = vblnCollate
      objPrint.DefaultPageSettings.Landscape = vblnLandscape
      AddHandler objPrint.PrintPage,
        Sub(sender, e)
          Using fntText As New Font(FontFamily.GenericMonospace, 7.5F)
            For intLine As Integer = 0 To colPages(intPage).Count - 1
              e.Graphics.DrawString(colPages(intPage)(intLine), fntText, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + 12 * intLine)
            Next
          End Using
          intPage += 1
          e.HasMorePages = intPage <= intLast
        End Sub
      objPrint.Print()
    End Using
  End Sub

  Private Shared ReadOnly Property Latin1 As Encoding
    Get
      Return Encoding.GetEncoding(1252)
    End Get
  End Property

  Private Shared Sub WriteLatin1(ByVal vobjStream As Stream, ByVal vstrText As String)
    Dim bytText As Byte() = Latin1.GetBytes(vstrText)
    vobjStream.Write(bytText, 0, bytText.Length)
  End Sub

End Class

''' <summary>The viewers' page: the report's lines in a read-only monospaced text box.</summary>
Friend Class PlainReportView
  Inherits TextBox

  Public Sub New()
    Multiline = True
    [ReadOnly] = True
    WordWrap = False
    ScrollBars = ScrollBars.Both
    Dock = DockStyle.Fill
    BackColor = Color.White
    Font = New Font(FontFamily.GenericMonospace, 9.0F)
  End Sub

  Public Sub ShowReport(ByVal vobjReport As PlainReport)
    Lines = If(vobjReport Is Nothing, New String() {}, vobjReport.Lines().ToArray())
  End Sub

  Public Sub SetZoom(ByVal vintPercent As Integer)
    If vintPercent > 0 Then Font = New Font(FontFamily.GenericMonospace, 9.0F * vintPercent / 100)
  End Sub

End Class
