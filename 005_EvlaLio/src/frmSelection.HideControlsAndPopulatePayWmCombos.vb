' Sets up the selection form for the current report and, in one pay mode, presets the end-period
' combo from a pay frequency. HideControls shows or hides frames and fields based on
' gObjReportValues.ReportId, the global/FBI flags and the system-date setting. Several controls
' are set more than once in HideControls, so the later blocks win and their order matters.
' PopulatePayWmCombos looks up the employee's or company's pay frequency, passes it to
' SetPayPeriod, and writes the resulting nominal period into cboEnd. Both functions return True
' when they finish and re-raise any error.
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Reporting.WinForms
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX
Imports BRASAVEL
Imports GalneRen1718
Imports BELDAVO
Imports DORVAVO
Imports VELRERIX.modEnums

Partial Class frmSelection
    Inherits System.Windows.Forms.Form

	Function HideControls() As Boolean
		On Error GoTo ErrorHandler

		' The Select only decides the payslip and division/department/location frames. Case Else
		' leaves fraDivDeptLoc as it was, so that frame keeps its previous visibility for unlisted
		' reports.
		Select Case gObjReportValues.ReportId
            Case 39, 38, 35, 15, 13, 54, 83, 92, 93, 107, 123, 134, 135, 159, 167, 185, 207
                If gObjReportValues.GlobalReport Then
                    fraPayslipOptions.Visible = False
                Else
                    fraPayslipOptions.Visible = True
                End If
                fraDivDeptLoc.Visible = False

            Case 64, 65
                fraPayslipOptions.Visible = False
                fraDivDeptLoc.Visible = True
            Case Else
                fraPayslipOptions.Visible = False
		End Select

		'Alter to do funny cheque no box for schools - only print first number

        If gObjReportValues.ReportId = 135 Then
            txtChequeNumber.Visible = True
            lblFirstChequeNumber.Visible = True
        Else
            txtChequeNumber.Visible = False
            lblFirstChequeNumber.Visible = False
        End If

        ' Report 72 replaces the font size combo with the summary checkbox and the average hours
        ' frame, and blanks the frame caption. The Else branch restores the caption but never
        ' resets Enabled.
        If gObjReportValues.ReportId = 72 Then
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

        If gObjReportValues.ReportId = 96 Then
            chkShowAddresses.Visible = True
        Else
            chkShowAddresses.Visible = False
        End If

		' This block runs after the Select, so a global or FBI report hides fraDivDeptLoc and
		' fraPayslipOptions even for reports 64 and 65 and the payslip report ids.
		If gObjReportValues.GlobalReport Or gObjReportValues.FBIReport Then
			fraControls(1).Visible = True
			fraCompany.Visible = True
			lstCompany.Visible = True
			fraDivDeptLoc.Visible = False
			fraPayslipOptions.Visible = False
			cmdPagesetupGlobal.Visible = True
		Else
			fraControls(1).Visible = False
			fraCompany.Visible = False
			lstCompany.Visible = False
			cmdPagesetupGlobal.Visible = False
		End If


        ' The date frame and the tax period frame are mutually exclusive. The date frame appears
        ' only when the configuration uses the system date and the report is 15, 24 or 27.
        If gobjGlobalData.CurrentConfiguration.UseSystemDate And (gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 24 Or gObjReportValues.ReportId = 27) Then
            fraSelectionDate.Visible = True
            fraTaxPeriods.Visible = False
        Else
            fraSelectionDate.Visible = False
            fraTaxPeriods.Visible = True
        End If

        ' Report 27 hides payslip options whatever the earlier blocks chose.
        If gObjReportValues.ReportId = 27 Then
            fraCTtaxcode.Visible = True
            fraPayslipOptions.Visible = False
        Else
            fraCTtaxcode.Visible = False
        End If


        ' No branch here makes chkIncAlreadyPrinted visible, and the pay limit, NI code and pay
        ' exception frames are only ever shown. Reports not listed leave all of these in their
        ' current state.
        If gObjReportValues.ReportId = 141 Then
            fraPayLimit.Visible = True
            chkIncAlreadyPrinted.Visible = False
        ElseIf gObjReportValues.ReportId = 142 Then
            fraselection.Visible = False
            fraNiCode.Visible = True
            chkIncAlreadyPrinted.Visible = False

        ElseIf gObjReportValues.ReportId = 143 Then
            fraPayException.Visible = True
            chkIncAlreadyPrinted.Visible = False
        ElseIf gObjReportValues.ReportId = 140 Then
            chkIncAlreadyPrinted.Visible = False
        ElseIf gObjReportValues.ReportId = 27 Then
            chkIncAlreadyPrinted.Visible = False
        ElseIf gObjReportValues.ReportId = 162 Then
            chkIncAlreadyPrinted.Visible = False
        ElseIf gObjReportValues.ReportId = 91 Then
            chkIncAlreadyPrinted.Visible = False
        ElseIf gObjReportValues.ReportId = 99 Then
            chkIncAlreadyPrinted.Visible = False
        ElseIf gObjReportValues.ReportId = 146 Then
            chkIncAlreadyPrinted.Visible = False
        ElseIf gObjReportValues.ReportId = 87 Then
            chkIncAlreadyPrinted.Visible = False
        ElseIf gObjReportValues.ReportId = 24 Then
            chkIncAlreadyPrinted.Visible = False
        ElseIf gObjReportValues.ReportId = 64 Then
            chkIncAlreadyPrinted.Visible = False
        End If

        txtP45Msg1.Visible = False
		txtP45Msg2.Visible = False

        ' Messages 1 and 2 are always hidden, while report 78 keeps messages 3 and 4 as they were.
        If Not gObjReportValues.ReportId = 78 Then
            txtP45Msg3.Visible = False
            txtP45Msg4.Visible = False
        End If
		fraCoEmp.Visible = False

		' Lets the form process pending messages, such as repainting the visibility changes,
		' before returning.
		Application.DoEvents()

		HideControls = True
		Exit Function

