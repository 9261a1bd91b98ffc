Option Strict Off
Option Explicit On

Imports VELRERIX
Imports TelreNia1718
Imports BRASAVEL
Imports GalneRen1718

Imports vb = Microsoft.VisualBasic
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    Private Function ReturnLatestStartPeriod() As Date

        'Purpose : This procedure gets the latest start period
        'Inputs  : Nothing
        'Outputs : Returns the start period date

        '<EhHeader>
        On Error GoTo ReturnLatestStartPeriod_Err
        '</EhHeader>

        Dim dteTemp As Date
        Dim objTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim colTwoWeeks As clsCompanyTwoWeeks
        Dim objFourWeek As VELRERIX.clsCompanyFourWeek
        Dim colFourWeeks As clsCompanyFourWeeks
        Dim objMonth As VELRERIX.clsCompanyMonth
        Dim colMonths As clsCompanyMonths
        Dim objWeek As VELRERIX.clsCompanyWeek
        Dim colWeeks As clsCompanyWeeks
        Dim colPayFrequencys As clsLUPayFrequencys

        ' Default date, returned unchanged if the frequency lookup fails, the frequency name
        ' matches no case, the period list cannot be read, or no period number equals LastTaxWM.
        dteTemp = #1/1/1800#

        colPayFrequencys = New clsLUPayFrequencys

        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", _
                                            gobjGlobalData.CurrentEmployee.FKLUPayFrequency, _
                                            colPayFrequencys) Then


            ' Only the first record returned for the employee's frequency key is used. The names
            ' here must match the stored frequency names as written, or no case runs and the
            ' default date is kept.
            Select Case colPayFrequencys(1).PayFrequency

                ' Quarterly, Half-Yearly and Annual pay all use the company month table, since
                ' their periods are counted in months.
                Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                    colMonths = New clsCompanyMonths

                    If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                                                                         colMonths) Then
                        ' The first period whose number equals LastTaxWM wins. Exit For stops any
                        ' later duplicate from replacing it.
                        For Each objMonth In colMonths.CollectionObj
                            'Search for the current week/month by number
                            If objMonth.MonthNumber = gobjGlobalData.CurrentEmployee.LastTaxWM Then
                                'Found it. Use this date 
                                dteTemp = objMonth.MonthStartDate
                                Exit For
                            End If
                        Next
                    End If

                Case "Weekly"
                    colWeeks = New clsCompanyWeeks

                    If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                                                                        colWeeks) Then
                        For Each objWeek In colWeeks.CollectionObj
                            'Search for the current week/month by number
                            If objWeek.WeekNumber = gobjGlobalData.CurrentEmployee.LastTaxWM Then
                                'Found it. Use this date 
                                dteTemp = objWeek.WeekStartDate
                                Exit For
                            End If
                        Next
                    End If

                Case "2-weekly"
                    colTwoWeeks = New clsCompanyTwoWeeks

                    If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                                                                           colTwoWeeks) Then
                        For Each objTwoWeek In colTwoWeeks.CollectionObj
                            'Search for the current week/month by number
                            If objTwoWeek.WeekNumber = gobjGlobalData.CurrentEmployee.LastTaxWM Then
                                'Found it. Use this date 
                                dteTemp = objTwoWeek.WeekStartDate
                                Exit For
                            End If
                        Next
                    End If

                Case "4-weekly"
                    colFourWeeks = New clsCompanyFourWeeks

                    If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                                                                            colFourWeeks) Then
                        For Each objFourWeek In colFourWeeks.CollectionObj
                            'Search for the current week/month by number
                            If objFourWeek.WeekNumber = gobjGlobalData.CurrentEmployee.LastTaxWM Then
                                'Found it. Use this date 
                                dteTemp = objFourWeek.WeekStartDate
                                Exit For
                            End If
                        Next
                    End If
            End Select
        End If

        Return dteTemp

ReturnLatestStartPeriod_Err:
        '<EhErrHandler>
        Dim objErr As ErrObject
        objErr = Err
        ' Only errors raised inside this project have their Source renamed to this method. Errors
        ' from other components keep their own Source, and Raise passes the error on to the caller
        ' either way.
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmEmployeeChanges.ReturnLatestStartPeriod"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
        '</EhErrHandler>
    End Function

    Private Function IsAEDateValid(ByVal venmAEDate As qgAEDateControl, _
                                   ByVal vstrDate As String, _
                                   ByRef rstrValidationMsg As String) As Boolean

        '<EhHeader>
        On Error GoTo IsAEDateValid_Err
        '</EhHeader>

        Dim blnReturn As Boolean, _
            objAutoEnrolHistory As Object, _
            colAutoEnrolHistorys As clsAutoEnrolHistorys

        blnReturn = True

        colAutoEnrolHistorys = New clsAutoEnrolHistorys

        If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", _
                                                "Employee", _
                                                gobjGlobalData.CurrentEmployee.PKEmployee, _
                                                colAutoEnrolHistorys, _
                                                "") Then

            ' objAutoEnrolHistory is declared As Object, so AutoEnrolType is resolved at run time,
            ' which Option Strict Off allows.
            For Each objAutoEnrolHistory In colAutoEnrolHistorys.CollectionObj

                If objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.EmployeeAutoEnrolled Or objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.EmployeeAutoEnrolledAge22 Then

                End If

            Next

        End If

        Return blnReturn

        '<EhFooter>
