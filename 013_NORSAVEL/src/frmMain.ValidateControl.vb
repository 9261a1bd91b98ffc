' Validates one form control, chosen by name, against payroll rules and returns True when its
' value is acceptable. An empty name means the active control is checked. Each case reads the
' control's text and compares it with the global pay frequency, tax year and current employee,
' then shows a message on failure and selects the text for correction. Some passing cases also
' write into related fields: tax week, payslip date, pay weeks, the Pay object's week count and
' the pay AEO collection. Runtime errors, such as CInt on non-numeric text, go to a handler that
' re-raises them to the caller.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Validation Functions"
    Private Function ValidateControl(Optional ByVal vstrControlName As String = "") As Boolean
        Dim strError As String
        Dim strValidation As String
        Dim blnError As Boolean
        Dim objEmployeeAEOs As VELRERIX.clsEmployeeAEOs
        Dim ctlActiveControl As System.Windows.Forms.Control
        Dim curPayslipDate As Date
        Dim curEmpStartDate As Date
        Dim curEmpEndDate As Date
        Dim curPayFrequency As qgPayFrequencyEnum
        Dim lngPayWM As Integer
        Dim lngNoWksPay As Integer
        Dim lngTaxWM As Integer
        Dim intSelectedTaxYear As Integer
        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim objPayAEO As VELRERIX.clsPayAEO
        Dim strControlName As String

        ' Any conversion failure below, such as CInt("abc") on a pay week box, jumps to the
        ' handler at the end instead of returning False.
        On Error GoTo ValidateControl_Error

        'Assume success
        ValidateControl = True

        ' The first four characters of the global tax year are the year passed to
        ' IsDateWithinTaxYear for the payslip date check.
        Dim strTaxYear As String = LeftString(gobjGlobalData.TaxYear, 4)

        ctlActiveControl = Me.ActiveControl

        'Assume that you validate the calling control
        If vstrControlName = "" Then
            ' With no name given, the control that currently has focus is the one validated.
            strControlName = ctlActiveControl.Name
        Else
            strControlName = vstrControlName
        End If

        ' A name matching no case below leaves the result True, so unknown controls always pass.
        Select Case strControlName

            ' Both tax code boxes share one rule set. A blank or invalid code is rejected only
            ' while at least one of the two boxes is visible.
            Case "txtTaxCode", "txtP45CheckTaxCode"
                If strControlName = "txtTaxCode" Then
                    strValidation = txtTaxCode.Text
                Else
                    strValidation = txtP45CheckTaxCode.Text
                End If

                'Check Tax Code
                If strValidation = "" And (txtTaxCode.Visible = True Or txtP45CheckTaxCode.Visible = True) Then
                    ' The message also shows the emergency code for the global tax year, as a hint
                    ' for what to enter.
                    DisplayValidationMessage("Tax Code must be entered" & vbNewLine & vbNewLine & "(Emergency Tax Code is " & GetTaxCode(gobjGlobalData.TaxYear) & " on a Tax Week 1/Month 1 basis)")
                    ValidateControl = False
                Else
                    If Not IsValidTaxCode((strValidation)) And (txtTaxCode.Visible = True Or txtP45CheckTaxCode.Visible = True) Then
                        DisplayValidationMessage("Invalid Tax Code")
                        ValidateControl = False
                    End If
                End If
                ' Whichever box failed gets its text selected so the user can retype it.
                If ValidateControl = False Then
                    If strControlName = "txtTaxCode" Then
                        SelectText(txtTaxCode)
                    Else
                        SelectText(txtP45CheckTaxCode)
                    End If
                End If

            Case "mecPayslipDate"
                ' A mask left at DateEmpty means nothing was typed, and the Else branch reports
                ' that the date is missing.
                If mecPayslipDate.Text <> DateEmpty Then
                    ' Rebuilds the masked text, read as day in characters 1-2, month in 4-5 and
                    ' year in the last four, into year-month-day order. IsDate then checks it
                    ' without depending on the machine's regional day/month order.
                    strValidation = RightString(mecPayslipDate.Text, 4) & DateSeparator() & Mid(mecPayslipDate.Text, 4, 2) & DateSeparator() & LeftString(mecPayslipDate.Text, 2)
                    ' blnError is fixed at True, so each "blnError = Not X" test below is true
                    ' exactly when X is False.
                    blnError = True
                    If blnError = Not IsDate(strValidation) Then
                        DisplayValidationMessage("Invalid Date")
                        ValidateControl = False
                    ElseIf blnError = Not IsDateWithinTaxYear(strTaxYear, CDate(mecPayslipDate.Text)) Then
                        If gobjGlobalData.CurrentUser.QPayMode = False Then
                            DisplayValidationMessage("Payslip Date must be within selected tax year.")
                        Else
                            DisplayValidationMessage("Payslip Date must be within current tax year.")
                        End If
                        ValidateControl = False
                    ElseIf blnError = Not (txtPayAtWM.Text = "") Then
                        If gobjGlobalData.BulkProcess = False Then
                            curPayslipDate = CDate(mecPayslipDate.Text)
                            ' GetPayWMFromPayslipDate fills lngPayWM with the pay week or month
                            ' for the payslip date at the global pay frequency.
                            GetPayWMFromPayslipDate(curPayslipDate, gobjGlobalData.PayFrequency, lngPayWM)
                            If Not Me.Pay Is Nothing And gobjGlobalData.BulkProcess = True Then
                                lngPayWM = Me.Pay.PayWM
                            End If
                            txtPayAtWM.Text = lngPayWM
                            ' When the configuration follows the system date, the tax period is
                            ' kept equal to the pay period.
                            If gobjGlobalData.CurrentConfiguration.UseSystemDate = True Then
                                txtTaxAtWM.Text = lngPayWM
                            End If
                            curPayFrequency = gobjGlobalData.PayFrequency
                            If gobjGlobalData.CurrentEmployee.QPayMode Then
                                ' Only for QPay-mode employees, the payslip date must also fall
                                ' inside the derived pay period. The message reports the period's
                                ' start and end dates.
                                If Not IsDateWithinPayPeriod(curPayslipDate, lngPayWM, curPayFrequency, curEmpStartDate, curEmpEndDate) Then
                                    strValidation = "The Payslip date must be within the dates " & curEmpStartDate & " to " & curEmpEndDate & " for pay period " & lngPayWM
                                    DisplayInformationMessage(strValidation)
                                    ValidateControl = False
                                End If
                            End If
                        End If
                    End If
                    If ValidateControl = False Then
                        ' Focus and selection are moved back only if the date box can take input.
                        If mecPayslipDate.Enabled = True Then
                            SelectMaskedEditText(mecPayslipDate)
                            mecPayslipDate.Focus()
                        End If
                    End If
                Else
                    strValidation = "You must enter a payslip date."
                    DisplayInformationMessage(strValidation)
                    ValidateControl = False
                End If

            Case "mecDirectorStartDate"
                ' A blank director start date gets no message and passes.
                If mecDirectorStartDate.Text <> DateEmpty Then
                    strValidation = RightString(mecDirectorStartDate.Text, 4) & DateSeparator() & Mid(mecDirectorStartDate.Text, 4, 2) & DateSeparator() & LeftString(mecDirectorStartDate.Text, 2)
                    blnError = True
                    If blnError = Not IsDate(strValidation) Then
                        DisplayValidationMessage("Invalid Date")
                        ValidateControl = False
                    End If

                    If ValidateControl = False Then
                        SelectMaskedEditText(mecDirectorStartDate)
                        mecDirectorStartDate.Focus()
                    End If
                End If

            Case "txtPayAtWM"
                ' Weekly, 2-weekly and 4-weekly frequencies count in weeks. All other frequencies
                ' take the Else branch and count in tax months.
                If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Or gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Or gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly Then
                    If txtPayAtWM.Text <> "" Then
                        Select Case gobjGlobalData.PayFrequency
                            Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                                lngPayWM = CInt(txtPayAtWM.Text)
                                If lngPayWM < 1 Or lngPayWM > 53 Then
                                    DisplayValidationMessage("The Pay week must be between 1 and 53")
                                    ValidateControl = False
                                End If

                            Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                                lngPayWM = CInt(txtPayAtWM.Text)
                                If lngPayWM < 1 Or lngPayWM > 54 Then
                                    DisplayValidationMessage("The Pay week must be between 1 and 54")
                                    ValidateControl = False
                                Else
                                    ' Val treats a blank tax week as 0, so an empty tax week is
                                    ' raised to the pay week. The tax week is never left below the
                                    ' pay week.
                                    If Val(txtTaxAtWM.Text) < lngPayWM Then
                                        txtTaxAtWM.Text = txtPayAtWM.Text
                                    End If
                                    'Ensure that the tax week is an even week
                                    If CInt(txtTaxAtWM.Text) / 2 <> Int(CInt(txtTaxAtWM.Text) / 2) Then
                                        txtTaxAtWM.Text = CInt(txtTaxAtWM.Text) + 1
                                    End If

                                End If
                                ' Recomputes the payslip date from the entered pay week on the
                                ' 2-weekly basis.
                                SetPayslipDateByPayWM(lngPayWM, qgPayFrequencyEnum.qgPayFrequency2Weekly)

                            Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                                lngPayWM = CInt(txtPayAtWM.Text)
                                If lngPayWM < 1 Or lngPayWM > 56 Then
                                    DisplayValidationMessage("The Pay week must be between 4 and 56")
                                    ValidateControl = False
                                Else
                                    If Val(txtTaxAtWM.Text) < lngPayWM Then
                                        txtTaxAtWM.Text = txtPayAtWM.Text
                                    End If
                                    'Ensure that the tax week is a multiple of 4
                                    If CInt(txtTaxAtWM.Text) / 4 <> Int(CInt(txtTaxAtWM.Text) / 4) Then
                                        txtTaxAtWM.Text = (Int(CInt(txtTaxAtWM.Text) / 4) + 1) * 4
                                    End If
                                End If
                                ' Recomputes the payslip date from the entered pay week on the
                                ' 4-weekly basis.
                                SetPayslipDateByPayWM(lngPayWM, qgPayFrequencyEnum.qgPayFrequency4Weekly)

                        End Select
                    End If
                Else
                    If txtPayAtWM.Text <> "" Then
                        'Tax Month Code
                        lngPayWM = CInt(txtPayAtWM.Text)
                        ' The upper bound is the module value mint_RTI_UNPAID, which the frequency
                        ' checks below also use as the final month.
                        If lngPayWM < 1 Or lngPayWM > mint_RTI_UNPAID Then
                            DisplayValidationMessage("The Tax month must be between 1 and 12")
                            ValidateControl = False
                        End If

                        ' Monthly adds no rule beyond the range check above.
                        If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly Then
                        ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly Then
                            ' Pads the month with a leading space and matches two characters
                            ' against the quarter-end list. 6 becomes " 6", found at position 4.
                            ' 12 is found as "12". 5 becomes " 5", which is absent, so InStr
                            ' returns 0 and the value is rejected.
                            If InStr(1, " 3| 6| 9|12", RightString(" " & lngPayWM, 2)) = 0 Then
                                DisplayValidationMessage("The Tax month must be 3, 6, 9 or 12")
                                ValidateControl = False
                            End If
                        ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly Then
                            If lngPayWM <> 6 And lngPayWM <> mint_RTI_UNPAID Then
                                DisplayValidationMessage("The Tax month must be 6 or 12")
                                ValidateControl = False
                            End If
                        ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually Then
                            ' For annual pay, a wrong month is overwritten with the only allowed
                            ' value, but the check still fails so the user sees the message.
                            If lngPayWM <> mint_RTI_UNPAID Then
                                txtPayAtWM.Text = mint_RTI_UNPAID
                                DisplayValidationMessage("The Tax month must be 12")
                                ValidateControl = False
                            End If
                        End If
                    End If
                End If
                If ValidateControl = False Then
                    SelectText(txtPayAtWM)
                ElseIf txtPayAtWM.Text <> "" Then
                    ' The pay period is compared with the employee's last paid period. If that
                    ' status is 0 it is changed to 8 and the entry is accepted. Re-entering the
                    ' same period is accepted unless the status is 3. Any other period at or below
                    ' the last one is rejected.
                    If gobjGlobalData.CurrentEmployee.LastPayWM >= CInt(txtPayAtWM.Text) Then
                        If gobjGlobalData.CurrentEmployee.LastPayStatus = 0 Then
                            gobjGlobalData.CurrentEmployee.LastPayStatus = 8
                        ElseIf gobjGlobalData.CurrentEmployee.LastPayWM = CInt(txtPayAtWM.Text) And Not gobjGlobalData.CurrentEmployee.LastPayStatus = 3 Then
                        Else
                            strError = "The Pay period must be greater than the last paid period."
                            DisplayValidationMessage(strError)
                            ValidateControl = False
                        End If
                    End If
                    ' An empty payslip date is filled from the pay date that GetPayDate gives for
                    ' the entered period.
                    If mecPayslipDate.Text = DateEmpty Then
                        lngPayWM = CInt(txtPayAtWM.Text)
                        curPayslipDate = GetPayDate(lngPayWM)
                        mecPayslipDate.Text = FormatString(curPayslipDate, DateFormat)
                    End If

                    ' A payslip date outside the entered pay period is replaced with that period's
                    ' pay date, so changing the period keeps the date in step.
                    If Not IsDateWithinPayPeriod(CDate(mecPayslipDate.Text), CInt(txtPayAtWM.Text), gobjGlobalData.PayFrequency, curEmpStartDate, curEmpEndDate) Then
                        lngPayWM = CInt(txtPayAtWM.Text)
                        curPayslipDate = GetPayDate(lngPayWM)
                        mecPayslipDate.Text = FormatString(curPayslipDate, DateFormat)
                    End If
                End If

            Case "txtP45CheckTaxWM"
                If txtP45CheckTaxWM.Text <> "" Then
                    ' Resets the result because this case decides it on its own.
                    ValidateControl = True

                    lngTaxWM = CInt(txtP45CheckTaxWM.Text)
                    intSelectedTaxYear = LeftString(frmMDI.cboTaxYear.Text, 4)

                    ' Only weekly and monthly frequencies are range-checked here. Other
                    ' frequencies pass with any number.
                    If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Then
                        If lngTaxWM < 1 Or lngTaxWM > 53 Then
                            DisplayValidationMessage("The Tax week must be between 1 and 53")
                            ValidateControl = False
                        End If
                    ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly Then
                        If lngTaxWM < 1 Or lngTaxWM > mint_RTI_UNPAID Then
                            DisplayValidationMessage("The Tax month must be between 1 and 12")
                            ValidateControl = False
                        End If
                    End If

                    If ValidateControl = False Then
                        SelectText(txtP45CheckTaxWM)
                    End If
                End If

            Case "txtTaxAtWM"
                If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Or gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Or gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly Then
                    If txtTaxAtWM.Text <> "" Then
                        lngTaxWM = CInt(txtTaxAtWM.Text)
                        ' ValidateWeeklyTaxPeriod decides whether the tax week suits the
                        ' frequency. The pay week comparison below runs only if it passes.
                        ValidateControl = ValidateWeeklyTaxPeriod(lngTaxWM, gobjGlobalData.PayFrequency)
                        If ValidateControl = True Then
                            If txtPayAtWM.Text <> "" Then
                                lngPayWM = CInt(txtPayAtWM.Text)
                                If lngTaxWM < lngPayWM Then
                                    DisplayValidationMessage("The Tax week must be greater than or equal to the pay week")
                                    ValidateControl = False
                                End If
                            End If

                        End If

                        ' Copies a numeric pay weeks value into the Pay object when it differs
                        ' from the current count.
                        If IsNumeric(txtPayWeeks.Text) AndAlso mObjPay.NoWksPay <> CInt(txtPayWeeks.Text) Then
                            Me.Pay.NoWksPay = CInt(txtPayWeeks.Text)
                        End If
                        ' The pay AEO list is rebuilt only when the payslip date parses. Clearing
                        ' it first stops entries being added twice on repeat validation.
                        If IsDate(mecPayslipDate.Text) = True Then
                            mcolPayAEOs.Clear()

                            objEmployeeAEOs = New VELRERIX.clsEmployeeAEOs
                            ' Loads the current employee's EmployeeAEO records into
                            ' objEmployeeAEOs by the employee's primary key.
                            gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployeeAEOs, "")

                            ' RemoveAEOs filters the loaded records against the payslip date
                            ' before each remaining record is copied into a new pay AEO.
                            RemoveAEOs(objEmployeeAEOs, CDate(mecPayslipDate.Text))
                            For Each objEmployeeAEO In objEmployeeAEOs.CollectionObj
                                objPayAEO = mcolPayAEOs.Add("")
                                CopyEmpAEOToPayAEO(objPayAEO, objEmployeeAEO)
                            Next objEmployeeAEO
                        End If
                    End If
                End If
                If ValidateControl = False Then
                    SelectText(txtTaxAtWM)
                End If
                ' Tax weeks above 51 disable multi-period entry. This runs even when validation
                ' failed, and nothing here enables the button again.
                If txtTaxAtWM.Text <> "" AndAlso CDbl(txtTaxAtWM.Text) > 51 Then
                    cmdMultiPeriod.Enabled = False
                End If

            Case "txtPayWeeks"
                If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Or gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Or gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly Then
                    If txtPayWeeks.Text <> "" Then
                        lngNoWksPay = CInt(txtPayWeeks.Text)
                        Select Case gobjGlobalData.PayFrequency
                            Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                                If lngNoWksPay < 1 Or lngNoWksPay > 53 Then
                                    DisplayValidationMessage("The Pay weeks must be between 1 and 53")
                                    ValidateControl = False
                                End If
                            Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                                ' For 2-weekly pay, pay weeks must be even and in 2 to 54: 6
                                ' passes, while 7 gives 3.5 against Int(3.5) = 3 and fails.
                                If lngNoWksPay < 2 Or lngNoWksPay > 54 Then
                                    DisplayValidationMessage("The Pay weeks must be between 2 and 54")
                                    ValidateControl = False
                                Else
                                    If Not lngNoWksPay / 2 = Int(lngNoWksPay / 2) Then
                                        DisplayValidationMessage("The Pay weeks must be between 2 and 54 in 2 week increments")
                                        ValidateControl = False
                                    End If
                                End If

                            Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                                ' For 4-weekly pay, pay weeks must be a multiple of 4 in 4 to 56:
                                ' 8 passes, 10 fails.
                                If lngNoWksPay < 4 Or lngNoWksPay > 56 Then
                                    DisplayValidationMessage("The Pay weeks must be between 4 and 56")
                                    ValidateControl = False
                                Else
                                    If Not lngNoWksPay / 4 = Int(lngNoWksPay / 4) Then
                                        DisplayValidationMessage("The Pay weeks must be between 4 and 56 in 4 week increments")
                                        ValidateControl = False
                                    End If
                                End If
                        End Select
                    End If

                    If ValidateControl = False Then
                        SelectText(txtPayWeeks)
                    Else
                        ' After a pass, the Pay object's week count is updated only when the typed
                        ' number differs from what it holds.
                        If IsNumeric(txtPayWeeks.Text) Then
                            If mObjPay.NoWksPay <> CInt(txtPayWeeks.Text) Then
                                If Not mObjPay.NoWksPay = lngNoWksPay Then
                                    Me.Pay.NoWksPay = CInt(txtPayWeeks.Text)
                                End If
                            End If
                        End If
                    End If
                End If

            Case "cboNICCode"
                'Validation is as follows
                'If CyneTec
                '   If Year of assessment is before 1997
                '       NI Codes F, G and S are invalid
                If frmMDI.optCyneTec.Checked = True And Val(LeftString(frmMDI.cboTaxYear.Text, 4)) < 1997 And (cboNICCode.Text = "F" Or cboNICCode.Text = "G" Or cboNICCode.Text = "S") Then
                    DisplayValidationMessage("COMPS NI codes F, G and S are invalid before 1997")
                    ValidateControl = False
                End If
        End Select

        ' Leaves the function before the error label, so normal runs never reach the handler.
        Exit Function

' Errors whose source is the project itself are relabelled with this method's name, then raised
' again with the same number and description. The caller gets an error, not a return value.
ValidateControl_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.ValidateControl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region

End Class
