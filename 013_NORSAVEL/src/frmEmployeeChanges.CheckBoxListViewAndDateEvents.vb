' Event handlers for the employee changes form. Most handlers record edits by setting Dirty, and
' usually also a section flag such as DirtyPension, DirtyStaticData, DirtyAEO or DirtyPayParam;
' many do so only while Populated is true. Masked date boxes select their text through
' SelectMaskedEditText when focus arrives and check their value through ValidateControl in
' Validating, which cancels the focus change on failure. List view clicks load the chosen row into
' the detail fields, and double-click or Return moves focus to an editing control. The director
' check box reads the employee's last pay record, and from it may refuse to untick, zero
' brought-forward NI values, or move the director date past the last pay date.
Option Strict Off
Option Explicit On
Imports VELRERIX
Imports TelreNia1718
Imports Microsoft.VisualBasic.Compatibility
Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modMain
Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
	
	
	'**************************************************************************
	'**************************************************************************
	' Controls events
	'**************************************************************************
	'**************************************************************************
	Private Sub cboSchemeType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSchemeType.SelectedIndexChanged
		' The index is read before On Error is active, so a failure in GetIndex reaches the caller
		' without being relabelled by ErrHandler.
		Dim index As Short = cboSchemeType.GetIndex(eventSender)
		On Error GoTo ErrHandler
		
        ' Every change to either scheme-type combo marks the pension section as edited while
        ' Populated. Only a change to index 0 also refills the second scheme-type and fund-name
        ' pair.
        If Populated Then
            Dirty = True
            DirtyPension = True
			If index = 0 Then
				' The index-1 scheme and fund combos are refilled, and their selection is then set
				' to the first entry. If the refill leaves the combo empty, setting SelectedIndex
				' to 0 raises an error, which goes to ErrHandler.
				PopulatePensionSchemeType(cboSchemeType.Item(1),  cboFundName.Item(1),  False, True)
				cboSchemeType.Item(1).SelectedIndex = 0
			End If
        End If
        
        ' Keeps normal completion from falling into the error handler below.
        Exit Sub
