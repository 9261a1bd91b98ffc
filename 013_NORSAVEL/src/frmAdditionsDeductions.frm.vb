' Edits a company's additions and deductions in a Windows form with two tabs: tab index 0 holds
' additions, listed in lvwAddition, and any other index holds deductions, listed in lvwDeduction.
' Change handlers on the combos and check boxes set the shared Dirty flag, and FormClosing reads
' it to decide whether to ask before discarding edits. Button handlers pass an action to
' ModificationActions. Save first adjusts a few inputs and calls ValidateControl.
' CopyControlsToAdditionDeductionObject maps the selected tab's controls onto a
' clsAdditionDeduction according to ModificationMode. Event handlers catch errors and show them
' with DisplayErrorMessage, while the two private functions re-raise errors to their caller.
Option Strict Off
Option Explicit On

Imports ADODB
Imports BRASAVEL
Imports TelreNia1718
Imports VELRERIX
Imports NORMEVEX
Imports vb = Microsoft.VisualBasic

Partial Friend Class frmAdditionsDeductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the passed object from whichever tab is selected, so the same object type carries
    ''' either an addition or a deduction, told apart by its Addition flag. It returns True, or
    ''' raises the trapped error to its caller, so a caller never gets a False result from a partial
    ''' copy. Fields that only one tab sets, such as CISDedn, Var and AttachableEarnings for
    ''' additions or BACSDeduction for deductions, keep whatever value the object already held when
    ''' the other tab is copied.
    ''' </summary>
    Private Function CopyControlsToAdditionDeductionObject( _
                    ByRef robjAdditionDeduction As VELRERIX.clsAdditionDeduction) As Boolean

        'copy the data from the form into the
        'AdditionDeduction object
        On Error GoTo CheckAdditionsDeductionsPopulated_Error

        Dim item As DataItem
        Dim objDepartments As clsDepartments
        Dim objDepartment As VELRERIX.clsDepartment

        With robjAdditionDeduction
            ' The company is read for both tabs. With no company selected, Items(-1) throws, and
            ' the error goes to the handler and is re-raised.
            item = DirectCast(cboCompany.Items(cboCompany.SelectedIndex), DataItem)
            .FKCompany = CType(item.ID, Int64)
            If tabAdditionDeduction.SelectedIndex = 0 Then
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    ' Only an update needs the key, taken from the Tag of the focused list row. On
                    ' insert the key is left as it is. If no row has focus, FocusedItem is Nothing
                    ' and the resulting error is re-raised.
                    .PKAdditionDeduction = lvwAddition.FocusedItem.Tag
                Else
                    'there is no item
                End If
                If cboGLCodeAddition.SelectedIndex >= 0 Then
                    item = DirectCast(cboGLCodeAddition.Items(cboGLCodeAddition.SelectedIndex), DataItem)
                    .FKGeneralLedger = CType(item.ID, Int64)
                Else
                    ' -1 marks an addition saved without a general ledger code.
                    .FKGeneralLedger = -1
                End If
                If Me.cboPaymentType.SelectedIndex >= 0 Then
                    item = DirectCast(cboPaymentType.Items(cboPaymentType.SelectedIndex), DataItem)
                    .enmPaymentType = CType(item.ID, Int64)
                Else
                    ' Payment type 0 is stored when nothing is picked in cboPaymentType, which
                    ' both tabs share.
                    .enmPaymentType = 0
                End If

                ' Under job costing the department comes from this tab's combo, with -1 when none
                ' is picked. For other costing modes it is chosen after the If block from the
                ' company's department list instead.
                If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                    If Me.cboDepartment.SelectedIndex >= 0 Then
                        item = DirectCast(cboDepartment.Items(cboDepartment.SelectedIndex), DataItem)
                        .FKDepartment = CType(item.ID, Int64)
                    Else
                        .FKDepartment = -1
                    End If
                End If

                ' Descriptions are trimmed, so "  Bonus " is stored as "Bonus".
                .Description = VB.Trim(Me.txtAddition.Text)
                .ShortDesc = VB.Trim(Me.txtAdditionShortDesc.Text)
                .Addition = True
                If Me.chkTaxAddition.CheckState = CheckState.Checked Then
                    .Tax = True
                Else
                    .Tax = False
                End If
                If Me.chkNIAddition.CheckState = CheckState.Checked Then
                    .NIC = True
                Else
                    .NIC = False
                End If
                If Me.chkPensionAddition.CheckState = CheckState.Checked Then
                    .Pension = True
                Else
                    .Pension = False
                End If
                If Me.chkHolAddition.CheckState = CheckState.Checked Then
                    .Holiday = True
                Else
                    .Holiday = False
                End If
                If Me.chkHolCreditAddition.CheckState = CheckState.Checked Then
                    .HolidayCredits = True
                Else
                    .HolidayCredits = False
                End If
                If Me.chkGrossUpAddition.CheckState = CheckState.Checked Then
                    .GrossUp = True
                Else
                    .GrossUp = False
                End If
                If Me.chkCISDedn.CheckState = CheckState.Checked Then
                    .CISDedn = True
                Else
                    .CISDedn = False
                End If

                If Me.chkUmbrellaExp.CheckState = CheckState.Checked Then
                    .UmbrellaExp = True
                Else
                    .UmbrellaExp = False
                End If
                If Me.chkVar.CheckState = CheckState.Checked Then
                    .Var = True
                Else
                    .Var = False
                End If

                If Me.chkAttachableEarnings.CheckState = CheckState.Checked Then
                    .AttachableEarnings = True
                Else
                    .AttachableEarnings = False
                End If

                'added following change - 
                'wanted to store the QualifyingEarnings flag for an addition
                If Me.chkQE.CheckState = CheckState.Checked Then
                    .QualifyingEarnings = True
                Else
                    .QualifyingEarnings = False
                End If

                ' Blank text gives a multiplier of 0. Otherwise CDbl converts it, so "1.5" gives
                ' 1.5, while non-numeric text raises an error that reaches the caller through the
                ' handler.
                If VB.Trim(Me.txtRateFactor.Text) <> "" Then
                    .Multiplier = CDbl(Me.txtRateFactor.Text)
                Else
                    .Multiplier = 0.0#
                End If
                If VB.Trim(Me.txtRateHours.Text) <> "" Then
                    .OptionalRate = CDbl(Me.txtRateHours.Text)
                Else
                    .OptionalRate = 0.0#
                End If
                ' Additions are always stored as not reducing-balance, modifiable and displayed,
                ' whatever state the object had.
                .ReducingBalance = False
                .Modifiable = True
                .Display = True
                ' Priority defaults to 1 when the box is blank. CInt rounds half to even, so "2.5"
                ' is stored as 2 and "3.5" as 4.
                If VB.Trim(Me.txtPayslipPriorityAddition.Text) <> "" Then
                    .PayslipPriority = CInt(Me.txtPayslipPriorityAddition.Text)
                Else
                    .PayslipPriority = 1
                End If
                ' Additions are never tied to a customer or billing rate; both get the module's
                ' "none" values.
                .FKCustomer = mlngKCustomerNone
                .FKBillingRate = mlngKBillingRateNone
            Else
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    ' Same key rule as for additions, but the focused row comes from the deduction
                    ' list.
                    .PKAdditionDeduction = lvwDeduction.FocusedItem.Tag
                Else
                    'there is no item
                End If

                If cboGLCodeDeduction.SelectedIndex >= 0 Then
                    item = DirectCast(Me.cboGLCodeDeduction.Items(cboGLCodeDeduction.SelectedIndex), DataItem)
                    .FKGeneralLedger = CType(item.ID, Int64)


                Else
                    .FKGeneralLedger = -1
                End If
                If Me.cboPaymentType.SelectedIndex >= 0 Then
                    item = DirectCast(cboPaymentType.Items(cboPaymentType.SelectedIndex), DataItem)
                    .enmPaymentType = CType(item.ID, Int64)
                Else
                    .enmPaymentType = 0
                End If

                ' Same job-costing department rule as for additions, read from the deduction tab's
                ' own department combo.
                If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                    If Me.cboDedDepartment.SelectedIndex >= 0 Then
                        item = DirectCast(cboDedDepartment.Items(cboDedDepartment.SelectedIndex), DataItem)
                        .FKDepartment = CType(item.ID, Int64)
                    Else
                        .FKDepartment = -1
                    End If
                End If

                ' Like additions, deductions carry the "none" customer and billing rate values.
                .FKCustomer = mlngKCustomerNone
                .FKBillingRate = mlngKBillingRateNone
                .Description = VB.Trim(Me.txtDeduction.Text)
                .ShortDesc = VB.Trim(Me.txtDeductionShortDesc.Text)
                .Addition = False
                If Me.chkTaxDeduction.CheckState = CheckState.Checked Then
                    .Tax = True
                Else
                    .Tax = False
                End If
                If Me.chkNIDeduction.CheckState = CheckState.Checked Then
                    .NIC = True
                Else
                    .NIC = False
                End If
                If Me.chkPensionDeduction.CheckState = CheckState.Checked Then
                    .Pension = True
                Else
                    .Pension = False
                End If
                If Me.chkHolDeduction.CheckState = CheckState.Checked Then
                    .Holiday = True
                Else
                    .Holiday = False
                End If
                If Me.chkHolCreditDeduction.CheckState = CheckState.Checked Then
                    .HolidayCredits = True
                Else
                    .HolidayCredits = False
                End If
                If Me.chkQEDed.CheckState = CheckState.Checked Then
                    .QualifyingEarnings = True
                Else
                    .QualifyingEarnings = False
                End If
                ' Deductions never gross up and carry no multiplier or optional rate; these are
                ' forced rather than read from the addition tab's boxes.
                .GrossUp = False
                .Multiplier = 0.0#
                .OptionalRate = 0.0#
                .ReducingBalance = False
                .Modifiable = True
                .Display = True
                ' Same priority rule as for additions: blank gives 1, and other text goes through
                ' CInt.
                If VB.Trim(Me.txtPayslipPriorityDeduction.Text) <> "" Then
                    .PayslipPriority = CInt(Me.txtPayslipPriorityDeduction.Text)
                Else
                    .PayslipPriority = 1
                End If
                ' Only the deduction tab sets the BACS flag.
                If Me.chkBACSDeduction.CheckState = CheckState.Checked Then
                    .BACSDeduction = True
                Else
                    .BACSDeduction = False
                End If
            End If

            ' Outside job costing, the department is the first one in the current company's list
            ' whose name is empty or "(None)". If the lookup fails or no such department exists,
            ' FKDepartment keeps its previous value. The list is fetched for
            ' gobjGlobalData.CurrentCompany, not for the company read from cboCompany.
            If gobjGlobalData.Costing <> qgCosting.qgCostingJob Then
                objDepartments = New clsDepartments
                If gobjVELRERIX.TorteTecSelectDepartmentsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objDepartments) Then
                    For Each objDepartment In objDepartments.CollectionObj
                        ' VB's Or evaluates both comparisons, which is harmless here because both
                        ' only read DepartmentName.
                        If objDepartment.DepartmentName = "" Or objDepartment.DepartmentName = "(None)" Then
                            .FKDepartment = objDepartment.PKDepartment
                            Exit For
                        End If
                    Next objDepartment
                End If
            End If

            ' A new record starts unlocked with a creation time of now and an undefined
            ' modification date. An update stamps only the modification date.
            If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                .LockedBy = ""
                .LockedDate = DateNotDefined()
                .CreationDate = Now
                .ModificationDate = DateNotDefined()
            Else
                .ModificationDate = Now
                ' A row already marked Sent moves to SendAndUpdate when it is modified; rows in
                ' any other portal status keep it.
                If .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                    .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                End If
            End If

        End With
        ' Reached only when every assignment above succeeded.
        CopyControlsToAdditionDeductionObject = True

        Exit Function
