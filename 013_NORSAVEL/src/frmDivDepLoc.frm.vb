' Edits one company's divisions, departments, locations and general ledger codes on a tabbed form,
' and keeps the in-memory collections (mcolDivisions, mcolDepartments, mcolLocations,
' mcolGeneralLedgers) in step with the edit boxes. Choosing a list entry fills the boxes through
' PopulateControls, and each TextChanged handler writes the box back into the matching collection
' item and sets Dirty. Validating handlers pad GL codes and copy edited descriptions into the list
' text, while Save, Undo and Close all go through ModificationActions. Public helpers move general
' ledger references to a replacement key and store a division logo as binary in tblDivision.
' Errors with source "NORSAVEL" are renamed to the form and method before being shown or raised
' again.
Imports VELRERIX

Partial Friend Class frmDivDepLoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tells PopulateControls which list to load the edit boxes from; each list's selection handler
    ''' passes its own value.
    ''' </summary>
    Private Enum qgEntity
        qgEntityDivision = 0
        qgEntityDepartment = 1
        qgEntityLocation = 2
        qgEntityGLCodes = 3
    End Enum
    ''' <summary>
    ''' Passed to EnableControls; the tab-change handler picks Modification when Dirty is set and
    ''' Default otherwise.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum
    
    ''' <summary>
    ''' Saves only when ValidateControl returns True; a False result leaves the edits and Dirty
    ''' untouched, and this handler shows nothing itself.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error GoTo Err_Renamed
        If ValidateControl("") Then
            Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)
        End If
        
        Exit Sub
' Event handlers are the top of the call chain, so the error is shown with DisplayErrorMessage
' rather than raised again; objError is the same ErrObject that Err returns, so the renamed Source
' is what gets displayed.
Err_Renamed: 
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmDivDepLoc.cmdSave_Click"
        End If
        Call DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    ''' <summary>
    ''' Undo goes through ModificationActions, like Save and Close, so all three buttons share one
    ''' path for pending changes.
    ''' </summary>
    Private Sub cmdUndo_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
        On Error GoTo Err_Renamed
        Call ModificationActions(qgModificationActionEnum.qgModificationActionUndo)
        
        Exit Sub
Err_Renamed: 
        Dim objError As ErrObject
        objError = Err
        
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmDivDepLoc.cmdUndo_Click"
        End If
        
        Call DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    
    ''' <summary>
    ''' Close is also routed through ModificationActions rather than closing the form directly.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo Err_Renamed
        Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)
        
        Exit Sub
