' Saves a pension fund record entered on the maintenance form, with each save wrapped in a
' transaction. InsertData opens a transaction and calls InsertPensionFund, which fills a new
' clsPensionFund from the controls through CopyControlsToPensionFundObject, validates it and
' inserts it; InsertData then commits on success or rolls back on failure. UpdateData follows the
' same transaction pattern around UpdatePensionFund for the current company, and it also releases
' the company record lock before committing or rolling back. Each method traps errors and
' re-raises them, so callers see the failure rather than a False result.
Imports NORSAVEL.modEnums
Imports VELRERIX.clsPayroll


Partial Friend Class frmPensionMaintenance
	Inherits System.Windows.Forms.Form

#Region "Utilities and Validation (Form Specific)"

  ''' <summary>
  ''' Returns True only if the transaction opens, the insert succeeds and the commit succeeds. A
  ''' failed insert clears the message, so after a successful rollback nothing more is shown,
  ''' because InsertPensionFund has already reported the validation problems.
  ''' </summary>
  Private Function InsertData() As Boolean

    On Error GoTo ErrLabel

    Dim blnOK As Boolean
    Dim strMessage As String

    blnOK = False
    strMessage = ""

    ' If no transaction can be opened, nothing is inserted and the open failure becomes the
    ' message.
    blnOK = gobjVELRERIX.TorteTecBeginTransaction

    If blnOK = True Then
      If InsertPensionFund = True Then
        blnOK = True
      Else
        blnOK = False
        strMessage = ""
      End If

      If blnOK = True Then
        If gobjVELRERIX.TorteTecCommitTransaction = False Then
          strMessage = "Failed to commit transaction"
          blnOK = False
        Else

        End If
      Else
        ' A rollback failure replaces the empty message, so the user is told even though
        ' InsertPensionFund already showed its own errors.
        If gobjVELRERIX.TorteTecRollbackTransaction = False Then
          strMessage = "Failed to rollback the transaction"
          blnOK = False
        End If
      End If
    Else
      strMessage = "Failed to open transaction"
    End If

    ' An empty message with blnOK False means the problem was already shown to the user, so no
    ' second dialog appears.
    If blnOK = False And strMessage <> "" Then
      DisplayInformationMessage(strMessage)
    End If

    InsertData = blnOK
    Exit Function


ErrLabel:
    ' A source of "NORSAVEL", in any case, is replaced with this method's name so the re-raised
    ' error shows where it happened. Any other source is kept as raised.
    With Err
      If (UCase(.Source) = "NORSAVEL") Then
        .Source = "frmPensionMaintenance.InsertData"
      End If

      .Raise(.Number, .Source, .Description)
    End With
  End Function

	''' <summary>
	''' Returns the result of the insert call when validation passes. On any other path it is never
	''' assigned and returns the Boolean default, False.
	''' </summary>
	Private Function InsertPensionFund() As Boolean

		On Error GoTo ErrLabel

		Dim objPensionFund As New VELRERIX.clsPensionFund
		Dim blnOK As Boolean
		Dim objTALMEVIKErrors As VELRERIX.clsTALMEVIKErrors
		Dim objProblemControl As System.Windows.Forms.Control = Nothing
		Dim lngProblemTabIndex As Integer

		' The object is validated only after every control has been copied into it. A conversion
		' error during copying, such as non-numeric text in a percentage box, is raised rather
		' than returned as False.
		If CopyControlsToPensionFundObject(objPensionFund) = True Then
			objTALMEVIKErrors = New VELRERIX.clsTALMEVIKErrors

			If (gobjVELRERIX.TorteTecValidatePensionFund(objPensionFund, objTALMEVIKErrors)) Then
				blnOK = True
			Else
				blnOK = False

				' Shows every collected validation error under the label "Insert new" before any
				' focus change.
				DisplayTorteTec2ValidationErrors(objTALMEVIKErrors, "Insert new", blnOK, False, False)

				' The error collection is read from index 1. Focus moves only when that first
				' error is blocking, to the control whose Tag matches the error's property name,
				' and on the tab page returned with it.
				If (objTALMEVIKErrors.Item(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceBlocking) Then
					If GetControlFromTagProperty(objTALMEVIKErrors.Item(1).ErrorPropertyName, Me, objProblemControl, lngProblemTabIndex) = True Then
						SetFocusByTagDetails(objProblemControl, lngProblemTabIndex)
					End If
				End If
			End If
		Else
			blnOK = False

		End If

		If blnOK = True Then

			' The creation date is stamped only after validation passes, just before the insert,
			' so a rejected record never receives one.
			objPensionFund.CreationDate = Now

            InsertPensionFund = gobjVELRERIX.TorteTecInsertEntity("PensionFund", objPensionFund, -1)

		End If

        objPensionFund = Nothing

		Exit Function

ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
        .Source = "frmPensionMaintenance.InsertPensionFund"
			End If

			.Raise(.Number, .Source, .Description)
		End With
	End Function


	''' <summary>
	''' The local variable is an alias for the caller's object, so every assignment below changes
	''' the object that InsertPensionFund goes on to validate and insert.
	''' </summary>
	Private Function CopyControlsToPensionFundObject(ByRef robjPensionFund As VELRERIX.clsPensionFund) As Boolean

		On Error GoTo ErrLabel

		Dim objPensionFund As VELRERIX.clsPensionFund
    Dim objItemData As DataItem

    objPensionFund = robjPensionFund

    ' In update mode the existing key is read from the Tag of the scheme reference text box. In
    ' any other mode the key is -1, marking a record not yet stored.
    If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
      objPensionFund.PKPensionFund = CInt(txtPensionSchemeReference.Tag)
    Else
      objPensionFund.PKPensionFund = -1
    End If


    ' The owning company comes from the form-level key mlngPKCompany, not from any control.
    objPensionFund.FKCompany = mlngPKCompany

    ' Details
    ' objPensionFund.PKPensionFund already loaded
    objPensionFund.PensionFundName = Trim(txtPensionFundName.Text)
    objPensionFund.SchemeRef = Trim(txtPensionSchemeReference.Text)
    objPensionFund.PensionSchemeRegistryNumber = Trim(txtPensionSchemeRegistryNumber.Text)

    ' If no GL code is selected (SelectedIndex -1), the foreign key is stored as -1.
    If cboGLCode.SelectedIndex >= 0 Then
      objItemData = CType(cboGLCode.Items(cboGLCode.SelectedIndex), DataItem)
      objPensionFund.FKGeneralLedger = CLng(objItemData.ID)
    Else
      objPensionFund.FKGeneralLedger = -1
    End If

    'Beneficiary
    If cboBeneficiary.Items.Count > 0 Then
      objItemData = CType(cboBeneficiary.Items(cboBeneficiary.SelectedIndex), DataItem)
      objPensionFund.FKBeneficiary = CLng(objItemData.ID)
    Else
			objPensionFund.FKBeneficiary = -1
		End If

    'AE Collection Group
    If cboAEGroup.Items.Count > 0 Then
      objItemData = CType(cboAEGroup.Items(cboAEGroup.SelectedIndex), DataItem)
      objPensionFund.FKAEGroup = CLng(objItemData.ID)
    Else
      objPensionFund.FKAEGroup = -1
    End If

    'Payment Source
    If cboPaymentSource.Items.Count > 0 Then
      objItemData = CType(cboPaymentSource.Items(cboPaymentSource.SelectedIndex), DataItem)
      objPensionFund.FKPaymentSource = CLng(objItemData.ID)
    Else
      objPensionFund.FKPaymentSource = -1
    End If

    ' SCONCOSR for NIC
    objPensionFund.SCONCOSR = Trim(txtSCONCOSRNumber.Text)

    ' SCONCOMP
    objPensionFund.SCONCOMP = Trim(txtSCONCOMPNumber.Text)

    ' SCONCOSR Suffix
    objPensionFund.SCONCOSRSuffix = Trim(txtSCONCOSRSuffix.Text)

    ' SCONCOMP Suffix
    objPensionFund.SCONCOMPSuffix = Trim(txtSCONCOMPSuffix.Text)

    ' Misc.
    If chkIRAPP.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.IRAPP = True
    Else
      objPensionFund.IRAPP = False
    End If

    ' This value is always set to 0, whatever the controls hold.
    objPensionFund.ECONSCONSelection = 0

    ' Calc
    If chkEeGrossLessBasicRateTax.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.EeGrossLessBasicRateTax = True
    Else
      objPensionFund.EeGrossLessBasicRateTax = False
    End If

    If chkErGrossLessBasicRateTax.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.ErGrossLessBasicRateTax = True
    Else
      objPensionFund.ErGrossLessBasicRateTax = False
    End If

    If chkEeBetweenLELandUAP.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.EeCalcBetweenLELandUAP = True
    Else
      objPensionFund.EeCalcBetweenLELandUAP = False
    End If

    If chkErBetweenLELandUAP.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.ErCalcBetweenLELandUAP = True
    Else
      objPensionFund.ErCalcBetweenLELandUAP = False
    End If

    If chkEeBetweenLELandUEL.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.EeCalcBetweenLELandUEL = True
    Else
      objPensionFund.EeCalcBetweenLELandUEL = False
    End If

    If chkErBetweenLELandUEL.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.ErCalcBetweenLELandUEL = True
    Else
      objPensionFund.ErCalcBetweenLELandUEL = False
    End If

    ' NI Rebate
    If chkErPaysEesNIRebate.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.ErPaysEeNIRebate = True
    Else
      objPensionFund.ErPaysEeNIRebate = False
    End If

    ' Agreed percentage
    If txtEePercentage.Text = "" Then
      objPensionFund.EePercentage = 0.0
    Else
      objPensionFund.EePercentage = CDbl(txtEePercentage.Text)
    End If

    If txtErPercentage.Text = "" Then
        objPensionFund.ErPercentage = 0.0
    Else
        objPensionFund.ErPercentage = CDbl(txtErPercentage.Text)
    End If

    If chkEeAboveLEL.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.EeAboveUEL = True
    Else
      objPensionFund.EeAboveUEL = False
    End If

    If chkErAboveLEL.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.ErAboveUEL = True
    Else
      objPensionFund.ErAboveUEL = False
    End If

    If chkSelfCertified.Checked = True Then
      objPensionFund.SelfCertified = True
    Else
      objPensionFund.SelfCertified = False
    End If

    If chkMaxContrib.Checked = True Then
      objPensionFund.MaxContribution = True
    Else
      objPensionFund.MaxContribution = False
    End If
    If chkCalcEe.Checked = True Then
      objPensionFund.EmployeeCalcBetweenAELowerAndUpper = True
    Else
      objPensionFund.EmployeeCalcBetweenAELowerAndUpper = False
    End If
    If chkCalcEr.Checked = True Then
      objPensionFund.ErCalcBetweenAELowerAndUpper = True
    Else
      objPensionFund.ErCalcBetweenAELowerAndUpper = False
    End If
    ' The AE pension type is 1 when the occupational option is checked and 2 in every other case.
    If optOccupationalPension.Checked Then
      objPensionFund.AEPensionType = CDbl(1)
    Else
      objPensionFund.AEPensionType = CDbl(2)
    End If
    If chkQualifyingScheme.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.QualifyingScheme = True
    Else
      objPensionFund.QualifyingScheme = False
    End If

    If chkDefaultAEScheme.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.DefaultAEPension = True
    Else
      objPensionFund.DefaultAEPension = False
    End If
    ' Net pay is True or False only when one of its two options is checked. SalaryExchange is
    ' assigned only when the salary exchange option is checked and is otherwise left as it was on
    ' the object.
    If optNetPayArrangement.Checked Then
      objPensionFund.NetPayArrangement = True
    Else
      If optReliefAtSource.Checked Then
        objPensionFund.NetPayArrangement = False
      Else
        If radSalaryExchange.Checked Then
          objPensionFund.SalaryExchange = True
        End If
      End If
    End If
    If chkPapdisFormat.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.PapdisFormat = True
    Else
      objPensionFund.PapdisFormat = False
    End If
    If chkQualEarnAsPenPay.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.UseQEDefinitionForPensionablePay = True
    Else
      objPensionFund.UseQEDefinitionForPensionablePay = False
    End If
    If chkUsePensionAPI.CheckState = System.Windows.Forms.CheckState.Checked Then
      objPensionFund.UsePensionProviderAPI = True
    Else
      objPensionFund.UsePensionProviderAPI = False
    End If
    ' The selected value of the combo is stored when the list has items, and -1 when it is empty.
    If cboEmployeeReferenceTypeForComms.Items.Count > 0 Then
      objPensionFund.enmEmployeeReferenceTypeForComms = _
       cboEmployeeReferenceTypeForComms.SelectedValue
    Else
      objPensionFund.enmEmployeeReferenceTypeForComms = -1
    End If
    'Max Contribution
    If txtMaxContribution.Text = "" Then
      objPensionFund.MaximumContribution = 0.0
    Else
      objPensionFund.MaximumContribution = CDbl(txtMaxContribution.Text)
    End If
    If txtNICReinvestment.Text = "" Then
      objPensionFund.ErNICReinvestment = 0.0
    Else
      objPensionFund.ErNICReinvestment = CDbl(txtNICReinvestment.Text)
    End If
    ' These three codes are copied as typed, without the Trim applied to the other text fields.
    objPensionFund.NOWERCode = txtNOWEmployerCode.Text
    objPensionFund.NOWPayCode = txtNOWPayrollCode.Text
    objPensionFund.NOWSchemeCode = txtNOWSchemeCode.Text

    ' Copies the form's submission state into the record, so it is saved along with the control
    ' values.
    objPensionFund.PensionSyncScopeSubmitted = PensionSyncScopeSubmitted

    ' Clearing the local alias leaves robjPensionFund and the filled object it points to untouched
    ' for the caller.
    objPensionFund = Nothing

		CopyControlsToPensionFundObject = True

		Exit Function

ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
        .Source = "frmPensionMaintenance.CopyControlsToPensionFundObject"
			End If

			.Raise(.Number, .Source, .Description)
		End With
	End Function

  ''' <summary>
  ''' Returns True only if the transaction opens, UpdatePensionFund succeeds for the current company
  ''' and the commit succeeds.
  ''' </summary>
  Private Function UpdateData() As Boolean
    On Error GoTo ErrLabel
    Dim blnOK As Boolean
    Dim strMessage As String
    Dim strLockedBy As String
    Dim dtmLockedDate As Date


    blnOK = True
    strMessage = ""

    blnOK = gobjVELRERIX.TorteTecBeginTransaction
    If blnOK = True Then
      If UpdatePensionFund(mobjCompany.PKCompany) = True Then
        blnOK = True
      Else
        blnOK = False
        strMessage = ""
      End If
      ' strLockedBy starts as the current user name and is passed to LockUnlockCompany together
      ' with dtmLockedDate. Whatever they hold after the call is used in the warning below.
      strLockedBy = gobjGlobalData.CurrentUser.UserName
      ' The unlock is attempted whether or not the update succeeded, and before the commit or
      ' rollback. On success the in-memory company is marked unlocked with no holder and an
      ' undefined date.
      If LockUnlockCompany(CInt(mobjCompany.PKCompany), _
              VELRERIX.clsQTACBL.TorteTecRecLockEnum.qgRecLockEnumUnlock, _
              strLockedBy, _
              dtmLockedDate) = True Then
        With mobjCompany
          .Locked = False
          .LockedBy = ""
          .LockedDate = modGeneric.DateNotDefined()
        End With
      Else
        ' A failed unlock only produces a warning. It does not change blnOK, so a successful
        ' update is still committed.
        DisplayWarningMessage("Company record was locked by " & strLockedBy & " at " & dtmLockedDate & ".")
      End If
      If blnOK = True Then
        If gobjVELRERIX.TorteTecCommitTransaction = False Then
          strMessage = "Failed to commit transaction"
          blnOK = False
        Else

        End If
      Else
        If gobjVELRERIX.TorteTecRollbackTransaction = False Then
          strMessage = "Failed to rollback the transaction"
          blnOK = False
        End If
      End If

    Else
      strMessage = "Failed to open transaction"
    End If

    ' As in InsertData, a failed update with a successful rollback shows no extra message here.
    If blnOK = False And strMessage <> "" Then
      DisplayInformationMessage(strMessage)
    End If

    UpdateData = blnOK

    Exit Function

ErrLabel:
    With Err
      If (UCase(.Source) = "NORSAVEL") Then
        .Source = "frmPensionMaintenance.UpdateData"
      End If
      .Raise(.Number, .Source, .Description)
    End With
  End Function

#End Region
End Class