CheckAdditionsDeductionsPopulated_Error:

        ' Only errors raised with source "NORSAVEL", in any case, get this method's name as
        ' source. Errors from other libraries keep their own source.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.CopyControlsToAdditionDeductionObject"
        End If

        ' Re-raising keeps the original number and description, so the caller's handler decides
        ' how the error is shown.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Switches to the tab at vlngtab before focusing, because a control on an unselected tab page
    ''' is not visible and Focus does nothing for it. Passing -1 focuses the control without
    ''' touching the tabs. Errors are re-raised like those in the copy function.
    ''' </summary>
    Private Function SetFocusByTagDetails(ByRef rctlCurrent As System.Windows.Forms.Control, _
                  ByVal vlngtab As Integer) As Boolean

        On Error GoTo SetFocusToTag_Error

        If vlngtab <> -1 Then
            ' EnableTabs runs before the index is set, so the target page is made available before
            ' it is selected.
            Me.EnableTabs(vlngtab)
            Me.tabAdditionDeduction.SelectedIndex = vlngtab
        End If
        rctlCurrent.Focus()


        SetFocusByTagDetails = True
        Exit Function

SetFocusToTag_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.SetFocusByTagDetails"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Sub cboBillingRateCode_Click()
        Dirty = True
    End Sub

    Private Sub cboCustomerCode_Click()

    End Sub

    Private Sub cboCustomerCode_Validate(ByRef Cancel As Boolean)

    End Sub

    Private Sub Check1_Click()

    End Sub

    ''' <summary>
    ''' Both TextChanged and SelectedIndexChanged set Dirty, so typing into a combo counts as an
    ''' edit as much as picking an item does.
    ''' </summary>
    Private Sub cboDedDepartment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDedDepartment.TextChanged
        Dirty = True
    End Sub
    Private Sub cboDedDepartment_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDedDepartment.SelectedIndexChanged
        Dirty = True
    End Sub
    Private Sub cboDepartment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartment.TextChanged
        Dirty = True
    End Sub
    Private Sub cboDepartment_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        Dirty = True
    End Sub
    ''' <summary>
    ''' Each check box handler from here on sets Dirty, so any tick change makes closing ask before
    ''' discarding.
    ''' </summary>
    Private Sub chkBACSDeduction_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBACSDeduction.CheckStateChanged
        Dirty = True
    End Sub
    ''' <summary>
    ''' Ticking CIS clears tax, NI and gross-up on the addition tab. Each of those assignments fires
    ''' that box's own handler. For example, if gross-up was ticked, it is unticked here, and its
    ''' handler sees Unchecked and ticks nothing back, so the two handlers do not loop. Unticking
    ''' CIS changes no other box.
    ''' </summary>
    Private Sub chkCISDedn_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCISDedn.CheckStateChanged
        If chkCISDedn.CheckState = CheckState.Checked Then
            If chkTaxAddition.CheckState = CheckState.Checked Then
                chkTaxAddition.CheckState = CheckState.Unchecked
            End If
            If chkNIAddition.CheckState = CheckState.Checked Then
                chkNIAddition.CheckState = CheckState.Unchecked
            End If
            If chkGrossUpAddition.CheckState = CheckState.Checked Then
                chkGrossUpAddition.CheckState = CheckState.Unchecked
            End If
        End If
        Dirty = True
    End Sub
    Private Sub chkHolAddition_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHolAddition.CheckStateChanged
        Dirty = True
    End Sub
    Private Sub chkHolCreditAddition_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHolCreditAddition.CheckStateChanged
        Dirty = True
    End Sub
    Private Sub chkHolCreditDeduction_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHolCreditDeduction.CheckStateChanged
        Dirty = True
    End Sub
    Private Sub chkHolDeduction_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHolDeduction.CheckStateChanged
        Dirty = True
    End Sub
    ''' <summary>
    ''' Only Dirty is set here; the handler exists so that any error is shown rather than left to
    ''' escape the event.
    ''' </summary>
    Private Sub chkVar_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkVar.CheckStateChanged
        On Error GoTo chkVar_CheckStateChanged_Error

        Dirty = True

        Exit Sub

chkVar_CheckStateChanged_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.chkVar_CheckStateChanged"
        End If


        DisplayErrorMessage(Err)


    End Sub
    ''' <summary>
    ''' Cancel is copied from the event and written back at the exit label. A failing
    ''' ValidateControl check keeps focus on chkVar. After an error, the code falls through to the
    ''' same write-back, so the event still gets a Cancel value.
    ''' </summary>
    Private Sub chkVar_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkVar.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo chkVar_Validate_Error

        If Not ValidateControl("chkVar") Then
            Cancel = True
        End If

        GoTo chkVar_Validate_Exit

