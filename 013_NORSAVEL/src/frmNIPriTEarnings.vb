Option Explicit On


Imports VB = Microsoft.VisualBasic

''' <summary>
''' Dialog that splits one NI code's earnings into threshold bands for the open brought-forward
''' form. Results only go into that form's text boxes; saving happens from that screen.
''' </summary>
Public NotInheritable Class frmNIPriTEarnings
	''' <summary>
	''' Despite its name, this holds the name of the brought-forward form. Every routine uses it to
	''' find that form in Application.OpenForms, so that form must be open while this dialog runs.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "frmEmployeeBF"

	Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub

	Private Sub frmNIPriTEarnings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

		If e.KeyCode = Keys.F1 Then
			modGeneric.ShowHelp(Me)
		End If
	End Sub

	Private Sub frmNIPriTEarnings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrLabel

		Initialise()

		Exit Sub
ErrLabel:
		With Err()
			' The source is renamed only when it is still the project default, so a more specific
			' source set deeper down is kept.
			If UCase$(.Source) = "NORSAVEL" Then .Source = "frmEmployeeBF.Form_Load"
			modGeneric.DisplayErrorMessage(Err())
		End With

	End Sub

	Private Function Initialise() As Boolean
		On Error GoTo ErrLabel

		Dim frmEmployeeBF As frmEmployeeBF


		frmEmployeeBF = CType(Application.OpenForms.Item(mstr_MODULE_NAME), frmEmployeeBF)

		'Set the label text
		lblLELtoPT.Text = "Enter Primary Threshold Earnings to UEL"


		modMain.DisplayFormIcon(Me)

		With cboNICode.Items
			If frmEmployeeBF.cboNICode0.Text <> "(None)" Then
				.Add(frmEmployeeBF.cboNICode0.Text)
			End If
			If frmEmployeeBF.cboNICode1.Text <> "(None)" Then
				.Add(frmEmployeeBF.cboNICode1.Text)
			End If
			If frmEmployeeBF.cboNICode2.Text <> "(None)" Then
				.Add(frmEmployeeBF.cboNICode2.Text)
			End If

		End With

		' At least one of the three brought-forward codes must be other than (None). With an empty
		' list, setting index 0 raises, and the error reaches the Load handler's error display.
		cboNICode.SelectedIndex = 0
		txtNIThresholdRange.Text = "0.00"

		Exit Function
ErrLabel:
		With Err
			' Errors here are re-raised to the caller rather than shown, so the Load handler
			' displays them once.
			If UCase$(.Source) = "NORSAVEL" Then .Source = "frmEmployeeBF.Initialise"
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
		On Error GoTo ErrLabel

		' The Update button splits PT to UEL earnings. The other Calc routines are not reached
		' from this button.
		CalcPTtoUEL()

		Exit Sub
ErrLabel:
		modGeneric.DisplayErrorMessage(Err())

	End Sub

	Private Sub CalcLELtoPT()
		On Error GoTo ErrLabel

		Dim dblLELtoPT As Double
		Dim dblLELtoST As Double
		Dim dblSTtoPT As Double
		Dim lngTaxWM As Long
		Dim strWeekMonth As String
		Dim frmEmployeeBF As frmEmployeeBF

		frmEmployeeBF = CType(Application.OpenForms.Item(mstr_MODULE_NAME), frmEmployeeBF)

		'Check if the LEL to PT thresholds have been entered
		If txtNIThresholdRange.Text = "" Then
			modGeneric.DisplayWarningMessage("LEL to Primary Threshold Earnings need to be entered before an update can be performed.")
			Exit Sub
		End If

		'set the LEL To PT Amount from the field on the screen
		dblLELtoPT = CDbl(txtNIThresholdRange.Text)

		'Initialise all LEL to ST and ST to PT vars to zero
		dblLELtoST = 0
		dblSTtoPT = 0

		'get the tax week/month and week/ month vars from the screen
		lngTaxWM = frmEmployeeBF.cboTaxPeriod.Text 'lbltaxweek] or [cbotaxmonth]
		' Frequency comes from the label wording. Anything not containing WEEK is treated as
		' monthly.
		If frmEmployeeBF.lblBFTaxWM.Text.ToUpper.Contains("WEEK") Then
			strWeekMonth = "W"
		Else
			strWeekMonth = "M"
		End If

		If CalculateLELtoSTAndSTtoPTEarnings(dblLELtoPT, lngTaxWM, strWeekMonth, dblLELtoST, dblSTtoPT) = True Then
			'update the employee brought forward screen controls accordingly
			'Based on the NI Code selected in the drop down update either the NI 1 or 2 fields in the BF
			'The Pension NI parameters have now been updated. However, the update back to the database
			'can only occur when the save button is pressed back at the Tax Codes screen.
			With frmEmployeeBF

				' Slots are matched by code text, and the first matching slot wins. If two slots
				' hold the same code, only the earlier one is updated.
				If .cboNICode0.Text = cboNICode.Text Then
					' The format gives at least one integer digit and exactly two decimals, with
					' no thousands separators.
					.txtLELtoPT0.Text = VB.Format$(dblLELtoST, "################0.00")
					.txtPTtoST0.Text = VB.Format$(dblSTtoPT, "################0.00")

				ElseIf .cboNICode1.Text = cboNICode.Text Then
					.txtLELtoPT1.Text = VB.Format$(dblLELtoST, "################0.00")
					.txtPTtoST1.Text = VB.Format$(dblSTtoPT, "################0.00")

				ElseIf .cboNICode2.Text = cboNICode.Text Then
					.txtLELtoPT2.Text = VB.Format$(dblLELtoST, "################0.00")
					.txtPTtoST2.Text = VB.Format$(dblSTtoPT, "################0.00")
				End If
				.Refresh()

			End With

			' The dialog closes only when the split succeeded. Otherwise the amount is reselected
			' so the user can correct it.
			Me.Close()
		Else
			modGeneric.SelectText(txtNIThresholdRange, 0)
		End If

		Exit Sub
ErrLabel:
		With Err()
			If UCase$(.Source) = "NORSAVEL" Then .Source = "frmEmployeeBF.CalcLELtoPT"
			.Raise(.Number, .Source, .Description)
		End With
	End Sub

	Private Sub CalcPTtoUAP()
		On Error GoTo ErrLabel

		Dim dblPTtoUELEarnings As Double
		Dim dblPTtoSTEarnings As Double
		Dim dblSTtoUELEarnings As Double
		Dim lngTaxWM As Long
		Dim strWeekMonth As String
		Dim frmEmployeeBF As frmEmployeeBF

		frmEmployeeBF = CType(Application.OpenForms.Item(mstr_MODULE_NAME), frmEmployeeBF)

		'Check if the PTtoUAP thresholds have been entered
		If txtNIThresholdRange.Text = "" Then
			' Unlike CalcLELtoPT, an empty amount here closes the dialog without writing anything
			' back.
			modGeneric.DisplayWarningMessage("Primary Threshold Earnings to UAP need to be entered before an update can be performed.")
			Me.Close()
			Exit Sub
		End If

		'Initialise all PTtoUAP and ST to UEL vars to zero
		dblSTtoUELEarnings = 0
		dblPTtoSTEarnings = 0

		'set the PT To UAP Amount from the field on the screen
		dblPTtoUELEarnings = CDbl(txtNIThresholdRange.Text)

		'get the tax week/month and week/ month vars from the screen
		lngTaxWM = frmEmployeeBF.cboTaxPeriod.Text 'lbltaxweek] or [cbotaxmonth]
		If frmEmployeeBF.lblBFTaxWM.Text.ToUpper.Contains("WEEK") Then
			strWeekMonth = "W"
		Else
			strWeekMonth = "M"
		End If

		' The Boolean result is not checked. This routine always writes back and closes.
		CalculatePTtoSTAndSTtoUAPEarnings(dblPTtoUELEarnings, lngTaxWM, strWeekMonth, dblPTtoSTEarnings, dblSTtoUELEarnings)
		'update the employee brought forward screen controls accordingly
		'Based on the NI Code selected in the drop down update either the NI 1 or 2 fields in the BF
		'The Pension NI parameters have now been updated. However, the update back to the database
		'can only occur when the save button is pressed back at the Tax Codes screen.
		With frmEmployeeBF

			If .cboNICode0.Text = cboNICode.Text Then
				.txtPTtoST0.Text = VB.Format(dblPTtoSTEarnings, "################0.00")
				.txtSTtoUEL0.Text = VB.Format(dblSTtoUELEarnings, "################0.00")
			ElseIf .cboNICode1.Text = cboNICode.Text Then
				.txtPTtoST1.Text = VB.Format(dblPTtoSTEarnings, "################0.00")
				.txtSTtoUEL1.Text = VB.Format(dblSTtoUELEarnings, "################0.00")
			ElseIf .cboNICode2.Text = cboNICode.Text Then
				.txtPTtoST2.Text = VB.Format(dblPTtoSTEarnings, "################0.00")
				.txtSTtoUEL2.Text = VB.Format(dblSTtoUELEarnings, "################0.00")
			End If
			.Refresh()
		End With

		Me.Close()

		Exit Sub
ErrLabel:
		With Err()
			If UCase$(.Source) = "NORSAVEL" Then .Source = "frmEmployeeBF.CalcPTtoUAP"
			.Raise(.Number, .Source, .Description)
		End With
	End Sub

	Public Function CalculatePTtoSTAndSTtoUAPEarnings(ByVal vdblPTtoUAPEarnings As Double, ByVal vlngTaxWM As Long, ByVal vstrPayFrequency As String, ByRef rdblPTtoSTEarnings As Double, ByRef rdblSTtoUAPEarnings As Double) As Boolean
		' Purpose   : Splits PT -> UAP values into PT -> ST and ST -> UAP values.
		'             At this time the UEL for current year is not known so the
		'             ST -> UAP values are mapped to the lower PTtoUEL band.
		'
		On Error GoTo ErrLabel

		Dim objNIC As New BELDAVO.PAYEX
		Dim intTaxYear As Integer
		Dim udtPayLimitsM As Double
		Dim udtPayLimitsW As Double

		'get the Tax year from the gloabvls
		intTaxYear = CInt(gobjGlobalData.TaxYear.Substring(0, 4))

		With objNIC
			.TaxYear = CShort(intTaxYear)
			' Preset to a non-zero value so that anything other than zero after NIC() counts as
			' failure. The call has to clear it for the bands to be used.
			.PAYErr = 32767
			.PayDate = 1
			.NIC()

			If .PAYErr <> 0 Then
				Err.Raise(vbObjectError + 1, "frmEmployeeBF.CalculatePTtoSTAndSTtoUAPEarnings", "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")

			Else
				Select Case vstrPayFrequency
					Case "W"
						udtPayLimitsW = FormatString(.NICBandW(2) - .NICBandW(1), "######")
						udtPayLimitsM = FormatString(.NICBandW(3) - .NICBandW(2), "######")

					Case "M"
						udtPayLimitsW = FormatString(.NICBandM(2) - .NICBandM(1), "######")
						udtPayLimitsM = FormatString(.NICBandM(3) - .NICBandM(2), "######")

				End Select
			End If

		End With

		'if the PT to ST and ST to UAP is less than the PT then
		'1. Make the ST to UEL = 0
		'2. Map the entire earnings to the PT to ST
		If vdblPTtoUAPEarnings <= (udtPayLimitsW * vlngTaxWM) Then
			rdblPTtoSTEarnings = vdblPTtoUAPEarnings

			rdblSTtoUAPEarnings = 0
		Else
			'Populatte the ST to UEL with any remainders after mapping to the PT
			rdblPTtoSTEarnings = udtPayLimitsW * vlngTaxWM

			If rdblPTtoSTEarnings < vdblPTtoUAPEarnings Then
				rdblSTtoUAPEarnings = vdblPTtoUAPEarnings - rdblPTtoSTEarnings

				If rdblSTtoUAPEarnings > (udtPayLimitsM * vlngTaxWM) Then
					rdblSTtoUAPEarnings = (udtPayLimitsM * vlngTaxWM)
				End If
			Else
				rdblSTtoUAPEarnings = 0
			End If
		End If

		' Returning here keeps the normal path from falling into the error handler below.
		Return True

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeBF.CalculatePTtoSTAndSTtoUAPEarnings"
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Public Function CalculateLELtoSTAndSTtoPTEarnings(ByVal vdblLELtoPTEarnings As Double, ByVal vlngTaxWM As Long, ByVal vstrPayFrequency As String, ByRef rdblLELtoSTEarnings As Double, ByRef rdblSTtoPTEarnings As Double) As Boolean
		' Purpose   : Splits Lel -> Pt values into LEL -> ST and ST -> PT values.

		Dim objNIC As New BELDAVO.PAYEX
		Dim intTaxYear As Integer
		Dim udtPayLimitsM As Double
		Dim udtPayLimitsW As Double
		Dim udtLELtoPT As Double
		Dim udtSTtoPT As Double
		Dim udtLELToUEL As Double
		' The result defaults to True. Only the validation checks below set it to False; errors
		' are raised instead.
		CalculateLELtoSTAndSTtoPTEarnings = True
		On Error GoTo ErrLabel
		'get the Tax year from the gloabvls
		intTaxYear = CInt(gobjGlobalData.TaxYear.Substring(0, 4))

		With objNIC
			.TaxYear = CShort(intTaxYear)
			.PAYErr = 32767
			.PayDate = 1
			.NIC()

			If .PAYErr <> 0 Then
				Err.Raise(vbObjectError + 1, "frmEmployeeBF.CalculateLELtoSTAndSTtoPTEarnings", "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")

			Else
				If gobjGlobalData.CurrentEmployee.Director = True And gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules = True Then
					Select Case vstrPayFrequency
						Case "W" 'Weekly Frequency
							udtLELtoPT = FormatString(.NICBandA(1) - .NICBandA(0), "######")
							udtSTtoPT = FormatString(.NICBandA(2) - .NICBandA(1), "######")
							' Directors on director NI rules use the annual bands. The LEL to ST
							' and ST to PT caps are whole-year widths and are not scaled by the
							' period. Only the minimum check uses a per-period figure, the annual
							' width divided by 52 or 12.
							udtLELToUEL = (.NICBandA(2) - .NICBandA(0)) / 52
						Case "M"
							udtLELtoPT = FormatString(.NICBandA(1) - .NICBandA(0), "######")
							udtSTtoPT = FormatString(.NICBandA(2) - .NICBandA(1), "######")
							udtLELToUEL = (.NICBandA(2) - .NICBandA(0)) / 12
					End Select

					'populate the lel to st with the lel to PT and the the ST to PT with the remainders
					udtPayLimitsW = udtLELtoPT
					udtPayLimitsM = udtSTtoPT

					' A failed check only sets the result to False. The split below still runs, so
					' the ByRef outputs are filled either way, and the caller decides whether to
					' write them back.
					If vdblLELtoPTEarnings < udtLELToUEL Then
						DisplayValidationMessage("The LEL to ST and ST to PT figures can only be calculated when an employee " & vbNewLine & "has been paid above the PT in the tax year.")
						CalculateLELtoSTAndSTtoPTEarnings = False
					End If
					If vdblLELtoPTEarnings <= udtLELtoPT Then
						rdblLELtoSTEarnings = vdblLELtoPTEarnings
						rdblSTtoPTEarnings = 0
					Else
						rdblLELtoSTEarnings = udtLELtoPT

						If rdblLELtoSTEarnings < vdblLELtoPTEarnings Then
							rdblSTtoPTEarnings = vdblLELtoPTEarnings - rdblLELtoSTEarnings

							If rdblSTtoPTEarnings > udtSTtoPT Then
								rdblSTtoPTEarnings = udtSTtoPT
							End If
						Else
							rdblSTtoPTEarnings = 0
						End If
					End If

				Else

					Select Case vstrPayFrequency
						Case "W" 'Weekly Frequency
							udtLELtoPT = FormatString(.NICBandW(1) - .NICBandW(0), "######")
							udtSTtoPT = FormatString(.NICBandW(2) - .NICBandW(1), "######")
							udtLELToUEL = (.NICBandW(2) - .NICBandW(0))

						Case "M"
							udtLELtoPT = FormatString(.NICBandM(1) - .NICBandM(0), "######")
							udtSTtoPT = FormatString(.NICBandM(2) - .NICBandM(1), "######")
							udtLELToUEL = (.NICBandM(2) - .NICBandM(0))

					End Select

					'populate the lel to st with the lel to PT and the the ST to PT with the remainders

					If vdblLELtoPTEarnings < (udtLELToUEL * vlngTaxWM) Then
						DisplayValidationMessage("The LEL to ST and ST to PT figures can only be calculated when an employee " & vbNewLine & "has been paid above the PT in every pay period in the tax year.")
						CalculateLELtoSTAndSTtoPTEarnings = False
					End If
					If vdblLELtoPTEarnings <= udtLELtoPT Then
						rdblLELtoSTEarnings = vdblLELtoPTEarnings
						rdblSTtoPTEarnings = 0
					Else
						rdblLELtoSTEarnings = udtLELtoPT * vlngTaxWM

						If rdblLELtoSTEarnings < vdblLELtoPTEarnings Then
							rdblSTtoPTEarnings = vdblLELtoPTEarnings - rdblLELtoSTEarnings

							If rdblSTtoPTEarnings > (udtSTtoPT * vlngTaxWM) Then
								rdblSTtoPTEarnings = (udtSTtoPT * vlngTaxWM)
							End If
						Else
							rdblSTtoPTEarnings = 0
						End If
					End If
				End If
			End If

		End With

		Exit Function
ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeBF.CalculateLELtoSTAndSTtoPTEarnings"
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Private Sub txtLELtoPTEarnings_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNIThresholdRange.Enter

		modGeneric.SelectText(txtNIThresholdRange, 0)

	End Sub

	Private Sub txtLELtoPTEarnings_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNIThresholdRange.KeyPress

		Dim KeyAscii As Short

		KeyAscii = VB.Asc(e.KeyChar)
		' A zero result rejects the key. Any other result replaces the typed character.
		KeyAscii = modGeneric.ValidDigit(KeyAscii, False, True)
		e.KeyChar = VB.Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If

	End Sub

	Private Sub txtLELtoPTEarnings_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNIThresholdRange.TextChanged

	End Sub

	Private Sub txtLELtoPTEarnings_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNIThresholdRange.Validating

		Dim Cancel As Boolean = e.Cancel
		Dim strTemp As String

		If VB.Trim(txtNIThresholdRange.Text) <> "" Then
			' Leaving the box always leaves two-decimal text, and a blank box becomes 0.00. The
			' empty-text checks in the Calc routines therefore do not trigger once focus has left
			' the box.
			strTemp = VB.FormatNumber(txtNIThresholdRange.Text, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

			txtNIThresholdRange.Text = strTemp
		Else
			txtNIThresholdRange.Text = "0.00"
		End If

		e.Cancel = Cancel

	End Sub

	Private Sub cboNICode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNICode.SelectedIndexChanged

		' Code X takes no amount, so the box is locked at zero. The TextChanged handler applies
		' the same rule, so it holds whichever event fires.
		If cboNICode.Text = "X" Then
			txtNIThresholdRange.Enabled = False
			txtNIThresholdRange.Text = "0.00"
		Else
			txtNIThresholdRange.Enabled = True
		End If

	End Sub

	Private Sub cboNICode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNICode.TextChanged

		' Kept identical to the SelectedIndexChanged handler so both events give the same state.
		If cboNICode.Text = "X" Then
			txtNIThresholdRange.Enabled = False
			txtNIThresholdRange.Text = "0.00"
		Else
			txtNIThresholdRange.Enabled = True
		End If

	End Sub

	Private Sub CalcPTtoUEL()
		On Error GoTo ErrLabel

		Dim dblPTtoUELEarnings As Double
		Dim dblPTtoSTEarnings As Double
		Dim dblSTtoUELEarnings As Double
		Dim lngTaxWM As Long
		Dim strWeekMonth As String
		Dim frmEmployeeBF As frmEmployeeBF

		frmEmployeeBF = CType(Application.OpenForms.Item(mstr_MODULE_NAME), frmEmployeeBF)

		'Check if the PTtoUEL thresholds have been entered
		If txtNIThresholdRange.Text = "" Then
			modGeneric.DisplayWarningMessage("Primary Threshold Earnings to UEL need to be entered before an update can be performed.")
			Me.Close()
			Exit Sub
		End If

		'Initialise all PTtoUEL and ST to UEL vars to zero
		dblSTtoUELEarnings = 0
		dblPTtoSTEarnings = 0

		'set the PT To UEL Amount from the field on the screen
		dblPTtoUELEarnings = CDbl(txtNIThresholdRange.Text)

		'get the tax week/month and week/ month vars from the screen
		lngTaxWM = frmEmployeeBF.cboTaxPeriod.Text 'lbltaxweek] or [cbotaxmonth]
		If frmEmployeeBF.lblBFTaxWM.Text.ToUpper.Contains("WEEK") Then
			strWeekMonth = "W"
		Else
			strWeekMonth = "M"
		End If

		' The Boolean result is not checked. The write-back below always runs and the dialog
		' closes.
		CalculatePTtoSTAndSTtoUELEarnings(dblPTtoUELEarnings, lngTaxWM, strWeekMonth, dblPTtoSTEarnings, dblSTtoUELEarnings)

		'update the employee brought forward screen controls accordingly
		'Based on the NI Code selected in the drop down update either the NI 1 or 2 fields in the BF
		'The Pension NI parameters have now been updated. However, the update back to the database
		'can only occur when the save button is pressed back at the Tax Codes screen.
		With frmEmployeeBF

			If .cboNICode0.Text = cboNICode.Text Then
				.txtPTtoST0.Text = VB.Format(dblPTtoSTEarnings, "################0.00")
				.txtSTtoUEL0.Text = VB.Format(dblSTtoUELEarnings, "################0.00")
			ElseIf .cboNICode1.Text = cboNICode.Text Then
				.txtPTtoST1.Text = VB.Format(dblPTtoSTEarnings, "################0.00")
				.txtSTtoUEL1.Text = VB.Format(dblSTtoUELEarnings, "################0.00")
			ElseIf .cboNICode2.Text = cboNICode.Text Then
				.txtPTtoST2.Text = VB.Format(dblPTtoSTEarnings, "################0.00")
				.txtSTtoUEL2.Text = VB.Format(dblSTtoUELEarnings, "################0.00")
			End If
			.Refresh()
		End With

		Me.Close()

		Exit Sub
ErrLabel:
		With Err()
			If UCase$(.Source) = "NORSAVEL" Then .Source = "frmEmployeeBF.CalcPTtoUEL"
			.Raise(.Number, .Source, .Description)
		End With
	End Sub

	Public Function CalculatePTtoSTAndSTtoUELEarnings(ByVal vdblPTtoUELEarnings As Double, ByVal vlngTaxWM As Long, ByVal vstrPayFrequency As String, ByRef rdblPTtoSTEarnings As Double, ByRef rdblSTtoUELEarnings As Double) As Boolean
		' Purpose   : Splits PT -> UEL values into PT -> ST and ST -> UEL values.

		CalculatePTtoSTAndSTtoUELEarnings = True

		On Error GoTo ErrLabel

		Dim objNIC As New BELDAVO.PAYEX
		Dim intTaxYear As Integer
		Dim udtPayLimitsM As Double
		Dim udtPayLimitsW As Double

		'get the Tax year from the gloabvls
		intTaxYear = CInt(gobjGlobalData.TaxYear.Substring(0, 4))

		With objNIC
			.TaxYear = CShort(intTaxYear)
			.PAYErr = 32767
			.PayDate = 1
			.NIC()

			If .PAYErr <> 0 Then
				Err.Raise(vbObjectError + 1, "frmEmployeeBF.CalculatePTtoSTAndSTtoUELEarnings", "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")

			Else
				Select Case vstrPayFrequency
					Case "W"
						'PT to ST and ST to UEL
						udtPayLimitsW = .NICBandW(2) - .NICBandW(1)
						' The ST to UEL width per period is band 7 minus band 3, not the next band
						' up.
						udtPayLimitsM = .NICBandW(7) - .NICBandW(3)
					Case "M"
						'PT to ST and ST to UEL
						udtPayLimitsW = .NICBandM(2) - .NICBandM(1)
						udtPayLimitsM = .NICBandM(7) - .NICBandM(3)
				End Select
			End If

		End With

		'if the PT to ST and ST to UEL is less than the PT then
		'1. Make the ST to UEL = 0
		'2. Map the entire earnings to the PT to ST
		If vdblPTtoUELEarnings <= (udtPayLimitsW * vlngTaxWM) Then
			rdblPTtoSTEarnings = vdblPTtoUELEarnings

			rdblSTtoUELEarnings = 0
		Else
			'Populate the ST to UEL with any remainders after mapping to the PT
			rdblPTtoSTEarnings = udtPayLimitsW * vlngTaxWM

			If rdblPTtoSTEarnings < vdblPTtoUELEarnings Then
				rdblSTtoUELEarnings = vdblPTtoUELEarnings - rdblPTtoSTEarnings

				' Anything above the ST to UEL cap is dropped. It is not carried into any other
				' figure.
				If rdblSTtoUELEarnings > (udtPayLimitsM * vlngTaxWM) Then
					rdblSTtoUELEarnings = (udtPayLimitsM * vlngTaxWM)
				End If
			Else
				rdblSTtoUELEarnings = 0
			End If
		End If


		Exit Function
ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeBF.CalculatePTtoSTAndSTtoUELEarnings"
			.Raise(.Number, .Source, .Description)
		End With
	End Function


End Class
