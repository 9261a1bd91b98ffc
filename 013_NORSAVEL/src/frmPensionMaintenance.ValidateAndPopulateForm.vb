Imports ADODB
Imports VELRERIX
Imports GalneRen.AutoEnrolment.Enums

Partial Friend Class frmPensionMaintenance
  Inherits System.Windows.Forms.Form

  'Form Functions & Methods
  Private Function ValidateForm() As Boolean

    '-----------------------------------------------------------------------------------------------------------------
    'This function will confirm that the form contents are valid.  Only basic validation i.e. that mandatory fields
    'have been populated, is done here. Any specfic complex rules (if they exist) should be checked before saving
    'or deleting a record for this component in the data entitiy layer.
    '-----------------------------------------------------------------------------------------------------------------

    Const cstrFunctionName As String = "ValidateForm"
    Dim blnResponse As Boolean
    Dim blnOK As Boolean
    Dim strMsg As String
    Dim strSCONCOSRNumber As String
    Dim lngSCONCOSRNumber As Integer

    Dim dblEEPercentage As Double
    Dim dblERPercentage As Double
    Dim objPensionFund As New clsPensionFund

    On Error GoTo ErrLabel

    ' blnOK collects every failure rather than returning early, so one pass can show several
    ' messages. blnResponse is used only by the SCON check.
    blnOK = True
    blnResponse = False

    'If individual schemes, then SCON Number is mandatory and must be between 0000001 and 9999999
    If optECONSCONSelection(2).Checked Then
      strSCONCOSRNumber = Trim(txtSCONCOSRNumber.Text)
      If strSCONCOSRNumber = "" Then
        blnResponse = True
      Else
        ' Leading zeros are ignored, so "0000001" gives 1 and passes, while "10000000" fails the
        ' range. Text that is not a whole number is treated as 0 and fails the range too.
        If Not Integer.TryParse(strSCONCOSRNumber, lngSCONCOSRNumber) Then lngSCONCOSRNumber = 0
        If lngSCONCOSRNumber < 1 Or lngSCONCOSRNumber > 9999999 Then blnResponse = True
      End If
      If blnResponse = True Then
        DisplayValidationMessage("SCON (COSR) Number must be between 0000001 and 9999999")
        SelectText(Me.txtSCONCOSRNumber, 0)
        blnOK = False
      End If
    End If

    'If Max Contrib ticked, then the amount must be greater than zero
    If chkMaxContrib.Checked Then
      ' CLng rounds to a whole number before the zero test, so "0.4" counts as zero. An empty box
      ' counts as zero too.
      If txtMaxContribution.Text = "" OrElse CLng(txtMaxContribution.Text) <= 0 Then
        DisplayValidationMessage("Maximum contribution must be greater than zero.")
        SelectText(Me.txtMaxContribution, 0)
        blnOK = False
      End If
    End If

    'The user might want to do this-so a more accurate account of contributions is given in an extrnal contract,
    'so give a separate message that they will have to deal with it now at that point (only on a new contract not edit)
    'MH20130523
    If optReliefAtSource.Checked And Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
      strMsg = vbNewLine
      strMsg = strMsg & "You have indicated that this pension is 'Relief at Source'." & vbNewLine & vbNewLine
      strMsg = strMsg & "If the employee percentage includes the government tax relief percentage, then please deduct the "
      strMsg = strMsg & "government tax relief now." & vbNewLine & vbNewLine
      strMsg = strMsg & "If you are not sure whether the employee percentage supplied includes the government tax relief "
      strMsg = strMsg & "or not, then you should contact your pension provider."
      DisplayInformationMessage(strMsg)
    End If

    ' The match ignores case and looks for the text anywhere in the shown beneficiary name. If any
    ' one of the three codes is blank, the save is blocked, even though the message is shown as
    ' information.
    If Me.cboBeneficiary.Text.ToUpper.Contains("NOW:PENSIONS") Then
      If Me.txtNOWEmployerCode.Text.Trim.Length = 0 Or Me.txtNOWPayrollCode.Text.Trim.Length = 0 Or
         Me.txtNOWSchemeCode.Text.Trim.Length = 0 Then
        strMsg = "The NOW Payroll Code, Employer Code and Scheme Code are mandatory for a NOW beneficiary "
        DisplayInformationMessage(strMsg)
        blnOK = False
      End If
    End If

    ' A blank percentage stays 0 for the minimum contribution check.
    If txtEePercentage.Text <> "" Then dblEEPercentage = CDbl(txtEePercentage.Text)
    If txtErPercentage.Text <> "" Then dblERPercentage = CDbl(txtErPercentage.Text)

    ' A shortfall is only reported here and does not set blnOK, so the scheme can still be saved.
    ' Companies with CalculationType 2 skip this check.
    If gobjGlobalData.CurrentCompany.CalculationType <> 2 And chkDefaultAEScheme.Checked Then

      Dim intResult As PensionCalculationOperation
      Dim dblMinEr As Double
      Dim dblMinTot As Double
      ' Minimum rates are judged as at today's date, not the date of any payroll run.
      Dim paymentDate As Date = Today

      'MH20140827 ABMP-22 Pension Company created with incorrect structure and therefore incorrectly accepted
      'by Talmevik - we need to warn the user in these circumstances
      objPensionFund.NetPayArrangement = optNetPayArrangement.Checked
      objPensionFund.SalaryExchange = radSalaryExchange.Checked
      ' objPensionFund is a new object with only these two flags set, so the operation depends on
      ' these two options alone.
      intResult = ReturnPensionCalculationOperation(objPensionFund)

      If Not MinContribsMade(dblEEPercentage, dblERPercentage, paymentDate, intResult, False, dblMinEr, dblMinTot) Then
        DisplayInformationMessage(txtPensionFundName.Text & " auto-enrolment scheme has insufficient minimum " &
                                  "contributions: " & vbNewLine & "Minimum Employer: " & dblMinEr & "% " &
                                  vbNewLine & "Minimum Total Contribution: " & dblMinTot & "% ")

      End If

    End If

    'MH20140627 There was a lack of control over which pension companies should be used - we have
    'configured the pension company table to be populated with the AE schemes provided for the purpose of
    'auto-enrolment. To force the addition of the scheme we insist that a salary therein can be selected in the
    'new salary screen (it needs to be an AE pension fund)

    If chkDefaultAEScheme.Checked And (Me.cboBeneficiary.Text.Trim = "" Or (Me.cboBeneficiary.Text) = "(None)") Then
      DisplayWarningMessage("A Beneficiary must be specified for an Auto Enrolment pension")
      blnOK = False
    End If

    ValidateForm = blnOK
    Exit Function

