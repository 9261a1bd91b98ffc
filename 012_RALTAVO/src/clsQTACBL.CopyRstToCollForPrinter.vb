' Converts ADO recordsets into printer and printer-report collections for clsQTACBL. Each function
' rewinds the recordset and walks it to EOF. For every row it takes a new item from the
' collection's Add("") and copies like-named columns into that item's properties, using -1, "",
' False or 0 when a column is DBNull. The filled collection is passed back through the ByRef rcol
' argument. The Boolean result only says whether the recordset was read at all. Both functions
' share one error pattern: error 3265 is skipped, and any other error is passed on to the caller.
Partial Public Class clsQTACBL

    ''' <summary>
    ''' used to populate a printers object
    ''' from the supplied recordset
    ''' - returns TRUE if it manages to copy records across
    ''' </summary>

    Private Function CopyRstToCollForPrinter(ByRef rst As ADODB.Recordset, _
                                             ByRef rcol As clsPrinters) As Boolean

        Const PROC_NAME As String = "clsQTACBL.CopyRstToCollForPrinter"

        ' From here on, any run-time error jumps to PROC_ERR, including a failed CInt or CBool
        ' conversion inside the loop.
        On Error GoTo PROC_ERR

        Dim colPrinters     As New clsPrinters
        Dim blnRtn          As Boolean
        Dim objPrinter      As New clsPrinter

        With rst
            ' An empty recordset, or one left positioned before its first row, takes the Else
            ' branch and yields False along with an empty collection.
            If .BOF = False Then
                ' Rewinding copies every row, wherever the caller left the cursor.
                .MoveFirst()
                Do While .EOF = False
                    objPrinter = colPrinters.Add("")
                    ' For a row with lngPKPrinter NULL, strDeviceName "A", strPort NULL and
                    ' blnDefaultPrinter 1, the item gets PKPrinter -1, DeviceName "A", Port "" and
                    ' DefaultPrinter True.
                    If IsDBNull(.Fields("lngPKPrinter").Value) Then objPrinter.PKPrinter = -1 Else objPrinter.PKPrinter = CInt(.Fields("lngPKPrinter").Value)
                    If IsDBNull(.Fields("strDeviceName").Value) Then objPrinter.DeviceName = "" Else objPrinter.DeviceName = CStr(.Fields("strDeviceName").Value)
                    If IsDBNull(.Fields("strPort").Value) Then objPrinter.Port = "" Else objPrinter.Port = CStr(.Fields("strPort").Value)
                    If IsDBNull(.Fields("blnDefaultPrinter").Value) Then objPrinter.DefaultPrinter = False Else objPrinter.DefaultPrinter = CBool(.Fields("blnDefaultPrinter").Value)
                    .MoveNext()
                Loop
                objPrinter = Nothing
                blnRtn = True
            Else
                blnRtn = False
            End If
        End With

        ' rcol is replaced even when no rows were read. If an error is re-raised from the loop,
        ' this line never runs and rcol keeps whatever the caller passed in.
        rcol = colPrinters

        objPrinter = Nothing
        colPrinters = Nothing
        CopyRstToCollForPrinter = blnRtn

        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        ' Error 3265 resumes at the statement after the failing one, so that single field
        ' assignment is skipped and the loop carries on.
        If Err.Number = 3265 Then Resume Next            'no action
        ' Only errors whose source is this application's own title are relabelled with PROC_NAME.
        ' Errors raised by ADO or other components keep their source.
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then objError.Source = PROC_NAME
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' used to populate a printers objects
    ''' from the supplied recordset
    ''' - returns TRUE if it manages to copy records across
    ''' </summary>

    Private Function CopyRstToCollForPrinterReport(ByRef rst As ADODB.Recordset, _
                                                   ByRef rcol As clsPrinterReports) As Boolean

        Const PROC_NAME As String = "clsQTACBL.CopyRstToCollForPrinterReport"

        ' Follows the same flow and error handling as CopyRstToCollForPrinter, but fills
        ' clsPrinterReport items.
        On Error GoTo PROC_ERR

        Dim colPrinterReports   As New clsPrinterReports
        Dim blnRtn              As Boolean
        Dim objPrinterReport    As New clsPrinterReport

        With rst
            If .BOF = False Then
                .MoveFirst()
                Do While .EOF = False
                    objPrinterReport = colPrinterReports.Add("")
                    ' A null primary key or foreign key becomes -1.
                    If IsDBNull(.Fields("lngPKPrinterReport").Value) Then objPrinterReport.PKPrinterReport = -1 Else objPrinterReport.PKPrinterReport = CInt(.Fields("lngPKPrinterReport").Value)
                    If IsDBNull(.Fields("lngFKPrinter").Value) Then objPrinterReport.FKPrinter = -1 Else objPrinterReport.FKPrinter = CInt(.Fields("lngFKPrinter").Value)
                    If IsDBNull(.Fields("lngFKReport").Value) Then objPrinterReport.FKReport = -1 Else objPrinterReport.FKReport = CInt(.Fields("lngFKReport").Value)
                    ' Null margin offsets become 0, not the -1 used for the keys.
                    If IsDBNull(.Fields("dblMarginOffsetTop").Value) Then objPrinterReport.MarginOffsetTop = 0 Else objPrinterReport.MarginOffsetTop = CDbl(.Fields("dblMarginOffsetTop").Value)
                    If IsDBNull(.Fields("dblMarginOffsetLeft").Value) Then objPrinterReport.MarginOffsetLeft = 0 Else objPrinterReport.MarginOffsetLeft = CDbl(.Fields("dblMarginOffsetLeft").Value)
                    .MoveNext()
                Loop
                objPrinterReport = Nothing
                blnRtn = True
            Else
                blnRtn = False
            End If
        End With

        ' Only this reference keeps the new collection once the local variable is cleared below.
        rcol = colPrinterReports

        objPrinterReport = Nothing
        colPrinterReports = Nothing
        CopyRstToCollForPrinterReport = blnRtn

        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        ' As in CopyRstToCollForPrinter, 3265 skips only the failing assignment, and every other
        ' error reaches the caller.
        If Err.Number = 3265 Then Resume Next            'no action
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then objError.Source = PROC_NAME
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function


End Class
