' Handles the employee form's buttons for deleting a pay-rate row, saving an attachment order
' (AEO), saving pension settings, opening P45/P46/pro-rata/brought-forward dialogs and moving
' between tab pages. Edits go into the form's in-memory collections (mcolPayHistorys,
' mcolDeletedPayHistorys, mcolEmployeeAEOs) and the shared employee in gobjGlobalData. Some steps
' write straight to the store through gobjVELRERIX. After each save or delete, the list views and
' the "current" panels are rebuilt from those collections, and the Dirty flags are set. Most
' handlers send errors to a PROC_ERR label that labels the error source with the handler and shows
' it through DisplayErrorMessage.
Imports VELRERIX
Imports NORSAVELDAL
Imports NORMEVEX
Imports BRASAVEL
Imports GalneRen1718
Imports BackupAndRestore1718

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

#Region "Private Variables"
#End Region

#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Deletes the selected pay-rate row from mcolPayHistorys. Its stored key is queued in
    ''' mcolDeletedPayHistorys. Depending on the employee's LastPayStatus, it then either moves the
    ''' last pay's week/month counters on or recomputes the start pay week/month.
    ''' </summary>
    Private Sub cmdDeleteRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteRate.Click
        'amended code to remove next tax year duplication
        On Error GoTo PROC_ERR

        Dim colPays As clsPays
        Dim objpay As VELRERIX.clsPay
        Dim lngpay As Long
        Dim lngPayFrequency As Long
        Dim strPayFrequency As String = ""
        Dim lngNewPay As Long
        Dim blnResult As Boolean

        ' A list with a single row is refused outright, so the employee always keeps at least one
        ' pay history.
        If lvwPayHistory.Items.Count = 1 Then
            Call DisplayValidationMessage("You can not delete the current pay history.")
        Else
            ' A row carrying an image is the current pay history. The image is read from the
            ' selected row.
            If lvwPayHistory.SelectedItems.Count > 0 AndAlso lvwPayHistory.SelectedItems.Item(0).ImageKey <> "" Then
                Call DisplayValidationMessage("You can not delete the current pay history.")
            Else
                ' Exit Sub leaves before PROC_ERR, so a missing selection only shows the message.
                If lvwPayHistory.SelectedItems.Count = 0 Then
                    Call DisplayValidationMessage("You must select a pay rate record to delete")
                    Exit Sub
                End If
                Dim strMsg As String = "Are you sure you want Delete this Record?"
                Dim response As Integer
                ' Only a Yes answer continues; No leaves every collection and the store untouched.
                response = MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                If response = MsgBoxResult.Yes Then
                    If lvwPayHistory.Items.Count = 1 Then
                        Call DisplayValidationMessage("There must always be at least one Pay History Record.")

                    Else

                        Dim lngIndex As Integer
                        Dim lngPayIndex As Integer

                        ' mcolPayHistorys is 1-based, so list row 0 maps to item 1. This relies on
                        ' the list view rows being in the same order as the collection.
                        lngIndex = lvwPayHistory.SelectedItems.Item(0).Index + 1
                        ' The audit text is built before Remove, because it reads the values of
                        ' the item at lngIndex, and that item is gone afterwards.
                        blnResult = InsertAuditRecord(CInt(gobjGlobalData.CurrentCompany.PKCompany), CInt(gobjGlobalData.CurrentEmployee.PKEmployee), "*** Delete Pay Rate record with Pay Rate :" & CStr(mcolPayHistorys.Item(lngIndex).PayRate) & " Salary : " & CStr(mcolPayHistorys.Item(lngIndex).Salary) & " Pay Date : " & CStr(mcolPayHistorys.Item(lngIndex).StartDate) & " Standard Hours : " & CStr(mcolPayHistorys.Item(lngIndex).StdHours) & " Pay Frequency : " & mcolPayHistorys(lngIndex).FKPayFrequency & " - Company: " & gobjGlobalData.CurrentCompany.CompanyName & " - Employee: " & gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname, "", "", gobjGlobalData.CurrentUser.UserName, False)

                        'get variant index
                        lngPayIndex = CInt(lvwPayHistory.SelectedItems.Item(0).Tag)
                        ' A Tag of -1 is skipped, so only rows carrying another key are queued in
                        ' mcolDeletedPayHistorys.
                        If lngPayIndex <> -1 Then
                            Call mcolDeletedPayHistorys.Add(lngPayIndex)

                        End If

                        'delete the pay history record
                        Call mcolPayHistorys.Remove(lngIndex)

                        ' With one record left, the employee's pay frequency is taken from that
                        ' record and saved at once. A Sent portal status becomes SendAndUpdate;
                        ' other statuses are left as they are.
                        If mcolPayHistorys.Count = 1 Then
                            gobjGlobalData.CurrentEmployee.FKLUPayFrequency = mcolPayHistorys(1).FKPayFrequency
                            If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                            blnResult = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                        End If

                        'update list view : finally
                        Call PopulatePayHistoryListView()

                        ' The list view is rebuilt first, and then the edit line, the current pay
                        ' panel and the button states are reset to match the shrunk collection.
                        Call ClearEditLinePayRate()
                        'update payhistory
                        Call PopulateCurrentPayHistory()
                        Call EnableListViewButtons()

                        ' Only the no-pay and first-pay-in-progress statuses do more work; any
                        ' other status goes straight to the dirty flags.
                        Select Case gobjGlobalData.CurrentEmployee.LastPayStatus

                            Case modEnums.qgPayStatus.qgLastPayStatusNoPay
                                Dim colPayFreq As New clsLUPayFrequencys
                                ' Looks up the employee's frequency record by FKLUPayFrequency and
                                ' reads the name of the first item. The step below runs only when
                                ' that name equals the combo text.
                                blnResult = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency), colPayFreq)
                                strPayFrequency = colPayFreq(1).PayFrequency
                                If strPayFrequency = cboPayFrequency.Text Then
                                    'get all pays.
                                    colPays = New clsPays
                                    blnResult = gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), colPays)
                                    If colPays.Count > 0 Then
                                        'get last pay.
                                        objpay = frmMain.GetLatestPayPeriodObject(colPays)
                                        'get number of month for pay frequency
                                        lngPayFrequency = ReturnPayFrequency(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), "")
                                        ' Maps the value from ReturnPayFrequency to a step: 2
                                        ' gives 1, 3 gives 2, 4 gives 4, and anything else gives
                                        ' 1. For example, a value of 3 with a latest PayWM of 10
                                        ' sets LastPayWM to 12.
                                        Select Case lngPayFrequency
                                            Case 2
                                                lngNewPay = 1
                                            Case 3
                                                lngNewPay = 2
                                            Case 4
                                                lngNewPay = 4
                                            Case Else
                                                lngNewPay = 1
                                        End Select
                                        gobjGlobalData.CurrentEmployee.LastPayWM = objpay.PayWM + lngNewPay
                                        gobjGlobalData.CurrentEmployee.LastTaxWM = objpay.TaxWM + lngNewPay
                                        ' The latest pay takes the employee's frequency, and the
                                        ' form field mlngPKCurrentPayFreq follows it. Employee is
                                        ' saved before Pay.
                                        objpay.FKLUPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
                                        mlngPKCurrentPayFreq = CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)

                                        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                        blnResult = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                                        blnResult = gobjVELRERIX.TorteTecUpdateEntity("Pay", objpay)
                                    End If

                                End If

                            Case modEnums.qgPayStatus.qgLastPayStatusFirstPayInProgress
                                ' The test ignores case: "Weekly" or "Four Weekly" give the week
                                ' label, and anything without WEEK, such as "Monthly", gives the
                                ' month label.
                                If InStr(1, UCase(cboPayFrequency.Text), "WEEK") > 0 Then
                                    lblStartPayWeekMonth.Text = "Start at Pay Week"
                                Else
                                    lblStartPayWeekMonth.Text = "Start at Pay Month"
                                End If

                                ' The start pay week/month is recomputed only when the date joined
                                ' parses and lies in mstrCurrentTaxYear; otherwise txtStartPayWM
                                ' keeps its text.
                                If IsDate(mecDateJoined.Text) Then
                                    If IsDateWithinTaxYear(mstrCurrentTaxYear, CDate(Me.mecDateJoined.Text)) = True Then
                                        'UPGRADE_WARNING: Couldn't resolve default property of object GetStartPayWM(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                        txtStartPayWM.Text = GetStartPayWM(CDate(mecDateJoined.Text), gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
                                        'Cheque Book Ordering
                                        If Not (mobjEmployee Is Nothing) Then
                                            ' CLng converts the text GetStartPayWM just wrote, and
                                            ' it is stored only when mobjEmployee is set.
                                            mobjEmployee.StartPayWM = CLng(txtStartPayWM.Text)
                                        End If
                                    End If
                                End If
                        End Select

                        ' The pay-rate edit counts as finished, while the form as a whole stays
                        ' unsaved.
                        Me.DirtyPayRate = False
                        Me.Dirty = True
                    End If
                End If
            End If
        End If

        Exit Sub

PROC_ERR:
        ' Only errors whose source is "NORSAVEL" (in any case) are relabelled with this handler's
        ' name. Errors from other components keep their own source.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.cmdDeleteRate_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdEfileP451_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEfileP451.Click
        On Error GoTo PROC_ERR

        ' FBIType is set on the shared global data before either dialog opens, and the branch on
        ' RTIEnabled picks which modal form is shown.
        gobjGlobalData.FBIType = qgFBIType.qgFBIP451
        If gobjGlobalData.CurrentCompany.RTIEnabled = True Then
            With New frmP45Print
                .ShowDialog()
            End With
        Else
            With New frmEFile
                .ShowDialog()
            End With
        End If

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.cmdEfileP451_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdefileP453_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdefileP453.Click
        On Error GoTo PROC_ERR

        Call EfileP453()

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.cmdefileP453_Click"
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdefileP46_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdefileP46.Click
        On Error GoTo PROC_ERR

        Call EfileP46Selection()

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.cmdefileP46_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdEmployeeBF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEmployeeBF.Click
        On Error GoTo PROC_ERR

        ' If EmployeeBF raises an error, control jumps to PROC_ERR and the brought-forward check
        ' below is skipped.
        Call EmployeeBF()


        'check if unlock recently broughtforward data record
        Dim objUnlockBFs As New clsEmployeeBFs
        ' When brought-forward records are found for the employee, the start pay week/month box is
        ' emptied.
        If gobjVELRERIX.TorteTecSelectEmployeeBFs(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objUnlockBFs) = True Then
            txtStartPayWM.Text = ""
        End If


        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.cmdEmployeeBF_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdGeneralMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGeneralMoveNext.Enter
        ' Runs when focus enters the button (for example by tabbing), not on a click, and moves to
        ' the next tab page.
        tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1

    End Sub

    Private Sub cmdP45Check_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdP45Check.Click
        Dim blnResponse As Boolean

        On Error GoTo PROC_ERR

        Call P45Check(blnResponse)

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.cmdP45Check_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdPayHistory_Click()
        On Error GoTo PROC_ERR

        ' The dialog is modal, so this handler waits until it closes.
        With New frmPayHistory
            .ShowDialog()
        End With

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.cmdAddBank_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdPayMethodMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPayMethodMoveNext.Enter
        tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1

    End Sub

    Private Sub cmdPayRateMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPayRateMoveNext.Enter
        tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1
    End Sub

    Private Sub cmdPensionMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPensionMoveNext.Enter
        tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1

    End Sub

    Private Sub cmdPersonalMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPersonalMoveNext.Enter
        tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1

    End Sub

    Private Sub cmdProRata_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProRata.Click

        On Error GoTo PROC_ERR
        With New frmProRata
            .ShowDialog()
        End With


        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.cmdProRata_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Saves the AEO edit fields, either as a new item in mcolEmployeeAEOs or over the selected
    ''' one, but only after ValidateAEOs returns True. It then rebuilds the AEO list and current
    ''' panel and re-enables controls for the chosen order type.
    ''' </summary>
    Private Sub cmdSaveAEO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAEO.Click
        On Error GoTo PROC_ERR

        Dim objDataItem As DataItem
        Dim lngIndex As Integer
        Dim objNewAEO As VELRERIX.clsEmployeeAEO
        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim objAEO As VELRERIX.clsEmployeeAEO

        If ValidateAEOs() = True Then
            If ModificationModeAEO = qgModificationModeEnum.qgModificationModeInsert Then   'add new AEO
                If Me.cboOrderType.SelectedIndex >= 0 Then
                    ' Add("") returns the new collection item, which is filled in through
                    ' objEmployeeAEO. PKEmployeeAEO and FKEmployee start at -1.
                    objNewAEO = mcolEmployeeAEOs.Add("")
                    objEmployeeAEO = objNewAEO
                    objEmployeeAEO.PKEmployeeAEO = -1

                    If Me.cboOrderType.SelectedIndex >= 0 Then
                        objDataItem = CType(Me.cboOrderType.Items.Item(Me.cboOrderType.SelectedIndex), DataItem)
                        objEmployeeAEO.FKLUAEO = CInt(objDataItem.ID)
                    Else
                        objEmployeeAEO.FKLUAEO = -1
                    End If

                    objEmployeeAEO.FKEmployee = -1
                    objEmployeeAEO.ProtectedEarnings = CDbl(Me.txtProtectedEarnings.Text)
                    objEmployeeAEO.AEOReferenceNumber = Me.txtReference.Text 'AEO ref
                    objEmployeeAEO.AOEIssuingBodyReference = txtAOEIssuingBodyReference.Text
                    objEmployeeAEO.Value = 0
                    objEmployeeAEO.LoanAmount = CDbl(Me.txtAEOStartingAmount.Text)  'starting amount
                    ' CDbl raises on non-numeric text, which lands in PROC_ERR after the item has
                    ' already been added to the collection.
                    objEmployeeAEO.LoanDeduction = CDbl(Me.txtAEOAmount.Text)   'this month deduction

                    'BF loan deduction
                    If txtAEOBalance.Text <> "" Then
                        ' The brought-forward deduction is starting amount minus balance: a start
                        ' of 500 and a balance of 350 gives BFLoanDeduction 150 and BFLoanAmount
                        ' 350.
                        objEmployeeAEO.BFLoanDeduction = (CDbl(txtAEOStartingAmount.Text) - CDbl(txtAEOBalance.Text))
                        objEmployeeAEO.BFLoanAmount = CDbl(Me.txtAEOBalance.Text)
                    Else
                        ' The warning is skipped for the three listed order types. The order is
                        ' saved either way, with both brought-forward figures at zero.
                        If (cboOrderType.Text <> "DEO 2012 - Child Maintenance Payments") And (cboOrderType.Text <> "DEO 1993 or 2003 - Deduction from Earnings Order") And (cboOrderType.Text <> "DEA - Fixed Value") Then
                            Call DisplayWarningMessage("No balance has been entered.")
                        End If
                        objEmployeeAEO.BFLoanDeduction = 0
                        objEmployeeAEO.BFLoanAmount = 0
                    End If

                    ' An empty masked date maps to AEODateNotDefined. RBStartDate below uses
                    ' DateNotDefined instead.
                    If Me.mecDateofIssue.Text = DateEmpty() Then
                        objEmployeeAEO.AEODateOfIssue = AEODateNotDefined()
                    Else
                        objEmployeeAEO.AEODateOfIssue = CDate(Me.mecDateofIssue.Text)
                    End If

                    If Me.mecAEODateReceived.Text = DateEmpty() Then
                        objEmployeeAEO.AEODateReceived = AEODateNotDefined()
                    Else
                        objEmployeeAEO.AEODateReceived = CDate(Me.mecAEODateReceived.Text)
                    End If

                    If Me.mecAEOStartDate.Text = DateEmpty() Then
                        objEmployeeAEO.RBStartDate = DateNotDefined()
                    Else
                        objEmployeeAEO.RBStartDate = CDate(Me.mecAEOStartDate.Text)
                    End If

                    If Me.mecFinishDate.Text = DateEmpty() Then
                        objEmployeeAEO.FinishDate = AEODateNotDefined()
                    Else
                        objEmployeeAEO.FinishDate = CDate(Me.mecFinishDate.Text)
                    End If

                    'add apply admin charge flag
                    If Me.chkApplyAdminCharge.CheckState = System.Windows.Forms.CheckState.Checked Then
                        objEmployeeAEO.AEOApplyAdminCharge = True
                    Else
                        objEmployeeAEO.AEOApplyAdminCharge = False
                    End If

                    If Me.chkCAOEARequired.CheckState = System.Windows.Forms.CheckState.Checked Then
                        objEmployeeAEO.CAOEARequired = True
                    Else
                        objEmployeeAEO.CAOEARequired = False
                    End If
                    ' Only the local reference is cleared; the filled item stays in
                    ' mcolEmployeeAEOs.
                    objEmployeeAEO = Nothing
                Else
                    Call DisplayValidationMessage("An AEO must be selected")
                End If

            Else    'update AEO
                ' With no row selected, the update falls back to the first AEO (index 1).
                If Me.lvwAEO.SelectedItems.Count > 0 Then
                    lngIndex = Me.lvwAEO.SelectedItems.Item(0).Index + 1
                Else
                    lngIndex = 1
                End If

                objAEO = mcolEmployeeAEOs.Item(lngIndex)
                With objAEO
                    objDataItem = CType(Me.cboOrderType.Items.Item(Me.cboOrderType.SelectedIndex), DataItem)
                    .FKLUAEO = CInt(objDataItem.ID)
                    .ProtectedEarnings = CDbl(Me.txtProtectedEarnings.Text)
                    .AEOReferenceNumber = Me.txtReference.Text 'AEO ref
                    .AOEIssuingBodyReference = txtAOEIssuingBodyReference.Text
                    .Value = 0
                    .LoanAmount = CDbl(Me.txtAEOStartingAmount.Text)    'starting amount
                    .LoanDeduction = CDbl(Me.txtAEOAmount.Text) 'this month deduction

                    'BFLoanDeduction
                    If (Trim(txtAEOBalance.Text) <> "") And ((cboOrderType.Text <> "DEO 1993 or 2003 - Deduction from Earnings Order") And (cboOrderType.Text <> "DEO 2012 - Child Maintenance Payments")) Then
                        .BFLoanDeduction = (CDbl(txtAEOStartingAmount.Text) - CDbl(txtAEOBalance.Text))
                        .BFLoanAmount = CDbl(Me.txtAEOBalance.Text)

                        ' Unlike the insert path, here a balance of exactly 0 also triggers the
                        ' warning, and "DEA - Fixed Value" is not exempt.
                        If (cboOrderType.Text <> "DEO 1993 or 2003 - Deduction from Earnings Order") And (cboOrderType.Text <> "DEO 2012 - Child Maintenance Payments") And CDbl(Me.txtAEOBalance.Text) = 0 Then
                            Call DisplayWarningMessage("No balance has been entered.")
                        End If
                    Else
                        If (cboOrderType.Text <> "DEO 1993 or 2003 - Deduction from Earnings Order") And (cboOrderType.Text <> "DEO 2012 - Child Maintenance Payments") Then
                            Call DisplayWarningMessage("No balance has been entered.")
                        End If
                    End If

                    ' This overwrites the value set above. With a balance entered it equals that
                    ' balance (500 - (500 - 350) = 350); otherwise it comes from the kept
                    ' BFLoanDeduction.
                    .BFLoanAmount = .LoanAmount - .BFLoanDeduction

                    If Me.mecDateofIssue.Text = DateEmpty() Then
                        .AEODateOfIssue = AEODateNotDefined()
                    Else
                        .AEODateOfIssue = CDate(Me.mecDateofIssue.Text)
                    End If

                    If Me.mecAEODateReceived.Text = DateEmpty() Then
                        .AEODateReceived = AEODateNotDefined()
                    Else
                        .AEODateReceived = CDate(Me.mecAEODateReceived.Text)
                    End If

                    If Me.mecAEOStartDate.Text = DateEmpty() Then
                        .RBStartDate = DateNotDefined()
                    Else
                        .RBStartDate = CDate(Me.mecAEOStartDate.Text)
                    End If

                    If Me.mecFinishDate.Text = DateEmpty() Then
                        .FinishDate = AEODateNotDefined()
                    Else
                        .FinishDate = CDate(Me.mecFinishDate.Text)
                    End If

                    If Me.chkApplyAdminCharge.CheckState = System.Windows.Forms.CheckState.Checked Then
                        .AEOApplyAdminCharge = True
                    Else
                        .AEOApplyAdminCharge = False
                    End If

                    If Me.chkCAOEARequired.CheckState = System.Windows.Forms.CheckState.Checked Then
                        .CAOEARequired = True
                    Else
                        .CAOEARequired = False
                    End If
                End With
            End If
            ' The list view and current-AEO panel are rebuilt from the collection before DirtyAEO
            ' is cleared and the controls are re-enabled.
            Call PopulateAEOListView()
            Call PopulateCurrentAEO()
            Me.DirtyAEO = False
            Call EnableListViewButtons()


            Call EnableControls(qgFormStateEnum.qgFormStateModification)
            ' CBool of CheckState gives False for Unchecked and True for Checked or Indeterminate.
            Call EnableAEOControlsByOrderType(cboOrderType.Text, CBool(chkPaymentFinished.CheckState))
        End If


        ' These lines run whether or not validation passed, so the form is marked dirty even when
        ' nothing was saved.
        If lvwAEO.Enabled Then lvwAEO.Focus()
        Me.Dirty = True
        Me.DirtyPayRelatedData = True
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.cmdSaveAEO_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdSavePension_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSavePension.Click
        On Error GoTo PROC_ERR

        ' When validation passes, later saves of the pension use update mode, and the next tab's
        ' move button becomes reachable.
        If PensionFormValidation() = True Then

            Me.ModificationModePension = qgModificationModeEnum.qgModificationModeUpdate
            Me.DirtyPension = False
            Me.cmdAdditionMoveNext.TabStop = True
            Me.cmdAdditionMoveNext.Enabled = True
            Call EnableControls(qgFormStateEnum.qgFormStateModification)

        End If

        ' As with AEOs, the form and pay-related data are marked dirty even when validation fails.
        Me.Dirty = True
        Me.DirtyPayRelatedData = True

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.cmdSavePension_Click"
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdTaxCreditMoveNext_GotFocus()
        ' Moves to the next tab page when the button gains focus.
        tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1

    End Sub


End Class
