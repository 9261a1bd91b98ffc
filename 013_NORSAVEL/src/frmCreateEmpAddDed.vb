' Lets the user add one company addition or deduction, at an entered amount, to several employees
' at once. The employees are picked by the node selected in the main form's company tree: the
' whole company, a single employee, or a department, division or location level. Initialise
' describes that selection and fills both description lists. The option buttons choose which list
' is shown, and EnableControls turns Process on only while the shown list has items. Process
' clears the TempBulkEmpAddDed staging table and then calls ProcessAddDed, which routes by node
' name to the company, employee or level routine. Every routine ends in
' UpdateEmpAddDedForEmployee, which writes the real record and a staging row for each current
' employee, before the audit report is offered and the staging rows are purged.
Option Strict Off
Option Explicit On
Imports VELRERIX

''' <summary>
''' Private helpers re-raise errors with their own name as the source. The event handlers at the top
''' of each call chain then display them.
''' </summary>
Friend Class frmCreateEmpAddDed
    Inherits System.Windows.Forms.Form
	'**********************************************************************************
	'This is the form code for frmCreateEmpAddDed
	'**********************************************************************************
	
	Private Const mstr_MODULE_NAME As String = "frmBulkPay"
	
	'form level count of records populated
	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean
	
	Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
	End Property
	
	''' <summary>
	''' Each change of the flag re-runs EnableControls. txtAmount_TextChanged sets it on every edit,
	''' so the Process button is re-evaluated after each keystroke even though its rule does not
	''' read the amount.
	''' </summary>
	Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            On Error GoTo ErrHandler
            mblnDirty = Value

            Call EnableControls()

            Exit Property

ErrHandler:
            Dim objErrObj As ErrObject
            objErrObj = Err()

            ' An error whose source is still the bare project name gets this routine's name.
            ' Errors already tagged deeper in the call chain keep the name of the routine where
            ' they started, so the innermost location survives each re-raise.
            If UCase(objErrObj.Source) = "NORSAVEL" Then
                objErrObj.Source = "frmBulkPay.Dirty (Property Let)"
            End If

            'Call General Error handler for display and log of error
            objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

            objErrObj = Nothing

        End Set
	End Property
	
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
	End Sub

    ''' <summary>
    ''' Runs the whole bulk operation: purge old staging rows, create the records, offer the audit
    ''' report, then purge again. Any error jumps to the handler below, which skips the final purge.
    ''' The leftover rows are then cleared by the purge at the start of the next run.
    ''' </summary>
    Private Sub cmdProcess_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcess.Click
        On Error GoTo ErrHandler
        Dim pblnOK As Boolean
        Dim RetVal As Integer
        Dim pstrMessage As String
        Dim AuditPurgField As Integer

        ' Rows left by an earlier run that stopped with an error are cleared before this run.
        pblnOK = gobjVELRERIX.TorteTecPurgeEntities("TempBulkEmpAddDed", AuditPurgField)

        ' True means at least one employee got a staging row. It is also True when the chosen
        ' company or level has no employees. False comes back when every employee failed or was a
        ' leaver, or when the node name matched none of the known prefixes.
        pblnOK = ProcessAddDed()

        If pblnOK = True Then
            pstrMessage = "Do you wish to view Bulk Employee Addition Deduction Amendment Audit Report"
            RetVal = MsgBox(pstrMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
            If RetVal = MsgBoxResult.Yes Then
                pblnOK = RunBulkEmpAddDedAmendmentReport()
            Else
                ' The staging rows the report is built from are purged at the end of this handler.
                ' For that reason, declining is confirmed a second time before the form closes.
                pstrMessage = "Bulk Employee Addition Deduction Amendment Audit Report can not be run later. Are you sure you don't want to run it?"
                RetVal = MsgBox(pstrMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                ' Yes here confirms skipping the report. No runs the report after all.
                If RetVal = MsgBoxResult.Yes Then
                    Me.Close()
                Else
                    pblnOK = RunBulkEmpAddDedAmendmentReport()
                End If
            End If

            ' The form closes whichever way the report question was answered. The rest of the
            ' handler still runs, including the final purge.
            Me.Close()
        Else
            ' Nothing was written, so no report is offered and the form stays open for another
            ' attempt.
            pstrMessage = "No Employee Addition Deductions records were created"
            Call DisplayInformationMessage(pstrMessage)
        End If


        pblnOK = gobjVELRERIX.TorteTecPurgeEntities("TempBulkEmpAddDed", AuditPurgField)

        Exit Sub
' As the top of the Process call chain, this handler shows the error instead of re-raising it.
ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.cmdProcess_Click"
        End If

        'Call General Error handler for display and log of error
        Call DisplayErrorMessage(Err)

        objErrObj = Nothing

    End Sub

    Private Sub frmCreateEmpAddDed_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' Errors raised by Initialise arrive here and are displayed, and the form still opens.
    ''' </summary>
    Private Sub frmCreateEmpAddDed_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        Call Initialise()

        Exit Sub
ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.Form_Load"
        End If

        'Call General Error handler for display and log of error
        Call DisplayErrorMessage(Err)

        objErrObj = Nothing
    End Sub

    ''' <summary>
    ''' Builds the selection label from the main form's tree and prepares the two description lists.
    ''' The prefix tests match the ones in ProcessAddDed, so the label shows the scope that Process
    ''' will use. A node whose name matches no prefix, or no selected node, leaves the label
    ''' untouched.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo ErrHandler
        Dim lngSelectedLevel1Field As qgDisplayLevelsEnum
        Dim lngSelectedLevel1Value As Integer
        Dim lngSelectedLevel2Field As qgDisplayLevelsEnum
        Dim lngSelectedLevel2Value As Integer
        Dim lngSelectedLevel3Field As qgDisplayLevelsEnum
        Dim lngSelectedLevel3value As Integer
        Dim strMessage As String
        Dim frmMainForm As NORSAVEL.frmMain
        Dim colForms As FormCollection
        Dim nodTree As TreeNode
        Dim strDepartment As String
        Dim strDivision As String
        Dim strLocation As String
        Dim strName As String


        Dim pblnOK As Boolean
        Dim pintPos As Integer


        ' The main form is found by name among the open forms, and its tree gives the current
        ' selection.
        colForms = System.Windows.Forms.Application.OpenForms()
        frmMainForm = colForms("frmMain")
        strDepartment = ""
        strDivision = ""
        strLocation = ""

        Call DisplayFormIcon(Me)

        Dim pstrSelectedItem As String

        If frmMainForm.tvwCompany.SelectedNode Is Nothing Then
            pstrSelectedItem = ""
        Else
            pstrSelectedItem = frmMainForm.tvwCompany.SelectedNode.Name
        End If

        If LeftString(pstrSelectedItem, 3) = "Com" Then
            lblSelection.Text = "All Company Employees"

        ElseIf LeftString(pstrSelectedItem, 3) = "Emp" Then
            ' In the employee case the text comes from gobjGlobalData.CurrentEmployee, not from
            ' the node, so it relies on that global matching the selected node.
            lblSelection.Text = "You have only selected Employee " & gobjGlobalData.CurrentEmployee.StaffNo & " " & gobjGlobalData.CurrentEmployee.Surname & " , " & gobjGlobalData.CurrentEmployee.Forenames

        ElseIf LeftString(pstrSelectedItem, 5) = "Level" Then
            nodTree = frmMainForm.tvwCompany.SelectedNode

            pintPos = InStr(1, nodTree.FullPath, "\")
            strName = Mid(nodTree.FullPath, pintPos + 1)

            ' The node's Tag holds up to three level field/value pairs, and ReturnDeptDivLoc turns
            ' them into names. Only the names that come back non-empty are added to the label. For
            ' example, a department of Sales with a location of North gives "All employees in
            ' Department Sales Location North ".
            pblnOK = ExtractLevelsFromTag(nodTree.Tag, lngSelectedLevel1Field, lngSelectedLevel1Value, lngSelectedLevel2Field, lngSelectedLevel2Value, lngSelectedLevel3Field, lngSelectedLevel3value)
            Call ReturnDeptDivLoc(lngSelectedLevel1Field, lngSelectedLevel1Value, lngSelectedLevel2Field, lngSelectedLevel2Value, lngSelectedLevel3Field, lngSelectedLevel3value, strDepartment, strDivision, strLocation)

            strMessage = "All employees in "

            If Len(strDepartment) > 0 Then strMessage = strMessage & "Department " & strDepartment & " "
            If Len(strDivision) > 0 Then strMessage = strMessage & "Division " & strDivision & " "
            If Len(strLocation) > 0 Then strMessage = strMessage & "Location " & strLocation & " "

            lblSelection.Text = strMessage
        End If

        ' Both lists are filled once here. Switching options only toggles visibility, so there is
        ' no need to go back to the database.
        Call PopulateCombos(qgCboEntityEnum.qgCompanyAddition, cboAdditionDescription)
        Call PopulateCombos(qgCboEntityEnum.qgCompanydeduction, cboDeductionDescription)

        cboDeductionDescription.Visible = False
        cboAdditionDescription.Visible = True

        ' Selecting the first entry keeps SelectedIndex valid, because CreateEmpAddDed reads Items
        ' by SelectedIndex. An empty list keeps its index unset, and EnableControls then leaves
        ' Process disabled for that option.
        If cboAdditionDescription.Items.Count > 0 Then
            cboAdditionDescription.SelectedIndex = 0
        End If

        If cboDeductionDescription.Items.Count > 0 Then
            cboDeductionDescription.SelectedIndex = 0
        End If
        txtAmount.Text = "0.00"

        ' This runs after the lists are filled, because the rule depends on their item counts.
        Call EnableControls()

        frmMainForm = Nothing

        Exit Function
ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.Initialise"
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    Private Sub EnableControls()
        On Error GoTo ErrHandler

        ' Process is allowed only when the list for the checked option has at least one entry. For
        ' example, with Deductions checked and no company deductions, the button stays disabled
        ' even if additions exist.
        If (optAddDed(0).Checked = True And cboAdditionDescription.Items.Count > 0) Or (optAddDed(1).Checked = True And cboDeductionDescription.Items.Count > 0) Then
            cmdProcess.Enabled = True
        Else
            cmdProcess.Enabled = False
        End If


        Exit Sub
ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.EnableControls"
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Sub

    ''' <summary>
    ''' Works out the scope from the tree node and records the header for it. It then hands off to
    ''' the company, employee or level routine, each of which drives the progress bar itself.
    ''' </summary>
    Private Function ProcessAddDed() As Boolean
        On Error GoTo ErrHandler

        Dim frmMainForm As NORSAVEL.frmMain
        Dim colForms As FormCollection
        Dim nodTree As TreeNode
        Dim blnSuccess As Boolean
        Dim strSelectedItem As String
        Dim lngSelectedLevel1Field As qgDisplayLevelsEnum
        Dim lngSelectedLevel1Value As Integer
        Dim lngSelectedLevel2Field As qgDisplayLevelsEnum
        Dim lngSelectedLevel2Value As Integer
        Dim lngSelectedLevel3Field As qgDisplayLevelsEnum
        Dim lngSelectedLevel3value As Integer
        Dim pintPos As Integer
        Dim pstrName As String
        Dim pblnOK As Boolean

        colForms = System.Windows.Forms.Application.OpenForms()
        frmMainForm = colForms("frmMain")

        Dim strDepartment As String = ""
        Dim strDivision As String = ""
        Dim strLocation As String = ""

        blnSuccess = False
        ' With no node selected the name is empty and the whole company is processed, as the
        ' label set by Initialise states.
        If frmMainForm.tvwCompany.SelectedNode Is Nothing Then
            strSelectedItem = ""
        Else
            strSelectedItem = frmMainForm.tvwCompany.SelectedNode.Name
        End If

        ' The empty-name case is included here, so the whole company is processed when no node is
        ' selected.
        If LeftString(strSelectedItem, 3) = "Com" Or strSelectedItem = "" Then
            Call SetBulkPayHeader("", "", "")
            blnSuccess = UpdateEmpAddDedForCompany(gobjGlobalData.CurrentCompany.PKCompany)

        ElseIf LeftString(strSelectedItem, 3) = "Emp" Then
            ' A single employee is shown as one step, and the bar is filled once the call returns.
            prgBulkEmpAddDed.Minimum = 0
            prgBulkEmpAddDed.Maximum = 1
            Call SetBulkPayHeader("", "", "")
            blnSuccess = UpdateEmpAddDedForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee)
            prgBulkEmpAddDed.Value = 1

        ElseIf LeftString(frmMainForm.tvwCompany.SelectedNode.Name, 5) = "Level" Then
            nodTree = frmMainForm.tvwCompany.SelectedNode

            pintPos = InStr(1, nodTree.FullPath, "\")
            pstrName = Mid(nodTree.FullPath, pintPos + 1)

            pblnOK = ExtractLevelsFromTag(nodTree.Tag, lngSelectedLevel1Field, lngSelectedLevel1Value, lngSelectedLevel2Field, lngSelectedLevel2Value, lngSelectedLevel3Field, lngSelectedLevel3value)
            Call ReturnDeptDivLoc(lngSelectedLevel1Field, lngSelectedLevel1Value, lngSelectedLevel2Field, lngSelectedLevel2Value, lngSelectedLevel3Field, lngSelectedLevel3value, strDepartment, strDivision, strLocation)

            ' Only the level scope fills in department, division and location. The company and
            ' employee scopes store blanks.
            Call SetBulkPayHeader(strDepartment, strDivision, strLocation)
            blnSuccess = CreateEmpAddDedForLevel(lngSelectedLevel1Field, lngSelectedLevel1Value, lngSelectedLevel2Field, lngSelectedLevel2Value, lngSelectedLevel3Field, lngSelectedLevel3value, gobjGlobalData.CurrentCompany.PKCompany)

        End If

        frmMainForm = Nothing


        Return blnSuccess

ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.ProcessAddDed"
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    ''' <summary>
    ''' Loads every employee of the company for the user's pay mode, sorted by surname, and
    ''' processes them one by one. Leavers are dropped later, by the leave-date test in
    ''' UpdateEmpAddDedForEmployee.
    ''' </summary>
    Private Function UpdateEmpAddDedForCompany(ByVal vlngPKCompany As Integer) As Boolean
        On Error GoTo ErrHandler

        Dim pblnOK As Boolean
        Dim pcolEmps As clsEmployeesForCompanys
        Dim pobjEmpForCompany As clsEmployeesForCompany


        pblnOK = False

        pcolEmps = New clsEmployeesForCompanys
        pblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(vlngPKCompany, gobjGlobalData.CurrentUser.QPayMode, pcolEmps, , VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgEmployeeSurname)

        If pblnOK = True Then
            prgBulkEmpAddDed.Minimum = 0

            ' The bar range is the employee count, and it goes up by one before each employee is
            ' processed.
            prgBulkEmpAddDed.Maximum = pcolEmps.Count
            prgBulkEmpAddDed.Value = 0

            ' The value returned is True when at least one employee got a record. With no
            ' employees the loop does not run and True is returned.
            pblnOK = (pcolEmps.Count = 0)
            For Each pobjEmpForCompany In pcolEmps.CollectionObj
                prgBulkEmpAddDed.Value = prgBulkEmpAddDed.Value + 1
                ' The call is placed before the existing flag, and Or evaluates both sides, so
                ' every employee is processed even after an earlier success. For example, if the
                ' first employee fails and the second succeeds, the flag goes False, then True.
                pblnOK = UpdateEmpAddDedForEmployee(pobjEmpForCompany.PKEmployee) Or pblnOK
            Next pobjEmpForCompany
        End If

        Return pblnOK

ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.UpdateEmpAddDedForCompany   "
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    ''' <summary>
    ''' Creates the record for one employee, but only if the employee has no leave date. Leavers,
    ''' and ids that load nothing, return False and write nothing. True here means the staging row
    ''' was inserted, and the outcome of CreateEmpAddDed does not change it.
    ''' </summary>
    Private Function UpdateEmpAddDedForEmployee(ByVal vlngPKEmployee As Integer) As Boolean
        On Error GoTo ErrHandler

        Dim pcolEmps As clsEmployees
        Dim pobjEmp As clsEmployee
        Dim pblnOK As Boolean
        Dim pobjTempBulkEmpAddDed As clsTempBulkEmpAddDed

        pblnOK = False
        pcolEmps = New clsEmployees

        If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, pcolEmps) = True Then
            pobjEmp = pcolEmps.Item(1)

            If pobjEmp.LeaveDate = DateNotDefined() Then
                'Employee is a current employee
                pobjTempBulkEmpAddDed = New clsTempBulkEmpAddDed
                ' The staging row keeps name, staff number, amount text and description as shown
                ' on screen, which is what the audit report lists.
                pobjTempBulkEmpAddDed.EmployeeName = pobjEmp.Forenames & " " & pobjEmp.Surname
                pobjTempBulkEmpAddDed.EmployeeNumber = pobjEmp.StaffNo
                pobjTempBulkEmpAddDed.Amount = txtAmount.Text
                ' The description comes from the same visible list that CreateEmpAddDed uses for
                ' the id, so the audit row matches the created record.
                If optAddDed(0).Checked = True Then
                    pobjTempBulkEmpAddDed.Description = cboAdditionDescription.Text
                Else
                    pobjTempBulkEmpAddDed.Description = cboDeductionDescription.Text
                End If


                ' CDbl raises an error on text that is not numeric, such as an empty box. That
                ' error travels up to cmdProcess_Click and stops the run part-way, leaving earlier
                ' employees already processed.
                Call CreateEmpAddDed(CDbl(txtAmount.Text), pcolEmps.Item(1).PKEmployee, pcolEmps.Item(1).FKBankAccount)

                pblnOK = gobjVELRERIX.TorteTecInsertEntity("TempBulkEmpAddDed", pobjTempBulkEmpAddDed)


            End If
            pobjEmp = Nothing
        End If

        Return pblnOK

ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.UpdateEmpAddDedForEmployee "
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    ''' <summary>
    ''' Builds one EmployeeAdditionDeduction for the employee. It copies the customer and billing
    ''' rate from the chosen company addition or deduction, takes the employee's bank account, and
    ''' sets the payment method to the lookup entry "N/A". It returns False when that addition or
    ''' deduction cannot be loaded. The payment-method lookup is repeated on every call.
    ''' </summary>
    Private Function CreateEmpAddDed(ByVal vdblAmount As Double, ByVal vlngPKEmployee As Integer, ByVal vlngFKBankAccount As Integer) As Boolean
        On Error GoTo ErrHandler

        Dim pobjEmpAddDed As clsEmployeeAdditionDeduction
        Dim pblnOK As Boolean
        Dim pcolAddDeds As clsAdditionDeductions
        Dim pobjAddDed As clsAdditionDeduction
        Dim plngFKPayMethod As Integer
        Dim vlngFKAddDect As Integer
        Dim pcolLUPayMethod As clsLUPaymentMethods

        pcolLUPayMethod = New clsLUPaymentMethods
        Call SelectLUPaymentMethodRecords(pcolLUPayMethod)
        Call IdentifyLUPaymentMethodRecord("N/A", pcolLUPayMethod, plngFKPayMethod)

        Dim objDataItem As DataItem

        ' The option buttons decide which list supplies the id. That id is the PKAdditionDeduction
        ' that PopulateCombos stored in each DataItem.
        If optAddDed(0).Checked = True Then
            objDataItem = cboAdditionDescription.Items.Item(cboAdditionDescription.SelectedIndex)
            vlngFKAddDect = objDataItem.ID
        Else
            objDataItem = cboDeductionDescription.Items.Item(cboDeductionDescription.SelectedIndex)
            vlngFKAddDect = objDataItem.ID
        End If

        pcolAddDeds = New clsAdditionDeductions

        If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", vlngFKAddDect, pcolAddDeds) = True Then
            pobjEmpAddDed = New clsEmployeeAdditionDeduction
            pobjAddDed = pcolAddDeds(1)
            pobjEmpAddDed.FKAdditionDeduction = pobjAddDed.PKAdditionDeduction
            pobjEmpAddDed.FKEmployee = vlngPKEmployee
            pobjEmpAddDed.FKCustomer = pobjAddDed.FKCustomer
            pobjEmpAddDed.FKBillingRate = pobjAddDed.FKBillingRate
            pobjEmpAddDed.FKLUPaymentMethod = plngFKPayMethod
            pobjEmpAddDed.Value = vdblAmount
            pobjEmpAddDed.FKBankAccount = vlngFKBankAccount
            pobjAddDed = Nothing
            pblnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeAdditionDeduction", pobjEmpAddDed)
        End If

        Return pblnOK

ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.UpdateEmpAddDedForEmployee "
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    ''' <summary>
    ''' Does the same as the company routine, but loads only employees matching the three level
    ''' field/value pairs for the current user. The sort order comes from the company settings, and
    ''' leavers are included when the company's IncludeLeavers flag is set. Any leavers returned are
    ''' still skipped by the leave-date test in UpdateEmpAddDedForEmployee.
    ''' </summary>
    Private Function CreateEmpAddDedForLevel(ByVal vlngWhereLevel1Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel1Value As Integer, ByVal vlngWhereLevel2Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel2Value As Integer, ByVal vlngWhereLevel3Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel3Value As Integer, ByVal vlngPKCompany As Integer) As Boolean
        On Error GoTo ErrHandler

        Dim blnEndStaffGroup As Boolean
        Dim pblnOK As Boolean
        Dim pcolEmps As clsEmployeesForCompanys
        Dim pobjEmpForCompany As clsEmployeesForCompany
        Dim plngSortOrder As VELRERIX.clsQTACBL.TorteTecSortEmployeeField
        Dim pblnIncludeLeavers As Boolean

        pblnOK = False
        blnEndStaffGroup = False
        pcolEmps = New clsEmployeesForCompanys

        Dim bobjLevel As clsCompany

        ' The first true case wins. For example, SortByCurrentTaxPeriod and SortByStaffNumber both
        ' True skip the first two cases and choose the tax-period order. If no case matches, the
        ' variable keeps the enum's default value.
        Select Case True
            Case gobjGlobalData.CurrentCompany.SortByStaffNumber = True And gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod = False
                plngSortOrder = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgEmployeeStaffCode
            Case gobjGlobalData.CurrentCompany.SortByStaffName = True And gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod = False
                plngSortOrder = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgEmployeeSurname
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber
                plngSortOrder = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgEmployeeTIMECurrentTaxPeriod
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName
                plngSortOrder = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgEmployeeTimeCurrentTaxPeriodStaff
        End Select

        pblnIncludeLeavers = gobjGlobalData.CurrentCompany.IncludeLeavers

        pblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, pcolEmps, gobjGlobalData.CurrentUser.PKUser, plngSortOrder, pblnIncludeLeavers, , , "", vlngWhereLevel1Field, vlngWhereLevel1Value, vlngWhereLevel2Field, vlngWhereLevel2Value, vlngWhereLevel3Field, vlngWhereLevel3Value)

        If pblnOK = True Then
            bobjLevel = gobjGlobalData.CurrentCompany
            prgBulkEmpAddDed.Minimum = 0
            prgBulkEmpAddDed.Maximum = pcolEmps.Count
            prgBulkEmpAddDed.Value = 0

            ' As in the company loop, True is returned when at least one employee got a record,
            ' and an empty list returns True.
            pblnOK = (pcolEmps.Count = 0)
            For Each pobjEmpForCompany In pcolEmps.CollectionObj
                prgBulkEmpAddDed.Value = prgBulkEmpAddDed.Value + 1
                blnEndStaffGroup = False
                ' As in the company loop, the call comes first so that no employee is skipped once
                ' a success has been recorded.
                pblnOK = UpdateEmpAddDedForEmployee(pobjEmpForCompany.PKEmployee) Or pblnOK
            Next pobjEmpForCompany

            bobjLevel = Nothing
        End If

        Return pblnOK

ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.CreateEmpAddDedForLevel"
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    ''' <summary>
    ''' Fills the given list with pay frequencies, headed by an "All Pay Frequencies" entry with a
    ''' fixed id. A wait cursor is shown while it loads and restored afterwards. If the lookup
    ''' fails, a message is shown and the list is left unchanged.
    ''' </summary>
    Private Function PopulateLookupCombos(ByRef rctlCombo As System.Windows.Forms.ComboBox)
        On Error GoTo ErrHandler

        Dim blnOK As Boolean
        Dim cobjLUPayFrequencys As clsLUPayFrequencys
        Dim cboObjLUPayFrequency As clsLUPayFrequency
        Dim strMessage As String
        Dim rcbo As ComboBox
        Dim objTmpCursor As Cursor

        objTmpCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        strMessage = "Pay Frequencies"
        cobjLUPayFrequencys = New clsLUPayFrequencys

        blnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAllFields, cobjLUPayFrequencys, False, False)

        If blnOK = True Then
            rcbo = rctlCombo
            rcbo.Items.Clear()
            rcbo.Items.Add(New DataItem(CInt(99), "All Pay Frequencies"))
            For Each cboObjLUPayFrequency In cobjLUPayFrequencys.CollectionObj
                rcbo.Items.Add(New DataItem(cboObjLUPayFrequency.PKLUPayFrequency, cboObjLUPayFrequency.PayFrequency))
            Next cboObjLUPayFrequency
            rcbo = Nothing
        Else
            Call DisplayInformationMessage("Couldn't obtain a list of " & strMessage)
        End If

        cobjLUPayFrequencys = Nothing
        cboObjLUPayFrequency = Nothing

        System.Windows.Forms.Cursor.Current = objTmpCursor

        PopulateLookupCombos = blnOK

        Exit Function
ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.PopulateLookupCombos"
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    ''' <summary>
    ''' Replaces the global bulk pay header with a new one for each run, holding the company name
    ''' and the given department, division and location names. The company and employee scopes pass
    ''' blanks.
    ''' </summary>
    Private Function SetBulkPayHeader(ByVal vstrDepartment As String, ByVal vstDivision As String, ByVal vstLocation As String)
        On Error GoTo ErrHandler

        gobjGlobalData.CurrentBulkPayHeader = New clsBulkPayHeader

        With gobjGlobalData.CurrentBulkPayHeader
            .CompanyName = gobjGlobalData.CurrentCompany.CompanyName
            .Department = vstrDepartment
            .Division = vstDivision
            .Location = vstLocation
        End With


        Exit Function
ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.SetBulkPayHeader"
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    ''' <summary>
    ''' Opens the report with the temp bulk payment id through InitReport. Unless an error is
    ''' raised, it returns True.
    ''' </summary>
    Private Function RunBulkPayAmendmentReport()
        On Error GoTo ErrHandler


        Dim pReportValues As clsReportValues
        pReportValues = New clsReportValues
        pReportValues.ReportId = glng_R52_TEMP_BULK_PAYMENT
        Call InitReport(pReportValues, Nothing)
        pReportValues = Nothing


        Return True

ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.RunBulkPayAmendmentReport"
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    ''' <summary>
    ''' Opens the bulk employee addition/deduction report through InitReport. This report lists the
    ''' rows staged in TempBulkEmpAddDed, so it has to run before cmdProcess_Click purges them.
    ''' </summary>
    Private Function RunBulkEmpAddDedAmendmentReport()
        On Error GoTo ErrHandler


        Dim pReportValues As clsReportValues

        pReportValues = New clsReportValues
        pReportValues.ReportId = glng_R148_BULK_EMP_ADD_DED
        Call InitReport(pReportValues, Nothing)
        pReportValues = Nothing


        Return True

ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.RunBulkEmpAddDedAmendmentReport"
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    ''' <summary>
    ''' Loads the current company's additions or deductions into the given list. Each entry is a
    ''' DataItem of primary key and description, so the key can be read back from the selection.
    ''' Additions flagged as HolidayPay are left out, while deductions are all listed. The list is
    ''' cleared even when the load fails, and the load result is returned.
    ''' </summary>
    Private Function PopulateCombos(ByVal vlngEntity As qgCboEntityEnum, ByRef rctlCombo As System.Windows.Forms.ComboBox)

        On Error GoTo ErrHandler

        Dim pblnOK As Boolean
        Dim pstrMessage As String
        Dim pcolAdds As New clsAdditionDeductions
        Dim pcolDeds As New clsAdditionDeductions
        Dim pobjAdd As clsAdditionDeduction
        Dim pobjDed As clsAdditionDeduction
        Dim pobjTmpCursor As Cursor

        pobjTmpCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Only the company addition and deduction values are handled. Any other value clears the
        ' list and returns False.
        Select Case vlngEntity
            Case qgCboEntityEnum.qgCompanyAddition
                pstrMessage = "Additions"
                pcolAdds = New clsAdditionDeductions
                pblnOK = gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, pcolAdds)

            Case qgCboEntityEnum.qgCompanydeduction
                pstrMessage = "Deduction"
                pcolDeds = New clsAdditionDeductions
                pblnOK = gobjVELRERIX.TorteTecSelectDeductionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, pcolDeds)

        End Select

        With rctlCombo
            .Items.Clear()
            Select Case vlngEntity
                Case qgCboEntityEnum.qgCompanyAddition
                    For Each pobjAdd In pcolAdds.CollectionObj
                        If pobjAdd.HolidayPay = False Then
                            .Items.Add(New DataItem(pobjAdd.PKAdditionDeduction, pobjAdd.Description))
                        End If
                    Next pobjAdd

                    pcolAdds = Nothing
                    pobjAdd = Nothing

                Case qgCboEntityEnum.qgCompanydeduction
                    For Each pobjDed In pcolDeds.CollectionObj
                        .Items.Add(New DataItem(pobjDed.PKAdditionDeduction, pobjDed.Description))
                    Next pobjDed

                    pcolDeds = Nothing
                    pobjDed = Nothing
            End Select

        End With

        System.Windows.Forms.Cursor.Current = pobjTmpCursor

        PopulateCombos = pblnOK


        Exit Function
