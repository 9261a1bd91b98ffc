' Copies ADO recordset rows into typed collections of pay-history, pay-holiday and
' pay-pension-fund items, one item per row, for use elsewhere in clsQTACBL. Each of the three
' private functions follows the same path: it rewinds the caller's recordset, adds a new item for
' each row, and copies each named field into a property. Whenever a field holds DBNull, a fixed
' default is written instead. The caller gets the newly built collection through the ByRef rcol
' argument, and a Boolean that says whether any rows were found. A missing field name is skipped
' by the error handler; any other error is re-raised, with the function's name as its source when
' the source is still the application title.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports System

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Fills rcol with one clsPayHistory per row of rst. It returns True when rst had at least one
    ''' row and False otherwise. When the function completes, rcol is replaced by a new collection,
    ''' which is empty in the False case, so a collection the caller passed in is neither reused nor
    ''' appended to.
    ''' </summary>
    Private Function CopyRstToCollForPayHistory(ByRef rst As Recordset, ByRef rcol As clsPayHistorys) As Boolean

        ' Every failure in the body, including a column name that the recordset lacks, jumps to
        ' ERROR_HANDLER at the end of the function.
        On Error GoTo ERROR_HANDLER

        Dim rcolPayHistorys As clsPayHistorys
        Dim rcolPayHistory As clsPayHistory

        Dim rstTemp As Recordset

        rcolPayHistorys = New clsPayHistorys
        rcolPayHistory = New clsPayHistory

        ' Recordset is an object, so rstTemp refers to the caller's own recordset. The MoveFirst
        ' and MoveNext calls below move the caller's cursor as well, and leave it at EOF after a
        ' non-empty copy.
        rstTemp = rst
        With rstTemp
            ' An empty recordset has BOF and EOF both True, so this skips the loop and returns
            ' False. MoveFirst rewinds a cursor left anywhere else, so the copy starts from the
            ' first row and not from the current position.
            If .BOF = False Then
                .MoveFirst()

                Do While .EOF = False

                    ' Each row gets its own item from the collection's Add, and the fields below
                    ' are written into that item. The instance created before the loop is replaced
                    ' on the first pass.
                    rcolPayHistory = rcolPayHistorys.Add("")

                    ' A NULL key column becomes -1 rather than 0. For example, a row with
                    ' lngFKEmployee NULL and dblPayRate 12.5 gives FKEmployee = -1 and PayRate =
                    ' 12.5.
                    If IsDBNull(.Fields("lngPKPayHistory").Value) Then
                        rcolPayHistory.PKPayHistory = -1      'lngPKPayHistory -Long (8bytes)
                    Else
                        ' With Option Strict Off, the Object from Fields(...).Value converts
                        ' implicitly to the property's type. A value that cannot convert raises an
                        ' error other than 3265, so the handler re-raises it and the copy stops.
                        rcolPayHistory.PKPayHistory = .Fields("lngPKPayHistory").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        rcolPayHistory.FKEmployee = -1      'lngFKEmployee -Long (8bytes)
                    Else
                        rcolPayHistory.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    If IsDBNull(.Fields("lngFKPayFrequency").Value) Then
                        rcolPayHistory.FKPayFrequency = -1      'lngFKPayFrequency -Long (8bytes)
                    Else
                        rcolPayHistory.FKPayFrequency = .Fields("lngFKPayFrequency").Value
                    End If

                    If IsDBNull(.Fields("dtmStartDate").Value) Then
                        ' A NULL start date becomes the fixed date 1 January 1800, which readers
                        ' of the item can compare against.
                        rcolPayHistory.StartDate = #1/1/1800#      'dtmStartDate -Date (8bytes)
                    Else
                        rcolPayHistory.StartDate = .Fields("dtmStartDate").Value
                    End If

                    ' A NULL flag reads as False and NULL Double fields below read as 0, so after
                    ' the copy a NULL cannot be told apart from a stored False or zero.
                    If IsDBNull(.Fields("blnSalaried").Value) Then
                        rcolPayHistory.Salaried = False      'blnSalaried -Boolean (2bytes)
                    Else
                        rcolPayHistory.Salaried = .Fields("blnSalaried").Value
                    End If

                    If IsDBNull(.Fields("dblPayRate").Value) Then
                        rcolPayHistory.PayRate = 0      'dblPayRate -Double (8bytes)
                    Else
                        rcolPayHistory.PayRate = .Fields("dblPayRate").Value
                    End If

                    If IsDBNull(.Fields("dblStdHours").Value) Then
                        rcolPayHistory.StdHours = 0      'dblStdHours -Double (8bytes)
                    Else
                        rcolPayHistory.StdHours = .Fields("dblStdHours").Value
                    End If

                    If IsDBNull(.Fields("dblSalary").Value) Then
                        rcolPayHistory.Salary = 0    'dblSalary -Double (8bytes)
                    Else
                        rcolPayHistory.Salary = .Fields("dblSalary").Value
                    End If

                    If IsDBNull(.Fields("lngCalculationType").Value) Then
                        rcolPayHistory.CalculationType = -1    'lngCalculationType -Long (8bytes)
                    Else
                        rcolPayHistory.CalculationType = .Fields("lngCalculationType").Value
                    End If


                    ' MoveNext must stay the last step of the loop body. Without it, EOF never
                    ' becomes True and the loop keeps adding items for the same row.
                    .MoveNext()
                Loop
                rcolPayHistory = Nothing
                ' True means at least one item was added, one per row visited between MoveFirst
                ' and EOF.
                CopyRstToCollForPayHistory = True
            Else
                CopyRstToCollForPayHistory = False
            End If
        End With

        rstTemp = Nothing
        ' The output argument is assigned only here, after the loop finishes. An error re-raised
        ' from the handler exits before this line, so rcol keeps whatever the caller passed in.
        rcol = rcolPayHistorys
        rcolPayHistory = Nothing
        rcolPayHistorys = Nothing

        Exit Function

