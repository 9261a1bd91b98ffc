' Lays out the report selection form for the current report and presets some of its fields, using
' the report id and the GlobalReport and FBIReport flags from gObjReportValues. ResizeForm sets
' the form and frame sizes, most of them converted from twips. It also fills the company list in
' bureau, specialist, global or FBI contexts, and for some reports preselects an email message
' from the stored report record. HideControls shows or hides the option frames and controls that
' the report needs. PopulatePayWmCombos fills the start and end period combos from a pay
' frequency, and only in QPay mode. In all three methods, errors raised within this assembly are
' relabelled with the method's name and then raised again to the caller.
Option Strict Off
Option Explicit On

Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

    Public Function ResizeForm() As Boolean

        On Error GoTo ErrorHandler

        ' The width is first reset to the normal layout. The global or FBI branch below widens it
        ' to 680 and moves the report frame to the right.
        Me.Width = 550
        fraReportControls.Width = 538
        ' Heights are chosen by report id here, but the later global or FBI, report 78, report 27
        ' and email-message steps can overwrite Me.Height. The final height therefore depends on
        ' all of these steps.
        Select Case gObjReportValues.ReportId

            Case 13, 15, 35, 38, 39, 54, 83, 92, 93, 107, 123, 134, 135, 159, 167
                Me.Height = TwipsToPixelsYNET(6945)
                fraReportControls.Height = TwipsToPixelsYNET(6375)
            Case 27
                fraReportControls.Height = TwipsToPixelsYNET(3735)
                Me.Height = TwipsToPixelsYNET(5130)
            Case 114, 120
                fraReportControls.Height = TwipsToPixelsYNET(3735)
                Me.Height = TwipsToPixelsYNET(4305)
            Case 33, 163
                Me.Height = TwipsToPixelsYNET(4305)
                fraReportControls.Height = TwipsToPixelsYNET(5275)
            Case 175, 176, 177
                If gObjReportValues.GlobalReport Then
                    ' This is a raw pixel height, unlike the twips-converted heights in the other
                    ' branches.
                    Me.Height = 575
                Else
                    Me.Height = TwipsToPixelsYNET(5845)
                End If
                fraReportControls.Height = TwipsToPixelsYNET(5275)

            Case Else
                fraReportControls.Height = TwipsToPixelsYNET(3735)
                Me.Height = TwipsToPixelsYNET(4305)
        End Select
        ' The company list is filled before the global or FBI layout check below, so the selection
        ' count read there comes from the list as populated here.
        If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Or gObjReportValues.GlobalReport = True Or gObjReportValues.FBIReport Then  'if not normal Bureau user then reports menu should display a list of all companys available
            PopulateCompanyListFaster()
        End If
        If gObjReportValues.GlobalReport = True Or gObjReportValues.FBIReport Then
            fraReportControls.Left = 308
            fraReportControls.Width = 354
            fraReportControls.Height = TwipsToPixelsYNET(6735)
            Me.Width = 680
            ' Reports 175 to 177 keep the height set in the Select Case, so a global one of these
            ' stays at 575 pixels.
            If gObjReportValues.ReportId <> 175 And gObjReportValues.ReportId <> 176 And gObjReportValues.ReportId <> 177 Then Me.Height = TwipsToPixelsYNET(7335)
            _fraControls_0.Visible = False
            _fraControls_1.Width = 346
            ' With no company selected, preview and print at ControlIndex are disabled. Nothing in
            ' this method enables them again.
            If lstCompany.SelectedItems.Count = 0 Then
                cmdPrintPreview.Item(ControlIndex).Enabled = False
                cmdPrint.Item(ControlIndex).Enabled = False
            End If
        Else
            fraReportControls.Left = 0
            Me.Width = 550
            _fraControls_0.Visible = True
            _fraControls_1.Width = 273
        End If
        ' A global report 78 overrides any height set earlier. A global report 27 is made taller
        ' so that the tax code frame fits where it is moved below.
        If gObjReportValues.ReportId = 78 And gObjReportValues.GlobalReport Then Me.Height = 575
        If gObjReportValues.GlobalReport And gObjReportValues.ReportId = 27 Then
            Me.Height = TwipsToPixelsYNET(8295)
            fraCTtaxcode.Left = TwipsToPixelsXNET(1600)
            fraCTtaxcode.Top = TwipsToPixelsYNET(6840)
        End If
        ' Pressing Enter on the form triggers the print button at ControlIndex.
        Me.AcceptButton = cmdPrint(Me.ControlIndex)

        fraPayslipOptions.Left = 8
        fraPayslipOptions.Top = 240
        Dim lngReportId As Int32 = gObjReportValues.ReportId
        ' The form grows by 60 pixels, and the message frame is placed 90 above the new bottom,
        ' which is 30 above the old one. For example, a height of 400 becomes 460 and the frame
        ' top becomes 370.
        If gObjReportValues.ReportId = 184 Or gObjReportValues.ReportId = 186 Or (gObjReportValues.ReportId = 82 And gObjReportValues.QuarterlyTaxReportFirst) Then
            Me.Height = Me.Height + 60
            fraEmailMessage.Visible = True
            fraEmailMessage.Top = Me.Height - 90
            PopulateMessageCombo()
            Dim objReport As New VELRERIX.clsReports
            With gobjVELRERIX
                ' The report record is looked up by its report number, and its first entry is
                ' read. A non-null FKReportMessage selects the combo item whose item data matches
                ' it.
                If .TorteTecSelectEntityBylng("Report", "ReportNumber", lngReportId, objReport) Then
                    If Not IsDBNull(objReport(1).FKReportMessage) Then
                        Dim intFkReportMessage As Integer = objReport(1).FKReportMessage
                        cboEmailMessage.SelectedIndex = GetListIndexFromItemDataCbo(cboEmailMessage, intFkReportMessage)

                    End If
                End If
            End With
            ' Falls back to the first message when the stored key matched no combo item. An empty
            ' list is left with nothing selected.
            If cboEmailMessage.SelectedIndex = -1 AndAlso cboEmailMessage.Items.Count > 0 Then cboEmailMessage.SelectedIndex = 0

        End If
        Exit Function
