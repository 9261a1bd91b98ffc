' Lets the user apply one bulk change to a chosen company addition or deduction across the
' employees in the scope picked on the main form's company tree: the whole company, one employee,
' or a department/division/location level. Initialise reads the tree selection and fills the two
' combos. cmdProcess_Click calls ProcessAddDed, which writes a bulk pay header and dispatches to
' the company, employee or level routine. The company and level routines loop over employees and
' call UpdateAddDedForEmployee, which computes each new value through UpdateAddDed or
' UpdateAddDedBySalaryPercent, logs the old and new rates to the temporary bulk payment table and
' saves the row. Afterwards the audit report can be run, and the temporary table is then purged;
' helpers re-raise errors after tagging a NORSAVEL source with their own name, while event
' handlers show them to the user.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VELRERIX

Friend Class frmBulkAddDed
  Inherits System.Windows.Forms.Form

  Private Const mstr_MODULE_NAME As String = "frmBulkPay"
  ''' <summary>
  ''' Set through the Dirty property whenever any of the three amount boxes changes; setting it also
  ''' re-runs EnableControls.
  ''' </summary>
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

  Public Property Dirty() As Boolean
    Get
      Dirty = mblnDirty
    End Get
    Set(ByVal Value As Boolean)

      On Error GoTo ErrLabel

      ' Storing the flag and then calling EnableControls means each edit in an amount box can
      ' re-enable cmdProcess; any error is re-raised to the caller.
      mblnDirty = Value
      EnableControls()

      Exit Property
