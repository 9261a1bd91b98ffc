' Validates the report-selection form and keeps its grouping, division, department, location and
' pay-period controls in line with the chosen report. Which checks and control states apply
' depends on ReportId and SelectionCode on the shared gObjReportValues object. Lookups go through
' gobjVELRERIX, and session settings live on gobjGlobalData. ValidateForm also writes the
' submission gateway address and test flag to gobjGlobalData, so it has to run before anything
' that submits. The functions with an error handler rethrow every error, first replacing a generic
' source with their own name, so callers can see where the failure arose.
Imports VB = Microsoft.VisualBasic
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Imports VELRERIX

Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the pay frequency record by key and ticks the matching option button. Weekly is
    ''' option 1, 2-weekly is 2, 4-weekly is 3, and monthly or any longer listed period shares
    ''' option 4. If the lookup fails, or the text matches none of the cases, no option changes, but
    ''' the function still returns True.
    ''' </summary>
    Public Function SetPayFrequency(ByVal vlngFKLUPayFrequency As Integer) As Boolean

        On Error GoTo ProcError

        Dim lobjLUPayFrequencys As New clsLUPayFrequencys
        Dim strPayFrequency As String

        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, lobjLUPayFrequencys) Then
            ' Only the first item of the returned collection is read.
            strPayFrequency = lobjLUPayFrequencys(1).PayFrequency
            Select Case strPayFrequency
                Case "Weekly"
                    optPayFrequency.Item(1).Checked = True
                Case "2-weekly"
                    optPayFrequency.Item(2).Checked = True
                Case "4-weekly"
                    optPayFrequency.Item(3).Checked = True
                Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                    optPayFrequency.Item(4).Checked = True
            End Select
        End If

        SetPayFrequency = True

    Exit Function

