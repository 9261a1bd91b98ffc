' Shows, hides, enables or recolours parts of the report selection form according to a selection
' code passed as a string and an enable flag. One Select Case maps each code to the frames, option
' buttons, check boxes and combo boxes it governs, and several codes return at once without
' touching anything. Some branches follow the flag, while others force a fixed state whatever the
' flag says. The RTI branches also read company and user settings from the shared global data and
' write the chosen action back into the shared report values. Errors are re-raised to the caller
' with this method's name as their source.
Imports NORMEVEX
Imports TelreNia1718
Imports System.ComponentModel
Imports BackupAndRestore1718
Imports NORSAVEL.modReports
Imports System.IO
Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

#Region "Common Control and VB Management Code - DO NOT MODIFY!"

    ''' <summary>
    ''' Codes are matched as exact strings, so "3" does not match "03". A code that matches nothing
    ''' falls into the empty Case Else and changes nothing.
    ''' </summary>
    Public Function EnableControlsByCode(ByVal vstrCode As String, ByVal vblnEnable As Boolean) As Boolean
        'Enables controls in this form according Selection Code and the Enable flag.
        'Used to enable or disable controls.
        'E.g. typically Code for employee code entry may enable the employee code and type fields
        'and disable who knows what for payments code

        On Error GoTo ErrorHandler

        Dim intCtr As Integer
        ' Despite its name, ctrlString holds a colour style, not text. It is chosen once from the
        ' flag: True gives edit styling and False gives display styling. Only the branches that
        ' follow the flag pass it to the ShowControlColour helpers.
        Dim ctrlString As modEnums.qgControlTypeEnum
        If vblnEnable Then
            ctrlString = modEnums.qgControlTypeEnum.qgControlTypeEdit
        Else
            ctrlString = modEnums.qgControlTypeEnum.qgControlTypedisplay
        End If

        Select Case vstrCode
            Case "01" 'Employee Code
                ' Exit Function leaves straight away, so these codes change no control and skip
                ' the error handler.
                Exit Function
            Case "02" 'Organisation Code
                Exit Function
            Case "03", "36", "109" 'Payments Code  Selection entered after actions selection
                'payment frequency
                fraPayFrequency.Enabled = vblnEnable
                ' Only indices 1 to 4 of the optPayFrequency array are switched, so any element at
                ' index 0 is left as it was.
                For intCtr = 1 To 4
                    optPayFrequency(intCtr).Enabled = vblnEnable
                Next intCtr
            Case "04", "48", "57", "59", "137" 'Dates, month/Year, Date Range, Tax Year and Tax Period
                'Tax Periods
                fraTaxPeriods.Enabled = vblnEnable
                ' Two tax period labels, at indices 0 and 1, follow the flag. The start and end
                ' combos follow it through ctrlString.
                For intCtr = 0 To 1
                    lblTaxPeriod(intCtr).Enabled = vblnEnable
                Next intCtr
                ShowControlColourcbo(cboStart, ctrlString)
                ShowControlColourcbo(cboEnd, ctrlString)
            Case "05"  'All payment frequencies/Selected payment frequency
                ' ControlIndex picks the element of the control array, and its value is set
                ' outside this method.
                ShowControlColourControl(chkAllPayFreq(ControlIndex), ctrlString)
            Case "06"  'Include leavers
                ShowControlColourControl(chkIncLeavers(ControlIndex), ctrlString)
            Case "07" 'Sort details in account no order
                Exit Function
            Case "08" 'Suppress employee details (Bulk pay)
                Exit Function
            Case "09" 'Group by payment frequency, pay point, employer/scheme/company
                'Display frame 
                Dim MaxStos As Integer
                ' A value of 2 makes the loop below cover three labels, indices 0, 1 and 2.
                MaxStos = 2

                fraselection.Enabled = vblnEnable
                For intCtr = 0 To MaxStos
                    Me.lblGroupBylvl(intCtr).Enabled = vblnEnable
                Next
                'Control all boxes together...
                ShowControlColourcbo(cboGroupbylvl1, ctrlString)
                ' Level 2 is forced to edit styling whenever level 1 is off index 0, even when
                ' vblnEnable is False. For example, disabling with level 1 at index 2 still leaves
                ' level 2 coloured for editing.
                If cboGroupbylvl1.SelectedIndex <> 0 Then
                    ShowControlColourcbo(cboGroupbylvl2, modEnums.qgControlTypeEnum.qgControlTypeEdit)
                End If
                ' This check tests level 2 on its own, without regard to level 1. Level 3 is
                ' unlocked only when level 2 is off index 0.
                If cboGroupbylvl2.SelectedIndex <> 0 Then
                    ShowControlColourcbo(cboGroupbylvl2, modEnums.qgControlTypeEnum.qgControlTypeEdit)
                    ShowControlColourcbo(cboGroupbylvl3, modEnums.qgControlTypeEnum.qgControlTypeEdit)
                End If
            Case "10" 'Payslip
                ' In QPayMode the five NINo boxes and the company, employee and staff number boxes
                ' are always shown in display styling, whatever the flag.
                If gobjGlobalData.CurrentUser.QPayMode Then
                    ShowControlColourTextBox(_txtNINo_0, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                    ShowControlColourTextBox(_txtNINo_1, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                    ShowControlColourTextBox(_txtNINo_2, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                    ShowControlColourTextBox(_txtNINo_3, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                    ShowControlColourTextBox(_txtNINo_4, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                    ShowControlColourTextBox(txtCoName, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                    ShowControlColourTextBox(txtEmpName, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                    ShowControlColourTextBox(txtStaffNumber, modEnums.qgControlTypeEnum.qgControlTypedisplay)

                End If
                ' The frame follows the flag, but optPayslip is always enabled and optAudit always
                ' disabled, so payslip is the only option the user can pick here. The message box
                ' is always editable.
                fraPayslipOptions.Enabled = vblnEnable

                optPayslip.Enabled = True
                optAudit.Enabled = False
                _lblAuditPayslip_0.Enabled = False
                _lblAuditPayslip_1.Enabled = False
                _lblAuditPayslip_2.Enabled = False
                _lblAuditPayslip_3.Enabled = False
                _lblAuditPayslip_4.Enabled = False
                ShowControlColourTextBox(txtPayslipMsg, modEnums.qgControlTypeEnum.qgControlTypeEdit)
            Case "14" ' Audit Report
                ' The audit report mirrors the payslip case, but it applies display styling
                ' without the QPayMode check and enables optAudit instead of optPayslip.
                ShowControlColourTextBox(_txtNINo_0, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(_txtNINo_1, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(_txtNINo_2, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(_txtNINo_3, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(_txtNINo_4, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                fraPayslipOptions.Enabled = vblnEnable
                optPayslip.Enabled = False
                optAudit.Enabled = True
                ShowControlColourTextBox(txtCoName, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtEmpName, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourTextBox(txtStaffNumber, modEnums.qgControlTypeEnum.qgControlTypedisplay)
                _lblAuditPayslip_0.Enabled = False
                _lblAuditPayslip_1.Enabled = False
                _lblAuditPayslip_2.Enabled = False
                _lblAuditPayslip_3.Enabled = False
                _lblAuditPayslip_4.Enabled = False

            Case "15" 'Font Size
                ' The font size combo and its frame both follow the flag.
                ShowControlColourcbo(cboFontSize, ctrlString)
                fraFontSize.Enabled = vblnEnable
            Case "19"
                'Printer alignment
                cmdPrinterAlignment(ControlIndex).Visible = True
                cmdTestPrint(ControlIndex).Visible = True

            Case "39"
                'Include Superceded Employees
                chkSuperceded(ControlIndex).Visible = True

            Case "129" 'Audit Trail
                Exit Function
            Case "72"  'Export of information
                Exit Function
            Case "83", "82", "84", "85"
                ' Codes 82 to 85 hide the status option at index 4.
                optStatus(4).Visible = False
            Case "136" 'P45 part 1
                grpP45Part1.Visible = True
                ' The one-page options appear only when the SSRS flag is set, while the three-page
                ' and four-page options are always shown, both in the part 1 group and in the
                ' global group.
                If gObjReportValues.SSRS Then opt1Page.Visible = True
                opt3Page.Visible = True
                opt4Page.Visible = True
                grpP45Part1Global.Visible = True
                If gObjReportValues.SSRS Then opt1PageGlobal.Visible = True
                opt3PageGlobal.Visible = True
                opt4PageGlobal.Visible = True

            Case "149"
                ' The check box is moved to fixed coordinates and given a fixed tab order position
                ' each time this code is handled.
                chkSeparatePagePerCompany.Visible = True
                chkSeparatePagePerCompany.Left = 128
                chkSeparatePagePerCompany.Top = 36
                chkSeparatePagePerCompany.TabIndex = 18
            Case "150"
                ' The three conditions are joined with non-short-circuit And, so all three
                ' properties are evaluated. If any one is False, the whole RTI block is skipped.
                If gobjGlobalData.CurrentCompany.RTIEnabled And gobjGlobalData.CurrentUser.FBIAllowed And gobjGlobalData.CurrentUser.QPayMode Then
                    grpRTI.Visible = True
                    optRTINoAction.Visible = True
                    optRTICreateXML.Visible = True
                    optRTISubmitXML.Visible = True
                    ' If this local folder exists, the test endpoint is selected, FBITest is set
                    ' and the VSIPS box is shown and ticked. Otherwise RTILiveURL is used and the
                    ' box is hidden and cleared. Either way, the global URL is overwritten on
                    ' every call.
                    If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
                        gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
                        gobjGlobalData.FBITest = True
                        chkVSIPS.Visible = True
                        chkVSIPS.Enabled = True
                        chkVSIPS.Checked = True


                    Else
                        gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
                        gobjGlobalData.FBITest = False
                        chkVSIPS.Visible = False
                        chkVSIPS.Checked = False
                    End If

                    ' Bringing the group to the front keeps it above other controls at the
                    ' location it takes below.
                    grpRTI.BringToFront()
                    ' The remittance report reads RTIActionAfterP32 and stores
                    ' RTIActionAfterP32Report. Every other report reads RTIActionAfterPayslip and
                    ' stores RTIActionAfterPayslip.
                    Select Case gObjReportValues.ReportId
                        Case glng_R82_IR_REMITTANCE
                            Select Case gobjGlobalData.CurrentUserCompany.RTIActionAfterP32
                                Case modEnums.qgRTIActionAfterPayslip.qgNoAction
                                    optRTINoAction.Checked = True
                                    gObjReportValues.RTIActionAfterP32Report = modEnums.qgRTIActionAfterPayslip.qgNoAction
                                Case modEnums.qgRTIActionAfterPayslip.qgCreateFPSXML
                                    optRTICreateXML.Checked = True
                                    gObjReportValues.RTIActionAfterP32Report = modEnums.qgRTIActionAfterPayslip.qgCreateFPSXML
                                Case modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
                                    optRTISubmitXML.Checked = True
                                    gObjReportValues.RTIActionAfterP32Report = modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
                                Case Else
                                    ' For an unrecognised setting this branch stores SubmitFPSXML
                                    ' but checks no option button. The payslip branch below does
                                    ' check optRTISubmitXML in the same case.
                                    gObjReportValues.RTIActionAfterP32Report = modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
                            End Select
                        Case Else
                            Select Case gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip
                                Case modEnums.qgRTIActionAfterPayslip.qgNoAction
                                    optRTINoAction.Checked = True
                                    gObjReportValues.RTIActionAfterPayslip = modEnums.qgRTIActionAfterPayslip.qgNoAction
                                Case modEnums.qgRTIActionAfterPayslip.qgCreateFPSXML
                                    optRTICreateXML.Checked = True
                                    gObjReportValues.RTIActionAfterPayslip = modEnums.qgRTIActionAfterPayslip.qgCreateFPSXML
                                Case modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
                                    optRTISubmitXML.Checked = True
                                    gObjReportValues.RTIActionAfterPayslip = modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
                                Case Else
                                    optRTISubmitXML.Checked = True
                                    gObjReportValues.RTIActionAfterPayslip = modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
                            End Select
                    End Select
                    ' The RTI group is placed at the position of the P45 part 1 group.
                    grpRTI.Location = grpP45Part1.Location
                End If
            Case "153"
                If gobjGlobalData.CurrentCompany.RTIEnabled And gobjGlobalData.CurrentUser.FBIAllowed And gobjGlobalData.CurrentUser.QPayMode Then
                    chkCreateRTIFPSGlobalPayslip.Visible = True
                    chkCreateRTIFPSGlobalPayslip.BringToFront()
                    ' The box is ticked when the setting is either create or submit, and cleared
                    ' for no action or any other value.
                    Select Case gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip
                        Case modEnums.qgRTIActionAfterPayslip.qgNoAction
                            chkCreateRTIFPSGlobalPayslip.Checked = False
                        Case modEnums.qgRTIActionAfterPayslip.qgCreateFPSXML
                            chkCreateRTIFPSGlobalPayslip.Checked = True
                        Case modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
                            chkCreateRTIFPSGlobalPayslip.Checked = True
                        Case Else
                            chkCreateRTIFPSGlobalPayslip.Checked = False

                    End Select

                End If
            Case "155"
                If gobjGlobalData.CurrentCompany.RTIEnabled And gobjGlobalData.CurrentUser.FBIAllowed And gobjGlobalData.CurrentUser.QPayMode Then
                    chkCreateRTIEPSAfterP32Report.Visible = True
                    chkCreateRTIEPSAfterP32Report.BringToFront()
                    ' This mirrors code 153, but it reads the P32 setting for the EPS check box.
                    Select Case gobjGlobalData.CurrentUserCompany.RTIActionAfterP32
                        Case modEnums.qgRTIActionAfterPayslip.qgNoAction
                            chkCreateRTIEPSAfterP32Report.Checked = False
                        Case modEnums.qgRTIActionAfterPayslip.qgCreateFPSXML
                            chkCreateRTIEPSAfterP32Report.Checked = True
                        Case modEnums.qgRTIActionAfterPayslip.qgSubmitFPSXML
                            chkCreateRTIEPSAfterP32Report.Checked = True
                        Case Else
                            chkCreateRTIEPSAfterP32Report.Checked = False

                    End Select
                    ' The EPS box takes the FPS box's location, so both options appear in the same
                    ' spot on the form.
                    chkCreateRTIEPSAfterP32Report.Location = chkCreateRTIFPSGlobalPayslip.Location

                End If
            Case "151"
                ' The due date label, editor and override box are stacked at left 250, 20 units
                ' apart from top 250 downward, and each is brought to the front.
                mecDueDate.Visible = True
                mecDueDate.BringToFront()
                lblDueDate.Visible = True
                lblDueDate.BringToFront()
                lblDueDate.Left = 250
                lblDueDate.Top = 250
                mecDueDate.Left = 250
                mecDueDate.Top = 270
                chkOverrideDate.Visible = True
                chkOverrideDate.Left = 250
                chkOverrideDate.Top = 290
                chkOverrideDate.BringToFront()
            Case "156"
                ' The Active check box is moved to a fixed position and shown, regardless of the
                ' flag.
                chkActive.Top = 130
                chkActive.Left = 105
                chkActive.Visible = True
            ' Codes not listed above leave every control unchanged.
            Case Else
        End Select


        ' This exit keeps the normal path from falling into the error handler below.
        Exit Function

ErrorHandler:
        With Err
            ' The source is replaced only while it still names this assembly, so an error raised
            ' by another component keeps its own source. Raise then passes the same number and
            ' description up to the caller.
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.EnableControlsByCode"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

#End Region


End Class