ErrLabel:
      With Err
        ' UCase makes the match case-insensitive, so only errors still carrying the bare project
        ' source get this location attached; errors already tagged deeper down keep their own
        ' source.
        If UCase(.Source) = "NORSAVEL" Then
          .Source = "frmBulkPay.Dirty (Property Let)"
        End If
        .Raise(Err.Number, .Source, .Description)
      End With
    End Set
  End Property

  Private Sub chkPercentage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPercentage.CheckStateChanged

    On Error GoTo ErrLabel

    ' Ticking percentage locks the fixed new amount box, because percentage changes are calculated
    ' from each row's own value rather than from txtNewAmount.
    If chkPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
      txtNewAmount.Enabled = False
    Else
      txtNewAmount.Enabled = True
    End If

    Exit Sub
ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.chkPercentage_Click"
      End If
      DisplayErrorMessage(Err)
    End With
  End Sub

  Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
    Me.Close()
  End Sub

  Private Sub cmdProcess_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcess.Click

    Dim strMessage As String
    Dim intResponse As Integer
    Dim blnGoldPurge As Boolean
    Dim lngRowCount As Integer

    On Error GoTo ErrLabel

    ' ProcessAddDed returns True only when at least one employee row was updated, and audit rows
    ' are written alongside each update, so the report prompt is offered only then.
    If ProcessAddDed() Then
      strMessage = "Do you wish to view Bulk Addition Deduction Amendment Audit Report"
      intResponse = MsgBox(strMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.ApplicationTitle)
      If intResponse = vbYes Then
        RunBulkPayAmendmentReport()
      Else
        ' Declining asks for confirmation because the audit rows are purged below once this
        ' handler carries on, so the report cannot be produced from them afterwards.
        strMessage = "Bulk Addition Deduction Amendment Audit Report can not be run later. Are you sure you don't want to run it?"
        intResponse = MsgBox(strMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.ApplicationTitle)
        If intResponse = vbYes Then
          Me.Close()
        Else
          RunBulkPayAmendmentReport()
        End If
      End If

      ' Me.Close returns to this handler, so execution still reaches the purge on the following
      ' lines.
      Me.Close()
    Else
      strMessage = "No Addition Deduction records were updated"
      DisplayInformationMessage(strMessage)
    End If

    ' The temporary bulk payment rows written by UpdateAddDedForEmployee are purged whether or not
    ' anything was updated.
    blnGoldPurge = gobjVELRERIX.TorteTecPurgeEntities("tempbulkpayment", lngRowCount)
    Exit Sub

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.cmdProcess_Click"
      End If
      DisplayErrorMessage(Err)
    End With
    ' The error path purges too, so rows written before a failure are cleared as well.
    blnGoldPurge = gobjVELRERIX.TorteTecPurgeEntities("tempbulkpayment", lngRowCount)
  End Sub

  Private Sub frmBulkAddDed_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    If e.KeyCode = System.Windows.Forms.Keys.F1 Then
      ShowHelp(Me)
    End If
  End Sub

  Private Sub frmBulkAddDed_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    On Error GoTo ErrLabel

    ' Load only delegates; any error Initialise re-raises is shown here rather than escaping the
    ' form.
    Initialise()

    Exit Sub
ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.Form_Load"
      End If

      DisplayErrorMessage(Err)
    End With
  End Sub

  Private Function Initialise() As Boolean

    Dim objMainForm As frmMain
    Dim objTreeNode As System.Windows.Forms.TreeNode
    Dim lngPosition As Integer
    Dim strDepartmentName As String
    Dim strDivisionName As String
    Dim strLocationName As String
    Dim strPrefix As String
    Dim strSQL As String
    Dim blnOK As Boolean
    Dim enm1stDisplayLevel As qgDisplayLevelsEnum
    Dim lng1stDisplayLevelValue As Integer
    Dim enm2ndDisplayLevel As qgDisplayLevelsEnum
    Dim lng2ndDisplayLevelValue As Integer
    Dim enm3rdDisplayLevel As qgDisplayLevelsEnum
    Dim lng3rdDisplayLevelValue As Integer
    Dim strLevelExtract As String

    On Error GoTo ErrLabel
    ' The scope comes from whatever node is selected on the open main form, so this form expects
    ' frmMain to be open.
    objMainForm = System.Windows.Forms.Application.OpenForms.Item("frmMain")

    strDepartmentName = ""
    strDivisionName = ""
    strLocationName = ""
    strLevelExtract = ""
    strPrefix = ""

    DisplayFormIcon(Me)

    Dim strType As String
    ' With no selected node strType is empty, no branch below matches and lblSelection keeps its
    ' designer text.
    If objMainForm.tvwCompany.SelectedNode Is Nothing Then
      strType = ""
    Else
      strType = objMainForm.tvwCompany.SelectedNode.Name
    End If

    If LeftString(strType, 3) = "Com" Then      'Assignment of Additions/Deduction at Company Level
      lblSelection.Text = "All Company Employees"
    ElseIf LeftString(strType, 3) = "Emp" Then   'Assignment of Additions/Deduction at Employee Level
      lblSelection.Text = "You have only selected Employee " & _
                          gobjGlobalData.CurrentEmployee.StaffNo & " " & _
                          gobjGlobalData.CurrentEmployee.Surname & " , " & _
                          gobjGlobalData.CurrentEmployee.Forenames
    ElseIf LeftString(strType, 5) = "Level" Then       'Assignment of Additions/Deduction at Level
      'Get the name of the current node.
      objTreeNode = objMainForm.tvwCompany.SelectedNode
      'Extract the level details from the TreeNode tag value.
      lngPosition = InStr(1, objTreeNode.FullPath, "\")
      strPrefix = Mid$(objTreeNode.FullPath, lngPosition + 1)
      'extract the level details from the tag value
      blnOK = ExtractLevelsFromTag(CStr(objTreeNode.Tag), enm1stDisplayLevel, lng1stDisplayLevelValue, enm2ndDisplayLevel, lng2ndDisplayLevelValue, enm3rdDisplayLevel, lng3rdDisplayLevelValue)
      'returns formatted extract
      Call ReturnDeptDivLoc(CInt(enm1stDisplayLevel), lng1stDisplayLevelValue, CInt(enm2ndDisplayLevel), lng2ndDisplayLevelValue, CInt(enm3rdDisplayLevel), lng3rdDisplayLevelValue, strDepartmentName, strDivisionName, strLocationName)

      ' Only non-empty names are appended, e.g. Department Sales and Location North with no
      ' division give "All employees in Department Sales Location North ".
      strPrefix = "All employees in "
      If Len(strDepartmentName) > 0 Then
        strPrefix = strPrefix & "Department " & strDepartmentName & " "
      End If
      If Len(strDivisionName) > 0 Then
        strPrefix = strPrefix & "Division " & strDivisionName & " "
      End If
      If Len(strLocationName) > 0 Then
        strPrefix = strPrefix & "Location " & strLocationName & " "
      End If

      lblSelection.Text = strPrefix
    End If

    ' Both combos are filled up front; toggling optAddDed only swaps which one is visible, so the
    ' lists are not reloaded.
    PopulateCombos(qgCboEntityEnum.qgCompanyAddition, cboAdditionDescription)
    PopulateCombos(qgCboEntityEnum.qgCompanydeduction, cboDeductionDescription)

    ' Additions are shown first, so the process button's starting state is set from the additions
    ' list alone.
    cboDeductionDescription.Visible = False
    cboAdditionDescription.Visible = True

    If cboAdditionDescription.Items.Count > 0 Then
      cboAdditionDescription.SelectedIndex = 0
      cmdProcess.Enabled = True
    Else
      cmdProcess.Enabled = False
    End If

    If cboDeductionDescription.Items.Count > 0 Then
      cboDeductionDescription.SelectedIndex = 0
    End If

    ' Starting all three boxes at 0.00 keeps the CDbl conversions in the Validated handlers and
    ' UpdateAddDedForEmployee away from empty text. Each assignment fires TextChanged, so Dirty is
    ' already True once loading ends.
    txtUplift.Text = "0.00"
    txtCurrentAmount.Text = "0.00"
    txtNewAmount.Text = "0.00"

    objMainForm = Nothing

    ' If the option was not already checked, this fires its CheckedChanged handler, which sets up
    ' the increase/decrease frames as the starting mode.
    optIncreaseOrDecrease.Checked = True


    Exit Function
ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.Initialise"
      End If
      ' Re-raised so frmBulkAddDed_Load displays it.
      .Raise(Err.Number, .Source, .Description)
    End With
  End Function

  Private Sub txtUplift_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUplift.TextChanged

    Dirty = True

  End Sub

  Private Sub txtUplift_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUplift.Enter
    SelectText(txtUplift)

  End Sub

  Private Sub txtUplift_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUplift.KeyPress

    Dim strMessage As String
    Dim intKeyAscii As Short

    ' ValidDigit filters the typed character and a zero result marks it rejected: the character
    ' becomes Chr(0) and Handled is set so nothing is inserted.
    intKeyAscii = Asc(eventArgs.KeyChar)
    intKeyAscii = ValidDigit(intKeyAscii, True, True)

    eventArgs.KeyChar = Chr(intKeyAscii)

    If intKeyAscii = 0 Then
      eventArgs.Handled = True
    End If

    'Trap for more than 1 decimal place
    If (txtUplift.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = ".") Then
      ' The text is checked before the new key is applied, so the first point passes and every
      ' later one is refused here even if ValidDigit accepted it.
      strMessage = "Only one decimal place may be entered."
      DisplayValidationMessage(strMessage)
      eventArgs.Handled = True
    End If

  End Sub

  Private Sub txtUplift_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtUplift.Validating

    ' Cancel is read and written back unchanged, so formatting to two decimals never stops focus
    ' leaving the box.
    Dim Cancel As System.Boolean = eventArgs.Cancel

    FormatNumber_Renamed(txtUplift, 2)

    eventArgs.Cancel = Cancel
  End Sub

  Private Sub EnableControls()

    On Error GoTo ErrLabel

    ' Only ever enables cmdProcess, when the selected option's list has items; disabling is left
    ' to Initialise and optAddDed_CheckedChanged.
    If optAddDed(0).Checked = True And cboAdditionDescription.Items.Count > 0 Then
      cmdProcess.Enabled = True
    End If

    If optAddDed(1).Checked = True And cboDeductionDescription.Items.Count > 0 Then
      cmdProcess.Enabled = True
    End If

    Exit Sub
ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.EnableControls"
      End If
      .Raise(Err.Number, .Source, .Description)
    End With
  End Sub

  Private Function ProcessAddDed() As Boolean

    Dim objMainForm As frmMain
    Dim strMessage As String

    On Error GoTo ErrLabel
    objMainForm = System.Windows.Forms.Application.OpenForms.Item("frmMain")

    Dim strDepartmentName As String
    Dim strDivisionName As String
    Dim strLocationName As String
    Dim objTreeNode As System.Windows.Forms.TreeNode
    Dim lngPos As Integer
    Dim strTag As String
    Dim enm1rdDisplayLevel As qgDisplayLevelsEnum
    Dim lng1stDisplayLevelValue As Integer
    Dim mDisplayLevel2 As qgDisplayLevelsEnum
    Dim lng2ndDisplayLevelValue As Integer
    Dim enm3rdDisplayLevel As qgDisplayLevelsEnum
    Dim lng3rdDisplayLevelValue As Integer

    Dim lngSelectedEntity As Integer
    Dim objAdditionDeduction As DataItem
    Dim strSelection As String

    ' Defaults to False so a node name that matches none of the branches below reports no update.
    ProcessAddDed = False

    Dim strLevelExtract As String
    strDepartmentName = ""
    strDivisionName = ""
    strLocationName = ""
    strLevelExtract = ""
    ' Scope is read from the tree again at processing time rather than taken from the label set in
    ' Initialise, so it reflects the node selected when Process is clicked.
    strSelection = objMainForm.tvwCompany.SelectedNode.Name

    If optAddDed(0).Checked = True Then
      ' The combo holds DataItem entries whose ID is the addition/deduction primary key as text
      ' (see PopulateCombos), so CInt gives back the key matched against each employee row's
      ' FKAdditionDeduction.
      objAdditionDeduction = cboAdditionDescription.Items(cboAdditionDescription.SelectedIndex)
      lngSelectedEntity = CInt(objAdditionDeduction.ID)
    Else
      objAdditionDeduction = cboDeductionDescription.Items(cboDeductionDescription.SelectedIndex)
      lngSelectedEntity = CInt(objAdditionDeduction.ID)
    End If

    If LeftString(strSelection, 3) = "Com" Then
      ' Company and single employee scopes pass empty names, so the header records no department,
      ' division or location.
      Call SetBulkPayHeader("", "", "")
      ProcessAddDed = UpdateAddDedForCompany((gobjGlobalData.CurrentCompany.PKCompany), lngSelectedEntity)
    ElseIf LeftString(strSelection, 3) = "Emp" Then
      'Update single employee here
      prgBulkEmpAddDed.Minimum = 0
      ' The bar gets a range of one so the single update shows as complete once it finishes.
      prgBulkEmpAddDed.Maximum = 1
      Call SetBulkPayHeader("", "", "")
      ProcessAddDed = UpdateAddDedForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, lngSelectedEntity)

      prgBulkEmpAddDed.Value = 1
    ElseIf LeftString(objMainForm.tvwCompany.SelectedNode.Name, 5) = "Level" Then
      'Get the name of the current node.
      objTreeNode = objMainForm.tvwCompany.SelectedNode
      'Extract the level details from the TreeNode tag value.
      lngPos = InStr(1, objTreeNode.FullPath, "\")
      strTag = Mid$(objTreeNode.FullPath, lngPos + 1)
      'extract the level details from the tag value
      Call ExtractLevelsFromTag((objTreeNode.Tag), enm1rdDisplayLevel, lng1stDisplayLevelValue, mDisplayLevel2, lng2ndDisplayLevelValue, enm3rdDisplayLevel, lng3rdDisplayLevelValue)

      Call ReturnDeptDivLoc(CInt(enm1rdDisplayLevel), lng1stDisplayLevelValue, CInt(mDisplayLevel2), lng2ndDisplayLevelValue, CInt(enm3rdDisplayLevel), lng3rdDisplayLevelValue, strDepartmentName, strDivisionName, strLocationName)

      Call SetBulkPayHeader(strDepartmentName, strDivisionName, strLocationName)

      ' The three level/value pairs are passed on to the employee query so only employees in that
      ' level are processed.
      ProcessAddDed = UpdateAddDedForLevel(enm1rdDisplayLevel, lng1stDisplayLevelValue, mDisplayLevel2, lng2ndDisplayLevelValue, enm3rdDisplayLevel, lng3rdDisplayLevelValue, CInt(gobjGlobalData.CurrentCompany.PKCompany), lngSelectedEntity)
    End If

    objMainForm = Nothing

    Exit Function
ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.ProcessAddDed"
      End If
      .Raise(Err.Number, .Source, .Description)
    End With
  End Function

Private Function UpdateAddDedForCompany(ByVal vlngPKCompany As Integer,ByVal vlngPKAdditionDeduction As Integer) As Boolean

  Dim blnOK As Boolean
  Dim objEmployeesForCompany As clsEmployeesForCompany
  Dim objEmployeesForCompanys As clsEmployeesForCompanys
  Dim lng1stDisplayLevelNo As Integer
  Dim lng2ndDisplayLevelNo As Integer

  On Error GoTo ErrLabel
  blnOK = False
  ' lng1stDisplayLevelNo serves here only as a count of employees whose update succeeded.
  lng1stDisplayLevelNo = 0

  objEmployeesForCompanys = New clsEmployeesForCompanys

  ' This call filters by company and pay mode only, with no leaver or level filter; leavers are
  ' dropped later inside UpdateAddDedForEmployee.
  blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(vlngPKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompanys)

  If blnOK Then
    prgBulkEmpAddDed.Minimum = 0
    ' The maximum equals the employee count and each pass steps the bar by one before updating, so
    ' the last employee brings it to the maximum.
    prgBulkEmpAddDed.Maximum = objEmployeesForCompanys.Count
    prgBulkEmpAddDed.Value = 0

    For Each objEmployeesForCompany In objEmployeesForCompanys.CollectionObj
      prgBulkEmpAddDed.Value = prgBulkEmpAddDed.Value + 1

      blnOK = UpdateAddDedForEmployee(objEmployeesForCompany.PKEmployee, vlngPKAdditionDeduction)

      If blnOK Then
        lng1stDisplayLevelNo = lng1stDisplayLevelNo + 1
      End If

    Next

  End If

  ' The run counts as successful if any single employee changed, so one success among many
  ' failures still returns True.
  If lng1stDisplayLevelNo > 0 Then
    UpdateAddDedForCompany = True
  Else
    UpdateAddDedForCompany = False
  End If

  Exit Function
ErrLabel:
  With Err
    If UCase(.Source) = "NORSAVEL" Then
      .Source = "frmBulkPay.UpdateAddDedForCompany   "
    End If
    .Raise(Err.Number, .Source, .Description)
  End With
End Function

Private Function UpdateAddDedForEmployee(ByVal vlngPKEmployee As Integer,ByVal vlngPKAdditionDeduction As Integer) As Boolean

  Dim blnOK As Boolean
  Dim blnUpdate As Boolean
  Dim objEmployeeAdditionDeduction As clsEmployeeAdditionDeduction
  Dim objEmployeeAdditionDeductions As clsEmployeeAdditionDeductions
  Dim intRoundType As Integer
  Dim objEmployee As clsEmployee
  Dim objEmployees As clsEmployees
  Dim objTempBulkPay As clsTempBulkPayment
  Dim dblUpdatedPay As Double
  Dim blnSalaried As Boolean

  On Error GoTo ErrLabel
  blnOK = False
  Dim dtNoLeaveDate As Date
  ' Leavers are recognised by a LeaveDate that differs from DateNotDefined; only employees whose
  ' date still equals it are processed.
  dtNoLeaveDate = DateNotDefined
  Dim lngNoLeaveDate As Integer
  ' Counts passes where blnOK is True at the end of the loop body; the function returns True only
  ' if the count ends above zero, which needs at least one successful update call.
  lngNoLeaveDate = 0
  ' Salaried starts True so the salary check applies only in Percentage of Salary mode; in the
  ' other modes salaried and non-salaried employees alike are updated.
  blnSalaried = True

  objEmployees = New clsEmployees

  If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, objEmployees) Then
    ' The employee is loaded by primary key, so only the first item of the collection is used.
    objEmployee = objEmployees.Item(1)
    ' A percentage of salary needs a salary figure, so non-salaried employees are skipped in that
    ' mode.
    If optPercentageOfSalary.Checked Then
      If objEmployees.Item(1).Salaried Then
        blnSalaried = True
      Else
        blnSalaried = False
      End If
    End If
    If objEmployee.LeaveDate = dtNoLeaveDate And blnSalaried Then

      objEmployeeAdditionDeductions = New clsEmployeeAdditionDeductions

      ' All of the employee's addition/deduction rows are loaded and matched in memory; every row
      ' for the selected item is changed, so an employee holding it twice gets both rows updated.
      If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAdditionDeduction", "Employee", vlngPKEmployee, objEmployeeAdditionDeductions) Then

        For Each objEmployeeAdditionDeduction In objEmployeeAdditionDeductions.CollectionObj
          'Check if this row is the one we want to update
          If objEmployeeAdditionDeduction.FKAdditionDeduction = vlngPKAdditionDeduction Then
            If optPercentageOfSalary.Checked Then
              ' Maps the rounding buttons onto the codes read by UpdateAddDedBySalaryPercent; if
              ' none is checked intRoundType stays 0, the penny-down code.
              If radRoundPennyDown.Checked Then
                intRoundType = 0
              ElseIf radRoundPennyUp.Checked Then
                intRoundType = 1
              ElseIf radRound0005Up.Checked Then
                intRoundType = 3
              ElseIf radRound0005Down.Checked Then
                intRoundType = 4
              End If
              'update amount with % of pay
              Call UpdateAddDedBySalaryPercent(CDbl(txtUplift.Text), dblUpdatedPay, objEmployeeAdditionDeduction.Value, intRoundType, vlngPKEmployee)
            Else
              ' The current row value is passed in so UpdateAddDed can work relative to it; CDbl
              ' relies on the boxes holding numbers, which the 0.00 defaults and two-decimal
              ' formatting provide.
              Call UpdateAddDed(CDbl(txtNewAmount.Text), CDbl(txtUplift.Text), dblUpdatedPay, objEmployeeAdditionDeduction.Value)
            End If

            objTempBulkPay = New clsTempBulkPayment
            objTempBulkPay.EmployeeName = (objEmployee.Forenames & " " & objEmployee.Surname)
            objTempBulkPay.EmployeeNumber = objEmployee.StaffNo
            blnUpdate = True
            ' The current amount filter applies only in fixed new amount mode with
            ' chkCurrentAmount ticked. Both sides are formatted to two decimals before comparing,
            ' so a stored 25 matches a typed 25.00, while a stored 25.01 leaves the row untouched
            ' and unlogged.
            If optFixNewAmount.Checked Then
              If chkCurrentAmount.CheckState = System.Windows.Forms.CheckState.Checked Then
                If FormatString(CStr(objEmployeeAdditionDeduction.Value), "################0.00") = FormatString(txtCurrentAmount.Text, "################0.00") Then
                  blnUpdate = True
                Else
                  blnUpdate = False
                End If
              Else
                blnUpdate = True
              End If
            Else
              blnUpdate = True
            End If
            If blnUpdate = True Then
              ' The previous rate is read before Value is overwritten, so the audit row holds the
              ' before and after figures in either branch.
              If chkPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then

                objTempBulkPay.PreviousRate = objEmployeeAdditionDeduction.Value
                objTempBulkPay.NewRate = dblUpdatedPay
                objEmployeeAdditionDeduction.Value = dblUpdatedPay
              Else
                objTempBulkPay.PreviousRate = objEmployeeAdditionDeduction.Value
                objTempBulkPay.NewRate = dblUpdatedPay
                objEmployeeAdditionDeduction.Value = dblUpdatedPay
              End If

              ' The audit row is inserted before the update, and blnOK then keeps only the
              ' update's result, so a failed insert on its own does not stop the row counting as
              ' changed.
              blnOK = gobjVELRERIX.TorteTecInsertEntity("TempBulkPayment", objTempBulkPay)

              blnOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAdditionDeduction", objEmployeeAdditionDeduction)
            End If

          End If

          If blnOK Then
            lngNoLeaveDate = lngNoLeaveDate + 1
          End If

        Next
      End If

    End If

    objEmployee = Nothing
  End If

  If lngNoLeaveDate > 0 Then
    UpdateAddDedForEmployee = True
  Else
    UpdateAddDedForEmployee = False
  End If

  Exit Function
