' Implements the delete, save, undo and insert actions for a form whose tab control switches
' between divisions, departments, locations and general ledger codes, and the selected tab index
' decides which entity each method works on. A delete first counts related pay, employee,
' addition/deduction and pension fund rows and asks for confirmation. It then opens a transaction
' and locks the company record, moves references from the doomed record to a key fetched for the
' company, deletes and audits the record, unlocks the company, and commits or rolls back. Saving
' dispatches on ModificationMode, and inserts run the tab-specific validate-and-insert routine
' inside their own transaction. Every method that has an error handler re-raises errors after
' renaming a source of NORSAVEL to its own procedure name.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations
Imports ADODB
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modMain
Imports System.Drawing.Imaging

Partial Friend Class frmDivDepLoc
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Despite the template note below, this routine performs the delete itself once the user
    ''' confirms, and it returns True when the user declines, False when the delete is blocked or
    ''' fails, and the delete result otherwise. It reads the current records mobjDivision,
    ''' mobjDepartment, mobjLocation, mobjGeneralLedger and mobjCompany, so those must already hold
    ''' the row shown on the selected tab.
    ''' </summary>
    Public Overloads Function ModificationDeleteData() As Object
        'This function should contain the following instructions:
        '
        'Verify (do not perform) Data Delete
        'Return (boolean) True or False
        '
        On Error GoTo ErrorHandler
        Dim llngAccountDelete As Long
        Dim lintAddDednDelete As Integer
        Dim lintPenFundDelete As Integer
        Dim lcurOrigCursor As System.Windows.Forms.Cursor
        Dim lintResult As Integer
        Dim lintTabNumber As Integer
        Dim lintTotalActive As Integer
        Dim lobjAdditionDeductions As clsAdditionDeductions
        Dim lobjCompanyStandardGLs As clsCompanyStandardGLs
        Dim lcolDepartments As clsDepartments
        Dim lcolDivisions As clsDivisions
        Dim lcolEmployees As clsEmployees
        Dim lcolGeneralLedgers As clsGeneralLedgers
        Dim lcolLocations As clsLocations
        Dim lcolPays As clsPays
        Dim lcolPensionFunds As clsPensionFunds
        Dim ldtmLockedDate As Date
        Dim lintToLocation As Integer
        Dim lobjCompanyStandardGL As clsCompanyStandardGL
        Dim lobjEmployee As clsEmployee
        Dim lobjPay As clsPay
        Dim lobjPensionFund As clsPensionFund
        Dim lstrLockedBy As String
        Dim lblnResult As Boolean
        ' Starts True and is only ever set to False, by any failed employee or pay update in the
        ' division, department or location cascades.
        Dim lblnCascadeOK As Boolean = True
        Dim lstrConfirmMessage As String = ""

        'Set the cursor to the hourglass (default)
        lcurOrigCursor = System.Windows.Forms.Cursor.Current
        ' The original cursor is saved above and restored at PROC_EXIT, so the normal exit path
        ' puts back whatever cursor was showing before.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lintTotalActive = 0
        ' The index picks the entity: 0 division, 1 department, 2 location, 3 general ledger code.
        ' Three Select Case blocks in this routine rely on the same numbering, so they must stay
        ' aligned if tabs are reordered.
        lintTabNumber = tabDivDepLocGL.SelectedIndex

        'If the user wishes to delete a Division/Department/Location, check
        '	  that no pay records relating to that Division/Department/Location
        '	  exist
        Select Case lintTabNumber
            Case 0
                ' Any pay row holding this division key blocks the delete. The warning is shown,
                ' no confirmation message is built, and the nonzero count skips the whole delete
                ' block further down, so the function returns False.
                llngAccountDelete = gobjVELRERIX.TorteTecCountEntityByFK("Pay", "Division", mobjDivision.PKDivision)
                If llngAccountDelete > 0 Then
                    Call DisplayWarningMessage("Employees have been paid in this Division. It can not be deleted.")
                Else
                    'Check that no employee records relating to that Division exist
                    lintTotalActive = gobjVELRERIX.TorteTecCountEntityByFK("Employee", "Division", mobjDivision.PKDivision)
                    ' Employees do not block the delete; they only change the prompt. For example,
                    ' a count of 4 gives "This Division contains 4 Employees", a blank line, then
                    ' "Are you sure you want to delete ?".
                    If lintTotalActive > 0 Then
                        lstrConfirmMessage = "This Division contains " & CStr(lintTotalActive) & " Employees" & vbCrLf & vbCrLf & "Are you sure you want to delete ?"
                    Else
                        lstrConfirmMessage = "Are you sure you want to delete this Division ?"
                    End If
                End If
            Case 1
                llngAccountDelete = gobjVELRERIX.TorteTecCountEntityByFK("Pay", "Department", mobjDepartment.PKDepartment)
                If llngAccountDelete > 0 Then
                    Call DisplayWarningMessage("Employees have been paid in this Department. It can not be deleted.")
                Else
                    'Check that no employee records relating to that Department exist
                    lintTotalActive = gobjVELRERIX.TorteTecCountEntityByFK("Employee", "Department", mobjDepartment.PKDepartment)
                    If lintTotalActive > 0 Then
                        lstrConfirmMessage = "This Department contains " & CStr(lintTotalActive) & " Employees" & vbCrLf & vbCrLf & "Are you sure you want to delete ?"
                    Else
                        lstrConfirmMessage = "Are you sure you want to delete this Department ?"
                    End If
                End If
            Case 2
                llngAccountDelete = gobjVELRERIX.TorteTecCountEntityByFK("Pay", "Location", mobjLocation.PKLocation)
                If llngAccountDelete > 0 Then
                    Call DisplayWarningMessage("Employees have been paid in this Location. It can not be deleted.")
                Else
                    'Check that no employee records relating to that Location exist
                    lintTotalActive = gobjVELRERIX.TorteTecCountEntityByFK("Employee", "Location", mobjLocation.PKLocation)
                    If lintTotalActive > 0 Then
                        lstrConfirmMessage = "This Location contains " & CStr(lintTotalActive) & " Employees" & vbCrLf & vbCrLf & "Are you sure you want to delete ?"
                    Else
                        lstrConfirmMessage = "Are you sure you want to delete this Location ?"
                    End If
                End If
            Case 3
                'Find out whether GL Code is used in any Pay records
                lintAddDednDelete = gobjVELRERIX.TorteTecCountEntityByFK("AdditionDeduction", "GeneralLedger", mobjGeneralLedger.PKGeneralLedger)
                ' General ledger codes have no pay check, so llngAccountDelete keeps its default
                ' of 0 on this tab and the confirmation prompt is always reached.
                lintPenFundDelete = gobjVELRERIX.TorteTecCountEntityByFK("PensionFund", "GeneralLedger", mobjGeneralLedger.PKGeneralLedger)
                ' The prompt lists only the nonzero counts. With 3 addition/deduction rows and 2
                ' pension funds it reads "This General Ledger Code is used in 3 Addition and
                ' Deduction records and 2 Pension Fund records"; with only 2 pension funds the "
                ' and " joiner is skipped.
                If lintAddDednDelete > 0 Or lintPenFundDelete > 0 Then
                    lstrConfirmMessage = "This General Ledger Code is used in "
                    If lintAddDednDelete > 0 Then
                        lstrConfirmMessage = lstrConfirmMessage & CStr(lintAddDednDelete) & " Addition and Deduction records"
                    End If
                    If lintPenFundDelete > 0 Then
                        If lintAddDednDelete > 0 Then
                            lstrConfirmMessage = lstrConfirmMessage & " and "
                        End If
                        lstrConfirmMessage = lstrConfirmMessage & CStr(lintPenFundDelete) & " Pension Fund records"
                    End If
                    lstrConfirmMessage = lstrConfirmMessage & vbCrLf & vbCrLf & "Are you sure you want to delete ?"
                Else
                    lstrConfirmMessage = "Are you sure you want to delete this GL Code ?"
                End If
        End Select

        ' Zero here means either that no pay row uses the division, department or location key, or
        ' that the GL tab is selected.
        If llngAccountDelete = 0 Then
            ' MsgBox returns a MsgBoxResult, which is stored in an Integer and compared against
            ' MsgBoxResult.Yes.
            lintResult = MsgBox(lstrConfirmMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
            If lintResult = MsgBoxResult.Yes Then
                'Perform Data Delete
                'Cascade delete
                lcolEmployees = New clsEmployees
                ' Loads Employee entities into lcolEmployees before the transaction opens, passing
                ' Nothing and the None field-selection and sort values. The cascades below then
                ' filter these objects in memory by comparing foreign keys.
                lblnResult = gobjVELRERIX.TorteTecSelectEntities("Employee", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionNone, lcolEmployees, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone)
                ' The company lock is taken only after the transaction begins, and it is released
                ' before the commit or rollback below.
                If gobjVELRERIX.TorteTecBeginTransaction Then
                    lstrLockedBy = gobjGlobalData.CurrentUser.UserName
                    ' The lock call is given lstrLockedBy and ldtmLockedDate, and the warning
                    ' below reads them back to report who holds the lock and since when.
                    If LockUnlockCompany(CInt(mobjCompany.PKCompany), clsQTACBL.TorteTecRecLockEnum.qgRecLockLock, lstrLockedBy, ldtmLockedDate) Then
                        Select Case lintTabNumber
                            Case 0 'Division
                                ' Reassignment runs only when the earlier count found employees in
                                ' this division; with none, the code goes straight to the delete.
                                If lintTotalActive > 0 Then
                                    lcolDivisions = New clsDivisions
                                    Call SelectDivisionRecords(lcolDivisions)
                                    ' The key written into lintToLocation replaces the deleted
                                    ' division's key on every matching employee and pay row below.
                                    Call gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Division", CInt(mobjCompany.PKCompany), lintToLocation)
                                    For Each lobjEmployee In lcolEmployees.CollectionObj
                                        If lobjEmployee.FKDivision = mobjDivision.PKDivision Then
                                            lobjEmployee.FKDivision = lintToLocation
                                            If Not gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployee) Then lblnCascadeOK = False
                                        End If
                                        ' Each employee gets a fresh pay collection. Pays are
                                        ' checked for every employee in lcolEmployees, not only
                                        ' for those whose own division matched.
                                        lcolPays = New clsPays
                                        lblnResult = gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(lobjEmployee.PKEmployee), lcolPays)
                                        For Each lobjPay In lcolPays.CollectionObj
                                            If lobjPay.FKDivision = mobjDivision.PKDivision Then
                                                lobjPay.FKDivision = lintToLocation
                                                If Not gobjVELRERIX.TorteTecUpdateEntity("Pay", lobjPay) Then lblnCascadeOK = False
                                            End If
                                        Next lobjPay
                                    Next lobjEmployee
                                End If
                                ' AndAlso short-circuits, so TorteTecDeleteEntity is never called
                                ' once any cascade update has failed.
                                lblnResult = lblnCascadeOK AndAlso gobjVELRERIX.TorteTecDeleteEntity("Division", mobjDivision)
                                If lblnResult Then
                                    ' The audit entry is written inside the open transaction,
                                    ' after the delete succeeds and before the company is
                                    ' unlocked.
                                    Call WriteAuditDivision(gobjGlobalData.CurrentCompany, mobjDivision, "DELETE")
                                    lstrConfirmMessage = "Division " & Trim(mobjDivision.DivisionName) & " deleted"
                                Else
                                    lstrConfirmMessage = "Division " & Trim(mobjDivision.DivisionName) & " could not be deleted"
                                    Call DisplayInformationMessage(lstrConfirmMessage)
                                End If
                            Case 1 'Department
                                If lintTotalActive > 0 Then
                                    lcolDepartments = New clsDepartments
                                    Call SelectDepartmentRecords(lcolDepartments)
                                    ' Same cascade as the division case, using department foreign
                                    ' keys on employees and pays.
                                    Call gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Department", CInt(mobjCompany.PKCompany), lintToLocation)
                                    For Each lobjEmployee In lcolEmployees.CollectionObj
                                        If lobjEmployee.FKDepartment = mobjDepartment.PKDepartment Then
                                            lobjEmployee.FKDepartment = lintToLocation
                                            If Not gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployee) Then lblnCascadeOK = False
                                        End If
                                        lcolPays = New clsPays
                                        lblnResult = gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(lobjEmployee.PKEmployee), lcolPays)
                                        For Each lobjPay In lcolPays.CollectionObj
                                            If lobjPay.FKDepartment = mobjDepartment.PKDepartment Then
                                                lobjPay.FKDepartment = lintToLocation
                                                If Not gobjVELRERIX.TorteTecUpdateEntity("Pay", lobjPay) Then lblnCascadeOK = False
                                            End If
                                        Next lobjPay
                                    Next lobjEmployee
                                End If
                                lblnResult = lblnCascadeOK AndAlso gobjVELRERIX.TorteTecDeleteEntity("Department", mobjDepartment)
                                If lblnResult Then
                                    Call WriteAuditDepartment(gobjGlobalData.CurrentCompany, mobjDepartment, "DELETE")
                                    lstrConfirmMessage = "Department " & Trim(mobjDepartment.DepartmentName) & " deleted"
                                Else
                                    lstrConfirmMessage = "Department " & Trim(mobjDepartment.DepartmentName) & " could not be deleted"
                                    Call DisplayInformationMessage(lstrConfirmMessage)
                                End If
                            Case 2 'Location
                                If lintTotalActive > 0 Then
                                    lcolLocations = New clsLocations
                                    Call SelectLocationRecords(lcolLocations)
                                    ' Same cascade as the division case, using location foreign
                                    ' keys on employees and pays.
                                    Call gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Location", CInt(mobjCompany.PKCompany), lintToLocation)
                                    For Each lobjEmployee In lcolEmployees.CollectionObj
                                        If lobjEmployee.FKLocation = mobjLocation.PKLocation Then
                                            lobjEmployee.FKLocation = lintToLocation
                                            If Not gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployee) Then lblnCascadeOK = False
                                        End If
                                        lcolPays = New clsPays
                                        lblnResult = gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(lobjEmployee.PKEmployee), lcolPays)
                                        For Each lobjPay In lcolPays.CollectionObj
                                            If lobjPay.FKLocation = mobjLocation.PKLocation Then
                                                lobjPay.FKLocation = lintToLocation
                                                If Not gobjVELRERIX.TorteTecUpdateEntity("Pay", lobjPay) Then lblnCascadeOK = False
                                            End If
                                        Next lobjPay
                                    Next lobjEmployee
                                End If
                                lblnResult = lblnCascadeOK AndAlso gobjVELRERIX.TorteTecDeleteEntity("Location", mobjLocation)
                                If lblnResult Then
                                    Call WriteAuditLocation(gobjGlobalData.CurrentCompany, mobjLocation, "DELETE")
                                    lstrConfirmMessage = "Location " & Trim(mobjLocation.LocationName) & " deleted"
                                Else
                                    lstrConfirmMessage = "Location " & Trim(mobjLocation.LocationName) & " could not be deleted"
                                    Call DisplayInformationMessage(lstrConfirmMessage)
                                End If
                            Case 3 'GeneralLedgers
                                lcolGeneralLedgers = New clsGeneralLedgers
                                Call SelectGLRecords(lcolGeneralLedgers)
                                ' The GL case touches no employees or pays. Instead,
                                ' additions/deductions, pension funds and company standard GL
                                ' codes that refer to the deleted code are pointed at the key
                                ' returned here.
                                Call gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", CInt(mobjCompany.PKCompany), lintToLocation)
                                'Update the Additions and Deductions that use the selected GL code
                                'with the PK of the first GL code
                                If lintAddDednDelete > 0 Then
                                    lobjAdditionDeductions = New clsAdditionDeductions
                                    ' Additions and deductions are fetched as two separate
                                    ' company-wide sets, each into a new collection. Both sets go
                                    ' through UpdateAddDedFKGLCode with the old key and the
                                    ' replacement key.
                                    lblnResult = gobjVELRERIX.TorteTecSelectAdditionsForCompany(CInt(mobjCompany.PKCompany), lobjAdditionDeductions)
                                    Call UpdateAddDedFKGLCode(lobjAdditionDeductions, mobjGeneralLedger.PKGeneralLedger, lintToLocation)
                                    lobjAdditionDeductions = New clsAdditionDeductions
                                    lblnResult = gobjVELRERIX.TorteTecSelectDeductionsForCompany(CInt(mobjCompany.PKCompany), lobjAdditionDeductions)
                                    Call UpdateAddDedFKGLCode(lobjAdditionDeductions, mobjGeneralLedger.PKGeneralLedger, lintToLocation)
                                End If
                                If lintPenFundDelete > 0 Then
                                    'Update the Pension Funds that use the selected GL code
                                    'with the PK of the first GL code
                                    lcolPensionFunds = New clsPensionFunds
                                    lblnResult = gobjVELRERIX.TorteTecSelectPensionFundsForCompany(CInt(mobjCompany.PKCompany), lcolPensionFunds)
                                    ' Only pension funds whose FKGeneralLedger equals the deleted
                                    ' code's key are changed and saved.
                                    For Each lobjPensionFund In lcolPensionFunds.CollectionObj
                                        If lobjPensionFund.FKGeneralLedger = mobjGeneralLedger.PKGeneralLedger Then
                                            lobjPensionFund.FKGeneralLedger = lintToLocation
                                            lblnResult = gobjVELRERIX.TorteTecUpdateEntity("PensionFund", lobjPensionFund)
                                        End If
                                    Next lobjPensionFund
                                End If

                                'Update the Companies that use the selected GL code
                                'with the PK of the first GL code
                                lobjCompanyStandardGLs = New clsCompanyStandardGLs
                                ' Every standard GL row for the company is handed to
                                ' UpdateCompanyGeneralLedgerCode along with the old and the
                                ' replacement key.
                                lblnResult = gobjVELRERIX.TorteTecSelectCompanyStandardGLCodes(CInt(mobjCompany.PKCompany), lobjCompanyStandardGLs)
                                For Each lobjCompanyStandardGL In lobjCompanyStandardGLs.CollectionObj
                                    Call UpdateCompanyGeneralLedgerCode(lobjCompanyStandardGL, mobjGeneralLedger.PKGeneralLedger, lintToLocation)
                                Next lobjCompanyStandardGL

                                'Delete the General Ledger code
                                '-----------------------------------------------
                                lblnResult = gobjVELRERIX.TorteTecDeleteEntity("GeneralLedger", mobjGeneralLedger)
                                ' On this tab only the GL delete result sets lblnResult here, so
                                ' it alone decides commit or rollback unless the unlock fails.
                                If lblnResult Then
                                    Call WriteAuditGeneralLedger(gobjGlobalData.CurrentCompany, mobjGeneralLedger, "DELETE")
                                    lstrConfirmMessage = "General Ledger Code " & Trim(mobjGeneralLedger.GLCode) & " deleted"
                                Else
                                    lstrConfirmMessage = "General Ledger Code " & Trim(mobjGeneralLedger.GLCode) & " could not be deleted"
                                    Call DisplayInformationMessage(lstrConfirmMessage)
                                End If
                        End Select
                        ' lstrLockedBy is reset to the current user before unlocking, because the
                        ' lock call above was given the same variable and the warning reads it
                        ' back as the lock holder.
                        lstrLockedBy = gobjGlobalData.CurrentUser.UserName
                        If Not LockUnlockCompany(CInt(mobjCompany.PKCompany), clsQTACBL.TorteTecRecLockEnum.qgRecLockUnlock, lstrLockedBy, ldtmLockedDate) Then
                            ' A failed unlock overrides a successful delete: lblnResult becomes
                            ' False, so the transaction is rolled back and the generic failure
                            ' text is shown.
                            lblnResult = False
                            lstrConfirmMessage = "The record could not be deleted"
                            Call DisplayWarningMessage("Company record was locked by " & lstrLockedBy & " at " & CStr(ldtmLockedDate) & ".")
                        End If
                    Else
                        ' When the lock cannot be taken, nothing is changed and lblnResult is
                        ' False, which leads to the rollback branch.
                        lblnResult = False
                        Call DisplayWarningMessage("Company record was locked by " & lstrLockedBy & " at " & CStr(ldtmLockedDate) & ".")
                    End If
                    'Cascade delete ends
                Else
                    lstrConfirmMessage = "Failed to open transaction"
                End If 'If gobjVELRERIX.TorteTecBeginTransaction Then

                ' Commit or rollback depends only on the last value of lblnResult: the delete
                ' result, or False from a failed lock or unlock. A failed cascade update stops
                ' the delete, so lblnResult is then False.
                If lblnResult Then
                    ' A failed commit replaces the success text with the commit error, and that
                    ' text is shown by the failure check further down.
                    If Not gobjVELRERIX.TorteTecCommitTransaction() Then
                        lstrConfirmMessage = "Failed to commit transaction"
                        lblnResult = False
                    Else
                        ' The success message is shown only after the commit has gone through.
                        Call DisplayInformationMessage(lstrConfirmMessage)
                        'Remove the deleted entry from its list
                        Select Case lintTabNumber
                            Case 0
                                ' The list is reloaded from the database for the company. If it
                                ' comes back empty, the tab's edit controls are cleared so they do
                                ' not keep showing the deleted record.
                                Call PopulateDivisionList(CInt(mobjCompany.PKCompany))
                                If mcolDivisions.Count = 0 Then
                                    Call ClearCurrentTabControls()
                                End If
                            Case 1
                                Call PopulateDepartmentList(CInt(mobjCompany.PKCompany))
                                If mcolDepartments.Count = 0 Then
                                    Call ClearCurrentTabControls()
                                End If
                            Case 2
                                Call PopulateLocationList(CInt(mobjCompany.PKCompany))
                                If mcolLocations.Count = 0 Then
                                    Call ClearCurrentTabControls()
                                End If
                            Case 3
                                Call PopulateGeneralLedgerListView(CInt(mobjCompany.PKCompany))
                                If mcolGeneralLedgers.Count = 0 Then
                                    Call ClearCurrentTabControls()
                                End If
                        End Select
                    End If
                Else
                    ' Only a failed rollback changes the message. Otherwise the text already set
                    ' by the delete, lock or unlock step is what gets shown below.
                    If Not gobjVELRERIX.TorteTecRollbackTransaction() Then
                        lstrConfirmMessage = "Failed to rollback the transaction"
                        lblnResult = False
                    End If
                End If
            Else
                ' Declining the confirmation counts as success, so the caller sees True and no
                ' failure message is displayed.
                lblnResult = True
            End If
            ' Reached for declined-then-skipped cases only when lblnResult is False, that is,
            ' after a rollback, a failed commit or a failed lock or unlock.
            If lblnResult = False Then
                'Record could not be deleted - display message
                Call DisplayInformationMessage(lstrConfirmMessage)
            End If
        End If


PROC_EXIT:
        'Set the cursor back to it's original state
        System.Windows.Forms.Cursor.Current = lcurOrigCursor
        ' The Boolean is returned through the Object return type, so callers receive a boxed True
        ' or False.
        ModificationDeleteData = lblnResult

        Exit Function

ErrorHandler:
        With Err()
            ' The source is compared in upper case, so an error from NORSAVEL in any letter case
            ' is relabelled with this procedure's name before being raised again to the caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.ModificationDeleteData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Starts from True and sets False only when the insert or update for the current mode reports
    ''' failure. It has no error handler of its own, so errors from InsertData, UpdateData or
    ''' PopulateCurrentCompany go straight to the caller.
    ''' </summary>
    Public Overloads Function ModificationSave() As Object
        'This function should contain the following instructions:
        '
        'Verify, Validate and Save Data
        'Return (boolean) True or False

        'Assume data saved successfully
        ModificationSave = True

        ' A mode other than insert or update leaves the result at True without saving anything.
        Select Case Me.ModificationMode
            Case modEnums.qgModificationModeEnum.qgModificationModeInsert
                If Me.InsertData Then
                    'Set mode to update
                    Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
                    Call PopulateCurrentCompany(Me.lstCompany.SelectedIndex)
                Else
                    ModificationSave = False
                End If
            Case modEnums.qgModificationModeEnum.qgModificationModeUpdate
                If Me.UpdateData Then
                    Call PopulateCurrentCompany(Me.lstCompany.SelectedIndex)
                Else
                    ModificationSave = False
                End If
        End Select

    End Function

    ''' <summary>
    ''' Discards edits by reloading the selected company, releases the company lock when the form
    ''' was in update mode, and always returns True unless an error is raised.
    ''' </summary>
    Public Overloads Function ModificationUndo() As Object

        On Error GoTo ErrorHandler

        Dim ldtmLockedDate As Date
        Dim lintTabNumber As Integer
        Dim lintModificationMode As Integer
        Dim lintCompanyPK As Integer
        Dim lintCount As Integer = 0
        Dim lstrLockedBy As String

        lintTabNumber = tabDivDepLocGL.SelectedIndex
        lintModificationMode = Me.ModificationMode

        ' The count is read before PopulateCurrentCompany runs, so it reflects the list as it
        ' stood when Undo was chosen.
        Select Case lintTabNumber
            Case 0
                lintCount = mcolDivisions.Count
            Case 1
                lintCount = mcolDepartments.Count
            Case 2
                lintCount = mcolLocations.Count
            Case 3
                lintCount = mcolGeneralLedgers.Count
        End Select

        'Reload the current company's details
        Call PopulateCurrentCompany(Me.lstCompany.SelectedIndex)

        If lintCount > 0 Then
            lstrLockedBy = gobjGlobalData.CurrentUser.UserName
            lintCompanyPK = CInt(mobjCompany.PKCompany)
            ' Only update mode holds a company lock to release. In insert mode the reload alone is
            ' the undo.
            If lintModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
                If LockUnlockCompany(lintCompanyPK, clsQTACBL.TorteTecRecLockEnum.qgRecLockUnlock, lstrLockedBy, ldtmLockedDate) Then
                    With mobjCompany
                        .Locked = False
                        .LockedBy = ""
                        ' After a successful unlock the in-memory company is marked unlocked, with
                        ' an empty holder and the not-defined date, so it matches the released
                        ' lock.
                        .LockedDate = DateNotDefined()
                    End With
                Else
                    Call DisplayWarningMessage("Company record was locked by " & lstrLockedBy & " at " & CStr(ldtmLockedDate) & ".")
                End If
            End If
        Else
            ' With an empty list there is no record to redisplay, so the tab's controls are
            ' cleared instead.
            Call ClearCurrentTabControls()
        End If

        ModificationUndo = True

