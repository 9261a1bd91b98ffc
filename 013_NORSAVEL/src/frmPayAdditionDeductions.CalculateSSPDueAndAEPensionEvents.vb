' Backs the pay additions and deductions form with customer and billing-rate combo loaders,
' absence-tab handlers, a Statutory Sick Pay calculation and auto-enrolment (AE) pension tab
' handlers. Customer and billing-rate data come from gobjVELRERIX, either filtered by a foreign
' key or fetched whole and scanned for one primary key. CalculateSSPDue first gets weekly rates
' from a BELDAVO.PAYEX object. It then has CalculateSickDays decode the qualifying-day bit mask
' into counts, subtracts waiting days and prices the paid days on each side of the tax-year
' boundary. Text-change handlers set the shared Dirty, DirtyAbsence and DirtyAEPension flags,
' which the save and undo buttons clear or read.
Imports NORSAVEL.modEnums
Imports System.ComponentModel
Imports VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum
Imports VELRERIX.clsQTACBL.TorteTecSortOrderEnum
Imports TelreNia1718
Imports BRASAVEL
Imports BELDAVO
Imports DORVAVO
Imports VELRERIX

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads cboCustomerCode with the current company's customers, each stored as a DataItem that
    ''' pairs the primary key with the code shown to the user.
    ''' </summary>
    Private Function PopulateCustomerCombo() As Boolean

        On Error GoTo Err_Handler

        Dim blnResult As Boolean
        Dim objCustomers As clsCustomers
        Dim cboWork As ComboBox
        Dim crsrWait As Cursor

        ' The current cursor is saved so it can be put back once the load has finished.
        crsrWait = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        objCustomers = New clsCustomers
        Dim objCustomer As VELRERIX.clsCustomer
        ' Only customers whose Company foreign key matches gobjGlobalData.CurrentCompany are
        ' selected into objCustomers.
        blnResult = gobjVELRERIX.TorteTecSelectEntityByFK("Customer", "Company", gobjGlobalData.CurrentCompany.PKCompany, objCustomers)

        If objCustomers.Count > 0 Then
            cboWork = cboCustomerCode
            cboWork.Items.Clear()
            For Each objCustomer In objCustomers.CollectionObj
                cboWork.Items.Add(New DataItem(objCustomer.PKCustomer, objCustomer.CustomerCode))
            Next objCustomer
            ' The first customer is selected, so after a load the combo never sits with no
            ' selection.
            cboWork.SelectedIndex = 0
            cboWork = Nothing
        Else
            ' With no customers the combo is still emptied, so codes from an earlier load cannot
            ' remain.
            cboCustomerCode.Items.Clear()
            DisplayInformationMessage("Couldn't obtain list of Customer Codes")
        End If
        Cursor.Current = crsrWait

        objCustomer = Nothing
        objCustomers = Nothing

        Exit Function
Err_Handler:
        ' A source of "NORSAVEL" is replaced with this method's name before the error is raised
        ' again. Other sources pass through unchanged.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateCustomerCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern as PopulateCustomerCombo, but fills cboBillingRateCode with the rates whose
    ''' Customer foreign key equals vlngPKCustomer.
    ''' </summary>
    Private Function PopulateBillingRateCode(ByVal vlngPKCustomer As Integer) As Boolean

        On Error GoTo Err_Handler

        Dim blnResult As Boolean
        Dim objBillingRates As clsBillingRates
        Dim cboWork As ComboBox
        Dim crsrWait As Cursor

        crsrWait = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        objBillingRates = New clsBillingRates
        Dim objBillingRate As VELRERIX.clsBillingRate
        blnResult = gobjVELRERIX.TorteTecSelectEntityByFK("BillingRate", "Customer", vlngPKCustomer, objBillingRates)

        If objBillingRates.Count > 0 Then
            cboWork = cboBillingRateCode
            cboWork.Items.Clear()
            For Each objBillingRate In objBillingRates.CollectionObj
                cboWork.Items.Add(New DataItem(objBillingRate.PKBillingRate, objBillingRate.RateCode))
            Next objBillingRate
            cboWork.SelectedIndex = 0
            cboWork = Nothing
        Else
            cboBillingRateCode.Items.Clear()
            DisplayInformationMessage("Couldn't obtain list of BillingRate Codes")
        End If
        Cursor.Current = crsrWait

        objBillingRate = Nothing
        objBillingRates = Nothing

        Exit Function
