' Handles events on the employee changes form for pay, pension, starter-declaration and
' verification controls, and keeps the form's dirty flags in step with user edits. Edit handlers
' mark changes only after Populated is set, so loading values into controls does not count as a
' user change. Validating handlers pass the control name to the shared ValidateControl and cancel
' focus loss when it fails. Helper functions read and write records through gobjVELRERIX, then
' refresh the form or fill its lists. Each procedure with an error trap replaces a source of
' NORSAVEL with its own procedure name, so the failing routine can be identified.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.IO
Imports VELRERIX

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    Private Sub optOther_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOther.CheckedChanged

        ' Populated guards the flags so that values set while the form loads do not mark it as
        ' changed. DirtyPayParam records that the pay parameter group needs saving, separately
        ' from the general Dirty flag.
        If Me.Populated Then
            Me.Dirty = True
            DirtyPayParam = True
        End If

    End Sub

    Private Sub txtAccountName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAccountName.Validating
        ' Starts from any Cancel already set by an earlier handler, so a pass here never clears a
        ' cancel set elsewhere. Setting Cancel keeps focus in the account name box until
        ' ValidateControl accepts it.
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtAccountName") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel

    End Sub
    Private Sub mecLongTermSick_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecLongTermSick.GotFocus

        ' Runs each time the masked box gains focus and passes 0 to the shared selection helper;
        ' the pension date boxes below pass 8 on Enter instead.
        SelectMaskedEditText(mecLongTermSick, 0)

    End Sub
    ''' <summary>
    ''' Any text change after population, including one typed by the user, marks both the form and
    ''' the pay parameter group as dirty.
    ''' </summary>
    Private Sub mecLongTermSick_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecLongTermSick.TextChanged

        If Me.Populated Then
            Me.Dirty = True
            DirtyPayParam = True
        End If

    End Sub
    Private Sub mecLongTermSick_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecLongTermSick.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' A failed check cancels focus loss, so the user must correct the long-term sick value
        ' before leaving the box.
        If Not ValidateControl("mecLongTermSick") Then Cancel = True
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub cboEffectiveDate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEffectiveDate.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Returns True only when it showed the starter selection dialog. Every condition must hold:
    ''' the company is RTI enabled, its SchemeType is not 2, the join date falls in the current tax
    ''' year, the employee is not a subcontractor, and no P46Declaration or P46ExPatDeclaration row
    ''' exists for the employee. After the dialog closes it checks for declarations again. If none
    ''' was saved, it inserts one with Declaration2 set, then reloads the employee so the form shows
    ''' the result.
    ''' </summary>
    Private Function DisplayP46Selection() As Boolean

        Const PROCEDURE_NAME As String = "frmEmployeeChanges.DisplayP46Selection"

        Dim mblnDisplayP46Selection As Boolean = False
        Dim mfrmP46Form As frmP46Selection
        Dim mblnOK As Boolean = False
        Dim mobjP46Declaration As clsP46Declaration
        Dim mobjP46Declarations As clsP46Declarations
        Dim mobjP46ExPatDeclarations As clsP46ExPatDeclarations
        Dim mdtJoinDate As Date

        On Error GoTo PROC_ERR

        ' With no employee loaded, the subcontractor flag is False and the join date is set far in
        ' the past, so the tax-year test fails for any current tax year.
        If mobjEmployee Is Nothing Then
            mblnOK = False
            mdtJoinDate = #1/1/1800#
        Else
            mblnOK = mobjEmployee.Subcontractor
            mdtJoinDate = mobjEmployee.JoinDate
        End If

        ' Only the first four characters of TaxYear are passed as the year. For a TaxYear string
        ' starting with 2023, the join date is tested against the tax year that begins in 2023.
        If (gobjGlobalData.CurrentCompany.RTIEnabled) And
           (gobjGlobalData.CurrentCompany.SchemeType <> 2) And
           (IsDateWithinTaxYear(gobjGlobalData.TaxYear.Substring(0, 4), mdtJoinDate)) And
           (Not mblnOK) Then

            mobjP46Declarations = New clsP46Declarations
            mobjP46ExPatDeclarations = New clsP46ExPatDeclarations

            ' VB's And evaluates both operands, so both lookups always run. The dialog is needed
            ' only when both return False, meaning the employee has no declaration of either kind.
            If Not gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", CInt(mobjEmployee.PKEmployee), mobjP46Declarations, "") And
                Not gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", CInt(mobjEmployee.PKEmployee), mobjP46ExPatDeclarations, "") Then
                mblnDisplayP46Selection = True
            End If

        End If

        If mblnDisplayP46Selection Then

            mfrmP46Form = New frmP46Selection
            ' The dialog is modal, so the second lookup below sees anything the dialog saved
            ' before it closed.
            mfrmP46Form.ShowDialog()
            mfrmP46Form.Dispose()
            mfrmP46Form = Nothing

            If gobjGlobalData.CurrentCompany.RTIEnabled Then

                mobjP46Declarations = New clsP46Declarations
                mobjP46ExPatDeclarations = New clsP46ExPatDeclarations

                ' The lookups repeat with fresh collections because the dialog may have saved a
                ' declaration. A default one is inserted only if neither kind exists yet, which
                ' prevents duplicates.
                If Not gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", CInt(mobjEmployee.PKEmployee), mobjP46Declarations, "") And
                    Not gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", CInt(mobjEmployee.PKEmployee), mobjP46ExPatDeclarations, "") Then
                    mobjP46Declaration = New clsP46Declaration
                    With mobjP46Declaration
                        .FKEmployee = CInt(mobjEmployee.PKEmployee)
                        .Declaration2 = True
                    End With
                    mblnOK = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", mobjP46Declaration, -1)
                End If

            End If

            ' Reloads the employee so that fields changed by the dialog or by the inserted
            ' declaration appear on the form.
            PopulateCurrentEmployee()

        End If

        DisplayP46Selection = mblnDisplayP46Selection

        Exit Function