ProcError:

        With Err()
            ' The source is renamed only when the error came from this assembly, so errors raised
            ' by other components keep their original source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.SetPayFrequency"
            End If
            ' Raise rethrows with the same number and description, so the caller's handler decides
            ' how the error is reported.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Runs the check for the current ReportId, showing a message when a rule is broken. It then
    ''' sets the submission gateway for the session and returns whether the form may proceed. Only
    ''' one report branch of the ElseIf chain applies.
    ''' </summary>
    Private Function ValidateForm() As Boolean

        Dim lblnValid As Boolean
        Dim lobjUserReportPrinters As New clsUserReportPrinters
        Dim lreports As New clsReports

        On Error GoTo ProcError

        lblnValid = True

        If gObjReportValues.ReportId = 65 Then
            ' For report 65 the first grouping level must not be Company. The combo is moved to
            ' index 1 and given focus so the user lands on a valid choice.
            If cboGroupbylvl1.Text = "Company" Then
                DisplayValidationMessage("You must select either Department, Division or Location")
                cboGroupbylvl1.SelectedIndex = 1
                cboGroupbylvl1.Focus()
                lblnValid = False
            End If

        ElseIf gObjReportValues.ReportId = 115 Then
            ' Report 115 needs a date only when the status filter covers unsent records, that is
            ' all or not sent. The date is read from the join-from field, and comparing it with
            ' DateEmpty detects an unfilled date mask.
            If mecJoinFrom.Text = DateEmpty() And (gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent) Then
                DisplayValidationMessage("You must enter a leave date.")
                lblnValid = False
            End If
        ElseIf gObjReportValues.ReportId = 116 Then
            ' Reports 116 and 117 require the join date only for a multi-company run, under the
            ' same status conditions as report 115.
            If gObjReportValues.MultiCompany Then
                If mecJoinFrom.Text = DateEmpty() And (gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent) Then
                    DisplayValidationMessage("You must enter a join date.")
                    lblnValid = False
                End If
            End If
        ElseIf gObjReportValues.ReportId = 117 Then
            If gObjReportValues.MultiCompany Then
                If mecJoinFrom.Text = DateEmpty() And (gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent) Then
                    DisplayValidationMessage("You must enter a join date.")
                    lblnValid = False
                End If
            End If

        ElseIf gObjReportValues.ReportId = 175 Or gObjReportValues.ReportId = 176 Then

            'Check that a paper size has been selected for the P60's
            Dim lngFKReport As Integer

            ' Fetches the report record for this report number so that its primary key can be used
            ' in the printer lookup below.
            If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, lreports) Then
            End If

            ' The user's printer setting for this report is found by user key and report key. If
            ' no record can be selected, page setup has not been done and the form is marked
            ' invalid.
            lngFKReport = gobjVELRERIX.TorteTecReturnUserReportPrinterPK(gobjGlobalData.CurrentUser.PKUser, lreports(1).PKReport)
            If gobjVELRERIX.TorteTecSelectEntity("UserReportPrinter", lngFKReport, lobjUserReportPrinters) Then
                lblnValid = True
            Else
                lblnValid = False
            End If

            If lblnValid = False Then
                DisplayValidationMessage("You must select paper size from page setup.")
            End If

        End If

        'We know that running the new system from C:\TALMEVIK Developer is going to be against Test Gateway, so create
        'a check to see if the directory exists - if so, change the gateway URL
        If chkVSIPS.Visible = True Then
            ' When the checkbox is shown, the user's choice picks either the test submission
            ' address or the live address held in RTILiveURL. FBITest records which of the two is
            ' in use.
            If chkVSIPS.Checked = True Then
                gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
                gobjGlobalData.FBITest = True
            Else
                gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
                gobjGlobalData.FBITest = False
            End If
        Else
            ' Without the checkbox, the test gateway is chosen only when the developer directory
            ' exists on this machine. These settings are written even when a check above has
            ' already failed.
            If System.IO.Directory.Exists("C:\TALMEVIK Developer") = True Then
                gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
                gobjGlobalData.FBITest = True
            Else
                gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
                gobjGlobalData.FBITest = False
            End If
        End If

        ValidateForm = lblnValid

    Exit Function

ProcError:

        With Err()
            ' This is the same source renaming, but it matches the literal "NORSAVEL"
            ' case-insensitively instead of the assembly name.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSelection.ValidateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Reads the driver name of the configured report printer. For the listed report numbers, it
    ''' shows a reminder when that driver is the PDF driver named in the condition. It only informs
    ''' and never blocks, so it returns True unless an error is raised.
    ''' </summary>
    Private Function PDFProWarning() As Boolean

        Dim blnSuccess As Boolean
        Dim strPrinterDriverName As String = ""

        On Error GoTo ProcError

        blnSuccess = True

        ' ReturnPrinterDriverName fills the string passed to it. The string starts empty, so when
        ' no name is returned it cannot match the driver name tested below.
        Call ReturnPrinterDriverName(strPrinterDriverName, gobjGlobalData.CrystalPrinter)

        'if emailing via pdf and using eDocPrinterPDFPro warn user to select QC01
        If (gObjReportValues.ReportId = 35 _
            Or gObjReportValues.ReportId = 38 _
            Or gObjReportValues.ReportId = 39 _
            Or gObjReportValues.ReportId = 83 _
            Or gObjReportValues.ReportId = 92 _
            Or gObjReportValues.ReportId = 93 _
            Or gObjReportValues.ReportId = 107 _
            Or gObjReportValues.ReportId = 123 _
            Or gObjReportValues.ReportId = 114 _
            Or gObjReportValues.ReportId = 120 _
            Or gObjReportValues.ReportId = 134 _
            Or gObjReportValues.ReportId = 135 _
            Or gObjReportValues.ReportId = 139 _
            Or gObjReportValues.ReportId = 149 _
            Or gObjReportValues.ReportId = 159 _
            Or gObjReportValues.ReportId = 167) _
            And strPrinterDriverName = "eDocPrinter PDF Pro" Then

            DisplayInformationMessage("If you wish to email payslips make sure you have selected QC01")

        End If

        PDFProWarning = blnSuccess

    Exit Function

