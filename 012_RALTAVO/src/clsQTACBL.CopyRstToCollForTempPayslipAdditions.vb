' Copies every row of an ADO recordset of temporary payslip addition records into a new
' clsTempPayslipAdditionss collection, one item per row, and passes that collection back through
' the ByRef parameter. The recordset is rewound and walked to EOF. For each row, Add supplies an
' item whose properties are then set column by column. Each database null is replaced by a
' default: -1 for lng columns, 0 for dbl columns and an empty string for str columns. The Boolean
' result tells the caller whether any row was found, and errors other than ADO's item-not-found
' error are re-raised to the caller.
Option Strict Off
Option Explicit On

Imports ADODB


Partial Public Class clsQTACBL

    ''' <summary>
    ''' rst must be an open recordset that is not Nothing, and the caller's cursor is moved by this
    ''' call. The method returns True when at least one row was copied and False for an empty
    ''' recordset. In both cases rcol receives a newly built collection, which is empty when the
    ''' result is False. If an error is re-raised, rcol keeps whatever the caller passed in.
    ''' </summary>
    Private Function CopyRstToCollForTempPayslipAdditions(ByRef rst As ADODB.Recordset, ByRef rcol As clsTempPayslipAdditionss) As Boolean
        ' A single unstructured handler covers the whole body, including every field read and
        ' every implicit conversion in the loop.
        On Error GoTo HandleError
        Dim colTempPayslipAdditionss As clsTempPayslipAdditionss
        Dim blnData As Boolean
        Dim objTempPayslipAdditions As clsTempPayslipAdditions

        ' A fresh collection is built on every call, so items from an earlier call are never
        ' merged in; the caller's previous collection is replaced, not extended.
        colTempPayslipAdditionss = New clsTempPayslipAdditionss
        objTempPayslipAdditions = New clsTempPayslipAdditions

        ' Every dotted member inside this block acts on the caller's own recordset, so cursor
        ' moves made here are visible to the caller after return.
        With rst
            ' An empty recordset has BOF and EOF both true, so it skips the loop and yields False.
            ' A non-empty recordset whose cursor was left at EOF by earlier reading still passes
            ' this test.
            If Not .BOF Then
                ' Rewinding makes the copy start at the first row wherever the caller left the
                ' cursor; without it, rows before the current position would be missed.
                .MoveFirst()
                ' Each pass fills one item from the current row and then advances; the loop ends
                ' once MoveNext steps past the last row, leaving the recordset at EOF.
                Do While Not .EOF
                    ' The same empty-string argument is passed for every row, and each row's
                    ' values are written to the object that Add returns.
                    objTempPayslipAdditions = colTempPayslipAdditionss.Add("")

                    ' Every lng column maps a null to -1, every dbl column to 0 and every str
                    ' column to an empty string, so a caller cannot tell a null amount from a
                    ' stored zero or a null text from a stored empty one.
                    If IsDBNull(.Fields("lngPKTempPayslipAdditions").Value) Then
                        objTempPayslipAdditions.PKTempPayslipAdditions = -1
                    Else
                        ' Field.Value is an Object. The assignment compiles only because Option
                        ' Strict is Off and is converted at run time, so a value that cannot
                        ' convert to the property's type raises an error that goes to HandleError.
                        objTempPayslipAdditions.PKTempPayslipAdditions = .Fields("lngPKTempPayslipAdditions").Value
                    End If

                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        objTempPayslipAdditions.FKUser = -1
                    Else
                        objTempPayslipAdditions.FKUser = .Fields("lngFKUser").Value
                    End If

                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        objTempPayslipAdditions.FKPay = -1
                    Else
                        objTempPayslipAdditions.FKPay = .Fields("lngFKPay").Value
                    End If

                    ' PayWM is read with the same -1 null default as the key columns around it,
                    ' not the 0 used for dbl columns.
                    If IsDBNull(.Fields("lngPayWM").Value) Then
                        objTempPayslipAdditions.PayWM = -1
                    Else
                        objTempPayslipAdditions.PayWM = .Fields("lngPayWM").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        objTempPayslipAdditions.FKEmployee = -1
                    Else
                        objTempPayslipAdditions.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    ' A null remaining amount becomes 0, the same value a stored zero produces.
                    If IsDBNull(.Fields("dblRemainingAdditions").Value) Then
                        objTempPayslipAdditions.RemainingAdditions = 0#
                    Else
                        objTempPayslipAdditions.RemainingAdditions = .Fields("dblRemainingAdditions").Value
                    End If

                    ' Fifteen numbered slots follow, 1 through 15, each read as description,
                    ' hours, rate and amount in that order, with the slot number appended to both
                    ' the column name and the property name.
                    If IsDBNull(.Fields("strDescription1").Value) Then
                        objTempPayslipAdditions.Description1 = ""
                    Else
                        objTempPayslipAdditions.Description1 = .Fields("strDescription1").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours1").Value) Then
                        objTempPayslipAdditions.NoHours1 = 0#
                    Else
                        objTempPayslipAdditions.NoHours1 = .Fields("dblNoHours1").Value
                    End If

                    If IsDBNull(.Fields("dblRate1").Value) Then
                        objTempPayslipAdditions.Rate1 = 0#
                    Else
                        objTempPayslipAdditions.Rate1 = .Fields("dblRate1").Value
                    End If

                    ' The amount is copied as stored and is not derived from hours and rate. For
                    ' example, hours 2, rate 10 and a stored amount of 25 leave Amount1 at 25.
                    If IsDBNull(.Fields("dblAmount1").Value) Then
                        objTempPayslipAdditions.Amount1 = 0#
                    Else
                        objTempPayslipAdditions.Amount1 = .Fields("dblAmount1").Value
                    End If

                    ' Slot 2 repeats the four reads of slot 1. The column names are literal
                    ' strings, so a renamed or missing column shows up only at run time as error
                    ' 3265, which the handler passes over rather than reporting.
                    If IsDBNull(.Fields("strDescription2").Value) Then
                        objTempPayslipAdditions.Description2 = ""
                    Else
                        objTempPayslipAdditions.Description2 = .Fields("strDescription2").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours2").Value) Then
                        objTempPayslipAdditions.NoHours2 = 0#
                    Else
                        objTempPayslipAdditions.NoHours2 = .Fields("dblNoHours2").Value
                    End If

                    If IsDBNull(.Fields("dblRate2").Value) Then
                        objTempPayslipAdditions.Rate2 = 0#
                    Else
                        objTempPayslipAdditions.Rate2 = .Fields("dblRate2").Value
                    End If

                    If IsDBNull(.Fields("dblAmount2").Value) Then
                        objTempPayslipAdditions.Amount2 = 0#
                    Else
                        objTempPayslipAdditions.Amount2 = .Fields("dblAmount2").Value
                    End If

                    If IsDBNull(.Fields("strDescription3").Value) Then
                        objTempPayslipAdditions.Description3 = ""
                    Else
                        objTempPayslipAdditions.Description3 = .Fields("strDescription3").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours3").Value) Then
                        objTempPayslipAdditions.NoHours3 = 0#
                    Else
                        objTempPayslipAdditions.NoHours3 = .Fields("dblNoHours3").Value
                    End If

                    If IsDBNull(.Fields("dblRate3").Value) Then
                        objTempPayslipAdditions.Rate3 = 0#
                    Else
                        objTempPayslipAdditions.Rate3 = .Fields("dblRate3").Value
                    End If

                    If IsDBNull(.Fields("dblAmount3").Value) Then
                        objTempPayslipAdditions.Amount3 = 0#
                    Else
                        objTempPayslipAdditions.Amount3 = .Fields("dblAmount3").Value
                    End If

                    If IsDBNull(.Fields("strDescription4").Value) Then
                        objTempPayslipAdditions.Description4 = ""
                    Else
                        objTempPayslipAdditions.Description4 = .Fields("strDescription4").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours4").Value) Then
                        objTempPayslipAdditions.NoHours4 = 0#
                    Else
                        objTempPayslipAdditions.NoHours4 = .Fields("dblNoHours4").Value
                    End If

                    If IsDBNull(.Fields("dblRate4").Value) Then
                        objTempPayslipAdditions.Rate4 = 0#
                    Else
                        objTempPayslipAdditions.Rate4 = .Fields("dblRate4").Value
                    End If

                    If IsDBNull(.Fields("dblAmount4").Value) Then
                        objTempPayslipAdditions.Amount4 = 0#
                    Else
                        objTempPayslipAdditions.Amount4 = .Fields("dblAmount4").Value
                    End If

                    If IsDBNull(.Fields("strDescription5").Value) Then
                        objTempPayslipAdditions.Description5 = ""
                    Else
                        objTempPayslipAdditions.Description5 = .Fields("strDescription5").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours5").Value) Then
                        objTempPayslipAdditions.NoHours5 = 0#
                    Else
                        objTempPayslipAdditions.NoHours5 = .Fields("dblNoHours5").Value
                    End If

                    If IsDBNull(.Fields("dblRate5").Value) Then
                        objTempPayslipAdditions.Rate5 = 0#
                    Else
                        objTempPayslipAdditions.Rate5 = .Fields("dblRate5").Value
                    End If

                    If IsDBNull(.Fields("dblAmount5").Value) Then
                        objTempPayslipAdditions.Amount5 = 0#
                    Else
                        objTempPayslipAdditions.Amount5 = .Fields("dblAmount5").Value
                    End If

                    If IsDBNull(.Fields("strDescription6").Value) Then
                        objTempPayslipAdditions.Description6 = ""
                    Else
                        objTempPayslipAdditions.Description6 = .Fields("strDescription6").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours6").Value) Then
                        objTempPayslipAdditions.NoHours6 = 0#
                    Else
                        objTempPayslipAdditions.NoHours6 = .Fields("dblNoHours6").Value
                    End If

                    If IsDBNull(.Fields("dblRate6").Value) Then
                        objTempPayslipAdditions.Rate6 = 0#
                    Else
                        objTempPayslipAdditions.Rate6 = .Fields("dblRate6").Value
                    End If

                    If IsDBNull(.Fields("dblAmount6").Value) Then
                        objTempPayslipAdditions.Amount6 = 0#
                    Else
                        objTempPayslipAdditions.Amount6 = .Fields("dblAmount6").Value
                    End If

                    If IsDBNull(.Fields("strDescription7").Value) Then
                        objTempPayslipAdditions.Description7 = ""
                    Else
                        objTempPayslipAdditions.Description7 = .Fields("strDescription7").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours7").Value) Then
                        objTempPayslipAdditions.NoHours7 = 0#
                    Else
                        objTempPayslipAdditions.NoHours7 = .Fields("dblNoHours7").Value
                    End If

                    If IsDBNull(.Fields("dblRate7").Value) Then
                        objTempPayslipAdditions.Rate7 = 0#
                    Else
                        objTempPayslipAdditions.Rate7 = .Fields("dblRate7").Value
                    End If

                    If IsDBNull(.Fields("dblAmount7").Value) Then
                        objTempPayslipAdditions.Amount7 = 0#
                    Else
                        objTempPayslipAdditions.Amount7 = .Fields("dblAmount7").Value
                    End If

                    If IsDBNull(.Fields("strDescription8").Value) Then
                        objTempPayslipAdditions.Description8 = ""
                    Else
                        objTempPayslipAdditions.Description8 = .Fields("strDescription8").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours8").Value) Then
                        objTempPayslipAdditions.NoHours8 = 0#
                    Else
                        objTempPayslipAdditions.NoHours8 = .Fields("dblNoHours8").Value
                    End If

                    If IsDBNull(.Fields("dblRate8").Value) Then
                        objTempPayslipAdditions.Rate8 = 0#
                    Else
                        objTempPayslipAdditions.Rate8 = .Fields("dblRate8").Value
                    End If

                    If IsDBNull(.Fields("dblAmount8").Value) Then
                        objTempPayslipAdditions.Amount8 = 0#
                    Else
                        objTempPayslipAdditions.Amount8 = .Fields("dblAmount8").Value
                    End If

                    If IsDBNull(.Fields("strDescription9").Value) Then
                        objTempPayslipAdditions.Description9 = ""
                    Else
                        objTempPayslipAdditions.Description9 = .Fields("strDescription9").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours9").Value) Then
                        objTempPayslipAdditions.NoHours9 = 0#
                    Else
                        objTempPayslipAdditions.NoHours9 = .Fields("dblNoHours9").Value
                    End If

                    If IsDBNull(.Fields("dblRate9").Value) Then
                        objTempPayslipAdditions.Rate9 = 0#
                    Else
                        objTempPayslipAdditions.Rate9 = .Fields("dblRate9").Value
                    End If

                    If IsDBNull(.Fields("dblAmount9").Value) Then
                        objTempPayslipAdditions.Amount9 = 0#
                    Else
                        objTempPayslipAdditions.Amount9 = .Fields("dblAmount9").Value
                    End If

                    ' From slot 10 onward the suffix has two digits, and no loop drives the slots,
                    ' so adding another slot means writing another block of four reads with its
                    ' own literal names.
                    If IsDBNull(.Fields("strDescription10").Value) Then
                        objTempPayslipAdditions.Description10 = ""
                    Else
                        objTempPayslipAdditions.Description10 = .Fields("strDescription10").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours10").Value) Then
                        objTempPayslipAdditions.NoHours10 = 0#
                    Else
                        objTempPayslipAdditions.NoHours10 = .Fields("dblNoHours10").Value
                    End If

                    If IsDBNull(.Fields("dblRate10").Value) Then
                        objTempPayslipAdditions.Rate10 = 0#
                    Else
                        objTempPayslipAdditions.Rate10 = .Fields("dblRate10").Value
                    End If

                    If IsDBNull(.Fields("dblAmount10").Value) Then
                        objTempPayslipAdditions.Amount10 = 0#
                    Else
                        objTempPayslipAdditions.Amount10 = .Fields("dblAmount10").Value
                    End If

                    If IsDBNull(.Fields("strDescription11").Value) Then
                        objTempPayslipAdditions.Description11 = ""
                    Else
                        objTempPayslipAdditions.Description11 = .Fields("strDescription11").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours11").Value) Then
                        objTempPayslipAdditions.NoHours11 = 0#
                    Else
                        objTempPayslipAdditions.NoHours11 = .Fields("dblNoHours11").Value
                    End If

                    If IsDBNull(.Fields("dblRate11").Value) Then
                        objTempPayslipAdditions.Rate11 = 0#
                    Else
                        objTempPayslipAdditions.Rate11 = .Fields("dblRate11").Value
                    End If

                    If IsDBNull(.Fields("dblAmount11").Value) Then
                        objTempPayslipAdditions.Amount11 = 0#
                    Else
                        objTempPayslipAdditions.Amount11 = .Fields("dblAmount11").Value
                    End If

                    If IsDBNull(.Fields("strDescription12").Value) Then
                        objTempPayslipAdditions.Description12 = ""
                    Else
                        objTempPayslipAdditions.Description12 = .Fields("strDescription12").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours12").Value) Then
                        objTempPayslipAdditions.NoHours12 = 0#
                    Else
                        objTempPayslipAdditions.NoHours12 = .Fields("dblNoHours12").Value
                    End If

                    If IsDBNull(.Fields("dblRate12").Value) Then
                        objTempPayslipAdditions.Rate12 = 0#
                    Else
                        objTempPayslipAdditions.Rate12 = .Fields("dblRate12").Value
                    End If

                    If IsDBNull(.Fields("dblAmount12").Value) Then
                        objTempPayslipAdditions.Amount12 = 0#
                    Else
                        objTempPayslipAdditions.Amount12 = .Fields("dblAmount12").Value
                    End If

                    If IsDBNull(.Fields("strDescription13").Value) Then
                        objTempPayslipAdditions.Description13 = ""
                    Else
                        objTempPayslipAdditions.Description13 = .Fields("strDescription13").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours13").Value) Then
                        objTempPayslipAdditions.NoHours13 = 0#
                    Else
                        objTempPayslipAdditions.NoHours13 = .Fields("dblNoHours13").Value
                    End If

                    If IsDBNull(.Fields("dblRate13").Value) Then
                        objTempPayslipAdditions.Rate13 = 0#
                    Else
                        objTempPayslipAdditions.Rate13 = .Fields("dblRate13").Value
                    End If

                    If IsDBNull(.Fields("dblAmount13").Value) Then
                        objTempPayslipAdditions.Amount13 = 0#
                    Else
                        objTempPayslipAdditions.Amount13 = .Fields("dblAmount13").Value
                    End If

                    If IsDBNull(.Fields("strDescription14").Value) Then
                        objTempPayslipAdditions.Description14 = ""
                    Else
                        objTempPayslipAdditions.Description14 = .Fields("strDescription14").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours14").Value) Then
                        objTempPayslipAdditions.NoHours14 = 0#
                    Else
                        objTempPayslipAdditions.NoHours14 = .Fields("dblNoHours14").Value
                    End If

                    If IsDBNull(.Fields("dblRate14").Value) Then
                        objTempPayslipAdditions.Rate14 = 0#
                    Else
                        objTempPayslipAdditions.Rate14 = .Fields("dblRate14").Value
                    End If

                    If IsDBNull(.Fields("dblAmount14").Value) Then
                        objTempPayslipAdditions.Amount14 = 0#
                    Else
                        objTempPayslipAdditions.Amount14 = .Fields("dblAmount14").Value
                    End If

                    ' Slot 15 is the last numbered slot read; the three columns after it are
                    ' per-row values outside the numbered scheme.
                    If IsDBNull(.Fields("strDescription15").Value) Then
                        objTempPayslipAdditions.Description15 = ""
                    Else
                        objTempPayslipAdditions.Description15 = .Fields("strDescription15").Value
                    End If

                    If IsDBNull(.Fields("dblNoHours15").Value) Then
                        objTempPayslipAdditions.NoHours15 = 0#
                    Else
                        objTempPayslipAdditions.NoHours15 = .Fields("dblNoHours15").Value
                    End If

                    If IsDBNull(.Fields("dblRate15").Value) Then
                        objTempPayslipAdditions.Rate15 = 0#
                    Else
                        objTempPayslipAdditions.Rate15 = .Fields("dblRate15").Value
                    End If

                    If IsDBNull(.Fields("dblAmount15").Value) Then
                        objTempPayslipAdditions.Amount15 = 0#
                    Else
                        objTempPayslipAdditions.Amount15 = .Fields("dblAmount15").Value
                    End If

                    ' A null expenses value becomes 0, following the dbl default used throughout.
                    If IsDBNull(.Fields("dblExpenses").Value) Then
                        objTempPayslipAdditions.Expenses = 0#
                    Else
                        objTempPayslipAdditions.Expenses = .Fields("dblExpenses").Value
                    End If

                    ' The non-taxable amount and its name are read independently; a null name
                    ' becomes an empty string even when the amount is non-zero, and the two are
                    ' never checked against each other.
                    If IsDBNull(.Fields("dblNonTaxableAdditions").Value) Then
                        objTempPayslipAdditions.NonTaxableAdditions = 0#
                    Else
                        objTempPayslipAdditions.NonTaxableAdditions = .Fields("dblNonTaxableAdditions").Value
                    End If

                    If IsDBNull(.Fields("strNonTaxableAdditionName").Value) Then
                        objTempPayslipAdditions.NonTaxableAdditionName = ""
                    Else
                        objTempPayslipAdditions.NonTaxableAdditionName = .Fields("strNonTaxableAdditionName").Value
                    End If

                    ' Without this step the loop would never reach EOF and would keep adding items
                    ' for the same row.
                    .MoveNext()
                Loop
                ' Only the local reference to the last row's item is dropped here.
                objTempPayslipAdditions = Nothing
                ' True is reached only after the loop has run at least once, because this branch
                ' requires a recordset that was not at BOF.
                blnData = True
            Else
                ' With no rows, the result is False, but rcol is still assigned the empty
                ' collection below.
                blnData = False
            End If
        End With
        ' This assignment runs on both the True and False paths but is skipped whenever an error
        ' is re-raised, so a partly filled collection never reaches the caller through rcol.
        rcol = colTempPayslipAdditionss
        ' The locals are cleared only after rcol has been assigned.
        objTempPayslipAdditions = Nothing
        colTempPayslipAdditionss = Nothing
        ' The Boolean set in the branches above is the only result value; it is never set on the
        ' error path.
        CopyRstToCollForTempPayslipAdditions = blnData
        ' Leaving here keeps the success path from falling into the handler.
        Exit Function

' Control arrives here from any failing statement in the body, such as a field lookup, a
' conversion, Add or a cursor move.
HandleError:
        Dim objError As ErrObject
        ' The error object is held so that its Source can be rewritten before it is raised again.
        objError = Err
        ' ADO uses 3265 for an item not found in a collection, which here means a named column
        ' absent from rst.Fields. Resume Next continues at the statement after the failing one, so
        ' the copy carries on with the remaining columns and rows instead of failing the call.
        If (Err.Number = 3265) Then
            'ignore this error 
            Resume Next
        End If

        'raise an error to the client
        If UCase$(objError.Source) = UCase$(My.Application.Info.Title) Then
            ' The source is renamed to this method only when it equals the application title,
            ' compared without regard to letter case, so errors that come from ADO or another
            ' component keep their own source.
            objError.Source = "clsQTACBL.CopyRstToCollForTempPayslipAdditions"
        End If
        ' Raising here ends the method with the original number and description, leaving rcol
        ' unassigned and the caller's collection as it was.
        Call objError.Raise(Err.Number, objError.Source, Err.Description)
        Call objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

End Class