ErrLabel:
  With Err
    If UCase(.Source) = "NORSAVEL" Then
      .Source = "frmBulkPay.UpdateAddDedForEmployee "
    End If
    .Raise(Err.Number, .Source, .Description)
  End With
End Function
  Private Function UpdateAddDedBySalaryPercent(vdblPerAmount As Double, ByRef rdblUpdatedPay As Double,vdblAddDedAmount As Double,vintRounding As Integer, vlngPKEmployee As Long) As Boolean

    Dim blnOK As Boolean
    Dim lngSalaryPK As Long
    Dim dblSalary As Double
    Dim objPayHistorys As New clsPayHistorys
    Dim objLUPayFrequencys As New clsLUPayFrequencys
    Dim strFrequency As String
    Dim intRetVal As Integer
    Dim lngCurrentSalaryPK As Long
    Dim objPayHistory As clsPayHistory

    dblSalary = 0.0
    strFrequency = ""

    On Error GoTo ErrLabel

    objPayHistorys = New clsPayHistorys


    ' Returns with dblSalary still 0 if no pay history is found, which makes the result 0 whatever
    ' percentage was entered.
    If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(objPayHistorys, vlngPKEmployee) Then

      ' The returned key identifies the current pay history row. lngSalaryPK is passed alongside
      ' and is then used as the LUPayFrequency key.
      lngCurrentSalaryPK = ReturnCurrentPayRatePK(vlngPKEmployee, objPayHistorys, lngSalaryPK, True)

      blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(lngSalaryPK), objLUPayFrequencys)
      If blnOK Then
        strFrequency = objLUPayFrequencys(1).PayFrequency
      End If

      ' Find current salary history by primary key
      For Each objPayHistory In objPayHistorys.CollectionObj
        ' The salary is taken from the history row whose key matches the current one; if nothing
        ' matches it stays 0.
        If objPayHistory.PKPayHistory = lngCurrentSalaryPK Then
          dblSalary = objPayHistory.Salary
          Exit For
        End If
      Next
    End If

    'Select Case frequency and add in relevant salary percentage
    Select Case strFrequency
      ' Monthly, Quarterly, Half-Yearly and Annual all set the flag, so for those frequencies the
      ' salary is divided by 12 before the percentage is applied; any other frequency, or an empty
      ' one, uses the whole salary. For example, 24000 at 5 with Monthly gives 24000 / 12 * 0.05 =
      ' 100.
      Case "Monthly", "Quarterly", "Half-Yearly" 'change percentage slant
        intRetVal = 1
      Case "Annual"
        intRetVal = 1
    End Select

    If intRetVal <> 0 Then 'change percentage slant
        rdblUpdatedPay = (dblSalary / 12) * (vdblPerAmount / 100)
    Else
        rdblUpdatedPay = (dblSalary) * (vdblPerAmount / 100)
    End If

    'Rounding
    Select Case vintRounding
      ' The value is scaled to pence, lowered by a half and taken up to the next whole number, so
      ' an exact half goes down: 12.125 becomes 1212.5, Ceiling(1212.0) = 1212, giving 12.12.
      Case 4 '".005 Down"
        rdblUpdatedPay *= 100
        rdblUpdatedPay = System.Math.Ceiling(rdblUpdatedPay - 0.5)
        rdblUpdatedPay /= 100
      ' The value is scaled to pence and an exact half goes away from zero: 12.125 becomes 1212.5,
      ' which rounds to 1213, giving 12.13.
      Case 3 '".005 Up"
        rdblUpdatedPay *= 100
        rdblUpdatedPay = System.Math.Round(rdblUpdatedPay, MidpointRounding.AwayFromZero)
        rdblUpdatedPay /= 100
      Case 0 'Penny Down
        ' The amount is taken down to the penny in Decimal, so 12.349 becomes 12.34 and an exact
        ' 12.34 stays 12.34. The result is then converted back to Double.
        rdblUpdatedPay = CDbl(System.Math.Floor(CDec(rdblUpdatedPay) * 100) / 100)
      Case 1 'Penny Up
        rdblUpdatedPay = RoundUpToNearestPenny(rdblUpdatedPay)
    End Select

    ' Returns True even when no salary was found; the only caller uses Call and reads
    ' rdblUpdatedPay instead of the result.
    Return True

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.UpdateAddDedBySalaryPercent"
      End If
      .Raise(Err.Number, .Source, .Description)
    End With
    Exit Function


  End Function