ProcError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSelection.PDFProWarning"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Acts only for report 65. It makes the from/to combos for the level chosen in cboGroupbylvl1
    ''' editable and sets the other two pairs to display style, resetting them to index 0. Choosing
    ''' Company changes nothing, and for other reports the function returns True without touching
    ''' any control.
    ''' </summary>
    Private Function EnableDivDeptLocControls() As Boolean

        Dim lblnSuccess As Boolean

        On Error GoTo ProcError

        Select Case gObjReportValues.ReportId

            Case 65 'Pay Reconciliation
                Select Case cboGroupbylvl1.Text
                    Case "Company"
                    Case "Department"

                        'Enable the div loc controls
                        ShowControlColourcbo(cboDivFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDivTo, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDeptFrom, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboDeptTo, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboLocFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboLocTo, qgControlTypeEnum.qgControlTypedisplay)

                        ' The pairs for the levels not chosen go back to their first entry, so
                        ' selections made earlier do not stay in combos that are now display only.
                        cboDivFrom.SelectedIndex = 0
                        cboDivTo.SelectedIndex = 0
                        cboLocFrom.SelectedIndex = 0
                        cboLocTo.SelectedIndex = 0

                    Case "Division"

                        ShowControlColourcbo(cboDivFrom, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboDivTo, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboDeptFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDeptTo, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboLocFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboLocTo, qgControlTypeEnum.qgControlTypedisplay)

                        cboDeptFrom.SelectedIndex = 0
                        cboDeptTo.SelectedIndex = 0
                        cboLocFrom.SelectedIndex = 0
                        cboLocTo.SelectedIndex = 0

                    Case "Location"

                        ShowControlColourcbo(cboDivFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDivTo, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDeptFrom, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboDeptTo, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboLocFrom, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboLocTo, qgControlTypeEnum.qgControlTypeEdit)

                        cboDivFrom.SelectedIndex = 0
                        cboDivTo.SelectedIndex = 0
                        cboDeptFrom.SelectedIndex = 0
                        cboDeptTo.SelectedIndex = 0

                End Select
        End Select

        lblnSuccess = True
        EnableDivDeptLocControls = lblnSuccess

    Exit Function

ProcError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSelection.EnableDivDeptLocControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Fills the given combo with the divisions, departments or locations of one company. Each
    ''' entry is a DataItem pairing the record key with its name, and a blank name is shown as
    ''' (None). The entity enum picks both the lookup call and the filling loop, so the two Select
    ''' Case blocks must stay in step. The result is the lookup's success.
    ''' </summary>
    Private Function PopulateCompanyLinkedCombos(ByVal vlngEntity As qgCompanyLinkedEntityEnum, ByVal vlngPKCompany As Integer, ByRef rctlCombo As System.Windows.Forms.ComboBox)

        Dim lblnSuccess As Boolean
        Dim lobjDivisions As New clsDivisions, lDepartments As New clsDepartments
        Dim lobjLocations As New clsLocations

        On Error GoTo ProcError

        Dim lstrCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        ' The current cursor is saved and the wait cursor is shown while the lookup runs. The
        ' saved cursor is put back after the combo is filled.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'populate the collection
        Select Case vlngEntity
            Case qgCompanyLinkedEntityEnum.qgcomplinkDivision

                lobjDivisions = New clsDivisions

                lblnSuccess = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngPKCompany, lobjDivisions)

            Case qgCompanyLinkedEntityEnum.qgcomplinkDepartment

                lDepartments = New clsDepartments

                lblnSuccess = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, lDepartments)

            Case qgCompanyLinkedEntityEnum.qgcomplinkLocation

                lobjLocations = New clsLocations

                lblnSuccess = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, lobjLocations)

        End Select

        ' If the lookup fails, or the enum matches no case, lblnSuccess stays False and the combo
        ' keeps its old items, because Clear runs only on success.
        If lblnSuccess Then

            With rctlCombo
                .Items.Clear()
                Select Case vlngEntity

                    Case qgCompanyLinkedEntityEnum.qgcomplinkDivision

                        'populate the combo with the collection
                        Dim lobjDivision As clsDivision
                        For Each lobjDivision In lobjDivisions.CollectionObj

                            ' A record with a blank name still carries its own key; only the text
                            ' shown is replaced with (None).
                            If lobjDivision.DivisionName = "" Then
                                .Items.Add(New DataItem(lobjDivision.PKDivision, "(None)"))
                            Else
                                .Items.Add(New DataItem(lobjDivision.PKDivision, lobjDivision.DivisionName))
                            End If

                        Next

                        lobjDivisions = Nothing
                        lobjDivision = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcomplinkDepartment

                        'populate the combo with the collection
                        Dim lobjDepartments As clsDepartment
                        For Each lobjDepartments In lDepartments.CollectionObj

                            If lobjDepartments.DepartmentName = "" Then
                                .Items.Add(New DataItem(lobjDepartments.PKDepartment, "(None)"))
                            Else
                                .Items.Add(New DataItem(lobjDepartments.PKDepartment, lobjDepartments.DepartmentName))
                            End If

                        Next

                        lDepartments = Nothing
                        lobjDepartments = Nothing

                    Case qgCompanyLinkedEntityEnum.qgcomplinkLocation

                        'populate the combo with the collection
                        Dim lobjLocation As clsLocation
                        For Each lobjLocation In lobjLocations.CollectionObj

                            If lobjLocation.LocationName = "" Then
                                .Items.Add(New DataItem(lobjLocation.PKLocation, "(None)"))
                            Else
                                .Items.Add(New DataItem(lobjLocation.PKLocation, lobjLocation.LocationName))
                            End If

                        Next

                        lobjLocations = Nothing
                        lobjLocation = Nothing

                End Select
            End With

        End If

        System.Windows.Forms.Cursor.Current = lstrCursor

        PopulateCompanyLinkedCombos = lblnSuccess

    Exit Function