Err_Renamed: 
        Dim objError As ErrObject
        objError = Err
        
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmDivDepLoc.cmdClose_Click"
        End If
        
        Call DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    
    ''' <summary>
    ''' Ignored until Populated is set, so selection changes raised while the company list is being
    ''' filled do not load a company; after loading, the controls return to the Default state.
    ''' </summary>
    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged
        If Populated Then
            If lstCompany.SelectedIndex >= 0 Then
                Call PopulateCurrentCompany(lstCompany.SelectedIndex)
                Call EnableControls(qgFormStateEnum.qgFormStateDefault)
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' SelectedIndex is -1 when the selection is cleared, and the edit boxes are then left as they
    ''' are.
    ''' </summary>
    Private Sub lstDivision_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lstDivision.SelectedIndexChanged
        If lstDivision.SelectedIndex >= 0 Then
            Call PopulateControls(qgEntity.qgEntityDivision)
        End If
    End Sub
    
    Private Sub lstDepartment_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lstDepartment.SelectedIndexChanged
        If lstDepartment.SelectedIndex >= 0 Then
            Call PopulateControls(qgEntity.qgEntityDepartment)
        End If
    End Sub
    
    Private Sub lstLocation_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lstLocation.SelectedIndexChanged
        If lstLocation.SelectedIndex >= 0 Then
            Call PopulateControls(qgEntity.qgEntityLocation)
        End If
    End Sub
    
    
    Private Sub lstGLCodes_Click()
    End Sub
    
    Private Sub lvwGLCodes_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lvwGLCodes.Click
    End Sub
    
    Private Sub lvwGLCodes_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)
    End Sub
    
    ''' <summary>
    ''' The state comes from Dirty, so pending edits keep the form in modification mode when the
    ''' user switches tab; EnableTabs and EnableRecord then adjust to the newly selected tab index.
    ''' </summary>
    Private Sub tabDivDepLocGL_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles tabDivDepLocGL.SelectedIndexChanged
        Static iCurrTab As Short = CShort(tabDivDepLocGL.SelectedIndex)
        
        Call EnableControls(If(Dirty, qgFormStateEnum.qgFormStateModification, qgFormStateEnum.qgFormStateDefault))
        Call EnableTabs(tabDivDepLocGL.SelectedIndex)
        Call EnableRecord(tabDivDepLocGL.SelectedIndex)
        iCurrTab = tabDivDepLocGL.SelectedIndex
    End Sub
    
    Private Sub tabDivDepLocGL_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles tabDivDepLocGL.DoubleClick
        Call EnableTabs(tabDivDepLocGL.SelectedIndex)
    End Sub
    
    
    Private Sub Text1_Change()
    End Sub
    
    ''' <summary>
    ''' The collections are 1-based and the list is 0-based, so the list entry at SelectedIndex 2 is
    ''' Item(3). Any change to Text raises this event, including one made by code, and Dirty is set
    ''' even when nothing is selected and no item is updated.
    ''' </summary>
    Private Sub txtDepartmentDescription_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDepartmentDescription.TextChanged
        Dim lngIndex As Integer
        
        If lstDepartment.SelectedIndex >= 0 Then
            lngIndex = lstDepartment.SelectedIndex + 1
            mcolDepartments.Item(lngIndex).DepartmentName = txtDepartmentDescription.Text
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtDepartmentDescription_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDepartmentDescription.Enter
        Call SelectText(txtDepartmentDescription, 0)
    End Sub
    
    ''' <summary>
    ''' In update mode, with pending edits and at least one department, the edited name is copied
    ''' into the list's text so the list shows it. Cancel is passed back unchanged, so this handler
    ''' never stops focus from leaving.
    ''' </summary>
    Private Sub txtDepartmentDescription_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDepartmentDescription.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Dirty Then
            If mcolDepartments.Count > 0 Then
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    lstDepartment.Text = txtDepartmentDescription.Text
                End If
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub
    
    Private Sub txtDepartmentGLCode_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDepartmentGLCode.TextChanged
        Dim lngIndex As Integer
        
        If lstDepartment.SelectedIndex >= 0 Then
            lngIndex = lstDepartment.SelectedIndex + 1
            mcolDepartments.Item(lngIndex).DepartmentGLCode = txtDepartmentGLCode.Text
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtDepartmentGLCode_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDepartmentGLCode.Enter
        Call SelectText(txtDepartmentGLCode, 0)
    End Sub
    
    ''' <summary>
    ''' ValidDigit returns the key code to keep, or 0 to reject it. A rejected key becomes Chr(0)
    ''' and is marked Handled, so nothing is typed.
    ''' </summary>
    Private Sub txtDepartmentGLCode_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDepartmentGLCode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    
    ''' <summary>
    ''' Left-pads a non-blank code with "0" to the company's department code length; with a length
    ''' of 4, "7" becomes "0007". A blank box stays blank. Setting Text raises TextChanged again,
    ''' which stores the padded value in the collection.
    ''' </summary>
    Private Sub txtDepartmentGLCode_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDepartmentGLCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtDepartmentGLCode.Text <> "" Then
            txtDepartmentGLCode.Text = Pad((txtDepartmentGLCode.Text), "0", CInt(mobjCompany.GLCodeDepartmentLength), qgPadDirectionEnum.qgPadDirectionleft)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    
    ''' <summary>
    ''' Same 1-based mapping as the other department boxes: SelectedIndex + 1 picks the collection
    ''' item.
    ''' </summary>
    Private Sub txtDepartmentShortCode_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDepartmentShortCode.TextChanged
        Dim lngIndex As Integer
        
        If lstDepartment.SelectedIndex >= 0 Then
            lngIndex = lstDepartment.SelectedIndex + 1
            mcolDepartments.Item(lngIndex).ShortCode = txtDepartmentShortCode.Text
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtDepartmentShortCode_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDepartmentShortCode.Enter
        Call SelectText(txtDepartmentShortCode, 0)
    End Sub
    
    ''' <summary>
    ''' The division boxes follow the department pattern: list index + 1 is the item in
    ''' mcolDivisions, and Dirty is set on every change.
    ''' </summary>
    Private Sub txtDivisionDescription_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDivisionDescription.TextChanged
        Dim lngIndex As Integer
        
        If lstDivision.SelectedIndex >= 0 Then
            lngIndex = lstDivision.SelectedIndex + 1
            mcolDivisions.Item(lngIndex).DivisionName = txtDivisionDescription.Text
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtDivisionDescription_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDivisionDescription.Enter
        Call SelectText(txtDivisionDescription, 0)
    End Sub
    
    ''' <summary>
    ''' The edited division name appears in the list only in update mode, with edits pending and at
    ''' least one division loaded.
    ''' </summary>
    Private Sub txtDivisionDescription_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDivisionDescription.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Dirty Then
            If mcolDivisions.Count > 0 Then
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    lstDivision.Text = txtDivisionDescription.Text
                End If
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub
    
    Private Sub txtDivisionGLCode_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDivisionGLCode.TextChanged
        Dim lngIndex As Integer
        
        If lstDivision.SelectedIndex >= 0 Then
            lngIndex = lstDivision.SelectedIndex + 1
            mcolDivisions.Item(lngIndex).DivisionGLCode = txtDivisionGLCode.Text
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtDivisionGLCode_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDivisionGLCode.Enter
        Call SelectText(txtDivisionGLCode, 0)
    End Sub
    
    Private Sub txtDivisionGLCode_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDivisionGLCode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    
    ''' <summary>
    ''' Pads to GLCodeDivisionLength, so each level can have its own code width taken from
    ''' mobjCompany.
    ''' </summary>
    Private Sub txtDivisionGLCode_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDivisionGLCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtDivisionGLCode.Text <> "" Then
            txtDivisionGLCode.Text = Pad(txtDivisionGLCode.Text, "0", CInt(mobjCompany.GLCodeDivisionLength), qgPadDirectionEnum.qgPadDirectionleft)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    
    Private Sub txtDivisionShortCode_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDivisionShortCode.TextChanged
        Dim lngIndex As Integer
        
        If lstDivision.SelectedIndex >= 0 Then
            lngIndex = lstDivision.SelectedIndex + 1
            mcolDivisions.Item(lngIndex).ShortCode = txtDivisionShortCode.Text
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtDivisionShortCode_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtDivisionShortCode.Enter
        Call SelectText(txtDivisionShortCode, 0)
    End Sub
    
    ''' <summary>
    ''' GL codes are located through the list view's FocusedItem, not a list selection. With no
    ''' focused item nothing is written, but Dirty is still set.
    ''' </summary>
    Private Sub txtGLCode_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtGLCode.TextChanged
        Dim lngIndex As Integer
        
        If lvwGLCodes.Items.Count >= 1 Then
            If Not lvwGLCodes.FocusedItem Is Nothing Then
                lngIndex = lvwGLCodes.FocusedItem.Index + 1
                mcolGeneralLedgers.Item(lngIndex).GLCode = txtGLCode.Text
            End If
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtGLCode_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtGLCode.Enter
        Call SelectText(txtGLCode, 0)
    End Sub
    
    Private Sub txtGLCode_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGLCode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    
    ''' <summary>
    ''' With no focused item the edited code is written into the first list view row, Items(0). The
    ''' guard checks that mcolGeneralLedgers has items, not the list view.
    ''' </summary>
    Private Sub txtGLCode_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGLCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Dirty Then
            If mcolGeneralLedgers.Count > 0 Then
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    If lvwGLCodes.FocusedItem Is Nothing Then
                        lvwGLCodes.Items(0).Text = txtGLCode.Text
                    Else
                        lvwGLCodes.Items(lvwGLCodes.FocusedItem.Index).Text = txtGLCode.Text
                    End If
                End If
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub
    
    ''' <summary>
    ''' Uses the same FocusedItem.Index + 1 mapping as txtGLCode, so both boxes write to the same
    ''' general ledger item.
    ''' </summary>
    Private Sub txtGLCodeDescription_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtGLCodeDescription.TextChanged
        Dim lngIndex As Integer
        
        If lvwGLCodes.Items.Count >= 1 Then
            If Not lvwGLCodes.FocusedItem Is Nothing Then
                lngIndex = lvwGLCodes.FocusedItem.Index + 1
                mcolGeneralLedgers.Item(lngIndex).GLDescription = txtGLCodeDescription.Text
            End If
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtGLCodeDescription_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtGLCodeDescription.Enter
        Call SelectText(txtGLCodeDescription, 0)
    End Sub
    
    ''' <summary>
    ''' This is the only description box whose Validating handler calls ValidateControl. A False
    ''' result sets Cancel and keeps focus in the box.
    ''' </summary>
    Private Sub txtGLCodeDescription_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGLCodeDescription.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("txtGLCodeDescription") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub
    
    Private Sub txtLocationDescription_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtLocationDescription.TextChanged
        Dim lngIndex As Integer
        
        If lstLocation.SelectedIndex >= 0 Then
            lngIndex = lstLocation.SelectedIndex + 1
            mcolLocations.Item(lngIndex).LocationName = txtLocationDescription.Text
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtLocationDescription_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtLocationDescription.Enter
        Call SelectText(txtLocationDescription, 0)
    End Sub
    
    ''' <summary>
    ''' Same rule as the division and department names: the list text follows the box only in update
    ''' mode with edits pending.
    ''' </summary>
    Private Sub txtLocationDescription_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLocationDescription.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Dirty Then
            If mcolLocations.Count > 0 Then
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    lstLocation.Text = txtLocationDescription.Text
                End If
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub
    
    ''' <summary>
    ''' Takes every FKBS_ and FKPL_ field that points at vlngPKGeneralLedger and points it at
    ''' vlngNoneRecord instead, leaving all other fields alone. For example, with 42 and 1,
    ''' FKBS_NetPay 42 becomes 1 and FKPL_BasicPay 17 stays 17. The object is changed in place, and
    ''' the caller sees the change through ByRef.
    ''' </summary>
    Public Function UpdateCompanyGeneralLedgerCode(ByRef objCompStdGLCode As clsCompanyStandardGL, ByVal vlngPKGeneralLedger As Integer, ByVal vlngNoneRecord As Integer) As Boolean
        On Error GoTo Err_Renamed
        Dim blnOK As Boolean
        
        'Change any inadmissible general ledger
        With objCompStdGLCode
            If .FKBS_TaxPaid = vlngPKGeneralLedger Then .FKBS_TaxPaid = vlngNoneRecord
            If .FKBS_NetEmployeeNI = vlngPKGeneralLedger Then .FKBS_NetEmployeeNI = vlngNoneRecord
            If .FKBS_NetEmployerNI = vlngPKGeneralLedger Then .FKBS_NetEmployerNI = vlngNoneRecord
            If .FKBS_EmployeePension = vlngPKGeneralLedger Then .FKBS_EmployeePension = vlngNoneRecord
            If .FKBS_EmployerPension = vlngPKGeneralLedger Then .FKBS_EmployerPension = vlngNoneRecord
            If .FKBS_StudentLoan = vlngPKGeneralLedger Then .FKBS_StudentLoan = vlngNoneRecord
            If .FKBS_NetPay = vlngPKGeneralLedger Then .FKBS_NetPay = vlngNoneRecord
            If .FKBS_SSPRecovery = vlngPKGeneralLedger Then .FKBS_SSPRecovery = vlngNoneRecord
            If .FKBS_SMPRecovery = vlngPKGeneralLedger Then .FKBS_SMPRecovery = vlngNoneRecord
            If .FKBS_SMPCompensation = vlngPKGeneralLedger Then .FKBS_SMPCompensation = vlngNoneRecord
            If .FKBS_SAPRecovery = vlngPKGeneralLedger Then .FKBS_SAPRecovery = vlngNoneRecord
            If .FKBS_SAPCompensation = vlngPKGeneralLedger Then .FKBS_SAPCompensation = vlngNoneRecord
            If .FKBS_SPPRecovery = vlngPKGeneralLedger Then .FKBS_SPPRecovery = vlngNoneRecord
            If .FKBS_SPPCompensation = vlngPKGeneralLedger Then .FKBS_SPPCompensation = vlngNoneRecord
            If .FKBS_ASPRecovery = vlngPKGeneralLedger Then .FKBS_ASPRecovery = vlngNoneRecord
            If .FKBS_ASPCompensation = vlngPKGeneralLedger Then .FKBS_ASPCompensation = vlngNoneRecord
            If .FKBS_AEODeductions = vlngPKGeneralLedger Then .FKBS_AEODeductions = vlngNoneRecord
            If .FKBS_LoanDeductions = vlngPKGeneralLedger Then .FKBS_LoanDeductions = vlngNoneRecord
        
            If .FKPL_BasicPay = vlngPKGeneralLedger Then .FKPL_BasicPay = vlngNoneRecord
            If .FKPL_TotalGrossPay = vlngPKGeneralLedger Then .FKPL_TotalGrossPay = vlngNoneRecord
            If .FKPL_EmployerPension = vlngPKGeneralLedger Then .FKPL_EmployerPension = vlngNoneRecord
            If .FKPL_NetEmployerNI = vlngPKGeneralLedger Then .FKPL_NetEmployerNI = vlngNoneRecord
            If .FKPL_AEOAdminCharges = vlngPKGeneralLedger Then .FKPL_AEOAdminCharges = vlngNoneRecord
            If .FKPL_SSPPaid = vlngPKGeneralLedger Then .FKPL_SSPPaid = vlngNoneRecord
            If .FKPL_SMPPaid = vlngPKGeneralLedger Then .FKPL_SMPPaid = vlngNoneRecord
            If .FKPL_SAPPaid = vlngPKGeneralLedger Then .FKPL_SAPPaid = vlngNoneRecord
            If .FKPL_SPPPaid = vlngPKGeneralLedger Then .FKPL_SPPPaid = vlngNoneRecord
            If .FKPL_ASPPaid = vlngPKGeneralLedger Then .FKPL_ASPPaid = vlngNoneRecord
            If .FKPL_SSPRecovery = vlngPKGeneralLedger Then .FKPL_SSPRecovery = vlngNoneRecord
            If .FKPL_SMPRecovery = vlngPKGeneralLedger Then .FKPL_SMPRecovery = vlngNoneRecord
            If .FKPL_SMPCompensation = vlngPKGeneralLedger Then .FKPL_SMPCompensation = vlngNoneRecord
            If .FKPL_SAPRecovery = vlngPKGeneralLedger Then .FKPL_SAPRecovery = vlngNoneRecord
            If .FKPL_SAPCompensation = vlngPKGeneralLedger Then .FKPL_SAPCompensation = vlngNoneRecord
            If .FKPL_SPPRecovery = vlngPKGeneralLedger Then .FKPL_SPPRecovery = vlngNoneRecord
            If .FKPL_SPPCompensation = vlngPKGeneralLedger Then .FKPL_SPPCompensation = vlngNoneRecord
            If .FKPL_ASPRecovery = vlngPKGeneralLedger Then .FKPL_ASPRecovery = vlngNoneRecord
            If .FKPL_ASPCompensation = vlngPKGeneralLedger Then .FKPL_ASPCompensation = vlngNoneRecord
        End With
        
        'Update Company General Ledger code
        blnOK = gobjVELRERIX.TorteTecUpdateEntity("CompanyStandardGL", objCompStdGLCode)
        
        ' Returns True once the update call comes back without raising; the Boolean result in
        ' blnOK has no effect on the return value.
        UpdateCompanyGeneralLedgerCode = True
        
        Exit Function
Err_Renamed: 
        Dim objError As ErrObject
        objError = Err
        
        ' "NORSAVEL" is replaced with this form and method name so the caller can see where the
        ' error came from. A source set by a deeper layer is kept unchanged.
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmDivDepLoc.UpdateCompanyGeneralLedgerCode"
        End If
        
        ' Unlike the button handlers, the error is raised again so the calling code decides how to
        ' report it.
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function
    ''' <summary>
    ''' Changes only the additions and deductions whose FKGeneralLedger matches, with one update
    ''' call per changed item. If an update raises partway through the loop, the items already
    ''' written stay written and the rest are skipped.
    ''' </summary>
    Public Function UpdateAddDedFKGLCode(ByRef colAdditionDeductions As clsAdditionDeductions, ByVal vlngPKGeneralLedger As Integer, ByVal vlngNoneRecord As Integer) As Boolean
        On Error GoTo Err_Renamed
        Dim objAdditionDeduction As clsAdditionDeduction
        Dim blnOK As Boolean
        
        For Each objAdditionDeduction In colAdditionDeductions.CollectionObj
            If objAdditionDeduction.FKGeneralLedger = vlngPKGeneralLedger Then
                objAdditionDeduction.FKGeneralLedger = vlngNoneRecord
                blnOK = gobjVELRERIX.TorteTecUpdateEntity("AdditionDeduction", objAdditionDeduction)
            End If
        Next objAdditionDeduction
        
        UpdateAddDedFKGLCode = True
        
        Exit Function
