' Applies a new holiday entitlement to one employee, to a whole company or to a department,
' division or location level, depending on which node is selected in the main form's company tree.
' Pressing process runs ProcessHoliday, which hands off to UpdateEmployeeForCompany,
' UpdateHolidayforEmployee or UpdateHolidayForLevel. The two group paths first check the pay
' status of the selected employees and then call UpdateHolidayforEmployee once per employee,
' advancing the progress bar as they go. Each eligible employee's allowance is recalculated by
' UpdateHoliday from the entered entitlement, the optional capped carry-forward and the
' clear-taken option; the employee is then saved and a TempHolMaint audit row is inserted. A
' shared header describing the run is built before any update, and afterwards the user may start
' the audit report before the tempHolMaint rows are purged.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmHolidayMaintenance
	Inherits System.Windows.Forms.Form
	'-----------------------------------------------------
	' Module:       frmHolid
	' FileName:     Holiday.frm
	' Description:  Holiday Maint
	'-----------------------------------------------------
	'-----------------------------------------------------
	'Constants
	'-----------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "frmHolidayMaintenance"

	'-----------------------------------------------------
	' Properties Collections & Variables
	'-----------------------------------------------------
	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property


	''' <summary>
	''' Every edit of either entitlement box passes through this setter, so setting it also re-runs
	''' EnableControls and re-decides whether the process button is enabled.
	''' </summary>
	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)
			On Error GoTo ErrLabel
			mblnDirty = Value
			
			EnableControls()
			
			Exit Property
			
ErrLabel: 
			With Err
				' Only a source still reading NORSAVEL is replaced, so an error that already
				' carries a more specific method name from a deeper call keeps that name when it
				' is re-raised.
				If UCase(.Source) = "NORSAVEL" Then
					.Source = "frmHolidayMaintenance.Dirty (Property Let)"
				End If
				
				.Raise(.Number, .Source, .Description)
			End With
		End Set
	End Property
	
	'-----------------------------------------------------
	' Control Event Procedures
	'-----------------------------------------------------
	
	Private Sub chkCFEntitlement_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCFEntitlement.CheckStateChanged
		
		' Max carry-forward is editable only while carry-forward is ticked; otherwise it is shown
		' in display style, which is also the state Initialise sets at load.
		If chkCFEntitlement.CheckState = System.Windows.Forms.CheckState.Checked Then
			ShowControlColourTextBox(txtMaxCFEntitlement, qgControlTypeEnum.qgControlTypeEdit)
		Else
			ShowControlColourTextBox(txtMaxCFEntitlement, qgControlTypeEnum.qgControlTypedisplay)
		End If
	End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Close()
	End Sub
	
	Private Sub cmdProcess_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcess.Click
		
		On Error GoTo ErrLabel
		Dim lintAnswer As Integer
		Dim lstrPrompt As String
		Dim lblnIsUpdated As Boolean
		Dim llngAuditKey As Integer
		' ProcessHoliday returns False both when no employee qualified and when the selected tree
		' node is not a company, employee or level node, so the same message covers both cases.
		If ProcessHoliday() Then
			lstrPrompt = "Do you wish to view Holiday Amendment Audit Report"
			lintAnswer = MsgBox(lstrPrompt, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.ApplicationTitle)
			If lintAnswer = MsgBoxResult.Yes Then
				RunHolidayMaintenanceReport()
			Else
				' Declining the first prompt gives one more chance, because the report cannot be
				' run later; declining again closes the form.
				lstrPrompt = "Holiday Amendment Audit Report can not be run later. Do you  want to run it now?"
				lintAnswer = MsgBox(lstrPrompt, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.ApplicationTitle)
				If lintAnswer = MsgBoxResult.Yes Then
					RunHolidayMaintenanceReport()
				Else
					Close()
				End If
			End If
			' Calling Close does not end this handler, so the purge below still runs.
			Close()
		Else
			lstrPrompt = "No Employee records were updated." & vbNewLine & "Make sure" & " all employees are closed."
			DisplayInformationMessage((lstrPrompt))
		End If
        ' The tempHolMaint rows inserted by UpdateHolidayforEmployee are purged on both branches,
        ' after any report run has been started.
        lblnIsUpdated = gobjVELRERIX.TorteTecPurgeEntities("tempHolMaint", llngAuditKey)
        Exit Sub
		