chkVar_Validate_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.chkVar_Validate"
        End If


        DisplayErrorMessage(Err)


chkVar_Validate_Exit:
        eventArgs.Cancel = Cancel

    End Sub
    ''' <summary>
    ''' A clean form closes straight away after TidyForm. A dirty form asks first: No cancels the
    ''' close and keeps the edits. Yes unlocks the company in update mode, reloads or clears the
    ''' controls, tidies and lets the close proceed. An error is only displayed, leaving e.Cancel
    ''' with the value it had at that point.
    ''' </summary>
    Private Sub frmAdditionsDeductions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim vstrMsg As String
        Dim vintresponse As Integer
        Dim dtLockedDate As Date
        Dim strLockedBy As String
        Dim lngCompanyID As Integer
        Dim item As DataItem

        vstrMsg = ""

        On Error GoTo Form_Unload_Error

        If Dirty Then
            vstrMsg = "Are you sure you want to lose the changes you have made to company: " & Trim(cboCompany.Text) & " ?"
            vintresponse = MsgBox(vstrMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
            If vintresponse = MsgBoxResult.Yes Then
                'bugfix 8347 added
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    ' LockUnlockCompany takes the user name and date by reference. When unlocking
                    ' fails, they come back holding the current lock holder and time, which the
                    ' warning then shows.
                    strLockedBy = gobjGlobalData.CurrentUser.UserName
                    If cboCompany.SelectedIndex >= 0 Then
                        item = DirectCast(cboCompany.Items(cboCompany.SelectedIndex), DataItem)
                        lngCompanyID = CType(item.ID, Int32)
                    Else
                        ' Company id 0 is passed when no company is selected, rather than letting
                        ' Items(-1) throw.
                        lngCompanyID = 0
                    End If
                    If LockUnlockCompany(lngCompanyID, clsQTACBL.TorteTecRecLockEnum.qgRecLockModeUnlockRecord, strLockedBy, dtLockedDate) Then
                    Else
                        'custom message have raised a warning.
                        DisplayWarningMessage("Company record was locked by " & strLockedBy & " at " & CStr(dtLockedDate) & ".")
                    End If
                End If

                ' The selected tab decides which list is checked. If it has rows, the company's
                ' saved details are reloaded over the discarded edits. If it is empty, the
                ' controls are cleared and given defaults.
                Select Case Me.tabAdditionDeduction.SelectedIndex
                    Case 0
                        If lvwAddition.Items.Count > 0 Then
                            PopulateCurrentCompanyDetails()
                        Else
                            ClearControls(Me)
                            SetDefaultValues()
                        End If
                    Case 1
                        If lvwDeduction.Items.Count > 0 Then
                            PopulateCurrentCompanyDetails()
                        Else
                            ClearControls(Me)
                            SetDefaultValues()
                        End If
                End Select
                TidyForm()
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            TidyForm()
        End If

        Exit Sub

Form_Unload_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.Form_Unload"
        End If


        DisplayErrorMessage(Err)

    End Sub
    Private Sub frmAdditionsDeductions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo Form_Load_Error

        ' All setup happens in Initialise; any error there is shown and the form still loads.
        Initialise()

        Exit Sub

Form_Load_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.Form_Load"
        End If


        DisplayErrorMessage(Err)


    End Sub

    Private Sub frmAdditionsDeductions_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click

        On Error GoTo cmdAddNew_Click_Error


        ' Adding, closing and undoing all delegate to ModificationActions with the matching action
        ' value.
        ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)

        Exit Sub