PROC_ERR:
        ' The trap relabels the generic NORSAVEL source with this procedure's name. Other sources
        ' pass through unchanged, and the error is raised again for the caller.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns True when any of three lookups finds a submitted variant for the employee. The
    ''' lookups run in order: current year, previous year, then entered date. It stops at the first
    ''' success, and the same recordset object is reused for each try.
    ''' </summary>
    Private Function P46DetailsSubmitted(ByVal vlngFKEmployee As Integer) As Boolean

        Const PROCEDURE_NAME As String = "frmEmployeeChanges.P46DetailsSubmitted"

        Dim mblnP46DetailsSubmitted As Boolean = False
        Dim mrstAnnualVariants As ADODB.Recordset

        On Error GoTo PROC_ERR

        mrstAnnualVariants = New ADODB.Recordset

        If gobjVELRERIX.TALMEVIKSelectP46VariantForEmployeeRst(vlngFKEmployee, "S", mrstAnnualVariants, clsQTACBL.qgP46SelectOptions.qgP46SelectBasicCurrentYear) Then
            mblnP46DetailsSubmitted = True
        ElseIf gobjVELRERIX.TALMEVIKSelectP46VariantForEmployeeRst(vlngFKEmployee, "S", mrstAnnualVariants, clsQTACBL.qgP46SelectOptions.qgP46SelectBasicPreviousYear) Then
            mblnP46DetailsSubmitted = True
        ElseIf gobjVELRERIX.TALMEVIKSelectP46VariantForEmployeeRst(vlngFKEmployee, "S", mrstAnnualVariants, clsQTACBL.qgP46SelectOptions.qgP46SelectEnteredDate) Then
            mblnP46DetailsSubmitted = True
        End If

        P46DetailsSubmitted = mblnP46DetailsSubmitted

        Exit Function

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Enter fires before GotFocus, so this call with 8 is followed by the GotFocus handler's call
    ''' with 0 when focus arrives.
    ''' </summary>
    Private Sub mecOptOut_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


        SelectMaskedEditText(mecOptOut, 8)

    End Sub
    Private Sub mecPensionEndDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


        SelectMaskedEditText(mecPensionEndDate, 8)

    End Sub
    Private Sub mecOptOut_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        SelectMaskedEditText(mecOptOut, 0)

    End Sub
    Private Sub mecPensionEndDate_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        SelectMaskedEditText(mecPensionEndDate, 0)

    End Sub
    ''' <summary>
    ''' Pension controls set DirtyPension rather than DirtyPayParam, so only the pension group is
    ''' flagged for saving.
    ''' </summary>
    Private Sub chkErPaysEex_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Me.Populated Then
            Me.Dirty = True
            DirtyPension = True
        End If

    End Sub
    Private Sub chkLimitsx_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Me.Populated Then
            Me.Dirty = True
            DirtyPension = True
        End If

    End Sub
    Private Sub mecPensionEndDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Me.Populated Then
            Me.Dirty = True
            DirtyPension = True
        End If

    End Sub
    Private Sub mecOptOut_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Me.Populated Then
            Me.Dirty = True
            DirtyPension = True
        End If

    End Sub
    ''' <summary>
    ''' The opt-out date must pass ValidateControl before focus can leave it. Any Cancel already set
    ''' is kept.
    ''' </summary>
    Private Sub mecOptOut_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("mecOptOut") Then Cancel = True
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub mecPensionEndDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("mecPensionEndDate") Then Cancel = True
        eventArgs.Cancel = Cancel

    End Sub
    ''' <summary>
    ''' The postponement combo flags pension changes from three events (value, text and index
    ''' changes). Selecting from the list or typing both mark the form dirty once Populated is set.
    ''' </summary>
    Private Sub cboPostponementDate_SelectedValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyPension = True
        End If

    End Sub
    Private Sub cboPostponementDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyPension = True
        End If

    End Sub
    Private Sub cboPostponementDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("cboPostponementDate") Then Cancel = True
        eventArgs.Cancel = Cancel

    End Sub
    Private Sub cboPostponementDate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Me.Populated Then
            Me.Dirty = True
            Me.DirtyPension = True
        End If

    End Sub

    ''' <summary>
    ''' Fills cboEffectiveDate with period start dates from the latest pay period onward, using the
    ''' calendar for the given pay frequency. The latest period number comes from
    ''' ReturnLatestPayPeriod and the company's own frequency comes from LUPayFrequency. When those
    ''' two frequencies differ in kind, the period number is converted before the lists are
    ''' filtered.
    ''' </summary>
    Private Function PopEffectivedateCbo(ByVal vstrPayFrequency As String) As Date

        Const PROCEDURE_NAME As String = "frmEmployeeChanges.PopEffectivedateCbo"

        Dim mintTestPeriodNo As Integer
        Dim mintTestPeriodYear As Integer
        Dim mintFirstPayTaxPeriod As Integer
        Dim mstrFrequency As String = ""
        Dim mblnOK As Boolean = False
        Dim mobjCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim mobjCompanyFourWeeks As clsCompanyFourWeeks
        Dim mobjCompanyMonths As clsCompanyMonths
        Dim mobjCompanyWeeks As clsCompanyWeeks
        Dim mobjLUPayFrequencys As clsLUPayFrequencys
        Dim mobjCompanyTwoWeek As clsCompanyTwoWeek
        Dim mobjCompanyFourWeek As clsCompanyFourWeek
        Dim mobjCompanyMonth As clsCompanyMonth
        Dim mobjCompanyWeek As clsCompanyWeek

        On Error GoTo PROC_ERR

        ' ReturnLatestPayPeriod fills both variables by reference; the year is then used as the
        ' key for the frequency lookup.
        ReturnLatestPayPeriod(mintTestPeriodNo, mintTestPeriodYear)

        mobjLUPayFrequencys = New clsLUPayFrequencys
        ' Only the first item's PayFrequency is used. If the lookup fails, mstrFrequency stays
        ' empty, neither conversion branch matches, and the period number is used as returned.
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", mintTestPeriodYear, mobjLUPayFrequencys) Then
            mstrFrequency = mobjLUPayFrequencys.Item(1).PayFrequency
        End If

        If (mstrFrequency = "Weekly" Or mstrFrequency = "2-weekly" Or mstrFrequency = "4-weekly") And
            (vstrPayFrequency = "Monthly" Or vstrPayFrequency = "Quarterly" Or vstrPayFrequency = "Half-Yearly" Or
        vstrPayFrequency = "Annual") Then
            ' Converts from weeks to months. A weekly-based latest period with a monthly-based
            ' employee frequency uses the month number that ReturnMonthFromWeekNo gives back.
            ReturnMonthFromWeekNo(mintTestPeriodNo, mintFirstPayTaxPeriod)
            mintTestPeriodNo = mintFirstPayTaxPeriod
        ElseIf (mstrFrequency = "Monthly" Or mstrFrequency = "Quarterly" Or mstrFrequency = "Half-Yearly" Or
            mstrFrequency = "Annual") And
            (vstrPayFrequency = "Weekly" Or vstrPayFrequency = "2-weekly" Or vstrPayFrequency = "4-weekly") Then
            ' Converts from months to weeks using fixed bands. For example, 10 becomes 4 and 20
            ' becomes 6, while both 44–47 and 48–52 give 12. A value of 0 stays 0 here and is
            ' raised to 1 next. Values outside 0–52 match no case and pass through unchanged.
            Select Case mintTestPeriodNo
                Case 0
                    mintTestPeriodNo = 0
                Case 1, 2, 3, 4
                    mintTestPeriodNo = 2
                Case 5, 6, 7, 8
                    mintTestPeriodNo = 3
                Case 9, 10, 11, 12, 13
                    mintTestPeriodNo = 4
                Case 14, 15, 16, 17
                    mintTestPeriodNo = 5
                Case 18, 19, 20, 21
                    mintTestPeriodNo = 6
                Case 22, 23, 24, 25, 26
                    mintTestPeriodNo = 7
                Case 27, 28, 29, 30
                    mintTestPeriodNo = 8
                Case 31, 32, 33, 34, 35
                    mintTestPeriodNo = 9
                Case 36, 37, 38, 39
                    mintTestPeriodNo = 10
                Case 40, 41, 42, 43
                    mintTestPeriodNo = 11
                Case 44, 45, 46, 47
                    mintTestPeriodNo = 12
                Case 48, 49, 50, 51, 52
                    mintTestPeriodNo = 12
            End Select
        End If

        'don't want first pay date to be Zero
        If mintTestPeriodNo = 0 Then mintTestPeriodNo = 1

        ' Clears the combo so that repeated calls never leave dates from a previous frequency
        ' mixed in.
        cboEffectiveDate.Items.Clear()

        Select Case UCase(vstrPayFrequency)
            Case "WEEKLY"

            mobjCompanyWeeks = New clsCompanyWeeks
            mblnOK = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, mobjCompanyWeeks)
            If mblnOK Then
                For Each mobjCompanyWeek In mobjCompanyWeeks.CollectionObj
                    ' Weekly and monthly lists include the current period (>=). The 2-weekly and
                    ' 4-weekly lists start after it (>). With a period number of 3, weekly lists
                    ' weeks 3 onward, but 2-weekly lists week numbers 4 onward.
                    If mobjCompanyWeek.WeekNumber >= mintTestPeriodNo Then
                    cboEffectiveDate.Items.Add(FormatString(mobjCompanyWeek.WeekStartDate, DateFormat()))
                    End If
                Next
            End If
            Case "2-WEEKLY"
            ' mintTestPeriodNo has already been raised to at least 1 above, so this test finds it
            ' non-zero here.
            If mintTestPeriodNo = 0 Then mintTestPeriodNo = 2
            mobjCompanyTwoWeeks = New clsCompanyTwoWeeks
            mblnOK = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, mobjCompanyTwoWeeks)
            If mblnOK Then
                For Each mobjCompanyTwoWeek In mobjCompanyTwoWeeks.CollectionObj
                    If mobjCompanyTwoWeek.WeekNumber > mintTestPeriodNo Then
                    cboEffectiveDate.Items.Add(FormatString(mobjCompanyTwoWeek.WeekStartDate, DateFormat()))
                    End If
                Next
            End If
            Case "4-WEEKLY"
            mobjCompanyFourWeeks = New clsCompanyFourWeeks
            mblnOK = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, mobjCompanyFourWeeks)
            If mblnOK Then
                For Each mobjCompanyFourWeek In mobjCompanyFourWeeks.CollectionObj
                    If mobjCompanyFourWeek.WeekNumber > mintTestPeriodNo Then
                    cboEffectiveDate.Items.Add(FormatString(mobjCompanyFourWeek.WeekStartDate, DateFormat()))
                    End If
                Next
            End If
            ' Any frequency other than the three weekly kinds, such as Monthly, Quarterly,
            ' Half-Yearly or Annual, takes its dates from the company month calendar.
            Case Else
            mobjCompanyMonths = New clsCompanyMonths
            mblnOK = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, mobjCompanyMonths)
            If mblnOK Then
                For Each mobjCompanyMonth In mobjCompanyMonths.CollectionObj
                    If mobjCompanyMonth.MonthNumber >= mintTestPeriodNo Then
                        cboEffectiveDate.Items.Add(FormatString(mobjCompanyMonth.MonthStartDate, DateFormat()))
                    End If
                Next
            End If
            'If for some reason no dates have been added to the combo, then add the standard annual pay date
            If mintTestPeriodNo = 12 And cboEffectiveDate.Items.Count = 0 Then
                ' The fallback date uses the last four characters of the tax year selected in the
                ' main window. For a selection ending in 2024, the date is 6 April 2024, formatted
                ' with DateFormat.
                cboEffectiveDate.Items.Add(FormatString("06/04/" & RightString(frmMDI.cboTaxYear.Text, 4), DateFormat()))
            End If
        End Select

        ' Selects the earliest listed date. If the combo is empty, WinForms throws on this
        ' assignment, and the error trap raises it again to the caller.
        cboEffectiveDate.SelectedIndex = 0

        Exit Function

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' F1 opens help for this form through ShowHelp.
    ''' </summary>
    Private Sub frmEmployeeChanges_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If

    End Sub

    Private Sub chkSalaried_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSalaried.CheckedChanged

    End Sub

    Private Sub cmdSubmitNVR_Click(sender As Object, e As EventArgs) Handles cmdSubmitNVR.Click

        SubmitNVR()


    End Sub
    ''' <summary>
    ''' Sends a NINO verification request for the employee through SubmitRTIDocument. It needs a
    ''' valid date of birth plus either at least two address lines or an NI number. These are read
    ''' from the on-screen text boxes. An empty employee collection is passed, and the submission
    ''' key comes back in mlngSubmissionKey.
    ''' </summary>
    Private Function SubmitNVR() As Boolean

        Const PROCEDURE_NAME As String = "frmEmployeeChanges.SubmitEAS"

        Dim mintNoOfAddressLines As Integer
        Dim mlngSubmissionKey As Long

        On Error GoTo PROC_ERR

        ' The presence of this local folder switches the global submission settings to test mode
        ' with a test endpoint and timestamp. Without it, test mode is turned off and the test
        ' endpoint is cleared.
        If Directory.Exists("C:\QTAC Developer") Then
            gobjGlobalData.FBITest = True
            gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
            gobjGlobalData.TimeStamp = Today().ToString()
        Else
            gobjGlobalData.FBITest = False
            gobjGlobalData.TestWebsite = ""
        End If

        Dim mcolEmployees As New clsEmployees

        ' Counts non-blank address lines, not their position. With only the first and third lines
        ' filled, the count is 2, which meets the address rule below.
        If _txtEmployeeAddress_0.Text.Length > 0 Then
            mintNoOfAddressLines = 1
        End If
        If _txtEmployeeAddress_1.Text.Length > 0 Then
            mintNoOfAddressLines = mintNoOfAddressLines + 1
        End If
        If _txtEmployeeAddress_2.Text.Length > 0 Then
            mintNoOfAddressLines = mintNoOfAddressLines + 1
        End If
        If _txtEmployeeAddress_3.Text.Length > 0 Then
            mintNoOfAddressLines = mintNoOfAddressLines + 1
        End If

        ' IsDate accepts any text that parses as a date. Without a valid DOB the warning is shown
        ' whatever the address and NINO hold.
        If IsDate(mecDOB.Text) And (mintNoOfAddressLines >= 2 Or txtNINumber.Text.Length > 0) Then
            SubmitRTIDocument(modEnums.qgRTISubmissionTypeEnum.qgRTISubmissionNVR, gobjGlobalData.CurrentCompany, CLng(gobjGlobalData.CurrentCompany.FKLUPayFrequency),
                                    1, 1, False, False, mcolEmployees, mlngSubmissionKey, True, True, False, False, -1)
        Else
            DisplayWarningMessage("Date of Birth and Address or NINO must be entered and saved before submitting a NINO verifcation request")
        End If

        Exit Function

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Ticking Casual after the form is populated, with an employee loaded, fixes the tax code at
    ''' NT, locks the code box, ticks irregular payments, and writes an audit row. Unticking only
    ''' marks the form dirty and leaves the tax code and its lock as they were.
    ''' </summary>
    Private Sub chkCasual_CheckedChanged(sender As Object, e As EventArgs) Handles chkCasual.CheckedChanged

        Const PROCEDURE_NAME As String = "frmEmployeeChanges.chkCasual_CheckedChanged"
        Dim mblnOK As Boolean = False
        Dim mdtToday As Date = Today
        Dim mobjAudit As clsAudit
        Dim mobjNewAudit As clsAudit

        On Error GoTo PROC_ERR

        If Me.Populated Then

            Me.Dirty = True

            'Set tax code to NT and disable it
            If chkCasual.Checked And (Not mobjEmployee Is Nothing) Then
                txtTaxCode.Text = "NT"
                txtTaxCode.Enabled = False
                chkIrregularPayments.Checked = True

                'Audit change
                mobjAudit = New clsAudit
                ' Both variables refer to the audit object that is filled in and then inserted.
                mobjNewAudit = mobjAudit
                With mobjNewAudit
                    .FKCompany = CInt(gobjGlobalData.CurrentCompany.PKCompany)
                    ' The audit row takes its employee key from gobjGlobalData.CurrentEmployee,
                    ' while the condition above tests mobjEmployee.
                    .FKEmployee = CInt(gobjGlobalData.CurrentEmployee.PKEmployee)
                    .DateChanged = mdtToday
                    .TimeChanged = TimeOfDay
                    .ChangeDescription = "Casual Worker set to true"
                    ' CType turns the Booleans into the strings False and True for the old and new
                    ' values.
                    .OldValue = CType(False, String)
                    .NewValue = CType(True, String)
                    .Processing = False
                End With
                mblnOK = gobjVELRERIX.TorteTecInsertEntity("Audit", mobjAudit, -1)

            End If

        End If

        Exit Sub

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Saves the AE pension edits only when AEPensionFormValidation passes. It switches the pension
    ''' mode to update, clears DirtyAEPension, and puts the controls in modification state. The
    ''' postponement messages and the final dirty flags are then set whether validation passed or
    ''' not.
    ''' </summary>
    Private Sub cmdSaveAEPension_Click(sender As Object, e As EventArgs) Handles cmdSaveAEPension.Click

        Const PROCEDURE_NAME As String = "frmEmployeeChanges.cmdSavePension_Click"

        Dim mcolPensionFunds As clsPensionFunds

        On Error GoTo PROC_ERR

        If AEPensionFormValidation() Then

            ModificationModePension = modEnums.qgModificationModeEnum.qgModificationModeUpdate
            DirtyAEPension = False

            EnableControls(qgFormStateEnum.qgFormStateModification)

            mcolPensionFunds = New clsPensionFunds

            If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(gobjGlobalData.CurrentCompany.PKCompany, mcolPensionFunds) Then
            End If

        End If

        ' The no-postponement warnings apply only when a postponement is chosen, the employee is
        ' in QPayMode, and the postponement changed since the last save or undo.
        If cboPostponementDate.Text <> "" And
            gobjGlobalData.CurrentEmployee.QPayMode Then
            If DirtyPostponement Then

                'v9 bug PR1110320 (Contributions and pro-rata refunds)
                'If postponing from the duty start date or from the join date to the duty start date and the postponement
                'date is set to none, display an informational message to the user if the 'Pay pension contributions in 
                'proportion to gross pay' option is set and the employee is a deferred or ex-scheme member
                If (gobjGlobalData.CurrentCompany.PostponeAssessonStaging) And
                    (cboPostponementDate.Text = mstr_NO_POSTPONEMENT) And
                    (cboPostponementDate.Tag = mstr_DUTY_START_DATE) And
                (Not gobjGlobalData.CurrentEmployee.ActiveAEPension) Then
                    DisplayInformationMessage("You have selected no postponement for this employee." & vbNewLine &
                                          "If your pension scheme rules dictate that pension deductions should be pro-rated, then you will have to perform this calculation manually and enter the contributions due.")
                End If
                If (gobjGlobalData.CurrentCompany.PostponeNewEmployees) And
                    (cboPostponementDate.Text = mstr_NO_POSTPONEMENT) And
                    (cboPostponementDate.Tag = mstr_JOIN_DATE) And
                     (Not gobjGlobalData.CurrentEmployee.ActiveAEPension) Then
                    DisplayInformationMessage("You have selected no postponement for this employee." & vbNewLine &
                                              "If your pension scheme rules dictate that pension deductions should be pro-rated, then you will have to perform this calculation manually and enter the contributions due.")
                End If
                ' Clearing the flag stops the same message from appearing again on the next save
                ' unless the postponement is edited again.
                DirtyPostponement = False

            End If
        End If

        ' The save leaves the form and its pay-related data marked dirty, so the data is still
        ' written when the whole employee record is saved.
        Dirty = True
        DirtyPayRelatedData = True

        Exit Sub

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            ' As a click handler, this procedure shows the error instead of raising it again,
            ' because no caller would handle it.
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub txtAEEmployeeValue_Enter(sender As Object, e As EventArgs) Handles txtAEEmployeeValue.Enter

        ' A percentage allows up to 5 characters and an amount allows up to 8. The limit is set on
        ' each entry, so ticking the percentage box changes it the next time the field is entered.
        If chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
            txtAEEmployeeValue.MaxLength = 5
        Else
            txtAEEmployeeValue.MaxLength = 8
        End If
        SelectText(txtAEEmployeeValue, 0)

    End Sub

    Private Sub txtAEEmployeeValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAEEmployeeValue.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' ValidDigit returns 0 for a key it rejects. The key is then marked handled, so no
        ' character reaches the box.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtAEEmployeeValue_TextChanged(sender As Object, e As EventArgs) Handles txtAEEmployeeValue.TextChanged
        ' Unlike the other edit handlers, this one sets Dirty even before the form is populated.
        ' Only the AE pension flag waits for Populated.
        Me.Dirty = True
        If Me.Populated Then
            DirtyAEPension = True
        End If
    End Sub

    Private Sub cmdAEPensionMoveNext_Click(sender As Object, e As EventArgs) Handles cmdAEPensionMoveNext.Click
        ' Moves to the next tab in order.
        tabEmployee.SelectedIndex = tabEmployee.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Discards AE pension edits by clearing the AE fund fields and reloading them from the stored
    ''' funds. It then clears both AE dirty flags and re-enables the move-next button.
    ''' </summary>
    Private Sub cmdUndoAEPension_Click(sender As Object, e As EventArgs) Handles cmdUndoAEPension.Click

        Const PROCEDURE_NAME As String = "frmEmployeeChanges.cmdUndoPay_Click"

        On Error GoTo PROC_ERR

        ClearPensionFund(modEnums.qgPensionFundType.qgAEPension)
        PopulateAEPensionFunds()

        DirtyAEPension = False
        DirtyPostponement = False

        cmdAEPensionMoveNext.TabStop = True
        cmdAEPensionMoveNext.Enabled = True

        Exit Sub

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub txtAEEmployerValue_Enter(sender As Object, e As EventArgs) Handles txtAEEmployerValue.Enter

        If chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
            txtAEEmployerValue.MaxLength = 5
        Else
            txtAEEmployerValue.MaxLength = 8
        End If
        SelectText(txtAEEmployerValue, 0)

    End Sub

    Private Sub txtAEEmployerValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAEEmployerValue.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        KeyAscii = ValidDigit(KeyAscii, False, True)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The employer value also sets DirtyAEPensionRate, which the employee value handler does not
    ''' set.
    ''' </summary>
    Private Sub txtAEEmployerValue_TextChanged(sender As Object, e As EventArgs) Handles txtAEEmployerValue.TextChanged

        Me.Dirty = True
        If Me.Populated Then
            DirtyAEPension = True
            DirtyAEPensionRate = True
        End If

    End Sub

End Class
