#Region "Imports"

Option Strict Off
Option Explicit On
Imports BRASAVEL
Imports DORVAVO
Imports VELRERIX
Imports TelreNia1718
Imports NORMEVEX
Imports GalneRen1718
Imports EvlaLio

#End Region

Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

    Private Sub cboGroupbylvl1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGroupbylvl1.SelectedIndexChanged

#Region "Variable Declarations"

#End Region

        ' Unlike levels 2 and 3, level 1 resets the division, department and location controls
        ' on every change, even before Populated is set.
        On Error GoTo ErrorHandler

        '########## Enable & Set Background Colour Of Relevent Columns ##############
        EnableDivDeptLocControls()

        '###############################################################################################
        '# Enable Controls according to the Group By Level selected, Then set Background colours.      #
        '###############################################################################################
        If Populated Then

            EnableGroupBylvlControls(Me.cboGroupbylvl1)
        End If

        Exit Sub

' The source is renamed only for errors raised under the NORSAVEL source, so errors from other
' libraries keep their own source in the message.
ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.cboGroupbylvl1_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Company may appear on more than one grouping level. Any other value must differ from
    ''' levels 2 and 3.
    ''' </summary>
    Private Sub cboGroupbylvl1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboGroupbylvl1.Validating
        Dim Cancel As Boolean = eventArgs.Cancel


#Region "Variables Declarations"

#End Region

        On Error GoTo ErrorHandler

        If cboGroupbylvl1.Text <> "Company" Then
            If (cboGroupbylvl1.Text = cboGroupbylvl2.Text Or cboGroupbylvl1.Text = cboGroupbylvl3.Text) Then
                DisplayValidationMessage("You can not select " & cboGroupbylvl1.Text & " twice.")
                Cancel = True
            End If
        End If

        GoTo EventExitSub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.cboGroupbylvl1_Validate"
        End If
        DisplayErrorMessage(Err)

' Cancel is written back here on the normal path and after a displayed error. In the handlers that
' re-raise instead, the raise leaves before this label, so the cancel flag is not passed back.
EventExitSub:
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub cboGroupbylvl2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGroupbylvl2.SelectedIndexChanged

        On Error GoTo ErrorHandler

        '###############################################################################################
        '#  Enable Controls according to the Group By Level selected, Then set Background colours.     #
        '###############################################################################################
        If Populated Then

            EnableGroupBylvlControls(Me.cboGroupbylvl2)
        End If

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.cboGroupbylvl2_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cboGroupbylvl3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGroupbylvl3.SelectedIndexChanged

        On Error GoTo ErrorHandler

        '###############################################################################################
        '#  Enable Controls according to the Group By Level selected, Then set Background colours.     #
        '###############################################################################################
        If Populated Then

            EnableGroupBylvlControls(Me.cboGroupbylvl3)
        End If
        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.cboGroupbylvl3_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cboSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.SelectedIndexChanged

#Region "Variables Declarations"

        Dim ObjItem As DataItem
        Dim strDescription As String = ""

#End Region

        On Error GoTo ErrorHandler

        '########## Set Current Section To Current Section Combo Selection ##########
        If Populated Then
            ObjItem = cboSection.Items.Item(cboSection.SelectedIndex)


            SetSectionDescription(ObjItem.ID, strDescription)
            'Populate the Description information on the Information Panel
            txtDescription.Text = strDescription

            ObjItem = cboSection.Items.Item(cboSection.SelectedIndex)
            SetNewCurrentSection(ObjItem.ID)

            '########## Repopulate Company List ##########
            'So that only the companies in this section are displayed
            PopulateCompanyListFaster()

        End If

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.cboSection_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cboStart_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStart.SelectedIndexChanged

#Region "Variables Declarations"