Err_Handler:
        ' Same handler as in PopulateCustomerCombo: a NORSAVEL source gets this method's name
        ' before the error is raised again.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateBillingRateCode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Finds the code for one customer key by fetching every customer (code fields only) and
    ''' scanning until the key matches. Returns an empty string if the fetch fails or no key
    ''' matches.
    ''' </summary>
    Private Function PopulateCurrentCustomerCode(ByVal vlngPKCustomer As Integer) As String

        On Error GoTo Err_Handler

        Dim blnResult As Boolean
        Dim objCustomers As clsCustomers
        Dim objCustomer As VELRERIX.clsCustomer

        PopulateCurrentCustomerCode = ""

        objCustomers = New clsCustomers
        If gobjVELRERIX.TorteTecSelectEntities("Customer", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionCodeOnly, objCustomers) Then

            For Each objCustomer In objCustomers.CollectionObj
                If objCustomer.PKCustomer = vlngPKCustomer Then
                    PopulateCurrentCustomerCode = objCustomer.CustomerCode
                    Exit For
                End If
            Next objCustomer

        End If

        objCustomer = Nothing
        blnResult = True

        Exit Function
Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateCurrentCustomerCode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Billing-rate version of PopulateCurrentCustomerCode. It fetches every billing rate and
    ''' returns the RateCode whose key matches, or an empty string if none does.
    ''' </summary>
    Private Function PopulateCurrentBillingRateCode(ByVal vlngPKBillingRate As Integer) As String

        On Error GoTo Err_Handler

        Dim blnResult As Boolean
        Dim objBillingRates As clsBillingRates
        Dim objBillingRate As VELRERIX.clsBillingRate

        PopulateCurrentBillingRateCode = ""

        objBillingRates = New clsBillingRates
        If gobjVELRERIX.TorteTecSelectEntities("BillingRate", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionCodeOnly, objBillingRates) Then

            For Each objBillingRate In objBillingRates.CollectionObj
                If objBillingRate.PKBillingRate = vlngPKBillingRate Then
                    PopulateCurrentBillingRateCode = objBillingRate.RateCode
                    Exit For
                End If
            Next objBillingRate

        End If

        objBillingRate = Nothing
        blnResult = True

        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateCurrentBillingRateCode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' The same three labels read as holiday credits when vblnHolidayCredits is True and as
    ''' retention otherwise. The gross-pay percentage label is the same in both cases.
    ''' </summary>
    Private Function SetHolidayCreditsorRetentionLabels(ByVal vblnHolidayCredits As Boolean) As Boolean

        On Error GoTo Err_Handler

        With Me
            If (vblnHolidayCredits = True) Then
                .lblHolidayGPPer.Text = "As % of Gross Pay"
                .lblHolCreditsAdj.Text = "Holiday Credits Adjustment This Period"
                .lblHolPayCreditTaken.Text = "Holiday Credit Taken This Period"
                .lblHolPayCreditsRemaining.Text = "Holiday Credits Balance Remaining"
            Else
                .lblHolidayGPPer.Text = "As % of Gross Pay"
                .lblHolCreditsAdj.Text = "Retention Adjustment This Period"
                .lblHolPayCreditTaken.Text = "Retention Released This Period"
                .lblHolPayCreditsRemaining.Text = "Retention Balance Remaining"
            End If
        End With

        Exit Function
Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.SetHolidayCreditsorRetentionLabels"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

	
	Private Sub lvwDeduction_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lvwDeduction.Validating

		'Checks that the user has selected an item from lvwDeduction if there are any items in the listview
		
        If lvwDeduction.SelectedItems.Count = 0 And lvwDeduction.Items.Count > 0 Then
            DisplayValidationMessage("You must select a Deduction.")
            ' Cancelling validation keeps focus on the list view until a row is picked. An empty
            ' list never blocks focus.
            e.Cancel = True
		End If

    End Sub

	
	Private Sub lvwAEO_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lvwAEO.Validating

		'Checks that the user has selected an item from lvwAEO
		'if the listview isn't empty
		
        If lvwAEO.SelectedItems.Count = 0 And lvwAEO.Items.Count > 0 Then
            DisplayValidationMessage("You must select an AEO.")
            ' As with deductions, focus stays on lvwAEO until an AEO row is selected.
            e.Cancel = True
		End If

    End Sub


	Private Sub mecStartDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecStartDate.MaskInputRejected
	End Sub
	
	Private Sub _txtEmployerValue_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtEmployerValue_1.TextChanged
	End Sub
	
	Private Sub lvwAddition_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwAddition.SelectedIndexChanged
	End Sub
	
	Private Sub _tabPayAdditionDeduction_TabPage0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _tabPayAdditionDeduction_TabPage0.Click
	End Sub
	
	Private Sub mecEndDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecEndDate.MaskInputRejected
	End Sub
	
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		With Me
			.tabPayAdditionDeduction.TabPages.Item(3).Text = "&Retention Release"
		End With
		
	End Sub
	

	Private Sub frmPayAdditionDeductions_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate

	End Sub

	Private Sub txtThisPeriodKITDays_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThisPeriodKITDays.Enter

		Call SelectText(txtThisPeriodKITDays, 0)

    End Sub

	Private Sub txtThisPeriodKITDays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtThisPeriodKITDays.KeyPress

		'Ensures that only valid numerical characters can be input to txtThisPeriodKITDays textbox

		Dim intCharCode As Short
        ' ValidDigit either returns an accepted character code or returns 0. A 0 result is written
        ' back as Chr(0) and also marked handled, so the key press is discarded.
        intCharCode = Asc(e.KeyChar)

		intCharCode = ValidDigit(intCharCode, False)

        e.KeyChar = Chr(intCharCode)
		
		If intCharCode = 0 Then
			e.Handled = True
		End If

    End Sub

	Private Sub txtThisPeriodKITDays_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThisPeriodKITDays.TextChanged

		'Ensures that the form is dirty if a value in a textboxcontrol or a combobox has changed
		Dirty = True
		DirtyAbsence = True

	End Sub

	Private Sub txtThisPeriodKITDays_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtThisPeriodKITDays.Validating

		Dim lngDaysPaid As Long
		
        If txtThisPeriodKITDays.Text <> "" Then
            ' Blank text skips the check. Any other text is converted with CLng and must not
            ' exceed 7.
            lngDaysPaid = CLng(txtThisPeriodKITDays.Text)
            If lngDaysPaid > 7 Then
                DisplayWarningMessage("A maximum of 7 KIT days are allowed per week.")
                e.Cancel = True
            End If
        End If
		
	End Sub

	Private Sub lvwAbsences_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwAbsences.SelectedIndexChanged

		' Populated is cleared while PopulateCurrentAbsence refills the absence controls and set
		' again afterwards, so code that reads it sees the refill as in progress.
		Populated = False
		Call PopulateCurrentAbsence()
		Populated = True
		
		Call EnableAbsenceControls(qgFormStateEnum.qgFormStateDefault)
		' The SSP days frame is shown only when the selected absence type is sick leave.
		If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Then
			fraSSPDays.Visible = True
		Else
			fraSSPDays.Visible = False
		End If

    End Sub
    ''' <summary>
    ''' Returns the SSP due for one sick record, rounded up to the penny. It also returns the paid
    ''' sick days in rlngNoSickDays, the cumulative waiting days in rlngWaitingDaysAlreadySuffered
    ''' and this record's waiting days in rlngWaitingDaysThisWeek, and writes the last two to the
    ''' record. Example: a weekly rate of 100.00, 5 qualifying days, 5 sick days and no earlier
    ''' waiting days gives 3 waiting days and 2 paid days, so 100 / 5 * 2 = 40.00.
    ''' </summary>
    Public Function CalculateSSPDue(ByVal vobjPaySick As VELRERIX.clsPaySick, Optional ByRef rlngNoSickDays As Integer = 0, Optional ByRef rlngWaitingDaysAlreadySuffered As Integer = 0, Optional ByRef rlngWaitingDaysThisWeek As Integer = 0, Optional ByVal vblnFirstRecord As Boolean = False, Optional ByVal vblnIgnoreWaitingDays As Boolean = False, Optional ByVal vblnRecalculateFirstPeriod As Boolean = False) As Double

        Dim objPAYEX As New BELDAVO.PAYEX
        Dim lngNoQualifyingDays As Integer, lngNoSickDaysinThisTaxWeek As Integer, lngNoSickDaysInPreviousTaxYear As Integer
        Dim lngNoSickDays As Integer
        Dim lngWaitingDays As Integer
        Dim dblSSPFirst28Weeks As Double
        Dim dblSSPAfter28Weeks As Double
        Dim dtmCurrentDate As Date

        ' PAYEX takes its tax year from the first four characters of gobjGlobalData.TaxYear.
        ' PAYErr is seeded before NIC runs, and any non-zero value afterwards stops the
        ' calculation with a raised error.
        With objPAYEX
            .TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4))
            .PAYErr = 32767
            .PayDate = 0
            .NIC()
            If .PAYErr <> 0 Then
                Err.Raise(&H80040001, "frmPayAdditionDeduction.CalculateSPPDue", "Error " & .PAYErr & " occurred in PAYE1718.DLL")
            End If
        End With

        ' SSPWklyRate prices days on or after the tax-year boundary, and SSPWklyRateLastYear
        ' prices days before it.
        objPAYEX.SSPRATES()
        dblSSPFirst28Weeks = objPAYEX.SSPWklyRate
        dblSSPAfter28Weeks = objPAYEX.SSPWklyRateLastYear

        lngWaitingDays = rlngWaitingDaysAlreadySuffered
        With vobjPaySick
            dtmCurrentDate = .SickStartDate
            ' Steps back from the sick start date to the Sunday that starts its week (Weekday is 1
            ' for Sunday here). CalculateSickDays measures every day offset from that Sunday.
            Do While Weekday(dtmCurrentDate, FirstDayOfWeek.Sunday) <> 1
                dtmCurrentDate = DateAdd(DateInterval.Day, -1, dtmCurrentDate)
            Loop

            ' The two calls decode the same mask with different bit layouts. When updating an
            ' existing absence without recalculating the first period, bits 7 to 1 are read as
            ' offsets 6 to 0. Otherwise bits 6 to 0 are read as offsets 6 to 0.
            If ModificationModeAbsence = qgModificationModeEnum.qgModificationModeUpdate And vblnRecalculateFirstPeriod = False Then
                Call CalculateSickDays(1, 7, 1, .QualifyingDays, .SickStartDate, .SickEndDate, dtmCurrentDate, lngNoSickDays, lngNoSickDaysinThisTaxWeek, lngNoQualifyingDays)
            Else
                Call CalculateSickDays(0, 6, 0, .QualifyingDays, .SickStartDate, .SickEndDate, dtmCurrentDate, lngNoSickDays, lngNoSickDaysinThisTaxWeek, lngNoQualifyingDays)
            End If

            If rlngWaitingDaysAlreadySuffered = 0 Then
                ' Only when the caller passes no earlier waiting days, FindLinkedPIW may supply a
                ' count from the other records in mcolPaySicks. That count is capped at 3.
                If FindLinkedPIW(vobjPaySick, mcolPaySicks, False, #1/1/1800#, 0, "", lngWaitingDays, False, 0, False) Then
                    rlngWaitingDaysAlreadySuffered = lngWaitingDays
                    If rlngWaitingDaysAlreadySuffered > 3 Then
                        rlngWaitingDaysAlreadySuffered = 3
                    End If
                End If
            End If

            ' At most 3 waiting days are served in total, and no more than this week's qualifying
            ' or sick days. Example: 1 already served, 5 qualifying and 2 sick days gives min(2,
            ' 5, 2) = 2 this week and a total of 3.
            rlngWaitingDaysThisWeek = 3 - rlngWaitingDaysAlreadySuffered
            If rlngWaitingDaysThisWeek > lngNoQualifyingDays Then
                rlngWaitingDaysThisWeek = lngNoQualifyingDays
            End If

            If rlngWaitingDaysThisWeek > lngNoSickDays Then
                rlngWaitingDaysThisWeek = lngNoSickDays
            End If

            rlngWaitingDaysAlreadySuffered = rlngWaitingDaysAlreadySuffered + rlngWaitingDaysThisWeek
            .WaitingDays = rlngWaitingDaysThisWeek
            .TotalWaitingDays = rlngWaitingDaysAlreadySuffered
            ' With vblnIgnoreWaitingDays set, the waiting days are still recorded on the record
            ' but the paid day count is not reduced.
            If vblnIgnoreWaitingDays = False Then
                lngNoSickDays = lngNoSickDays - rlngWaitingDaysThisWeek
            End If
            If lngNoSickDays <= 0 Then
                lngNoSickDays = 0
            End If

            ' This count is reduced by the waiting days unless they are ignored, and it
            ' can fall below zero. Only the spanning branch clamps it at zero.
            If vblnIgnoreWaitingDays = False Then
                lngNoSickDaysinThisTaxWeek = lngNoSickDaysinThisTaxWeek - rlngWaitingDaysThisWeek
            End If
            rlngNoSickDays = lngNoSickDays

            ' The boundary is "06/04/" followed by the first four characters of the frmMDI
            ' tax-year combo, parsed by CDate under the current culture. A sickness that starts on
            ' or after it uses the SSPWklyRate per qualifying day for every paid day.
            If (.SickStartDate >= CDate("06/04/" + LeftString(frmMDI.cboTaxYear.Text, 4))) Then
                CalculateSSPDue = dblSSPFirst28Weeks / lngNoQualifyingDays
                CalculateSSPDue = CalculateSSPDue * lngNoSickDays
            ElseIf (.SickEndDate < CDate("06/04/" + LeftString(frmMDI.cboTaxYear.Text, 4))) Then
                If lngNoSickDaysinThisTaxWeek > 0 Then
                    CalculateSSPDue = dblSSPAfter28Weeks / lngNoQualifyingDays
                    CalculateSSPDue = CalculateSSPDue * lngNoSickDaysinThisTaxWeek
                End If
            Else
                If lngNoSickDaysinThisTaxWeek < 0 Then
                    lngNoSickDaysinThisTaxWeek = 0
                End If

                CalculateSSPDue = dblSSPAfter28Weeks / lngNoQualifyingDays
                CalculateSSPDue = CalculateSSPDue * lngNoSickDaysinThisTaxWeek
                CalculateSSPDue = CalculateSSPDue + ((lngNoSickDays - lngNoSickDaysinThisTaxWeek) * (dblSSPFirst28Weeks / lngNoQualifyingDays))

            End If

            ' Division by zero on a Double gives infinity or NaN rather than an error, so this
            ' check afterwards forces the result to 0 when no day qualifies.
            If lngNoQualifyingDays = 0 Then
                CalculateSSPDue = 0
            End If
        End With
        CalculateSSPDue = RoundUpToNearestPenny(CalculateSSPDue)

    End Function

	
	''' <summary>
	''' Decodes the qualifying-day bit mask from vintCountStart down to vintCountEnd. Each set bit
	''' is a qualifying day at offset (bit - vintCountAdjuster) from vdtmStartWeek. The three ByRef
	''' counters are added to, not reset, so callers must pass them in at zero. The result is set to
	''' True at the start and is not changed afterwards.
	''' </summary>
	Public Function CalculateSickDays(ByVal vintCountAdjuster As Integer, ByVal vintCountStart As Integer, ByVal vintCountEnd As Integer, ByVal vlngQualifyingDays As Long, ByVal vdtmSickStartDate As Date, ByVal vdtmSickEndDate As Date, ByVal vdtmStartWeek As Date, ByRef rlngNoSickDays As Long, ByRef rlngSickDaysInPreviousTaxYear As Long, ByRef rlngNoQualifyingDays As Long) As Boolean

		Dim lngDaysCounter As Integer
		Dim lngDaysRemaining As Integer
		
		CalculateSickDays = True
		Try
			lngDaysRemaining = CInt(vlngQualifyingDays)
			' Example with (0, 6, 0) and mask 62: bits 5, 4, 3, 2 and 1 are set (32+16+8+4+2),
			' giving offsets 5 to 1, Monday to Friday, and 5 qualifying days. With (1, 7, 1) the
			' same days come from mask 124.
			For lngDaysCounter = vintCountStart To vintCountEnd Step -1
				If lngDaysRemaining >= 2 ^ lngDaysCounter Then
					rlngNoQualifyingDays = rlngNoQualifyingDays + 1
					' A qualifying day counts as a sick day only if it falls within the sick start
					' and end dates, inclusive.
					If DateAdd(DateInterval.Day, lngDaysCounter - vintCountAdjuster, vdtmStartWeek) >= vdtmSickStartDate And DateAdd(DateInterval.Day, lngDaysCounter - vintCountAdjuster, vdtmStartWeek) <= vdtmSickEndDate Then
						rlngNoSickDays = rlngNoSickDays + 1
						' Sick days before the tax-year boundary date are also counted into
						' rlngSickDaysInPreviousTaxYear. CalculateSSPDue uses that count to split
						' the rates.
						If DateAdd(DateInterval.Day, lngDaysCounter - vintCountAdjuster, vdtmStartWeek) < CDate("06/04/" + LeftString(frmMDI.cboTaxYear.Text, 4)) Then
							rlngSickDaysInPreviousTaxYear = rlngSickDaysInPreviousTaxYear + 1
						End If
					End If
					' Removing each matched power of two leaves only the lower bits to test as the
					' counter goes down.
					lngDaysRemaining = lngDaysRemaining - 2 ^ lngDaysCounter
				End If
			Next lngDaysCounter
		Catch ex As Exception
			' Exceptions are shown to the user through gobjMessage rather than raised to the
			' caller.
			Call gobjMessage.DisplayExceptionError(ex)
		End Try
		
	End Function
	
	Private Sub chkReleaseHolCredits_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReleaseHolCredits.CheckedChanged
		
		Dirty = True
		DirtyAbsence = True
		
		' Releasing holiday credits makes both amounts display-only and zeroes them. Unchecking
		' makes them editable again but leaves their values as they are.
		If chkReleaseHolCredits.Checked Then
			Call ShowControlColourTextBox(txtHolCreditsAdjustment, qgControlTypeEnum.qgControlTypeDisplay)
			Call ShowControlColourTextBox(txtHolPayCreditTaken, qgControlTypeEnum.qgControlTypeDisplay)
			txtHolCreditsAdjustment.Text = "0.00"
			txtHolPayCreditTaken.Text = "0.00"
		Else
			Call ShowControlColourTextBox(txtHolCreditsAdjustment, qgControlTypeEnum.qgControlTypeEdit)
			Call ShowControlColourTextBox(txtHolPayCreditTaken, qgControlTypeEnum.qgControlTypeEdit)
			txtHolCreditsAdjustment.Enabled = True
			txtHolPayCreditTaken.Enabled = True
		End If
		
	End Sub

	Private Sub frmPayAdditionDeductions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

		If e.KeyCode = Keys.F1 Then
			ShowHelp(Me)
		End If
		
	End Sub

	Private Sub cmdUndoAePension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUndoAePension.Click

		On Error GoTo Err_Handler
		
		' Undo reloads the AE pension fields from the current data and clears only the AE pension
		' dirty flag.
		PopulateCurrentAEPension()
		DirtyAEPension = False
		
		Exit Sub
		
Err_Handler: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.cmdUndoPay_Click"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
    End Sub
    Private Sub cmdSaveAEPension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAEPension.Click

        On Error GoTo Err_Handler

        If PensionFormValidation() Then
            ' The recalculated total is formatted as currency and then read back from the text
            ' box. PensionDeductions therefore gets the formatted value, and RefreshDeductions
            ' runs after it is set.
            txtPension.Text = FormatString(RecalculateTotalPension(), mstr_CURRENCY_FORMAT)
            mObjPay.PensionDeductions = CDbl(txtPension.Text)
            RefreshDeductions()
            ModificationModeAEPension = qgModificationModeEnum.qgModificationModeUpdate
            DirtyAEPension = False
        End If

        ' The form is marked dirty even when pension validation fails.
        Dirty = True

        Exit Sub

Err_Handler:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.cmdSavePension_Click"
            End If
            ' Unlike the other handlers, this one shows the error to the user instead of raising
            ' it again.
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cboAEFundName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAEFundName.SelectedIndexChanged

        ' Choosing "(None)" clears the AE pension fund fields and marks AE pension as not
        ' populated.
        If cboAEFundName.Text = "(None)" Then
            Call ClearPensionFund(qgPensionFundType.qgAEPension)
            mblnAEPensionPopulated = False
        End If

    End Sub

    Private Sub txtAEEmployeeValue_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SelectText(txtAEEmployeeValue, 0)

    End Sub

    Private Sub txtAEEmployerValue_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SelectText(txtAEEmployerValue, 0)

    End Sub

    Private Sub txtAEEmployerValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim intCharCode As Short
        intCharCode = Asc(e.KeyChar)

        ' The second argument to ValidDigit depends on the percentage check box, so the allowed
        ' characters change with the percentage setting.
        If chkAEEmployerPercentage.CheckState = CheckState.Unchecked Then
            intCharCode = ValidDigit(intCharCode, True)
        Else
            intCharCode = ValidDigit(intCharCode, False)
        End If

        e.KeyChar = Chr(intCharCode)

        If intCharCode = 0 Then

            e.Handled = True

        End If

    End Sub

    Private Sub txtAEEmployerValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dirty = True
        DirtyAEPension = True

    End Sub

    Private Sub txtAEEmployeeValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim intCharCode As Short
        intCharCode = Asc(e.KeyChar)

        If chkAEEmployeePercentage.CheckState = CheckState.Unchecked Then
            intCharCode = ValidDigit(intCharCode, True)
        Else
            intCharCode = ValidDigit(intCharCode, False)
        End If

        e.KeyChar = Chr(intCharCode)

        If intCharCode = 0 Then

            e.Handled = True

        End If

    End Sub

    Private Sub txtAEEmployeeValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dirty = True
        DirtyAEPension = True

    End Sub

    Private Sub txtAEEmployerValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        ' The cancel decision is kept in a local and copied to e.Cancel at EventExitSub, on the
        ' normal path.
        Dim Cancel As Boolean = e.Cancel

        On Error GoTo Err_Handler

        If txtAEEmployerValue.Text = "" Then
            ' An empty entry is replaced by zero before the numeric check, so clearing the box
            ' does not fail validation.
            txtAEEmployerValue.Text = CStr(0.0#)
        End If

        If IsNumericNet(txtAEEmployerValue.Text) Then
            FormatNumber_Renamed(txtAEEmployerValue, 2)
            ' The value is rounded to two decimals in the box before ValidateEeErValue checks it.
            If (Not ValidateEeErValue(1)) Then
                Cancel = True
            Else
                ' Only a value that passes validation is saved in
                ' frmMain.mdblSaveAEPensionErValue.
                frmMain.mdblSaveAEPensionErValue = CDbl(txtAEEmployerValue.Text)
            End If
        Else
            Cancel = True
        End If

        GoTo EventExitSub

Err_Handler:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.txtEmployerValue_Validate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

EventExitSub:
        e.Cancel = Cancel

    End Sub

End Class
