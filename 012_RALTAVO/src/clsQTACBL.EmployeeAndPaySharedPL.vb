Option Strict Off
Option Explicit On

Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Adds fourteen input parameters to the command and returns True. On any failure the handler
    ''' re-raises, so callers see either True or an error, never False. The Append calls must keep
    ''' this exact order and count, because the command passes them in the order they were added.
    ''' </summary>
    Private Function AppendEmployeeSharedPLQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjEmployeeSharedPL As clsEmployeeSharedPL) As Boolean
        On Error GoTo AppendEmployeeSharedPLQueryParamsError

        With rcmdTorteTec
            ' Deal with input parameters
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, , vobjEmployeeSharedPL.FKEmployee))
            ' A FKPartnerDetails of -1, set by CopyRstToCollForEmployeeSharedPL when the column
            ' was null, is sent as the integer -1 and not as a null.
            .Parameters.Append(.CreateParameter("lngFKPartnerDetails:", adInteger, adParamInput, , vobjEmployeeSharedPL.FKPartnerDetails))
            ' Dates go out as adDate. A #1/1/1800# placeholder from the copy routine is stored as
            ' that real date, so the pair of routines round-trips it.
            .Parameters.Append(.CreateParameter("dtmDOBorAdoptionCertIssued:", ADODB.DataTypeEnum.adDate, adParamInput, , vobjEmployeeSharedPL.DOBorAdoptionCertIssued))
            .Parameters.Append(.CreateParameter("blnAdoption:", adBoolean, adParamInput, , vobjEmployeeSharedPL.Adoption))
            .Parameters.Append(.CreateParameter("dtmExpectedDateofBirthOrAdoption:", ADODB.DataTypeEnum.adDate, adParamInput, , vobjEmployeeSharedPL.ExpectedDateofBirthOrAdoption))
            .Parameters.Append(.CreateParameter("dtmActualDateofBirthOrAdoption:", ADODB.DataTypeEnum.adDate, adParamInput, , vobjEmployeeSharedPL.ActualDateofBirthOrAdoption))
            .Parameters.Append(.CreateParameter("dtmLeaveStartDate:", ADODB.DataTypeEnum.adDate, adParamInput, , vobjEmployeeSharedPL.LeaveStartDate))
            .Parameters.Append(.CreateParameter("dtmLeaveStopDate:", ADODB.DataTypeEnum.adDate, adParamInput, , vobjEmployeeSharedPL.LeaveStopDate))
            .Parameters.Append(.CreateParameter("blnDeclarationProvided:", adBoolean, adParamInput, , vobjEmployeeSharedPL.DeclarationProvided))
            ' Fixed-width types such as adInteger and adDouble need no size argument, which is why
            ' that position is left empty.
            .Parameters.Append(.CreateParameter("lngBasicPayAdjustmentType:", adInteger, adParamInput, , vobjEmployeeSharedPL.BasicPayAdjustmentType))
            .Parameters.Append(.CreateParameter("dblAverageWeeklyEarnings:", adDouble, adParamInput, , vobjEmployeeSharedPL.AverageWeeklyEarnings))
            .Parameters.Append(.CreateParameter("dblLELOfCurrentTaxYear:", adDouble, adParamInput, , vobjEmployeeSharedPL.LELOfCurrentTaxYear))
            .Parameters.Append(.CreateParameter("lngFKRTILog:", adInteger, adParamInput, , vobjEmployeeSharedPL.FKRTILog))
            ' Swaps a Nothing status for an empty string so the parameter always gets a string
            ' value. The object is passed by reference value, so this change is also visible on
            ' the caller's instance.
            If vobjEmployeeSharedPL.FPSStatus Is Nothing Then vobjEmployeeSharedPL.FPSStatus = ""
            ' The declared size is a single character, so the status is expected to be a
            ' one-character code.
            .Parameters.Append(.CreateParameter("strFPSStatus:", adVarChar, adParamInput, 1, vobjEmployeeSharedPL.FPSStatus))
        End With

        AppendEmployeeSharedPLQueryParams = True

        Exit Function

AppendEmployeeSharedPLQueryParamsError:

        ' The source is retagged only when it still equals the assembly name, i.e. the error was
        ' raised by this project without a more specific source. A source already naming an inner
        ' method is kept as it is.
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.AppendEmployeeSharedPLQueryParams"
            End If
            ' Re-raising passes the error to the caller, so nothing after this point runs.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function
    ''' <summary>
    ''' Replaces rcol with a new collection holding one object per row. Returns True when the
    ''' recordset had rows and False when it was empty. In the empty case rcol still receives a new,
    ''' empty collection rather than keeping its old contents.
    ''' </summary>
    Private Function CopyRstToCollForEmployeeSharedPL(ByRef rst As ADODB.Recordset, ByRef rcol As clsEmployeeSharedPLs) As Boolean
        On Error GoTo CopyRstToCollForEmployeeSharedPLError

        Dim lobjEmployeeSharedPLs As clsEmployeeSharedPLs
        Dim fblnReturn As Boolean
        Dim lobjEmployeeSharedPL As clsEmployeeSharedPL

        lobjEmployeeSharedPLs = New clsEmployeeSharedPLs
        lobjEmployeeSharedPL = New clsEmployeeSharedPL


        With rst
            ' An empty recordset has BOF and EOF both True. Testing BOF alone is enough to tell
            ' "no rows" apart from a cursor that is merely positioned past the end.
            If .BOF = False Then
                ' Rewinds first so rows the cursor has already passed are included too.
                .MoveFirst()
                Do While .EOF = False
                    ' Each row gets a fresh item from the collection's Add, and the If blocks
                    ' below fill it. The object created before the loop is replaced here, so it
                    ' never reaches the collection.
                    lobjEmployeeSharedPL = lobjEmployeeSharedPLs.Add("")

                    ' Null keys and integer references become -1. For example, a row with a null
                    ' lngFKPartnerDetails yields FKPartnerDetails = -1, and callers have to test
                    ' for -1 rather than for a null.
                    If IsDBNull(.Fields("lngPKEmployeeSharedPL").Value) = True Then
                        lobjEmployeeSharedPL.PKEmployeeSharedPL = -1
                    Else
                        lobjEmployeeSharedPL.PKEmployeeSharedPL = .Fields("lngPKEmployeeSharedPL").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) = True Then
                        lobjEmployeeSharedPL.FKEmployee = -1
                    Else
                        lobjEmployeeSharedPL.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    If IsDBNull(.Fields("lngFKPartnerDetails").Value) = True Then
                        lobjEmployeeSharedPL.FKPartnerDetails = -1
                    Else
                        lobjEmployeeSharedPL.FKPartnerDetails = .Fields("lngFKPartnerDetails").Value
                    End If

                    If IsDBNull(.Fields("dtmDOBorAdoptionCertIssued").Value) = True Then
                        ' Null dates become #1/1/1800#, so any code that checks whether a date is
                        ' set must compare against that value.
                        lobjEmployeeSharedPL.DOBorAdoptionCertIssued = #1/1/1800#
                    Else
                        lobjEmployeeSharedPL.DOBorAdoptionCertIssued = .Fields("dtmDOBorAdoptionCertIssued").Value
                    End If

                    ' Null flags read as False, so a missing flag looks the same as an explicit
                    ' False.
                    If IsDBNull(.Fields("blnAdoption").Value) = True Then
                        lobjEmployeeSharedPL.Adoption = False
                    Else
                        lobjEmployeeSharedPL.Adoption = .Fields("blnAdoption").Value
                    End If

                    If IsDBNull(.Fields("dtmExpectedDateofBirthOrAdoption").Value) = True Then
                        lobjEmployeeSharedPL.ExpectedDateofBirthOrAdoption = #1/1/1800#
                    Else
                        lobjEmployeeSharedPL.ExpectedDateofBirthOrAdoption = .Fields("dtmExpectedDateofBirthOrAdoption").Value
                    End If

                    If IsDBNull(.Fields("dtmActualDateofBirthOrAdoption").Value) = True Then
                        lobjEmployeeSharedPL.ActualDateofBirthOrAdoption = #1/1/1800#
                    Else
                        lobjEmployeeSharedPL.ActualDateofBirthOrAdoption = .Fields("dtmActualDateofBirthOrAdoption").Value
                    End If

                    If IsDBNull(.Fields("dtmLeaveStartDate").Value) = True Then
                        lobjEmployeeSharedPL.LeaveStartDate = #1/1/1800#
                    Else
                        lobjEmployeeSharedPL.LeaveStartDate = .Fields("dtmLeaveStartDate").Value
                    End If

                    If IsDBNull(.Fields("dtmLeaveStopDate").Value) = True Then
                        lobjEmployeeSharedPL.LeaveStopDate = #1/1/1800#
                    Else
                        lobjEmployeeSharedPL.LeaveStopDate = .Fields("dtmLeaveStopDate").Value
                    End If

                    If IsDBNull(.Fields("blnDeclarationProvided").Value) = True Then
                        lobjEmployeeSharedPL.DeclarationProvided = False
                    Else
                        lobjEmployeeSharedPL.DeclarationProvided = .Fields("blnDeclarationProvided").Value
                    End If

                    ' BasicPayAdjustmentType follows the integer rule: null becomes -1, which lies
                    ' outside whatever codes the column holds.
                    If IsDBNull(.Fields("lngBasicPayAdjustmentType").Value) = True Then
                        lobjEmployeeSharedPL.BasicPayAdjustmentType = -1
                    Else
                        lobjEmployeeSharedPL.BasicPayAdjustmentType = .Fields("lngBasicPayAdjustmentType").Value
                    End If

                    ' Null amounts become 0, so after loading a null cannot be told apart from a
                    ' stored zero.
                    If IsDBNull(.Fields("dblAverageWeeklyEarnings").Value) = True Then
                        lobjEmployeeSharedPL.AverageWeeklyEarnings = 0
                    Else
                        lobjEmployeeSharedPL.AverageWeeklyEarnings = .Fields("dblAverageWeeklyEarnings").Value
                    End If

                    If IsDBNull(.Fields("dblLELOfCurrentTaxYear").Value) = True Then
                        lobjEmployeeSharedPL.LELOfCurrentTaxYear = 0
                    Else
                        lobjEmployeeSharedPL.LELOfCurrentTaxYear = .Fields("dblLELOfCurrentTaxYear").Value
                    End If

                    If IsDBNull(.Fields("lngFKRTILog").Value) = True Then
                        lobjEmployeeSharedPL.FKRTILog = -1
                    Else
                        lobjEmployeeSharedPL.FKRTILog = .Fields("lngFKRTILog").Value
                    End If

                    ' A null status becomes "", the same value the Append routine substitutes for
                    ' Nothing.
                    If IsDBNull(.Fields("strFPSStatus").Value) = True Then
                        lobjEmployeeSharedPL.FPSStatus = ""
                    Else
                        lobjEmployeeSharedPL.FPSStatus = .Fields("strFPSStatus").Value
                    End If

                    ' Advancing is what ends the loop at EOF, so removing or skipping this call
                    ' leaves the loop repeating the same row forever.
                    .MoveNext()
                Loop
                lobjEmployeeSharedPL = Nothing
                fblnReturn = True
            Else
                fblnReturn = False
            End If
        End With

        ' The collection is handed to the caller through the ByRef parameter. The Boolean result
        ' only reports whether any rows were found.
        rcol = lobjEmployeeSharedPLs

        lobjEmployeeSharedPL = Nothing
        lobjEmployeeSharedPLs = Nothing
        CopyRstToCollForEmployeeSharedPL = fblnReturn

        Exit Function

