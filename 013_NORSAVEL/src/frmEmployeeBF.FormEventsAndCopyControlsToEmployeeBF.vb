' Sub-handlers of the brought-forward employee form unlock its fields, warn before discarding
' unsaved edits and copy the on-screen figures into the brought-forward business objects.
' cmdUnlock_Click enables the fields after the user confirms, and the Level, sort and option
' handlers set the Dirty flag. frmEmployeeBF_FormClosing reads Dirty, may release the employee
' record lock, and reloads the main tree when ChangesSaved is set. The two Copy functions turn
' blank text boxes into zero and CDbl every other value. Every handler renames a "NORSAVEL" error
' source to its own method name, then either displays the error or raises it again to the caller.
Option Strict Off
Option Explicit On
Partial Friend Class frmEmployeeBF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks the user to confirm, then enables the brought-forward fields and each NI row's fields.
    ''' A row's fields stay disabled while its NI code reads "(None)".
    ''' </summary>
    Private Sub cmdUnlock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnlock.Click
        Dim lngResponse As Integer
        Dim i As Integer
        Dim blnFoundNI As Boolean
        Dim strMsg As String

        On Error GoTo cmdUnlock_Click_Error

        strMsg = "WARNING - Changes to B/F data may affect pay calculations" & vbCrLf & _
               "already performed and paid to the employee and" & vbCrLf & _
               "Inland Revenue" & vbCrLf & _
               "Payments made after the B/F pay period will have to be" & vbCrLf & _
               "re-entered and reprocessed." & vbCrLf & _
               "Do you wish to continue ?"

        ' MsgBox returns a MsgBoxResult, so lngResponse is compared with MsgBoxResult.Yes both
        ' here and again further down.
        lngResponse = MsgBox(strMsg, CInt(MsgBoxStyle.YesNo + MsgBoxStyle.Question))

        If lngResponse = MsgBoxResult.Yes Then
            EnableBFControls(True)
            ' The control array is walked from index 0 to its upper bound, so a row's position
            ' decides whether the LEL-to-PT button is affected.
            For i = 0 To CInt(cboNICode.UBound())
                If cboNICode(i).Text = "(None)" Then
                    EnableBFNIControls(False, i)
                Else
                    EnableBFNIControls(True, i)
                End If

                ' The button is disabled only when an "X" row comes before any row with a real
                ' code. Codes "X","A": at i=0 blnFoundNI is still False, so the button is
                ' disabled. Codes "A","X": i=0 sets blnFoundNI, so the "X" row leaves the button
                ' alone.
                If cboNICode(i).Text = "X" Then
                    If Not blnFoundNI Then
                        cmdLELtoPTEarnAvail.Enabled = False
                    End If
                Else
                    If cboNICode(i).Text <> "(None)" Then
                        blnFoundNI = True
                    End If
                End If
            Next i

        End If

        ' This runs whether or not the user confirmed, so the tax period combo always leaves this
        ' handler with an item selected.
        If cboTaxPeriod.SelectedIndex = -1 Then
            cboTaxPeriod.SelectedIndex = 0
        End If

        ' This marks the brought-forward data as changed once the user has confirmed the unlock.
        If lngResponse = MsgBoxResult.Yes Then
            DirtyEmpBF = True
        End If

        Exit Sub