Private Function UpdateAddDed(ByVal vdblNewAmount As Double,ByVal vdblPerAmount As Double, Byref rdblUpdatedPay As Double,ByVal vdblAddDedAmount As Double) As Boolean

  Dim dblOffSetPercent As Double

  On Error GoTo ErrLabel

  ' Fixed mode replaces the value outright with the typed new amount, whatever the row held.
  If optFixNewAmount.Checked Then
    rdblUpdatedPay = vdblNewAmount
  Else
    If chkPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
      ' Percentage mode works from the row's own value: 200 with 10 in the amount box gives an
      ' offset of 20, so 220 on increase (optIncrease(0)) or 180 on decrease.
      dblOffSetPercent = (vdblAddDedAmount * (vdblPerAmount / 100))

      If optIncrease(0).Checked Then
        rdblUpdatedPay = vdblAddDedAmount + dblOffSetPercent
      Else
        rdblUpdatedPay = vdblAddDedAmount - dblOffSetPercent
      End If
    Else
      ' Otherwise the amount box holds a flat sum: 200 with 10 gives 210 on increase or 190 on
      ' decrease.
      If optIncrease(0).Checked Then
        rdblUpdatedPay = vdblAddDedAmount + vdblPerAmount
      Else
        rdblUpdatedPay = vdblAddDedAmount - vdblPerAmount
      End If
    End If
  End If

  UpdateAddDed = True

  Exit Function