' This is an event handler, so errors are shown to the user rather than re-raised, since no caller
' is left to handle them.
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.cmdProcess_Click"
			End If
			
			DisplayErrorMessage((Err))
		End With
		
	End Sub
	
	Private Sub frmHolidayMaintenance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Pressing F1 opens help for this form.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)

    End Sub
	
	Private Sub frmHolidayMaintenance_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error GoTo ErrLabel
		Initialise()
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.Form_Load"
			End If
			
			DisplayErrorMessage((Err))
		End With
	End Sub
	
	''' <summary>
	''' Defaults are set before the combo is filled. Assigning txtMaxCFEntitlement's text fires
	''' TextChanged, which marks the form dirty and leaves process disabled because the set
	''' entitlement box is still empty.
	''' </summary>
	Private Function Initialise() As Boolean
		
		On Error GoTo ErrLabel
		DisplayFormIcon((Me))
		
		SetDefaultValues()
		ShowControlColourTextBox(txtMaxCFEntitlement, qgControlTypeEnum.qgControlTypedisplay)
		Call Me.PopulateLookupCombos(cboPayFrequency)
		' Index 0 is the All Pay Frequencies entry that PopulateLookupCombos adds first. If the
		' combo ends up with no items, this assignment raises an error, which Load then displays.
		cboPayFrequency.SelectedIndex = 0
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.Initialise"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	Private Sub txtMaxCFEntitlement_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxCFEntitlement.TextChanged
		' Any edit marks the form dirty, which re-evaluates the process button.
		Dirty = True
	End Sub
	
	Private Sub txtMaxCFEntitlement_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxCFEntitlement.Enter
		SelectText(txtMaxCFEntitlement, 0)
	End Sub
	
	Private Sub txtMaxCFEntitlement_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxCFEntitlement.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' ValidDigit returns 0 for a key it rejects; that zero is written back and Handled is set,
		' so the key never reaches the box.
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtMaxCFEntitlement_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMaxCFEntitlement.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim lstrMessage As String
		FormatNumber_Renamed(txtMaxCFEntitlement, 1) 'decimal places left alone
		' The value is reformatted first. A result that is still not numeric cancels validation,
		' which keeps focus in the box until a number is entered, because UpdateHoliday later
		' converts this text with CInt.
		If Not IsNumericNet(txtMaxCFEntitlement.Text) Then
			lstrMessage = "You must enter a value."
			DisplayValidationMessage((lstrMessage))
			Cancel = True
		End If
		
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtSetEntitlement_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSetEntitlement.TextChanged
		Dirty = True
	End Sub
	
	Private Sub txtSetEntitlement_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSetEntitlement.Enter
		SelectText(txtSetEntitlement, 0)
	End Sub
	
	Private Sub txtSetEntitlement_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSetEntitlement.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub txtSetEntitlement_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSetEntitlement.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		' Cancel is passed back unchanged, so this box never holds focus. Its text is read with
		' CDbl in UpdateHoliday and checked with IsNumericNet in SetHolMaintHeader.
		FormatNumber_Renamed(txtSetEntitlement, 1) 'decimal places left alone
		
		eventArgs.Cancel = Cancel
	End Sub
	
	
	''' <summary>
	''' Process is enabled only once the set entitlement box holds some text; the carry-forward box
	''' plays no part. This is called from the Dirty setter, so it runs after every edit of either
	''' box.
	''' </summary>
	Private Sub EnableControls()
		
		On Error GoTo ErrLabel
		
		'Are we populated yet
		If txtSetEntitlement.Text = "" Then
			cmdProcess.Enabled = False
		Else
			cmdProcess.Enabled = True
		End If
		
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.EnableControls"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	''' <summary>
	''' Chooses the scope from the name of the node selected in the main form's tvwCompany tree: Com
	''' updates the current company, Emp updates the current employee, and a name starting with
	''' Level updates a level. Any other name leaves the result False. frmMain must be open with a
	''' node selected, otherwise the lookups below raise an error that is passed to the caller.
	''' </summary>
	Private Function ProcessHoliday() As Boolean
		Dim lobjFrmMain As frmMain 'Company/Group Form
		Dim lobjTreeNode As System.Windows.Forms.TreeNode
		Dim lintPos As Integer
		Dim lblnUpdated As Boolean
		Dim lenmLevel1 As qgDisplayLevelsEnum
		Dim lintLevel1Value As Integer
		Dim lenmLevel2 As qgDisplayLevelsEnum
		Dim lintLevel2Value As Integer
		Dim lenmLevel3 As qgDisplayLevelsEnum
		Dim lintLevel3Value As Integer
		Dim lstrDepartment As String = ""
		Dim lstrDivision As String = ""
		Dim lstrLocation As String = ""
		Dim lstrLevelName As String
		On Error GoTo ErrLabel
		
		lobjFrmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), NORSAVEL.frmMain)
		lblnUpdated = False
		''Get the context of tree node i.e is this the company/group or employee nodes
		Select Case LeftString(lobjFrmMain.tvwCompany.SelectedNode.Name, 3)
			Case "Com"
				' The shared header is rebuilt before any update in every branch; company and
				' employee runs leave department, division and location blank.
				Call SetHolMaintHeader("", "", "")
				lblnUpdated = UpdateEmployeeForCompany(gobjGlobalData.CurrentCompany.PKCompany)
			Case "Emp"
				' A single employee gets a one-step progress bar, which is filled after its update
				' returns.
				prgHoliday.Minimum = 0
				prgHoliday.Maximum = 1
				Call SetHolMaintHeader("", "", "")
				lblnUpdated = UpdateHolidayforEmployee(gobjGlobalData.CurrentEmployee.PKEmployee)
				prgHoliday.Value = 1
			Case Else
				' The node's Tag holds three level field/value pairs. ReturnDeptDivLoc turns them
				' into department, division and location names for the header, and the same pairs
				' then filter the employee selection.
				If LeftString(lobjFrmMain.tvwCompany.SelectedNode.Name, 5) = "Level" Then
					lobjTreeNode = lobjFrmMain.tvwCompany.SelectedNode
					lintPos = InStr(1, lobjTreeNode.FullPath, "\")
					lstrLevelName = Mid(lobjTreeNode.FullPath, lintPos + 1)
					lblnUpdated = ExtractLevelsFromTag(lobjTreeNode.Tag, lenmLevel1, lintLevel1Value, lenmLevel2, lintLevel2Value, lenmLevel3, lintLevel3Value)
					Call ReturnDeptDivLoc(lenmLevel1, lintLevel1Value, lenmLevel2, lintLevel2Value, lenmLevel3, lintLevel3Value, lstrDepartment, lstrDivision, lstrLocation)
					Call SetHolMaintHeader(lstrDepartment, lstrDivision, lstrLocation)
					lblnUpdated = UpdateHolidayForLevel(lenmLevel1, lintLevel1Value, lenmLevel2, lintLevel2Value, lenmLevel3, lintLevel3Value, gobjGlobalData.CurrentCompany.PKCompany)
				End If
		End Select
		ProcessHoliday = lblnUpdated
		lobjFrmMain = Nothing
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.ProcessHoliday"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
    ''' <summary>
    ''' Applies the run to every employee of the company, but only if all of them pass the status
    ''' check first; otherwise no employee is changed.
    ''' </summary>
    Private Function UpdateEmployeeForCompany(ByVal vlngPKCompany As Integer) As Boolean
        Dim lblnOK As Boolean
        Dim lblnUpdated As Boolean
        Dim lobjEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys
        Dim lobjEmployeesForCompany As VELRERIX.clsEmployeesForCompany
        On Error GoTo ErrLabel
        lblnUpdated = False
        lblnOK = True
        lobjEmployeesForCompanys = New clsEmployeesForCompanys

        If gobjVELRERIX.TorteTecSelectEmployeesForCompany(vlngPKCompany, _
                                        gobjGlobalData.CurrentUser.QPayMode, _
                                        lobjEmployeesForCompanys, _
                                        0, _
                                        clsQTACBL.TorteTecSortEmployeeField.StaffName, _
                                        True) Then

            ' Each employee must be marked Left or Deceased, or have a last pay status of 3 or 0.
            ' The first one that fails ends the check with False, before any update has been made.
            For Each lobjEmployeesForCompany In lobjEmployeesForCompanys.CollectionObj
                If lobjEmployeesForCompany.PayRollStatus = "Left" Or lobjEmployeesForCompany.PayRollStatus = "Deceased" Or _
                    lobjEmployeesForCompany.LastPayStatus = 3 Or lobjEmployeesForCompany.LastPayStatus = 0 Then
                Else
                    lblnOK = False
                    lblnUpdated = False
                    Exit For
                End If
            Next
            ' The progress maximum is the employee count, and the bar is stepped before each
            ' update. The value returned is that of the last employee processed, not a combination
            ' of all of them. With no employees nothing runs and the result is False, and the same
            ' holds when the selection call fails.
            If lblnOK Then
                prgHoliday.Minimum = 0
                prgHoliday.Value = 0
                prgHoliday.Maximum = lobjEmployeesForCompanys.Count
                For Each lobjEmployeesForCompany In lobjEmployeesForCompanys.CollectionObj
                    prgHoliday.Value = prgHoliday.Value + 1
                    lblnUpdated = UpdateHolidayforEmployee(lobjEmployeesForCompany.PKEmployee)
                Next
            End If
        End If
        UpdateEmployeeForCompany = lblnUpdated
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmHolidayMaintenance.UpdateEmployeeForCompany"
            End If

            .Raise(.Number, .Source, .Description)
        End With
    End Function

	''' <summary>
	''' Loads one employee by key and updates it only when it has no leave date, its last pay status
	''' is 3 or 0, its HolidayHours flag matches the chosen option, and its pay frequency matches
	''' the combo or the combo shows ID 99. It returns the audit insert's result for an updated
	''' employee. It returns False for a current employee that is skipped or fails the status test,
	''' True for any employee with a leave date, and False when the load fails.
	''' </summary>
	Private Function UpdateHolidayforEmployee(ByVal vlngPKEmployee As Integer) As Boolean
		Dim lobjEmployees As VELRERIX.clsEmployees
		Dim lblnCanUpdate As Boolean
		Dim lblnUpdated As Boolean
		Dim lobjEmployee As clsEmployee
		Dim lintHolCF As Integer
		Dim lobjLUPayFrequency As DataItem
		Dim lobjTempHolMaint As clsTempHolMaint

		On Error GoTo ErrLabel
		lblnUpdated = False
		lblnCanUpdate = False
		lobjEmployees = New clsEmployees
		If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lobjEmployees) Then 'Paramenters should be PKEmployee
			lobjEmployee = lobjEmployees.Item(1)
			If lobjEmployee.LeaveDate = DateNotDefined And (lobjEmployee.LastPayStatus = 3 Or lobjEmployee.LastPayStatus = 0) Then
				' Option 0 pairs with employees whose holidays are not held in hours and option 1
				' with those whose are, matching the Daily and Hourly labels written by
				' SetHolMaintHeader.
				If (Not lobjEmployee.HolidayHours And optDaysHours.Item(0).Checked) Or (lobjEmployee.HolidayHours And optDaysHours.Item(1).Checked) Then
					lobjLUPayFrequency = cboPayFrequency.Items.Item(cboPayFrequency.SelectedIndex)
					If lobjEmployees.Item(1).FKLUPayFrequency = lobjLUPayFrequency.ID Then
						lblnCanUpdate = True
					End If
					lobjLUPayFrequency = cboPayFrequency.Items.Item(cboPayFrequency.SelectedIndex)
					' ID 99 is the All Pay Frequencies entry added by PopulateLookupCombos, so it
					' admits every frequency once the days/hours test has passed.
					If lobjLUPayFrequency.ID = 99 Then
						lblnCanUpdate = True
					End If
				End If
				If lblnCanUpdate Then
					lobjTempHolMaint = New clsTempHolMaint
					' Previous entitlement and holidays taken are captured before UpdateHoliday
					' changes them, so the audit row holds the before values. CInt rounds halves
					' to even, so 12.5 is stored as 12.
					lobjTempHolMaint.EmployeeName = lobjEmployee.Forenames & " " & lobjEmployee.Surname
					lobjTempHolMaint.EmployeeNumber = lobjEmployee.StaffNo
					lobjTempHolMaint.PreviousEntitlement = CInt(lobjEmployee.HolsAllowance)
					lobjTempHolMaint.HolidayTaken = CInt(lobjEmployee.HolsTaken)
					Call UpdateHoliday(lobjEmployees.Item(1), lintHolCF)
					lobjTempHolMaint.HolidayCF = lintHolCF
					lobjTempHolMaint.AdjustedEntitlement = CInt(lobjEmployee.HolsAllowance)
					' The employee is saved before the audit row is inserted, and the function's
					' result becomes the insert's result, replacing the update's.
					lblnUpdated = gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployees.Item(1))
					lblnUpdated = gobjVELRERIX.TorteTecInsertEntity("TempHolMaint", lobjTempHolMaint, -1)


				End If
			Else
				' Reached by employees that fail the first test. A current employee whose last pay
				' status is other than 3 or 0 reports False, while any employee with a leave date
				' reports True without being changed.
				If lobjEmployee.LeaveDate = DateNotDefined And Not (lobjEmployee.LastPayStatus = 3 Or lobjEmployee.LastPayStatus = 0) Then
					lblnUpdated = False
				Else
					lblnUpdated = True
				End If
				
			End If
			lobjEmployee = Nothing
		End If
		UpdateHolidayforEmployee = lblnUpdated
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.UpdateHolidayforEmployee"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	
	''' <summary>
	''' Recalculates the allowance in place on the passed employee and returns the carry-forward
	''' through rlngCFHoliday. That value is untouched when carry-forward is off, so the caller's
	''' fresh local stays 0. For example, with carry-forward on, allowance 25, taken 18, maximum 5
	''' and entered 28: the unused 7 is capped to 5 and the new allowance is 33. No lower limit
	''' applies, so allowance 20 with 23 taken carries -3.
	''' </summary>
	Private Function UpdateHoliday(ByRef robjEmployee As VELRERIX.clsEmployee, ByRef rlngCFHoliday As Integer) As Boolean
		
		Dim llngMaxCF As Integer
		
		On Error GoTo ErrLabel
		With robjEmployee
			'Check if we are Carrying Forward
			If chkCFEntitlement.CheckState = System.Windows.Forms.CheckState.Checked Then
				' Set the carry forward value
				rlngCFHoliday = .HolsAllowance - .HolsTaken
				'Make sure the unused holiday is not greater than Max carry Forward
				llngMaxCF = CInt(txtMaxCFEntitlement.Text)
				If rlngCFHoliday > llngMaxCF Then
					rlngCFHoliday = llngMaxCF
				End If
				.HolsAllowance = CDbl(txtSetEntitlement.Text) + rlngCFHoliday
			Else ' nope
				.HolsAllowance = CDbl(txtSetEntitlement.Text)
			End If
			' Holidays taken are cleared only after the allowance has been computed, so the
			' carry-forward still uses the old taken figure.
			If chkClearHols.CheckState = System.Windows.Forms.CheckState.Checked Then
				.HolsTaken = 0
			End If
			' HolDaysChanged is set on every call, whether or not the values actually differ, and
			' the function returns True unless an error is raised.
			.HolDaysChanged = True
		End With
		UpdateHoliday = True
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.UpdateHoliday"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
    ''' <summary>
    ''' Sort order comes from the company settings. The first Select Case True branch that holds
    ''' wins, and if none holds the sort field keeps its default. Employees are selected for the
    ''' current company, filtered by the three level field/value pairs, and leavers are included
    ''' when the company setting says so.
    ''' </summary>
    Private Function UpdateHolidayForLevel(ByVal vlngWhereLevel1Field As qgDisplayLevelsEnum, _
                              ByVal vlngWhereLevel1Value As Integer, _
                              ByVal vlngWhereLevel2Field As qgDisplayLevelsEnum, _
                              ByVal vlngWhereLevel2Value As Integer, _
                              ByVal vlngWhereLevel3Field As qgDisplayLevelsEnum, _
                              ByVal vlngWhereLevel3Value As Integer, _
                              ByVal vlngPKCompany As Integer) As Boolean
        Dim lblnUpdated As Boolean
        Dim lblnLeaverOK As Boolean
        Dim lobjEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys
        Dim lobjEmployeesForCompany As VELRERIX.clsEmployeesForCompany
        Dim lenmSortFields As VELRERIX.clsQTACBL.TorteTecSortEmployeeField
        Dim lblnIncludeLeavers As Boolean
        On Error GoTo ErrLabel

        lblnUpdated = False
        lblnLeaverOK = False
        lobjEmployeesForCompanys = New clsEmployeesForCompanys
        Select Case True
            Case gobjGlobalData.CurrentCompany.SortByStaffNumber And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                lenmSortFields = clsQTACBL.TorteTecSortEmployeeField.StaffNumber
            Case gobjGlobalData.CurrentCompany.SortByStaffName And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                lenmSortFields = clsQTACBL.TorteTecSortEmployeeField.StaffName
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber
                lenmSortFields = clsQTACBL.TorteTecSortEmployeeField.P45NewStartSNumber
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName
                lenmSortFields = clsQTACBL.TorteTecSortEmployeeField.P45NewStartSName
        End Select
        lblnIncludeLeavers = gobjGlobalData.CurrentCompany.IncludeLeavers


        lblnUpdated = gobjVELRERIX.TorteTecSelectEmployeesForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), _
                            gobjGlobalData.CurrentUser.QPayMode, _
                            lobjEmployeesForCompanys, _
                            CInt(gobjGlobalData.CurrentUser.PKUser), _
                            lenmSortFields, _
                            lblnIncludeLeavers, _
                            , , , _
                            vlngWhereLevel1Field, _
                            CInt(vlngWhereLevel1Value), _
                            vlngWhereLevel2Field, _
                            CInt(vlngWhereLevel2Value), _
                            vlngWhereLevel3Field, _
                            CInt(vlngWhereLevel3Value))
        ' Every selected employee must have a last pay status of exactly 3. One exception sets the
        ' result False and skips all updates, although the loop still checks the rest. If the
        ' selection succeeds but returns no employees, the result stays True with nothing updated.
        If lblnUpdated Then

            With gobjGlobalData.CurrentCompany
                prgHoliday.Minimum = 0
                prgHoliday.Value = 0
                prgHoliday.Maximum = lobjEmployeesForCompanys.Count
                For Each lobjEmployeesForCompany In lobjEmployeesForCompanys.CollectionObj
                    If lobjEmployeesForCompany.LastPayStatus = 3 Then
                    Else
                        lblnUpdated = False
                    End If
                Next
                If lblnUpdated Then
                    ' As in the company path, the value returned is that of the last employee
                    ' processed.
                    For Each lobjEmployeesForCompany In lobjEmployeesForCompanys.CollectionObj
                        prgHoliday.Value = prgHoliday.Value + 1
                        lblnLeaverOK = False
                        lblnUpdated = UpdateHolidayforEmployee(lobjEmployeesForCompany.PKEmployee)
                    Next
                End If
            End With
        End If
        UpdateHolidayForLevel = lblnUpdated
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmHolidayMaintenance.UpdateHolidayForLevel"
            End If

            .Raise(.Number, .Source, .Description)
        End With
    End Function

	''' <summary>
	''' Fills the given combo with DataItem entries whose ID is the lookup key and whose text is the
	''' frequency name. A synthetic entry with ID 99 leads the list; that ID must not match a real
	''' key, because UpdateHolidayforEmployee treats 99 as all frequencies. The wait cursor is shown
	''' during the lookup and restored at SafeExit. On a failed lookup the combo is left as it was,
	''' a message is shown and the result is False.
	''' </summary>
	Private Function PopulateLookupCombos(ByRef rctlCombo As System.Windows.Forms.ComboBox)
		
		On Error GoTo ErrLabel
		
		Dim pstrErrMsg As String
		Dim lobjLUPayFrequencys As clsLUPayFrequencys
		Dim lobjLUPayFrequency As clsLUPayFrequency
		Dim llngCurrentCursor As System.Windows.Forms.Cursor
		'''''''''''''''''''''''''''''''''''''''''''''''''''
		' Get the current cursor from the Screen object
		' Set the cursor to an hourglass
		' Set the cursor back to its original state
		'''''''''''''''''''''''''''''''''''''''''''''''''''
		llngCurrentCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		Dim lblnResult As Boolean
		
		'PASS DESCRIPTION FOR ERROR MESSAGE SO THEY CAN EXPLAIN WHAT IS HAPPENING
		pstrErrMsg = "Pay Frequencies"
		
		lobjLUPayFrequencys = New clsLUPayFrequencys
		' call the Select method, passing in a LookupItems object
		If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgBy_ID, lobjLUPayFrequencys, False, False) Then

            lblnResult = True
            ' add the items to the bound combobox
            With rctlCombo
                .Items.Clear()
                ' Added first so that index 0, which Initialise selects, is All Pay Frequencies.
                .Items.Add(New DataItem(CStr(99), "All Pay Frequencies"))

                For Each lobjLUPayFrequency In lobjLUPayFrequencys.CollectionObj
                    .Items.Add(New DataItem(CStr(lobjLUPayFrequency.PKLUPayFrequency), lobjLUPayFrequency.PayFrequency))
                Next
            End With

		Else
			'Unsuccessful
			Call DisplayInformationMessage("Couldn't obtain a list of " & pstrErrMsg)
		End If