' Errors raised by this assembly are relabelled with the function name before being re-raised.
' Errors from other sources keep their original source.
ErrorHandler:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "frmSelection.HideControls"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Public Function PopulatePayWmCombos() As Boolean
		Dim intNominalPayPeriod As Integer
		Dim colLuPayFrequency As clsLUPayFrequencys
		Dim intPayFrequency As Integer

		On Error GoTo ErrorHandler

		PopulatePayWmCombos = False

		' InStr matches substrings, so a selection code of "104" counts as containing "04" because
		' InStr returns 2.
		If gobjGlobalData.CurrentUser.QPayMode Then
			If cboStart.Enabled Then
                If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Or InStr(gObjReportValues.SelectionCode, "148") > 0 Or InStr(gObjReportValues.SelectionCode, "164") > 0 Or InStr(gObjReportValues.SelectionCode, "165") > 0 Then
					'Take the frequency from the company at the time of the pay period!
					If LeftString(gobjGlobalData.NodeName, 3) = "Emp" Then
						intPayFrequency = CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
					Else
						intPayFrequency = CInt(gobjGlobalData.CurrentCompany.FKLUPayFrequency)
					End If
					'----------------------------------------------------------
					colLuPayFrequency = New clsLUPayFrequencys
					' intNominalPayPeriod starts at 0 and can only change through this call. It
					' stays 0 if cboStart is disabled, the code does not match, or the lookup
					' fails.
					If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", intPayFrequency, colLuPayFrequency) Then
						SetPayPeriod(colLuPayFrequency.Item(1).PayFrequency, intNominalPayPeriod)
					End If
				End If
			End If

			If cboEnd.Enabled Then
                If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Or InStr(gObjReportValues.SelectionCode, "148") > 0 Or InStr(gObjReportValues.SelectionCode, "164") > 0 Or InStr(gObjReportValues.SelectionCode, "165") > 0 Then
					' With a period of 0 the result is "1". With a 12-item combo and a period of
					' 13 it is also "1". With a period of 5 it is "5".
					If intNominalPayPeriod > 0 Then
						If cboEnd.Items.Count = 12 And intNominalPayPeriod > 12 Then
							cboEnd.Text = "1"
						Else
							cboEnd.Text = CStr(intNominalPayPeriod)
						End If
					Else
						cboEnd.Text = "1"
					End If
				End If
			End If
		End If
		' Reaching this line is the only way to return True; any error leaves through the handler
		' instead.
		PopulatePayWmCombos = True
		Exit Function

ErrorHandler:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "frmSelection.PopulatePayWmCombos"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function
End Class