ErrLabel:
  With Err
    If UCase(.Source) = "NORSAVEL" Then
      .Source = "frmBulkPay.UpdateAddDed"
    End If
    .Raise(Err.Number, .Source, .Description)
  End With
End Function

Private Function UpdateAddDedForLevel(ByVal vlngWhereLevel1Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel1Value As Integer, ByVal vlngWhereLevel2Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel2Value As Integer, ByVal vlngWhereLevel3Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel3Value As Integer, ByVal vlngPKCompany As Integer,ByVal vlngPKAdditionDeduction As Integer) As Boolean

  Dim objCompany As clsCompany
  Dim blnOK As Boolean
  Dim blnOKSalariedEmp As Boolean
  Dim blnNoLeaveDate As Boolean
  Dim dtNoLeaveDate As Date
  Dim objEmployeesForCompany As clsEmployeesForCompany
  Dim objEmployeesForCompanys As clsEmployeesForCompanys
  Dim lngCurrentPAYERef As Integer
  Dim lng1stDisplayLevelNo As Integer
  Dim lng2ndDisplayLevelNo As Integer
  Dim lng3rdDisplayLevelNo As Integer
  Dim enm1stPAYERefSortBy As VELRERIX.clsQTACBL.TorteTecSortEmployeeField

  On Error GoTo ErrLabel
  lng1stDisplayLevelNo = 0
  lng2ndDisplayLevelNo = 0
  blnOK = False

  dtNoLeaveDate = DateNotDefined
  blnNoLeaveDate = False

  objEmployeesForCompanys = New clsEmployeesForCompanys

  ' Select Case True takes the first case whose condition holds; if the company sets none of these
  ' combinations, the sort field keeps its default value.
  Select Case True
    Case (gobjGlobalData.CurrentCompany.SortByStaffNumber And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod)
      enm1stPAYERefSortBy = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.SortByEmployeeNumber
    Case (gobjGlobalData.CurrentCompany.SortByStaffName And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod)
      enm1stPAYERefSortBy = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.SortByName
    Case (gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber)
      enm1stPAYERefSortBy = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.SortByCurrentPAYERefNumber
    Case (gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName)
      enm1stPAYERefSortBy = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.SortByCurrentPAYERefName
  End Select

  ' blnOK carries the company's IncludeLeavers setting into the query and is then overwritten by
  ' the query's own result.
  blnOK = gobjGlobalData.CurrentCompany.IncludeLeavers

  ' The three level/value pairs restrict the query to the chosen level. Even when leavers are
  ' included here, UpdateAddDedForEmployee still skips anyone with a leave date.
  blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, enm1stPAYERefSortBy, blnOK, , , , vlngWhereLevel1Field, vlngWhereLevel1Value, vlngWhereLevel2Field, vlngWhereLevel2Value, vlngWhereLevel3Field, vlngWhereLevel3Value, 0, 0)

  If blnOK Then
    objCompany = gobjGlobalData.CurrentCompany
    prgBulkEmpAddDed.Minimum = 0
    prgBulkEmpAddDed.Maximum = objEmployeesForCompanys.Count
    prgBulkEmpAddDed.Value = 0

    For Each objEmployeesForCompany In objEmployeesForCompanys.CollectionObj
      prgBulkEmpAddDed.Value = prgBulkEmpAddDed.Value + 1
      blnOKSalariedEmp = False

      blnOK = UpdateAddDedForEmployee(objEmployeesForCompany.PKEmployee, vlngPKAdditionDeduction)

      If blnOK Then
        lng1stDisplayLevelNo = lng1stDisplayLevelNo + 1
      End If

    Next

    objCompany = Nothing
  End If

  ' As in UpdateAddDedForCompany, one successful employee is enough to report success.
  If lng1stDisplayLevelNo > 0 Then
    UpdateAddDedForLevel = True
  Else
    UpdateAddDedForLevel = False
  End If

  Exit Function