' Source is changed only for errors raised in this project (any case of "NORSAVEL"). Errors from
' other layers keep their own source. Every error is raised again to the caller.
ErrLabel:

    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance." & cstrFunctionName
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function

  End Function
  Private Sub PopulateForm()


    Const cstrFunctionName As String = "PopulateForm"

    On Error GoTo ErrLabel

    ' This must run first, because it sets mobjCompany, and the fund list and GL code loads below
    ' read mobjCompany.PKCompany.
    PopulateCompanyListFaster()
    PopulateBeneficiaryCombo()
    PopulateAEGroups()
    PopulateAEGroupCombo()
    PopulatePaymentSources()
    PopulatePaymentSourceCombo()
    PopulatePensionFundList(mobjCompany.PKCompany)
    PopulateGLCodeCombo(mobjCompany.PKCompany)
    PopulateControls()
    Exit Sub

ErrLabel:

    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance." & cstrFunctionName
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Sub

  End Sub
  ''' <summary>
  ''' Fills cboBeneficiary with "(None)" (ID -1) as item 0, then every beneficiary flagged for
  ''' pensions, so index 0 always means no beneficiary.
  ''' </summary>
  Private Function PopulateBeneficiaryCombo() As Boolean

    Dim lobjCurrentBeneficiary As VELRERIX.clsBeneficiary
    Dim lobjCursor As Cursor

    On Error GoTo ErrLabel

    lobjCursor = Cursor.Current
    Cursor.Current = Cursors.WaitCursor

    mcolBeneficiarys = New VELRERIX.clsBeneficiarys

    With cboBeneficiary
      .Items.Clear()
      .Items.Add(New DataItem(-1, "(None)"))
      If gobjVELRERIX.TorteTecSelectEntities("Beneficiary", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, mcolBeneficiarys, , clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then
        For Each lobjCurrentBeneficiary In mcolBeneficiarys.CollectionObj
          If lobjCurrentBeneficiary.Pensions Then
            .Items.Add(New DataItem(lobjCurrentBeneficiary.PKBeneficiary, lobjCurrentBeneficiary.Beneficiary))
          End If
        Next lobjCurrentBeneficiary
      End If
    End With

    PopulateBeneficiaryCombo = True

    Cursor.Current = lobjCursor
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance.PopulateBeneficiaryCombo"
      End If
      .Raise(.Number, .Source, .Description)
    End With

  End Function

  ''' <summary>
  ''' Replaces mcolAEGroups with the AE groups of the form's company. The return value is the
  ''' select result.
  ''' </summary>
  Private Function PopulateAEGroups() As Boolean

    On Error GoTo ErrLabel

    mcolAEGroups = New VELRERIX.clsAEGroups
    PopulateAEGroups = gobjVELRERIX.TorteTecSelectEntityByFK("AEGroup", "Company", mobjCompany.PKCompany, mcolAEGroups, "")
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance.PopulateAEGroups"
      End If
      .Raise(.Number, .Source, .Description)
    End With

  End Function

  ''' <summary>
  ''' Fills cboAEGroup from mcolAEGroups with each group's key and name.
  ''' </summary>
  Private Function PopulateAEGroupCombo() As Boolean

    Dim lobjAEGroup As VELRERIX.clsAEGroup

    On Error GoTo ErrLabel

    With cboAEGroup
      .Items.Clear()
      For Each lobjAEGroup In mcolAEGroups.CollectionObj
        .Items.Add(New DataItem(lobjAEGroup.PKAEGroup, lobjAEGroup.AEGroup))
      Next lobjAEGroup
    End With

    PopulateAEGroupCombo = True
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance.PopulateAEGroupCombo"
      End If
      .Raise(.Number, .Source, .Description)
    End With

  End Function

  ''' <summary>
  ''' Replaces mcolPaymentSources with the payment sources of the form's company. The return value
  ''' is the select result.
  ''' </summary>
  Private Function PopulatePaymentSources() As Boolean

    On Error GoTo ErrLabel

    mcolPaymentSources = New VELRERIX.clsPaymentSources
    PopulatePaymentSources = gobjVELRERIX.TorteTecSelectEntityByFK("PaymentSource", "Company", mobjCompany.PKCompany, mcolPaymentSources, "")
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance.PopulatePaymentSources"
      End If
      .Raise(.Number, .Source, .Description)
    End With

  End Function

  ''' <summary>
  ''' Fills cboPaymentSource from mcolPaymentSources with each source's key and name.
  ''' </summary>
  Private Function PopulatePaymentSourceCombo() As Boolean

    Dim lobjPaymentSource As VELRERIX.clsPaymentSource

    On Error GoTo ErrLabel

    With cboPaymentSource
      .Items.Clear()
      For Each lobjPaymentSource In mcolPaymentSources.CollectionObj
        .Items.Add(New DataItem(lobjPaymentSource.PKPaymentSource, lobjPaymentSource.PaymentSource))
      Next lobjPaymentSource
    End With

    PopulatePaymentSourceCombo = True
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance.PopulatePaymentSourceCombo"
      End If
      .Raise(.Number, .Source, .Description)
    End With

  End Function

  ''' <summary>
  ''' Fills cboEmployeeReferenceTypeForComms with the reference types a pension provider API takes
  ''' (the value is the enum number).
  ''' </summary>
  Private Function PopulateEmployeeReferenceTypeForComms() As Boolean

    Dim lobjComboBox As New NORMEVEX.clsComboBox

    lobjComboBox.cboControl = cboEmployeeReferenceTypeForComms
    PopulateEmployeeReferenceTypeForComms = lobjComboBox.PopulateEmployeeReferenceTypeForComms(lobjComboBox)

  End Function

  ''' <summary>
  ''' Qualifying earnings as pensionable pay applies to a qualifying scheme only.
  ''' </summary>
  Private Sub EnableQualEarnControls()

    chkQualEarnAsPenPay.Enabled = chkQualifyingScheme.Checked

  End Sub

  Private Sub PopulateCompanyListFaster()

    'Purpose : This function will populate the company list.
    '          Only those companys that can be viewed by the
    '          logged in user will be displayed.

    Dim blnOK As Boolean

    'MH20190521 BUG 14512 - it is possible that the comapny is terminated but the user still wants to see it in the
    'the list so we should work this out where users can see terminated companies still
    Dim objCompanys As clsCompanys
    Dim objCompanyListItem As DataItem
    Dim lngSelectedIndex As Integer
    Dim p As Integer
    Dim strClientNumber As String
    Dim strCompanyName As String
    Dim strDetails As String
    Dim strDateTerminated As String
    Dim strSpecialNotes As String
    Dim lngPKCompany As Integer
    Dim strCompanyListItem As String
    Dim objCursor As Cursor

    On Error GoTo ErrLabel

    objCursor = Cursor.Current
    Cursor.Current = Cursors.AppStarting

    'get company list in Recordset format
    mrstCompanys = New Recordset
    blnOK = ReturnCompaniesUserCanViewFaster(mrstCompanys, False)

    lngSelectedIndex = -1
    p = 0

    With Me.lstCompany
      .Items.Clear()

      ' BOF and EOF both true means no rows, so the list stays empty.
      If Not (mrstCompanys.BOF And mrstCompanys.EOF) Then
        mrstCompanys.MoveFirst()

        lngPKCompany = mrstCompanys.Fields("lngPKCompany").Value

        ' Each record adds exactly one item, so p stays equal to that item's list index.
        Do While Not mrstCompanys.EOF
          strClientNumber = mrstCompanys.Fields("strClientNumber").Value
          strCompanyName = mrstCompanys.Fields("strCompanyName").Value

          'MH20010117
          If gobjGlobalData.CompanyClientCode Then
            If Len(strClientNumber) > 0 Then
              .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strClientNumber))
            Else
              .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyName))
            End If
          Else
            If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
              If Len(strClientNumber) > 0 Then
                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strClientNumber & " " & strCompanyName))
              Else
                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyName))
              End If
            Else
              If Len(strCompanyName) > 0 Then
                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyName & " " & strClientNumber))
              Else
                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strClientNumber))
              End If
            End If
          End If

          If mrstCompanys.Fields("lngPKCompany").Value = gobjGlobalData.CurrentCompany.PKCompany Then
            lngSelectedIndex = p
          End If

          mrstCompanys.MoveNext()
          p = p + 1
        Loop
      End If

      If .Items.Count > 0 Then
        ' If the global current company is not among the companies this user can view, the first
        ' entry is selected.
        If lngSelectedIndex = -1 Then
          'if the users default company is not in the list of
          'current companies then select the first item
          .SelectedIndex = 0
          lngSelectedIndex = 0
        Else
          .SelectedIndex = lngSelectedIndex
        End If
      End If

    End With

    If mrstCompanys.RecordCount > 0 Then
      objCompanyListItem = CType(lstCompany.Items(lngSelectedIndex), DataItem)
      lngPKCompany = CInt(objCompanyListItem.ID)
      objCompanys = New clsCompanys
      ' mobjCompany changes only when the select succeeds; otherwise it keeps its earlier value.
      ' Item is 1-based.
      If gobjVELRERIX.TorteTecSelectEntity("Company", lngPKCompany, objCompanys) Then
        mobjCompany = objCompanys.Item(1)
      End If
    End If
    Cursor.Current = objCursor

    Exit Sub

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance." & "PopulateCompanyListFaster"
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Sub

  End Sub
  Private Sub PopulateCompanyList()

    Dim objCompany As clsCompany
    Dim blnOK As Boolean
    Dim strCompanyListItem As String
    Dim objCursor As Cursor

    On Error GoTo ErrLabel
    objCursor = Cursor.Current
    Cursor.Current = Cursors.WaitCursor

    ' mcolCompanys must already exist. This version always selects the first company, not the
    ' current one.
    mcolCompanys.Clear()
    blnOK = ReturnCompaniesUserCanView(mcolCompanys)

    With lstCompany
      .Items.Clear()

      For Each objCompany In mcolCompanys.CollectionObj
        'MH20010117
        If gobjGlobalData.CompanyClientCode And Len(objCompany.ClientNumber) > 0 Then
          .Items.Add(New DataItem(objCompany.PKCompany, objCompany.ClientNumber))
        Else
          .Items.Add(New DataItem(objCompany.PKCompany, objCompany.CompanyName))
        End If
      Next objCompany

      If .Items.Count > 0 Then
        .SelectedIndex = 0
      End If

    End With 'lstCompany

    If mcolCompanys.Count > 0 Then
      mobjCompany = mcolCompanys.Item(1)
    End If

    Cursor.Current = objCursor
    Exit Sub

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance." & "PopulateCompanyList"
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Sub


  End Sub
  Private Function PopulatePensionFundList(vlngPKCompany As Integer) As Boolean

    Dim objPensionFund As clsPensionFund
    Dim blnOK As Boolean
    Dim lngIndex As Integer
    Dim objLstBox As ListBox
    Dim objCursor As Cursor

    On Error GoTo ErrLabel
    objCursor = Cursor.Current
    Cursor.Current = Cursors.WaitCursor

    ' The collection is reloaded from scratch, so funds left from the previous company do not
    ' remain.
    mcolPensionFunds.Clear()
    blnOK = gobjVELRERIX.TorteTecSelectPensionFundsForCompany(vlngPKCompany, mcolPensionFunds)

    lstPensionFund.Items.Clear()
    ' If the select fails, the list stays empty and mobjPensionFund keeps its earlier value.
    If blnOK Then
      objLstBox = lstPensionFund
      For Each objPensionFund In mcolPensionFunds.CollectionObj
        ' Funds with status 1 are left out of the list.
        If objPensionFund.enmPensionSchemeStatus <> qgPensionSchemeStatusEnum.qgPensionSchemeSTATUSClosed Then
          objLstBox.Items.Add(New DataItem(objPensionFund.PKPensionFund, objPensionFund.PensionFundName))
        End If
      Next objPensionFund
      ' They leave the collection too, so list row n stays collection item n + 1, which every
      ' lookup by the list index relies on.
      For lngIndex = mcolPensionFunds.Count To 1 Step -1
        If mcolPensionFunds.Item(lngIndex).enmPensionSchemeStatus = qgPensionSchemeStatusEnum.qgPensionSchemeSTATUSClosed Then mcolPensionFunds.Remove(lngIndex)
      Next lngIndex

      If objLstBox.Items.Count > 0 Then
        ' After a save, the earlier selection index is restored once and then the flag is reset.
        ' mlngCurrentPensionFund must be below the item count.
        If mblnRecordUpdated Then
          objLstBox.SelectedIndex = mlngCurrentPensionFund
          mblnRecordUpdated = False
        Else
          objLstBox.SelectedIndex = 0
        End If
      End If
      objLstBox = Nothing

      If mcolPensionFunds.Count > 0 Then
        mobjPensionFund = mcolPensionFunds.Item(1)
      End If

    End If

    Cursor.Current = objCursor
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance." & "PopulatePensionFundList"
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function

  End Function
  Private Function PopulateGLCodeCombo(vlngPKCompany As Integer) As Boolean

    Dim objGeneralLedger As clsGeneralLedger
    Dim blnOK As Boolean
    Dim objCboBox As ComboBox
    Dim objCursor As Cursor

    On Error GoTo ErrLabel
    objCursor = Cursor.Current
    Cursor.Current = Cursors.WaitCursor

    mcolGeneralLedgers.Clear()
    blnOK = gobjVELRERIX.TorteTecSelectGLCodesForCompany(vlngPKCompany, mcolGeneralLedgers)

    If mcolGeneralLedgers.Count > 0 Then
      objCboBox = cboGLCode
      objCboBox.Items.Clear()
      For Each objGeneralLedger In mcolGeneralLedgers.CollectionObj
        ' A blank GL code is shown as "(None)" but keeps its own PKGeneralLedger, so choosing it
        ' still points at that ledger row.
        If objGeneralLedger.GLCode = "" Then
          objCboBox.Items.Add(New DataItem(objGeneralLedger.PKGeneralLedger, "(None)"))
        Else
          objCboBox.Items.Add(New DataItem(objGeneralLedger.PKGeneralLedger, objGeneralLedger.GLCode))
        End If
      Next objGeneralLedger
      objCboBox = Nothing
    Else
      cboGLCode.Items.Clear()
    End If

    Cursor.Current = objCursor
    objGeneralLedger = Nothing
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmPensionMaintenance." & "PopulateGLCodeCombo"
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function

  End Function
  Private Function PopulateGeneralLedgerListView(ByVal vlngPKCompany As Integer) As Boolean

    'MH20060427 This is not used in this version of the product.

    'MH20010629
    Dim blnOK As Boolean

    PopulateGeneralLedgerListView = blnOK

  End Function

  Private Sub PopulateCurrentCompany(vlngListIndex As Integer)

    Dim objCompany As clsCompany
    Dim blnOK As Boolean
    Dim strCompanyDetails As String
    Dim objCompanyListItem As DataItem
    Dim strPayrollYearEndMonth As String
    Dim strPayrollYearEndDay As String
    Dim intLastDateOfTheYear As Integer
    Dim lngPKCompany As Integer
    Dim objCompanys As clsCompanys
    Dim objUserCompanys As clsUserCompanys

    'used to fix bug connected to mobjCompany PKCompany and gobjGlobaldata.CurrentCompany.PKCompany MH20020308
    'not matching!!!
    Dim objUserCompany As clsUserCompany
    Dim objCursor As Cursor
    Dim blnPopulatingForm As Boolean

    ' Populated is held False while the lists are rebuilt and set back to its earlier value at the
    ' end.
    blnPopulatingForm = Me.Populated
    Me.Populated = False

    blnOK = False

    ' vlngListIndex must be a valid index in lstCompany.
    objCompanyListItem = CType(lstCompany.Items(vlngListIndex), DataItem)
    objCompanys = New clsCompanys
    blnOK = gobjVELRERIX.TorteTecSelectEntity("Company", objCompanyListItem.ID, objCompanys)

    If blnOK Then
      mobjCompany = objCompanys.Item(1)
      ' The global current company moves to the chosen company.
      gobjGlobalData.CurrentCompany.PKCompany = mobjCompany.PKCompany
      'MH20020204
      mlngPKCompany = mobjCompany.PKCompany
    End If

    '********** FILL GLCODE COMBO. *************

    PopulateGLCodeCombo(mobjCompany.PKCompany)
    PopulateBeneficiaryCombo()
    ' A NEST beneficiary gets the reference "EMP" only when the box is blank, so an existing
    ' reference is never overwritten.
    If Me.cboBeneficiary.Text.ToUpper.Contains("NEST") And Me.txtPensionSchemeReference.Text = "" Then
      Me.txtPensionSchemeReference.Text = "EMP"
    End If
    PopulatePensionFundList(mobjCompany.PKCompany)
    PopulateControls()

    objUserCompanys = New clsUserCompanys
    ' This uses mlngPKCompany, which changes only when the company select above succeeds.
    gobjVELRERIX.TorteTecSelectUserCompanysForCompany(mlngPKCompany, objUserCompanys)
    For Each objUserCompany In objUserCompanys.CollectionObj
      ' The first record for the logged-in user wins. If there is none, CurrentUserCompany keeps
      ' its earlier value.
      If objUserCompany.FKUser = gobjGlobalData.CurrentUser.PKUser Then
        gobjGlobalData.CurrentUserCompany = objUserCompany
        Exit For
      End If
    Next objUserCompany

    'MH20010117
    Me.Populated = blnPopulatingForm

    ' Loading a company is not counted as an unsaved edit.
    Me.Dirty = False 'auto-enrolment section. Changed.

  End Sub

End Class