Err_Renamed: 
        Dim objError As ErrObject
        objError = Err
        
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmDivDepLoc.UpdateAddDedFKGLCode"
        End If
        
        ' The renamed source travels with the error that is raised again to the caller.
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function
    ''' <summary>
    ''' The location boxes follow the same pattern, with list index + 1 giving the item in
    ''' mcolLocations.
    ''' </summary>
    Private Sub txtLocationGLCode_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtLocationGLCode.TextChanged
        Dim lngIndex As Integer
        
        If lstLocation.SelectedIndex >= 0 Then
            lngIndex = lstLocation.SelectedIndex + 1
            mcolLocations.Item(lngIndex).LocationGLCode = txtLocationGLCode.Text
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtLocationGLCode_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtLocationGLCode.Enter
        Call SelectText(txtLocationGLCode, 0)
    End Sub
    
    Private Sub txtLocationGLCode_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLocationGLCode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    
    ''' <summary>
    ''' Pads to GLCodeLocationLength; a blank entry is left blank rather than filled with zeros.
    ''' </summary>
    Private Sub txtLocationGLCode_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLocationGLCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtLocationGLCode.Text <> "" Then
            txtLocationGLCode.Text = Pad(txtLocationGLCode.Text, "0", CInt(mobjCompany.GLCodeLocationLength), qgPadDirectionEnum.qgPadDirectionleft)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    
    Private Sub txtLocationShortCode_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtLocationShortCode.TextChanged
        Dim lngIndex As Integer
        
        If lstLocation.SelectedIndex >= 0 Then
            lngIndex = lstLocation.SelectedIndex + 1
            mcolLocations.Item(lngIndex).ShortCode = txtLocationShortCode.Text
        End If
        
        Dirty = True
    End Sub
    
    Private Sub txtLocationShortCode_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtLocationShortCode.Enter
        Call SelectText(txtLocationShortCode, 0)
    End Sub
    
    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("test")
    End Sub
    
    ''' <summary>
    ''' Runs on both selection and deselection, as long as the list view has rows, and then
    ''' refreshes the GL edit boxes.
    ''' </summary>
    Private Sub lvwGLCodes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwGLCodes.SelectedIndexChanged
        If lvwGLCodes.Items.Count >= 1 Then
            Call PopulateControls(qgEntity.qgEntityGLCodes)
        End If
    End Sub
    
    ''' <summary>
    ''' F1 opens help for this form through ShowHelp.
    ''' </summary>
    Private Sub frmDivDepLoc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call ShowHelp(Me)
        End If
    End Sub

    ''' <summary>
    ''' Starts the file dialog in the folder of the current logo path and with its file name, or in
    ''' the application folder when no logo is set.
    ''' </summary>
    Private Sub cmdDivisionLogoBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDivisionLogoBrowse.Click
        On Error GoTo Err_Renamed
        Dim colFilter As String
        Dim strDefExt As String
        Dim varInitialDir As String
        Dim varBrowseFileName As String
        
        colFilter = "Image Files (*.gif; *.bmp; *.jpg| *.gif;*.bmp;*.jpg"
        strDefExt = ".bmp"
        
        varInitialDir = My.Application.Info.DirectoryPath
        
        If txtDivisionLogo.Text = "" Then
            varInitialDir = My.Application.Info.DirectoryPath
            varBrowseFileName = ""
        Else
            varInitialDir = GetPathFromFileSpec(txtDivisionLogo.Text)
            varBrowseFileName = GetFileNameFromFileSpec(txtDivisionLogo.Text)
        End If
        
        With dlgBrowseOpen
            .InitialDirectory = varInitialDir
            .Title = "Select Image"
            .ShowReadOnly = False
            .FileName = varBrowseFileName
            .Filter = colFilter
            .ShowDialog()

            ' The ShowDialog result is not checked. The box changes only when the dialog's
            ' FileName is non-empty and names an existing file, and Dirty is set here as well as
            ' by TextChanged.
            If dlgBrowseOpen.FileName <> "" And System.IO.File.Exists(dlgBrowseOpen.FileName) Then
                txtDivisionLogo.Text = dlgBrowseOpen.FileName
                Dirty = True
            End If
        End With
        
        Exit Sub
