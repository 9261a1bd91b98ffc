' Loads the bank sort-code lookup into the bank combo, selects the employee's bank, and validates
' the payment, pension and auto-enrolment entries of the employee changes form before saving.
' RefreshLUBanks drives the bank path: PopulateLUBanks reloads the shared mcolLUBanks collection,
' PopulateLUBanksCombo copies it into cboBankSortCode, and the bank account's FKLUBank picks the
' matching item. PensionFormValidation and AEPensionFormValidation check the scheme combos and AE
' fields, then copy validated control values into records in mcolEmployeePensionFunds, appending a
' blank record when none was populated, and finally prune records through
' RemoveNoneEmployeePensions. The mblnMainPensionPopulated, mblnAdditionalPensionPopulated and
' mblnAEPensionPopulated flags are tested before each insert, so once set they stop further blank
' records being added for that pension. Every method re-raises errors tagged with its own name.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VELRERIX
Imports TelreNia1718.clsVacationSchemes
Imports NORSAVEL.modGeneric
Imports BRASAVEL
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modMain
Imports NORSAVEL.modEnums
Imports NORSAVEL.modConstants
Imports NORSAVEL.frmEmployeeChanges
Imports NORSAVEL.modLookUps
Imports NORSAVEL.clsFundLine
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills cboBankSortCode from mcolLUBanks, so PopulateLUBanks must have run first; each item
    ''' stores the bank's primary key as a string ID with the sort code as its text, and
    ''' RefreshLUBanks matches that ID against the account's FKLUBank.
    ''' </summary>
    Private Sub PopulateLUBanksCombo()

        On Error GoTo ErrHandler

        Dim objLUBank As VELRERIX.clsLUBank
        ' Saved so the cursor shown before the load is put back once the combo is filled.
        Dim lngCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With cboBankSortCode
            ' Cleared first so a refresh replaces the list rather than appending a second copy of
            ' every bank.
            .Items.Clear()
            For Each objLUBank In mcolLUBanks.CollectionObj
                .Items.Add(New DataItem(CStr(objLUBank.PKLUBank), objLUBank.BankSortCode))
            Next
        End With

        System.Windows.Forms.Cursor.Current = lngCursor

        Exit Sub

ErrHandler:
        ' Errors still carrying the generic "NORSAVEL" source get the form and method name
        ' instead, so the caller can see where they began; a source already set deeper down is
        ' left as it is, and the error is always re-raised.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateLUBanksCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Replaces mcolLUBanks with a fresh collection and fills it from the LUBank entities through
    ''' TorteTecSelectEntities; the Boolean that call returns becomes the result, and RefreshLUBanks
    ''' only rebuilds the combo when it is True.
    ''' </summary>
    Private Function PopulateLUBanks() As Boolean

        On Error GoTo ErrHandler

        Dim objLink As VB.Collection
        Dim objLinkProperty As VB.Collection
        Dim objLUBank As VELRERIX.clsLUBank
        Dim lngCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        mcolLUBanks = Nothing
        ' A new collection each time means banks from an earlier load are dropped before the
        ' select adds its rows.
        mcolLUBanks = New clsLUBanks

        objLinkProperty = New VB.Collection
        ' "strBankSortCode" is the property list handed to the select together with the ascending
        ' sort-order value.
        objLinkProperty.Add("strBankSortCode")

        objLink = New VB.Collection
        objLUBank = New VELRERIX.clsLUBank
        objLink.Add(objLUBank.BankSortCode)

        PopulateLUBanks = gobjVELRERIX.TorteTecSelectEntities("LUBank", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionType, mcolLUBanks, objLinkProperty, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderAscending)

        System.Windows.Forms.Cursor.Current = lngCursor

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateLUBanks"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Returns False, shows a message and moves the user to the reference field when the chosen
    ''' payment method needs a reference number and the field is blank; every other case, including
    ''' a blank method, returns True.
    ''' </summary>
    Private Function PaymentMethodHasRefNo() As Boolean
        On Error GoTo ErrHandler

        'set default return value to true i.e ok
        PaymentMethodHasRefNo = True

        ' Searched with InStr, so a method matches wherever its text appears in the string:
        ' "FAXPAY" is found at position 17, a value above 0.
        Dim strCurrentRelevantPayMethods As String = "AUTOPAY|TELEPAY|FAXPAY|PAY FLOW"
        Dim strCurrentPayMethod As String

        ' Trimmed and upper-cased so letter case and stray spaces in the combo text do not affect
        ' the match.
        strCurrentPayMethod = Trim(UCase(cboPayMethod.Text))

        If strCurrentPayMethod <> "" And InStr(1, strCurrentRelevantPayMethods, strCurrentPayMethod) > 0 And Trim(txtAutopayNumber.Text) = "" Then
            'Payment method has a reference number but none has been entered
            PaymentMethodHasRefNo = False

            DisplayValidationMessage("A Reference number must be entered for this payment method")

            ' Index 3 is the bank tab; switching to it first lets the focus call land on a visible
            ' field.
            tabEmployee.SelectedIndex = 3 'Bank tab
            txtAutopayNumber.Focus()
        End If

        Exit Function

ErrHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PaymentMethodHasRefNo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reloads the bank lookup, refills the combo and reselects the bank of the form's bank
    ''' account, loading an account when none is held yet; it returns True whether or not the lookup
    ''' load succeeded, and errors are raised rather than returned as False.
    ''' </summary>
    Public Function RefreshLUBanks() As Boolean
        On Error GoTo ErrHandler

        If PopulateLUBanks() = True Then
            Call PopulateLUBanksCombo()

            ' With no account held, all BankAccount entities are selected with the same select
            ' call used for banks, and the first item of that collection becomes mobjBankAccount.
            If mobjBankAccount Is Nothing Then
                Dim objBankAccounts As clsBankAccounts
                Dim objLink As VB.Collection
                Dim objLinkProperty As VB.Collection
                Dim objBankAccount As VELRERIX.clsBankAccount
                Dim intPositionInCollection As Integer
                objLinkProperty = New VB.Collection
                objLinkProperty.Add("lngPKBankAccount")

                objLink = New VB.Collection
                objBankAccount = New VELRERIX.clsBankAccount
                objLink.Add(objBankAccount.PKBankAccount)

                objBankAccounts = New clsBankAccounts

                If gobjVELRERIX.TorteTecSelectEntities("BankAccount", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionType, objBankAccounts, objLinkProperty, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderAscending) = True Then

                    IdentifyBankAccountRecord("", objBankAccounts, intPositionInCollection)

                    mobjBankAccount = objBankAccounts.Item(1)

                End If

            End If

            If Not mobjBankAccount Is Nothing Then
                ' The bank name and branch labels are filled from mcolLUBanks only when the
                ' account's FKLUBank was found among the combo items; otherwise they keep their
                ' previous text.
                cboBankSortCode.SelectedIndex = GetListIndexFromItemDataCbo(cboBankSortCode, mobjBankAccount.FKLUBank)

                If cboBankSortCode.SelectedIndex <> -1 Then

                    Call PopulateLabelsforLUBank(cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)

                End If
            End If

        End If

        ' Returning here keeps normal execution from running on into the error handler below.
        Return True