ProcError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSelection.PopulateCompanyLinkedCombos"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' On entry, hands the company name box to SelectText with 0.
    ''' </summary>
    Private Sub txtCoName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'No code is required in this procedure except the SelectText procedure

        SelectText(txtCoName, 0)

    End Sub

    Private Sub txtEmpName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'No code is required in this procedure except the SelectText procedure

        SelectText(txtEmpName, 0)

    End Sub

    ''' <summary>
    ''' Outside QPay mode, the typed surname is copied to the current employee when the field is
    ''' validated. Cancel is read and written back unchanged, so this handler never stops focus from
    ''' leaving the field.
    ''' </summary>
    Private Sub txtEmpName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)

        Dim Cancel As Boolean = eventArgs.Cancel
        If Not gobjGlobalData.CurrentUser.QPayMode Then 'Pay is run from elsewhere
            gobjGlobalData.CurrentEmployee.Surname = txtEmpName.Text
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The NI number is split across a control array of boxes; GetIndex finds which box raised the
    ''' event.
    ''' </summary>
    Private Sub txtNINo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNINo.Enter
        'No code is required in this procedure except the SelectText procedure

        Dim index As Short = txtNINo.GetIndex(eventSender)
        SelectText(txtNINo(index), 0)

    End Sub

    Private Sub txtNINo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNINo.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode

        ' Integer division of KeyData by &H10000 moves the modifier bits down, so Shift is 1, Ctrl
        ' is 2 and Alt is 4, as in the older key-event form.
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Dim index As Short = txtNINo.GetIndex(eventSender)

        'If it's the shift key then just return
        If KeyCode = System.Windows.Forms.Keys.ShiftKey Then Exit Sub

        'Set the focus on the next text box if this one is full
        If index < 4 Then
            If Len(txtNINo(index).Text) = 2 Then
                txtNINo(index + 1).Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts only in QPay mode. It sets the start and end pay-period combos when the selection code
    ''' contains 04, 59 or 137 anywhere in the string. For 2-weekly and 4-weekly pay, the start is
    ''' moved back so the range covers the whole pay period. Reports 72, 33 and 163 then take the
    ''' end period from the pay open on the main form.
    ''' </summary>
    Public Function PopulatePayWmCombosByPayFreq(ByVal vstrPayFrequency As String) As Boolean

        Dim lblnSuccess As Boolean
        Dim lintPayPeriod As Integer

        'Populate the start and end listboxes using the pay frequency
        On Error GoTo ProcError

        lblnSuccess = False
        PopulatePayWmCombosByPayFreq = False

        If gobjGlobalData.CurrentUser.QPayMode Then

            If cboStart.Enabled Then
                If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Or InStr(gObjReportValues.SelectionCode, "137") > 0 Then
                    If gObjReportValues.SelectionActivity Then
                        ' The frequency key comes from the selection activity when there is one.
                        ' Otherwise it comes from the pay open on the main form, which is found by
                        ' name among the open forms. After SetPayPeriod runs, lintPayPeriod is
                        ' read as the period number.
                        SetPayPeriod(vstrPayFrequency, lintPayPeriod, gObjReportValues.SelectionActivityObject.ingFKLUPayFrequency)
                    Else
                        Dim MainForm As frmMain = CType(System.Windows.Forms.Application.OpenForms("frmMain"), frmMain)
                        SetPayPeriod(vstrPayFrequency, lintPayPeriod, MainForm.Pay.FKLUPayFrequency)
                    End If
                End If

            End If

            If cboEnd.Enabled Then

                If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Or InStr(gObjReportValues.SelectionCode, "137") > 0 Then
                    If vstrPayFrequency = "2-weekly" Or vstrPayFrequency = "4-weekly" Then
                        ' The end is given the start text before the start is moved back, so the
                        ' end keeps the current period.
                        cboEnd.Text = cboStart.Text
                        Select Case vstrPayFrequency

                            Case "2-weekly"

                                ' For example, 2-weekly pay at period 6 sets the start to 5,
                                ' giving periods 5 to 6. At period 1 the start is left alone,
                                ' because there is no earlier period.
                                If lintPayPeriod > 1 Then
                                    cboStart.Text = lintPayPeriod - 1
                                End If

                            Case "4-weekly"

                                ' For example, 4-weekly pay at period 8 sets the start to 5,
                                ' giving periods 5 to 8. Periods 1 to 3 leave the start unchanged.
                                If lintPayPeriod > 3 Then
                                    cboStart.Text = lintPayPeriod - 3
                                End If

                            Case Else

                        End Select

                    Else
                        cboEnd.Text = cboStart.Text
                    End If
                End If
            End If

            ' For these reports the end period is set from the main form's pay, overriding any
            ' value set above.
            If gObjReportValues.ReportId = 72 Or gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 163 Then

                Dim MainForm As frmMain = CType(System.Windows.Forms.Application.OpenForms("frmMain"), frmMain)
                SetPayPeriod(vstrPayFrequency, lintPayPeriod, MainForm.Pay.FKLUPayFrequency)
                cboEnd.Text = lintPayPeriod

            End If

        End If

    Exit Function

