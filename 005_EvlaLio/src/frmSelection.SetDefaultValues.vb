' Fills the report selection form with starting values for whichever report is open, then handles
' edits made on that form. SetDefaultValues reads the shared gObjReportValues, gobjGlobalData and
' gobjVELRERIX objects and the node selected in frmMain's company tree, and sets pay frequency,
' period range, grouping, font size, date and option controls from them. Several passes over the
' report number run in sequence, so a later pass can overwrite an earlier one. The amount and NI
' number boxes filter keystrokes through ValidDigit or ValidAlpha, and the amount boxes reformat
' their text on validation. PopulatePayslipAuditFrame copies the current company and employee into
' the payslip and audit frame.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmSelection
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns True when every step finishes; any error goes to ErrHandler and is raised again, so
	''' the function never returns False to its caller. InStr tests each selection code as a
	''' substring anywhere in SelectionCode.
	''' </summary>
	Private Function SetDefaultValues() As Boolean
		
		Dim intCtr As Integer
		Dim dteSystemDate As Date
		Dim strPayFreqDefault As String
		Dim lngPayFrequency As Long
		Dim intPayPeriod As Integer
		Dim enmLevel1Field As modEnums.qgDisplayLevelsEnum
		Dim intLevel1Value As Integer
		Dim enmLevel2Field As modEnums.qgDisplayLevelsEnum
		Dim intLevel2Value As Integer
		Dim enmLevel3Field As modEnums.qgDisplayLevelsEnum
		Dim intLevel3Value As Integer
		Dim blnCompanySelected As Boolean
		Dim blnEmployeeSelected As Boolean
		Dim blnPayFrequencySelected As Boolean
		Dim blnCheckPayFreq As Boolean
		Dim intStartPeriod As Integer
		Dim lngReturn As Long
		Dim objPayFrequencys As VELRERIX.clsLUPayFrequencys
		Dim objReportDeptDivLocs As VELRERIX.clsReportDeptDivLocs
		Dim objReports As VELRERIX.clsReports
		
		Dim trvCompany As New TreeView
		Dim frms As FormCollection
		
        Dim strHMRCDueDate As String = ""

		Dim strKey As String = ""

		On Error GoTo ErrHandler
		dteSystemDate = Today
		
        ' Checks the include-leavers box when the selection code contains "06".
        If InStr(gObjReportValues.SelectionCode, "06") > 0 Then
            chkIncLeavers.Item(ControlIndex).CheckState = CheckState.Checked
        End If

        ' A global report takes its three-part setting from the current configuration, and any
        ' other report takes it from the current company; both the local and global option buttons
        ' are set to match.
        If InStr(gObjReportValues.SelectionCode, "136") <> 0 Then
            If gObjReportValues.GlobalReport = True Then
                If gobjGlobalData.CurrentConfiguration.ThreePartP45Stat = True Then
                    opt3Page.Checked = True
                    opt3PageGlobal.Checked = True
                Else
                    opt1Page.Checked = True
                    opt1PageGlobal.Checked = True
                End If
            Else
                If gobjGlobalData.CurrentCompany.ThreePartP45Stat = True Then
                    opt3Page.Checked = True
                    opt3PageGlobal.Checked = True
                Else
                    opt1Page.Checked = True
                    opt1PageGlobal.Checked = True
                End If
            End If
        End If

        ' Looks up the report row by ReportId and then its department, division and location
        ' grouping for the current company. Only the first item is read, and -1 in a level leaves
        ' that combo as it is.
        If InStr(gObjReportValues.SelectionCode, "09") > 0 Then
            objReports = New VELRERIX.clsReports
            If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, objReports) Then
                objReportDeptDivLocs = New VELRERIX.clsReportDeptDivLocs
                If gobjVELRERIX.TorteTecSelectReportDeptDivLocByReportCompany(gobjGlobalData.CurrentCompany.PKCompany, objReports.Item(1).PKReport, objReportDeptDivLocs) Then
                    If objReportDeptDivLocs.Item(1).LevelCbo1 <> -1 Then
                        cboGroupbylvl1.SelectedIndex = objReportDeptDivLocs.Item(1).LevelCbo1
                    End If
                    If objReportDeptDivLocs.Item(1).LevelCbo2 <> -1 Then
                        cboGroupbylvl2.SelectedIndex = objReportDeptDivLocs.Item(1).LevelCbo2
                    End If
                    If objReportDeptDivLocs.Item(1).LevelCbo3 <> -1 Then
                        cboGroupbylvl3.SelectedIndex = objReportDeptDivLocs.Item(1).LevelCbo3
                    End If
                End If
            End If
        End If

        ' Applies only to bureau or specialist users. strKey goes in empty, and its value after
        ' SetSectionDescription becomes the description text.
        If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
            If InStr(gObjReportValues.SelectionCode, "70") > 0 Then
                'set the description text box default value to the current user's section description
                Call PopulateSections()
                ' The combo is filled before the user's current section is selected in it, and an
                ' empty combo skips the description.
                If cboSection.Items.Count > 0 Then
                    cboSection.SelectedIndex = GetListIndexFromItemDataCbo(cboSection, gobjGlobalData.CurrentUser.FKCurrentSection)
                    SetSectionDescription(gobjGlobalData.CurrentUser.FKCurrentSection, strKey)
                    txtDescription.Text = strKey
                End If
            End If
        End If

        ' When the form is opened from a calculation or a selection activity, the global pay
        ' frequency is used and both period boxes get PayWM. Codes "04" and "59" fill the period
        ' combos first.
        If gObjReportValues.PrintFromCalculation = True Or gObjReportValues.SelectionActivity = True Then
            Call SetPayFrequency(gobjGlobalData.PkPayFreq)
            If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Then
                Call PopulatePayWmCombos()
            End If
            cboStart.Text = gobjGlobalData.PayWM
            cboEnd.Text = gobjGlobalData.PayWM
        Else
            ' Walks frmMain, then fraTreeView, then tvwCompany by name, replacing the TreeView
            ' created at declaration. If any of these is missing, the lookup yields Nothing and
            ' the next access raises an error that reaches ErrHandler.
            frms = Application.OpenForms()
            trvCompany = frms.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
			With trvCompany
                ' A node name starting "Com" counts as a company and one starting "Emp" as an
                ' employee; any other name counts as a pay-frequency node only if it is longer
                ' than four characters. No selected node, or a name under three characters, raises
                ' an error.
                If .SelectedNode.Name.Substring(0, 3) = "Com" Then
					blnCompanySelected = True
                ElseIf .SelectedNode.Name.Substring(0, 3) = "Emp" Then
					blnEmployeeSelected = True
                Else
                    If .SelectedNode.Name.Length > 4 Then
                        blnPayFrequencySelected = True
                    End If
				End If
			End With
			
			' For these reports the company's pay-mode frequency supplies the period, and an
			' empty, quarterly, half-yearly or annual frequency is treated as Monthly.
			Select Case gObjReportValues.ReportId
				Case 82, 129, 133, 170, 180, 182, 183, 186, 191, 192, 216
					blnCheckPayFreq = True
                    strPayFreqDefault = gobjVELRERIX.TorteTecSelectCompanyModePayFreq(gobjGlobalData.CurrentCompany.PKCompany)
                    'for Quarterly, Half-Yearly and Annual frequencies there are no forms
                    'and payperiod fromxxx or toxxx fields to set. All forms are monthly.
                    If strPayFreqDefault = "" Or strPayFreqDefault = "Quarterly" Or strPayFreqDefault = "Half-Yearly" Or strPayFreqDefault = "Annual" Then
                        strPayFreqDefault = "Monthly"
                    End If
                    ' SetPayPeriod gets the frequency and intPayPeriod, and intPayPeriod is read
                    ' after the call.
                    Call SetPayPeriod(strPayFreqDefault, intPayPeriod)
                    If strPayFreqDefault = "Weekly" Or strPayFreqDefault = "2-weekly" Or strPayFreqDefault = "4-weekly" Then
                        intStartPeriod = intPayPeriod

                        'intStartPeriod may be > 12 if monthly is selected in case statement below and the frequency is weekly.
                        'In such cases a default value of 1 is to be set for intStartPeriod. This behaviour created a challenge
                        'and it was considered appropriate in this context to re-cycle an existing function.
                        If intPayPeriod > 12 Then ReturnMonthFromWeekNo(intStartPeriod, intPayPeriod)
                    End If
                    ' The start period becomes 1 when the pay period is 0 and otherwise equals the
                    ' pay period, so 0 gives 1 and 7 gives 7. The same value then fills both
                    ' cboStart and cboEnd.
                    If intPayPeriod = 0 Then
                        intStartPeriod = intPayPeriod + 1
                        intStartPeriod = intPayPeriod + 1
                    Else
                        intStartPeriod = intPayPeriod
                    End If
                    ' Weekly selects button 1, 2-weekly button 2 and 4-weekly button 3. Anything
                    ' else, which here can only be Monthly or a description not matched above,
                    ' selects button 4.
                    Select Case strPayFreqDefault
                        Case "Weekly"
                            optPayFrequency(1).Checked = True
                        Case "2-weekly"
                            optPayFrequency(2).Checked = True
                        Case "4-weekly"
                            optPayFrequency(3).Checked = True
                        Case Else
                            optPayFrequency(4).Checked = True
                    End Select
                    cboStart.Text = CStr(intStartPeriod)
                    cboEnd.Text = CStr(intStartPeriod)
                Case 127
                    'works off a datespan for FPS:127 with default pay frequency as Monthly.
                    strPayFreqDefault = "Monthly"
                    optPayFrequency(4).Checked = True
                    ' Sets the monthly option and passes TaxPeriodStart to SetPayPeriod before the
                    ' start and end boxes are shown.
                    SetPayPeriod(strPayFreqDefault, gObjReportValues.TaxPeriodStart)
                    cboStart.Text = CStr(gObjReportValues.TaxPeriodStart)
                    cboEnd.Text = CStr(gObjReportValues.TaxPeriodEnd)
                ' Report 64 also gets range defaults in the next Select, which runs after this
                ' one.
                Case 64
                    cboFontSize.SelectedIndex = 0
                    If InStr(gObjReportValues.SelectionCode, "03") > 0 Or InStr(gObjReportValues.SelectionCode, "36") > 0 Then
                        SetPayFrequency(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
                    End If
                Case Else
                    ' With codes "03", "36" or "109" the pay frequency comes from one of three
                    ' sources: the employee's own, the level coded in the pay-frequency node's
                    ' Tag, or the company default.
                    If InStr(gObjReportValues.SelectionCode, "03") > 0 Or InStr(gObjReportValues.SelectionCode, "36") > 0 Or InStr(gObjReportValues.SelectionCode, "109") > 0 Then
                        If blnEmployeeSelected Then
                            SetPayFrequency(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
                        ElseIf blnPayFrequencySelected Then
                            ' The six level values decoded from the Tag are stored on the shared
                            ' gobjGlobalData, and ReturnLevelPayFrequency reads them back from
                            ' there with the company and section keys to fill lngPayFrequency.
                            blnCheckPayFreq = ExtractLevelsFromTag(trvCompany.SelectedNode.Tag, enmLevel1Field, intLevel1Value, enmLevel2Field, intLevel2Value, enmLevel3Field, intLevel3Value)
                            gobjGlobalData.WhereLevel1Field = enmLevel1Field
                            gobjGlobalData.WhereLevel1Value = intLevel1Value
                            gobjGlobalData.WhereLevel2Field = enmLevel2Field
                            gobjGlobalData.WhereLevel2Value = intLevel2Value
                            gobjGlobalData.WhereLevel3Field = enmLevel3Field
                            gobjGlobalData.WhereLevel3Value = intLevel3Value
                            lngReturn = ReturnLevelPayFrequency(gobjGlobalData.WhereLevel1Field, gobjGlobalData.WhereLevel1Value, gobjGlobalData.WhereLevel2Field, gobjGlobalData.WhereLevel2Value, gobjGlobalData.WhereLevel3Field, gobjGlobalData.WhereLevel3Value, gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentCompany.FKSection, lngPayFrequency)
                            SetPayFrequency(lngPayFrequency)
                        Else
                            'if neither Employee selected or pay frequency selected, then no payfreq tag
                            strPayFreqDefault = gobjVELRERIX.TorteTecSelectCompanyModePayFreq(gobjGlobalData.CurrentCompany.PKCompany)
                            objPayFrequencys = New VELRERIX.clsLUPayFrequencys
                            If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.FieldIsDescription, objPayFrequencys, False, False) Then
                                For intCtr = 1 To objPayFrequencys.Count
                                    If strPayFreqDefault = objPayFrequencys.Item(intCtr).PayFrequency Then
                                        SetPayFrequency(objPayFrequencys.Item(intCtr).PKLUPayFrequency)
                                    End If
                                Next intCtr
                            End If
                        End If
                    End If
			End Select
        End If
		
		' Runs for every report after the pay frequency block, so values set here win over any set
		' above for the same control.
		Select Case gObjReportValues.ReportId
			Case 79, 84, 85, 88
				cboStart.Text = CStr(1)
			' For these reports, and for 13 and 41 below, the payslip or audit option is set
			' before the frame is filled with the current company and employee.
			Case 15, 35, 38, 39, 54, 83, 92, 93, 107, 123, 134, 135, 159, 167, 207
				optPayslip.Checked = True
				Call PopulatePayslipAuditFrame()
			Case 13, 41
				optAudit.Checked = True
				Call PopulatePayslipAuditFrame()
			' Groups by the second entry of the first level and resets every division, department
			' and location range combo to its first entry.
			Case 65
				cboGroupbylvl1.SelectedIndex = 1
				cboDivFrom.SelectedIndex = 0
				cboDivTo.SelectedIndex = 0
				cboDeptFrom.SelectedIndex = 0
				cboDeptTo.SelectedIndex = 0
				cboLocFrom.SelectedIndex = 0
				cboLocTo.SelectedIndex = 0
			Case 64
				cboDivFrom.SelectedIndex = 0
				cboDivTo.SelectedIndex = 0
				cboDeptFrom.SelectedIndex = 0
				cboDeptTo.SelectedIndex = 0
				cboLocFrom.SelectedIndex = 0
				cboLocTo.SelectedIndex = 0
            Case 10, 11, 12
                'since the format of P11's has changed, the default for it is no longer to suppress
                'superceded P11's
                'set values of SupressSupercededP11 flags
                If gobjGlobalData.CurrentCompany.SupressSupercededP11 Then
                    chkSuperceded.Item(ControlIndex).CheckState = CheckState.Checked
                Else
                    chkSuperceded.Item(ControlIndex).CheckState = CheckState.Unchecked
                End If
            Case 32, 78
                chkAllPayFreq.Item(ControlIndex).CheckState = CheckState.Checked
            Case 72
                ' Maps the company's averaging period to a button: 12 selects button 3, 17 button
                ' 0, 26 button 1 and 52 button 2. Any other value falls back to button 0.
                Select Case gobjGlobalData.CurrentCompany.AverageHoursPeriod
                    Case 12
                        optAverageHours(3).Checked = True
                    Case 17
                        optAverageHours(0).Checked = True
                    Case 26
                        optAverageHours(1).Checked = True
                    Case 52
                        optAverageHours(2).Checked = True
                    Case Else
                        optAverageHours(0).Checked = True
                End Select
            Case 14, 98
                chkSuperceded.Item(ControlIndex).CheckState = CheckState.Checked
            Case 99
                fraJoinDate.Visible = True
            ' Shows a fifth status button labelled "Not Submitted". Choosing it enables
            ' mecJoinFrom through optStatus_CheckedChanged.
            Case 115, 116, 117, 165, 169
                If gObjReportValues.MultiCompany = True Then
                    mecJoinFrom.Text = FormatString("06/04" & "/2017", "dd/MM/yyyy")
                End If
                optStatus(4).Visible = True
                optStatus(4).Text = "Not Submitted"
            Case 150
                fraJoinDate.Visible = True
                fraJoinDate.Text = "Join Date Selection"
            Case 151
                fraJoinDate.Visible = True
                fraJoinDate.Text = "Left Date Selection"
		End Select

        Select Case gObjReportValues.ReportId
            Case 69, 80, 24, 27, 28, 59, 60, 86, 71, 97, 96, 121, 137, 136
                ' A null or negative company font size is stored back as 10 before being shown, so
                ' -1 becomes 10.
                If IsDBNull(gobjGlobalData.CurrentCompany.FontSize) Then
                    gobjGlobalData.CurrentCompany.FontSize = 10
                End If
                If gobjGlobalData.CurrentCompany.FontSize < 0 Then
                    gobjGlobalData.CurrentCompany.FontSize = 10
                End If
                cboFontSize.Text = CStr(gobjGlobalData.CurrentCompany.FontSize)
            Case 49
                cboFontSize.Text = "9"
                ' Font size defaults to 9, and becomes 6 only when the company's size is 6.
                If gobjGlobalData.CurrentCompany.FontSize = 6 Then
                    cboFontSize.Text = "6"
                End If
            Case 142
                cboNiCodeLetter.SelectedIndex = 0
            Case 143
                txtPayExceptionAmount.Text = "0.00"
            Case 141
                txtPayAmount.Text = "0.00"
            Case 161, 162, 172, 91, 203
                chkIncLeavers.Item(0).Checked = False
                chkIncLeavers.Item(1).Checked = False
		End Select
		
		' For report 186 with quarterly payments, a quarter-end period in cboEnd pulls cboStart
		' back to the quarter's first period, so 6 gives 4 and 12 gives 10. Other end values leave
		' the start unchanged. The box text is converted to a number for each test, and text that
		' is not numeric raises a conversion error.
		If gObjReportValues.ReportId = 186 And gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly Then
			If cboEnd.Text = 3 Then
				cboStart.Text = 1
			End If
			If cboEnd.Text = 6 Then
				cboStart.Text = 4
			End If
			If cboEnd.Text = 9 Then
				cboStart.Text = 7
			End If
			If cboEnd.Text = 12 Then
				cboStart.Text = 10
			End If
            With cboStart
                ' ReturnDueDate gets the start and end periods and the PayDirect setting;
                ' strHMRCDueDate, which starts empty, is then shown in mecDueDate.
                ReturnDueDate(strHMRCDueDate, .Text, cboEnd.Text, gobjGlobalData.CurrentCompany.PayDirect)
                mecDueDate.Text = strHMRCDueDate
            End With
		End If
		
		' Uses the date captured once at the top of the function, formatted as dd/MM/yyyy.
		If gobjGlobalData.CurrentConfiguration.UseSystemDate = True And (gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 24 Or gObjReportValues.ReportId = 27) Then
			mecSelectionDate.Text = FormatString(CStr(dteSystemDate), "dd/MM/yyyy")
		End If
		
		' Both join date boxes get the current date and time, converted to text because Option
		' Strict is off.
		If gObjReportValues.ReportId = 187 Or gObjReportValues.ReportId = 189 Then
			mecJoinFrom.Text = (Now)
			MecJoinTo.Text = (Now)
		End If
		
		SetDefaultValues = True
		Exit Function

ErrHandler: 
		With VB.Err
			' The source is renamed only when it equals "EvlaLio" in any case, so errors from
			' deeper routines keep their own source.
			If UCase(.Source) = UCase("EvlaLio") Then .Source = "frmSelection.SetDefaultValues"
			.Raise(.Number, .Source, .Description, vbNullString, vbNullString)
		End With
	End Function
	
    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set, so only the
    ''' newly checked button is acted on. Buttons 3 and 4 enable the join-from date, and 0 to 2
    ''' disable it.
    ''' </summary>
    Private Sub optStatus_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optStatus.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optStatus.GetIndex(eventSender)
            On Error GoTo ErrHandler
			Select Case Index
				Case 3, 4
					mecJoinFrom.Enabled = True
				Case 0, 1, 2
					mecJoinFrom.Enabled = False
			End Select
			
			Exit Sub
			