PROC_EXIT:
        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.ModificationUndo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Wraps the tab-specific insert in a transaction: it commits when the insert succeeds and
    ''' rolls back when it fails. It returns the outcome, and shows a message only for
    ''' transaction-level failures.
    ''' </summary>
    Private Function InsertData() As Boolean

        On Error GoTo ErrorHandler

        Dim lblnReturn As Boolean
        Dim lstrMessageText As String = ""

        lblnReturn = gobjVELRERIX.TorteTecBeginTransaction
        If lblnReturn Then
            Select Case tabDivDepLocGL.SelectedIndex
                Case 0
                    If Me.InsertDivision Then
                        lblnReturn = True
                    Else
                        lblnReturn = False
                        ' The message is left empty because the insert routines show their own
                        ' validation errors, and the check below then suppresses a second message.
                        lstrMessageText = ""
                    End If
                Case 1
                    If Me.InsertDepartment Then
                        lblnReturn = True
                    Else
                        lblnReturn = False
                        lstrMessageText = ""
                    End If
                Case 2
                    If Me.InsertLocation Then
                        lblnReturn = True
                    Else
                        lblnReturn = False
                        lstrMessageText = ""
                    End If
                Case 3
                    If Me.InsertGLCodes Then
                        lblnReturn = True
                    Else
                        lblnReturn = False
                        lstrMessageText = ""
                    End If
            End Select
            ' A commit failure turns a successful insert into a failure, and a rollback failure
            ' replaces the empty text so that message is shown.
            If lblnReturn Then
                If Not gobjVELRERIX.TorteTecCommitTransaction() Then
                    lstrMessageText = "Failed to commit transaction"
                    lblnReturn = False
                End If
            Else
                If Not gobjVELRERIX.TorteTecRollbackTransaction() Then
                    lstrMessageText = "Failed to rollback the transaction"
                    lblnReturn = False
                End If
            End If
        Else
            lstrMessageText = "Failed to open transaction"
        End If

        ' A message is shown only when the insert failed and some text was set, which means the
        ' failure came from opening, committing or rolling back the transaction.
        If Not lblnReturn And Not (lstrMessageText = "") Then
            Call DisplayInformationMessage(lstrMessageText)
        End If

        InsertData = lblnReturn

PROC_EXIT:
        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.InsertData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds a new division from the form controls, validates it, inserts it, then stores a logo
    ''' if one was given and writes an audit entry. Any path that never assigns the function name
    ''' returns the Boolean default of False.
    ''' </summary>
    Private Function InsertDivision() As Boolean

        Dim llngPK As Long
        Dim lcntControl As System.Windows.Forms.Control
        Dim lblnValid As Boolean
        Dim lintTagNumber As Integer
        Dim lobjErrors As clsTALMEVIKErrors

        On Error GoTo ErrorHandler

        Dim lobjDivision As New clsDivision

        ' When copying the controls fails, validation is skipped and lblnValid is False, so
        ' nothing is inserted.
        If CopyControlsToDivisionObject(lobjDivision) Then
            lobjErrors = New clsTALMEVIKErrors
            If gobjVELRERIX.TorteTecValidateDivision(lobjDivision, lobjErrors) Then
                lblnValid = True
            Else
                InsertDivision = False
                ' After the errors are shown, focus moves to the control tied to the first error
                ' (index 1), but only when that error is mandatory and a control whose Tag matches
                ' its property name is found.
                Call DisplayTorteTec2ValidationErrors(lobjErrors, "Insert new", lblnValid, False, False)
                'Set the focus to the control on the tab which was in the first column of error collection
                If lobjErrors(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceMandatory Then
                    lcntControl = Nothing
                    If GetControlFromTagProperty(lobjErrors(1).ErrorPropertyName, Me, lcntControl, lintTagNumber) Then
                        Call SetFocusByTagDetails(lcntControl, lintTagNumber)
                    End If
                End If
            End If
        Else
            lblnValid = False
        End If

        ' lblnValid is still False when it is handed to DisplayTorteTec2ValidationErrors. The insert
        ' runs only if it is True at this point.
        If lblnValid Then
            'Data is valid so do Insert
            If gobjVELRERIX.TorteTecInsertEntity("Division", lobjDivision, llngPK) Then
                ' An empty logo location means the insert alone is success. Otherwise the new key
                ' returned in llngPK is used to store the logo from txtDivisionLogo, and a failed
                ' logo update makes the whole insert report False, which leads InsertData to roll
                ' back.
                If lobjDivision.LogoLocation.Length = 0 Then
                    InsertDivision = True
                Else
                    If UpdateDivisionLogo(CInt(llngPK), txtDivisionLogo.Text) Then
                        InsertDivision = True
                    Else
                        InsertDivision = False
                    End If
                End If
            End If
            ' The audit entry is written only when both the row and any logo were saved.
            If InsertDivision Then Call WriteAuditDivision(gobjGlobalData.CurrentCompany, lobjDivision, "INSERT")
        End If

        lobjDivision = Nothing

PROC_EXIT:
        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.InsertDivision"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same sequence as InsertDivision for a department, without the logo step. The result is the
    ''' insert outcome, or False when copying or validation fails.
    ''' </summary>
    Private Function InsertDepartment() As Boolean

        Dim lcntControl As System.Windows.Forms.Control
        Dim lblnValid As Boolean
        Dim lintTagNumber As Integer
        Dim lobjErrors As clsTALMEVIKErrors

        On Error GoTo ErrorHandler

        Dim lobjDepartment As New clsDepartment

        ' When copying the controls fails, validation is skipped and the function returns its
        ' default of False.
        If CopyControlsToDepartmentObject(lobjDepartment) Then
            lobjErrors = New clsTALMEVIKErrors
            If gobjVELRERIX.TorteTecValidateDepartment(lobjDepartment, lobjErrors) Then
                lblnValid = True
            Else
                InsertDepartment = False
                Call DisplayTorteTec2ValidationErrors(lobjErrors, "Insert new", lblnValid, False, False)
                'Set the focus to the control on the tab which was in the first column of error collection
                If lobjErrors(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceMandatory Then
                    lcntControl = Nothing
                    ' Focus goes to the first error's control only when that error is mandatory
                    ' and a control can be found from its property name.
                    If GetControlFromTagProperty(lobjErrors(1).ErrorPropertyName, Me, lcntControl, lintTagNumber) Then
                        Call SetFocusByTagDetails(lcntControl, lintTagNumber)
                    End If
                End If
            End If
        Else
            lblnValid = False
        End If

        If lblnValid Then
            'Data is valid so do Insert
            ' -1 is passed where InsertDivision receives the new key, so the new department's key
            ' is not captured here.
            InsertDepartment = gobjVELRERIX.TorteTecInsertEntity("Department", lobjDepartment, -1)
            ' The audit entry is written only after a successful insert, still inside the
            ' transaction opened by InsertData.
            If InsertDepartment Then Call WriteAuditDepartment(gobjGlobalData.CurrentCompany, lobjDepartment, "INSERT")
        End If

        lobjDepartment = Nothing

PROC_EXIT:
        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.InsertDepartment"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