ProcError:

        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.PopulatePayWmCombosByPayFreq"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Enables the grouping levels in a cascade from the level just changed, which is identified by
    ''' the last character of the combo's name. A real grouping on a level opens the next level;
    ''' Company closes the levels below and resets them to index 0. This runs only when the
    ''' selection code contains 09. Populated stays False while controls change and is set True at
    ''' the end, so an error leaves it False.
    ''' </summary>
    Public Function EnableGroupBylvlControls(ByRef rcboGroupbylvl As System.Windows.Forms.ComboBox) As Boolean

        Dim lblnSuccess As Boolean
        Dim lstrLastDigit As String

        'Clear the flag for this sub
        On Error GoTo ProcError

        lblnSuccess = False

        Populated = False

        If InStr(gObjReportValues.SelectionCode, "09") > 0 Then

            If rcboGroupbylvl.Text <> "Company" Then

                ' Only names ending in 1 or 2 are handled. Level 3 has no level below it, so a
                ' change there leaves the states as they are.
                lstrLastDigit = RightString(rcboGroupbylvl.Name, 1)

                Select Case lstrLastDigit
                    ' For example, Department on level 1 makes levels 1 and 2 editable and sets
                    ' level 3 to display style at its first entry.
                    Case 1

                        ShowControlColourcbo(cboGroupbylvl1, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)

                        cboGroupbylvl3.SelectedIndex = 0

                    Case 2

                        ShowControlColourcbo(cboGroupbylvl1, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypeEdit)

                End Select

            Else

                lstrLastDigit = RightString(rcboGroupbylvl.Name, 1)

                Select Case lstrLastDigit
                    ' Company on level 1 closes both lower levels; Company on level 2 closes only
                    ' level 3.
                    Case 1

                        ShowControlColourcbo(cboGroupbylvl1, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypedisplay)
                        ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)

                        cboGroupbylvl2.SelectedIndex = 0
                        cboGroupbylvl3.SelectedIndex = 0

                    Case 2

                        ShowControlColourcbo(cboGroupbylvl1, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypeEdit)
                        ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)

                        cboGroupbylvl3.SelectedIndex = 0

                End Select

            End If

        End If

        ' Reports 29, 65 and 87 use only the first grouping level, so levels 2 and 3 are set to
        ' display style whatever was chosen above.
        If gObjReportValues.ReportId = 29 Or gObjReportValues.ReportId = 65 Or gObjReportValues.ReportId = 87 Then

            ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)

        End If

        Populated = True
        lblnSuccess = True

        EnableGroupBylvlControls = lblnSuccess

    Exit Function

ProcError:

        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.EnableGroupBylvlControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
