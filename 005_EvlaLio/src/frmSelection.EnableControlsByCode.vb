' Sets which selection-form controls are editable, greyed, shown or moved for the report being
' run, driven by the report values in gObjReportValues and the user and company settings in
' gobjGlobalData. EnableGroupBylvlControls responds to a change in one of the three group-by
' combos and decides which lower levels stay editable. EnableControlsByCode is called once per
' selection code and adjusts the controls tied to that code. IsEdocProPrinter works out which
' printer the report will use and tests its name. Each function returns True on success; on error
' it returns False, tags the error source and raises the error again to the caller.
#Region "Imports"

Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

#End Region

Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' rcboGroupbylvl is the combo that changed, and its level comes from the last character of its
    ''' name, so cboGroupbylvl2 gives level 2. A change to level 3, or any other name ending,
    ''' matches no case and leaves the combos as they were. The display-by rules apply only when the
    ''' selection code includes "09"; the report-id override further down applies either way.
    ''' </summary>
    Public Function EnableGroupBylvlControls(ByRef rcboGroupbylvl As System.Windows.Forms.ComboBox) As Boolean

        On Error GoTo ErrLabel

        Dim strLevel As String


        'Note the flag - set on entry to form and set to true at end of sub
        'The combo change code does not work if not set properly

        Populated = False

        ' InStr finds "09" anywhere in the SelectionCode string, so this is a substring search
        ' rather than a match on one whole code.
        If InStr(gObjReportValues.SelectionCode, "09") > 0 Then
            ' The chosen text decides the branch: with any value other than "Company", two levels
            ' stay editable after a level-1 change; a "Company" choice at level 1 locks levels 2
            ' and 3.
            If rcboGroupbylvl.Text <> "Company" Then
                strLevel = RightString(rcboGroupbylvl.Name, 1)
                ' strLevel is a string compared against numeric cases, so it is converted to a
                ' number; "1" matches Case 1.
                Select Case strLevel
                    Case 1
                        Call ShowControlColourcbo(cboGroupbylvl1, qgControlTypeEnum.qgControlTypeEdit)
                        Call ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypeEdit)
                        Call ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)
                        ' Level 3 is reset to index 0 whenever it becomes display-only, so no
                        ' hidden grouping stays selected.
                        cboGroupbylvl3.SelectedIndex = 0
                    Case 2
                        Call ShowControlColourcbo(cboGroupbylvl1, qgControlTypeEnum.qgControlTypeEdit)
                        Call ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypeEdit)
                        ' A level-2 change with a non-Company value opens all three levels.
                        Call ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypeEdit)
                End Select
            Else
                'Company level report
                strLevel = RightString(rcboGroupbylvl.Name, 1)
                Select Case strLevel
                    Case 1 'Company level
                        Call ShowControlColourcbo(cboGroupbylvl1, qgControlTypeEnum.qgControlTypeEdit)
                        Call ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypedisplay)
                        Call ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)
                        ' With Company at level 1, both deeper levels go back to their first
                        ' entry, so only the company grouping remains.
                        cboGroupbylvl2.SelectedIndex = 0
                        cboGroupbylvl3.SelectedIndex = 0
                    ' A Company choice at level 2 keeps levels 1 and 2 editable but locks and
                    ' resets level 3.
                    Case 2
                        Call ShowControlColourcbo(cboGroupbylvl1, qgControlTypeEnum.qgControlTypeEdit)
                        Call ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypeEdit)
                        Call ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)
                        cboGroupbylvl3.SelectedIndex = 0
                End Select
            End If
        End If

        ' Runs after the level logic and overrides it: for report ids 29, 65 and 87, levels 2 and
        ' 3 end up display-only whatever was chosen above. Only the colour style changes here; the
        ' selected index is left alone.
        If gObjReportValues.ReportId = 29 Or gObjReportValues.ReportId = 65 Or gObjReportValues.ReportId = 87 Then
            'These reports should always display Pay group 2 when Display by is section
            Call ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)
        End If

        ' Populated goes back to True only on the success path.
        Populated = True
        EnableGroupBylvlControls = True