ErrHandler:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.RefreshLUBanks"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' Checks the main and additional scheme combos against each other, then validates and copies
    ''' the pension controls into mcolEmployeePensionFunds: existing non-AE records are updated in
    ''' place, and a new record is added for a main or additional pension not yet populated. It
    ''' returns False at the first failed check or validation and True otherwise.
    ''' </summary>
    Private Function PensionFormValidation() As Boolean

        On Error GoTo ErrHandler

        Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim strWarningString As String
        Dim boolExistingAERecood As Boolean

        PensionFormValidation = True

        'first ensure that both an additional and a main pension have not been entered
        Select Case LeftString(cboSchemeType(0).Text, 1)
            Case "H", "I"

                If Not (LeftString(cboSchemeType(1).Text, 1) = "H") Xor Not (LeftString(cboSchemeType(1).Text, 1) = "I") Xor (cboSchemeType(1).Text <> "(None)") Then
                    strWarningString = "Additional pension must be of type H or I"
                    DisplayWarningMessage(strWarningString)

                    Return False
                End If
        End Select

        Select Case LeftString(cboSchemeType(1).Text, 1)
            ' An additional scheme of type F or G cannot stand alone and needs a main pension
            ' chosen in cboSchemeType(0).
            Case "F", "G"
                If cboSchemeType(0).Text = "(None)" Then

                    strWarningString = "Pension type " & cboSchemeType(1).Text & " must have a main pension"
                    DisplayWarningMessage(strWarningString)

                    Return False

                End If

        End Select

        'Before saving frmEmployeeChanges details we need to validate the pension fund details
        For Each objEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
            ' Only records with AEPension False are handled here, and an existing main record is
            ' only updated once mblnMainPensionPopulated is already True.
            If objEmployeePensionFund.MainPension = True And mblnMainPensionPopulated = True And objEmployeePensionFund.AEPension = False Then

                ' Set before the validate and populate calls that follow, which here update an
                ' existing record.
                ModificationModePension = qgModificationModeEnum.qgModificationModeUpdate
                If ValidatePensionControls(True, boolExistingAERecood, False) = True Then
                    Call PopulatePensionFundCollection(True, objEmployeePensionFund, False)

                Else
                    Return False
                End If
            End If
            If objEmployeePensionFund.MainPension = False And mblnAdditionalPensionPopulated = True And objEmployeePensionFund.AEPension = False Then

                ModificationModePension = qgModificationModeEnum.qgModificationModeUpdate
                If ValidatePensionControls(False, boolExistingAERecood, False) = True Then
                    Call PopulatePensionFundCollection(False, objEmployeePensionFund, False)

                Else
                    Return False
                End If
            End If
        Next

        ' With no main record populated yet, the controls are validated; a blank record is
        ' appended and filled only when boolExistingAERecood is False after validation, and the
        ' flag is set only if populating succeeds.
        If mblnMainPensionPopulated = False Then

            If ValidatePensionControls(True, boolExistingAERecood, False) = True Then

                If boolExistingAERecood = False Then

                    ModificationModePension = qgModificationModeEnum.qgModificationModeInsert
                    'Add a blank clsEmployeePensionFund to the collection
                    mcolEmployeePensionFunds.Add("")
                    ' Count is the index of the record just appended, so the last item is the new
                    ' blank one.
                    If PopulatePensionFundCollection(True, mcolEmployeePensionFunds.Item(mcolEmployeePensionFunds.Count), False) = True Then
                        mblnMainPensionPopulated = True
                    End If
                End If
            Else
                Return False
            End If
        End If

        ' Same insert path as for the main pension, with False selecting the additional pension's
        ' controls.
        If mblnAdditionalPensionPopulated = False Then

            If ValidatePensionControls(False, boolExistingAERecood, False) = True Then

                If boolExistingAERecood = False Then
                    ModificationModePension = qgModificationModeEnum.qgModificationModeInsert
                    'Add a blank clsEmployeePensionFund to the collection
                    mcolEmployeePensionFunds.Add("")
                    If PopulatePensionFundCollection(False, mcolEmployeePensionFunds.Item(mcolEmployeePensionFunds.Count), False) = True Then
                        mblnAdditionalPensionPopulated = True
                    End If
                End If
            Else
                Return False
            End If
        End If

        'Remove clsEmployeePensionFund record if a record has been added to the collection in error
        Call RemoveNoneEmployeePensions(mcolEmployeePensionFunds, mcolDeletedPensionPK)


        ' Reaching here returns the True set at the start.
        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PensionFormValidation"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Validates the auto-enrolment section: the required fund, fields that need a fund, the
    ''' opt-in, opt-out and end dates, and minimum contributions for the default AE scheme, then
    ''' updates or adds the AE record in mcolEmployeePensionFunds. Some failures return False at
    ''' once, while the contribution and date checks set boolResult and let later checks still run,
    ''' so several messages can appear in one pass.
    ''' </summary>
    Private Function AEPensionFormValidation() As Boolean
        Dim boolResult As Boolean
        Dim strWarning As String
        Dim boolAEEmployeePercentageChecked As Boolean
        Dim boolAEEmployerPercentageChecked As Boolean
        Dim intEmployeeValue As Double
        Dim intEmployerValue As Double
        Dim boolExistingAERecood As Boolean
        Dim lngMinEmployer As Double
        Dim lngMinTotal As Double
        Dim boolOpen As Boolean
        Dim boolNicReinvest As Boolean

        'Defaults
        boolResult = True
        boolNicReinvest = False
        On Error GoTo ErrHandler
        'if no fund name and other AE data completed then exit function
        If cboAEFundName.SelectedIndex = -1 Then
            DisplayValidationMessage("You must select a Pension Fund Name.")
            cboAEFundName.SelectAll()
            Return False
        End If
        If chkSalaryExchange.Checked = True And cboAEFundName.Text = "(None)" Then
            strWarning = "if Salary Sacrifice is ticked you must select a pension fund"

            Call DisplayWarningMessage(strWarning)

            Return False
        End If
        'If NIC reinvestment is 0 then don't force a value
        If txtNICReinvestment.Text <> "" Then
            ' Only a numeric non-zero value forces a fund, so blank, zero or non-numeric text lets
            ' the fund stay "(None)".
            If IsNumericNet(Me.txtNICReinvestment.Text) Then
                If CDbl(txtNICReinvestment.Text) <> 0 Then boolNicReinvest = True
            End If
        End If
        If boolNicReinvest = True And cboAEFundName.Text = "(None)" Then
            strWarning = "if NIC Reinvestment has a value greater than zero must select a pension fund"

            Call DisplayWarningMessage(strWarning)

            Return False
        End If
        'If optin date greater than current tax year then display warning
        If IsDate(mecOptInReceived.Text) Then
            ' The tax-year check only shows information and never fails validation; dates not
            ' after the cutoff literal are skipped.
            If CDate(mecOptInReceived.Text) > #1/1/1901# Then
                If Not IsDateWithinTaxYear(mstrCurrentTaxYear, CDate(mecOptInReceived.Text)) Then
                    DisplayInformationMessage("Opt in date is not in this tax year.")
                End If
            End If
        End If
        If cboPostponementDate.SelectedIndex > -1 And cboAEFundName.Text = "(None)" Then
            strWarning = "if postponement date is selected you must select a pension fund"

            Call DisplayWarningMessage(strWarning)

            Return False
        End If
        'If opt out date is outside the Opt out window, display warning
        If mecOptOut.Text <> DateEmpty() Then
            Dim strOptOut As String = mecOptOut.Text
            ' The masked text is read as day in characters 1–2, month in 4–5 and year in the last
            ' 4, and is rebuilt as year, month, day joined by DateSeparator() before IsDate checks
            ' it.
            strOptOut = RightString(strOptOut, 4) & DateSeparator() & Mid(strOptOut, 4, 2) & DateSeparator() & LeftString(strOptOut, 2)
            If IsDate(strOptOut) Then
                Dim objAutoEnrolHistorys As clsAutoEnrolHistorys
                Dim objAutoEnrolHistory As Object
                objAutoEnrolHistorys = New clsAutoEnrolHistorys
                ' AutoEnrolHistory rows for the current employee are fetched by foreign key; each
                ' qualifying row opens a window ending two months after its TypeDate.
                If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objAutoEnrolHistorys, "") Then
                    Dim dateOpen As Date
                    Dim dateOptOut As Date
                    For Each objAutoEnrolHistory In objAutoEnrolHistorys.CollectionObj
                        ' Counts auto-enrolled and age-22 enrolments, and a pre-staging qualifying
                        ' scheme only when the employee has QualTransferToAE set.
                        If (objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.EmployeeAutoEnrolled Or
                            objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.EmployeeAutoEnrolledAge22) Or
                           ((objAutoEnrolHistory.AutoEnrolType = qgAutoEnrolment.EmpInQualifyingSchemePriorToStaging) And gobjGlobalData.CurrentEmployee.QualTransferToAE) Then

                            dateOpen = DateAdd(DateInterval.Month, 2, objAutoEnrolHistory.TypeDate)

                            dateOptOut = CDate(strOptOut)
                            ' Julian day numbers are compared, so an opt-out on the window's end
                            ' day or later shows the message: a TypeDate on the 10th gives a
                            ' window ending on the 10th two months on, and an opt-out that day is
                            ' not strictly before it. boolResult stays True, so this only warns.
                            If Not (CDate2Julian(dateOptOut) < CDate2Julian(dateOpen)) Then
                                DisplayValidationMessage("Opt Out Date entered appears to be outside of the Opt Out window. If this is the case then a Pension End Date should be entered instead and contributions made to the employee's pension will not be refunded.")
                                boolResult = True
                            End If

                        End If
                    Next
                End If

            End If
        End If

        ' boolAEEmployerPercentageChecked is True when the employer box is not ticked, and
        ' intEmployerValue then stays 0; both go to MinContribsMade as they stand. CDbl on
        ' non-numeric text raises an error, which the handler re-raises.
        If chkAEEmployeePercentage.Checked = True Then
            intEmployeeValue = CDbl(txtAEEmployeeValue.Text)
            boolAEEmployeePercentageChecked = True
        End If
        If chkAEEmployerPercentage.Checked = True Then
            intEmployerValue = CDbl(txtAEEmployerValue.Text)
        Else
            boolAEEmployerPercentageChecked = True
        End If

        ' The minimum contribution check runs only when the employee percentage box is ticked; the
        ' selected fund is reloaded by the ID stored on its combo item.
        If boolAEEmployeePercentageChecked = True Then
            Dim objLookup As DataItem
            Dim colPensionFunds As clsPensionFunds
            objLookup = cboAEFundName.Items(cboAEFundName.SelectedIndex)
            colPensionFunds = New clsPensionFunds
            If gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(objLookup.ID), colPensionFunds) Then
                If colPensionFunds.Item(1).NetPayArrangement = True Then
                    boolOpen = False
                Else
                    boolOpen = True
                End If
                ' Only a fund marked as default AE pension and not self-certified is checked, and
                ' only for an employee whose CalculationType is not 2.
                If colPensionFunds.Item(1).DefaultAEPension = True And gobjGlobalData.CurrentEmployee.CalculationType <> 2 And colPensionFunds.Item(1).SelfCertified = False Then

                    Dim operationdirection As GalneRen.AutoEnrolment.Enums.PensionCalculationOperation
                    operationdirection = ReturnPensionCalculationOperation(colPensionFunds.Item(1))

                    ' The message shows lngMinEmployer and lngMinTotal as they stand after this
                    ' call. A shortfall is accepted for employees already in the EmployeeEnrolled
                    ' category; for others boolResult becomes False without stopping the remaining
                    ' checks.
                    If MinContribsMade(intEmployeeValue, intEmployerValue, Today, operationdirection, boolAEEmployerPercentageChecked, lngMinEmployer, lngMinTotal) = False Then
                        If gobjGlobalData.CurrentEmployee.AECategory = qgAutoEnrolment.EmployeeEnrolled Then
                            boolResult = True
                        Else
                            DisplayInformationMessage(txtForenames.Text & " " & txtSurname.Text & " auto-enrolment scheme has insufficient minimum contributions: " & vbNewLine & "Minimum Employer: " & lngMinEmployer & "% " & vbNewLine & "Minimum Total Contribution: " & lngMinTotal & "% ")
                            boolResult = False
                        End If

                    End If
                End If
            End If
        End If

        ' Each AE record is updated from the AE controls; a failed validation returns False at
        ' once, and a success sets mblnAEPensionPopulated so the insert path below is skipped.
        For Each objEmployeePensionFund As VELRERIX.clsEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
            If objEmployeePensionFund.AEPension Then

                ModificationModeAEPension = qgModificationModeEnum.qgModificationModeUpdate
                If ValidatePensionControls(False, boolExistingAERecood, True) = True Then
                    Call PopulatePensionFundCollection(True, objEmployeePensionFund, True)
                    mblnAEPensionPopulated = True
                Else
                    Return False
                End If
            End If
        Next

        ' Each date check below combines its result with boolResult, so an earlier failure is
        ' kept.
        If mecOptInReceived.Text <> DateEmpty() Then
            Dim strOptIn As String = mecOptInReceived.Text
            strOptIn = RightString(strOptIn, 4) & DateSeparator() & Mid(strOptIn, 4, 2) & DateSeparator() & LeftString(strOptIn, 2)
            If Not IsDate(strOptIn) Then
                DisplayValidationMessage("Invalid Opt in Date")
                Call SelectMaskedEditText(mecOptInReceived, 0)
                boolResult = False
            Else
                boolResult = IsOptInBeforeLastOptOutOrEnd(strOptIn) And boolResult
            End If
        End If

        If mecPensionEndDate.Text <> DateEmpty() Then
            Dim strEndDate As String = mecPensionEndDate.Text
            strEndDate = RightString(strEndDate, 4) & DateSeparator() & Mid(strEndDate, 4, 2) & DateSeparator() & LeftString(strEndDate, 2)
            If Not IsDate(strEndDate) Then
                DisplayValidationMessage("Invalid Pension End Date")
                Call SelectMaskedEditText(mecPensionEndDate, 0)
                boolResult = False
            Else
                boolResult = IsDateBeforeLastEnrolment(strEndDate, "Pension End date ") And boolResult
            End If
        End If

        If mecOptOut.Text <> DateEmpty() Then
            Dim strOptOut As String = mecOptOut.Text
            strOptOut = RightString(strOptOut, 4) & DateSeparator() & Mid(strOptOut, 4, 2) & DateSeparator() & LeftString(strOptOut, 2)
            If Not IsDate(strOptOut) Then
                DisplayValidationMessage("Invalid Opt Out Date")
                Call SelectMaskedEditText(mecOptOut, 0)
                boolResult = False
            Else
                boolResult = IsDateBeforeLastEnrolment(strOptOut, "Opt Out date ") And boolResult
            End If

        End If

        ' When no AE record was updated above, the AE controls are validated, and a blank record
        ' is appended and filled unless boolExistingAERecood is True after validation.
        If mblnAEPensionPopulated = False Then

            If ValidatePensionControls(False, boolExistingAERecood, True) = True Then

                If boolExistingAERecood = False Then
                    ModificationModeAEPension = qgModificationModeEnum.qgModificationModeInsert
                    mcolEmployeePensionFunds.Add("")
                    If PopulatePensionFundCollection(False, mcolEmployeePensionFunds.Item(mcolEmployeePensionFunds.Count), True) = True Then
                        mblnAEPensionPopulated = True
                    End If
                End If
            Else
                Return False
            End If
        End If

        'Remove clsEmployeePensionFund record if a record has been added to the collection in error
        Call RemoveNoneEmployeePensions(mcolEmployeePensionFunds, mcolDeletedPensionPK)

        ' True only if no check above cleared boolResult.
        AEPensionFormValidation = boolResult
        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.AEPensionFormValidation"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


End Class