cmdAddNew_Click_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.cmdAddNew_Click"
        End If


        DisplayErrorMessage(Err)


    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        On Error GoTo cmdDelete_Click_Error
        ' Delete runs only when the selected tab's list has rows; with an empty list the click
        ' does nothing.
        If tabAdditionDeduction.SelectedIndex = 0 Then
            If lvwAddition.Items.Count > 0 Then
                ModificationActions(qgModificationActionEnum.qgModificationActionDelete)
            End If
        Else
            If lvwDeduction.Items.Count > 0 Then
                ModificationActions(qgModificationActionEnum.qgModificationActionDelete)
            End If
        End If

        Exit Sub

cmdDelete_Click_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.cmdDelete_Click"
        End If


        DisplayErrorMessage(Err)


    End Sub

    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo cmdUndo_Click_Error

        'set this flag so the index change triggers a populate
        'of the controls from the current physical record rather
        'than grab the detail we were in the process of adding
        mblnUndo = True
        ' The flag is cleared only after the list has taken focus, so the flag covers every
        ' selection change the undo and refocus cause. If an error jumps to the handler, this
        ' reset is skipped.
        ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

        ' Focus goes back to the selected tab's list only when it is enabled, since Focus has no
        ' effect on a disabled control.
        If tabAdditionDeduction.SelectedIndex = 0 Then
            If lvwAddition.Enabled Then lvwAddition.Focus()
        Else
            If lvwDeduction.Enabled Then lvwDeduction.Focus()
        End If
        mblnUndo = False
        Exit Sub