ErrHandler: 
			With VB.Err
				' Unlike SetDefaultValues, this renames the source only on an exact,
				' case-sensitive match with the assembly name.
				If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.optStatus_Click"
				.Raise(.Number, .Source, .Description, vbNullString, vbNullString)
			End With
		End If
	End Sub

    Private Sub txtPayAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayAmount.Enter
        SelectText(txtPayAmount, 0)
	End Sub
	
    ''' <summary>
    ''' ValidDigit returns 0 for a rejected key; the character then becomes Chr(0) and Handled stops
    ''' it reaching the box.
    ''' </summary>
    Private Sub txtPayAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPayAmount.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A blank amount becomes "0.00" and any other text is formatted to two decimals. Cancel is
    ''' read and written back unchanged, so validation never holds focus.
    ''' </summary>
    Private Sub txtPayAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPayAmount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtPayAmount.Text = "" Then
            txtPayAmount.Text = "0.00"
        Else
            FormatNumber_Renamed(txtPayAmount, 2)
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtPayExceptionAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayExceptionAmount.Enter
        SelectText(txtPayExceptionAmount, 0)
	End Sub
	
    ''' <summary>
    ''' Uses the same keystroke filter as txtPayAmount.
    ''' </summary>
    Private Sub txtPayExceptionAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPayExceptionAmount.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same blank-to-zero and two-decimal rule as txtPayAmount.
    ''' </summary>
    Private Sub txtPayExceptionAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPayExceptionAmount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtPayExceptionAmount.Text = "" Then
            txtPayExceptionAmount.Text = "0.00"
        Else
            FormatNumber_Renamed(txtPayExceptionAmount, 2)
        End If
        eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Returns True on success; any error is raised again with this routine named as its source.
	''' </summary>
	Function PopulatePayslipAuditFrame() As Boolean
		
		On Error GoTo ErrHandler
		
		Dim strName As String
		
		With gobjGlobalData
			
			'show the company name
			txtCoName.Text = .CurrentCompany.CompanyName
			
			' With forenames the name reads "Surname, initials"; without them it is the surname
			' alone.
			If .CurrentEmployee.Forenames <> "" Then
				strName = .CurrentEmployee.Surname & ", " & GetInitialsFromName((.CurrentEmployee.Forenames))
			Else
				strName = .CurrentEmployee.Surname
			End If 
			
			txtStaffNumber.Text = .CurrentEmployee.StaffNo
			txtEmpName.Text = strName
			' Splits the NI number into five boxes: two letters, three digit pairs and a final
			' character, so AB123456C gives AB, 12, 34, 56 and C.
			txtNINo(0).Text = LeftString(.CurrentEmployee.NINumber, 2)
			txtNINo(1).Text = Mid(.CurrentEmployee.NINumber, 3, 2)
			txtNINo(2).Text = Mid(.CurrentEmployee.NINumber, 5, 2)
			txtNINo(3).Text = Mid(.CurrentEmployee.NINumber, 7, 2)
			txtNINo(4).Text = RightString(.CurrentEmployee.NINumber, 1)
			
			txtPayslipMsg.Text = gobjGlobalData.PayslipMessage
			
		End With
		
		PopulatePayslipAuditFrame = True
		Exit Function
		
ErrHandler: 
		With VB.Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.PopulatePayslipAuditFrame"
			.Raise(.Number, .Source, .Description, vbNullString, vbNullString)
		End With
	End Function
	
	Private Sub txtNINo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNINo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtNINo.GetIndex(eventSender)
        ' Boxes 0 and 4 hold the letter parts and take ValidAlpha, while boxes 1 to 3 take
        ' ValidDigit, matching the split in PopulatePayslipAuditFrame.
        If Index = 0 Or Index = 4 Then
            KeyAscii = ValidAlpha(KeyAscii, True, False)
        Else
            KeyAscii = ValidDigit(KeyAscii, False, False)
        End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	
	Private Sub txtPayslipMsg_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		SelectText(txtPayslipMsg, 0)
	End Sub
End Class