ErrLabel:
  With Err
    If UCase(.Source) = "NORSAVEL" Then
      .Source = "frmBulkPay.UpdateAddDedForLevel"
    End If
    .Raise(Err.Number, .Source, .Description)
  End With
End Function

  Private Function PopulateCombos(ByVal vlngEntity As qgCboEntityEnum, ByRef rctlCombo As System.Windows.Forms.ComboBox)

    Dim blnOK As Boolean
    Dim objAdditionDeduction As clsAdditionDeduction
    Dim objAdditionDeductions As clsAdditionDeductions
    Dim objDeductionDeduction As clsAdditionDeduction
    Dim objDeductionDeductions As clsAdditionDeductions
    Dim strEntity As String
    Dim objCursor As System.Windows.Forms.Cursor

    On Error GoTo ErrLabel

    objAdditionDeductions = New clsAdditionDeductions
    objDeductionDeductions = New clsAdditionDeductions
    ' The current cursor is saved and a wait cursor shown during the database fetch, then put back
    ' once the combo is filled.
    objCursor = System.Windows.Forms.Cursor.Current
    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    Select Case vlngEntity
      Case qgCboEntityEnum.qgCompanyAddition
        strEntity = "Additions"
        objAdditionDeductions = New clsAdditionDeductions
        blnOK = gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objAdditionDeductions)
      Case qgCboEntityEnum.qgCompanydeduction
        strEntity = "Deduction"
        objDeductionDeductions = New clsAdditionDeductions
        blnOK = gobjVELRERIX.TorteTecSelectDeductionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objDeductionDeductions)
    End Select

    With rctlCombo
      ' The list is cleared before filling, so a failed fetch leaves it empty, and the callers'
      ' Items.Count checks then keep cmdProcess disabled.
      .Items.Clear()

      Select Case vlngEntity
        Case qgCboEntityEnum.qgCompanyAddition
          For Each objAdditionDeduction In objAdditionDeductions.CollectionObj
            ' Holiday pay additions are left out of the list, so they cannot be bulk changed from
            ' this form; deductions are listed without such a filter.
            If objAdditionDeduction.HolidayPay Then
            Else
              ' Each entry stores the primary key as text and shows the description; ProcessAddDed
              ' turns the key back into a number with CInt.
              .Items.Add(New DataItem(CStr(objAdditionDeduction.PKAdditionDeduction), objAdditionDeduction.Description))
            End If
          Next

          objAdditionDeductions = Nothing
          objAdditionDeduction = Nothing
        Case qgCboEntityEnum.qgCompanydeduction
          For Each objDeductionDeduction In objDeductionDeductions.CollectionObj
            .Items.Add(New DataItem(CStr(objDeductionDeduction.PKAdditionDeduction), objDeductionDeduction.Description))
          Next
          objDeductionDeductions = Nothing
          objDeductionDeduction = Nothing
      End Select

    End With

    System.Windows.Forms.Cursor.Current = objCursor

    PopulateCombos = blnOK
    Exit Function
ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.PopulateCombos"
      End If
      .Raise(Err.Number, .Source, .Description)
    End With

  End Function

  Private Function SetBulkPayHeader(ByVal vstrDepartment As String,ByVal vstDivision As String,ByVal vstLocation As String)

    Dim blnOK As Boolean
    Dim objBulkPayHeader As clsBulkPayHeader

    On Error GoTo ErrLabel

    ' A fresh header replaces the global one on every run, so values from an earlier run never
    ' carry over.
    gobjGlobalData.CurrentBulkPayHeader = New clsBulkPayHeader

    With gobjGlobalData.CurrentBulkPayHeader
      .CompanyName = gobjGlobalData.CurrentCompany.CompanyName
      .Department = vstrDepartment
      .Division = vstDivision
      .Location = vstLocation

      If chkPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
        .Percentage = True
        If optIncrease(0).Checked Then
          .IncreaseDecrease = "Increase"
        Else
          .IncreaseDecrease = "Decrease"
        End If
        ' In percentage mode the uplift is stored only when the box holds a number, otherwise
        ' UpliftAmount keeps the new header's default; in the other modes the text is copied as it
        ' stands.
        If IsNumericNet(txtUplift.Text) Then
          .UpliftAmount = txtUplift.Text
        End If
      Else
        .Percentage = False
        .UpliftAmount = txtUplift.Text
      End If

      ' PerofSalary records the Percentage of Salary mode on its own, because that mode also
      ' forces chkPercentage on and would otherwise look like a plain percentage change.
      If optPercentageOfSalary.Checked Then
        .PerofSalary = True
      Else
        .PerofSalary = False
      End If

    End With
    SetBulkPayHeader = blnOK
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.SetBulkPayHeader"
      End If
      .Raise(Err.Number, .Source, .Description)
    End With
  End Function

  Private Function RunBulkPayAmendmentReport()

    Dim objReportValues As clsReportValues

    On Error GoTo ErrLabel

    objReportValues = New clsReportValues
    ' Must run before cmdProcess_Click purges the temporary bulk payment rows, which is why the
    ' prompt there offers it only before the form closes.
    objReportValues.ReportId = 52

    InitReport(objReportValues)
    objReportValues = Nothing
    Return True

ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.RunBulkPayAmendmentReport"
      End If
      .Raise(Err.Number, .Source, .Description)
    End With

  End Function

  Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean

    Dim objControl As System.Windows.Forms.Control
    Dim strControlName As String

    On Error GoTo ErrLabel

    ' Returns True on every path that does not raise; with no name given, it falls back to the
    ' name of the focused control.
    ValidateControl = True

    If vstrControlName <> "" Then
      strControlName = vstrControlName
    Else
      objControl = Me.ActiveControl()
      strControlName = objControl.Name
    End If

    Exit Function