SafeExit: 
		' Tidy up
		lobjLUPayFrequencys = Nothing
		lobjLUPayFrequency = Nothing
		
		' Revert the cursor back to its original state
		System.Windows.Forms.Cursor.Current = llngCurrentCursor
		' Return the lblnResult value
		PopulateLookupCombos = lblnResult
		Exit Function
		
ErrLabel: 
		' Error Handler
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.PopulateLookupCombos"
			End If
			
			' Pass the description back to the caller...
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	''' <summary>
	''' Replaces the shared header object with a new one built from the current control values;
	''' option 0 is recorded as Daily and anything else as Hourly. Entitlement and maximum
	''' carry-forward are stored as whole-number text only when numeric, and CInt rounds halves to
	''' even, so 24.5 becomes 24. Non-numeric text leaves those fields at the new object's defaults.
	''' </summary>
	Private Function SetHolMaintHeader(ByVal vstrDepartment As String, ByVal vstDivision As String, ByVal vstLocation As String)
		On Error GoTo ErrLabel
		gobjGlobalData.CurrentHolMaintHeader = New clsHolMaintHeader
		With gobjGlobalData.CurrentHolMaintHeader
			.CompanyName = gobjGlobalData.CurrentCompany.CompanyName
            .Department = vstrDepartment
            .Division = vstDivision
            .Location = vstLocation

			If optDaysHours(0).Checked Then
				.DailyHourly = "Daily"
			Else
				.DailyHourly = "Hourly"
			End If
			.PayFrequency = cboPayFrequency.Text
			If IsNumericNet(txtSetEntitlement.Text) Then
				.EntitlementEntered = CStr(CInt(txtSetEntitlement.Text))
			End If
			If chkCFEntitlement.CheckState = System.Windows.Forms.CheckState.Checked Then
				.CFAllowed = True
			Else
				.CFAllowed = False
			End If
			If IsNumericNet(txtMaxCFEntitlement.Text) Then
				.MaxCF = CStr(CInt(txtMaxCFEntitlement.Text))
			End If
		End With
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.SetHolMaintHeader"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	''' <summary>
	''' Starts a report by passing report values with ReportId 52 to InitReport, with Nothing as the
	''' second argument. It returns True unless InitReport raises an error.
	''' </summary>
	Private Function RunBulkPayAmendmentReport()
		Dim lobjReportVariables As clsReportValues
		
		On Error GoTo ErrLabel
		lobjReportVariables = New clsReportValues
		lobjReportVariables.ReportId = 52
		Call InitReport(lobjReportVariables, Nothing)
		lobjReportVariables = Nothing
		RunBulkPayAmendmentReport = True
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.RunBulkPayAmendmentReport"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	''' <summary>
	''' Clear holidays taken starts ticked and the maximum carry-forward starts at 0.0. If
	''' carry-forward is ticked and the maximum is left unchanged, every positive unused balance is
	''' therefore capped to 0.
	''' </summary>
	Private Function SetDefaultValues() As Boolean
		On Error GoTo ErrLabel
		chkClearHols.CheckState = System.Windows.Forms.CheckState.Checked
		txtMaxCFEntitlement.Text = "0.0"
		Exit Function
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.SetDefaultValues"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	''' <summary>
	''' Works like RunBulkPayAmendmentReport but with ReportId 53; this is the report
	''' cmdProcess_Click offers after a successful run.
	''' </summary>
	Private Function RunHolidayMaintenanceReport()
		Dim lobjReportVariables As clsReportValues
		On Error GoTo ErrLabel
		lobjReportVariables = New clsReportValues
		lobjReportVariables.ReportId = 53
		Call InitReport(lobjReportVariables, Nothing)
		lobjReportVariables = Nothing
		RunHolidayMaintenanceReport = True
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmHolidayMaintenance.RunHolidayMaintenanceReport"
			End If
			
			.Raise(.Number, .Source, .Description)
		End With
	End Function
End Class
