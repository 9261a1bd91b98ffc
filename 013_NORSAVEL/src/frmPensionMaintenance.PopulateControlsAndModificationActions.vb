' Shows the selected pension fund in the form's controls and carries out the add, delete, undo,
' save and close actions for the fund list. PopulateControls reads the fund chosen in
' lstPensionFund from mcolPensionFunds, copies its flags, codes and amounts into the controls, and
' calls EnableECONSCONSelection to set which SCON fields can be edited. ModificationActions
' dispatches a requested action to the matching Modification routine and clears or sets the shared
' Dirty flag. Deletion holds a lock on the company record from before the fund is removed until
' after the sync record is written. Every routine except ModificationSave re-raises errors,
' renaming a NORSAVEL source to the form routine's name.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BRASAVEL
Imports DORVAVO.Datasets
Imports GalneRen.Payroll.Enums
Imports NorteTor
Imports GalneRen.Pensions.EnumConversion

Partial Friend Class frmPensionMaintenance
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Fills the controls from the selected fund, or clears them to blank and default values when the
  ''' company has no funds; returns True, and re-raises any error instead of returning False.
  ''' </summary>
  Private Function PopulateControls() As Boolean
    Dim PreviousPopulated As Boolean
    Dim PensionSync As New NorteTor.PensionSync.clsPensionSync

    On Error GoTo PopulateControls_Error

    Dim objEnumConversion As clsEnumConversion
    Dim sTemp As String

    ' Populated is kept False while the controls are filled and restored to this saved value at
    ' the end, so it ends as it was on entry.
    PreviousPopulated = Populated


    Populated = False
    If mcolPensionFunds.Count > 0 Then

      ' mcolPensionFunds is indexed from 1 while the list box is indexed from 0, so list row 0
      ' maps to item 1.
      mobjPensionFund = mcolPensionFunds(lstPensionFund.SelectedIndex + 1)
      With mobjPensionFund

        txtPensionFundName.Text = Trim$(.PensionFundName)

        txtPensionSchemeReference.Tag = .PKPensionFund
        txtPensionSchemeReference.Text = Trim$(.SchemeRef)
        txtPensionSchemeRegistryNumber.Text = Trim$(.PensionSchemeRegistryNumber)
        ' A GL key of -1 leaves the GL combo with no selection; any other key is looked up by its
        ' ItemData value.
        If .FKGeneralLedger = -1 Then
          cboGLCode.SelectedIndex = -1
        Else
          cboGLCode.SelectedIndex = GetListIndexFromItemDataCbo(cboGLCode, .FKGeneralLedger)
        End If

        'select beneficiary
        If .FKBeneficiary = -1 Or .FKBeneficiary = 0 Then
          ' Both -1 and 0 mean no beneficiary, and they select the combo's first entry instead of
          ' clearing it, unlike the GL code above.
          cboBeneficiary.SelectedIndex = 0
        Else
          cboBeneficiary.SelectedIndex = GetListIndexFromItemDataCbo(cboBeneficiary, .FKBeneficiary)
        End If


        ' The AE group uses the same rule: -1 or 0 selects the first entry.
        If .FKAEGroup = -1 Or .FKAEGroup = 0 Then
          cboAEGroup.SelectedIndex = 0
        Else
          cboAEGroup.SelectedIndex = GetListIndexFromItemDataCbo(cboAEGroup, .FKAEGroup)
        End If


        ' The payment source also treats -1 and 0 as the first entry.
        If .FKPaymentSource = -1 Or .FKPaymentSource = 0 Then
          cboPaymentSource.SelectedIndex = 0
        Else
          cboPaymentSource.SelectedIndex = GetListIndexFromItemDataCbo(cboPaymentSource, .FKPaymentSource)
        End If

        ' Each Boolean fund flag below maps one to one onto a checkbox, Checked for True and
        ' Unchecked for False.
        If .IRAPP = True Then
          chkIRAPP.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkIRAPP.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If .EeGrossLessBasicRateTax = True Then
          chkEeGrossLessBasicRateTax.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkEeGrossLessBasicRateTax.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        If .ErGrossLessBasicRateTax = True Then
          chkErGrossLessBasicRateTax.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkErGrossLessBasicRateTax.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        If .EeCalcBetweenLELandUAP = True Then
          chkEeBetweenLELandUAP.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkEeBetweenLELandUAP.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        If .ErCalcBetweenLELandUAP = True Then
          chkErBetweenLELandUAP.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkErBetweenLELandUAP.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If .EeCalcBetweenLELandUEL = True Then
          chkEeBetweenLELandUEL.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkEeBetweenLELandUEL.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        If .ErCalcBetweenLELandUEL = True Then
          chkErBetweenLELandUEL.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkErBetweenLELandUEL.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        ' The UEL flags are shown in the checkboxes named AboveLEL.
        If .EeAboveUEL = True Then
          chkEeAboveLEL.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkEeAboveLEL.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        If .ErAboveUEL = True Then
          chkErAboveLEL.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkErAboveLEL.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If .ErPaysEeNIRebate = True Then
          chkErPaysEesNIRebate.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkErPaysEesNIRebate.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If .DefaultAEPension = True Then
          chkDefaultAEScheme.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkDefaultAEScheme.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If .QualifyingScheme = True Then
          chkQualifyingScheme.CheckState = System.Windows.Forms.CheckState.Checked
        Else
          chkQualifyingScheme.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        'set self certified checkbox 
        If .SelfCertified Then
          chkSelfCertified.Checked = True
        Else
          chkSelfCertified.Checked = False
        End If

        'aePensiontype
        If .AEPensionType = 1 Then
          optOccupationalPension.Checked = True
        Else
          optPersPension.Checked = True
        End If

        'populate employee referece type for comms for pension api if the beneficiary requires it
        Call PopulateEmployeeReferenceTypeForComms()


        ' When the API flag is set, the comms reference combo, its label and the resubmit button
        ' are shown only if a beneficiary is selected and PensionSync recognises it; otherwise
        ' this method leaves their visibility as it was. Only a cleared API flag hides them.
        If .UsePensionProviderAPI Then
          If cboBeneficiary.Text.Length > 0 Then
            'only if this beneficiary is a pension sync beneficiary
            If PensionSync.IsPensionSyncBeneficiary(cboBeneficiary.Text) Then
              sTemp = ""
              objEnumConversion = New clsEnumConversion

              ' The stored enum is converted to its display constant through the ByRef sTemp, and
              ' the combo is set by text rather than by index.
              objEnumConversion.GetEmployeeReferenceTypeForCommsConstantFromEnum(.enmEmployeeReferenceTypeForComms, sTemp)
              cboEmployeeReferenceTypeForComms.Text = sTemp
              cboEmployeeReferenceTypeForComms.Visible = True
              lblEmployeeReferenceTypeForComms.Visible = True
              btnResubmitPensionSyncScope.Visible = True
            End If
          End If
        Else
          'need to hide label and combo
          cboEmployeeReferenceTypeForComms.Visible = False
          lblEmployeeReferenceTypeForComms.Visible = False
          btnResubmitPensionSyncScope.Visible = False
        End If

        ' The three options are chosen in priority order: a net pay arrangement wins even if
        ' SalaryExchange is also True; with both flags False relief at source is chosen; salary
        ' exchange is chosen only when NetPayArrangement is False and SalaryExchange is True.
        If .NetPayArrangement Then
          optNetPayArrangement.Checked = True
        Else
          If Not .NetPayArrangement And Not .SalaryExchange Then
            optReliefAtSource.Checked = True
          Else
            'salary Exchange checkbox
            If Not .NetPayArrangement And .SalaryExchange Then
              radSalaryExchange.Checked = True
            End If

          End If
        End If

        If .MaxContribution Then
          chkMaxContrib.Checked = True
        Else
          chkMaxContrib.Checked = False
        End If

        If .EmployeeCalcBetweenAELowerAndUpper Then
          chkCalcEe.Checked = True
        Else
          chkCalcEe.Checked = False
        End If

        If .ErCalcBetweenAELowerAndUpper Then
          chkCalcEr.Checked = True
        Else
          chkCalcEr.Checked = False
        End If
        If .PapdisFormat Then
          chkPapdisFormat.Checked = True
        Else
          chkPapdisFormat.Checked = False
        End If

        If .UseQEDefinitionForPensionablePay Then
          chkQualEarnAsPenPay.Checked = True
        Else
          chkQualEarnAsPenPay.Checked = False
        End If

        If .UsePensionProviderAPI Then
          chkUsePensionAPI.Checked = True
        Else
          chkUsePensionAPI.Checked = False

        End If

        txtEePercentage.Text = FormatString(CStr(.EePercentage), "################0.00")

        txtErPercentage.Text = FormatString(CStr(.ErPercentage), "################0.00")


        txtSCONCOSRNumber.Text = Trim$(.SCONCOSR)
        txtSCONCOMPNumber.Text = Trim(.SCONCOMP)

        txtSCONCOSRSuffix.Text = Trim$(.SCONCOSRSuffix)
        txtSCONCOMPSuffix.Text = Trim(.SCONCOMPSuffix)


        ' Sets the edit state of the SCON number and suffix boxes from the stored selection; it
        ' does not check the option button itself.
        EnableECONSCONSelection(.ECONSCONSelection)

        txtMaxContribution.Text = FormatString(CStr(.MaximumContribution), "################0.00")

        txtNICReinvestment.Text = CStr(.ErNICReinvestment)


        EnableSalarySacrifice()

        'NOW codes
        txtNOWEmployerCode.Text = .NOWERCode
        txtNOWPayrollCode.Text = .NOWPayCode
        txtNOWSchemeCode.Text = .NOWSchemeCode

        ' Copies the fund's scope-submitted flag into the form-level PensionSyncScopeSubmitted.
        PensionSyncScopeSubmitted = .PensionSyncScopeSubmitted
      End With


    Else
      ' No funds exist for this company: clear every field, set the SCON selection to its first
      ' option and reset the amounts to zero.
      txtPensionFundName.Text = ""
      txtPensionSchemeReference.Tag = -1
      txtPensionSchemeReference.Text = ""
      txtPensionSchemeRegistryNumber.Text = ""

      ' Selecting this option does not call EnableECONSCONSelection, so the edit state of the SCON
      ' boxes is not changed here.
      optECONSCONSelection(qgPensionSelectionEnum.qgPensionElec).Checked = True

      txtSCONCOMPNumber.Text = ""
      txtSCONCOMPSuffix.Text = ""
      txtSCONCOSRNumber.Text = ""
      txtSCONCOSRSuffix.Text = ""

      chkIRAPP.CheckState = System.Windows.Forms.CheckState.Unchecked

      chkEeGrossLessBasicRateTax.CheckState = System.Windows.Forms.CheckState.Unchecked
      chkErGrossLessBasicRateTax.CheckState = System.Windows.Forms.CheckState.Unchecked

      chkEeBetweenLELandUAP.CheckState = System.Windows.Forms.CheckState.Unchecked
      chkErBetweenLELandUAP.CheckState = System.Windows.Forms.CheckState.Unchecked

      chkEeBetweenLELandUEL.CheckState = System.Windows.Forms.CheckState.Unchecked
      chkErBetweenLELandUEL.CheckState = System.Windows.Forms.CheckState.Unchecked

      chkErPaysEesNIRebate.CheckState = System.Windows.Forms.CheckState.Unchecked

      txtEePercentage.Text = ""
      txtErPercentage.Text = ""

      chkEeAboveLEL.CheckState = System.Windows.Forms.CheckState.Unchecked
      chkErAboveLEL.CheckState = System.Windows.Forms.CheckState.Unchecked

      txtMaxContribution.Text = CStr(0#)
      txtNICReinvestment.Text = CStr(0#)
      'select first general ledger code in list
      If cboGLCode.Items.Count > 0 Then
        cboGLCode.SelectedIndex = 0
      End If

      'select first beneficiary in list
      If cboBeneficiary.Items.Count > 0 Then
        cboBeneficiary.SelectedIndex = 0
      End If

      txtNOWEmployerCode.Text = ""
      txtNOWPayrollCode.Text = ""
      txtNOWSchemeCode.Text = ""

      'clear the Employee reference type for pension comms
      If cboEmployeeReferenceTypeForComms.Items.Count > 0 Then
        ' The reference type combo is only reset when it holds items, so an empty combo is left
        ' alone.
        cboEmployeeReferenceTypeForComms.SelectedIndex = 0
      End If

    End If

    ' Restores the Populated value saved on entry.
    If PreviousPopulated = False Then
      Populated = False
    Else
      Populated = True
    End If

    PopulateControls = True
    Exit Function
' Error handler: only a NORSAVEL source is renamed to this routine's name, so the raised error
' points at the form routine; other sources keep their own name, and the number and description
' pass through unchanged.
PopulateControls_Error:
    Dim Err As ErrObject
    Err = Information.Err
    If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPensionMaintenance.PopulateControls"
    End If

    Err.Raise(Information.Err.Number, Err.Source, Information.Err.Description)
    Err = Nothing

    Exit Function

  End Function

  ''' <summary>
  ''' Sets all four SCON boxes to display-only, then makes only the pair for the chosen option
  ''' editable: the COSR number and suffix for SCONOLD, the COMP pair for SCONPOST, and none for
  ''' Elec. Returns True unless an error is raised.
  ''' </summary>
  Private Function EnableECONSCONSelection(ByVal vECONSCONSelection As qgPensionSelectionEnum)

    On Error GoTo EnableECONSCONSelection_Error

    ShowControlColourTextBox(txtSCONCOSRNumber, qgControlTypeEnum.qgControlTypedisplay)
    ShowControlColourTextBox(txtSCONCOMPNumber, qgControlTypeEnum.qgControlTypedisplay)
    ShowControlColourTextBox(txtSCONCOSRSuffix, qgControlTypeEnum.qgControlTypedisplay)
    ShowControlColourTextBox(txtSCONCOMPSuffix, qgControlTypeEnum.qgControlTypedisplay)

    Select Case vECONSCONSelection

      Case qgPensionSelectionEnum.qgPensionElec

      Case qgPensionSelectionEnum.qgPensionSCONOLD
        ShowControlColourTextBox(txtSCONCOSRNumber, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourTextBox(txtSCONCOSRSuffix, qgControlTypeEnum.qgControlTypeEdit)

      Case qgPensionSelectionEnum.qgPensionSCONPOST
        ShowControlColourTextBox(txtSCONCOMPNumber, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourTextBox(txtSCONCOMPSuffix, qgControlTypeEnum.qgControlTypeEdit)
    End Select

    EnableECONSCONSelection = True
    Exit Function
EnableECONSCONSelection_Error:
    Dim Err As ErrObject
    Err = Information.Err
    If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPensionMaintenance.EnableECONSCONSelection"
    End If

    Err.Raise(Information.Err.Number, Err.Source, Information.Err.Description)
    Err = Nothing

    Exit Function

  End Function

  ''' <summary>
  ''' Runs one toolbar action. Dirty is cleared after delete and undo whatever their outcome, after
  ''' save only when ModificationSave returns True, and is left to ModificationAddNew for add.
  ''' </summary>
  Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
    On Error GoTo ModificationActions_Error

    Select Case vlngAction
      Case qgModificationActionEnum.qgActionAddNew
        ModificationAddNew()
      Case qgModificationActionEnum.qgActionDelete
        ModificationDeleteData()
        Dirty = False
      Case qgModificationActionEnum.qgActionUndo
        ModificationUndo()
        Dirty = False
      Case qgModificationActionEnum.qgActionClose
        Me.Close()
      Case qgModificationActionEnum.qgActionSave
        ' A failed save keeps Dirty True, so the unsaved edits are still flagged.
        If ModificationSave() = True Then
          Dirty = False
        End If
    End Select

    Exit Sub
ModificationActions_Error:
    Dim Err As ErrObject
    Err = Information.Err
    If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPensionMaintenance.ModificationActions"
    End If

    Err.Raise(Information.Err.Number, Err.Source, Information.Err.Description)
    Err = Nothing
    Exit Sub
  End Sub

  ''' <summary>
  ''' Prepares the form for a new fund. Insert mode is set first, so the next ModificationSave takes
  ''' the insert branch.
  ''' </summary>
  Public Sub ModificationAddNew()


    On Error GoTo ModificationAddNew_Error


    ModificationMode = qgModificationModeEnum.qgModificationModeInsert

    ' Defaults are applied after the clear, so ClearControls does not wipe them.
    ClearControls(Me)

    SetDefaultValues()
    txtPensionFundName.Focus()

    ' A new record counts as unsaved from the start.
    Dirty = True


    Exit Sub
ModificationAddNew_Error:
    Dim Err As ErrObject
    Err = Information.Err
    If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPensionMaintenance.ModificationAddNew"
    End If

    Err.Raise(Information.Err.Number, Err.Source, Information.Err.Description)
    Err = Nothing

    Exit Sub

  End Sub


  ''' <summary>
  ''' Deletes the selected fund after confirmation: locks the company record, removes any company AE
  ''' letters for the fund after a second confirmation, deletes the fund, writes a sync delete
  ''' record, refreshes the list and unlocks the company. Returns False when the user declines at
  ''' the first prompt, declines the letters prompt, or the lock fails.
  ''' </summary>
  Public Function ModificationDeleteData()

    Dim MessageText As String
    Dim msgResponse As Integer
    Dim blnSuccess As Boolean
    Dim pensionFund As VELRERIX.clsPensionFund
    Dim pensionFunds As VELRERIX.clsPensionFunds
    Dim lngPKCompany As Integer
    Dim dteTemp As Date
    Dim strUserName As String
    Dim objTempSync As New BRASAVEL.clsTempSync

    Dim objLetters As VELRERIX.clsCompanyAELetterss

    On Error GoTo ModificationDeleteData_Error

    MessageText = "Are you sure you want to delete this Pension fund and all it's related employee pension fund records?"

    msgResponse = MsgBox(MessageText, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)

    If msgResponse = CInt(MsgBoxResult.Yes) Then
      'record has pressed the delete button and confirmed the delete


      'need to lock company record
      strUserName = gobjGlobalData.CurrentUser.UserName
      lngPKCompany = mlngPKCompany

      ' Nothing is deleted unless the company lock is obtained; on failure only a warning is shown
      ' and blnSuccess stays False.
      If LockUnlockCompany(lngPKCompany, clsQTACBL.TorteTecRecLockEnum.qgLockCompany, strUserName, dteTemp) Then
        pensionFund = New VELRERIX.clsPensionFund
        ' The fund object is built from the controls so its key can be used for the letters lookup
        ' and the reload below.
        blnSuccess = CopyControlsToPensionFundObject(pensionFund)


        'if this employer has letters then these will go with this to
        objLetters = New VELRERIX.clsCompanyAELetterss


        ' The letters prompt only appears when letters exist for this fund key.
        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyAELetters", "PensionFund", CInt(pensionFund.PKPensionFund), objLetters) Then
          'if there are letters then advise the user taht these will be lost.
          MessageText = "This Pension has related Company AE Letter " & vbNewLine & "which will be lost. " & vbNewLine & vbNewLine & "Are you sure you want to delete " & pensionFund.PensionFundName & " ?"
          msgResponse = MsgBox(MessageText, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
          If msgResponse = CInt(MsgBoxResult.Yes) Then
            blnSuccess = gobjVELRERIX.TorteTecDeleteEntityByFK("CompanyAELetters", "PensionFund", pensionFund.PKPensionFund)
          Else
            DisplayInformationMessage("Pension deletion cancelled by user request")
            ' Declining here releases the company lock before returning, since the unlock further
            ' down would be skipped.
            LockUnlockCompany(lngPKCompany, clsQTACBL.TorteTecRecLockEnum.qgUnLockCompany, strUserName, dteTemp)
            ModificationDeleteData = False
            Exit Function
          End If


        End If

        ' Re-reads the fund by key so the delete and sync steps use the stored record rather than
        ' the copy built from the controls.
        If gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(pensionFund.PKPensionFund), pensionFunds) Then
          'gets rid of the filters
          pensionFund = pensionFunds(1)
        End If


        blnSuccess = gobjVELRERIX.TorteTecDeleteEntity("PensionFund", pensionFund)

        'insert syncrecord for delete 
        If blnSuccess Then
          ' The sync delete record needs the fund's local and W keys, its portal row status and
          ' the company's W key; if it cannot be saved the whole delete is reported as failed even
          ' though the fund row was already deleted.
          If objTempSync.SaveTempSyncDeleteForEntity("PensionFund", pensionFund.PKPensionFund, pensionFund.WPKPensionFund, pensionFund.enmPortalRowStatus, gobjGlobalData.CurrentCompany.WPKCompany) = False Then
            blnSuccess = False
          End If
        End If

        If blnSuccess Then
          MessageText = "Pension Fund: " & Trim$(pensionFund.PensionFundName) & " deleted"
          DisplayInformationMessage((MessageText))
          ' Rebuilds the lists; if the deleted fund was the last one, the controls are cleared and
          ' defaults applied.
          PopulateCompanyList()  'set up the list to show Company.
          If lstPensionFund.Items.Count = 0 Then
            ClearControls(Me)
            SetDefaultValues()

          End If
        Else
          MessageText = "Pension Fund: " & Trim$(pensionFund.PensionFundName) & " could not be deleted"
          DisplayInformationMessage((MessageText))

        End If

        'unlock company record 
        strUserName = gobjGlobalData.CurrentUser.UserName
        lngPKCompany = mlngPKCompany
        ' The unlock is attempted whether or not the delete succeeded; an unlock failure also
        ' makes the method return False.
        If LockUnlockCompany(lngPKCompany, clsQTACBL.TorteTecRecLockEnum.qgUnLockCompany, strUserName, dteTemp) Then
        Else
          'could not unlock the company record for whatever reason
          blnSuccess = False
          DisplayWarningMessage("Company record was locked by " & strUserName & " at " & CStr(dteTemp) & ".")
        End If

      Else

        'record lock was unsuccessful


        DisplayWarningMessage("Company record was locked by " & strUserName & " at " & CStr(dteTemp) & ".")

      End If

    End If
    ModificationDeleteData = blnSuccess


    Exit Function
ModificationDeleteData_Error:
    Dim Err As ErrObject
    Err = Information.Err
    If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPensionMaintenance.ModificationDeleteData"
    End If

    Err.Raise(Information.Err.Number, Err.Source, Information.Err.Description)
    Err = Nothing

    Exit Function
  End Function

  ''' <summary>
  ''' Saves the form by ModificationMode, inserting a new fund or updating the current one, and
  ''' returns True only if that step succeeded. Errors are not handled here, so they reach the
  ''' caller's handler.
  ''' </summary>
  Public Function ModificationSave()

    ' Purpose: perform database update tasks.

    Dim blnSuccess As Boolean
    Dim blnPreviousMaxContrib As Boolean = False
    Dim strCleardownMessage As String = ""
    Dim lngRecordsUpdated As Long
    Dim msgResponse As DialogResult
    Dim dr As DORVAVO.Datasets.Extended.dstxCompanyPayFrequenciesInOperationWithMaxPeriod.vwCompanyPayFrequenciesInOperationWithMaxPeriodRow
    Dim dt As DORVAVO.Datasets.Extended.dstxCompanyPayFrequenciesInOperationWithMaxPeriod.vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable
    Dim objPay As BRASAVEL.clsPay
    Dim objPayFrequency As BRASAVEL.clsLUPayFrequency

    blnSuccess = True

    Select Case ModificationMode

      Case qgModificationModeEnum.qgModificationModeInsert  'add new record

        If InsertData() Then

          ' After a successful insert the form switches to update mode, so a second save updates
          ' the same fund instead of adding another.
          ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
          PopulateCurrentCompany(lstCompany.SelectedIndex)

        Else
          blnSuccess = False

        End If

      Case qgModificationModeEnum.qgModificationModeUpdate 'modify existing record

        If UpdateData() Then
          mblnRecordUpdated = True

          'only if the use pension provider api checkbox is checked 
          'AND it wasn't checked before this save
          If Not mcolPensionFunds(mlngCurrentPensionFund + 1).UsePensionProviderAPI And chkUsePensionAPI.Checked Then
            ' blnPreviousMaxContrib is used here to mean the API box was turned on by this save:
            ' the stored fund had UsePensionProviderAPI False and the checkbox is now checked.
            blnPreviousMaxContrib = True
          End If


          ' The comparison above reads the fund from mcolPensionFunds before this refresh, while
          ' it still holds the values from before the save.
          PopulateCurrentCompany(lstCompany.SelectedIndex)

          ' When the salary exchange choice changed, every employee pension fund record under this
          ' fund is set to match; the count picks the wording, with exactly 1 giving "record" and
          ' 0 or 2 and more giving "records".
          If mblnSalaryExchangeChanged Then
            If radSalaryExchange.Checked Then
              If gobjVELRERIX.TorteTecUpdateEmpPenFundSalaryExchange(mcolPensionFunds(lstPensionFund.SelectedIndex + 1).PKPensionFund, True, lngRecordsUpdated) Then
                If lngRecordsUpdated = 1 Then
                  DisplayInformationMessage(lngRecordsUpdated & " employee pension fund record updated to salary exchange.")
                Else
                  DisplayInformationMessage(lngRecordsUpdated & " employee pension fund records updated to salary exchange.")
                End If

              End If
            Else
              If gobjVELRERIX.TorteTecUpdateEmpPenFundSalaryExchange(mcolPensionFunds(lstPensionFund.SelectedIndex + 1).PKPensionFund, False, lngRecordsUpdated) Then
                If lngRecordsUpdated = 1 Then
                  DisplayInformationMessage(lngRecordsUpdated & " employee pension fund record updated to not salary exchange.")
                Else
                  DisplayInformationMessage(lngRecordsUpdated & " employee pension fund records updated to not salary exchange.")
                End If

              End If

            End If
            ' Cleared here so the employee records are not updated again on the next save unless
            ' the choice changes again.
            mblnSalaryExchangeChanged = False
          End If

          If blnPreviousMaxContrib Then
            ' Only when the API was newly enabled is the user offered to flag the current closed
            ' period's contributions for submission.
            msgResponse = System.Windows.Forms.MessageBox.Show("Would you like to be able to submit the pension contributions for the current closed pay period? Selecting 'Yes' will flag these contributions as requiring submission to the pension provider API (web service).", "Submit Current Period?", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)

            If msgResponse = DialogResult.Yes Then
              dt = New DORVAVO.Datasets.Extended.dstxCompanyPayFrequenciesInOperationWithMaxPeriod.vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable
              objPayFrequency = New BRASAVEL.clsLUPayFrequency
              objPay = New BRASAVEL.clsPay


              ' For each pay frequency the company operates, contributions for this fund at that
              ' frequency's lngMaxTaxWM period are marked Unsubmitted; if the lookup fails or
              ' returns no rows, nothing is flagged.
              If objPayFrequency.GetLUPayFrequencyInOperationForCompanyWithMaxPeriod(gobjGlobalData.CurrentCompany.PKCompany, dt) Then

                If dt.Rows.Count > 0 Then

                  For Each dr In dt.Rows


                    objPay.UpdatePensionContributionSubmissionStatusByPensionFundAndFKLUPayFrequencyAndTaxWM(mcolPensionFunds(mlngCurrentPensionFund + 1).PKPensionFund, dr.lngPKLUPayFrequency, dr.lngMaxTaxWM, GalneRen.Payroll.Enums.SubmissionStatus.Unsubmitted)

                  Next

                End If


              End If


            End If

          End If

        Else
          blnSuccess = False
        End If

    End Select

    ' Reselects the current fund in the list after the refresh, unless the list has no selection.
    If Not lstPensionFund.SelectedIndex = -1 Then
      lstPensionFund.SelectedIndex = mlngCurrentPensionFund
    End If

    Return blnSuccess

  End Function

  ''' <summary>
  ''' Reloads the company's data to discard edits and, when the form was in update mode, releases
  ''' the company lock and clears the lock fields held in mobjCompany. Returns True even when the
  ''' unlock fails, showing a warning in that case.
  ''' </summary>
  Public Function ModificationUndo()

    ' Purpose: Procedure to undo user changes
    Dim dteTemp As Date

    On Error GoTo ModificationUndo_Error

    Dim lngModificationMode As Integer
    Dim strUserName As String
    Dim lngPKCompany As Integer
    Dim lngRecordCount As Integer = 0

    ' The mode and the fund count are captured before the reload below, and those captured values
    ' decide which branch runs afterwards.
    lngModificationMode = ModificationMode
    lngRecordCount = mcolPensionFunds.Count
    'reverse any changes returning to values found in database
    PopulateCurrentCompany(lstCompany.SelectedIndex)

    ' With no funds the list view is empty, so the controls are cleared instead of being unlocked.
    If lngRecordCount > 0 Then

      'Reset the company record in the database.
      strUserName = gobjGlobalData.CurrentUser.UserName
      lngPKCompany = mobjCompany.PKCompany
      If lngModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
        ' The lock is released only in update mode; in insert mode the database lock is not
        ' touched.
        If LockUnlockCompany(lngPKCompany, clsQTACBL.TorteTecRecLockEnum.qgUnLockCompany, strUserName, dteTemp) = True Then
          With mobjCompany
            ' Mirrors the released lock in the in-memory company record, using DateNotDefined for
            ' the lock date.
            .Locked = False
            .LockedBy = ""
            .LockedDate = DateNotDefined()
          End With
        Else
          DisplayWarningMessage("Company record was locked by " & strUserName & " at " & CStr(dteTemp) & ".")
        End If
      End If

    Else
      'this is the view of a list and at times it might be empty
      ClearControls(Me)

    End If
    ModificationUndo = True

    Exit Function
ModificationUndo_Error:
    Dim Err As ErrObject
    Err = Information.Err
    If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPensionMaintenance.ModificationUndo"
    End If

    Err.Raise(Information.Err.Number, Err.Source, Information.Err.Description)
    Err = Nothing

  End Function

End Class