IsAEDateValid_Err:
        Dim objErr As ErrObject
        objErr = Err
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmEmployeeChanges.IsAEDateValid"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
        '</EhFooter>
    End Function

    Private Function ValidateStartPayWM() As Boolean

        'Purpose : Validates the 'Start at Pay' Week/Month textbox entry
        'Inputs  : Nothing
        'Outputs : Returns true if all is well else false

        '<EhHeader>
        On Error GoTo ValidateStartPayWM_Err
        '</EhHeader>

        Dim intWM As Integer
        Dim intMonth As Integer

        ' Starts as True. Each failed check sets False but carries on, so one entry can raise
        ' several messages.
        ValidateStartPayWM = True

        ' Only Weekly, 2-weekly and 4-weekly take the week branch. Every other frequency,
        ' including Quarterly, Half-Yearly and Annually, is checked as a month.
        If (gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Or _
                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Or _
                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly) Then
            'Employee is weekly paid
            'No entry - this is optional
            If txtStartPayWM.Text <> "" Then
                ' Non-numeric text makes CInt raise, so control goes to the error handler and the
                ' error is passed to the caller instead of returning False.
                intWM = CInt(txtStartPayWM.Text)
                Select Case True

                    Case gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                        If (intWM < 1 Or intWM > 53) Then
                            DisplayValidationMessage("The Start at Pay week must be between 1 and 53")
                            ValidateStartPayWM = False
                        End If

                    Case gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                        ' For 2-weekly pay the entry must be an even week from 2 to 54.
                        If (intWM < 2 Or intWM > 54) Then
                            DisplayValidationMessage("The Start at Pay week must be between 2 and 54")
                            ValidateStartPayWM = False
                        Else
                            ' Uses floating division compared with its integer part to test for an
                            ' even week. For example, 7 / 2 = 3.5 against 3 is rejected, and 6 / 2
                            ' = 3 against 3 passes.
                            If intWM / 2 <> Int(intWM / 2) Then
                                DisplayValidationMessage("The Start at Pay week must be between 2 and 54 in 2 week increments")
                                ValidateStartPayWM = False
                            End If
                        End If

                    Case gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                        ' For 4-weekly pay the entry must be a multiple of 4 from 4 to 56.
                        If (intWM < 4 Or intWM > 56) Then
                            DisplayValidationMessage("The Start at Pay week must be between 4 and 56")
                            ValidateStartPayWM = False
                        Else
                            ' Same test for multiples of 4. For example, 10 / 4 = 2.5 against 2 is
                            ' rejected, and 8 passes.
                            If intWM / 4 <> Int(intWM / 4) Then
                                DisplayValidationMessage("The Start at Pay week must be between 4 and 56 in 4 week increments")
                                ValidateStartPayWM = False
                            End If
                        End If
                End Select
            End If
        Else
            'Employee is monthly paid
            'No entry - this is optional
            If txtStartPayWM.Text <> "" Then
                intMonth = CInt(txtStartPayWM.Text)
                ' A failure here does not skip the frequency checks below. For example, 13 under
                ' Quarterly shows both the range message and the 3, 6, 9 or 12 message.
                If intMonth < 1 Or intMonth > 12 Then
                    DisplayValidationMessage("The Start at Pay month must be between 1 and 12")
                    ValidateStartPayWM = False
                End If

                'Further validation for registration frequency dependencies
                Select Case True
                    Case gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                        'Nothing to check

                    Case gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                        ' Pads the month to two characters with a leading space and looks for it
                        ' in the list. For example, 3 becomes " 3" and is found, while 1 becomes "
                        ' 1" and is not, because the list holds "|12" but never " 1".
                        If InStr(1, " 3| 6| 9|12", RightString(" " & intMonth, 2)) = 0 Then
                            DisplayValidationMessage("The Start at Pay month must be 3, 6, 9 or 12")
                            ValidateStartPayWM = False
                        End If

                    Case gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                        If intMonth <> 6 And intMonth <> 12 Then
                            DisplayValidationMessage("The Start at Pay month must be 6 or 12")
                            ValidateStartPayWM = False
                        End If

                    Case gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                        If intMonth <> 12 Then
                            DisplayValidationMessage("The Start at Pay month must be 12")
                            ValidateStartPayWM = False
                        End If
                End Select
            End If
        End If

        '<EhFooter>
        Exit Function

ValidateStartPayWM_Err:
        Dim objErr As ErrObject
        objErr = Err
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmEmployeeChanges.ValidateStartPayWM"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
        '</EhFooter>
    End Function

    Private Function SetFocusByTagDetails(ByRef rctlCurrent As Control, _
                                            ByVal vlngtab As Integer) As Boolean

        'Purpose : This function receives a control and sets focus to it, switching tab first if required
        'Inputs  : Current Control; Index of tab to switch to
        'Outputs : Returns true/false of function success
        '          Returns current control passed byRef
        'Notes   : Index passed is based on the order in which the tabs appear on the tab control, not based on the tab number 
        '          A tab index of -1 indicates no tab change is required

        '<EhHeader>
        On Error GoTo SetFocusByTagDetails_Err
        '</EhHeader>

        'Need to change tab after all error checks
        'Index passed based on the order in which the tabs appear on the
        'tab control, not based on the tab number
        If vlngtab <> -1 Then
            'Need to change tab after all error checks
            EnableTabs(vlngtab)
            ' The index is the tab's position on the tab control, not its tab number. A value of
            ' -1 leaves the current tab selected.
            tabEmployee.SelectedIndex = vlngtab
        End If

        'Set focus
        rctlCurrent.Focus()
        ' This function only ever returns True. Any failure, including a Focus error, is raised to
        ' the caller rather than returned as False.
        SetFocusByTagDetails = True

        '<EhFooter>
        Exit Function

SetFocusByTagDetails_Err:
        Dim objErr As ErrObject
        objErr = Err
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmEmployeeChanges.SetFocusByTagDetails"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
        '</EhFooter>
    End Function

End Class