ErrLabel:
    With Err
      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmBulkPay.ValidateControl"
      End If
      .Raise(Err.Number, .Source, .Description)
    End With
  End Function

  Private Sub optAddDed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAddDed.CheckedChanged
    ' CheckedChanged fires for the button being cleared as well as for the one being set, and
    ' testing Checked keeps only the newly selected button's work.
    If eventSender.Checked Then
      ' Index 0 is additions and index 1 is deductions, which matches ProcessAddDed reading the
      ' addition combo only when optAddDed(0) is checked.
      Dim Index As Short = optAddDed.GetIndex(eventSender)

      'Disable combo if option clicked with nothing in it.
      On Error GoTo ErrLabel

      Select Case Index
        Case 0
          cboDeductionDescription.Visible = False
          cboAdditionDescription.Visible = True
          If cboAdditionDescription.Items.Count > 0 Then 'disable process button if nothing is in the combo
            cboAdditionDescription.SelectedIndex = 0 'enabled process button if something in the combo.
            cmdProcess.Enabled = True
          Else
            cmdProcess.Enabled = False
          End If

        Case 1
          cboDeductionDescription.Visible = True
          cboAdditionDescription.Visible = False
          If cboDeductionDescription.Items.Count > 0 Then 'disable process button if nothing is in the combo
            cboDeductionDescription.SelectedIndex = 0 'enabled process button if something in the combo.
            cmdProcess.Enabled = True
          Else
            cmdProcess.Enabled = False
          End If

      End Select

      Exit Sub
