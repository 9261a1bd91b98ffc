' Fills the pay form's absence and addition edit controls from whichever row is focused in the
' matching list view, or from the first row when none is focused. PopulateCurrentAbsence uses the
' row's text to pick the absence type, fetches the record from that type's collection using the
' row's Tag as key, and copies dates, descriptions, amounts and not-due flags into shared controls
' whose labels it relabels per type. PopulateCurrentAddition reads the row's subitems by column
' position into the addition controls, or resets them when the list is empty. Both clear the
' form's Populated flag while writing and restore the saved value afterwards. On error, both
' re-raise with a method-specific source.
Imports VELRERIX
Imports DORVAVO
Imports VB = Microsoft.VisualBasic

#Region "General Code"
Partial Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form
#Region "Local Functions/Subroutines"

#Region "Populate Screen Code"
    ''' <summary>
    ''' Shows the focused absence row in the shared absence controls. Nothing happens when the list
    ''' is empty. The sick-leave branch also sets which of the seven qualifying-day boxes are
    ''' enabled and ticked.
    ''' </summary>
    Private Function PopulateCurrentAbsence() As Boolean
        On Error GoTo PopulateCurrentAbsence_Error

        Dim lviItem As ListViewItem
        Dim lvsSubItem As ListViewItem.ListViewSubItem
        Dim objPayAbsence As clsPayAbsence
        Dim objPayHoliday As clsPayHoliday
        Dim objPaySAP As clsPaySAP
        Dim objPaySharedPL As clsPaySharedPL
        Dim objPaySick As clsPaySick
        Dim objPaySMP As clsPaySMP
        Dim objPaySPP As clsPaySPP

        Dim lngTotalWorkingPattern As Integer
        Dim intFirstIterations As Integer 'first iteration variable
        Dim blnPopulated As Boolean
        Const intNUM_OF_ITERATIONS As Int16 = 7 'sets the number of iterations of the loop
        Const intPOWER As Int16 = 2 'sets the number that is to be powered

        ' Saves the caller's Populated value so that code reading the flag sees the form as not
        ' populated while controls are rewritten. The value is put back just before the normal
        ' exit.
        blnPopulated = Populated
        Populated = False

        ' The combo is only filled on first use, because the branches below select its items by
        ' fixed index.
        If cboAbsences.Items.Count = 0 Then PopulateCombos(qgCboEntityEnum.qgAbsences, cboAbsences)

        With lvwAbsences
            If .Items.Count > 0 Then
                ' Falls back to row 0 so a freshly loaded list still shows a record without the
                ' user clicking.
                If .FocusedItem Is Nothing Then 'If Nothing selected then select the first
                    lviItem = .Items.Item(0)
                Else
                    lviItem = .FocusedItem
                End If

                ' The row text is the absence-type name. The hard-coded combo indexes below assume
                ' this item order: authorised 0, unauthorised 1, sick 2, maternity 3, paternity 4,
                ' adoption 5, holiday 6. Shared parental leave is selected by text instead.
                Select Case lviItem.Text
                    Case mstr_ABSENCE_AUTHORISED
                        cboAbsences.SelectedIndex = 0

                        ' The row Tag holds the key into the type's collection, converted with
                        ' CLng.
                        objPayAbsence = mcolPayAbsences.Item(CLng(lviItem.Tag))
                        lvsSubItem = lviItem.SubItems(1)
                        ' A blank date column means the record has no date. The mask is dropped,
                        ' the text cleared and DateMask() reapplied, so the box ends empty but
                        ' still takes dates.
                        If lvsSubItem.Text = "" Then
                            mecStartDate.Mask = ""
                            mecStartDate.Text = ""
                            mecStartDate.Mask = DateMask()
                        Else
                            mecStartDate.Text = FormatString(objPayAbsence.AbsenceStartDate, "dd/MM/yyyy")
                        End If

                        lvsSubItem = lviItem.SubItems(2)
                        If lvsSubItem.Text = "" Then
                            mecEndDate.Mask = ""
                            mecEndDate.Text = ""
                            mecEndDate.Mask = DateMask()
                        Else
                            mecEndDate.Text = FormatString(objPayAbsence.AbsenceEndDate, "dd/MM/yyyy")
                        End If
                        txtAbsenceDescription.Text = objPayAbsence.AbsenceDescription
                        lblAbsenceDescription.Text = "Absence Description"

                    Case mstr_ABSENCE_UNAUTHORISED
                        cboAbsences.SelectedIndex = 1

                        objPayAbsence = mcolPayAbsences.Item(CLng(lviItem.Tag))
                        mecStartDate.Text = FormatString(objPayAbsence.AbsenceStartDate, "dd/MM/yyyy")
                        mecEndDate.Text = FormatString(objPayAbsence.AbsenceEndDate, "dd/MM/yyyy")
                        txtAbsenceDescription.Text = objPayAbsence.AbsenceDescription
                        lblAbsenceDescription.Text = "Unauthorised Absence Description"

                    Case mstr_ABSENCE_SICK_LEAVE
                        cboAbsences.SelectedIndex = 2
                        'Display the Sick Leave Record
                        objPaySick = mcolPaySicks.Item(CLng(lviItem.Tag))

                        mecStartDate.Text = FormatString(objPaySick.SickStartDate, "dd/MM/yyyy")
                        mecEndDate.Text = FormatString(objPaySick.SickEndDate, "dd/MM/yyyy")
                        txtAbsenceDescription.Text = objPaySick.SSPNotDueReason
                        txtAbsenceAmount.Text = FormatString(objPaySick.SSPDue, "0.00")
                        txtAverageWeeklySSP.Text = FormatString(objPaySick.AverageWeeklyEarnings, "0.0000")
                        lblAbsenceDescription.Text = "Reason SSP is not due"
                        ' CInt(True) is -1 in VB, so Math.Abs gives 1 (CheckState.Checked), and
                        ' False gives 0 (Unchecked). The same conversion is used for each not-due
                        ' flag below.
                        chkPayable.CheckState = CType(Math.Abs(CInt(objPaySick.SSPNotDue)), CheckState)
                        chkPayable.Text = "SSP Not Due"

                        'loops through all seven boxes making them enabled after just in case they
                        'were disabled
                        For intFirstIterations = 0 To 6
                            ' All seven day boxes are re-enabled first, because an earlier sick
                            ' record may have disabled some of them.
                            Me.chkQualifyingDays(intFirstIterations).Enabled = True
                            Me.lblQualifyingDays(intFirstIterations).Enabled = True
                        Next intFirstIterations

                        'Disables any days prior to the start of the absence
                        For intFirstIterations = 0 To (Weekday(CDate(mecStartDate.Text), FirstDayOfWeek.Sunday) - 2)
                            ' Index 0 is Sunday, since Weekday counts from Sunday = 1. A Wednesday
                            ' start (4) disables indexes 0 to 2. A Sunday start gives the range 0
                            ' To -1, so nothing is disabled.
                            Me.chkQualifyingDays(intFirstIterations).Enabled = False
                            Me.lblQualifyingDays(intFirstIterations).Enabled = False
                        Next intFirstIterations

                        'Disables any days after the end of the absence
                        intFirstIterations = Weekday(CDate(mecEndDate.Text), FirstDayOfWeek.Sunday)
                        ' Disables from the end date's weekday number to 6, which is the day after
                        ' the end onward. A Thursday end (5) disables Friday and Saturday. A
                        ' Saturday end (7) skips the loop.
                        While intFirstIterations <= 6
                            Me.chkQualifyingDays(intFirstIterations).Enabled = False
                            Me.lblQualifyingDays(intFirstIterations).Enabled = False
                            intFirstIterations = intFirstIterations + 1
                        End While

                        ' QualifyingDays is a bitmask in which bit n ticks the box at index n. The
                        ' loop tests powers of two from 64 down to 1, subtracting each one it
                        ' ticks. For example, 62 leaves Sunday (index 0) and Saturday (index 6)
                        ' unticked and ticks indexes 1 to 5.
                        lngTotalWorkingPattern = objPaySick.QualifyingDays

                        For intFirstIterations = intNUM_OF_ITERATIONS - 1 To 0 Step -1

                            If lngTotalWorkingPattern >= intPOWER ^ intFirstIterations Then

                                Me.chkQualifyingDays(intFirstIterations).CheckState = CheckState.Checked

                                lngTotalWorkingPattern =
                                    lngTotalWorkingPattern - intPOWER ^ intFirstIterations

                            Else

                                Me.chkQualifyingDays(intFirstIterations).CheckState = CheckState.Unchecked

                            End If
                        Next intFirstIterations

                        ' The SSP total mirrors the amount only when the combo's item at index 2
                        ' really carries the sick-leave text.
                        If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Then
                            txtSSPTotal.Text = txtAbsenceAmount.Text
                        End If
                        ' When SSP is flagged as not due, the amount box is locked and shown in
                        ' display colours. Otherwise it is editable.
                        If objPaySick.SSPNotDue Then
                            txtAbsenceAmount.Enabled = False
                            ShowControlColourTextBox(txtAbsenceAmount, qgControlTypeEnum.qgControlTypedisplay)
                        Else
                            txtAbsenceAmount.Enabled = True
                            ShowControlColourTextBox(txtAbsenceAmount, qgControlTypeEnum.qgControlTypeEdit)
                        End If

                    Case mstr_ABSENCE_ADOPTION
                        cboAbsences.SelectedIndex = 5

                        objPaySAP = mcolPaySAPs.Item(CLng(lviItem.Tag))
                        mecStartDate.Text = FormatString(objPaySAP.SAPStartDate, "dd/MM/yyyy")
                        mecEndDate.Text = FormatString(objPaySAP.SAPEndDate, "dd/MM/yyyy")
                        txtAbsenceDescription.Text = objPaySAP.SAPNotDueReason
                        lblAbsenceDescription.Text = "Reason SAP is not due"
                        chkPayable.CheckState = CType(Math.Abs(CInt(objPaySAP.SAPNotDue)), CheckState)
                        chkPayable.Text = "SAP Not Due"
                        txtAbsenceAmount.Text = FormatString(objPaySAP.SAPAmount, "0.00")
                        ' The average weekly earnings come from a form-level field, not the SAP
                        ' record. Only a positive value is formatted; zero or negative shows the
                        ' fixed text. The SMP, SPP and shared parental branches follow the same
                        ' pattern.
                        If mdblAverageWeeklyEarningsSAP > 0 Then
                            txtAverageWeeklySAP.Text = FormatString(mdblAverageWeeklyEarningsSAP, "0.00000")
                        Else
                            txtAverageWeeklySAP.Text = "0.0000"
                        End If
                        txtBFKITDays.Text = CStr(objPaySAP.BFKITDays)
                        txtThisPeriodKITDays.Text = CStr(objPaySAP.KITDays)

                    Case mstr_ABSENCE_MATERNITY
                        cboAbsences.SelectedIndex = 3
                        objPaySMP = mcolPaySMPs.Item(CLng(lviItem.Tag))
                        mecStartDate.Text = FormatString(objPaySMP.SMPStartDate, "dd/MM/yyyy")
                        mecEndDate.Text = FormatString(objPaySMP.SMPEndDate, "dd/MM/yyyy")
                        txtAbsenceDescription.Text = objPaySMP.SMPNotDueReason
                        lblAbsenceDescription.Text = "Reason SMP is not due"
                        chkPayable.CheckState = CType(Math.Abs(CInt(objPaySMP.SMPNotDue)), CheckState)
                        chkPayable.Text = "SMP Not Due"
                        txtAbsenceAmount.Text = FormatString(objPaySMP.SMPAmount, mstr_CURRENCY_FORMAT)
                        If mdblAverageWeeklyEarningsSMP > 0 Then
                            txtAverageWeeklySMP.Text = FormatString(mdblAverageWeeklyEarningsSMP, "0.00000")
                        Else
                            txtAverageWeeklySMP.Text = "0.0000"
                        End If
                        txtBFKITDays.Text = CStr(objPaySMP.BFKITDays)
                        txtThisPeriodKITDays.Text = CStr(objPaySMP.KITDays)

                    Case mstr_ABSENCE_PATERNITY
                        cboAbsences.SelectedIndex = 4
                        objPaySPP = mcolPaySPPs.Item(CLng(lviItem.Tag))
                        mecStartDate.Text = FormatString(objPaySPP.SPPStartDate, "dd/MM/yyyy")
                        mecEndDate.Text = FormatString(objPaySPP.SPPEndDate, "dd/MM/yyyy")
                        txtAbsenceDescription.Text = objPaySPP.SPPNotDueReason
                        lblAbsenceDescription.Text = "Reason SPP is not due"
                        chkPayable.CheckState = CType(Math.Abs(CInt(objPaySPP.SPPNotDue)), CheckState)
                        chkPayable.Text = "SPP Not Due"
                        txtAbsenceAmount.Text = FormatString(objPaySPP.SPPAmount, mstr_CURRENCY_FORMAT)
                        If mdblAverageWeeklyEarningsSPP > 0 Then
                            txtAverageWeeklySPP.Text = FormatString(mdblAverageWeeklyEarningsSPP, "0.00000")
                        Else
                            txtAverageWeeklySPP.Text = "0.0000"
                        End If

                    Case mstr_ABSENCE_SHARED_PARENTAL_LEAVE
                        ' Shared parental leave has no fixed combo index here, so it is selected
                        ' by setting the combo text. Its dates and amount are for this period
                        ' only.
                        cboAbsences.Text = mstr_ABSENCE_SHARED_PARENTAL_LEAVE
                        objPaySharedPL = mcolPaySharedPLs.Item(CLng(lviItem.Tag))
                        mecStartDate.Text = FormatString(objPaySharedPL.SharedPLThisPeriodStartDate, "dd/MM/yyyy")
                        mecEndDate.Text = FormatString(objPaySharedPL.SharedPLThisPeriodEndDate, "dd/MM/yyyy")
                        txtAbsenceDescription.Text = objPaySharedPL.SharedPLNotDueReason
                        lblAbsenceDescription.Text = "Reason ShPP is not due"
                        chkPayable.CheckState = CType(Math.Abs(CInt(objPaySharedPL.SharedPLNotDue)), CheckState)
                        chkPayable.Text = "ShPP Not Due"
                        txtAbsenceAmount.Text = FormatString(objPaySharedPL.SharedPLThisPeriodAmount, mstr_CURRENCY_FORMAT)
                        If mdblAverageWeeklyEarningsSharedPL > 0 Then
                            txtAverageWeeklySharedPL.Text = FormatString(mdblAverageWeeklyEarningsSharedPL, "0.00000")
                        Else
                            txtAverageWeeklySharedPL.Text = "0.0000"
                        End If
                        txtBFSplitDays.Text = CStr(objPaySharedPL.BFSplitDaysTaken)
                        txtThisPeriodSplitDays.Text = CStr(objPaySharedPL.SplitDaysTakenThisPeriod)

                    Case mstr_ABSENCE_HOLIDAY
                        cboAbsences.SelectedIndex = 6
                        objPayHoliday = mcolPayHolidays.Item(CLng(lviItem.Tag))
                        With objPayHoliday
                            mecStartDate.Text = FormatString(.StartDate, "dd/MM/yyyy")
                            mecEndDate.Text = FormatString(.EndDate, "dd/MM/yyyy")
                            ' The amount is shown as money (credits taken plus adjustment) when
                            ' the record has a per-day credit rate or the employee has
                            ' carried-forward credits. Otherwise it is shown as days taken.
                            If (.HolidayGPPer > 0) Or (gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued > 0) Then
                                txtAbsenceAmount.Text = FormatString(.HolidayPayCreditsTaken + .HolidayCreditsAdjustment, mstr_CURRENCY_FORMAT)
                            Else 'don't show currency format if we aren't paying holidays as pay credits
                                txtAbsenceAmount.Text = FormatString(.HolidayTaken, "0.00")
                            End If

                            txtHolidayTaken.Text = FormatString(.HolidayTaken, "0.00")
                            txtHolidayGPPer.Text = FormatString(.HolidayGPPer, mstr_CURRENCY_FORMAT)
                            txtHolPayCreditTaken.Text = FormatString(.HolidayPayCreditsTaken, mstr_CURRENCY_FORMAT)
                            txtHolCreditsAdjustment.Text = FormatString(.HolidayCreditsAdjustment, mstr_CURRENCY_FORMAT)
                            ' Balance = brought-forward accrued + accrued this period -
                            ' brought-forward taken - taken now + adjustment + brought-forward
                            ' adjustment. For example, 100 + 20 - 30 - 10 + 5 + 0 = 85.
                            txtHolPayCreditsBalance.Text = FormatString(.BFHolidayPayCreditsAccrued _
                                + .HolidayPayCreditsAccruedThisPeriod - .BFHolidayPayCreditsTaken _
                                - .HolidayPayCreditsTaken + .HolidayCreditsAdjustment + .BFHolCreditsAdjustment,
                                mstr_CURRENCY_FORMAT)
                            chkReleaseHolCredits.Checked = .ReleaseHolCreds

                        End With

                End Select
            End If
        End With

        ' Reached only on the normal path; the error path re-raises without this reset.
        Populated = blnPopulated
        Exit Function

PopulateCurrentAbsence_Error:

        ' Errors whose source is "NORSAVEL" (compared in upper case) are renamed to this method
        ' before being raised again. Other sources pass through unchanged, and the number and
        ' description are kept in every case.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.PopulateCurrentAbsence"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Shows the focused addition row in the addition controls, or clears them when the list has no
    ''' rows. Returns True on the normal path. The column layout is: 1 tax, 2 NI, 3 pension, 4 gross
    ''' up, 5 hours, 6 holiday, 7 holiday credit, 8 umbrella expense or CIS, 9 rate, 10 factor, 11
    ''' amount, 12 to 14 costing.
    ''' </summary>
    Private Function PopulateCurrentAddition() As Boolean
        On Error GoTo PopulateCurrentAddition_Error

        Dim blnPopulated As Boolean
        Dim blnCosting As Boolean
        Dim lngIndex As Integer
        Dim objCompanyExtensions As clsCompanyExtensions
        Dim lviItem As ListViewItem
        Dim lvsSubItem As ListViewItem.ListViewSubItem

        ' Same save-and-clear of Populated as the absence method.
        blnPopulated = Populated
        Populated = False


        With lvwAddition
            If .Items.Count > 0 Then
                If .FocusedItem Is Nothing Then
                    lngIndex = 0
                Else
                    lngIndex = .FocusedItem.Index
                End If

                ' Marks the row as selected as well, so the focused-or-first row is also
                ' highlighted in the list.
                lvwAddition.Items.Item(lngIndex).Selected = True
                lviItem = .Items.Item(lngIndex)

                ' The row Tag holds the description combo's item data, not a list index, so it is
                ' mapped back to an index.
                cboAdditionDescription.SelectedIndex = GetListIndexFromItemDataCbo(cboAdditionDescription, CInt(lviItem.Tag))

                lvsSubItem = lviItem.SubItems(1) 'Tax normally Y
                ' Flag columns hold "Y" for ticked. Any other text, including blank, leaves the
                ' box unticked.
                If lvsSubItem.Text = "Y" Then
                    chkAdditionTax.CheckState = CheckState.Checked
                Else
                    chkAdditionTax.CheckState = CheckState.Unchecked
                End If

                lvsSubItem = lviItem.SubItems(2) 'NI Contribution
                If lvsSubItem.Text = "Y" Then
                    chkAdditionNI.CheckState = CheckState.Checked
                Else
                    chkAdditionNI.CheckState = CheckState.Unchecked
                End If

                lvsSubItem = lviItem.SubItems(3) 'Pension Contribution
                If lvsSubItem.Text = "Y" Then
                    chkAdditionPension.CheckState = CheckState.Checked
                Else
                    chkAdditionPension.CheckState = CheckState.Unchecked
                End If

                lvsSubItem = lviItem.SubItems(4) 'Gross Up
                If lvsSubItem.Text = "Y" Then
                    chkAdditionGrossUp.CheckState = CheckState.Checked
                Else
                    chkAdditionGrossUp.CheckState = CheckState.Unchecked
                End If

                lvsSubItem = lviItem.SubItems(5) 'Hours Applicable
                If lvsSubItem.Text = "Y" Then
                    chkAdditionHours.CheckState = CheckState.Checked
                Else
                    chkAdditionHours.CheckState = CheckState.Unchecked
                End If

                lvsSubItem = lviItem.SubItems(6) 'Holiday Accrual
                If lvsSubItem.Text = "Y" Then
                    chkAdditionHol.CheckState = CheckState.Checked
                Else
                    chkAdditionHol.CheckState = CheckState.Unchecked
                End If

                lvsSubItem = lviItem.SubItems(7) 'Holiday Credit Accrual
                If lvsSubItem.Text = "Y" Then
                    chkAdditionHolCredit.CheckState = CheckState.Checked
                Else
                    chkAdditionHolCredit.CheckState = CheckState.Unchecked
                End If

                ' Column 8 means different things by configuration: umbrella companies read it as
                ' the umbrella-expense flag, and others as the CIS-deduction flag.
                If gobjGlobalData.CurrentConfiguration.UmbrellaCompany Then
                    lvsSubItem = lviItem.SubItems(8) 'umbrella expense
                    If lvsSubItem.Text = "Y" Then
                        chkUmbrellaExp.CheckState = CheckState.Checked
                    Else
                        chkUmbrellaExp.CheckState = CheckState.Unchecked
                    End If
                Else
                    lvsSubItem = lviItem.SubItems(8) 'CIS deduction
                    If lvsSubItem.Text = "Y" Then
                        chkCISDedn.CheckState = CheckState.Checked
                    Else
                        chkCISDedn.CheckState = CheckState.Unchecked
                    End If
                End If

                ' The factor is read before column 9 because the blank-hours branch checks the
                ' factor box's new text. A single space marks a blank column and is copied through
                ' unchanged.
                lvsSubItem = lviItem.SubItems(10) 'Factor
                If lvsSubItem.Text = " " Then
                    txtAdditionRateFactor.Text = " "
                Else
                    txtAdditionRateFactor.Text = _
                    FormatString(lvsSubItem.Text, "#0.0000")
                End If

                lvsSubItem = lviItem.SubItems(9) 'Hours
                ' With a blank rate, the pay rate is recalculated from the pay frequency. The
                ' hours box stays blank if the factor is blank, and otherwise shows the employee's
                ' pay rate when it is positive.
                If lvsSubItem.Text = " " Then
                    mdblPayRate = CalculatePayRate(mObjPay.FKLUPayFrequency)
                    If txtAdditionRateFactor.Text = " " Then
                        txtAdditionRateHours.Text = " "
                    Else
                        If gobjGlobalData.CurrentEmployee.PayRate > 0 Then
                            txtAdditionRateHours.Text = FormatString(gobjGlobalData.CurrentEmployee.PayRate, "#0.0000")
                        Else
                            txtAdditionRateHours.Text = ""
                        End If
                    End If

                ElseIf lvsSubItem.Text = mstr_BASIC_PAY_RATE Then
                    txtAdditionRateHours.Text = mstr_BASIC_PAY_RATE
                    mdblPayRate = CalculatePayRate(mObjPay.FKLUPayFrequency)
                Else
                    ' A numeric rate such as "12.5" is shown as "12.5000", and the same formatted
                    ' text converted to a number (12.5) becomes mdblPayRate.
                    txtAdditionRateHours.Text = FormatString(lvsSubItem.Text, "###################0.0000")
                    mdblPayRate = CDbl(FormatString(lvsSubItem.Text, "###################0.0000"))
                End If

                ' A strVAR Tag on the rate column marks a variable rate. The box is then editable
                ' and carries the same marker in its own Tag; otherwise it is display-only with an
                ' empty Tag.
                If lvsSubItem.Tag = strVAR Then
                    ShowControlColourTextBox(txtAdditionRateHours, qgControlTypeEnum.qgControlTypeEdit)
                    txtAdditionRateHours.Tag = strVAR
                Else
                    txtAdditionRateHours.Tag = ""
                    ShowControlColourTextBox(txtAdditionRateHours, qgControlTypeEnum.qgControlTypedisplay)
                End If

                ' The amount column is always shown in the currency format, whether or not the
                ' hours box is ticked.
                lvsSubItem = lviItem.SubItems(11) 'Amount

                If chkAdditionHours.CheckState = CheckState.Checked Then
                    txtAdditionAmount.Text =
                    FormatString(lvsSubItem.Text, mstr_CURRENCY_FORMAT)
                Else
                    txtAdditionAmount.Text = _
                    FormatString(lvsSubItem.Text, mstr_CURRENCY_FORMAT)
                End If
                '------------------------------------------------------------------------
                objCompanyExtensions = New clsCompanyExtensions
                ' Looks up the company's extension records by the current company key. Costing is
                ' on only when the lookup succeeds and the first record's Costings equals 1.
                If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company",
                CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanyExtensions, "") Then
                    If objCompanyExtensions(1).Costings = 1 Then
                        blnCosting = True
                    Else
                        blnCosting = False
                    End If
                End If
                ' With costing on, the Tags of columns 12 and 13 give the item data for the
                ' customer and billing-rate combos.
                If blnCosting Then
                    lvsSubItem = lviItem.SubItems(12)
                    cboCustomerCode.SelectedIndex = GetListIndexFromItemDataCbo(cboCustomerCode, CInt(lvsSubItem.Tag))
                    lvsSubItem = lviItem.SubItems(13)
                    cboBillingRateCode.SelectedIndex = GetListIndexFromItemDataCbo(cboBillingRateCode, CInt(lvsSubItem.Tag))
                    txtPayandBillRef.Text = lvsSubItem.Text
                    lvsSubItem = lviItem.SubItems(14)
                    ' The pay-and-bill reference is finally taken from column 14. A blank column
                    ' is shown as a single space.
                    If lvsSubItem.Text = "" Then
                        txtPayandBillRef.Text = " "
                    Else
                        txtPayandBillRef.Text = lvsSubItem.Text
                    End If
                End If
                ' Job costing reads columns 12 and 13 again, this time as department and GL code
                ' item data. When costing is also on, the same columns fill both sets of combos.
                If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                    lvsSubItem = lviItem.SubItems(12)
                    cboAddDepartment.SelectedIndex = GetListIndexFromItemDataCbo(cboAddDepartment, CInt(lvsSubItem.Tag))
                    lvsSubItem = lviItem.SubItems(13)
                    cboGLCodeAddition.SelectedIndex = GetListIndexFromItemDataCbo(cboGLCodeAddition, CInt(lvsSubItem.Tag))
                End If

            Else
                ' With no rows, every addition control is reset: combos to no selection, boxes
                ' unticked, and numeric fields to zero text.
                cboAdditionDescription.SelectedIndex = -1
                '--------------------------------
                chkAdditionTax.CheckState = CheckState.Unchecked
                chkAdditionNI.CheckState = CheckState.Unchecked
                chkAdditionPension.CheckState = CheckState.Unchecked
                chkAdditionGrossUp.CheckState = CheckState.Unchecked
                chkAdditionHol.CheckState = CheckState.Unchecked
                chkAdditionHolCredit.CheckState = CheckState.Unchecked
                chkCISDedn.CheckState = CheckState.Unchecked
                chkUmbrellaExp.CheckState = CheckState.Unchecked
                chkAdditionHours.CheckState = CheckState.Unchecked
                txtAdditionRateHours.Text = "0.0000"
                txtAdditionRateFactor.Text = "0.0000"
                txtAdditionAmount.Text = "0.00"
                cboCustomerCode.SelectedIndex = -1
                cboBillingRateCode.SelectedIndex = -1
                txtPayandBillRef.Text = ""
                cboAddDepartment.SelectedIndex = -1
                cboGLCodeAddition.SelectedIndex = -1

            End If
        End With
        ' The hours box is only usable when a factor is present. Both an empty factor and the
        ' single-space blank disable it, while the reset value "0.0000" enables it.
        If txtAdditionRateFactor.Text = "" Or txtAdditionRateFactor.Text = " " Then
            chkAdditionHours.Enabled = False
        Else
            chkAdditionHours.Enabled = True
        End If

        lvsSubItem = Nothing
        Populated = blnPopulated
        ' True is set only here, after every control has been written.
        PopulateCurrentAddition = True
        Exit Function

PopulateCurrentAddition_Error:

        ' Same source renaming and re-raise as in PopulateCurrentAbsence.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.PopulateCurrentAddition"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

#End Region

#End Region
End Class
#End Region