CopyRstToCollForEmployeeSharedPLError:

        ' Error 3265 means a named column is absent from the recordset. Resume Next lets the copy
        ' continue, so that property is simply not read from the row and the rest of the columns
        ' still load.
        If Err.Number = 3265 Then
            'Field/item not found in this collection corresponding to the string name supplied
            Resume Next
        End If
        With Err
            ' Here the source is compared case-insensitively against the application title,
            ' whereas the Append routines compare it exactly against the assembly name.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForEmployeeSharedPL"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function
    ''' <summary>
    ''' Pay-level counterpart of AppendEmployeeSharedPLQueryParams. It adds ten input parameters in
    ''' a fixed order and returns True, or re-raises on failure.
    ''' </summary>
    Private Function AppendPaySharedPLQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPaySharedPL As clsPaySharedPL) As Boolean
        On Error GoTo AppendPaySharedPLQueryParamsError

        With rcmdTorteTec
            ' Deal with input parameters
            .Parameters.Append(.CreateParameter("lngFKPay:", adInteger, adParamInput, , vobjPaySharedPL.FKPay))
            .Parameters.Append(.CreateParameter("lngFKPartnerDetails:", adInteger, adParamInput, , vobjPaySharedPL.FKPartnerDetails))
            .Parameters.Append(.CreateParameter("dtmSharedPLThisPeriodStartDate:", ADODB.DataTypeEnum.adDate, adParamInput, , vobjPaySharedPL.SharedPLThisPeriodStartDate))
            .Parameters.Append(.CreateParameter("dtmSharedPLThisPeriodEndDate:", ADODB.DataTypeEnum.adDate, adParamInput, , vobjPaySharedPL.SharedPLThisPeriodEndDate))
            ' The period amount goes out as a double. A 0 loaded from a null by the copy routine
            ' is stored as a real zero.
            .Parameters.Append(.CreateParameter("dblSharedPLThisPeriodAmount:", adDouble, adParamInput, , vobjPaySharedPL.SharedPLThisPeriodAmount))
            .Parameters.Append(.CreateParameter("blnSharedPLNotDue:", adBoolean, adParamInput, , vobjPaySharedPL.SharedPLNotDue))
            ' Like FPSStatus above, a Nothing reason is replaced on the caller's object itself so
            ' the parameter always carries a string.
            If vobjPaySharedPL.SharedPLNotDueReason Is Nothing Then vobjPaySharedPL.SharedPLNotDueReason = ""
            ' The reason parameter is declared with a size of 50 characters.
            .Parameters.Append(.CreateParameter("strSharedPLNotDueReason:", adVarChar, adParamInput, 50, vobjPaySharedPL.SharedPLNotDueReason))
            ' Split days are doubles, so fractional day counts such as 0.5 are passed through
            ' unchanged.
            .Parameters.Append(.CreateParameter("dblBFSplitDaysTaken:", adDouble, adParamInput, , vobjPaySharedPL.BFSplitDaysTaken))
            .Parameters.Append(.CreateParameter("dblSplitDaysTakenThisPeriod:", adDouble, adParamInput, , vobjPaySharedPL.SplitDaysTakenThisPeriod))
            ' WeekNo is the last parameter, so the query's parameter list must end with it.
            .Parameters.Append(.CreateParameter("lngWeekNo:", adInteger, adParamInput, , vobjPaySharedPL.WeekNo))
        End With

        AppendPaySharedPLQueryParams = True

        Exit Function

