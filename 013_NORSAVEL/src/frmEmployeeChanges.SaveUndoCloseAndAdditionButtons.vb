' Validates and saves the employee being edited on this form, and handles the undo, close and
' additions-list buttons. Saving runs in stages: a chain of field checks that warn about every
' problem at once, a second gate of control and address checks, then a payment-method check, and
' only then the save through ModificationActions. After a save that makes the employee a leaver,
' the code removes auto-enrolment pension funds, shows a P45 or e-file dialog, and for deceased
' employees may write an NI exemption straight to the database. The addition buttons edit
' mcolEmployeeAdditions and record the keys of deleted stored rows in mcolDeletedAdditions, then
' redraw lvwAddition from the collection. The handlers share the form's Dirty flags,
' ModificationMode, mobjEmployee and gobjGlobalData.CurrentEmployee.
Imports ADODB
Imports VELRERIX
Imports BRASAVEL
Imports TelreNia1718
Imports DORVAVO
Imports DORVAVO.AuditTrailDescriptions
Imports DORVAVO.Datasets.Standard
Imports GalneRen1718.Datasets
Imports GalneRen1718.Standard.DataConversion


Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Every check below runs even after one has failed, so the user sees a warning for each
    ''' missing field in a single pass. A failed check clears both blnValidateMessage and
    ''' blnValidate, and blnValidateMessage decides whether the second gate runs.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim blnNewEmployee As Boolean
        Dim blnLeftYear As Boolean
        Dim blnMonthlyPays As Boolean
        Dim blnPrevLeaveDateWithinTaxYear As Boolean
        Dim blnValidate As Boolean = True
        Dim blnValidateMessage As Boolean
        Dim blnLUNICodeSelected As Boolean
        Dim blnAddresses As Boolean
        Dim blnDateLeftWithinYear As Boolean
        Dim blnGenerateEnabled As Boolean
        Dim blnEFileGenerationSuccess As Boolean
        Dim blnChangePayrollStatusToNonWorker As Boolean
        Dim blnLastPayAfterEffectiveDate As Boolean
        Dim strSenderId As String = ""
        Dim colFBIRegistrations As clsFBIRegistrations
        Dim colLUNICodes As clsLUNICodes
        Dim colPays As clsPays
        Dim dtLeavingPayPeriod As Date
        Dim intAddresses As Integer

        blnAddresses = True
        blnValidateMessage = True
        ' #1/1/1800# is the "no leaving pay found" value that the deceased-employee branch tests
        ' before comparing dates.
        dtLeavingPayPeriod = #1/1/1800#

        On Error GoTo ErrHandler

        ' Taken before the save runs, so the new-employee address check at the end uses the mode
        ' the form had when the button was pressed.
        blnNewEmployee = (ModificationMode = qgModificationModeEnum.qgModificationModeInsert)

        Call CheckForArithmeticCalc(txtPayRate, "")

        blnPrevLeaveDateWithinTaxYear = True
        ' A previous leave date that is a real date but falls outside mstrCurrentTaxYear zeroes
        ' the P11 tax and turns off the P45 check below, because blnPrevLeaveDateWithinTaxYear
        ' becomes False.
        If IsDate(mecPrevLeaveDate.Text) And mecPrevLeaveDate.Text <> DateEmpty() Then
            If IsDateWithinTaxYear(mstrCurrentTaxYear, CDate(mecPrevLeaveDate.Text)) = False Then
                blnPrevLeaveDateWithinTaxYear = False
                txtP11Tax.Text = "0.00"

            End If

        End If

        ' The P45 check runs only when previous-employment data was edited, has not already
        ' passed, shows gross pay above zero and left within the tax year. It is also skipped when
        ' week1/month1 is ticked.
        If DirtyPrevEmp = True And P45CheckPassed = False And txtP45GrossPay.Text > 0 And blnPrevLeaveDateWithinTaxYear Then


            If chkWM1.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                blnValidate = P45Check(blnValidateMessage)
            End If
        End If

        ' "  /  /" is the text of an empty masked date box, so any entered effective date requires
        ' a new tax code.
        If mecTaxCodeEffectiveDate.Text <> "  /  /" And txtNewTaxCode.Text.Length = 0 Then
            DisplayWarningMessage("You must enter a new tax code.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboPersonnelDatabaseName.SelectedIndex = -1 Then
            DisplayWarningMessage("Personnel DatabaseName not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        ' A join date is demanded only when the company both postpones new employees and allows
        ' workers to be assessed; the user is taken to tab 1 to enter it.
        If gobjGlobalData.CurrentCompany.PostponeNewEmployees And gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Then
            If mecDateJoined.Text = "  /  /" Then
                DisplayWarningMessage("A Join Date is required for this employee so that the" & vbNewLine &
                                      "Auto Enrolment Postponement End Date can be calculated." & vbNewLine & vbNewLine &
                                      "Please enter a Join Date now.")
                blnValidateMessage = False
                blnValidate = False
                tabEmployee.SelectedIndex = 1
            End If
        End If

        ' A missing auto-enrolment brought-forward date is first filled by
        ' PopulateBFAlreadyPayingIntoAEScheme, and the warning appears only when that returns
        ' False. This check is skipped while fraAEBF is disabled.
        If chkActiveAEPension.Checked = True And mecBFAlreadyPayingIntoAEScheme.Text = "  /  /" And fraAEBF.Enabled = True Then
            If PopulateBFAlreadyPayingIntoAEScheme() = False Then
                DisplayWarningMessage("An Auto Enrolment date for brought forwards must be entered.")
                blnValidateMessage = False
                blnValidate = False
                tabEmployee.SelectedIndex = 9
                mecBFAlreadyPayingIntoAEScheme.Select()
            End If
        End If

        If chkAlreadyInQualifyingScheme.Checked = True And mecBFAlreadyPayingIntoQualifyingScheme.Text = "  /  /" Then
            DisplayWarningMessage("A date qualifying scheme started for brought forwards must be entered.")
            blnValidateMessage = False
            blnValidate = False
            tabEmployee.SelectedIndex = 9
            mecBFAlreadyPayingIntoQualifyingScheme.Select()
        End If

        ' In each combo check, SelectedIndex -1 means nothing is selected; each check adds its own
        ' warning and fails the validation.
        If cboTitle.SelectedIndex = -1 Then
            DisplayWarningMessage("Title not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboDivision.SelectedIndex = -1 Then
            DisplayWarningMessage("Division not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboDepartment.SelectedIndex = -1 Then
            DisplayWarningMessage("Department not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboLocation.SelectedIndex = -1 Then
            DisplayWarningMessage("Location not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboDepartmentCosting1.SelectedIndex = -1 Then
            DisplayWarningMessage("Department Costing 1 not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboDepartmentCosting2.SelectedIndex = -1 Then
            DisplayWarningMessage("Department Costing 2 not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboDepartmentCosting3.SelectedIndex = -1 Then
            DisplayWarningMessage("Department Costing 3 not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboDepartmentCosting4.SelectedIndex = -1 Then
            DisplayWarningMessage("Department Costing 4 not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboDepartmentCosting5.SelectedIndex = -1 Then
            DisplayWarningMessage("Department Costing 5 not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboPayrollStatus.SelectedIndex = -1 Then
            DisplayWarningMessage("Payroll Status not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboNICodeLetter.SelectedIndex = -1 Then
            DisplayWarningMessage("NI Code Letter not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboWeeklyMonthly.SelectedIndex = -1 Then
            DisplayWarningMessage("Weekly Monthly on Pay History tab not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboLastPayPeriod.SelectedIndex = -1 Then
            DisplayWarningMessage("Last Pay Period not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboTaxDistrict.SelectedIndex = -1 Then
            DisplayWarningMessage("Tax District not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboPayMethod.SelectedIndex = -1 Then
            DisplayWarningMessage("Pay Method DatabaseName not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboBankSortCode.SelectedIndex = -1 Then
            DisplayWarningMessage("Bank Sort Code not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If cboCalculationType.SelectedIndex = -1 Then
            DisplayWarningMessage("Calculation Type not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If _cboFundName_0.SelectedIndex = -1 Then
            DisplayWarningMessage("Main Pension Fund not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If _cboSchemeType_0.SelectedIndex = -1 Then
            DisplayWarningMessage("Main Pension Scheme not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If _cboFundName_1.SelectedIndex = -1 Then
            DisplayWarningMessage("Additional Pension Fund not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        If _cboSchemeType_1.SelectedIndex = -1 Then
            DisplayWarningMessage("Additional Pension Scheme not populated.")
            blnValidateMessage = False
            blnValidate = False
        End If

        ' The original cursor is kept so that it can be restored before dialogs or messages at
        ' each exit: the password mismatch, the leaver branch, the pay method messages and the
        ' normal end.
        Dim eraseCurrentPointer As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' The second gate runs only if every check above passed. blnValidate is then rebuilt from
        ' ValidateStartPayWM, or set to True when that box is hidden.
        If ValidateControl("") And blnValidateMessage Then
            If txtStartPayWM.Visible = True Then
                blnValidate = ValidateStartPayWM()
            Else
                blnValidate = True
            End If

            ' A password mismatch leaves the handler at once, after restoring the cursor, so
            ' nothing is saved and the later steps are skipped.
            If txtRetypePassword.Text <> txtEmailPassword.Text Then
                blnValidate = False
                DisplayWarningMessage("Email Password Fields do not match.")
                Cursor.Current = eraseCurrentPointer
                Exit Sub
            End If

            If ValidateControl("cboNICodeLetter") = False Then
                blnValidate = False
            End If

            ' A foreign address needs both of the first two address lines filled; either one blank
            ' fails validation.
            If txtForiegnCountry.Text.Length > 0 And (_txtEmployeeAddress_0.Text = "" Or _txtEmployeeAddress_1.Text = "") Then
                DisplayValidationMessage("If Foreign Country entered then at least 2 address lines must be present.")
                blnValidate = False
            End If

            ' Single-letter forenames only produce advice and never block the save.
            If AnySingleCharInForenames(Trim(txtForenames.Text)) Then
                DisplayValidationMessage("Full forenames should be obtained and entered where possible.")
            End If


            'Copy across staff number to IRPR Number

            If txtStaffNumber.Text <> "" And txtIRPRNumber.Text = "" And gobjGlobalData.CurrentConfiguration.RenretroCouncil = True Then
                txtIRPRNumber.Text = txtStaffNumber.Text
            End If

            ' A new employee with no IRPR number reuses the one on mobjEmployee when it is not
            ' blank, otherwise gets an 8-character string from GenerateRandomString.
            If txtIRPRNumber.Text = "" And ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then

                If mobjEmployee IsNot Nothing Then
                    If mobjEmployee.IRPRNumber.Trim.Length > 0 Then
                        txtIRPRNumber.Text = mobjEmployee.IRPRNumber
                    Else
                        txtIRPRNumber.Text = GenerateRandomString(8, True)
                    End If
                Else
                    txtIRPRNumber.Text = GenerateRandomString(8, True)
                End If
            End If
        Else
            ' A failed first stage skips the second gate entirely and forces the save off.
            blnValidate = False
        End If

        ' The payment method is checked only once everything else has passed.
        If blnValidate Then
            blnValidate = ValidatePaymentMethod()
        End If

        If blnValidate And blnAddresses Then
            ' Leaver status is read before ModificationActions performs the save, and it decides
            ' whether the leaver steps below run.
            blnLeftYear = HasEmployeeJustBecomeALeaver()

            Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)

            If blnLeftYear Then
                Call CheckLastSSPDate()
                SetEmployeePensionFundToNoneForLeaver()
                Cursor.Current = eraseCurrentPointer

                ' The collection is 1-based, so Item(1) is the first current FBIRegistration; its
                ' SenderId is read only when the select returns True.
                colFBIRegistrations = New clsFBIRegistrations

                If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionCurrent, colFBIRegistrations, Nothing, 0) Then
                    strSenderId = colFBIRegistrations.Item(1).SenderId
                End If

                ' The leaving dialog appears only when a leave date is entered and the employee is
                ' neither casual nor a subcontractor. RTI companies get frmP45Print and others
                ' frmEFile, shown modally and disposed afterwards.
                If mecDateLeft.Text <> DateEmpty() And gobjGlobalData.CurrentEmployee.CasualWorker = False And
                chkCasual.Checked = False And gobjGlobalData.CurrentEmployee.Subcontractor = False Then
                    If gobjGlobalData.CurrentCompany.RTIEnabled Then
                        Dim frm As New frmP45Print
                        frm.ShowDialog()
                        frm.Dispose()
                        frm = Nothing
                    Else
                        Dim frm As New frmEFile
                        frm.ShowDialog()
                        frm.Dispose()
                        frm = Nothing
                    End If

                End If

                ' For a deceased employee, the leaving pay is the last pay if its PayStatus is 3,
                ' otherwise the one before it if that has status 3. Only the last two pays are
                ' examined: statuses ending 3,1 give the second-last PayDate, and statuses ending
                ' 1,1 leave the date unset.
                If cboPayrollStatus.Text = "Deceased" Then
                    colPays = New clsPays

                    If gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), colPays) Then
                        If colPays.Count > 0 Then
                            If colPays.Item(colPays.Count).PayStatus = 3 Then
                                dtLeavingPayPeriod = colPays.Item(colPays.Count).PayDate
                            Else
                                If colPays.Count > 1 Then
                                    If colPays.Item(colPays.Count - 1).PayStatus = 3 Then
                                        dtLeavingPayPeriod = colPays.Item(colPays.Count - 1).PayDate
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If dtLeavingPayPeriod <> #1/1/1800# Then
                        ' Dates are compared as CDate2Julian values. A leaving pay dated after a
                        ' set leave date switches the employee to NI letter X.
                        blnLastPayAfterEffectiveDate = (CDate2Julian(dtLeavingPayPeriod) > CDate2Julian(gobjGlobalData.CurrentEmployee.LeaveDate))

                        If blnLastPayAfterEffectiveDate = True And gobjGlobalData.CurrentEmployee.LeaveDate <> #1/1/1800# Then
                            cboNICodeLetter.Text = "X - Exempt from National Insurance"
                            ' The change is written straight to the database below rather than
                            ' through the form's save, so the form is marked clean.
                            Dirty = False

                            colLUNICodes = New clsLUNICodes

                            blnValidate = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionCurrent, colLUNICodes, False, False)

                            Dim parcelLUNICode As VELRERIX.clsLUNICode
                            ' The key of the lookup row whose description matches the X text
                            ' becomes FKLUNICode; if no row matches, the existing key is kept.
                            For Each parcelLUNICode In colLUNICodes.CollectionObj
                                If parcelLUNICode.NICode = "X - Exempt from National Insurance" Then
                                    gobjGlobalData.CurrentEmployee.FKLUNICode = parcelLUNICode.PKLUNICode
                                    Exit For
                                End If
                            Next

                            ' An employee still flagged SendAndCreate for the portal is switched
                            ' to SendAndUpdate before the direct update.
                            If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate Then
                                gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                            End If

                            blnValidate = gobjVELRERIX.TorteTecUpdateEntity("Employee", CObj(gobjGlobalData.CurrentEmployee))

                            ' Keeps the form's employee object in step with the record just
                            ' written.
                            mobjEmployee = gobjGlobalData.CurrentEmployee
                        End If
                    End If
                End If

            End If

            ' Pay method messages are shown once per change, and the flag is then cleared so a
            ' later save does not repeat them.
            If PayMethodChanged Then
                Cursor.Current = eraseCurrentPointer

                PayMethodMessages()

                PayMethodChanged = False
            End If

            ' The export runs after every save that passed validation, whether or not the employee
            ' left.
            blnGenerateEnabled = False
            ExportVPData(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), blnGenerateEnabled)

            Call ShowProRataControls()
        End If

        If blnNewEmployee Then
            intAddresses = 0

            If _txtEmployeeAddress_0.Text.Length > 0 Then
                intAddresses = 1
            End If
            If _txtEmployeeAddress_1.Text.Length > 0 Then
                intAddresses += 1
            End If
            If _txtEmployeeAddress_2.Text.Length > 0 Then
                intAddresses += 1
            End If
            If _txtEmployeeAddress_3.Text.Length > 0 Then
                intAddresses += 1
            End If

            If mecDateJoined.Text <> "  /  /" Then
                ' Without a stored employee object, the typed join date and the subcontractor box
                ' are tested; otherwise the stored JoinDate and Subcontractor are used.
                ' DisplayP46Selection is reached only in that second case, when the address rule
                ' passes.
                If mobjEmployee Is Nothing Then
                    ' The first four characters of the tax year string are passed as the year to
                    ' test the join date against.
                    If gobjGlobalData.CurrentCompany.RTIEnabled And IsDateWithinTaxYear(gobjGlobalData.TaxYear.Substring(0, 4), CDate(mecDateJoined.Text)) And chkSubcontractor.Checked = False And intAddresses < 2 Then
                        DisplayWarningMessage("2 address lines must be entered for this employee.")
                        tabEmployee.SelectedIndex = 1
                    End If
                Else
                    If gobjGlobalData.CurrentCompany.RTIEnabled And IsDateWithinTaxYear(gobjGlobalData.TaxYear.Substring(0, 4), mobjEmployee.JoinDate) And mobjEmployee.Subcontractor = False And intAddresses < 2 Then
                        DisplayWarningMessage("2 address lines must be entered for this employee.")
                        tabEmployee.SelectedIndex = 1
                    Else
                        DisplayP46Selection()
                    End If
                End If
            End If
        End If


        ' Clears the inserting flag whatever the outcome of validation, so the next save starts
        ' from normal state.
        mblnInserting = False
        Cursor.Current = eraseCurrentPointer

        Exit Sub

' A Source of "NORSAVEL" in any case is replaced with this handler's name before the error is
' shown, so the message points at this handler.
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdSave_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Removes auto-enrolment pension fund rows for a leaver. This happens only when the employee
    ''' has no active AE pension and GetRowsByFKEmployee reports auto-enrol history; each row that
    ''' GetEmployeeAEPension returns is then deleted by its key. Exceptions are shown and not
    ''' rethrown, so the calling save continues.
    ''' </summary>
    Private Sub SetEmployeePensionFundToNoneForLeaver()
        Dim objEmployeePensionFund As BRASAVEL.clsEmployeePensionFund
        Dim dstEmployeeAEPension As DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable

        Dim lngLoop As Integer
        Dim oAutoEnrolHistory As BRASAVEL.clsAutoEnrolHistory
        Dim tblAutoEnrolHistory As dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable

        objEmployeePensionFund = New BRASAVEL.clsEmployeePensionFund
        dstEmployeeAEPension = New DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable
        oAutoEnrolHistory = New BRASAVEL.clsAutoEnrolHistory
        tblAutoEnrolHistory = New dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable

        Try
            If gobjGlobalData.CurrentEmployee.ActiveAEPension = False And oAutoEnrolHistory.GetRowsByFKEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), tblAutoEnrolHistory) Then
                If objEmployeePensionFund.GetEmployeeAEPension(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), dstEmployeeAEPension) Then
                    For lngLoop = 0 To dstEmployeeAEPension.Rows.Count - 1
                        objEmployeePensionFund.DeleteEmployeePensionFundRow(dstEmployeeAEPension(lngLoop).lngPKEmployeePensionFund)
                    Next
                End If
            End If

        Catch exc As Exception
            gobjMessage.DisplayExceptionError(exc)

        End Try

    End Sub

    ''' <summary>
    ''' Undo is handled entirely by ModificationActions; this handler only relabels and shows any
    ''' error it raises.
    ''' </summary>
    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo ErrorHandler

        Call ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

        Exit Sub

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdUndo_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Closing is handled entirely by ModificationActions; errors are relabelled and shown like the
    ''' other handlers.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo ErrorHandler

        Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdClose_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Prepares the edit line for a new addition. The company's employee recordset is fetched only
    ''' when none is cached yet.
    ''' </summary>
    Private Sub cmdAddNewAddition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNewAddition.Click

        Dim blnSelected As Boolean

        On Error GoTo ErrorHandler

        mblnEmployeeLockedMessage = False

        ModificationModeAddition = qgModificationModeEnum.qgModificationModeInsert

        If mrstEmployeesForCompanys Is Nothing Then
            blnSelected = gobjVELRERIX.TALMEVIKSelectEmployeesForCompanyRst(mlngPKCompany, gobjGlobalData.CurrentUser.QPayMode, mrstEmployeesForCompanys, 0)
        End If

        ' In update mode with no employees for the company and no listed additions, the form falls
        ' back to insert mode and drops every cached employee object and child collection before
        ' re-enabling the addition controls.
        If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate And mrstEmployeesForCompanys.RecordCount = 0 And lvwAddition.Items.Count = 0 Then
            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
            mobjBankAccount = Nothing
            mobjEmployee = Nothing
            mobjEmployeeBF = Nothing
            Call mcolEmployeeAdditions.Clear()
            Call mcolEmployeeBFNIs.Clear()
            Call mcolEmployeeDeductions.Clear()
            Call mcolEmployeePensionFunds.Clear()
            Call mcolTaxCredits.Clear()
            Call mcolEmployeeAEOs.Clear()
            Call EnableAdditionControls(qgFormStateEnum.qgFormStateModification)
        End If

        ' The description combo is cleared before being refilled, so company addition types are
        ' not listed twice.
        Call cboAdditionDescription.Items.Clear()
        Call PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgEntityCompanyEmployeeAdditionType, mlngPKCompany, cboAdditionDescription)
        Call ClearEditLineAddition()

        ' Both the addition edit line and the whole form are marked as changed, so the user is
        ' prompted to save.
        DirtyAddition = True
        Dirty = True

        cboAdditionDescription.Focus()

        Exit Sub

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdAddNewAddition_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Deletes the selected addition, or the first one when nothing is selected. mblnDelete stays
    ''' True from the start of the delete until the list has been redrawn and its buttons reset.
    ''' </summary>
    Private Sub cmdDeleteAddition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteAddition.Click

        Dim lngListViewItemPK As Integer
        Dim lngListViewItemNo As Integer

        On Error GoTo ErrorHandler

        If lvwAddition.Items.Count > 0 Then
            mblnDelete = True

            If lvwAddition.SelectedItems.Count > 0 Then
                ' The list index is 0-based and mcolEmployeeAdditions is 1-based, so the first
                ' list row maps to item 1.
                lngListViewItemNo = lvwAddition.SelectedItems.Item(0).Index + 1
                lngListViewItemPK = CType(lvwAddition.SelectedItems.Item(0).SubItems(1).Tag, Integer)
            Else
                lngListViewItemNo = 1
                lngListViewItemPK = CType(lvwAddition.Items(0).SubItems(1).Tag, Integer)
            End If

            ' A key of -1 in the second column's Tag marks a row not yet saved, so only stored
            ' rows are queued in mcolDeletedAdditions for removal.
            If lngListViewItemPK <> -1 Then
                Call mcolDeletedAdditions.Add(lngListViewItemPK)
            End If
            Call mcolEmployeeAdditions.Remove(lngListViewItemNo)

            Call PopulateAdditionListView()
            ' Populated is held False only while the edit line is cleared, and set back True
            ' before the current addition is reloaded.
            Populated = False
            Call ClearEditLineAddition()
            Populated = True
            Call PopulateCurrentAddition()

            DirtyAddition = False
            ' A delete leaves no pending edit on the line, but it does change pay-related data and
            ' the form as a whole.
            DirtyPayRelatedData = True

            Call EnableListViewButtons()

            mblnDelete = False

            Dirty = True
        Else
            DisplayWarningMessage("There are no items to delete.")
        End If

        Exit Sub

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdDeleteAddition_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Discards edits on the addition line, either by reloading the current addition or, with no
    ''' additions left, by clearing the line for fresh entry. The form still stays marked as
    ''' changed.
    ''' </summary>
    Private Sub cmdUndoAddition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoAddition.Click

        On Error GoTo ErrorHandler

        If mcolEmployeeAdditions.Count > 0 Then
            Call PopulateCurrentAddition()
        Else
            Call ClearEditLineAddition()
            cboAdditionDescription.Focus()
        End If
        DirtyAddition = False
        Call EnableListViewButtons()
        Call lvwAddition.Focus()
        Dirty = True

        Exit Sub

' Unlike the other handlers, this one re-raises the error with the relabelled source instead of
' showing it here.
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdUndoAddition_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

End Class