Err_Renamed: 
        Dim objError As ErrObject
        objError = Err
        
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmDivDepLoc.cmdDivisionLogoBrowse_Click"
        End If
        
        Call DisplayErrorMessage(Err)
        objError = Nothing
    End Sub
    Public Function UpdateCompanyLogo(ByVal vlngFKCompany As Integer, ByVal vstrLogoFile As String) As Boolean
        Dim blnResult As Boolean
        
        UpdateCompanyLogo = blnResult
    End Function

    ''' <summary>
    ''' Any logo path change, typed or browsed, marks the form as changed.
    ''' </summary>
    Private Sub txtDivisionLogo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDivisionLogo.TextChanged
        Dirty = True
    End Sub
    
    ''' <summary>
    ''' The logo path is checked by ValidateControl only when there are pending edits; a failure
    ''' keeps focus on the box.
    ''' </summary>
    Private Sub txtDivisionLogo_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDivisionLogo.Validating
        Dim Cancel As Boolean = e.Cancel
        If Dirty Then
            If ValidateControl("txtDivisionLogo") = False Then Cancel = True
        End If
        e.Cancel = Cancel
    End Sub
    
    ''' <summary>
    ''' Writes only when the global data has Bureau or Specialist set; otherwise nothing is stored
    ''' and the result stays True. An empty file name clears imgLogo on the division row. An
    ''' existing file is stored as binary, and a missing file returns False without touching the
    ''' database. A division key with no row also returns True.
    ''' </summary>
    Public Function UpdateDivisionLogo(ByVal vlngPKDivision As Integer, ByVal vstrLogoFile As String) As Boolean
        On Error GoTo Err_Renamed
        Dim objRec As ADODB.Recordset
        Dim strSQL As String
        Dim objStream As ADODB.Stream
        
        Dim blnResult As Boolean = True
        
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            'Continue to save
            If vstrLogoFile = "" Then
                'Remove logo
                strSQL = "Select * from tblDivision where lngPKDivision = " & vlngPKDivision
                objRec = New ADODB.Recordset

                objRec.LockType = ADODB.LockTypeEnum.adLockOptimistic
                ' The optimistic lock type is set on the recordset and also passed to the select
                ' call, so the row can be edited and updated through the recordset.
                If gobjVELRERIX.TorteTecSelectRecordset(strSQL, objRec, ADODB.LockTypeEnum.adLockOptimistic) Then
                    ' BOF and EOF are both True only on an empty recordset, which happens when no
                    ' division row matches the key.
                    If Not (objRec.BOF And objRec.EOF) Then
                        objRec.MoveFirst()
                        objRec.Fields("imgLogo").Value = ""
                        objRec.Update()
                        objRec.Close()
                    End If
                End If
            Else
                If System.IO.File.Exists(vstrLogoFile) Then
                    'Open stream
                    objStream = New ADODB.Stream
                    With objStream
                        ' Binary mode lets LoadFromFile read the image bytes unchanged.
                        .Type = ADODB.StreamTypeEnum.adTypeBinary
                        .Open()
                        .LoadFromFile(vstrLogoFile)
                    End With
        
                    strSQL = "Select * from tblDivision where lngPKDivision = " & vlngPKDivision
                    objRec = New ADODB.Recordset
                    objRec.LockType = ADODB.LockTypeEnum.adLockOptimistic
                    If gobjVELRERIX.TorteTecSelectRecordset(strSQL, objRec, ADODB.LockTypeEnum.adLockOptimistic) Then
                        If Not (objRec.BOF And objRec.EOF) Then
                            objRec.MoveFirst()
                            ' Read with no count returns the whole stream from its current
                            ' position, which is the start after LoadFromFile, so the entire file
                            ' goes into the field.
                            objRec.Fields("imgLogo").Value = objStream.Read
                            objRec.Update()
                            objRec.Close()
                        End If
                    End If
            
                    objStream.Close()
                    objStream = Nothing
                    objRec = Nothing
                Else
                    blnResult = False
                End If
                
            End If
        End If
        
        UpdateDivisionLogo = blnResult
        
        Exit Function
Err_Renamed: 
        Dim objError As ErrObject
        objError = Err
        
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmDivDepLoc.UpdateDivisionLogo"
        End If
        
        ' The stream and any open recordset are closed before the error is raised again. The state
        ' check avoids calling Close on a recordset that never opened.
        If Not objStream Is Nothing Then objStream.Close()
        If Not objRec Is Nothing AndAlso objRec.State = ADODB.ObjectStateEnum.adStateOpen Then objRec.Close()
        
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function
End Class