AppendPaySharedPLQueryParamsError:

        ' Same tagging rule as the employee-level routine: the source becomes this method's name
        ' only when it still equals the assembly name.
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.AppendPaySharedPLQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function
    ''' <summary>
    ''' Pay-level counterpart of CopyRstToCollForEmployeeSharedPL, with the same return rule. It
    ''' returns True when rows existed and False for an empty recordset, and in both cases rcol
    ''' receives a new collection.
    ''' </summary>
    Private Function CopyRstToCollForPaySharedPL(ByRef rst As ADODB.Recordset, ByRef rcol As clsPaySharedPLs) As Boolean
        On Error GoTo CopyRstToCollForPaySharedPLError

        Dim lobjPaySharedPLs As clsPaySharedPLs
        Dim fblnReturn As Boolean
        Dim lobjPaySharedPL As clsPaySharedPL

        lobjPaySharedPLs = New clsPaySharedPLs
        lobjPaySharedPL = New clsPaySharedPL


        With rst
            If .BOF = False Then
                .MoveFirst()
                Do While .EOF = False
                    ' Each row becomes a new item added to the collection before its fields are
                    ' filled.
                    lobjPaySharedPL = lobjPaySharedPLs.Add("")

                    If IsDBNull(.Fields("lngPKPaySharedPL").Value) = True Then
                        lobjPaySharedPL.PKPaySharedPL = -1
                    Else
                        lobjPaySharedPL.PKPaySharedPL = .Fields("lngPKPaySharedPL").Value
                    End If

                    If IsDBNull(.Fields("lngFKPay").Value) = True Then
                        lobjPaySharedPL.FKPay = -1
                    Else
                        lobjPaySharedPL.FKPay = .Fields("lngFKPay").Value
                    End If

                    If IsDBNull(.Fields("lngFKPartnerDetails").Value) = True Then
                        lobjPaySharedPL.FKPartnerDetails = -1
                    Else
                        lobjPaySharedPL.FKPartnerDetails = .Fields("lngFKPartnerDetails").Value
                    End If

                    ' Period start and end dates use the same #1/1/1800# placeholder when null.
                    If IsDBNull(.Fields("dtmSharedPLThisPeriodStartDate").Value) = True Then
                        lobjPaySharedPL.SharedPLThisPeriodStartDate = #1/1/1800#
                    Else
                        lobjPaySharedPL.SharedPLThisPeriodStartDate = .Fields("dtmSharedPLThisPeriodStartDate").Value
                    End If

                    If IsDBNull(.Fields("dtmSharedPLThisPeriodEndDate").Value) = True Then
                        lobjPaySharedPL.SharedPLThisPeriodEndDate = #1/1/1800#
                    Else
                        lobjPaySharedPL.SharedPLThisPeriodEndDate = .Fields("dtmSharedPLThisPeriodEndDate").Value
                    End If

                    ' A null period amount loads as 0, so a pay record with no amount and one with
                    ' a zero amount look alike.
                    If IsDBNull(.Fields("dblSharedPLThisPeriodAmount").Value) = True Then
                        lobjPaySharedPL.SharedPLThisPeriodAmount = 0
                    Else
                        lobjPaySharedPL.SharedPLThisPeriodAmount = .Fields("dblSharedPLThisPeriodAmount").Value
                    End If

                    ' A null not-due flag reads as False, and a null reason as "", so an unset row
                    ' looks like an ordinary due period with no reason.
                    If IsDBNull(.Fields("blnSharedPLNotDue").Value) = True Then
                        lobjPaySharedPL.SharedPLNotDue = False
                    Else
                        lobjPaySharedPL.SharedPLNotDue = .Fields("blnSharedPLNotDue").Value
                    End If

                    If IsDBNull(.Fields("strSharedPLNotDueReason").Value) = True Then
                        lobjPaySharedPL.SharedPLNotDueReason = ""
                    Else
                        lobjPaySharedPL.SharedPLNotDueReason = .Fields("strSharedPLNotDueReason").Value
                    End If

                    ' Both split-day counts default to 0 when null, so later arithmetic on them
                    ' never meets a null.
                    If IsDBNull(.Fields("dblBFSplitDaysTaken").Value) = True Then
                        lobjPaySharedPL.BFSplitDaysTaken = 0
                    Else
                        lobjPaySharedPL.BFSplitDaysTaken = .Fields("dblBFSplitDaysTaken").Value
                    End If

                    If IsDBNull(.Fields("dblSplitDaysTakenThisPeriod").Value) = True Then
                        lobjPaySharedPL.SplitDaysTakenThisPeriod = 0
                    Else
                        lobjPaySharedPL.SplitDaysTakenThisPeriod = .Fields("dblSplitDaysTakenThisPeriod").Value
                    End If

                    ' A null week number becomes -1, which lies outside the positive week numbers
                    ' a real period would carry.
                    If IsDBNull(.Fields("lngWeekNo").Value) = True Then
                        lobjPaySharedPL.WeekNo = -1
                    Else
                        lobjPaySharedPL.WeekNo = .Fields("lngWeekNo").Value
                    End If

                    ' Without this move the Do While test never reaches EOF.
                    .MoveNext()
                Loop
                lobjPaySharedPL = Nothing
                fblnReturn = True
            Else
                fblnReturn = False
            End If
        End With

        ' The caller's reference is replaced even when no rows were read.
        rcol = lobjPaySharedPLs

        lobjPaySharedPL = Nothing
        lobjPaySharedPLs = Nothing
        CopyRstToCollForPaySharedPL = fblnReturn

        Exit Function

CopyRstToCollForPaySharedPLError:

        ' A column missing from the recordset is skipped in the same way as in the employee-level
        ' copy, rather than ending the whole load.
        If Err.Number = 3265 Then
            'Field/item not found in this collection corresponding to the string name supplied
            Resume Next
        End If
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPaySharedPL"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function
End Class
