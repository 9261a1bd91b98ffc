' Applies a bulk pay uplift or reduction to employees and records each change for an audit report.
' The user picks an effective date, a pay frequency, salary or hourly rates, a percentage or fixed
' amount, and increase or decrease. cmdProcess_Click validates the date, then ProcessPay reads the
' node selected in the main form's company tree and updates the whole company, one employee, or a
' department, division and location level. Each matching employee gets a new pay history row and a
' temporary bulk payment row holding the old and new rates, after SetBulkPayHeader has stored the
' run's criteria in global data. After the optional audit report the temporary rows are purged, so
' the report can only be offered at that point. Helper methods re-raise errors with a
' method-qualified source, and the event handlers show them.
Option Explicit On
Imports System
Imports VELRERIX
Imports TelreNia1718
Imports DORVAVO
Imports BRASAVEL
Imports GalneRen1718
Imports NorteTor

Friend Class frmBulkPay
    Inherits System.Windows.Forms.Form
    Private Const mstr_MODULE_NAME As String = "frmBulkPay"

    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by any edit to the uplift or the effective date; assigning it through the Dirty property
    ''' also enables the Process button.
    ''' </summary>
    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean

    ''' <summary>
    ''' Setting the value always calls EnableControls, even when the value is False or unchanged, so
    ''' the Process button becomes enabled on every assignment.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Return mblnDirty
        End Get
        Set(ByVal Value As Boolean)

            On Error GoTo ErrHandler

            mblnDirty = Value

            EnableControls()

            Exit Property

ErrHandler:
            With Err()
                ' A source of NORSAVEL is replaced with the form and member name so the re-raised
                ' error shows where it happened; any other source came from deeper code and is
                ' passed through untouched.
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.Dirty (Property Let)"
                .Raise(.Number, .Source, .Description)
            End With
        End Set
    End Property

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Order matters here: the date is checked for format, against the latest pay dates and against
    ''' a fixed window before any pay is changed, and the temporary bulk payment rows are purged
    ''' only after the report prompts.
    ''' </summary>
    Private Sub cmdProcess_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcess.Click

        On Error GoTo ErrHandler

        Dim llngReturn As Boolean
        Dim lintResult As Integer
        Dim lstrSearchOn As String
        Dim lblnBadDate As Boolean
        Dim lintTempBlkPaymentDeleted As Integer

        ' lblnBadDate records an unparseable date first, so the range checks below, which convert
        ' the text, are skipped for it.
        lblnBadDate = False
        If Not IsDate(mecEffectiveDate.Text) Then
            lblnBadDate = True
        End If

        ' ValidateControl shows its own message on failure; in that case nothing is processed, no
        ' further message appears and no purge runs.
        If ValidateControl("mecEffectiveDate") Then
            If Not lblnBadDate Then
                With mecEffectiveDate
                    ' The accepted window runs from one year before to five years after the date
                    ' parsed from the fixed literal, compared through CDate2Julian; for example, a
                    ' date six years after it sets lblnBadDate.
                    If CDate2Julian(.Text) > CDate2Julian(DateAdd(Microsoft.VisualBasic.DateInterval.Year, 5, CDate("06/04/2017"))) Then
                        lblnBadDate = True
                    End If

                    If CDate2Julian(.Text) < CDate2Julian(DateAdd(Microsoft.VisualBasic.DateInterval.Year, -1, CDate("06/04/2017"))) Then
                        lblnBadDate = True
                    End If
                End With
            End If
            ' ProcessPay is called only for a good date; a False result means no employee had a
            ' row written, which leads to the 'No Pay records were updated' message.
            If Not lblnBadDate AndAlso ProcessPay() Then
                lstrSearchOn = "Do you wish to view Bulk Pay Amendment Audit Report"
                lintResult = MsgBox(lstrSearchOn, Microsoft.VisualBasic.MsgBoxStyle.Question + Microsoft.VisualBasic.MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                ' 6 is the MsgBox Yes result, as the trailing comment says.
                If lintResult = 6 Then 'Yes
                    RunBulkPayAmendmentReport()
                Else
                    ' Declining asks a second time: Yes closes without the report, and No runs the
                    ' report after all.
                    lstrSearchOn = "Bulk Pay Amendment Audit Report can not be run later. Are you sure you don't want to run it?"
                    lintResult = MsgBox(lstrSearchOn, Microsoft.VisualBasic.MsgBoxStyle.Question + Microsoft.VisualBasic.MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                    If lintResult = 6 Then 'Yes
                        Me.Close()
                    Else
                        RunBulkPayAmendmentReport()
                    End If
                End If
                Me.Close()
            Else
                If lblnBadDate Then
                    lstrSearchOn = "Invalid processing date."
                Else
                    lstrSearchOn = "No Pay records were updated"
                End If
                DisplayInformationMessage(lstrSearchOn)
            End If
            ' The purge runs after the report choice and also after a bad date or an empty result;
            ' Close returns to this code, so the purge still executes when the form has been
            ' closed above.
            llngReturn = gobjVELRERIX.TorteTecPurgeEntities("tempbulkpayment", lintTempBlkPaymentDeleted)
        End If

        Exit Sub

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.cmdProcess_Click"
            ' Event handlers show the error rather than re-raising it, because no caller would
            ' catch it.
            DisplayErrorMessage(Err)
        End With
        ' The purge is repeated here so the temporary rows are removed even when processing
        ' stopped part way.
        llngReturn = gobjVELRERIX.TorteTecPurgeEntities("tempbulkpayment", lintTempBlkPaymentDeleted)

    End Sub


    Private Sub frmBulkPay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If

    End Sub

    Private Sub frmBulkPay_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        ' Initialise re-raises its errors, and they are shown here.
        Initialise()

        Exit Sub

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.Form_Load"
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Function Initialise() As Boolean

        On Error GoTo ErrHandler

        Dim lblnOK As Boolean
        Dim ldtmToday As Date

        ldtmToday = Today()

        DisplayFormIcon(Me)

        ' Setting this text raises TextChanged, which marks the form dirty and enables the Process
        ' button.
        mecEffectiveDate.Text = FormatString(CStr(ldtmToday), "dd/MM/yyyy")
        Call PopulateLookupCombos(cboPayFrequency)
        ' Index 0 is the 'All Pay Frequencies' entry that PopulateLookupCombos adds before the
        ' looked-up frequencies.
        cboPayFrequency.SelectedIndex = 0
        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.Initialise"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Private Sub txtUplift_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUplift.TextChanged
        Dirty = True
    End Sub

    Private Sub txtUplift_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUplift.Enter

        SelectText(txtUplift)

    End Sub

    Private Sub txtUplift_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUplift.KeyPress

        Dim lstrMessage As String
        Dim KeyAscii As Short
        KeyAscii = Asc(eventArgs.KeyChar)
        ' ValidDigit returns 0 for a rejected key; the key is replaced with Chr(0) and marked
        ' handled so it never reaches the box.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        ' A second decimal point is refused. The check uses the text before this key, so a point
        ' already anywhere in the box blocks another one.
        If txtUplift.Text.IndexOf(".") >= 0 And eventArgs.KeyChar = "." Then
            lstrMessage = "Only one decimal place may be entered."
            DisplayValidationMessage(lstrMessage)
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtUplift_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtUplift.Validating

        ' Cancel is copied through unchanged, so this handler never stops focus leaving the box;
        ' it only passes the box and 2 to FormatNumber_Renamed.
        Dim Cancel As Boolean = eventArgs.Cancel

        FormatNumber_Renamed(txtUplift, 2)

        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Only ever enables the Process button; nothing in this form disables it.
    ''' </summary>
    Private Sub EnableControls()

        On Error GoTo ErrHandler

        cmdProcess.Enabled = True

        Exit Sub

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.EnableControls"
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    ''' <summary>
    ''' Chooses the scope from the name prefix of the node selected in frmMain's company tree. 'Com'
    ''' updates every employee of the current company, 'Emp' updates the current employee, and
    ''' 'Level' updates the employees matched by the department, division and location levels held
    ''' in the node's tag. Any other prefix updates nobody and returns False.
    ''' </summary>
    Private Function ProcessPay() As Boolean

        On Error GoTo ErrHandler

        Dim lblnFound As Boolean
        Dim lfrmMain As frmMain
        Dim lclsnode As System.Windows.Forms.TreeNode
        Dim lintNodePosn As Integer
        Dim glngReturn As Integer
        Dim lstrPath As String
        Dim qgDLType As qgDisplayLevelsEnum
        Dim liDept As Integer
        Dim qgDvType As qgDisplayLevelsEnum
        Dim liDiv As Integer
        Dim qgLcType As qgDisplayLevelsEnum
        Dim liLoc As Integer
        Dim lstrDept As String
        Dim lstrDiv As String
        Dim lstrLoc As String

        Dim loforms As System.Windows.Forms.FormCollection
        loforms = System.Windows.Forms.Application.OpenForms

        ' Finds the open main form by name; ProcessPay relies on it being open with a node
        ' selected in its tree.
        lfrmMain = CType(loforms.Item("frmMain"), frmMain)
        lblnFound = False
        lstrDept = ""
        lstrDiv = ""
        lstrLoc = ""

        Select Case LeftString(lfrmMain.tvwCompany.SelectedNode.Name, 3)
            Case "Com" 'Company: pay every employee in the company
                ' get all employees for current company
                Call SetBulkPayHeader("", "", "")
                lblnFound = UpdatePayForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany))
            Case "Emp"
                ' The single-employee case gives the progress bar a range of one and fills it
                ' after the update.
                prgBulkPay.Minimum = 0
                prgBulkPay.Maximum = 1
                Call SetBulkPayHeader("", "", "")
                lblnFound = UpdatePayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee))
                prgBulkPay.Value = 1
            Case Else
                If LeftString(lfrmMain.tvwCompany.SelectedNode.Name, 5) = "Level" Then
                    ' get the node from which this node is from
                    lclsnode = lfrmMain.tvwCompany.SelectedNode
                    lintNodePosn = InStr(1, lclsnode.FullPath, "\")
                    lstrPath = Mid(lclsnode.FullPath, lintNodePosn + 1)

                    ' The level type and id pairs read from the node tag feed both the header
                    ' names and the employee filter used below.
                    lblnFound = ExtractLevelsFromTag(CStr(lclsnode.Tag), qgDLType, liDept, qgDvType, liDiv, qgLcType, liLoc)
                    Call ReturnDeptDivLoc(qgDLType, liDept, qgDvType, liDiv, qgLcType, liLoc, lstrDept, lstrDiv, lstrLoc)
                    Call SetBulkPayHeader(lstrDept, lstrDiv, lstrLoc)
                    lblnFound = UpdatePayForLevel(qgDLType, liDept, qgDvType, liDiv, qgLcType, liLoc, CInt(gobjGlobalData.CurrentCompany.PKCompany))
                End If
        End Select

        lfrmMain = Nothing
        ' The result is whatever the chosen update reported, or False when the node prefix matched
        ' no case.
        ProcessPay = lblnFound

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.ProcessPay"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every employee of the company for the current user's pay mode and passes each one to
    ''' UpdatePayForEmployee, which applies the frequency, leaver and salary filters itself. The
    ''' progress bar advances once per employee whether or not that employee is updated. Returns
    ''' True when at least one employee was updated: 40 employees of whom 5 match the filters give a
    ''' count of 5 and True, while a failed select gives 0 and False.
    ''' </summary>
    Private Function UpdatePayForCompany(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim lblnOK As Boolean
        Dim lclsEmployeesForCompanys As clsEmployeesForCompanys
        Dim lclsEmployeesForCompany As clsEmployeesForCompany
        Dim llngCount As Integer

        lblnOK = False

        lclsEmployeesForCompanys = New clsEmployeesForCompanys

        lblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(vlngPKCompany, gobjGlobalData.CurrentUser.QPayMode, lclsEmployeesForCompanys)

        If lblnOK Then
            prgBulkPay.Minimum = 0
            prgBulkPay.Maximum = lclsEmployeesForCompanys.Count
            prgBulkPay.Value = 0

            For Each lclsEmployeesForCompany In lclsEmployeesForCompanys.CollectionObj
                prgBulkPay.Value = prgBulkPay.Value + 1
                ' lblnOK is reused for each employee, so only the running count decides the
                ' result.
                lblnOK = UpdatePayForEmployee(lclsEmployeesForCompany.PKEmployee)
                If lblnOK Then
                    llngCount = llngCount + 1
                End If
            Next
        End If

        If llngCount > 0 Then
            UpdatePayForCompany = True
        Else
            UpdatePayForCompany = False
        End If

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.UpdatePayForCompany"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Updates one employee only when they have no leave date, their pay frequency matches the
    ''' combo (or the combo holds the 'All' entry with ID 99), and their salaried flag equals the
    ''' salary option. It then computes the new rate, inserts a pay history row starting on the
    ''' effective date, and inserts a temporary bulk payment row with the previous and new rates. A
    ''' skipped employee, a non-numeric uplift or a failed select all return False.
    ''' </summary>
    Private Function UpdatePayForEmployee(ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim lblnOK As Boolean
        Dim lblnUpdate As Boolean
        Dim lblnentitlement As Boolean
        Dim lblnFound As Boolean
        Dim ldblSalary As Double
        Dim ldblPayRate As Double
        Dim ldblUpdatedPay As Double
        Dim lclsEmployees As clsEmployees
        Dim lclsEmployee As VELRERIX.clsEmployee
        Dim lclsPayHistorys As clsPayHistorys
        Dim lstrSearchOn As String
        Dim lclsPayHistory As VELRERIX.clsPayHistory
        Dim lclsTempBulkPayment As VELRERIX.clsTempBulkPayment
        Dim llngNewPayId As Long
        Dim intI As Integer
        Dim liPayHistoryPK As Integer
        Dim liCalcType As Integer
        Dim lintPayPeriodWeeks As Integer
        Dim llngReturn As Integer

        lblnOK = False
        lblnFound = False
        lclsEmployees = New clsEmployees

        If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lclsEmployees) Then
            lclsEmployee = lclsEmployees.Item(1)
            ' DateNotDefined marks an employee who has not left; leavers are skipped entirely.
            If lclsEmployee.LeaveDate = DateNotDefined() Then
                Dim lclsPayFrequency As DataItem = CType(cboPayFrequency.Items(cboPayFrequency.SelectedIndex), DataItem)
                If lclsEmployees.Item(1).FKLUPayFrequency = CDbl(lclsPayFrequency.ID) Then
                    lblnFound = True
                End If
                ' ID 99 is the 'All Pay Frequencies' entry added by PopulateLookupCombos, so it
                ' matches every frequency.
                If CDbl(lclsPayFrequency.ID) = 99 Then
                    lblnFound = True
                End If
                ' Salaried employees are updated only when option 0 is selected and hourly ones
                ' only when it is not, so one run never changes both kinds.
                If lclsEmployee.Salaried = optPayRateIndicator(0).Checked And lblnFound Then
                    lclsTempBulkPayment = New VELRERIX.clsTempBulkPayment
                    With lclsTempBulkPayment
                        .EmployeeName = lclsEmployee.Forenames & " " & lclsEmployee.Surname
                        .EmployeeNumber = lclsEmployee.StaffNo
                        If optPayRateIndicator(0).Checked Then
                            .PreviousRate = lclsEmployee.Salary
                            ' A non-numeric uplift makes UpdatePay fail, and Exit Function then
                            ' returns the default False with nothing written for this employee.
                            If Not UpdatePay(lclsEmployees.Item(1).Salary, ldblUpdatedPay) Then Exit Function
                            ldblSalary = ldblUpdatedPay
                        Else
                            .PreviousRate = lclsEmployee.PayRate
                            If Not UpdatePay(lclsEmployees.Item(1).PayRate, ldblUpdatedPay) Then Exit Function
                            ldblPayRate = ldblUpdatedPay
                        End If
                    End With
                    lclsPayHistorys = New clsPayHistorys
                    ' The calculation type is carried over from the employee's current pay history
                    ' row; if none is found, liCalcType stays 0.
                    If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(lclsPayHistorys, lclsEmployees.Item(1).PKEmployee) Then
                        ' got the current pay history pk
                        liPayHistoryPK = ReturnCurrentPayRatePK(lclsEmployees.Item(1).PKEmployee, lclsPayHistorys, lintPayPeriodWeeks)
                        If liPayHistoryPK > 0 Then
                            ' work through the collection and get the calculation type of the pay history record identified
                            For Each lclsPayHistory In lclsPayHistorys.CollectionObj
                                If lclsPayHistory.PKPayHistory = liPayHistoryPK Then
                                    liCalcType = lclsPayHistory.CalculationType
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                    ' The new row takes either the updated salary or the updated pay rate; the
                    ' other one keeps its initial value of 0.
                    lclsPayHistory = New VELRERIX.clsPayHistory
                    With lclsPayHistory
                        .StdHours = lclsEmployees.Item(1).StdHours
                        .PayRate = ldblPayRate
                        .Salary = ldblSalary
                        .StartDate = CDate(FormatString(mecEffectiveDate.Text, "dd/MM/yyyy"))
                        .FKEmployee = lclsEmployees.Item(1).PKEmployee
                        .FKPayFrequency = lclsEmployees.Item(1).FKLUPayFrequency
                        .Salaried = lclsEmployees.Item(1).Salaried
                        .CalculationType = liCalcType
                    End With

                    ' The return value comes from the temporary bulk payment insert below, not
                    ' from this insert.
                    lblnOK = gobjVELRERIX.TorteTecInsertEntity("PayHistory", lclsPayHistory)

                    With lclsTempBulkPayment
                        If optPayRateIndicator(0).Checked Then
                            .NewRate = ldblSalary
                        Else
                            .NewRate = ldblPayRate
                        End If
                    End With

                    lblnOK = gobjVELRERIX.TorteTecInsertEntity("TempBulkPayment", lclsTempBulkPayment)

                End If 'Check pay frequency
            End If
            lclsEmployee = Nothing
        End If

        UpdatePayForEmployee = lblnOK

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.UpdatePayForEmployee"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the uplift from txtUplift and applies it to the given pay. It is applied as a
    ''' percentage of the pay when chkPercentage is checked and as a fixed amount otherwise, and it
    ''' is added for optIncrease(0) and subtracted otherwise. For example, a pay of 20000 with an
    ''' uplift of 3 gives 20600 as a percentage increase, 20003 as an amount increase and 19400 as a
    ''' percentage decrease. Returns False without setting the output when the uplift is not
    ''' numeric.
    ''' </summary>
    Private Function UpdatePay(ByVal vdblPayValue As Double, ByRef rdblUpdatedPay As Double) As Boolean

        On Error GoTo ErrHandler

        Dim ldblPercent As Double
        Dim ldblAmount As Double

        If IsNumericNet(txtUplift.Text) Then
            ldblAmount = CDbl(txtUplift.Text)
        Else
            Return False
        End If

        ' A CheckState of 1 is Checked.
        If chkPercentage.CheckState = 1 Then
            ldblPercent = vdblPayValue * (ldblAmount / 100)
            If optIncrease(0).Checked Then
                rdblUpdatedPay = vdblPayValue + ldblPercent
            Else
                rdblUpdatedPay = vdblPayValue - ldblPercent
            End If
        Else
            If optIncrease(0).Checked Then
                rdblUpdatedPay = vdblPayValue + ldblAmount
            Else
                rdblUpdatedPay = vdblPayValue - ldblAmount
            End If
        End If

        UpdatePay = True

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.UpdatePay"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Uses the same loop and count as UpdatePayForCompany, but the employee select is narrowed by
    ''' up to three level field and value pairs and uses the company's sort order and leaver
    ''' setting. Each employee is still filtered again inside UpdatePayForEmployee, which skips
    ''' leavers even when they are included here.
    ''' </summary>
    Private Function UpdatePayForLevel(ByVal vlngWhereLevel1Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel1Value As Integer, ByVal vlngWhereLevel2Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel2Value As Integer, ByVal vlngWhereLevel3Field As qgDisplayLevelsEnum, ByVal vlngWhereLevel3Value As Integer, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim lblnOK As Boolean
        Dim lblnFound As Boolean
        Dim lclsEmployeesForCompanys As clsEmployeesForCompanys
        Dim lclsEmployeesForCompany As clsEmployeesForCompany
        Dim lclsCompany As VELRERIX.clsCompany
        Dim lenmSort As clsQTACBL.TorteTecSortEmployeeField
        Dim lblnIncludeLeavers As Boolean
        Dim llngCount As Integer

        lblnOK = False
        lblnFound = False

        lclsEmployeesForCompanys = New clsEmployeesForCompanys

        ' Select Case True takes the first true case: staff number or staff name alone when not
        ' sorting by tax period, otherwise tax period combined with number or name. With no flag
        ' set, lenmSort keeps its default value.
        Select Case True
            Case gobjGlobalData.CurrentCompany.SortByStaffNumber And (Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod)
                lenmSort = clsQTACBL.TorteTecSortEmployeeField.qgsefStaffNumber
            Case gobjGlobalData.CurrentCompany.SortByStaffName And (Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod)
                lenmSort = clsQTACBL.TorteTecSortEmployeeField.qgsefStaffName
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber
                lenmSort = clsQTACBL.TorteTecSortEmployeeField.qgsefCurrentTaxPeriodAndStaffNumber
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName
                lenmSort = clsQTACBL.TorteTecSortEmployeeField.qgsefCurrentTaxPeriodAndStaffName
            Case Else
        End Select

        lblnIncludeLeavers = gobjGlobalData.CurrentCompany.IncludeLeavers

        ' The search field and comparison are passed as not set, with an empty search text,
        ' alongside the three level pairs.
        lblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), gobjGlobalData.CurrentUser.QPayMode, lclsEmployeesForCompanys, CInt(gobjGlobalData.CurrentUser.PKUser), lenmSort, lblnIncludeLeavers, clsQTACBL.TorteTecSearchField.qgsfNotSet, clsQTACBL.TorteTecSearchComparison.qgscNotSet, "", vlngWhereLevel1Field, vlngWhereLevel1Value, vlngWhereLevel2Field, vlngWhereLevel2Value, vlngWhereLevel3Field, vlngWhereLevel3Value)

        If lblnOK Then
            lclsCompany = gobjGlobalData.CurrentCompany
            prgBulkPay.Minimum = 0
            prgBulkPay.Maximum = lclsEmployeesForCompanys.Count
            prgBulkPay.Value = 0
            For Each lclsEmployeesForCompany In lclsEmployeesForCompanys.CollectionObj
                prgBulkPay.Value = prgBulkPay.Value + 1
                lblnFound = False
                lblnOK = UpdatePayForEmployee(lclsEmployeesForCompany.PKEmployee)
                If lblnOK Then
                    llngCount = llngCount + 1
                End If
            Next
            lclsCompany = Nothing
        End If

        UpdatePayForLevel = (llngCount > 0)

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.UpdatePayForLevel"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Fills the combo with an 'All Pay Frequencies' entry with ID 99 first, then one DataItem per
    ''' looked-up frequency, so index 0 always means all frequencies after a successful load. When
    ''' the lookup fails, the combo is left as it was and a message is shown. The wait cursor is
    ''' restored before returning, and the Boolean outcome is returned as an Object.
    ''' </summary>
    Private Function PopulateLookupCombos(ByRef rctlCombo As ComboBox) As Object
        
        On Error GoTo ErrHandler

        Dim lblnOK As Boolean
        Dim lstrMessage As String
        Dim lclsLUPayFrequencys As clsLUPayFrequencys
        Dim lclsLUPayFrequency As VELRERIX.clsLUPayFrequency
        Dim lctlCombo As ComboBox
        Dim llngFKforSelect As Integer
        Dim lrstSorted As ADODB.Recordset
        Dim loldMousePointer As System.Windows.Forms.Cursor

        loldMousePointer = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lstrMessage = "Pay Frequencies"

        lclsLUPayFrequencys = New clsLUPayFrequencys
        lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAllFields, lclsLUPayFrequencys)

        If lblnOK Then
            lctlCombo = rctlCombo
            With lctlCombo
                .Items.Clear()
                .Items.Add(New DataItem(99, "All Pay Frequencies"))
                For Each lclsLUPayFrequency In lclsLUPayFrequencys.CollectionObj
                    .Items.Add(New DataItem(lclsLUPayFrequency.PKLUPayFrequency, lclsLUPayFrequency.PayFrequency))
                Next
            End With
        Else
            Call DisplayInformationMessage("Couldn't obtain a list of " & lstrMessage)
        End If

        lclsLUPayFrequencys = Nothing
        lclsLUPayFrequency = Nothing
        System.Windows.Forms.Cursor.Current = loldMousePointer

        Return lblnOK

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.PopulateLookupCombos"
            .Raise(.Number, .Source, .Description)
        End With

        'can not get here
    End Function

    ''' <summary>
    ''' Replaces the global CurrentBulkPayHeader with a new one describing this run. It holds the
    ''' company name, the department, division and location names (empty for company or employee
    ''' scope), salary or hourly, the percentage flag, increase or decrease, the frequency text and
    ''' the uplift. Each scope in ProcessPay calls it before updating any employee.
    ''' </summary>
    Private Function SetBulkPayHeader(ByVal vstrDepartment As String, ByVal vstDivision As String, ByVal vstLocation As String)

        On Error GoTo ErrHandler

        Dim lblnOK As Boolean
        Dim lclsBulkPayHeader As clsBulkPayHeader

        gobjGlobalData.CurrentBulkPayHeader = New clsBulkPayHeader
        With gobjGlobalData.CurrentBulkPayHeader
            .CompanyName = gobjGlobalData.CurrentCompany.CompanyName
            .Department = vstrDepartment
            .Division = vstDivision
            .Location = vstLocation
            If _optPayRateIndicator_0.Checked Then
                .HourlySalary = "Salary"
            Else
                .HourlySalary = "Hourly"
            End If
            If chkPercentage.CheckState = 1 Then
                .Percentage = True
            Else
                .Percentage = False
            End If
            If optIncrease(0).Checked Then
                .IncreaseDecrease = "Increase"
            Else
                .IncreaseDecrease = "Decrease"
            End If
            .PayFrequency = cboPayFrequency.Text
            ' UpliftAmount is set only for numeric text; otherwise it keeps the new header's
            ' initial value.
            If IsNumericNet(txtUplift.Text) Then
                .UpliftAmount = txtUplift.Text
            End If
        End With

        SetBulkPayHeader = lblnOK

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.SetBulkPayHeader"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Runs the audit report by passing InitReport a report values object carrying a fixed report
    ''' id; only cmdProcess_Click calls it, after a successful run.
    ''' </summary>
    Private Function RunBulkPayAmendmentReport()

        On Error GoTo ErrHandler
        Dim lclsReportValues As clsReportValues

        lclsReportValues = New clsReportValues
        lclsReportValues.ReportId = 52
        Call InitReport(lclsReportValues)
        lclsReportValues = Nothing

        RunBulkPayAmendmentReport = True

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.RunBulkPayAmendmentReport"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' GotFocus and Enter both select the masked text, so typing replaces the whole date.
    ''' </summary>
    Private Sub mecEffectiveDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecEffectiveDate.GotFocus

        SelectMaskedEditText(mecEffectiveDate)

    End Sub

    Private Sub mecEffectiveDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEffectiveDate.TextChanged

        Dirty = True

    End Sub

    Private Sub mecEffectiveDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEffectiveDate.Enter

        SelectMaskedEditText(mecEffectiveDate)

    End Sub

    ''' <summary>
    ''' Blocks leaving the date box while ValidateControl rejects the date; cmdProcess_Click repeats
    ''' the same check before processing.
    ''' </summary>
    Private Sub mecEffectiveDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecEffectiveDate.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("mecEffectiveDate") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Validates the named control, or the active control when no name is given. Only
    ''' mecEffectiveDate has rules, so any other control passes. An empty date also passes, because
    ''' the checks run only when the text differs from DateEmpty.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean

        On Error GoTo ErrHandler

        Dim lblnOK As Boolean
        Dim lclsEmployeesForCompanys As clsEmployeesForCompanys
        Dim lobjControl As System.Windows.Forms.Control
        Dim lstrControlName As String
        Dim ldtmToday As Date
        Dim lclsEmployeesForCompany As clsEmployeesForCompany
        Dim lstrMessage As String
        Dim ldtmEffectiveDate As Date
        Dim ldtmMaxPayDate As Date
        Dim ldtmEmployeesMaxPayDate As Date
        Dim llngReturn As Long

        lclsEmployeesForCompanys = New clsEmployeesForCompanys

        ldtmToday = Today()

        lblnOK = True
        lobjControl = Nothing

        If vstrControlName <> "" Then
            lstrControlName = CStr(vstrControlName)
        Else
            lobjControl = ActiveControl
            lstrControlName = lobjControl.Name
        End If

        Select Case lstrControlName

            Case "mecEffectiveDate"
                If mecEffectiveDate.Text <> DateEmpty() Then
                    If Not IsDate(mecEffectiveDate.Text) Then
                        Call DisplayValidationMessage("Invalid Date")
                        lblnOK = False
                        Exit Select
                    End If
                    ldtmEffectiveDate = CDate(mecEffectiveDate.Text)

                    ' Effective date should not be less than the latest pay date of all employees in the order
                    ' get all employees with latest pay date and get max of the date.
                    If gobjVELRERIX.TorteTecSelectEmployeesForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), gobjGlobalData.CurrentUser.QPayMode, lclsEmployeesForCompanys) Then
                        For Each lclsEmployeesForCompany In lclsEmployeesForCompanys.CollectionObj
                            ' Get maximum paydate for each employee
                            Call gobjVELRERIX.TorteTecSelectLatestPayDateForEmployee(lclsEmployeesForCompany.PKEmployee, ldtmEmployeesMaxPayDate, llngReturn)
                            'ONLY IF THE FREQUENCY OF THE EMPLOYEE MATCHES select the payfrequency from the combo
                            Dim lclsPayFrequency As DataItem
                            lclsPayFrequency = CType(cboPayFrequency.Items(cboPayFrequency.SelectedIndex), DataItem)
                            ' For example, with two weekly employees last paid 14 days apart and
                            ' Weekly selected, an effective date between those two pay dates is
                            ' rejected because it is earlier than the later one.
                            If lclsEmployeesForCompany.PayFrequencyDescription = cboPayFrequency.Text Or cboPayFrequency.Text = "All Pay Frequencies" Then
                                If ldtmEmployeesMaxPayDate > ldtmMaxPayDate Then
                                    ldtmMaxPayDate = ldtmEmployeesMaxPayDate
                                End If
                            End If
                        Next
                    End If

                    ' ldtmMaxPayDate starts at the default Date value, midnight on the minimum
                    ' date, so the check is skipped when no matching employee had a later pay
                    ' date.
                    If ldtmMaxPayDate <> CDate("#12:00:00 AM#") Then

                        If CDate2Julian(ldtmEffectiveDate) < CDate2Julian(ldtmMaxPayDate) Then
                            Call DisplayValidationMessage("Effective Date can not be a date earlier than " & ldtmMaxPayDate & vbCrLf & "which is latest pay date of any employee in the company.")
                            lblnOK = False
                            Exit Select
                        End If
                    End If

                End If

        End Select


        ' return value
        ValidateControl = lblnOK

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBulkPay.ValidateControl"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Private Sub mecEffectiveDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecEffectiveDate.MaskInputRejected

    End Sub
End Class