ErrHandler: 
		
		' Errors raised with source NORSAVEL are relabelled with this handler's name before being
		' raised again. Errors from other sources keep their own source.
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.cboSchemeType_Click"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''' <summary>
	''' The Change and Click variants apply the same Populated-guarded flags for employee
	''' brought-forward data.
	''' </summary>
	Private Sub cboTaxPeriod_Change()
        If Populated Then
            Dirty = True
            DirtyEmpBF = True
        End If
    End Sub
	
	Private Sub cboTaxPeriod_Click()
		If Populated Then
            Dirty = True
            DirtyEmpBF = True
        End If
    End Sub
	
	''' <summary>
	''' Neither title handler checks Populated, so any change to the text or selection sets both
	''' flags, including a change made from code.
	''' </summary>
	Private Sub cboTitle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.TextChanged
		Dirty = True
        DirtyStaticData = True
    End Sub
	
	Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dirty = True
        DirtyStaticData = True
    End Sub
	
	''' <summary>
	''' Marks the tax credit section, with no Populated check.
	''' </summary>
	Private Sub cboTCType_Change()
		Dirty = True
		DirtyTaxCredit = True
	End Sub
	
	''' <summary>
	''' The addition check boxes set only the form-wide Dirty flag, with no section flag and no
	''' Populated check.
	''' </summary>
	Private Sub chkAdditionalPayments_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdditionalPayments.CheckStateChanged
		Dirty = True
	End Sub
	
	Private Sub chkAdditionGrossUp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdditionGrossUp.CheckStateChanged
		Dirty = True
	End Sub
	
	Private Sub chkAdditionNi_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdditionNI.CheckStateChanged
		Dirty = True
	End Sub
	
	Private Sub chkAdditionPension_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdditionPension.CheckStateChanged
		Dirty = True
	End Sub
	
	Private Sub chkAdditionTax_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdditionTax.CheckStateChanged
		Dirty = True
	End Sub
	
	''' <summary>
	''' When SSP is unticked after population, the SSP start date is blanked before the edit is
	''' recorded. Ticking the box leaves the date unchanged.
	''' </summary>
	Private Sub chkAllowed_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAllowed.CheckStateChanged
        If Populated Then
			
			If chkAllowed.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				' The mask is removed while Text is blanked and then reapplied from DateMask(), so
				' the field ends up empty with the date mask back in place.
				mecSSPStartDate.Mask = ""
				mecSSPStartDate.Text = ""
				mecSSPStartDate.Mask = DateMask()
			End If
			
            Dirty = True
            DirtyPayParam = True
        End If
    End Sub
	
	''' <summary>
	''' All three deduction check boxes set DirtyDeduction unconditionally, with no Populated check.
	''' </summary>
	Private Sub chkDeductionNI_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDeductionNi.CheckStateChanged
		Dirty = True
		DirtyDeduction = True
	End Sub
	
	Private Sub chkDeductionPension_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDeductionPension.CheckStateChanged
		Dirty = True
		DirtyDeduction = True
	End Sub
	
	Private Sub chkDeductionTax_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDeductionTax.CheckStateChanged
		Dirty = True
		DirtyDeduction = True
	End Sub
	
	''' <summary>
	''' Director logic runs only when Populated is true and the form is in update mode. The
	''' apply-director-NI box is then synchronised on every state change, whether or not the form is
	''' populated.
	''' </summary>
	Private Sub chkDirector_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDirector.CheckStateChanged
		
		Dim lngValue As Integer
		Dim blnOK As Boolean
		' Holds LastPayWM so that it can be passed by reference to GetPayDate and copied back
		' afterwards.
		Dim tempRefParam As Integer
		Dim tempRefParam2 As Integer
		If Populated Then
			
			' In other modes the director-specific block is skipped, but controls are still
			' re-enabled and the flags set.
			If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
				' mblnIgnoreCheckState is set just before this handler re-ticks the box itself.
				' The nested event then takes the Else branch below, which only clears the flag,
				' so the director logic does not run twice.
				If Not mblnIgnoreCheckState Then
					If chkDirector.CheckState = System.Windows.Forms.CheckState.Unchecked Then
						'director is switched off
						Dim varDirector As Boolean
						Dim varLastPayStatus As Boolean
						Dim varLastPayWM As Boolean
						varDirector = mobjEmployee.Director
						' True for any LastPayStatus other than -1.
						varLastPayStatus =  (mobjEmployee.LastPayStatus <> -1)
						With mobjEmployee
							tempRefParam = CInt(.LastPayWM)
							' True when the pay date GetPayDate derives from LastPayWM is on or
							' after the employee's director date.
							varLastPayWM = CBool( (GetPayDate(tempRefParam) >= mobjEmployee.DirectorDate))
							.LastPayWM = CInt(tempRefParam)
						End With
						' The pay lookup runs only if the employee is currently a director and
						' either of the two conditions above holds. Otherwise the director start
						' date is blanked straight away.
						If (varDirector And (varLastPayStatus Or varLastPayWM)) Then
							' When LastPayWM is 0 or less, nothing further happens: the box stays
							' unticked and the director start date is not cleared.
							If mobjEmployee.LastPayWM > 0 Then 
								Dim objPays As New VELRERIX.clsPays
								' blnOK is not examined; whether any pay rows came back is judged
								' from objPays.Count alone.
								blnOK = gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(mobjEmployee.PKEmployee), objPays)
								If objPays.Count > 0 Then
									' Item(Count), the last entry of the collection, is the pay
									' record consulted here and in the switching-on branch.
									With objPays.Item(objPays.Count)
										' If that pay was a director pay, the untick is refused: a
										' warning is shown and the box is re-ticked. Otherwise the
										' director start date is blanked in the same way as the
										' SSP date.
										If .Director Then
											DisplayWarningMessage("Directors have an annual earnings period for the tax year that runs from 6th April to 5th April, even if they cease to be a director before the tax year ends")
											mblnIgnoreCheckState = True
											chkDirector.CheckState = System.Windows.Forms.CheckState.Checked
										Else
											mecDirectorStartDate.Mask = ""
											mecDirectorStartDate.Text = ""
											mecDirectorStartDate.Mask = DateMask()
										End If
									End With
								End If
							End If
						Else
							mecDirectorStartDate.Mask = ""
							mecDirectorStartDate.Text = ""
							mecDirectorStartDate.Mask = DateMask()
						End If
					Else
						
						'director is switched on
						If mobjEmployee.PKEmployee > 0 Then
							mblnClearDirectorBFNI = True
							
							Dim objPays As New VELRERIX.clsPays
							
							blnOK = gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(mobjEmployee.PKEmployee), objPays)
							
							If objPays.Count > 0 Then
								With objPays.Item(objPays.Count)
									
									'look up this pay reference.  If it is the current month
									'clear NIE Director BFs.  If it is an interim pay record
									If .PayStatus = modEnums.qgPayStatus.qgPayStatusClosed Or .PayStatus = modEnums.qgPayStatus.qgPayStatusPaid Then
										'clear the pay record
										.BFNIEarnings = 0
										.BFNIGrs = 0
										' The object saved here is the same Item(Count) whose
										' fields were just zeroed inside the With block.
										blnOK = gobjVELRERIX.TorteTecUpdateEntity("Pay", objPays.Item(objPays.Count))
										
										'clear down NI cumulatives
										Dim objPayNIs As New clsPayNIs
                                        ' Loads the PayNI rows whose Pay foreign key equals this
                                        ' pay's PKPay. Only Item(1) is zeroed and saved, even if
                                        ' more rows are returned.
                                        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", CInt(.PKPay), objPayNIs, "")
										'there should be just one payNI per PayRef
										If objPayNIs.Count > 0 Then
                                            With objPayNIs.Item(1)
                                                .BFNIEarnings = 0
                                                .BFNIGrs = 0
                                                .BFUP2LELEarn = 0
                                                .BFLEL2ETEarn = 0
                                                .BFLEL2EeTEarn = 0
                                                .BFEeT2ErTEarn = 0
                                                .BFErT2UELEarn = 0
                                                .BFET2UELEarn = 0
                                                .BFET2UAP = 0
                                                .BFUAP2UEL = 0
                                                .BFAboveUELEarn = 0
                                                .BFNIEE = 0
                                                .BFNIER = 0
                                                .BFNITotal = 0
                                                .BFNIEeRebate = 0
                                                .BFNIErRebate = 0
                                                .BFNIEeRefund = 0
                                                .BFNIErRefund = 0
                                                .BFCOutEarn = 0
                                                .BFCOutContributions = 0
                                            End With
											blnOK = gobjVELRERIX.TorteTecUpdateEntity("PayNI", objPayNIs.Item(1))
											
											' The message is shown only after the PayNI row has
											' been saved, whatever value blnOK holds.
											DisplayInformationMessage("Cumulative NI fields have been set to zero")
											
											With gobjGlobalData.CurrentEmployee
												' The director date and the pay date are both turned
												' into Julian day numbers, so that they can be
												' compared as integers.
												lngValue = CDate2Julian(.DirectorDate)
											End With
											
											'check periods are not the same - if they are, don't clear
											tempRefParam2 = CDate2Julian(.PayDate)
											' If the director date falls on or before the last pay
											' date, or is #1/1/1800#, it is replaced by the day after
											' that pay. For example, a pay dated 31/05 gives a
											' director date of 01/06.
											If (lngValue <= tempRefParam2) Or gobjGlobalData.CurrentEmployee.DirectorDate = #1/1/1800# Then
												DisplayInformationMessage("Employee has already been paid up to " & objPays.Item(objPays.Count).PayDate)
												gobjGlobalData.CurrentEmployee.DirectorDate = DateAdd(DateInterval.Day, 1, CDate(objPays.Item(objPays.Count).PayDate))
                                                mecDirectorStartDate.Text = FormatString((DateAdd(DateInterval.Day, 1, CDate(objPays.Item(objPays.Count).PayDate))), "dd/MM/yyyy")
											End If
										Else
											gobjGlobalData.CurrentEmployee.DirectorDate = DateAdd(DateInterval.Day, 1, CDate(objPays.Item(objPays.Count).PayDate))
                                            mecDirectorStartDate.Text = FormatString((DateAdd(DateInterval.Day, 1, CDate(objPays.Item(objPays.Count).PayDate))), "dd/MM/yyyy")
										End If
									End If
									
									' An Open last pay that is not yet flagged as a director pay
									' also moves the director date to the day after that pay's
									' date. An Open pay already flagged as director leaves the
									' date as it is.
									If .PayStatus = modEnums.qgPayStatus.qgPayStatusOpen Then 
										If Not .Director Then
											'THE OPEN PERIOD HAS NOT YET BEEN FLAGGED AS A DIRECTOR
											'BUT THEY MUST HAVE BEEN ONE OR THERE WOULD BE NO PAY RECORD
                                            gobjGlobalData.CurrentEmployee.DirectorDate = DateAdd(DateInterval.Day, 1, CDate(objPays.Item(objPays.Count).PayDate))
                                            mecDirectorStartDate.Text = FormatString((DateAdd(DateInterval.Day, 1, CDate(objPays.Item(objPays.Count).PayDate))), "dd/MM/yyyy")
                                        End If
									End If
								End With
							Else
								'clear this local flag so that the first time the
								'employee is setup in QTAC (with no pay records),
								'the employee BF NI fields are NOT CLEARED
								'they are populated with what is entered.
								mblnClearDirectorBFNI = False
							End If
						End If
						' This line is reached only when switching on. For an unsaved employee
						' (PKEmployee 0 or less), mblnClearDirectorBFNI keeps whatever value it
						' already held.
						If Not gobjGlobalData.CurrentEmployee Is Nothing Then
							gobjGlobalData.CurrentEmployee.ClearDirectorBFNI = mblnClearDirectorBFNI
						End If
					End If
				Else
					' Consumes the suppression flag set before the handler re-ticked the box, so
					' the next real user change is processed normally.
					mblnIgnoreCheckState = False
				End If
			End If
			
            ' Runs on every change while Populated, including the nested self-triggered one.
            EnableControls(qgFormStateEnum.qgFormStateModification)
            Dirty = True
            DirtyPayParam = True
        End If
		
		
		' Because VB's Not binds tighter than And, the test reads "Director and not
		' ApplyDirectorNIRules". So ticking leaves Apply Director NI unticked only for a loaded
		' employee who is already a director with that rule off. Unticking the director box always
		' unticks it.
		If chkDirector.CheckState = System.Windows.Forms.CheckState.Checked Then
			If Not (mobjEmployee Is Nothing) Then
				If mobjEmployee.Director And Not mobjEmployee.ApplyDirectorNIRules Then
					chkApplyDirectorNI.CheckState = System.Windows.Forms.CheckState.Unchecked
				Else
					chkApplyDirectorNI.CheckState = System.Windows.Forms.CheckState.Checked
				End If
			Else
				chkApplyDirectorNI.CheckState = System.Windows.Forms.CheckState.Checked
			End If
		Else
			chkApplyDirectorNI.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
	End Sub
	
	Private Sub chkEmployeePercentage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmployeePercentage.CheckStateChanged
		' The pension flag waits for Populated, but Dirty is set even during population.
		Dim index As Short = chkEmployeePercentage.GetIndex(eventSender)
		If Populated Then DirtyPension = True
		Dirty = True
	End Sub
	
	Private Sub chkEmployerPercentage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmployerPercentage.CheckStateChanged
		Dim index As Short = chkEmployerPercentage.GetIndex(eventSender)
		If Populated Then DirtyPension = True
		Dirty = True
	End Sub
	
	''' <summary>
	''' Follows the same pattern as the percentage boxes: DirtyPension only while Populated, and
	''' Dirty always.
	''' </summary>
	Private Sub chkErPaysEe_Click()
		If Populated Then DirtyPension = True
		Dirty = True
	End Sub
	
	Private Sub chkHolidayHours_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHolidayHours.CheckStateChanged
        Dirty = True
    End Sub
	
	Private Sub chkLimits_Click()
		If Populated Then DirtyPension = True
		Dirty = True
	End Sub
	
	''' <summary>
	''' Sets the static-data flags on any text change, without a Populated check.
	''' </summary>
	Private Sub cboPersonnelDatabaseName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPersonnelDatabaseName.TextChanged
		Dirty = True
		DirtyStaticData = True
	End Sub
	
	''' <summary>
	''' The frame click handlers set only Dirty.
	''' </summary>
	Private Sub fraGender_Click()
		Dirty = True
	End Sub
	
	Private Sub fraMaritalStatus_Click()
		Dirty = True
	End Sub
	
	Private Sub fraProRataMethod_Click()
		Dirty = True
	End Sub
	
	Private Sub fraTaxBasis_Click()
		Dirty = True
	End Sub
	
	Private Sub frmPayRateIndicator_Click()
		Dirty = True
	End Sub
	
	Private Sub lvwAddition_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles lvwAddition.ChangeUICues
		
	End Sub
	
	''' <summary>
	''' Loads the selected addition into its edit fields.
	''' </summary>
	Private Sub lvwAddition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lvwAddition.Click
		PopulateCurrentAddition()
	End Sub
	
	Private Sub lvwAddition_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwAddition.ColumnClick
		Dim ColumnHeader As System.Windows.Forms.ColumnHeader = lvwAddition.Columns.Item(eventArgs.Column)
		
		' Shows, in a message box, the value TwipsPerPixelXNET returns for the clicked column's
		' width. The same code appears in the other list views.
		MsgBox(TwipsPerPixelXNET(ColumnHeader.Width))
	End Sub
	
	''' <summary>
	''' Double-click and Return both move focus to the addition description combo.
	''' </summary>
	Private Sub lvwAddition_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwAddition.DoubleClick
		cboAdditionDescription.Focus()
	End Sub
	
	Private Sub lvwAddition_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwAddition.KeyPress
		' Keys.Return has the value 13, the code of the Enter character, so the typed character is
		' compared directly with it.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = System.Windows.Forms.Keys.Return Then
            cboAdditionDescription.Focus()
        End If
		' KeyAscii is written back to KeyChar, and the key is marked handled, which swallows it,
		' only when KeyAscii is 0.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Loads the selected attachment order into its edit fields.
	''' </summary>
	Private Sub lvwAEO_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lvwAEO.Click
		PopulateCurrentAEO()
	End Sub
	
	Private Sub lvwAEO_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwAEO.ColumnClick
		Dim ColumnHeader As System.Windows.Forms.ColumnHeader = lvwAEO.Columns.Item(eventArgs.Column)
		
		MsgBox(TwipsPerPixelXNET(ColumnHeader.Width))
	End Sub
	
	Private Sub lvwAEO_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwAEO.DoubleClick
		' Double-click and Return move focus to the order type combo.
		cboOrderType.Focus()
	End Sub
	
	Private Sub lvwAEO_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwAEO.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = System.Windows.Forms.Keys.Return Then
            cboOrderType.Focus()
        End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub lvwDeduction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lvwDeduction.Click
		' Loads the selected deduction into its edit fields.
		PopulateCurrentDeduction()
	End Sub
	
	Private Sub lvwDeduction_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwDeduction.ColumnClick
		Dim ColumnHeader As System.Windows.Forms.ColumnHeader = lvwDeduction.Columns.Item(eventArgs.Column)
		
		MsgBox(TwipsPerPixelXNET(ColumnHeader.Width))
	End Sub
	
	Private Sub lvwDeduction_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwDeduction.DoubleClick
		cboDeductionDescription.Focus()
	End Sub
	
	Private Sub lvwDeduction_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwDeduction.ItemSelectionChanged
		' Every selection change re-evaluates whether deleting a deduction is allowed.
		EnableDeleteDeduction()
	End Sub
	
	Private Sub lvwDeduction_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwDeduction.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = System.Windows.Forms.Keys.Return Then
            cboDeductionDescription.Focus()
        End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub lvwTaxCredit_ColumnClick(ByVal ColumnHeader As System.Windows.Forms.ColumnHeader)
        MsgBox(TwipsPerPixelXNET(ColumnHeader.Width))
    End Sub
	
	Private Sub lvwTaxCredit_DblClick()
		
	End Sub
	
	Private Sub lvwTaxCredit_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)
		
	End Sub
	
	Private Sub mecBankSortCode_Change()
		Dirty = True
	End Sub
	
	Private Sub mebEffectiveDate_Change()
		
	End Sub

    Private Sub lvwTaxCredit_KeyPress(ByRef KeyAscii As Short)
		
	End Sub
	
	Private Sub lvwPayHistory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lvwPayHistory.Click
		' Loads the selected pay history row into its edit fields.
		PopulateCurrentPayHistory()
	End Sub
	
	Private Sub lvwPayHistory_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwPayHistory.ColumnClick
		Dim ColumnHeader As System.Windows.Forms.ColumnHeader = lvwPayHistory.Columns.Item(eventArgs.Column)
		
		MsgBox(TwipsPerPixelXNET(ColumnHeader.Width))
	End Sub
	
	Private Sub lvwPayHistory_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwPayHistory.DoubleClick
		
		On Error GoTo ErrHandler
		' Focus goes to the pay frequency combo when it is enabled. Otherwise it goes to whichever
		' effective-date control is visible, the masked box or the combo.
		If cboPayFrequency.Enabled Then
			cboPayFrequency.Focus()
		Else
			If mecEffectiveDate.Visible = True Then
				mecEffectiveDate.Focus()
			Else
				cboEffectiveDate.Focus()
			End If
		End If
		
		Exit Sub
ErrHandler: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				' Errors with source NORSAVEL are relabelled with this handler's name, as in the
				' scheme-type handler, and then raised again.
				.Source = "frmEmployeeChanges.lvwPayHistory_DblClick"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	Private Sub lvwPayHistory_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)
		' Loads the pay history row in the same way as a click does.
		PopulateCurrentPayHistory()
	End Sub
	
	
	Private Sub mecAEODateReceived_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecAEODateReceived.GotFocus
		' In WinForms, Enter is raised before GotFocus, so on each focus entry this qgemDate call
		' comes after the one made in the Enter handler.
		SelectMaskedEditText(mecAEODateReceived, ucMaskEdit2.qgemDate)
	End Sub
	
	
	Private Sub mecAEODateReceived_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecAEODateReceived.TextChanged
		Dirty = True
        DirtyAEO = True
    End Sub
	
	Private Sub mecAEODateReceived_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecAEODateReceived.Enter
		SelectMaskedEditText(mecAEODateReceived, ucMaskEdit2.qgemFinishDate)
	End Sub
	
	Private Sub mecAEODateReceived_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecAEODateReceived.Validating
		' The incoming Cancel value is kept when ValidateControl passes and forced to True when it
		' fails. ValidateControl receives the control's name as a string.
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If ValidateControl("mecAEODateReceived") = False Then
			Cancel = True
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub mecAEOStartDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecAEOStartDate.GotFocus
		SelectMaskedEditText(mecAEOStartDate, ucMaskEdit2.qgemDate)
	End Sub
	
	
	Private Sub mecAEOStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecAEOStartDate.TextChanged
        ' Only DirtyAEO is set here, unlike the other AEO dates, which also set Dirty.
        DirtyAEO = True
    End Sub
	
	Private Sub mecAEOStartDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecAEOStartDate.Enter
		SelectMaskedEditText(mecAEOStartDate, ucMaskEdit2.qgemFinishDate)
		With mecAEOStartDate
			' When TabStop is off, the box is disabled as soon as it is entered and enabled again
			' when it is left.
			If Not .TabStop Then .Enabled = False
		End With
	End Sub
	
	Private Sub mecAEOStartDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecAEOStartDate.Leave
		With mecAEOStartDate
			If Not .TabStop Then .Enabled = True
		End With
	End Sub
	
	Private Sub mecAEOStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecAEOStartDate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If ValidateControl("mecAEOStartDate") = False Then
			Cancel = True
		End If
		' The tooltip is updated to the current text whether or not validation passed.
		ToolTip1.SetToolTip(mecAEOStartDate, mecAEOStartDate.Text)
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub mecDateJoined_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDateJoined.GotFocus
		SelectMaskedEditText(mecDateJoined, ucMaskEdit2.qgemDate)
	End Sub

    Private Sub mecDateJoined_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateJoined.TextChanged
        Dirty = True
        DirtyStaticData = True
    End Sub
	
	Private Sub mecDateJoined_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateJoined.Enter
		SelectMaskedEditText(mecDateJoined, ucMaskEdit2.qgemStartDate)
	End Sub
	
	Private Sub mecDateofIssue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDateofIssue.GotFocus
		SelectMaskedEditText(mecDateofIssue, ucMaskEdit2.qgemDate)
	End Sub
	
	
	Private Sub mecDateofIssue_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateofIssue.TextChanged
		' The date of issue is counted as an attachment order change.
		Dirty = True
        DirtyAEO = True
    End Sub
	
	Private Sub mecDateofIssue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateofIssue.Enter
		SelectMaskedEditText(mecDateofIssue, ucMaskEdit2.qgemFinishDate)
	End Sub
	
	Private Sub mecDateofIssue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecDateofIssue.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If ValidateControl("mecDateofIssue") = False Then
			Cancel = True
		End If
		ToolTip1.SetToolTip(mecDateofIssue, mecDateofIssue.Text)
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub mecEffectiveDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecEffectiveDate.GotFocus
		SelectMaskedEditText(mecEffectiveDate, ucMaskEdit2.qgemDate)
	End Sub
	
	
	Private Sub mecEffectiveDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEffectiveDate.TextChanged
        ' A change to the effective date marks both the pay parameter and pay rate sections while
        ' Populated.
        If Populated Then
            Dirty = True
            DirtyPayParam = True
            DirtyPayRate = True
        End If
    End Sub
	
	Private Sub mecEffectiveDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEffectiveDate.Enter
		SelectMaskedEditText(mecEffectiveDate, ucMaskEdit2.qgemEffectiveDate)
	End Sub
	
	Private Sub mecEffectiveDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecEffectiveDate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If ValidateControl("mecEffectiveDate") = False Then
			Cancel = True
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub mecFinishDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecFinishDate.GotFocus
		SelectMaskedEditText(mecFinishDate, ucMaskEdit2.qgemDate)
	End Sub

    Private Sub mecFinishDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFinishDate.TextChanged
        Dirty = True
        DirtyAEO = True
    End Sub
	
	Private Sub mecFinishDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFinishDate.Enter
		SelectMaskedEditText(mecFinishDate, ucMaskEdit2.qgemFinishDate)
		With mecFinishDate
			' Uses the same TabStop-based disable-on-enter and enable-on-leave as the AEO start
			' date.
			If Not .TabStop Then .Enabled = False
		End With
	End Sub
	
	Private Sub mecFinishDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFinishDate.Leave
		With mecFinishDate
			If Not .TabStop Then .Enabled = True
		End With
	End Sub
	
	Private Sub mecFinishDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecFinishDate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If ValidateControl("mecFinishDate") = False Then
			Cancel = True
		End If
		ToolTip1.SetToolTip(mecFinishDate, mecFinishDate.Text)
		eventArgs.Cancel = Cancel
	End Sub

    Private Sub mecP453Received_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecP453Received.GotFocus
        SelectMaskedEditText(mecP453Received, ucMaskEdit2.qgemDate)
    End Sub
	
	
	Private Sub mecP453Received_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecP453Received.TextChanged
		If Populated Then
            Dirty = True
            ' The P453 and P46 dates mark pay parameters only while Populated.
            DirtyPayParam = True
        End If
    End Sub
	
	Private Sub mecP453Received_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecP453Received.Enter
		SelectMaskedEditText(mecP453Received, ucMaskEdit2.qgemPhoneNo)
	End Sub
	
	Private Sub mecP453Received_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecP453Received.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If ValidateControl("mecP453Received") = False Then
			Cancel = True
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub mecP46Received_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecP46Received.GotFocus
		SelectMaskedEditText(mecP46Received, ucMaskEdit2.qgemDate)
	End Sub
	
	
	Private Sub mecP46Received_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecP46Received.TextChanged
		If Populated Then
            Dirty = True
            DirtyPayParam = True
        End If
    End Sub
	
	Private Sub mecP46Received_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecP46Received.Enter
		SelectMaskedEditText(mecP46Received, ucMaskEdit2.qgemPhoneNo)
	End Sub
	
	Private Sub mecP46Received_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecP46Received.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If ValidateControl("mecP46Received") = False Then
			Cancel = True
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub mecPrevLeaveDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecPrevLeaveDate.GotFocus
		SelectMaskedEditText(mecPrevLeaveDate, ucMaskEdit2.qgemDate)
	End Sub

    Private Sub mecPrevLeaveDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecPrevLeaveDate.TextChanged
        If Populated Then
            Dirty = True
            ' The previous leave date marks the previous employment section only while Populated.
            DirtyPrevEmp = True
        End If
    End Sub
	
	Private Sub mecPrevLeaveDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecPrevLeaveDate.Enter
		SelectMaskedEditText(mecPrevLeaveDate, ucMaskEdit2.qgemPhoneNo)
	End Sub
	
	Private Sub mecPrevLeaveDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecPrevLeaveDate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If ValidateControl("mecPrevLeaveDate") = False Then
			Cancel = True
		End If
		
		' Cancel is set before the P45 button logic runs, so the button state is updated even when
		' validation fails.
		eventArgs.Cancel = Cancel
        
        ' A real, non-empty date enables P45 Check only if it lies within mstrCurrentTaxYear. For
        ' example, a leave date in the previous tax year disables the button. An empty or invalid
        ' date enables it.
        If IsDate(mecPrevLeaveDate.Text) And mecPrevLeaveDate.Text <> DateEmpty() Then
            If Not IsDateWithinTaxYear(mstrCurrentTaxYear, (mecPrevLeaveDate.Text)) Then
                cmdP45Check.Enabled = False
            Else
                cmdP45Check.Enabled = True
            End If
        Else
            cmdP45Check.Enabled = True  'allowing check has to be an empty date
        End If
        
        ' Any one of these overrides the date result. A gross pay or tax paid shown as exactly
        ' "0.00", or an empty previous tax code, disables the button whatever the date.
        If txtP45GrossPay.Text = "0.00" _
                Or txtP45TaxPaid.Text = "0.00" _
                Or txtPrevTaxCode.Text = "" Then
            cmdP45Check.Enabled = False
        End If
	End Sub

    Private Sub mecSLoanStopDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecSLoanStopDate.GotFocus
        SelectMaskedEditText(mecSLoanStopDate, ucMaskEdit2.qgemDate)
    End Sub
	
	
	Private Sub mecSLoanStopDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecSLoanStopDate.TextChanged
        If Populated Then
            Dirty = True
            DirtyPayParam = True   'NOT STORED SO NO NEED TO SHOW DELTA
        End If
    End Sub
	
	Private Sub mecSLoanStopDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecSLoanStopDate.Enter
		' The stop date selects its text in effective-date mode on Enter and in date mode on
		' GotFocus.
		SelectMaskedEditText(mecSLoanStopDate, ucMaskEdit2.qgemEffectiveDate)
	End Sub
	
	Private Sub mecSLoanStopDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecSLoanStopDate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If ValidateControl("mecSLoanStopDate") = False Then
			Cancel = True
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub mecStartDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecStartDate.GotFocus
		' Selects the start date text in date mode when the box gains focus.
		SelectMaskedEditText(mecStartDate, ucMaskEdit2.qgemDate)
	End Sub

End Class