cmdUnlock_Click_Error:
        ' A source of "NORSAVEL" (compared in upper case) is replaced with this method's name so
        ' the message shows where the error came from. Any other source is left as it is.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.cmdUnlock_Click"

        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Decides whether the form may close. With unsaved edits the user must confirm the discard,
    ''' and in update mode the employee's lock is released. When the close goes ahead after a save,
    ''' the current employee is reloaded and the main tree is rebuilt.
    ''' </summary>
    Private Sub frmEmployeeBF_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objDataItem As DataItem

        Dim blnLockFound, blnLockedBySameUser As Boolean
        Dim lngRESOURCE_ID As Integer
        Dim dateLockDate As Date
        Dim strCurrentUserName As String
        Dim colForms As FormCollection
        Dim objeMain As frmMain
        Dim strMsg As String
        Dim lngResponse As Integer

        On Error GoTo Form_Unload_Error

        colForms = System.Windows.Forms.Application.OpenForms
        ' The main form is found by name among the open forms; its tree is refreshed at the end of
        ' this handler.
        objeMain = CType(colForms.Item("frmMain"), frmMain)

        ' Closing is allowed by default; only a "No" to the discard prompt sets Cancel back to
        ' True.
        e.Cancel = False

        If Dirty Then
            strMsg = "Are you sure you want to lose the changes you have made to Employee: " & Trim(cboEmployee.Text) & " ?"

            lngResponse = MsgBox(strMsg, CInt(MsgBoxStyle.YesNo + MsgBoxStyle.Question), gobjGlobalData.CurrentVariant.ApplicationTitle)

            If lngResponse = MsgBoxResult.Yes Then
                'unlock employee
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    strCurrentUserName = gobjGlobalData.CurrentUser.UserName

                    ' With no employee selected the unlock request is sent with resource ID 0.
                    If cboEmployee.SelectedIndex >= 0 Then
                        objDataItem = CType(cboEmployee.Items(cboEmployee.SelectedIndex), DataItem)
                        lngRESOURCE_ID = CInt(objDataItem.ID)
                    Else
                        lngRESOURCE_ID = 0
                    End If

                    ' The return value tells whether the lock belonged to the current user; the
                    ' user name and dateLockDate passed here are used in the warning below.
                    blnLockedBySameUser = LockUnlockEmployee(lngRESOURCE_ID, VELRERIX.clsQTACBL.TorteTecRecLockEnum.qgUnlockRecordForCurrentUser, strCurrentUserName, dateLockDate)

                    ' Only when the lock was this user's are the in-memory lock fields on
                    ' mobjEmployee cleared: Locked False, LockedBy empty, LockedDate set to the
                    ' undefined date.
                    If blnLockedBySameUser Then
                        With mobjEmployee
                            .Locked = False
                            .LockedBy = ""
                            .LockedDate = DateNotDefined()
                        End With
                    Else
                        ' Reports the user name and lock date from the unlock call instead of
                        ' clearing the local lock fields.
                        strMsg = "Employee record was locked by " & strCurrentUserName & " at " & CStr(dateLockDate) & "."
                        Call DisplayWarningMessage(strMsg)
                    End If
                End If

                ' TidyForm runs on every path that lets the form close: after a confirmed discard
                ' here, and in the Else branch when nothing was dirty.
                Call TidyForm()

            Else
                ' Keeps the form open with its unsaved edits; the tree refresh below is then
                ' skipped because e.Cancel is True.
                e.Cancel = True
            End If
        Else
            Call TidyForm()
        End If

        'Refresh Treeview and select the Company node which the edited entity is now in
        If Not e.Cancel And ChangesSaved Then

            'Refresh treeview
            objEmployees = New VELRERIX.clsEmployees()

            ' Reloads the current employee by primary key into a fresh collection; the global
            ' record is replaced only when the select call returns True.
            If gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objEmployees) Then
                ' The reloaded employee is taken from index 1 of the collection.
                gobjGlobalData.CurrentEmployee = objEmployees.Item(1)
            End If

            ' Rebuilds the main tree for the current company so the saved changes show there.
            objeMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
        End If

        objeMain = Nothing

        Exit Sub

Form_Unload_Error:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.Form_Unload"

        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub frmEmployeeBF_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo Form_Load_Error

        ' All set-up is done in Initialise; an error in it is shown to the user rather than
        ' stopping the load.
        Call Initialise()

        Exit Sub

Form_Load_Error:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.Form_Load"

        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub frmEmployeeBF_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo cmdClose_Click_Error

        ' Close goes through ModificationActions with the Close action instead of calling Me.Close
        ' directly.
        Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

cmdClose_Click_Error:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.cmdClose_Click"

        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo cmdSave_Click_Error

        ' Save is routed through the same ModificationActions entry point as Close, with the Save
        ' action.
        Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)

        Exit Sub

cmdSave_Click_Error:
        ' Every error raised while saving is reported with its own source and description.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.cmdSave_Click"

        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub cboEmployee_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEmployee.SelectedIndexChanged
        Dim objDataItem As DataItem
        Dim lngPKEmployee As Long

        On Error GoTo cboEmployee_Click_Error

        ' Selection changes are ignored until Populated is True, so filling the combo does not
        ' trigger a reload.
        If Populated Then

            'Copy current values into holding variables
            If cboEmployee.SelectedIndex >= 0 Then
                objDataItem = CType(cboEmployee.Items(cboEmployee.SelectedIndex), DataItem)
                lngPKEmployee = CLng(objDataItem.ID)

                ' StartPKEmployee keeps the chosen employee's key; PopulateCurrentEmployee and the
                ' staff-number lookup both work from it.
                StartPKEmployee = CInt(lngPKEmployee)

                'Populate form with current data
                Call PopulateCurrentEmployee()

                'Select the correct item in cboEmployee or cboStaffNumber,
                'depending on which has current change focus
                cboStaffNumber.SelectedIndex = GetListIndexFromItemDataCbo(cboStaffNumber, CInt(StartPKEmployee))
            End If
        End If

        Exit Sub

cboEmployee_Click_Error:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.cboEmployee_Click"

        ' Unlike the button handlers, this one raises the error again instead of displaying it, so
        ' it reaches whatever code changed the selection.
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub cboLevel1_Change()

        ' Any edit sets Dirty, which makes frmEmployeeBF_FormClosing ask before discarding
        ' changes.
        Dirty = True

    End Sub

    Private Sub cboLevel1_Click()

        Dirty = True

    End Sub

    Private Sub cboLevel2_Change()

        Dirty = True

    End Sub

    Private Sub cboLevel2_Click()

        Dirty = True

    End Sub

    Private Sub cboLevel3_Change()

        Dirty = True

    End Sub

    Private Sub cboLevel3_Click()

        Dirty = True

    End Sub

    Private Sub optSortBy_Click(ByRef Index As Short)

        Dirty = True

    End Sub

    Private Sub chkExpandTree_Click()

        Dirty = True

    End Sub

    Private Sub chkIncludeLeavers_Click()

        Dirty = True

    End Sub

    ''' <summary>
    ''' Fills the brought-forward totals object passed ByRef from the form's text boxes. It returns
    ''' True when every field converts; any conversion error is raised again with this method as the
    ''' source.
    ''' </summary>
    Private Function CopyControlsToEmployeeBFObject(ByRef robjEmployeeBF As VELRERIX.clsEmployeeBF) As Boolean

        On Error GoTo CopyControlsToEmployeeBFObject_Error

        With robjEmployeeBF
            ' The tax week or month is read from the combo text with CInt, so an empty or
            ' non-numeric entry raises an error here.
            .TaxWM = CInt(cboTaxPeriod.Text)

            ' Each money field follows the same rule: a blank box gives 0, and any other text goes
            ' through CDbl, so "12.50" becomes 12.5 and "abc" raises an error.
            If txtGrossPay.Text = "" Then
                .GP = 0
            Else
                .GP = CDbl(txtGrossPay.Text)
            End If
            If txtTaxGrs.Text = "" Then
                .TaxGrs = 0
            Else
                .TaxGrs = CDbl(txtTaxGrs.Text)
            End If
            If txtTaxableBenefits.Text = "" Then
                .TaxableBenefit = 0
            Else
                .TaxableBenefit = CDbl(txtTaxableBenefits.Text)
            End If
            If txtTaxPaid.Text = "" Then
                .Tax = 0
            Else
                .Tax = CDbl(txtTaxPaid.Text)
            End If
            If txtNetPay.Text = "" Then
                .NetPay = 0
            Else
                .NetPay = CDbl(txtNetPay.Text)
            End If
            If txtFreePay.Text = "" Then
                .FreePay = 0
            Else
                .FreePay = CDbl(txtFreePay.Text)
            End If
            If txtSMPPaid.Text = "" Then
                .SMP = 0
            Else
                .SMP = CDbl(txtSMPPaid.Text)
            End If
            If txtSAPPaid.Text = "" Then
                .SAP = 0
            Else
                .SAP = CDbl(txtSAPPaid.Text)
            End If
            If txtOSPP.Text = "" Then
                .OSPP = 0
            Else
                .OSPP = CDbl(txtOSPP.Text)
            End If
            If txtShPP.Text = "" Then
                .ShPP = 0
            Else
                .ShPP = CDbl(txtShPP.Text)
            End If
            If txtStudentLoan.Text = "" Then
                .SLoan = 0
            Else
                .SLoan = CDbl(txtStudentLoan.Text)
            End If
            If txtRounding.Text = "" Then
                .Round = 0
            Else
                .Round = CDbl(txtRounding.Text)
            End If
            If txtHolCreditsTaken.Text = "" Then
                .HolidayCredits = 0
            Else
                .HolidayCredits = CDbl(txtHolCreditsTaken.Text)
            End If

            If txtHolCreditsAccrued.Text = "" Then
                .HolidayAccrued = 0
            Else
                .HolidayAccrued = CDbl(txtHolCreditsAccrued.Text)
            End If

        End With

        ' True is returned only after all fields have been copied; on error the function raises
        ' instead of returning False.
        CopyControlsToEmployeeBFObject = True

        Exit Function