ErrorHandler:
        ' Errors whose source is this assembly get the method name as their source, and errors
        ' from elsewhere keep their own source. Either way the error is raised again, so the
        ' caller handles it.
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.ResizeForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function HideControls() As Boolean

        On Error GoTo ErrorHandler

        Dim lngReportId As Integer
        lngReportId = gObjReportValues.ReportId
        ' Payslip options show for these report ids only when the report is not global. Later
        ' steps still hide them for global or FBI reports and for report 27, whatever this block
        ' set.
        Select Case gObjReportValues.ReportId
            Case 39, 38, 35, 15, 13, 54, 83, 92, 93, 107, 123, 134, 135, 159, 167
                If gObjReportValues.GlobalReport Then
                    fraPayslipOptions.Visible = False
                Else
                    fraPayslipOptions.Visible = True
                End If
                fraDivDeptLoc.Visible = False
            ' Only these three ids show the division, department and location frame, and the
            ' global or FBI block below hides it again.
            Case 64, 65, 86
                fraPayslipOptions.Visible = False
                fraDivDeptLoc.Visible = True
            Case Else
                fraPayslipOptions.Visible = False
        End Select
        If gObjReportValues.ReportId = 135 Then ' cheques
            txtChequeNumber.Visible = True
            lblFirstChequeNumber.Visible = True
        Else
            txtChequeNumber.Visible = False
            lblFirstChequeNumber.Visible = False
        End If
        ' Report 72 blanks the font frame's caption and hides the font size combo in favour of the
        ' summary checkbox. Every other report restores the caption and the combo.
        If gObjReportValues.ReportId = 72 Then ' average hrs min
            fraAverageHours.Visible = True
            fraFontSize.Text = ""
            fraFontSize.Enabled = True
            cboFontSize.Visible = False
            lblSummary.Visible = True
            chkSummary.Visible = True
        Else
            fraAverageHours.Visible = False
            fraFontSize.Text = "Font Size"
            cboFontSize.Visible = True
            lblSummary.Visible = False
            chkSummary.Visible = False
        End If
        If gObjReportValues.ReportId = 96 Then ' employee listing
            chkShowAddresses.Visible = True
        Else
            chkShowAddresses.Visible = False
        End If
        ' This block overrides the earlier visibility of fraDivDeptLoc and fraPayslipOptions for
        ' global and FBI reports.
        If gObjReportValues.GlobalReport Or gObjReportValues.FBIReport Then
            Me.fraControls(1).Visible = True
            Me.fraCompany.Visible = True
            Me.lstCompany.Visible = True
            fraDivDeptLoc.Visible = False
            fraPayslipOptions.Visible = False
            cmdPagesetupGlobal.Visible = True

        Else
            Me.fraControls(1).Visible = False
            Me.fraCompany.Visible = False
            Me.lstCompany.Visible = False
            cmdPagesetupGlobal.Visible = False

        End If
        ' A selection date frame replaces the tax periods only when the configuration uses the
        ' system date and the report is 15, 24 or 27. In every other case the tax periods are
        ' shown.
        If gobjGlobalData.CurrentConfiguration.UseSystemDate = True Then
            If gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 24 Or gObjReportValues.ReportId = 27 Then
                fraSelectionDate.Visible = True
                fraTaxPeriods.Visible = False
            Else
                fraSelectionDate.Visible = False
                fraTaxPeriods.Visible = True
            End If
        Else
            fraSelectionDate.Visible = False
            fraTaxPeriods.Visible = True
        End If
        If gObjReportValues.ReportId = 27 Then
            fraCTtaxcode.Visible = True
            fraPayslipOptions.Visible = False
        Else
            fraCTtaxcode.Visible = False
        End If
        ' Reports 141, 142 and 143 show their own frames. All the ids in this chain hide
        ' chkIncAlreadyPrinted. For ids outside the chain, its visibility is left as it already
        ' was.
        If gObjReportValues.ReportId = 141 Then
            fraPayLimit.Visible = True
            chkIncAlreadyPrinted.Visible = False
        Else
            If gObjReportValues.ReportId = 142 Then
                ' Report 142 also hides the general selection frame.
                fraselection.Visible = False
                fraNiCode.Visible = True
                chkIncAlreadyPrinted.Visible = False
            Else
                If gObjReportValues.ReportId = 143 Then
                    fraPayException.Visible = True
                    chkIncAlreadyPrinted.Visible = False
                Else
                    If gObjReportValues.ReportId = 140 Then 'vat returns form 11
                        chkIncAlreadyPrinted.Visible = False
                    Else
                        If gObjReportValues.ReportId = 27 Then
                            chkIncAlreadyPrinted.Visible = False
                        Else
                            If gObjReportValues.ReportId = 162 Then
                                chkIncAlreadyPrinted.Visible = False
                            Else
                                If gObjReportValues.ReportId = 91 Then
                                    chkIncAlreadyPrinted.Visible = False
                                Else
                                    If gObjReportValues.ReportId = 99 Then
                                        chkIncAlreadyPrinted.Visible = False
                                    Else
                                        If gObjReportValues.ReportId = 146 Then
                                            chkIncAlreadyPrinted.Visible = False
                                        Else
                                            If gObjReportValues.ReportId = 87 Then 'automatic coding file
                                                chkIncAlreadyPrinted.Visible = False
                                            Else
                                                If gObjReportValues.ReportId = 24 Then
                                                    chkIncAlreadyPrinted.Visible = False
                                                Else
                                                    If gObjReportValues.ReportId = 64 Then '14 day notice for the holiday pay reports
                                                        chkIncAlreadyPrinted.Visible = False
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' The P45 message boxes are hidden by default and are shown only for reports 175 to 177
        ' when the report is not global.
        txtP45Msg1.Visible = False
        txtP45Msg2.Visible = False
        If gObjReportValues.ReportId = 175 Or gObjReportValues.ReportId = 176 Or gObjReportValues.ReportId = 177 Then
            If gObjReportValues.GlobalReport Then
                txtP45Msg1.Visible = False
                txtP45Msg2.Visible = False
                ' For global P45 reports, print is disabled at the fixed index 1 rather than at
                ' ControlIndex.
                cmdPrint(1).Enabled = False
            Else
                txtP45Msg1.Visible = True
                txtP45Msg2.Visible = True
            End If

        End If
        fraCoEmp.Visible = False
        ' Pending window messages are processed so that the visibility changes are drawn before
        ' the method returns.
        Application.DoEvents()
        Exit Function
ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.HideControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function PopulatePayWmCombos() As Boolean
        Dim p_oPayRange As Integer
        Dim p_oPayFreq As String = ""
        On Error GoTo ErrorHandler

        ' The function returns False when QPay mode is off, leaving the combos untouched. It
        ' returns True once it reaches the end.
        PopulatePayWmCombos = False
        If Not gobjGlobalData.CurrentUser.QPayMode Then
            Exit Function
        End If

        'Figure out what frequency and what pay range or current pay should be
        'put the appropriate stuff in the combos...if 52 it has to be week numbers.
        If cboStart.Enabled = True Then
            If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Then 'If Report is applicable to pay files then code below is relevant Refer tlbR70 -tlbGroupReports , both 04 and 59 associated with Pay data
                ' With a selection activity, the frequency comes from that activity. Otherwise it
                ' comes from the current employee when the selected tree node's name starts with
                ' "Emp", and from the current company if not.
                If gObjReportValues.SelectionActivity Then

                    Dim wk As Int32 = gObjReportValues.SelectionActivityObject.ingFKLUPayFrequency
                    SetPayPeriod(gObjReportValues.SelectionActivityObject.strPayFrequency, p_oPayRange, wk)
                    p_oPayFreq = gObjReportValues.SelectionActivityObject.strPayFrequency
                Else
                    Dim wk As Int32
                    If LeftString(frmMain.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
                        wk = gobjGlobalData.CurrentEmployee.FKLUPayFrequency ' Make the default payfrequency employee specific

                    Else

                        wk = gobjGlobalData.CurrentCompany.FKLUPayFrequency
                    End If
                    Dim oPayFreq As New VELRERIX.clsLUPayFrequencys
                    ' If no LUPayFrequency row matches wk, p_oPayFreq stays empty and p_oPayRange
                    ' stays 0.
                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", wk, oPayFreq) Then
                        SetPayPeriod(oPayFreq(1).PayFrequency, p_oPayRange, oPayFreq(1).PKLUPayFrequency)
                        p_oPayFreq = oPayFreq(1).PayFrequency
                    End If

                End If
            End If
        End If
        ' The end combo is handled even when the start combo is disabled. In that case p_oPayRange
        ' is still 0, and the end falls back to "1".
        If cboEnd.Enabled = True Then
            If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Then 'If Report is applicable to pay files
                If p_oPayRange > 0 Then
                    ' When the end combo holds exactly 12 items and the range is over 12, the end
                    ' is set to "1" and the start is left alone.
                    If cboEnd.Items.Count = 12 And p_oPayRange > 12 Then ' work around for pay periods with hyphen pay period numbers
                        cboEnd.Text = "1"
                    Else
                        ' For multi-week frequencies the start is moved back so that the span
                        ' covers the whole period. For example, 4-weekly with a range of 8 gives a
                        ' start of 5 and an end of 8, and 2-weekly with a range of 8 gives a start
                        ' of 7. Other frequencies, or ranges at or below the threshold, set only
                        ' the end.
                        Select Case p_oPayFreq
                            Case "2-weekly"
                                If p_oPayRange > 1 Then
                                    ' The number is assigned straight to Text, which relies on the
                                    ' implicit conversion allowed under Option Strict Off.
                                    cboStart.Text = p_oPayRange - 1
                                End If
                            Case "4-weekly"
                                If p_oPayRange > 3 Then
                                    cboStart.Text = p_oPayRange - 3
                                End If
                        End Select
                        cboEnd.Text = p_oPayRange
                    End If
                Else
                    cboEnd.Text = "1" 'Default value
                End If
            End If
        End If

        PopulatePayWmCombos = True
        Exit Function
ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.PopulatePayWmCombos"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
