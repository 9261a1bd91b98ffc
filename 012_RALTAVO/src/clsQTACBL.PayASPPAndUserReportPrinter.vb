' Converts ADO recordsets into collections of pay and user-report-printer objects, builds the six
' positional parameters for a user-report-printer command, and looks up printer and
' user-report-printer keys with single-value SELECTs. Both copy routines walk the recordset from
' its first row and give each column a fixed default when it is null. The two lookup functions
' each build a text command on mcnnTorteTec, fetch through mobjTalmevikDA.TalmevikGetRecordset,
' read the first row and close the recordset. Every routine re-raises its errors, renaming a
' Source equal to the application title to the routine's own name.
Imports ADODB
Imports TALMEVIK1617DAEOY.clsQTACDA
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Returns True when the recordset had rows and False when it was empty; in both cases rcol
    ''' receives a new collection, empty in the False case.
    ''' </summary>
    Private Function CopyRstToCollForPayASPP(ByRef rst As ADODB.Recordset, ByRef rcol As clsPayASPPs) As Boolean
        On Error GoTo PROC_ERR

        Dim lcolPayASPPs As clsPayASPPs = New clsPayASPPs
        Dim lobjPayASPP As clsPayASPP = New clsPayASPP

        With rst
            ' With BOF False, MoveFirst rewinds a recordset that a caller may already have read,
            ' so every row is copied.
            If .BOF = False Then
                .MoveFirst()
                While .EOF = False
                    ' Add("") creates the item inside the collection and returns it, so the
                    ' assignments below fill an object the collection already holds.
                    lobjPayASPP = lcolPayASPPs.Add("")

                    ' Null defaults: -1 for keys and week number, 1/1/1800 for dates, 0 for
                    ' amounts and day counts, False for the flag and an empty string for the
                    ' reason.
                    If IsDBNull(.Fields("lngPKPayASPP").Value) Then
                        lobjPayASPP.PKPayASPP = -1
                    Else
                        lobjPayASPP.PKPayASPP = CLng(.Fields("lngPKPayASPP").Value)
                    End If

                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        lobjPayASPP.FKPay = -1
                    Else
                        lobjPayASPP.FKPay = CLng(.Fields("lngFKPay").Value)
                    End If

                    If IsDBNull(.Fields("dtmASPPThisPeriodStartDate").Value) Then
                        ' A null date is stored as the 1/1/1800 marker, so code reading these
                        ' objects cannot tell it from a real 1/1/1800 value.
                        lobjPayASPP.ASPPThisPeriodStartDate = #1/1/1800#
                    Else
                        lobjPayASPP.ASPPThisPeriodStartDate = CDate(.Fields("dtmASPPThisPeriodStartDate").Value)
                    End If

                    If IsDBNull(.Fields("dtmASPPThisPeriodEndDate").Value) Then
                        lobjPayASPP.ASPPThisPeriodEndDate = #1/1/1800#
                    Else
                        lobjPayASPP.ASPPThisPeriodEndDate = CDate(.Fields("dtmASPPThisPeriodEndDate").Value)
                    End If

                    If IsDBNull(.Fields("dblASPPThisPeriodAmount").Value) Then
                        lobjPayASPP.ASPPThisPeriodAmount = 0
                    Else
                        lobjPayASPP.ASPPThisPeriodAmount = CDbl(.Fields("dblASPPThisPeriodAmount").Value)
                    End If

                    If IsDBNull(.Fields("blnASPPNotDue").Value) Then
                        lobjPayASPP.ASPPNotDue = False
                    Else
                        lobjPayASPP.ASPPNotDue = CBool(.Fields("blnASPPNotDue").Value)
                    End If

                    If IsDBNull(.Fields("strASPPNotDueReason").Value) Then
                        lobjPayASPP.ASPPNotDueReason = ""
                    Else
                        lobjPayASPP.ASPPNotDueReason = CStr(.Fields("strASPPNotDueReason").Value)
                    End If

                    If IsDBNull(.Fields("dblBFKITDaysTaken").Value) Then
                        lobjPayASPP.BFKITDaysTaken = 0
                    Else
                        lobjPayASPP.BFKITDaysTaken = CDbl(.Fields("dblBFKITDaysTaken").Value)
                    End If

                    If IsDBNull(.Fields("dblKITDaysTakenThisPeriod").Value) Then
                        lobjPayASPP.KITDaysTakenThisPeriod = 0
                    Else
                        lobjPayASPP.KITDaysTakenThisPeriod = CDbl(.Fields("dblKITDaysTakenThisPeriod").Value)
                    End If

                    If IsDBNull(.Fields("lngWeekNo").Value) Then
                        lobjPayASPP.WeekNo = -1
                    Else
                        lobjPayASPP.WeekNo = CLng(.Fields("lngWeekNo").Value)
                    End If

                    ' Without MoveNext the While loop would never reach EOF.
                    .MoveNext()
                End While

                lobjPayASPP = Nothing

                CopyRstToCollForPayASPP = True
            Else
                CopyRstToCollForPayASPP = False
            End If
        End With

        rcol = lcolPayASPPs
        lobjPayASPP = Nothing
        lcolPayASPPs = Nothing

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' 3265 is ADO's item-not-found error, raised when a named field is absent from the
        ' recordset; execution resumes at the statement after the failing one, so a missing column
        ' does not stop the copy.
        If Err.Number = 3265 Then Resume Next
        With Err
            ' Only a Source matching the application title, ignoring case, is replaced; a Source
            ' set by ADO or another component passes through unchanged.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.CopyRstToCollForPayASPP"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends six integer input parameters to rcmdTorteTec and leaves any existing parameters in
    ''' place. With text commands ADO binds parameters by position, so this order must match the
    ''' placeholder order in the SQL. Failures are raised rather than returned as False.
    ''' </summary>
    Private Function AppendUserReportPrinterQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjUserReportPrinter As clsUserReportPrinter) As Boolean
        ' Any failing Append jumps to PROC_ERR and is re-raised, so the function returns True or
        ' raises and never returns False.
        On Error GoTo PROC_ERR

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKReport:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjUserReportPrinter.FKReport))
            .Parameters.Append(.CreateParameter("lngFKPrinter:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjUserReportPrinter.FKPrinter))
            .Parameters.Append(.CreateParameter("lngFKUser:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjUserReportPrinter.FKUser))
            .Parameters.Append(.CreateParameter("lngPaperSize:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjUserReportPrinter.PaperSize))
            .Parameters.Append(.CreateParameter("lngPaperBin:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjUserReportPrinter.PaperBin))
            .Parameters.Append(.CreateParameter("lngDuplex:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjUserReportPrinter.Duplex))
        End With

        ' Reached only after all six Append calls succeed.
        AppendUserReportPrinterQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendUserReportPrinterQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True when rows were copied and False when the recordset was empty; rcol receives a
    ''' new collection either way.
    ''' </summary>
    Private Function CopyRstToCollForUserReportPrinter(ByRef rst As ADODB.Recordset, ByRef rcol As clsUserReportPrinters) As Boolean
        On Error GoTo PROC_ERR

        Dim lcolUserReportPrinters As clsUserReportPrinters = New clsUserReportPrinters
        Dim lobjUserReportPrinter As clsUserReportPrinter = New clsUserReportPrinter

        With rst
            If .BOF = False Then
                .MoveFirst()
                While .EOF = False
                    ' Each row adds one new item; the same field name is never matched against an
                    ' existing item, so duplicate rows give duplicate items.
                    lobjUserReportPrinter = lcolUserReportPrinters.Add("")

                    ' Every null column, keys and printer settings alike, maps to -1.
                    If IsDBNull(.Fields("lngPKUserReportPrinter").Value) Then
                        lobjUserReportPrinter.PKUserReportPrinter = -1
                    Else
                        ' CInt converts to a 32-bit Integer; a value outside that range raises an
                        ' overflow, which the handler re-raises to the caller.
                        lobjUserReportPrinter.PKUserReportPrinter = CInt(.Fields("lngPKUserReportPrinter").Value)
                    End If

                    If IsDBNull(.Fields("lngFKReport").Value) Then
                        lobjUserReportPrinter.FKReport = -1
                    Else
                        lobjUserReportPrinter.FKReport = CInt(.Fields("lngFKReport").Value)
                    End If

                    If IsDBNull(.Fields("lngFKPrinter").Value) Then
                        lobjUserReportPrinter.FKPrinter = -1
                    Else
                        lobjUserReportPrinter.FKPrinter = CInt(.Fields("lngFKPrinter").Value)
                    End If

                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        lobjUserReportPrinter.FKUser = -1
                    Else
                        lobjUserReportPrinter.FKUser = CInt(.Fields("lngFKUser").Value)
                    End If

                    If IsDBNull(.Fields("lngPaperSize").Value) Then
                        lobjUserReportPrinter.PaperSize = -1
                    Else
                        lobjUserReportPrinter.PaperSize = CInt(.Fields("lngPaperSize").Value)
                    End If

                    If IsDBNull(.Fields("lngPaperBin").Value) Then
                        lobjUserReportPrinter.PaperBin = -1
                    Else
                        lobjUserReportPrinter.PaperBin = CInt(.Fields("lngPaperBin").Value)
                    End If

                    If IsDBNull(.Fields("lngDuplex").Value) Then
                        lobjUserReportPrinter.Duplex = -1
                    Else
                        lobjUserReportPrinter.Duplex = CInt(.Fields("lngDuplex").Value)
                    End If

                    ' Advances the cursor; the loop ends once EOF is True.
                    .MoveNext()
                End While

                lobjUserReportPrinter = Nothing

                CopyRstToCollForUserReportPrinter = True
            Else
                CopyRstToCollForUserReportPrinter = False
            End If
        End With

        rcol = lcolUserReportPrinters
        lobjUserReportPrinter = Nothing
        lcolUserReportPrinters = Nothing

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' A missing field is skipped, as in the pay copy routine, instead of aborting the copy.
        If Err.Number = 3265 Then Resume Next
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.CopyRstToCollForUserReportPrinter"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns the printer key for a device name, or 0 when no row matches.
    ''' </summary>
    Public Function TorteTecReturnPrinterPK(strPrinterName As String) As Integer

        On Error GoTo PROC_ERR

        Dim lrstPrinters As ADODB.Recordset
        Dim lcmdTorteTec As ADODB.Command
        Dim lblnOK As Boolean
        Dim strSQLSelect As String

        lcmdTorteTec = New ADODB.Command
        ' TimeDelay is converted with CInt and used as the command timeout in seconds.
        lcmdTorteTec.CommandTimeout = CInt(TimeDelay)

        With lcmdTorteTec
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = CommandTypeEnum.adCmdText

            ' Single quotes are doubled so the name stays one SQL string literal: a device name
            ' Bob's gives where strDeviceName = 'Bob''s'.
            strSQLSelect = "SELECT lngPKPrinter" _
                    & " from tblPrinter" _
                    & " where strDeviceName =  '" & Replace(strPrinterName, "'", "''") & "'"

            .CommandText = strSQLSelect
        End With

        lrstPrinters = New ADODB.Recordset
        lrstPrinters.LockType = LockTypeEnum.adLockReadOnly

        ' The Boolean result is stored but not tested; the row check below decides the return
        ' value.
        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdTorteTec, lrstPrinters, 1)

        lcmdTorteTec = Nothing

        With lrstPrinters
            ' EOF and BOF are both True only for an empty result, which returns 0.
            If Not (.EOF And .BOF) Then
                .MoveFirst()
                ' With no ORDER BY, when several rows share a device name the first one the server
                ' returns is used.
                TorteTecReturnPrinterPK = CInt(.Fields("lngPKPrinter").Value)
            Else
                TorteTecReturnPrinterPK = 0
            End If
        End With

        ' The recordset is closed only when still open, so closing never raises on an already
        ' closed object.
        If lrstPrinters.State <> ObjectStateEnum.adStateClosed Then lrstPrinters.Close()
        lrstPrinters = Nothing

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' The recordset is closed before re-raising; the Nothing check covers an error raised
        ' before the recordset was created.
        If Not lrstPrinters Is Nothing Then
            If lrstPrinters.State <> ObjectStateEnum.adStateClosed Then lrstPrinters.Close()
        End If
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecReturnPrinterPK"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns the key of the user-report-printer row for a user and report pair, or 0 when none
    ''' exists.
    ''' </summary>
    Public Function TorteTecReturnUserReportPrinterPK(vlngFKUser As Integer, _
                                            vlngFKReport As Integer) As Integer

        On Error GoTo PROC_ERR

        Dim lrstPrinters As ADODB.Recordset
        Dim lcmdTorteTec As ADODB.Command
        Dim lblnOK As Boolean
        Dim strSQLSelect As String

        lcmdTorteTec = New ADODB.Command
        lcmdTorteTec.CommandTimeout = CInt(TimeDelay)

        With lcmdTorteTec
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = CommandTypeEnum.adCmdText

            ' Both Integer keys are joined straight into the text: user 5 and report 12 give where
            ' lngFKUser =  5 and lngFKReport =  12.
            strSQLSelect = "SELECT lngPKUserReportPrinter" _
                    & " from tblUserReportPrinter" _
                    & " where lngFKUser =  " & vlngFKUser _
                    & " and lngFKReport =  " & vlngFKReport

            .CommandText = strSQLSelect
        End With

        lrstPrinters = New ADODB.Recordset
        lrstPrinters.LockType = LockTypeEnum.adLockReadOnly

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdTorteTec, lrstPrinters, 1)

        lcmdTorteTec = Nothing

        With lrstPrinters
            ' An empty result returns 0; otherwise only the first row is read, so further matching
            ' rows are ignored.
            If Not (.EOF And .BOF) Then
                .MoveFirst()
                TorteTecReturnUserReportPrinterPK = CInt(.Fields("lngPKUserReportPrinter").Value)
            Else
                TorteTecReturnUserReportPrinterPK = 0
            End If
        End With

        ' Closing and releasing here matches the cleanup in the error path.
        If lrstPrinters.State <> ObjectStateEnum.adStateClosed Then lrstPrinters.Close()
        lrstPrinters = Nothing

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' Closes any open recordset before the error is passed up.
        If Not lrstPrinters Is Nothing Then
            If lrstPrinters.State <> ObjectStateEnum.adStateClosed Then lrstPrinters.Close()
        End If
        With Err
            ' The error is re-raised with this function as Source when it came from the
            ' application itself.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecReturnUserReportPrinterPK"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


End Class