ErrHandler:
        Dim objErrObj As ErrObject
        objErrObj = Err()

        If UCase(objErrObj.Source) = "NORSAVEL" Then
            objErrObj.Source = "frmBulkPay.PopulateCombos"
        End If

        'Call General Error handler for display and log of error
        objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

        objErrObj = Nothing
    End Function

    ''' <summary>
    ''' Lists the kinds of list PopulateCombos can be asked for. It handles only qgCompanyAddition
    ''' and qgCompanydeduction.
    ''' </summary>
    Private Enum qgCboEntityEnum
        qgPayAddition = 0
        qgPaydeduction = 1
        qgCompanyAddition = 2
        qgCompanydeduction = 3
        qgCompanyPensionFund = 4
        qgCompanySchemeType = 5
        qgAbsences = 6
    End Enum

    ''' <summary>
    ''' The event fires for the button being unchecked as well as the one being checked, so only the
    ''' checked button acts. Index 0 shows additions and index 1 deductions. Each switch resets that
    ''' list to its first entry and re-runs EnableControls.
    ''' </summary>
    Private Sub optAddDed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAddDed.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optAddDed.GetIndex(eventSender)
            On Error GoTo ErrHandler

            Select Case Index
                Case 0
                    cboDeductionDescription.Visible = False
                    cboAdditionDescription.Visible = True
                    If cboAdditionDescription.Items.Count > 0 Then
                        cboAdditionDescription.SelectedIndex = 0
                    End If
                Case 1
                    cboDeductionDescription.Visible = True
                    cboAdditionDescription.Visible = False
                    If cboDeductionDescription.Items.Count > 0 Then
                        cboDeductionDescription.SelectedIndex = 0
                    End If
            End Select

            Call EnableControls()

            Exit Sub
ErrHandler:
            Dim objErrObj As ErrObject
            objErrObj = Err()

            If UCase(objErrObj.Source) = "NORSAVEL" Then
                objErrObj.Source = "frmBulkPay.optAddDed_Click"
            End If

            'Call General Error handler for display and log of error
            objErrObj.Raise(Err.Number, objErrObj.Source, Err.Description)

            objErrObj = Nothing
        End If
    End Sub

    Private Sub txtAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAmount.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAmount.Enter
        Call SelectText(txtAmount, 0)
    End Sub

    Private Sub txtAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, True, True)
        ' ValidDigit may change the key, and it returns 0 for a key it rejects. The result is
        ' written back, and a rejected key is marked as handled.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        Dim pstrMessage As String

        ' A second decimal point is refused. A point that would replace a selected point is
        ' accepted.
        If (txtAmount.Text.IndexOf(".") >= 0) And (txtAmount.SelectedText.IndexOf(".") < 0) _
        And (eventArgs.KeyChar = ".") Then
            ' For example, with text 12.5 and nothing selected, typing "." is refused. With ".5"
            ' selected, the new point replaces the old one and is accepted.
            pstrMessage = "Only one decimal place may be entered."
            Call DisplayValidationMessage(pstrMessage)
            eventArgs.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Formats the amount to two decimal places when focus leaves the box. Cancel is written back
    ''' unchanged, so this step never holds the focus in the box.
    ''' </summary>
    Private Sub txtAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAmount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        Call FormatNumber_Renamed(txtAmount, 2)

        eventArgs.Cancel = Cancel
    End Sub

End Class