ExitLabel:
        Exit Function

ErrLabel:
        EnableGroupBylvlControls = False
        With Err()
            ' Only an error whose Source is still this assembly's name is renamed to this
            ' function. An error raised deeper with its own more specific Source keeps it.
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.EnableGroupBylvlControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

        GoTo ExitLabel

    End Function

    ''' <summary>
    ''' vstrCode is one selection code, and vblnEnable says whether its controls should be editable.
    ''' Codes that match no case, and cases holding only a comment, change nothing and still return
    ''' True. Several cases ignore vblnEnable and only show or reposition controls, so calling them
    ''' with False does not hide what an earlier call showed.
    ''' </summary>
    Public Function EnableControlsByCode(ByVal vstrCode As String, ByVal vblnEnable As Boolean) As Boolean

        'Controls can be disabled/enabled by type
        'code stored in controls initial text

        On Error GoTo ErrLabel

        Dim lngIndex As Integer
        Dim intMaxControlIndex As Integer

        Dim enumControlType As qgControlTypeEnum

        ' The Boolean is mapped once to the colour style used by the ShowControlColour helpers:
        ' edit when enabling, display when disabling.
        If vblnEnable Then
            enumControlType = qgControlTypeEnum.qgControlTypeEdit
        Else
            enumControlType = qgControlTypeEnum.qgControlTypedisplay
        End If

        Select Case vstrCode

            Case "01"
                'AllStaffPayNo
            Case "02"
                'AllStaffNoPay
            Case "03", "36", "109", "153"
                'AllStaffPayNoLeaverOnly
                fraPayFrequency.Enabled = vblnEnable
                ' Only indexes 1 to 4 of the optPayFrequency array are switched; index 0, if
                ' present, keeps its state.
                For lngIndex = 1 To 4
                    optPayFrequency.Item(lngIndex).Enabled = vblnEnable
                Next lngIndex
            Case "04", "48", "57", "59", "137", "148", "151", "164", "165"
                'Tax periods
                fraTaxPeriods.Enabled = vblnEnable
                For lngIndex = 0 To 1
                    lblTaxPeriod.Item(lngIndex).Enabled = vblnEnable
                Next lngIndex
                ' The start and end tax-period combos take the same edit or display style as the
                ' frame.
                Call ShowControlColourcbo(cboStart, enumControlType)
                Call ShowControlColourcbo(cboEnd, enumControlType)
            Case "05"
                'All
                Call ShowControlColourControl(chkAllPayFreq.Item(ControlIndex), enumControlType)
            Case "06"
                'chkIncLeavers
                Call ShowControlColourControl(chkIncLeavers.Item(ControlIndex), enumControlType)
            Case "07"
                'chkIncNonPaid
            Case "08"
                'chkIncToChildclm
            Case "09"
                'Display by
                intMaxControlIndex = 2
                fraselection.Enabled = vblnEnable
                ' Three level labels are set, at indexes 0 to 2, one for each group-by combo.
                For lngIndex = 0 To intMaxControlIndex
                    lblGroupBylvl.Item(lngIndex).Enabled = vblnEnable
                Next lngIndex
                ' Level 1 follows vblnEnable. Levels 2 and 3 are opened only when the level above
                ' already holds a choice other than index 0, so an existing grouping chain stays
                ' editable. These calls are made even when vblnEnable is False.
                ShowControlColourcbo(cboGroupbylvl1, enumControlType)
                If cboGroupbylvl1.SelectedIndex <> 0 Then
                    ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypeEdit)
                End If
                If cboGroupbylvl2.SelectedIndex <> 0 Then
                    ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypeEdit)
                    ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypeEdit)
                End If
            ' In QPayMode the identifying text boxes are always set to display-only, whatever
            ' vblnEnable says.
            Case "10"
                'Display as
                If gobjGlobalData.CurrentUser.QPayMode Then
                    'Trackit 12710 (Causing problems in Ireland)
                    'Trackit 12191 Ability to hide NI Br Lab
                    Call ShowControlColourTextBox(_txtNINo_0, qgControlTypeEnum.qgControlTypedisplay)
                    Call ShowControlColourTextBox(_txtNINo_1, qgControlTypeEnum.qgControlTypedisplay)
                    Call ShowControlColourTextBox(_txtNINo_2, qgControlTypeEnum.qgControlTypedisplay)
                    Call ShowControlColourTextBox(_txtNINo_3, qgControlTypeEnum.qgControlTypedisplay)
                    Call ShowControlColourTextBox(_txtNINo_4, qgControlTypeEnum.qgControlTypedisplay)
                    Call ShowControlColourTextBox(txtCoName, qgControlTypeEnum.qgControlTypedisplay)
                    Call ShowControlColourTextBox(txtEmpName, qgControlTypeEnum.qgControlTypedisplay)
                    Call ShowControlColourTextBox(txtStaffNumber, qgControlTypeEnum.qgControlTypedisplay)
                End If
                ' Payslip mode: the payslip option can be chosen, the audit option and its labels
                ' cannot, and the message box is always editable.
                fraPayslipOptions.Enabled = vblnEnable
                optPayslip.Enabled = True
                optAudit.Enabled = False
                _lblAuditPayslip_0.Enabled = False
                _lblAuditPayslip_1.Enabled = False
                _lblAuditPayslip_2.Enabled = False
                _lblAuditPayslip_3.Enabled = False
                _lblAuditPayslip_4.Enabled = False
                Call ShowControlColourTextBox(txtPayslipMsg, qgControlTypeEnum.qgControlTypeEdit)
            Case "14"
                'Audit
                'Trackit 12710 (Causing problems in Ireland)
                'Trackit 12191 Ability to hide NI Br Lab
                Call ShowControlColourTextBox(_txtNINo_0, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(_txtNINo_1, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(_txtNINo_2, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(_txtNINo_3, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(_txtNINo_4, qgControlTypeEnum.qgControlTypedisplay)
                fraPayslipOptions.Enabled = vblnEnable
                optPayslip.Enabled = False
                optAudit.Enabled = True
                Call ShowControlColourTextBox(txtCoName, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtEmpName, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtStaffNumber, qgControlTypeEnum.qgControlTypedisplay)
                _lblAuditPayslip_0.Enabled = False
                _lblAuditPayslip_1.Enabled = False
                _lblAuditPayslip_2.Enabled = False
                _lblAuditPayslip_3.Enabled = False
                _lblAuditPayslip_4.Enabled = False
            ' The font-size combo and its frame both follow vblnEnable.
            Case "15"
                'Font Size
                Call ShowControlColourcbo(cboFontSize, enumControlType)
                fraFontSize.Enabled = vblnEnable
            ' Only Visible is set, and only for the array items at ControlIndex.
            Case "19"
                'Report Print Alignment
                cmdPrinterAlignment.Item(ControlIndex).Visible = True
                cmdTestPrint.Item(ControlIndex).Visible = True
            Case "39"
                'Superceded
                chkSuperceded.Item(ControlIndex).Visible = True
            Case "129"
                'RRV Asset
            Case "72"
                'PayementReasons
            Case "83", "82", "84", "85"
                ' Hides option 4 of optStatus for these four codes; the other status options are
                ' untouched.
                optStatus.Item(4).Visible = False
            Case "136"
                'P45
                'Trackit 12183
                grpP45Part1.Visible = True
                ' The one-page options are shown only for SSRS reports, while the three-page
                ' options are always shown. This applies to both the normal and the global P45
                ' groups.
                If gObjReportValues.SSRS Then
                    opt1Page.Visible = True
                End If
                opt3Page.Visible = True

                grpP45Part1Global.Visible = True
                If gObjReportValues.SSRS Then
                    opt1PageGlobal.Visible = True
                End If
                opt3PageGlobal.Visible = True

                'End trackit 
            Case "147"
                'PDF Export
                'Trackit 13092
                grpPDF.Visible = True
                ' BringToFront keeps the group above overlapping controls; its position depends on
                ' whether the report is global.
                grpPDF.BringToFront()
                If gObjReportValues.GlobalReport Then
                    grpPDF.Left = 200
                    grpPDF.Top = 247
                Else
                    grpPDF.Left = 410
                    grpPDF.Top = 130
                End If
                ' A global report forces separate output, because the single option is disabled
                ' and individual is checked. Otherwise, single is preselected only when the
                ' current company has both an email address and an email password of non-zero
                ' length; if either is empty, individual is chosen.
                If gObjReportValues.GlobalReport Then
                    radSingle.Enabled = False
                    radIndividual.Checked = True
                Else
                    'Trackit 14014 Pre-select "Save to separate company folders", if company has a datafile saved in ComAdmin
                    'Trackit 14289 and also if company has password saved

                    If gobjGlobalData.CurrentCompany.EmailAddress.Length > 0 And _
                    gobjGlobalData.CurrentCompany.EmailPassword.Length > 0 Then
                        radSingle.Checked = True
                    Else
                        radIndividual.Checked = True
                    End If
                End If
                'End Trackit 13092
            Case "149"
                'Complete payslip
                chkSeparatePagePerCompany.Visible = True
                chkSeparatePagePerCompany.Left = 128
                chkSeparatePagePerCompany.Top = 36
                chkSeparatePagePerCompany.TabIndex = 18

            ' The group is shown only when all three conditions hold: RTI enabled for the company,
            ' the user allowed, and the user in QPayMode. Otherwise nothing in this case runs and
            ' grpRTI keeps its current visibility.
            Case "154" 'Trackit 14953 FBI Rules
                'Is user an FBI user
                'Pay data mode - not Setup Pay mode

                If gobjGlobalData.CurrentCompany.RTIEnabled = True And gobjGlobalData.CurrentUser.FBIAllowed And gobjGlobalData.CurrentUser.QPayMode Then
                    'Trackit 14953
                    grpRTI.Visible = True
                    optRTINoAction.Visible = True
                    optRTICreateXML.Visible = True
                    optRTISubmitXML.Visible = True

                    ' If this local folder exists, the development submission address is used,
                    ' FBITest is set and chkVSIPS is shown checked. Otherwise the live address is
                    ' used and chkVSIPS is hidden and unchecked. The choice is written into
                    ' gobjGlobalData, so it lasts beyond this form.
                    If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
                        gobjGlobalData.TestWebsite = "https://secure.dev.gateway.gov.uk/submission"
                        gobjGlobalData.FBITest = True
                        Me.chkVSIPS.Visible = True
                        Me.chkVSIPS.Enabled = True
                        chkVSIPS.Checked = True
                    Else
                        gobjGlobalData.TestWebsite = "https://secure.gateway.gov.uk/submission"
                        gobjGlobalData.FBITest = False
                        Me.chkVSIPS.Visible = False
                        chkVSIPS.Checked = False
                    End If

                    grpRTI.BringToFront()

                    ' The saved action picks the default option: 0 is no action, 1 is create XML,
                    ' and 2 is submit with chkVSIPS enabled and checked. Any other value also
                    ' selects submit and enables chkVSIPS, but keeps the checked state set by the
                    ' folder test above.
                    Select Case gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip
                        Case 0
                            optRTINoAction.Checked = True
                            chkVSIPS.Enabled = False
                        Case 1
                            optRTICreateXML.Checked = True
                            chkVSIPS.Enabled = False
                        Case 2
                            optRTISubmitXML.Checked = True
                            chkVSIPS.Enabled = True
                            chkVSIPS.Checked = True
                        Case Else
                            optRTISubmitXML.Checked = True
                            chkVSIPS.Enabled = True
                    End Select

                    ' grpRTI takes the P45 group's location, so the two groups share one spot on
                    ' the form.
                    grpRTI.Location = grpP45Part1.Location
                    'End Trackit 14953
                End If

            Case "155"
                'RTI Submission Act
                'Trackit 14970
                mecDueDate.Visible = True
                ' The due-date label, date box and override checkbox are stacked at the same Left,
                ' 20 apart, at Top 250, 270 and 290.
                lblDueDate.Visible = True
                lblDueDate.Left = 250
                lblDueDate.Top = 250
                mecDueDate.Left = 250
                mecDueDate.Top = 270
                chkOverrideDate.Visible = True
                chkOverrideDate.Left = 250
                chkOverrideDate.Top = 290

            ' The join-date frame is moved 10 below the top of _fraControls_1 at the same Left.
            ' fraPayFrequency is hidden so it does not cover the moved frame.
            Case "157"
                'Starter leaver rep
                'Trackit 17248
                'Join date options need to move onto the same dimension as the Payfrequncy
                'box (otherwise the ineligible option won't display)
                Me.fraJoinDate.Top = _fraControls_1.Top + 10
                Me.fraJoinDate.Left = _fraControls_1.Left
                Me.fraPayFrequency.Visible = False
                'the Join date option are at the same position as the report
                'selection box. Need to off set them down the Form
                Me.fraJoinDate.Height = 80
                Me.fraJoinDate.Width = 200

            Case "162"
                ' Only item 1 of the chkExport array is disabled.
                chkExport.Item(1).Enabled = False
                chkIncAlreadyPrinted.Enabled = False
        End Select

        EnableControlsByCode = True

ExitLabel:
        Exit Function

ErrLabel:
        EnableControlsByCode = False
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.EnableControlsByCode"
            .Raise(Err.Number, .Source, Err.Description)
        End With

        GoTo ExitLabel

    End Function


    Public Function IsEdocProPrinter() As Boolean

        ' The printer name comes from one of three places. When the Windows default printer option
        ' is on, the global printer value is used, or the Windows default if that is Nothing.
        ' Otherwise the printer saved for this user and report is used. Only when no report record
        ' is found does it fall back to the Windows default.
        Dim lobjVELRERIX As VELRERIX.clsReports
        Dim lstrPrinter As String = ""
        Dim lintOrientation As Integer
        Dim lintScaling As Integer
        Dim lintLeftMargin As Integer

        ' A new PrintDocument's PrinterSettings.PrinterName gives the current Windows default
        ' printer.
        Dim pdSettings As New PrintDocument
        On Error GoTo ErrLabel

        If gobjGlobalData.CurrentConfiguration.WinDefPrinter Then
            If gobjGlobalData.CrystalPrinter IsNot Nothing Then
                lstrPrinter = gobjGlobalData.CrystalPrinter
            Else
                lstrPrinter = pdSettings.PrinterSettings.PrinterName
            End If
        Else
            ' Looks up the report record by ReportNumber. On success, the first item's PKReport,
            ' indexed from 1, is used to read the user's saved printer, orientation, scaling and
            ' margin; only the printer name is used here.
            If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber",
                    gObjReportValues.ReportId, lobjVELRERIX) Then
                Call ReturnSavedPrinterValues(gobjGlobalData.CurrentUser.PKUser,
                    lobjVELRERIX(1).PKReport, lstrPrinter, lintOrientation,
                    lintScaling, lintLeftMargin)
            Else
                ' lstrPrinter is still empty at this point, so this branch always falls back to
                ' the Windows default printer.
                If lstrPrinter.Length = 0 Or lstrPrinter = "null" Then
                    'Setting the printer as windows default printer to combo box default, if nothing saved.
                    lstrPrinter = pdSettings.PrinterSettings.PrinterName
                End If
            End If
        End If

        ' Contains is a case-sensitive ordinal test, so the marker must appear with exactly this
        ' casing somewhere in the printer name.
        If lstrPrinter.Contains("eDocPrinter") = True Then
            IsEdocProPrinter = True
        Else
            IsEdocProPrinter = False
        End If

ExitLabel:
        Exit Function

ErrLabel:
        IsEdocProPrinter = False
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.IsEdocProPrinter"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        GoTo ExitLabel

    End Function

End Class