ErrLabel:
      With Err
        If UCase(.Source) = "NORSAVEL" Then
          .Source = "frmBulkPay.optAddDed_Click"
        End If
        .Raise(Err.Number, .Source, .Description)
      End With
    End If
  End Sub

  Private Sub txtCurrentAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCurrentAmount.TextChanged
    Dirty = True

  End Sub

  Private Sub txtCurrentAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCurrentAmount.Enter
    SelectText(txtCurrentAmount)

  End Sub

  Private Sub txtCurrentAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCurrentAmount.KeyPress
    Dim intKeyAscii As Short

    intKeyAscii = Asc(eventArgs.KeyChar)
    ' Uses the same digit filter as the other amount boxes; a zero from ValidDigit swallows the
    ' key.
    intKeyAscii = ValidDigit(intKeyAscii, True, True)

    eventArgs.KeyChar = Chr(intKeyAscii)

    If intKeyAscii = 0 Then
      eventArgs.Handled = True
    End If

  End Sub

  Private Sub txtCurrentAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCurrentAmount.Validating
    Dim Cancel As System.Boolean = eventArgs.Cancel

    FormatNumber_Renamed(txtCurrentAmount, 2)

    eventArgs.Cancel = Cancel
  End Sub

  Private Sub txtNewAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewAmount.TextChanged

    Dirty = True

  End Sub

  Private Sub txtNewAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNewAmount.Enter
    SelectText(txtNewAmount)

  End Sub

  Private Sub txtNewAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNewAmount.KeyPress
    Dim intKeyAscii As Short
    Dim strMessage As String


    intKeyAscii = Asc(eventArgs.KeyChar)
    intKeyAscii = ValidDigit(intKeyAscii, True, True)

    eventArgs.KeyChar = Chr(intKeyAscii)

    If intKeyAscii = 0 Then
      eventArgs.Handled = True
    End If

    'Trap for more than 1 decimal place
    If (txtNewAmount.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = ".") Then
      strMessage = "Only one decimal place may be entered."
      DisplayValidationMessage(strMessage)
      eventArgs.Handled = True
    End If

  End Sub

  Private Sub txtNewAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNewAmount.Validating
    Dim Cancel As System.Boolean = eventArgs.Cancel

    FormatNumber_Renamed(txtNewAmount, 2)

    eventArgs.Cancel = Cancel
  End Sub

  ''' <summary>
  ''' Tells PopulateCombos which list to load and how to fill the combo.
  ''' </summary>
  Private Enum qgCboEntityEnum
    qgCompanyAddition = 1
    qgCompanydeduction = 2
  End Enum

  Private Sub txtUplift_Validated(sender As System.Object, e As System.EventArgs) Handles txtUplift.Validated
    ' Uplift and new amount are kept mutually exclusive: a positive uplift zeroes and locks the
    ' new amount box. Validated follows Validating, so the text is already formatted when CDbl
    ' reads it.
    If CDbl(txtUplift.Text) > 0 Then
      txtNewAmount.Enabled = False
      txtNewAmount.Text = "0.00"
    Else
      txtNewAmount.Enabled = True
    End If
  End Sub

  Private Sub txtNewAmount_Validated(sender As System.Object, e As System.EventArgs) Handles txtNewAmount.Validated
    ' Mirrors the rule above: a positive new amount zeroes and locks the uplift box, and zero or
    ' less unlocks it.
    If CDbl(txtNewAmount.Text) > 0 Then
      txtUplift.Enabled = False
      txtUplift.Text = "0.00"
    Else
      txtUplift.Enabled = True
    End If
  End Sub

  Private Sub optIncreaseOrDecrease_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optIncreaseOrDecrease.CheckedChanged

    ' In Increase/Decrease mode the increase/decrease frame is live, while the fixed amount frame
    ' and the rounding group are locked.
    fraIncreaseDecrease.Enabled = True
    fraChangeAmount.Enabled = False
    grpRounding.Enabled = False
    chkPercentage.Enabled = True
    optIncrease(1).Enabled = True
    optIncrease(0).Enabled = True

    lblAmount.Text = "Amount"
    fraIncreaseDecrease.Text = "Increase/Decrease"
  End Sub

  Private Sub optFixNewAmount_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optFixNewAmount.CheckedChanged

    ' Fixed mode locks the increase/decrease frame and unlocks the frame holding the new and
    ' current amounts.
    fraIncreaseDecrease.Enabled = False
    fraChangeAmount.Enabled = True
    grpRounding.Enabled = False
    optIncrease(1).Enabled = True
    optIncrease(0).Enabled = True
    ' Percentage is cleared only when this option becomes checked, not when it is being cleared.
    If optFixNewAmount.Checked Then
      chkPercentage.CheckState = System.Windows.Forms.CheckState.Unchecked
    End If

    lblAmount.Text = "Amount"
    fraIncreaseDecrease.Text = "Increase/Decrease"
  End Sub

  Private Sub optPercentageOfSalary_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPercentageOfSalary.CheckedChanged

    ' Only this mode enables the rounding group, whose choice UpdateAddDedForEmployee reads when
    ' percentage of salary is selected.
    fraIncreaseDecrease.Enabled = True
    fraChangeAmount.Enabled = False
    grpRounding.Enabled = True
    ' Percentage of Salary always sets the amount from salary, so percentage is forced on and
    ' increase/decrease is locked. Switching to Increase/Decrease leaves chkPercentage ticked.
    chkPercentage.Checked = True
    chkPercentage.Enabled = False
    optIncrease(1).Enabled = False
    optIncrease(0).Enabled = False

    ' The amount box now holds a percentage of salary, e.g. 5 for five percent, which
    ' UpdateAddDedBySalaryPercent divides by 100.
    lblAmount.Text = "Percentage"
    fraIncreaseDecrease.Text = "Percentage of Salary"
  End Sub
End Class