CopyControlsToEmployeeBFObject_Error:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.CopyControlsToEmployeeBFObject"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Rebuilds mcolEmployeeBFNIs with one entry per NI code row from the control arrays. Each
    ''' entry's NI earnings and gross are computed from its bands, and the earnings are zeroed when
    ''' they fall below the employee's LEL.
    ''' </summary>
    Private Function CopyControlsToEmployeeBFNICollectionOld() As Boolean
        Dim i As Integer
        Dim objDataItem As DataItem
        Dim objEmployeeBFNI As VELRERIX.clsEmployeeBFNI
        Dim dblNILEL As Double

        On Error GoTo CopyControlsToEmployeeBFNICollection_Error

        ' The employee's LEL figure is fetched once and used as the threshold for every row.
        dblNILEL = GetNILELForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee))

        ' The collection is cleared first, so it ends up holding exactly one entry per row and
        ' rows from earlier calls are dropped.
        mcolEmployeeBFNIs.Clear()

        For i = 0 To CInt(cboNICode.UBound())
            ' Each row gets a new NI object, added to the collection with an empty key.
            objEmployeeBFNI = mcolEmployeeBFNIs.Add("")

            With objEmployeeBFNI
                ' A blank hidden key box marks a row with no stored record yet; it is given the
                ' key -1.
                If txtPKEmployeeBFNI(i).Text = "" Then
                    .PKEmployeeBFNI = -1
                Else
                    .PKEmployeeBFNI = CInt(txtPKEmployeeBFNI(i).Text)
                End If
                ' A row whose NI code combo has no selection gives index -1 here, and the
                ' resulting error is raised again to the caller.
                objDataItem = CType((cboNICode(i).Items(cboNICode(i).SelectedIndex)), DataItem)
                .FKLUNICode = CLng(objDataItem.ID)
                ' NICodeOrder stores the row index, so the row order on screen is kept with each
                ' entry.
                .NICodeOrder = CInt(i)
                If txtUptoLEL(i).Text = "" Then
                    .UpToLELEarnings = 0
                Else
                    .UpToLELEarnings = CDbl(txtUptoLEL(i).Text)
                End If
                If txtLELtoET(i).Text = "" Then
                    .LELToETEarnings = 0
                Else
                    .LELToETEarnings = CDbl(txtLELtoET(i).Text)
                End If
                If txtETtoUAP(i).Text = "" Then
                    .ET2UAP = 0
                Else
                    .ET2UAP = CDbl(txtETtoUAP(i).Text)
                End If
                If txtUAPtoUEL(i).Text = "" Then
                    .UAP2UEL = 0
                Else
                    .UAP2UEL = CDbl(txtUAPtoUEL(i).Text)
                End If
                If txtAboveUEL(i).Text = "" Then
                    .AboveUEL = 0
                Else
                    .AboveUEL = CDbl(txtAboveUEL(i).Text)
                End If
                If txtTotalNI(i).Text = "" Then
                    .NITotal = 0
                Else
                    .NITotal = CDbl(txtTotalNI(i).Text)
                End If
                If txtEmployeeNI(i).Text = "" Then
                    .NIEe = 0
                Else
                    .NIEe = CDbl(txtEmployeeNI(i).Text)
                End If
                If txtEmployerNI(i).Text = "" Then
                    .NIEr = 0
                Else
                    .NIEr = CDbl(txtEmployerNI(i).Text)
                End If

                ' Only rows 0 to 2 have their own threshold-band text boxes; for any higher row
                ' the three band fields are left unset.
                Select Case i
                    Case 0
                        ' The same three boxes feed different fields depending on the threshold
                        ' order. With ST above PT they fill LEL-to-PriT, PriT-to-SecT and
                        ' SecT-to-UAP; otherwise they fill LEL-to-SecT, SecT-to-PriT and
                        ' PriT-to-UAP.
                        If gobjGlobalData.STGreaterThanPT Then
                            If txtLELtoPT0.Text = "" Then
                                .LELToPriTEarnings = 0
                            Else
                                .LELToPriTEarnings = CDbl(txtLELtoPT0.Text)
                            End If
                            If txtPTtoST0.Text = "" Then
                                .PriTToSecTEarnings = 0
                            Else
                                .PriTToSecTEarnings = CDbl(txtPTtoST0.Text)
                            End If
                            If txtSTtoUEL0.Text = "" Then
                                .SecTToUAPEarnings = 0
                            Else
                                .SecTToUAPEarnings = CDbl(txtSTtoUEL0.Text)
                            End If
                        Else
                            If txtLELtoPT0.Text = "" Then
                                .LELToSecTEarnings = 0
                            Else
                                .LELToSecTEarnings = CDbl(txtLELtoPT0.Text)
                            End If
                            If txtPTtoST0.Text = "" Then
                                .SecTToPriTEarnings = 0
                            Else
                                .SecTToPriTEarnings = CDbl(txtPTtoST0.Text)
                            End If
                            If txtSTtoUEL0.Text = "" Then
                                .PriTToUAPEarnings = 0
                            Else
                                .PriTToUAPEarnings = CDbl(txtSTtoUEL0.Text)
                            End If
                        End If
                    Case 1
                        If gobjGlobalData.STGreaterThanPT Then
                            If txtLELtoPT1.Text = "" Then
                                .LELToPriTEarnings = 0
                            Else
                                .LELToPriTEarnings = CDbl(txtLELtoPT1.Text)
                            End If
                            If txtPTtoST1.Text = "" Then
                                .PriTToSecTEarnings = 0
                            Else
                                .PriTToSecTEarnings = CDbl(txtPTtoST1.Text)
                            End If
                            If txtSTtoUEL1.Text = "" Then
                                .SecTToUAPEarnings = 0
                            Else
                                .SecTToUAPEarnings = CDbl(txtSTtoUEL1.Text)
                            End If
                        Else
                            If txtLELtoPT1.Text = "" Then
                                .LELToSecTEarnings = 0
                            Else
                                .LELToSecTEarnings = CDbl(txtLELtoPT1.Text)
                            End If
                            If txtPTtoST1.Text = "" Then
                                .SecTToPriTEarnings = 0
                            Else
                                .SecTToPriTEarnings = CDbl(txtPTtoST1.Text)
                            End If
                            If txtSTtoUEL1.Text = "" Then
                                .PriTToUAPEarnings = 0
                            Else
                                .PriTToUAPEarnings = CDbl(txtSTtoUEL1.Text)
                            End If
                        End If
                    Case 2
                        If gobjGlobalData.STGreaterThanPT Then
                            If txtLELtoPT2.Text = "" Then
                                .LELToPriTEarnings = 0
                            Else
                                .LELToPriTEarnings = CDbl(txtLELtoPT2.Text)
                            End If
                            If txtPTtoST2.Text = "" Then
                                .PriTToSecTEarnings = 0
                            Else
                                .PriTToSecTEarnings = CDbl(txtPTtoST2.Text)
                            End If
                            If txtSTtoUEL2.Text = "" Then
                                .SecTToUAPEarnings = 0
                            Else
                                .SecTToUAPEarnings = CDbl(txtSTtoUEL2.Text)
                            End If
                        Else
                            If txtLELtoPT2.Text = "" Then
                                .LELToSecTEarnings = 0
                            Else
                                .LELToSecTEarnings = CDbl(txtLELtoPT2.Text)
                            End If
                            If txtPTtoST2.Text = "" Then
                                .SecTToPriTEarnings = 0
                            Else
                                .SecTToPriTEarnings = CDbl(txtPTtoST2.Text)
                            End If
                            If txtSTtoUEL2.Text = "" Then
                                .PriTToUAPEarnings = 0
                            Else
                                .PriTToUAPEarnings = CDbl(txtSTtoUEL2.Text)
                            End If
                        End If
                End Select

                ' NIEarnings adds up-to-LEL, the three threshold bands for this order and
                ' UAP-to-UEL; NIGross adds above-UEL on top. Example: 100 + 50 + 30 + 20 + 0 gives
                ' NIEarnings 200, and with AboveUEL 40, NIGross is 240. The LEL-to-ET and
                ' ET-to-UAP fields go into neither sum.
                If gobjGlobalData.STGreaterThanPT Then
                    .NIEarnings = .UpToLELEarnings + .LELToPriTEarnings + .PriTToSecTEarnings + _
                        .SecTToUAPEarnings + .UAP2UEL
                    .NIGross = .UpToLELEarnings + .LELToPriTEarnings + .PriTToSecTEarnings + _
                        .SecTToUAPEarnings + .UAP2UEL + .AboveUEL
                Else
                    .NIEarnings = .UpToLELEarnings + .LELToSecTEarnings + .SecTToPriTEarnings + _
                        .PriTToUAPEarnings + .UAP2UEL
                    .NIGross = .UpToLELEarnings + .LELToSecTEarnings + .SecTToPriTEarnings + _
                        .PriTToUAPEarnings + .UAP2UEL + .AboveUEL
                End If

                ' Earnings below the LEL clear both NIEarnings and up-to-LEL. With an LEL of 500,
                ' the 200 above becomes 0, while NIGross keeps the 240 computed before this check.
                If .NIEarnings < dblNILEL Then
                    .NIEarnings = 0
                    .UpToLELEarnings = 0
                End If


            End With
        Next i

        CopyControlsToEmployeeBFNICollectionOld = True

        Exit Function

CopyControlsToEmployeeBFNICollection_Error:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.CopyControlsToEmployeeBFNICollectionOld"

        ' As in the other copy routine, the error is raised again with this method's name as the
        ' source, so the caller decides how to report it.
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Class