cmdUndo_Click_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.cmdUndo_Click"
        End If


        DisplayErrorMessage(Err)


    End Sub


    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo cmdClose_Click_Error

        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

cmdClose_Click_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.cmdClose_Click"
        End If


        DisplayErrorMessage(Err)


    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo cmdSave_Click_Error

        ' When the deduction GL combo has items but none is selected, the first one is picked
        ' before validating, whichever tab is active. VB's And evaluates both conditions.
        If cboGLCodeDeduction.Items.Count > 0 And cboGLCodeDeduction.SelectedIndex = -1 Then
            cboGLCodeDeduction.SelectedIndex = 0
        End If

        'Added this to avoid the calculation errors for Variable rate additions
        If chkVar.CheckState = CheckState.Checked Then
            ' For a variable-rate addition, rate hours that are blank, one space, "0" or "0.00"
            ' become "1.00", and the rate factor is also set to "1.00". A message is shown, but
            ' the save still goes on. Text such as "0.000" or "  " does not match and is left as
            ' it is.
            If Me.txtRateHours.Text = "0.00" Or Me.txtRateHours.Text = "0" Or Me.txtRateHours.Text = "" Or Me.txtRateHours.Text = " " Then
                Me.txtRateHours.Text = "1.00"
                Me.txtRateFactor.Text = "1.00"
                DisplayValidationMessage("You must have default hours for variable rate additions.")
            End If
        End If

        ' ModificationActions runs the save only when ValidateControl, called with an empty name,
        ' returns True.
        If ValidateControl("") Then
            ModificationActions(qgModificationActionEnum.qgModificationActionSave)
        End If
        ' Focus returns to the selected tab's list whether or not the save ran.
        If tabAdditionDeduction.SelectedIndex = 0 Then
            If lvwAddition.Enabled Then
                lvwAddition.Focus()
            End If
        Else
            If lvwDeduction.Enabled Then
                lvwDeduction.Focus()
            End If
        End If
        Exit Sub