#End Region

        On Error GoTo ErrorHandler

        Select Case gObjReportValues.ReportId
            ' These reports run for a single period, so Period To always follows Period From.
            Case 49, 24, 67, 70, 64, 61, 54, 65, 33, 129, 133, 163, 105
                cboEnd.Text = cboStart.Text

            Case 72
                'Allow this report to have a PeriodTo option
                Exit Sub

            ' Report 114 limits Period To to the start period and up to two periods after it,
            ' never past 12, and selects the last one offered. For example, start 5 offers 5,
            ' 6, 7 and picks 7; start 11 offers 11, 12; start 12 offers only 12. A blank or
            ' non-numeric start makes CInt raise, which goes to the handler.
            Case 114
                cboEnd.Items.Clear()
                cboEnd.Items.Add(CStr(CInt(cboStart.Text)))
                If CInt(cboStart.Text) < 12 Then
                    cboEnd.Items.Add(CStr(CInt(cboStart.Text) + 1))
                End If
                If CInt(cboStart.Text) < 11 Then
                    cboEnd.Items.Add(CStr(CInt(cboStart.Text) + 2))
                End If
                cboEnd.SelectedIndex = cboEnd.Items.Count - 1


            ' If the start is not below the end, the end is pulled up to the start. For
            ' example, start 10 and end 4 become 10 and 10. An empty end is also filled from
            ' the start, so the range is never left open-ended.
            Case Else
                If cboStart.Text <> "" And cboEnd.Text <> "" Then
                    If CInt(cboStart.Text) < CInt(cboEnd.Text) Then
                    Else
                        cboEnd.Text = cboStart.Text
                    End If
                End If

                If cboEnd.Text = "" Then
                    cboEnd.Text = cboStart.Text
                End If
        End Select

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.cboStart_click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub chkAllPayFreq_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAllPayFreq.CheckStateChanged
        Dim Index As Short = chkAllPayFreq.GetIndex(eventSender)

        Dim I As Integer

        On Error GoTo ErrorHandler

        If chkAllPayFreq(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            'Disable the controls.
            fraPayFrequency.Enabled = False
            For I = 1 To 4
                optPayFrequency(I).Enabled = False
            Next

            ShowControlColourcbo(cboEnd, qgControlTypeEnum.qgControlTypeEdit)

            ShowControlColourcbo(cboStart, qgControlTypeEnum.qgControlTypeEdit)

            ' Selecting the first start and the last end covers the whole year. The
            ' Items.Count checks stop an empty combo from raising on SelectedIndex.
            If cboStart.Items.Count > 0 Then
                cboStart.SelectedIndex = 0
            End If
            If cboEnd.Items.Count > 0 Then
                cboEnd.SelectedIndex = cboEnd.Items.Count - 1
            End If

            ShowControlColourcbo(cboEnd, qgControlTypeEnum.qgControlTypedisplay)

            ShowControlColourcbo(cboStart, qgControlTypeEnum.qgControlTypedisplay)

        Else
            'Enable the controls.
            fraPayFrequency.Enabled = True
            For I = 1 To 4
                optPayFrequency(I).Enabled = True
            Next

            ShowControlColourcbo(cboEnd, qgControlTypeEnum.qgControlTypeEdit)

            ShowControlColourcbo(cboStart, qgControlTypeEnum.qgControlTypeEdit)

        End If
        ' For reports 78 and 32 the box is forced back to Checked. If it had been cleared,
        ' this raises CheckStateChanged again and reruns the Checked branch, so those reports
        ' always cover every pay frequency and the full period range.
        If gObjReportValues.ReportId = 78 Or gObjReportValues.ReportId = 32 Then
            chkAllPayFreq(Index).CheckState = System.Windows.Forms.CheckState.Checked

        End If

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.chkAllPayFreq_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Dim Index As Short = cmdCancel.GetIndex(eventSender)

        'CancelledFlag is retrieved when return to menu screen in frmQTAC
        mblnCancelled = True
        ' Hide keeps the form instance alive, so the caller can still read mblnCancelled after
        ' it returns.
        Me.Hide()

    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        Dim Index As Short = cmdPrint.GetIndex(eventSender)

        'Put a prompt on ALL reports WHERE Part EAS just so that it is clear
        'when printing, so if it is required then just display a msg
        On Error GoTo ErrorHandler

        ' When a Part EAS is required the report is not printed at all. The user gets only the
        ' warning, and the same rule applies to Print Preview.
        If EASRequired() Then
            DisplayWarningMessage("You will need to submit a Part EAS.")
        Else
            PrintReport()
        End If

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.cmdPrint_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdPrinterAlignment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrinterAlignment.Click
        Dim Index As Short = cmdPrinterAlignment.GetIndex(eventSender)

        On Error GoTo ErrorHandler

        'This may not be needed, Crystal Reports Mini Print Window has an option for setting the alignment
        AlignPrinter()

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.cmdPrinterAlignment_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdPrinterSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrinterSetup.Click
        Dim Index As Short = cmdPrinterSetup.GetIndex(eventSender)

        ' The form is created before On Error is set, so a failure while constructing it is
        ' not handled here.
        Dim objPrinterSetup As New frmPrinter

        On Error GoTo ErrorHandler

        'set first part as print report at this point so it defaults to qtacreport even though it prints the first part
        'if return here for a second time it will select qtacreport2 and print automatically.
        If gObjReportValues.QuarterlyTaxReportFirst Then
            ' While QuarterlyTaxReportFirst is set, ReportId is switched to 186 before the
            ' printer branches are chosen. So the report 82 test below can only match when
            ' that flag is clear, and the quarterly case always reaches one of the other
            ' branches.
            gObjReportValues.ReportId = 186
        End If

        If gobjGlobalData.IRRemPrinter = True And gObjReportValues.ReportId = 82 Then
            'Call a new form to setup printing on these by using Word rather than Crystal
            Call objPrinterSetup.ShowDialog()
            objPrinterSetup.Dispose()
            objPrinterSetup = Nothing

        ElseIf gObjReportValues.ReportId = 92 Or gObjReportValues.ReportId = 93 Or gObjReportValues.ReportId = 120 Or _
            gObjReportValues.ReportId = 35 Or gobjGlobalData.UseTalmevikPrinterForm Then 'IT PAYM AND PRESENCE
            'Call a new form to setup printing on these by using Word rather than Crystal
            Call objPrinterSetup.ShowDialog()
            objPrinterSetup.Dispose()
            objPrinterSetup = Nothing

        Else
            PrinterSetup()
        End If


        PDFProWarning()

        'Set back to the original selection, so that it displays correctly on the next return from the Windows Print Dialog Box
        If gObjReportValues.QuarterlyTaxReportFirst Then
            ' This restores 82 whatever ReportId was on entry. It runs only on the normal
            ' path: if anything above raises, the handler re-raises first and ReportId is left
            ' at 186.
            gObjReportValues.ReportId = 82
        End If

        Exit Sub

ErrorHandler:
        ' This handler re-raises instead of displaying the error, so the error goes to
        ' whatever raised the event.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmSelection.cmdPrinterSetup_Click"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub cmdPrintPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintPreview.Click
        Dim Index As Short = cmdPrintPreview.GetIndex(eventSender)

        'Put a prompt on ALL reports WHERE Part EAS just so that it is clear
        'when printing, so if it is required then just display a msg
        On Error GoTo ErrorHandler

        If EASRequired() Then
            DisplayWarningMessage("You will need to submit a Part EAS.")

        Else
            PrintPreview()

        End If

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.cmdPrintPreview_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Returns True only when all of these hold: the selected report is flagged PayslipReport,
    ''' the current company is RTI enabled but not yet onboarded, more than one company shares
    ''' its tax district and tax reference, and that group has more than 250 employees. A
    ''' company with no others on its tax reference always gives False, whatever its size.
    ''' Errors are re-raised to the calling button, whose handler shows them, so nothing is
    ''' printed.
    ''' </summary>
    Private Function EASRequired() As Boolean
        'This Function allows you to request at RunTime.
        'Passes Fields from the table.
        'Checks to see whether or not it's got EAS enabled etc.
        '
        'DO YOU WANT TO REQUEST? => A PART EAS TO BE PRODUCED
        'tblReports.PayslipReport = -1
        Dim blnReturnValue As Boolean
        Dim blnReport18 As Boolean
        Dim blnResult As Boolean
        Dim lngCatRef As Boolean = True
        Dim objCompanies As clsCompanys
        Dim objReports As clsReports
        Dim objCompCol As Collection = New Collection
        Dim lnglngc As Boolean
        Dim strPKTemp As String = ""
        Dim strErrors As String = ""

        On Error GoTo ErrorHandler

        objReports = New VELRERIX.clsReports
        If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, objReports) = True Then

            ' objReports is read from index 1, so a found report is taken as the first item of
            ' the collection.
            blnReport18 = objReports(1).PayslipReport
        End If

        If blnReport18 = True Then
            'if not Onboarded, check whether there are more than 250 employees in the company or companies affected
            'check first if you have a company set up for RTI
            If gobjGlobalData.CurrentCompany.RTIEnabled = True And gobjGlobalData.CurrentCompany.RTIOnboarded = False Then
                'It is onboarding
                objCompanies = New VELRERIX.clsCompanys
                blnResult = gobjVELRERIX.TALMEVIKSelectCompaniesWithSameTaxRef(gobjGlobalData.CurrentCompany.FKTaxDistrict, gobjGlobalData.CurrentCompany.TaxRef, objCompanies)
                If objCompanies.Count > 1 Then
                    'Groups of companys exist...
                    'So we check for over 250 in a group.
                    lnglngc = MoreThan250EmployeesInCompanies(objCompanies, strPKTemp)
                    ' The shared-tax-reference company list is cleared straight after the size
                    ' check, so it does not carry over to the next run.
                    gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef = ""

                    If lnglngc = True Then
                        blnReturnValue = True
                    End If
                End If
            End If
        End If

        EASRequired = blnReturnValue

        Exit Function

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.EASRequired"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Sub cmdTestPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTestPrint.Click
        Dim Index As Short = cmdTestPrint.GetIndex(eventSender)

        'print to printer
        Call SaveDefaultPrinter()

        'paint the test report on to this screen
        RunTestReport()

    End Sub

    Private Sub frmSelection_KeyDown(ByVal sender As Object, ByVal e As Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If

    End Sub

    Private Sub frmSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrorHandler

        Initialise()

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmSelection.Form_Load"
        End If
        DisplayErrorMessage(Err)
    End Sub

    Private Sub frmSelection_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed

        On Error GoTo ErrorHandler

        'Save the Populate Paid to HMRC setting to global variables
        gObjReportValues.HMRCPaymentsExportPopulatePaidToHMRCAutomatically = Me.chkPopulatePaidToHMRCAutomatically.Checked

        'Delete the printer values we've just added for the report run
        If PrinterValuesSavedForReport(gObjReportValues.ReportId) Then
            'Set the printer values back to the global default printer
            Call ResetGlobalPrinter()
        End If

        'CancelledFlag is retrieved when return to menu screen in frmQTAC
        mblnCancelled = True

        Exit Sub

ErrorHandler:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmSelection.Form_Unload"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub 'Form_Unload

    Private Sub MaskEdBox1_Change()

    End Sub

    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged

        Dim strDueDate As String = ""

        On Error GoTo ErrorHandler

        cmdPrintPreview(ControlIndex).Enabled = True
        cmdPrint(ControlIndex).Enabled = True
        ' A due date is worked out only when exactly one company is selected.
        If gObjReportValues.QuarterlyTaxReportFirst And Me.lstCompany.SelectedItems.Count > 0 And Me.lstCompany.SelectedItems.Count < 2 Then
            Me.ReturnDueDate(strDueDate, Me.cboStart.Text, Me.cboEnd.Text, gobjGlobalData.CurrentCompany.PayDirect)
            Me.mecDueDate.Text = strDueDate
        End If

        Exit Sub

ErrorHandler:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmSelection.lstCompany_Click"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub lstCompany_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles lstCompany.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        On Error GoTo ErrorHandler

        ' Report 129 collapses the range to the Period To value when the list holds more than
        ' one company. This counts all items, not only the selected ones. Setting
        ' cboStart.Text can raise cboStart_SelectedIndexChanged, which for 129 copies the
        ' start back to the end.
        If gObjReportValues.ReportId = 129 Then

            If lstCompany.Items.Count > 1 Then
                cboStart.Text = cboEnd.Text
            End If
        End If

        GoTo EventExitSub

ErrorHandler:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmSelection.lstCompany_Validate"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

EventExitSub:
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub mecJoinFrom_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecJoinFrom.TextChanged
        SelectMaskedEditText(Me.mecJoinFrom, 0)
    End Sub

    Private Sub mecJoinFrom_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecJoinFrom.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        On Error GoTo ErrorHandler

        ' An empty mask is allowed. Anything else must parse as a date, or focus stays on the
        ' field.
        If mecJoinFrom.Text <> DateEmpty() Then

            If IsDate(mecJoinFrom.Text) = False Then
                DisplayValidationMessage("Invalid Date")
                Cancel = True
            End If
        End If

        GoTo EventExitSub

ErrorHandler:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmSelection.mecJoinFrom_Validate"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

EventExitSub:
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub MecJoinTo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MecJoinTo.TextChanged
        SelectMaskedEditText(Me.MecJoinTo, 0)

    End Sub

    Private Sub MecJoinTo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MecJoinTo.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        On Error GoTo ErrorHandler

        ' Same rule as Join From: blank is allowed, otherwise the text must be a valid date.
        If Me.MecJoinTo.Text <> DateEmpty() Then

            If IsDate(Me.MecJoinTo.Text) = False Then
                DisplayValidationMessage("Invalid Date")
                Cancel = True
            End If

        End If

        GoTo EventExitSub

ErrorHandler:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmSelection.MecJoinTo_Validate"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

EventExitSub:
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub optAverageHours_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAverageHours.CheckedChanged
        ' CheckedChanged fires for the option being cleared as well as the one being set.
        ' Acting only on the checked one stops SetAverageHours from running twice.
        If eventSender.Checked Then
            Dim Index As Short = optAverageHours.GetIndex(eventSender)


            '########### Sets Average Hours If Needed ############

            On Error GoTo ErrorHandler

            SetAverageHours()

            Exit Sub

ErrorHandler:
            If Err.Source = My.Application.Info.AssemblyName Then
                Err.Source = "frmSelection.optAverageHours_Click"
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Sub

    Private Sub optPayFrequency_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPayFrequency.CheckedChanged
        ' As with average hours, only the newly checked frequency repopulates the period
        ' combos.
        If eventSender.Checked Then
            '########################################################################################
            '# This Subroutine Populates the list box with Period No. Depending On Pay Frequency    #
            '# Selected.                                                                            #
            '# It then populates the listboxes for Start/Period To of Yearly/Tax Period And also the#
            '# Listbox for Start/End Month of 'Alternative' Pay Fields.                             #
            '########################################################################################

            '########################################################################################
            'Declarations
            Dim Index As Short = optPayFrequency.GetIndex(eventSender)

            Dim strPayFrequency As String = ""

            On Error GoTo ErrorHandler

            ' Indexes 1 to 4 are weekly, 2-weekly, 4-weekly and monthly. Any other index
            ' leaves strPayFrequency empty and the period combos unchanged.
            Select Case Index
                Case 1

                    '########## Set Start/End cbos within Tax Period ##########
                    PopulateStartEndPeriods(1, 53, Me.cboStart, Me.cboEnd)

                    mstrPayFrequency = qgPayFrequency.qgWeekly
                    strPayFrequency = "Weekly"

                Case 2

                    '########## Set Start/End cbos within Tax Period ##########
                    PopulateStartEndPeriods(1, 54, Me.cboStart, Me.cboEnd)

                    mstrPayFrequency = qgPayFrequency.qgTwoWeekly
                    strPayFrequency = "2-weekly"

                Case 3

                    '########## Set Start/End cbos within Tax Period ##########
                    PopulateStartEndPeriods(1, 56, Me.cboStart, Me.cboEnd)

                    mstrPayFrequency = qgPayFrequency.qgFourWeekly
                    strPayFrequency = "4-weekly"

                Case 4

                    '########## Set Start/End cbos within Tax Period ##########
                    PopulateStartEndPeriods(1, 12, Me.cboStart, Me.cboEnd)

                    mstrPayFrequency = qgPayFrequency.qgMonthly

                    strPayFrequency = "Monthly"
            End Select

            '.......If it is Tax Month they are always monthly
            If InStr(gObjReportValues.SelectionCode, "137") > 0 Then
                PopulateStartEndPeriods(1, 12, Me.cboStart, Me.cboEnd)
                mstrPayFrequency = qgPayFrequency.qgMonthly
                strPayFrequency = "Monthly"
                PopulatePayWmCombosByPayFreq(strPayFrequency)
            End If

            '########## Set Pay Wm cbos ##########
            If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "57") > 0 _
            Or InStr(gObjReportValues.SelectionCode, "59") > 0 Then
                PopulatePayWmCombosByPayFreq(strPayFrequency)
            End If

            'Enable And Disable Average Hours depending Pay Freq Selected. The rule is if Pay Freq is monthly then selected month
            'should be enabled. If Pay Freq selected is 4 weekly then two month option will be enabled. Similarly for 2 weekly
            'and weekly
            If gObjReportValues.ReportId = 72 Then

                Select Case Index
                    Case 1
                        Me.optAverageHours(3).Enabled = True
                        Me.optAverageHours(0).Enabled = True
                        Me.optAverageHours(1).Enabled = True
                        Me.optAverageHours(2).Enabled = True

                    Case 2
                        Me.optAverageHours(3).Enabled = True
                        Me.optAverageHours(0).Enabled = False
                        Me.optAverageHours(1).Enabled = True
                        Me.optAverageHours(2).Enabled = True

                        'if an average hours is selected for one month then
                        'auto select the next month
                        If Me.optAverageHours(0).Checked = True Then
                            Me.optAverageHours(1).Checked = True
                        End If
                    Case 3

                        Me.optAverageHours(3).Enabled = True
                        Me.optAverageHours(0).Enabled = False
                        Me.optAverageHours(1).Enabled = False
                        Me.optAverageHours(2).Enabled = True

                        'auto select the next month
                        If Me.optAverageHours(0).Checked = True Or Me.optAverageHours(1).Checked = True Then
                            Me.optAverageHours(2).Checked = True
                        End If
                End Select

            End If

            Exit Sub

ErrorHandler:
            If Err.Source = My.Application.Info.AssemblyName Then
                Err.Source = "frmSelection.optPayFrequency_Click"
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)

        End If

    End Sub

End Class
