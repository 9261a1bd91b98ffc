' Fills clsReports and clsReportDeptDivLocs collections from ADO recordsets for clsQTACBL. Each
' function rewinds the recordset and loops to EOF, adding one item per row with Add(""). It copies
' like-named columns into that item: numbers get -1, text gets "" and flags get False when the
' column is DBNull. The finished collection is returned through ByRef rcol, and the Boolean result
' is False only when the recordset was at BOF. Error 3265 skips just the failing statement. Any
' other error leaves rcol unchanged and is passed to the caller, with PROC_NAME as its source if
' it came from the application itself.
Partial Public Class clsQTACBL

    ''' <summary>
    ''' used to populate a reports object
    ''' from the supplied recordset
    ''' - returns TRUE if it manages to copy records across
    ''' </summary>

    Private Function CopyRstToCollForReport(ByRef rst As ADODB.Recordset, ByRef rcol As clsReports) As Boolean

        Const PROC_NAME As String = "clsQTACBL.CopyRstToCollForReport"

        ' Conversion errors from CLng, CStr or CBool inside the loop also land in PROC_ERR.
        On Error GoTo PROC_ERR

        Dim colReports As New clsReports
        Dim blnRtn As Boolean
        Dim objReport As New clsReport

        With rst
            ' A recordset at BOF, such as an empty one, skips the loop, returns False and yields
            ' an empty clsReports.
            If .BOF = False Then
                .MoveFirst()
                Do While .EOF = False
                    ' All of the following assignments target the object returned by this Add
                    ' call.
                    objReport = colReports.Add("")
                    ' Unlike the other copy functions, report keys and numeric settings go through
                    ' CLng, not CInt.
                    If IsDBNull(.Fields("lngPKReport").Value) Then objReport.PKReport = -1 Else objReport.PKReport = CLng(.Fields("lngPKReport").Value)
                    If IsDBNull(.Fields("lngReportNumber").Value) Then objReport.ReportNumber = -1 Else objReport.ReportNumber = CLng(.Fields("lngReportNumber").Value)
                    If IsDBNull(.Fields("strReportName").Value) Then objReport.ReportName = "" Else objReport.ReportName = CStr(.Fields("strReportName").Value)
                    If IsDBNull(.Fields("blnUserDefinableOffsets").Value) Then objReport.UserDefinableOffsets = False Else objReport.UserDefinableOffsets = CBool(.Fields("blnUserDefinableOffsets").Value)
                    If IsDBNull(.Fields("blnPayslipReport").Value) Then objReport.PayslipReport = False Else objReport.PayslipReport = CBool(.Fields("blnPayslipReport").Value)
                    If IsDBNull(.Fields("strPrinterName").Value) Then objReport.PrinterName = "" Else objReport.PrinterName = CStr(.Fields("strPrinterName").Value)
                    ' Paper size, bin, duplex and the enum columns all fall back to -1, so a null
                    ' cannot be mistaken for a stored 0.
                    If IsDBNull(.Fields("lngPaperSize").Value) Then objReport.PaperSize = -1 Else objReport.PaperSize = CLng(.Fields("lngPaperSize").Value)
                    If IsDBNull(.Fields("lngPaperBin").Value) Then objReport.PaperBin = -1 Else objReport.PaperBin = CLng(.Fields("lngPaperBin").Value)
                    If IsDBNull(.Fields("lngDuplex").Value) Then objReport.Duplex = -1 Else objReport.Duplex = CLng(.Fields("lngDuplex").Value)
                    If IsDBNull(.Fields("lngFKReportMessage").Value) Then objReport.FKReportMessage = -1 Else objReport.FKReportMessage = CLng(.Fields("lngFKReportMessage").Value)
                    If IsDBNull(.Fields("lngEnumReportEngine").Value) Then objReport.EnumReportEngine = -1 Else objReport.EnumReportEngine = CLng(.Fields("lngEnumReportEngine").Value)
                    If IsDBNull(.Fields("lngEnumReportType").Value) Then objReport.EnumReportType = -1 Else objReport.EnumReportType = CLng(.Fields("lngEnumReportType").Value)
                    ' Null flags read as False. A row with blnAutomatedReport NULL and
                    ' blnPayslipReport 1 gives AutomatedReport False and PayslipReport True.
                    If IsDBNull(.Fields("blnAutomatedReport").Value) Then objReport.AutomatedReport = False Else objReport.AutomatedReport = CBool(.Fields("blnAutomatedReport").Value)
                    If IsDBNull(.Fields("lngenmReportCategory").Value) Then objReport.enmReportCategory = -1 Else objReport.enmReportCategory = CLng(.Fields("lngenmReportCategory").Value)
                    If IsDBNull(.Fields("strReportFileName").Value) Then objReport.ReportFileName = "" Else objReport.ReportFileName = CStr(.Fields("strReportFileName").Value)
                    If IsDBNull(.Fields("strQueryName").Value) Then objReport.QueryName = "" Else objReport.QueryName = CStr(.Fields("strQueryName").Value)
                    If IsDBNull(.Fields("strReportDescription").Value) Then objReport.ReportDescription = "" Else objReport.ReportDescription = CStr(.Fields("strReportDescription").Value)
                    ' Width, height, left and top are copied as text with CStr, not converted to
                    ' numbers, and a null becomes "".
                    If IsDBNull(.Fields("strWidth").Value) Then objReport.Width = "" Else objReport.Width = CStr(.Fields("strWidth").Value)
                    If IsDBNull(.Fields("strHeight").Value) Then objReport.Height = "" Else objReport.Height = CStr(.Fields("strHeight").Value)
                    If IsDBNull(.Fields("strLeft").Value) Then objReport.Left = "" Else objReport.Left = CStr(.Fields("strLeft").Value)
                    If IsDBNull(.Fields("strTop").Value) Then objReport.Top = "" Else objReport.Top = CStr(.Fields("strTop").Value)
                    .MoveNext()
                Loop
                objReport = Nothing
                blnRtn = True
            Else
                blnRtn = False
            End If
        End With

        ' rcol receives the collection even when no rows were copied. An error re-raised from the
        ' loop skips this line.
        rcol = colReports

        objReport = Nothing
        colReports = Nothing
        CopyRstToCollForReport = blnRtn

        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        ' Error 3265 resumes at the next statement, so only the field assignment that raised it is
        ' lost for that row.
        If Err.Number = 3265 Then Resume Next            'no action
        ' Errors whose source matches the application title are renamed to PROC_NAME before Raise
        ' passes them on. Other sources are kept.
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then objError.Source = PROC_NAME
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' used to populate a report dept s div s loc s object
    ''' from the supplied recordset
    ''' - returns TRUE if it manages to copy records across
    ''' </summary>

    Private Function CopyRstToCollForReportDeptDivLoc(ByRef rst As ADODB.Recordset, ByRef rcol As clsReportDeptDivLocs) As Boolean

        Const PROC_NAME As String = "clsQTACBL.CopyRstToCollForReportDeptDivLoc"

        ' Same rewind, loop and error pattern as CopyRstToCollForReport, producing
        ' clsReportDeptDivLoc items.
        On Error GoTo PROC_ERR

        Dim colReportDeptDivLoc As New clsReportDeptDivLocs
        Dim blnRtn As Boolean
        Dim objReportDeptDivLoc As New clsReportDeptDivLoc

        With rst
            If .BOF = False Then
                .MoveFirst()
                Do While .EOF = False
                    objReportDeptDivLoc = colReportDeptDivLoc.Add("")
                    ' Keys here go through CInt, so a value outside Integer range raises an error
                    ' that is passed on to the caller.
                    If IsDBNull(.Fields("lngPKReportDeptDivLoc").Value) Then objReportDeptDivLoc.PKReportDeptDivLoc = -1 Else objReportDeptDivLoc.PKReportDeptDivLoc = CInt(.Fields("lngPKReportDeptDivLoc").Value)
                    If IsDBNull(.Fields("lngFKReport").Value) Then objReportDeptDivLoc.FKReport = -1 Else objReportDeptDivLoc.FKReport = CInt(.Fields("lngFKReport").Value)
                    If IsDBNull(.Fields("lngFKCompany").Value) Then objReportDeptDivLoc.FKCompany = -1 Else objReportDeptDivLoc.FKCompany = CInt(.Fields("lngFKCompany").Value)
                    ' Each of the three LevelCbo columns falls back to -1 on its own when null.
                    If IsDBNull(.Fields("lngLevelCbo1").Value) Then objReportDeptDivLoc.LevelCbo1 = -1 Else objReportDeptDivLoc.LevelCbo1 = CInt(.Fields("lngLevelCbo1").Value)
                    If IsDBNull(.Fields("lngLevelCbo2").Value) Then objReportDeptDivLoc.LevelCbo2 = -1 Else objReportDeptDivLoc.LevelCbo2 = CInt(.Fields("lngLevelCbo2").Value)
                    If IsDBNull(.Fields("lngLevelCbo3").Value) Then objReportDeptDivLoc.LevelCbo3 = -1 Else objReportDeptDivLoc.LevelCbo3 = CInt(.Fields("lngLevelCbo3").Value)
                    .MoveNext()
                Loop
                objReportDeptDivLoc = Nothing
                blnRtn = True
            Else
                blnRtn = False
            End If
        End With

        ' Handing the collection out through rcol keeps it alive after the local reference is
        ' cleared below.
        rcol = colReportDeptDivLoc

        objReportDeptDivLoc = Nothing
        colReportDeptDivLoc = Nothing
        CopyRstToCollForReportDeptDivLoc = blnRtn

        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        ' As above, only error 3265 is absorbed, and it is absorbed one statement at a time.
        If Err.Number = 3265 Then Resume Next            'no action
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then objError.Source = PROC_NAME
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

End Class