cmdSave_Click_Error:


        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.cmdSave_Click"
        End If


        DisplayErrorMessage(Err)


    End Sub
    Private Sub cboGLCodeDeduction_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGLCodeDeduction.TextChanged
        Dirty = True
    End Sub
    Private Sub cboGLCodeDeduction_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGLCodeDeduction.SelectedIndexChanged
        Dirty = True
    End Sub
    Private Sub chkNIDeduction_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNIDeduction.CheckStateChanged
        Dirty = True
    End Sub
    Private Sub chkPensionDeduction_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPensionDeduction.CheckStateChanged
        Dirty = True
    End Sub
    Private Sub chkTaxDeduction_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTaxDeduction.CheckStateChanged
        Dirty = True
    End Sub
    ''' <summary>
    ''' Runs only once Populated is set, so item changes made while the form fills its combos do not
    ''' trigger reloads. It rebuilds the GL codes and company details for the new company. It then
    ''' refreshes frmMain's company combo and tree view and returns this form to its default state.
    ''' </summary>
    Private Sub cboCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCompany.SelectedIndexChanged
        On Error GoTo cboCompany_Click_Error


        Dim frmMainForm As frmMain
        ' The main form is found by name among the application's open forms, and its cboCompany,
        ' txtCompany and tree view are then refreshed from here.
        frmMainForm = CType(Application.OpenForms.Item("frmMain"), frmMain)
        Dim rsTemp As Recordset
        If Populated Then
            PopulateGLCodeCombo()
            PopulateCurrentCompanyDetails()
            'BugFix ID: 7118 - VS_FORM: cboCompany will only display the Company field.
            'Purpose : This changes is to diaplay the Client ID and Company Name in Company combox
            rsTemp = New Recordset
            With frmMainForm
                PopulateCompanyComboFaster(.cboCompany, rsTemp)
                .PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                EnableControls(qgFormStateEnum.qgFormStateDefault)
                ' The main form's company box shows the client number when it is not empty;
                ' otherwise it shows the company name.
                If Len(gobjGlobalData.CurrentCompany.ClientNumber) > 0 Then
                    .txtCompany.Text = gobjGlobalData.CurrentCompany.ClientNumber
                Else
                    .txtCompany.Text = gobjGlobalData.CurrentCompany.CompanyName
                End If
            End With
        End If
        frmMainForm = Nothing
        Exit Sub

cboCompany_Click_Error:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAdditionsDeductions.cboCompany_SelectedIndexChanged"
        End If
        DisplayErrorMessage(Err)
    End Sub
    Private Sub cboGLCodeAddition_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGLCodeAddition.TextChanged
        Dirty = True
    End Sub
    Private Sub cboGLCodeAddition_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGLCodeAddition.SelectedIndexChanged
        Dirty = True
    End Sub
    ''' <summary>
    ''' Ticking gross-up ticks NI and tax and clears CIS and umbrella expenses. Clearing CIS fires
    ''' its handler, which sees Unchecked and changes nothing more, so the boxes settle in one pass.
    ''' Unticking gross-up changes no other box.
    ''' </summary>
    Private Sub chkGrossUpAddition_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkGrossUpAddition.CheckStateChanged
        If chkGrossUpAddition.CheckState = CheckState.Checked Then
            If chkNIAddition.CheckState = CheckState.Unchecked Then
                chkNIAddition.CheckState = CheckState.Checked
            End If
            If chkTaxAddition.CheckState = CheckState.Unchecked Then
                chkTaxAddition.CheckState = CheckState.Checked
            End If
            If chkCISDedn.CheckState = CheckState.Checked Then
                chkCISDedn.CheckState = CheckState.Unchecked
            End If
            If chkUmbrellaExp.CheckState = CheckState.Checked Then
                chkUmbrellaExp.CheckState = CheckState.Unchecked
            End If
        End If
        Dirty = True
    End Sub
    Private Sub chkNIAddition_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNIAddition.CheckStateChanged
        Dirty = True
    End Sub
    Private Sub chkPensionAddition_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPensionAddition.CheckStateChanged
        Dirty = True
    End Sub
    Private Sub chkTaxAddition_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTaxAddition.CheckStateChanged
        Dirty = True
    End Sub
    Private Sub lvwAddition_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwAddition.ColumnClick

        Dim objCol As ColumnHeader = lvwAddition.Columns.Item(eventArgs.Column)
        MsgBox(PixelsToTwipsXNET(objCol.Width))

    End Sub

    ''' <summary>
    ''' Double-clicking a row moves focus to the description box so the row can be edited.
    ''' </summary>
    Private Sub lvwAddition_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwAddition.DoubleClick

        Me.txtAddition.Focus()

    End Sub

    ''' <summary>
    ''' Loads the addition for the clicked row into the addition tab's controls.
    ''' </summary>
    Private Sub lvwAddition_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)


        PopulateCurrentAddition()

    End Sub
    ''' <summary>
    ''' Enter arrives as carriage return, character 13, which equals Keys.Enter, so pressing Enter
    ''' on a row moves focus to the description box. Other keys pass through unchanged.
    ''' </summary>
    Private Sub lvwAddition_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwAddition.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = System.Windows.Forms.Keys.Enter Then
            txtAddition.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub lvwDeduction_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwDeduction.ColumnClick

        Dim objCol As ColumnHeader = lvwDeduction.Columns.Item(eventArgs.Column)
        MsgBox(PixelsToTwipsXNET(objCol.Width))

    End Sub
    Private Sub lvwDeduction_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwDeduction.DoubleClick

        Me.txtDeduction.Focus()

    End Sub
    ''' <summary>
    ''' Loads the deduction for the clicked row into the deduction tab's controls.
    ''' </summary>
    Private Sub lvwDeduction_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)

        PopulateCurrentDeduction()

    End Sub
    ''' <summary>
    ''' Works the same way as the addition list: Enter, character 13, moves focus to the deduction
    ''' description box.
    ''' </summary>
    Private Sub lvwDeduction_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwDeduction.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = System.Windows.Forms.Keys.Enter Then
            txtDeduction.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


End Class