' Reached through On Error GoTo from any statement in the body.
ERROR_HANDLER:

        'Error trap for trappable errors
        If (Err.Number = 3265) Then 'Item not found in this collection.
            ' Error 3265 is the item-not-found case named in the existing comment, raised when a
            ' field name is absent from the recordset. Resume Next continues with the statement
            ' after the one that failed, so a missing column is skipped instead of aborting the
            ' whole copy.
            Resume Next
        End If

        With Err
            ' An error whose source still equals the application title, compared
            ' case-insensitively, is relabelled with this function's name so the caller can see
            ' where it arose. A source already set by a lower layer is kept unchanged.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPayHistory"
            End If
            ' Raising again with the same number and description passes the error on to the
            ' caller, and rcol is not assigned.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Follows the same pattern as CopyRstToCollForPayHistory, but builds clsPayHoliday items. It
    ''' returns True only when rst had rows, and on completion it hands back a new collection
    ''' through rcol.
    ''' </summary>
    Private Function CopyRstToCollForPayHoliday(ByRef rst As Recordset, ByRef rcol As clsPayHolidays) As Boolean

        On Error GoTo ERROR_HANDLER

        Dim rcolPayHolidays As clsPayHolidays
        Dim rcolPayHoliday As clsPayHoliday

        Dim rstTemp As Recordset

        rcolPayHolidays = New clsPayHolidays
        rcolPayHoliday = New clsPayHoliday

        rstTemp = rst
        With rstTemp
            If .BOF = False Then
                .MoveFirst()

                Do While .EOF = False

                    ' Adds one clsPayHoliday per row, which is filled from the fields below in the
                    ' order they are read.
                    rcolPayHoliday = rcolPayHolidays.Add("")

                    If IsDBNull(.Fields("lngPKPayHoliday").Value) Then
                        rcolPayHoliday.PKPayHoliday = -1      'lngPKPayHoliday -Long (8bytes)
                    Else
                        rcolPayHoliday.PKPayHoliday = .Fields("lngPKPayHoliday").Value
                    End If

                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        rcolPayHoliday.FKPay = -1      'lngFKPay -Long (8bytes)
                    Else
                        rcolPayHoliday.FKPay = .Fields("lngFKPay").Value
                    End If

                    If IsDBNull(.Fields("dtmStartDate").Value) Then
                        rcolPayHoliday.StartDate = #1/1/1800#      'dtmStartDate -Date (8bytes)
                    Else
                        rcolPayHoliday.StartDate = .Fields("dtmStartDate").Value
                    End If

                    ' Both dates share the 1 January 1800 default. A row with both dates NULL
                    ' therefore gives StartDate equal to EndDate, both set to 1/1/1800.
                    If IsDBNull(.Fields("dtmEndDate").Value) Then
                        rcolPayHoliday.EndDate = #1/1/1800#      'dtmEndDate -Date (8bytes)
                    Else
                        rcolPayHoliday.EndDate = .Fields("dtmEndDate").Value
                    End If

                    ' NULL in either Boolean field of this method, blnHolidayHours or
                    ' blnReleaseHolCreds, reads as False.
                    If IsDBNull(.Fields("blnHolidayHours").Value) Then
                        rcolPayHoliday.HolidayHours = False      'blnHolidayHours -Boolean (2bytes)
                    Else
                        rcolPayHoliday.HolidayHours = .Fields("blnHolidayHours").Value
                    End If

                    If IsDBNull(.Fields("dblHolsAllowance").Value) Then
                        rcolPayHoliday.HolsAllowance = 0     'dblHolsAllowance -Double (8bytes)
                    Else
                        rcolPayHoliday.HolsAllowance = .Fields("dblHolsAllowance").Value
                    End If

                    If IsDBNull(.Fields("dblHolidayTaken").Value) Then
                        rcolPayHoliday.HolidayTaken = 0      'dblHolidayTaken -Double (8bytes)
                    Else
                        rcolPayHoliday.HolidayTaken = .Fields("dblHolidayTaken").Value
                    End If

                    ' Each NULL Double from here down to dblBFHolCreditsAdjustment reads as 0.
                    ' Totals summed over the collection therefore count missing values as zero.
                    If IsDBNull(.Fields("dblBFHolidayTaken").Value) Then
                        rcolPayHoliday.BFHolidayTaken = 0     'dblBFHolidayTaken -Double (8bytes)
                    Else
                        rcolPayHoliday.BFHolidayTaken = .Fields("dblBFHolidayTaken").Value
                    End If

                    If IsDBNull(.Fields("dblHolidayGPPer").Value) Then
                        rcolPayHoliday.HolidayGPPer = 0     'dblHolidayGPPer -Double (8bytes)
                    Else
                        rcolPayHoliday.HolidayGPPer = .Fields("dblHolidayGPPer").Value
                    End If

                    If IsDBNull(.Fields("dblHolidayPayCreditsTaken").Value) Then
                        rcolPayHoliday.HolidayPayCreditsTaken = 0     'dblHolidayPayCreditsTaken -Double (8bytes)
                    Else
                        rcolPayHoliday.HolidayPayCreditsTaken = .Fields("dblHolidayPayCreditsTaken").Value
                    End If

                    If IsDBNull(.Fields("dblBFHolidayPayCreditsAccrued").Value) Then
                        rcolPayHoliday.BFHolidayPayCreditsAccrued = 0      'dblBFHolidayPayCreditsAccrued -Double (8bytes)
                    Else
                        rcolPayHoliday.BFHolidayPayCreditsAccrued = .Fields("dblBFHolidayPayCreditsAccrued").Value
                    End If

                    If IsDBNull(.Fields("dblBFHolidayPayCreditsTaken").Value) Then
                        rcolPayHoliday.BFHolidayPayCreditsTaken = 0      'dblBFHolidayPayCreditsTaken -Double (8bytes)
                    Else
                        rcolPayHoliday.BFHolidayPayCreditsTaken = .Fields("dblBFHolidayPayCreditsTaken").Value
                    End If

                    If IsDBNull(.Fields("dblHolidayPayCreditsAccruedThisPeriod").Value) Then
                        rcolPayHoliday.HolidayPayCreditsAccruedThisPeriod = 0      'dblHolidayPayCreditsAccruedThisPeriod -Double (8bytes)
                    Else
                        rcolPayHoliday.HolidayPayCreditsAccruedThisPeriod = .Fields("dblHolidayPayCreditsAccruedThisPeriod").Value
                    End If

                    If IsDBNull(.Fields("dblHolidayCreditsAdjustment").Value) Then
                        rcolPayHoliday.HolidayCreditsAdjustment = 0      'dblHolidayCreditsAdjustment -Double (8bytes)
                    Else
                        rcolPayHoliday.HolidayCreditsAdjustment = .Fields("dblHolidayCreditsAdjustment").Value
                    End If

                    If IsDBNull(.Fields("dblBFHolCreditsAdjustment").Value) Then
                        rcolPayHoliday.BFHolCreditsAdjustment = 0      'dblBFHolCreditsAdjustment -Double (8bytes)
                    Else
                        rcolPayHoliday.BFHolCreditsAdjustment = .Fields("dblBFHolCreditsAdjustment").Value
                    End If

                    If IsDBNull(.Fields("blnReleaseHolCreds").Value) Then
                        rcolPayHoliday.ReleaseHolCreds = False      'blnReleaseHolCreds -Boolean (2bytes)
                    Else
                        rcolPayHoliday.ReleaseHolCreds = .Fields("blnReleaseHolCreds").Value
                    End If

                    ' lngFKEmployeeHoliday uses the same -1 default as the other key columns.
                    If IsDBNull(.Fields("lngFKEmployeeHoliday").Value) Then
                        rcolPayHoliday.FKEmployeeHoliday = -1      'lngFKEmployeeHoliday -Long (8bytes)
                    Else
                        rcolPayHoliday.FKEmployeeHoliday = .Fields("lngFKEmployeeHoliday").Value
                    End If


                    ' Advancing here after the last field keeps one item per row. Moving the call
                    ' earlier in the loop would mix fields from two rows into one item.
                    .MoveNext()
                Loop
                rcolPayHoliday = Nothing
                CopyRstToCollForPayHoliday = True
            Else
                CopyRstToCollForPayHoliday = False
            End If
        End With

        rstTemp = Nothing
        ' As in the pay-history copy, rcol is set only once the loop is done, so an error
        ' re-raised below leaves the caller's variable unchanged.
        rcol = rcolPayHolidays
        rcolPayHoliday = Nothing
        rcolPayHolidays = Nothing

        Exit Function

ERROR_HANDLER:

        'Error trap for trappable errors
        If (Err.Number = 3265) Then 'Item not found in this collection.
            ' Skips a statement that names a column absent from rst and carries on with the next
            ' one.
            Resume Next
        End If

        With Err
            ' Only an error still tagged with the application title gets this function's name as
            ' its source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPayHoliday"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Copies pension-fund rows the same way, one clsPayPensionFund per row. It also copies the two
    ''' String fields, whose NULL default is an empty string.
    ''' </summary>
    Private Function CopyRstToCollForPayPensionFund(ByRef rst As Recordset, ByRef rcol As clsPayPensionFunds) As Boolean

        On Error GoTo ERROR_HANDLER

        Dim rcolPayPensionFunds As clsPayPensionFunds
        Dim rcolPayPensionFund As clsPayPensionFund

        Dim rstTemp As Recordset

        rcolPayPensionFunds = New clsPayPensionFunds
        rcolPayPensionFund = New clsPayPensionFund

        rstTemp = rst
        With rstTemp
            If .BOF = False Then
                .MoveFirst()

                Do While .EOF = False

                    ' Each row's fields go into the item just returned by Add.
                    rcolPayPensionFund = rcolPayPensionFunds.Add("")

                    If IsDBNull(.Fields("lngPKPayPensionFund").Value) Then
                        rcolPayPensionFund.PKPayPensionFund = -1      'lngPKPayPensionFund -Long (8bytes)
                    Else
                        rcolPayPensionFund.PKPayPensionFund = .Fields("lngPKPayPensionFund").Value
                    End If

                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        rcolPayPensionFund.FKPay = -1      'lngFKPay -Long (8bytes)
                    Else
                        rcolPayPensionFund.FKPay = .Fields("lngFKPay").Value
                    End If

                    If IsDBNull(.Fields("lngFKPensionFund").Value) Then
                        rcolPayPensionFund.FKPensionFund = -1      'lngFKPensionFund -Long (8bytes)
                    Else
                        rcolPayPensionFund.FKPensionFund = .Fields("lngFKPensionFund").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUPensionSchemeType").Value) Then
                        rcolPayPensionFund.FKLUPensionSchemeType = -1      'lngFKLUPensionSchemeType -Long (8bytes)
                    Else
                        rcolPayPensionFund.FKLUPensionSchemeType = .Fields("lngFKLUPensionSchemeType").Value
                    End If

                    ' A NULL string becomes an empty string, so callers never receive DBNull here.
                    ' They also cannot tell a NULL from a stored empty value.
                    If IsDBNull(.Fields("strEmployeeSchemeRef").Value) Then
                        rcolPayPensionFund.EmployeeSchemeRef = ""       'strEmployeeSchemeRef -String (510bytes)
                    Else
                        rcolPayPensionFund.EmployeeSchemeRef = .Fields("strEmployeeSchemeRef").Value
                    End If

                    ' NULL amount and percentage columns read as 0. For example, a row with
                    ' dblMPEE NULL and dblMPER 3 gives MPEE = 0 and MPER = 3.
                    If IsDBNull(.Fields("dblMPEE").Value) Then
                        rcolPayPensionFund.MPEE = 0       'dblMPEE -Double (8bytes)
                    Else
                        rcolPayPensionFund.MPEE = .Fields("dblMPEE").Value
                    End If

                    If IsDBNull(.Fields("dblMPER").Value) Then
                        rcolPayPensionFund.MPER = 0      'dblMPER -Double (8bytes)
                    Else
                        rcolPayPensionFund.MPER = .Fields("dblMPER").Value
                    End If

                    ' Each NULL Boolean among the pension flags reads as False, so an unset flag
                    ' behaves like one that was saved as False.
                    If IsDBNull(.Fields("blnMainPension").Value) Then
                        rcolPayPensionFund.MainPension = False      'blnMainPension -Boolean (2bytes)
                    Else
                        rcolPayPensionFund.MainPension = .Fields("blnMainPension").Value
                    End If

                    If IsDBNull(.Fields("blnEmployeePercentage").Value) Then
                        rcolPayPensionFund.EmployeePercentage = False      'blnEmployeePercentage -Boolean (2bytes)
                    Else
                        rcolPayPensionFund.EmployeePercentage = .Fields("blnEmployeePercentage").Value
                    End If


                    If IsDBNull(.Fields("blnEmployerPercentage").Value) Then
                        rcolPayPensionFund.EmployerPercentage = False      'blnEmployerPercentage -Boolean (2bytes)
                    Else
                        rcolPayPensionFund.EmployerPercentage = .Fields("blnEmployerPercentage").Value
                    End If

                    If IsDBNull(.Fields("dblEePercent").Value) Then
                        rcolPayPensionFund.EePercent = 0     'dblEePercent -Double (8bytes)
                    Else
                        rcolPayPensionFund.EePercent = .Fields("dblEePercent").Value
                    End If


                    If IsDBNull(.Fields("dblErPercent").Value) Then
                        rcolPayPensionFund.ErPercent = 0       'dblErPercent -Double (8bytes)
                    Else
                        rcolPayPensionFund.ErPercent = .Fields("dblErPercent").Value
                    End If

                    If IsDBNull(.Fields("blnLimits").Value) Then
                        rcolPayPensionFund.Limits = False      'blnLimits -Boolean (2bytes)
                    Else
                        rcolPayPensionFund.Limits = .Fields("blnLimits").Value
                    End If

                    If IsDBNull(.Fields("blnEmployerPaysEeNIRebate").Value) Then
                        rcolPayPensionFund.EmployerPaysEeNIRebate = False      'blnEmployerPaysEENIRebate -Boolean (2bytes)
                    Else
                        rcolPayPensionFund.EmployerPaysEeNIRebate = .Fields("blnEmployerPaysEeNIRebate").Value
                    End If

                    If IsDBNull(.Fields("dblEePensionablePay").Value) Then
                        rcolPayPensionFund.EePensionablePay = 0       'dblEePensionablePay -Double (8bytes)
                    Else
                        rcolPayPensionFund.EePensionablePay = .Fields("dblEePensionablePay").Value
                    End If

                    If IsDBNull(.Fields("dblErPensionablePay").Value) Then
                        rcolPayPensionFund.ErPensionablePay = 0       'dblErPensionablePay -Double (8bytes)
                    Else
                        rcolPayPensionFund.ErPensionablePay = .Fields("dblErPensionablePay").Value
                    End If

                    If IsDBNull(.Fields("blnAEPension").Value) Then
                        rcolPayPensionFund.AEPension = False       'blnAEPension -Boolean (2bytes)
                    Else
                        rcolPayPensionFund.AEPension = .Fields("blnAEPension").Value
                    End If

                    If IsDBNull(.Fields("blnEeAVCPercentage").Value) Then
                        rcolPayPensionFund.EeAVCPercentage = False       'blnEeAVCPercentage -Boolean (2bytes)
                    Else
                        rcolPayPensionFund.EeAVCPercentage = .Fields("blnEeAVCPercentage").Value
                    End If

                    If IsDBNull(.Fields("dblEmpAVCValue").Value) Then
                        rcolPayPensionFund.EmpAVCValue = 0       'dblEmpAVCValue -Double (8bytes)
                    Else
                        rcolPayPensionFund.EmpAVCValue = .Fields("dblEmpAVCValue").Value
                    End If

                    If IsDBNull(.Fields("dblEEPerAVCValue").Value) Then
                        rcolPayPensionFund.EEPerAVCValue = 0        'dblEEPerAVCValue -Double (8bytes)
                    Else
                        rcolPayPensionFund.EEPerAVCValue = .Fields("dblEEPerAVCValue").Value
                    End If

                    If IsDBNull(.Fields("dblGovPenContribution").Value) Then
                        rcolPayPensionFund.GovPenContribution = 0        'dblGovPenContribution -Double (8bytes)
                    Else
                        rcolPayPensionFund.GovPenContribution = .Fields("dblGovPenContribution").Value
                    End If

                    ' lngFKPaymentSource, like lngFKAEGroup further down, uses -1 for NULL in the
                    ' same way as the other key columns.
                    If IsDBNull(.Fields("lngFKPaymentSource").Value) Then
                        rcolPayPensionFund.FKPaymentSource = -1       'lngFKPaymentSource -Long (8bytes)
                    Else
                        rcolPayPensionFund.FKPaymentSource = .Fields("lngFKPaymentSource").Value
                    End If

                    If IsDBNull(.Fields("blnSalaryExchange").Value) Then
                        rcolPayPensionFund.SalaryExchange = False       'blnSalaryExchange -Boolean (2bytes)
                    Else
                        rcolPayPensionFund.SalaryExchange = .Fields("blnSalaryExchange").Value
                    End If

                    If IsDBNull(.Fields("lngFKAEGroup").Value) Then
                        rcolPayPensionFund.FKAEGroup = -1       'lngFKAEGroup -Long (8bytes)
                    Else
                        rcolPayPensionFund.FKAEGroup = .Fields("lngFKAEGroup").Value
                    End If

                    If IsDBNull(.Fields("blnERNISavingIncluded").Value) Then
                        rcolPayPensionFund.ERNISavingIncluded = False       'blnERNISavingIncluded -Boolean (2bytes)
                    Else
                        rcolPayPensionFund.ERNISavingIncluded = .Fields("blnERNISavingIncluded").Value
                    End If

                    ' This is the last field copied per row; a new column should be read before
                    ' the MoveNext below.
                    If IsDBNull(.Fields("strScheduleRefNumber").Value) Then
                        rcolPayPensionFund.ScheduleRefNumber = ""      'strScheduleRefNumber -String (502bytes)
                    Else
                        rcolPayPensionFund.ScheduleRefNumber = .Fields("strScheduleRefNumber").Value
                    End If

                    ' This advances the caller's recordset too, because rstTemp is the same
                    ' object.
                    .MoveNext()
                Loop
                rcolPayPensionFund = Nothing
                CopyRstToCollForPayPensionFund = True
            Else
                ' When there are no rows, the function returns False and rcol still receives an
                ' empty new collection below.
                CopyRstToCollForPayPensionFund = False
            End If
        End With

        rstTemp = Nothing
        ' This replaces the caller's collection only after the whole loop has finished.
        rcol = rcolPayPensionFunds
        rcolPayPensionFund = Nothing
        rcolPayPensionFunds = Nothing

        Exit Function

ERROR_HANDLER:

        'Error trap for trappable errors
        If (Err.Number = 3265) Then 'Item not found in this collection.
            ' A missing pension column is skipped in the same way, and the next statement runs.
            Resume Next
        End If

        With Err
            ' Only a source equal to the application title is replaced with this function's name.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPayPensionFund"
            End If
            ' The error is re-raised with its original number and description, so the caller sees
            ' the same failure.
            .Raise(.Number, .Source, .Description)
        End With

    End Function


End Class
