' Fills the report selection form with starting values taken from the current report id, the
' report's selection code string and shared global data. SetDefaultValues takes the pay frequency
' and period range from one of three sources: a saved selection, the pay on the open main form, or
' the node selected in that form's company tree. It then applies report-specific control settings,
' the quarterly start-period adjustment, the selection date and the export folder. Event handlers
' enable the join-date box from the status options and filter and format the amount and NI number
' boxes. PopulatePayslipAuditFrame copies the current company and employee into the payslip/audit
' frame. Each error handler re-raises the error to the caller with its source relabelled.
Option Strict Off
Option Explicit On
Imports VELRERIX
Imports GalneRen.Payroll
Partial Friend Class frmSelection
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Every step reads the shared gObjReportValues and gobjGlobalData objects, so those must
	''' already describe the report being prepared before this is called.
	''' </summary>
	Private Function SetDefaultValues() As Boolean
		Dim blnTemp As Boolean
		Dim blnCompany As Boolean
		Dim intCompanyNo As Integer
		Dim blnEmployee As Boolean
		Dim blnGroup As Boolean
		Dim lngEmployeeNo As Integer
		Dim strSectionDesc As String
		Dim objLUPayFreq As clsLUPayFrequencys
		Dim strFreq As String
		Dim ingLevel1Field As modEnums.qgDisplayLevelsEnum
		Dim ingLevel1Value As Integer
		Dim ingLevel2Field As modEnums.qgDisplayLevelsEnum
		Dim ingLevel2Value As Integer
		Dim ingLevel3Field As modEnums.qgDisplayLevelsEnum
		Dim ingLevel3Value As Integer
		Dim objReportDeptDivLocs As clsReportDeptDivLocs
		Dim pintIndex As Integer
		Dim intIndex As Integer
		Dim objReports As clsReports
		Dim dtToday As Date
		Dim objMain As frmMain
		Dim dblTaxStart As Integer
		Dim lngLevelPayFreq As Long
		Dim lngReturn As Long
		Dim lngPayFrequency As Long
		Dim tvwCompany As TreeView
		Dim colForms As FormCollection
		
		strSectionDesc = ""
		tvwCompany = New TreeView
        Dim strTempPayFreq As String = ""
        
		On Error GoTo PROC_ERR
		
        dtToday = Today
        
        If InStr(gObjReportValues.SelectionCode, "06") > 0 Then
            chkIncLeavers(ControlIndex).CheckState = System.Windows.Forms.CheckState.Checked
        End If
        
        ' InStr's result is used directly as a condition, so any non-zero position counts as True.
        If InStr(gObjReportValues.SelectionCode, "136") Then
            ' Global reports read the three-page setting from the configuration and other reports
            ' read it from the current company; both option buttons are always given the same
            ' value.
            If gObjReportValues.GlobalReport Then
                If gobjGlobalData.CurrentConfiguration.ThreePartP45Stat Then
                    opt3Page.Checked = True
                    opt3PageGlobal.Checked = True
                Else
                    opt3Page.Checked = False
                    opt3PageGlobal.Checked = False
                End If
            Else
                If gobjGlobalData.CurrentCompany.ThreePartP45Stat Then
                    opt3Page.Checked = True
                    opt3PageGlobal.Checked = True
                Else
                    opt3Page.Checked = False
                    opt3PageGlobal.Checked = False
                End If
            End If
        End If
        
        If InStr(gObjReportValues.SelectionCode, "09") > 0 Then
            objReports = New clsReports
            ' The report record is found by matching ReportNumber to ReportId, and its primary key
            ' is then combined with the current company's key to fetch the stored grouping levels.
            If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber",  _
                gObjReportValues.ReportId, objReports) Then
                
                objReportDeptDivLocs = New clsReportDeptDivLocs
                If gobjVELRERIX.TorteTecSelectReportDeptDivLocByReportCompany( _
                    CInt(gobjGlobalData.CurrentCompany.PKCompany), objReports.Item(1).PKReport, objReportDeptDivLocs) Then
                    
                    ' Only the first returned record (Item(1); the collection is 1-based) sets the
                    ' three group-by combos.
                    cboGroupbylvl1.SelectedIndex = objReportDeptDivLocs.Item(1).LevelCbo1
                    cboGroupbylvl2.SelectedIndex = objReportDeptDivLocs.Item(1).LevelCbo2
                    cboGroupbylvl3.SelectedIndex = objReportDeptDivLocs.Item(1).LevelCbo3
                    
                End If
            End If
            
        End If
        
        'Call PopulateSections for specialists and bureau
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            If InStr(gObjReportValues.SelectionCode, "70") > 0 Then
                PopulateSections()
                If cboSection.Items.Count > 0 Then
                    ' The section combo is positioned on the list entry whose item data equals the
                    ' user's current section, and the matching description is shown beside it.
                    cboSection.SelectedIndex = GetListIndexFromItemDataCbo(cboSection, gobjGlobalData.CurrentUser.FKCurrentSection)
                    SetSectionDescription((gobjGlobalData.CurrentUser.FKCurrentSection), strSectionDesc)
                    txtDescription.Text = strSectionDesc
                End If
            End If
        End If
        
        ' A saved selection wins over every other source: its pay frequency and start/end periods
        ' are restored as stored.
        If gObjReportValues.SelectionActivity Then
            SetPayFrequency(gObjReportValues.SelectionActivityObject.ingFKLUPayFrequency)
            
            If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Then
                PopulatePayWmCombos()
            End If
            
            ' The combos' text is set straight from the stored integers, relying on Option Strict
            ' Off for the conversion to String.
            cboStart.Text = CType(gObjReportValues.SelectionActivityObject, clsSelection).intStartPayPeriod
            cboEnd.Text = CType(gObjReportValues.SelectionActivityObject, clsSelection).intEndPayPeriod
            
        Else
            
            If gObjReportValues.PrintFromCalculation Then
                ' The main form is fetched by name from the open forms collection; its Pay object
                ' supplies both frequency and period.
                objMain = CType(System.Windows.Forms.Application.OpenForms("frmMain"), frmMain)
                
                'Set paystart and stop to where appropriate
                SetPayFrequency(objMain.Pay.FKLUPayFrequency)
                
                'Fault 9776 - No report printed using right hand panel
                If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Then
                    PopulatePayWmCombos()
                End If
                
                ' Start and end are both set to the current pay period, so a report printed from a
                ' calculation covers exactly one period.
                cboStart.Text = objMain.Pay.PayWM
                cboEnd.Text = objMain.Pay.PayWM
            Else
                colForms = System.Windows.Forms.Application.OpenForms
                ' The tree is reached by control name through the main form's fraTreeView
                ' container, so renaming either control breaks this lookup.
                tvwCompany = colForms("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                Dim strNodeType As String
                strNodeType = tvwCompany.SelectedNode.Name
                
                
                ' The node name's prefix classifies the selection: "Com" is a company, "Emp" an
                ' employee, and any other name longer than four characters a group. A name
                ' matching none of these sets no flag and later falls through to the company pay
                ' frequency path.
                If strNodeType.Substring(0, 3) = "Com" Then
                    blnCompany = True
                ElseIf strNodeType.Substring(0, 3) = "Emp" Then
                    blnEmployee = True
                ElseIf strNodeType.Length > 4 Then
                    blnGroup = True
                End If
                
                Select Case gObjReportValues.ReportId
                    Case 82, 129, 133, 170     'ADP Auto-submission, Submit P35, P14 online ,Openr Add FP08 , Preview P14 and P32
                        
                        blnTemp = True
                        
                        ' If company is none-monthly (Other than Quarterly,Half-Yearly or Annual)
                        '            - Set CompanyModePayFreq to monthly
                        strFreq = gobjVELRERIX.TorteTecSelectCompanyModePayFreq(gobjGlobalData.CurrentCompany.PKCompany)
                        
                        ' Empty, quarterly, half-yearly and annual company frequencies are all
                        ' treated as monthly; any other frequency such as "Weekly" is kept as
                        ' returned.
                        If strFreq = "" Or strFreq = "Quarterly" Or strFreq = "Half-Yearly" _
                             Or strFreq = "Annual" Then
                            strFreq = "Monthly"
                        End If
                        
                        objMain = CType(System.Windows.Forms.Application.OpenForms("frmMain"), frmMain)
                        
                        ' When the open pay has no frequency (0), the current employee's frequency
                        ' is used instead.
                        lngPayFrequency = objMain.Pay.FKLUPayFrequency
                        
                        If lngPayFrequency = 0 Then
                            lngPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
                        End If
                        
                        ' pintIndex starts at 0 and is read afterwards as the tax period; any
                        ' other value must come from SetPayPeriod.
                        SetPayPeriod(strFreq, pintIndex, lngPayFrequency)
                        
                        If strFreq = "Weekly" Or strFreq = "2-weekly" Or strFreq = "4-weekly" Then
                            ' For week-based frequencies a period above 12 is a week number, so it
                            ' is converted to a month number before use; periods 1 to 12 are left
                            ' as they are.
                            dblTaxStart = pintIndex
                            
                            If pintIndex > 12 Then
                                ReturnMonthFromWeekNo(CInt(dblTaxStart), pintIndex)
                            End If
                        End If
                        
                        ' A period of 0 is raised to 1 so the combos never start at period 0; any
                        ' other value is used unchanged.
                        If pintIndex = 0 Then
                            dblTaxStart = pintIndex + 1
                            dblTaxStart = pintIndex + 1
                        Else
                            dblTaxStart = pintIndex
                        End If
                        
                        ' Option 4 is selected for this group of reports regardless of the
                        ' frequency that was found.
                        optPayFrequency(4).Checked = True
                        
                        cboStart.Text = dblTaxStart
                        cboEnd.Text = dblTaxStart
                        
                    Case 127
                        strFreq = "Monthly"
                        optPayFrequency(4).Checked = True
                       
                        ' TaxPeriodStart is wrapped in parentheses, which passes it by value, so
                        ' SetPayPeriod cannot change the stored start period.
                        SetPayPeriod(strFreq, (gObjReportValues.TaxPeriodStart), 0)
                       
                        cboStart.Text = gObjReportValues.TaxPeriodStart
                        cboEnd.Text = gObjReportValues.TaxPeriodEnd
                        
                    Case 64
                        cboFontSize.SelectedIndex = 0
                        
                        ' For report 64 the employee's pay frequency is applied only when the
                        ' selection code contains "03" or "36".
                        If InStr(gObjReportValues.SelectionCode, "03") > 0 Or InStr(gObjReportValues.SelectionCode, "36") > 0 Then
                            SetPayFrequency(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
                        End If
                        
                    Case Else
                        'Set paystart and payend to current employee and company
                        'paywm.This is in both companymode and paymode currently
                        'Actually probably needs to be taken from companymode only for PAYE tax ded.
                        
                        If InStr(gObjReportValues.SelectionCode, "03") > 0 Or InStr(gObjReportValues.SelectionCode, "36") > 0 Or InStr(gObjReportValues.SelectionCode, "109") > 0 Then
                            ' Cope if its employee
                            ' Always set pay frequency for Null Pay Details
                            If blnEmployee Then
                                SetPayFrequency(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
                            ElseIf blnGroup Then
                                ' The group node's Tag is split into up to three level field/value
                                ' pairs, which are stored in global data and then passed on to
                                ' work out a single pay frequency for that group.
                                blnTemp = ExtractLevelsFromTag(tvwCompany.SelectedNode.Tag, ingLevel1Field, ingLevel1Value, ingLevel2Field, ingLevel2Value, ingLevel3Field, ingLevel3Value)
                                gobjGlobalData.WhereLevel1Field = ingLevel1Field
                                gobjGlobalData.WhereLevel1Value = ingLevel1Value
                                gobjGlobalData.WhereLevel2Field = ingLevel2Field
                                gobjGlobalData.WhereLevel2Value = ingLevel2Value
                                gobjGlobalData.WhereLevel3Field = ingLevel3Field
                                gobjGlobalData.WhereLevel3Value = ingLevel3Value
                                
                                lngReturn = ReturnLevelPayFrequency(gobjGlobalData.WhereLevel1Field, _
                                   gobjGlobalData.WhereLevel1Value, _
                                   gobjGlobalData.WhereLevel2Field, _
                                   gobjGlobalData.WhereLevel2Value, _
                                   gobjGlobalData.WhereLevel3Field, _
                                   gobjGlobalData.WhereLevel3Value, _
                                   CInt(gobjGlobalData.CurrentCompany.PKCompany), _
                                   CInt(gobjGlobalData.CurrentCompany.FKSection), lngLevelPayFreq)
                                ' lngLevelPayFreq starts at 0, so if ReturnLevelPayFrequency
                                ' leaves it unchanged, 0 is what gets applied.
                                SetPayFrequency(lngLevelPayFreq)
                            Else
                                ' A company node, or a node that matched no prefix, uses the
                                ' company's pay frequency text. That text is mapped to a lookup
                                ' key by comparing it with each lookup description.
                                strFreq = gobjVELRERIX.TorteTecSelectCompanyModePayFreq(gobjGlobalData.CurrentCompany.PKCompany)
                                
                                'Set the Selection pay freq
                                objLUPayFreq = New clsLUPayFrequencys
                                If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecField, objLUPayFreq, False, False) Then
                                    
                                    
                                    ' Every matching lookup row calls SetPayFrequency, so the last
                                    ' match wins; if nothing matches, no frequency is set here.
                                    For intIndex = 1 To objLUPayFreq.Count
                                        If strFreq = objLUPayFreq.Item(intIndex).PayFrequency Then
                                            SetPayFrequency(objLUPayFreq.Item(intIndex).PKLUPayFrequency)
                                        End If
                                    Next intIndex
                                    
                                End If
                                
                            End If
                        End If
                        
                End Select
                
            End If
            
        End If
        
        
        
        ' This second selection on ReportId runs after the pay frequency logic for every source,
        ' so its settings override anything set above. Report 64 appears in both selections and
        ' receives both sets of defaults.
        Select Case gObjReportValues.ReportId
                
            Case 79, 84, 85, 88
                cboStart.Text = 1
                
            Case 15, 35, 38, 39, 54, 83, 92, 93, 107, 123, 134, 135, 159, 167
                optPayslip.Checked = True
                PopulatePayslipAuditFrame()
                
            Case 13, 41
                
                optAudit.Checked = True
                PopulatePayslipAuditFrame()
                
            Case 65
                ' Index 0 of each range combo is treated as the full range, so these six lines
                ' leave no division, department or location filter.
                cboGroupbylvl1.SelectedIndex = 1
                
                cboDivFrom.SelectedIndex = 0
                cboDivTo.SelectedIndex = 0
                cboDeptFrom.SelectedIndex = 0
                cboDeptTo.SelectedIndex = 0
                cboLocFrom.SelectedIndex = 0
                cboLocTo.SelectedIndex = 0
                
            Case 64
                
                'Reset combos to All
                cboDivFrom.SelectedIndex = 0
                cboDivTo.SelectedIndex = 0
                cboDeptFrom.SelectedIndex = 0
                cboDeptTo.SelectedIndex = 0
                cboLocFrom.SelectedIndex = 0
                cboLocTo.SelectedIndex = 0
                
                ' See if suppress superseded P11's is set in Company Parameters
            Case 10, 11, 12
                                  
                If gobjGlobalData.CurrentCompany.SupressSupercededP11 = True Then
                    chkSuperceded(ControlIndex).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkSuperceded(ControlIndex).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                
                'Check the remaining Payfrequencies by default
            Case 32, 78
                ' CheckState 1 is the Checked enum value.
                chkAllPayFreq(ControlIndex).CheckState = 1
                
                'Average Hours Period
            Case 72
                ' The company's averaging period picks an option: 12 selects index 3, 17 index 0,
                ' 26 index 1 and 52 index 2. Any other value, including 0, falls back to index 0.
                If gobjGlobalData.CurrentCompany.AverageHoursPeriod = 12 Then
                    optAverageHours(3).Checked = True
                ElseIf gobjGlobalData.CurrentCompany.AverageHoursPeriod = 17 Then
                    optAverageHours(0).Checked = True
                ElseIf gobjGlobalData.CurrentCompany.AverageHoursPeriod = 26 Then
                    optAverageHours(1).Checked = True
                ElseIf gobjGlobalData.CurrentCompany.AverageHoursPeriod = 52 Then
                    optAverageHours(2).Checked = True
                Else
                    optAverageHours(0).Checked = True
                End If
                
            Case 14, 98
                chkSuperceded(ControlIndex).CheckState = 1
                
            Case 99
                fraJoinDate.Visible = True
                
                'Enable Submission status
            Case 115, 116, 117, 165, 169
                ' Only multi-company runs get a fixed starting join date; option 4 is then shown
                ' with a new caption so it can be chosen as a status.
                If gObjReportValues.MultiCompany = True Then
                    mecJoinFrom.Text = FormatString("06/04/2017", "dd/MM/yyyy")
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
                'Fault 3808 Set to font size 10 if Nothing or less than 0
                If IsDBNull(gobjGlobalData.CurrentCompany.FontSize) Then
                    gobjGlobalData.CurrentCompany.FontSize = 10
                End If
                If gobjGlobalData.CurrentCompany.FontSize < 0 Then
                    gobjGlobalData.CurrentCompany.FontSize = 10
                End If
                cboFontSize.Text = gobjGlobalData.CurrentCompany.FontSize
            Case 49
                'Fault 5021 - Some reports do not adjust for reduced pay
                cboFontSize.Text = 9
                ' Report 49 defaults to size 9 and drops to 6 only when the company size is
                ' exactly 6.
                If gobjGlobalData.CurrentCompany.FontSize = 6 Then
                    cboFontSize.Text = 6
                End If
            Case 142
                ' Prepare Update Emp Codes
                cboNiCodeLetter.SelectedIndex = 0
            Case 143
                txtPayExceptionAmount.Text = "0.00"
            Case 141
                txtPayAmount.Text = "0.00"
            Case 161, 162, 172, 91, 203
                chkIncLeavers(0).Checked = False
                chkIncLeavers(1).Checked = False
        End Select
        
        ' Fault 3799 include Pay2-Pay3 adjustments when printing quarterly tax reports
        If gObjReportValues.QuarterlyTaxReportFirst And gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly Then
            If CDbl(cboEnd.Text) = 3 Then
                cboStart.Text = CStr(1)
            End If
            If CDbl(cboEnd.Text) = 6 Then
                cboStart.Text = CStr(4)
            End If
            If CDbl(cboEnd.Text) = 9 Then
                cboStart.Text = CStr(7)
            End If
            If CDbl(cboEnd.Text) = 12 Then
                cboStart.Text = CStr(10)
            End If
            ' strTempPayFreq starts empty and is shown as the due date afterwards, so any value
            ' must come back from ReturnDueDate.
            ReturnDueDate(strTempPayFreq, cboStart.Text, cboEnd.Text, gobjGlobalData.CurrentCompany.PayDirect)
            mecDueDate.Text = strTempPayFreq
        End If
        'End Fault 3799
        
        'Fault 9556
        If gobjGlobalData.CurrentConfiguration.UseSystemDate = True And _
           (gObjReportValues.ReportId = 15 Or _
           gObjReportValues.ReportId = 24 Or _
           gObjReportValues.ReportId = 27) Then

            ' This setting applies only to reports 15, 24 and 27; the date is formatted day first.
            mecSelectionDate.Text = FormatString(CStr(dtToday), "dd/MM/yyyy")
            
        End If
        'End fault 9556
        
        'If form is called for the following reports, set folder name to destinationfolder.
        '   Any other file extension changes are made in PostPrint Event
        If gObjReportValues.HMRCPaymentsExport Then
            'IF THE HMRC Payments Export FOLDER PATH IS SET TO NOTHING IN THE SERVER (i.e. BUREAU) THEN BY DEFAULT, THE FOLDER WILL BE "HMRC Payments Export", UNDER THE TALMEVIK DIR
            If gobjGlobalData.CurrentUser.HMRCExportFolderPath = "" Then
                ' An empty folder path defaults to a subfolder of the application directory, and
                ' the default is saved on the current user object so later reads see it too.
                gobjGlobalData.CurrentUser.HMRCExportFolderPath = My.Application.Info.DirectoryPath & "\HMRC Payments Export"
            End If
            lblDestination.Text = gobjGlobalData.CurrentUser.HMRCExportFolderPath
        End If
        
        Exit Function
        
' SetDefaultValues never assigns its own result, so it returns False even when every step
' succeeds; callers can only see failure through the error raised here. Source is renamed only
' when it equals "NORSAVEL" in any case, and the original number and description are kept.
PROC_ERR: 
        
        ' Error sources equal to "NORSAVEL" in any case are relabelled with this method's name;
        ' the error is then raised again to the caller with its original number and description.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSelection.SetDefaultValues"
            End If
            
            'Raise the original error or translated error to the caller
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	''' <summary>
	''' CheckedChanged fires for the option being unchecked as well as the one being checked, so
	''' only the newly checked option is acted on.
	''' </summary>
	Private Sub optStatus_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optStatus.CheckedChanged
		If eventSender.Checked Then
			Dim index As Short = optStatus.GetIndex(eventSender)
			
			
			On Error GoTo PROC_ERR
			
			' Options 3 and 4 enable the join-from date and options 0 to 2 disable it; any other
			' index leaves it as it is.
			Select Case index
				Case 3, 4 'Start/Left
					mecJoinFrom.Enabled = True
				Case 0, 1, 2 'All (with Start date) / Live
					mecJoinFrom.Enabled = False
			End Select
			
			Exit Sub
			
PROC_ERR: 
			
			With Err()
				' The source is relabelled only when it equals the assembly name exactly, unlike
				' the case-insensitive literal comparison in SetDefaultValues.
				If .Source = My.Application.Info.AssemblyName Then
					.Source = "frmSelection.optStatus_Click"
				End If
				
				'Raise the original error or translated error to the caller
				.Raise(Err.Number, .Source, Err.Description)
				
			End With
		End If
	End Sub
	Private Sub txtPayAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayAmount.Enter
		' Entering the box selects its text, so typing replaces the current amount.
		SelectText(txtPayAmount, 0)
	End Sub
	Private Sub txtPayAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPayAmount.KeyPress
		' ValidDigit returns 0 for a rejected key; the key is then replaced with Chr(0) and marked
		' handled so nothing is inserted.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, True, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub txtPayAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPayAmount.Validating
		' Cancel is read and written back unchanged, so this handler never keeps focus in the box.
		' It only normalises the text: empty becomes "0.00" and anything else is formatted to two
		' decimals.
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtPayAmount.Text = "" Then
			txtPayAmount.Text = "0.00"
		Else 'Format like a Number
			FormatNumber_Renamed(txtPayAmount, 2)
		End If
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub txtPayExceptionAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayExceptionAmount.Enter
		' Works the same way as the pay amount Enter handler, for the exception amount box.
		SelectText(txtPayExceptionAmount, 0)
	End Sub
	Private Sub txtPayExceptionAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPayExceptionAmount.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Uses the same key filter as the pay amount box, with the same arguments.
		KeyAscii = ValidDigit(KeyAscii, True, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub txtPayExceptionAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPayExceptionAmount.Validating
		' Applies the same normalisation as the pay amount box: empty becomes "0.00" and other
		' text gets two decimals.
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtPayExceptionAmount.Text = "" Then
			txtPayExceptionAmount.Text = "0.00"
		Else 'Format like a Number
			FormatNumber_Renamed(txtPayExceptionAmount, 2)
		End If
		eventArgs.Cancel = Cancel
	End Sub
	Public Function PopulatePayslipAuditFrame() As Boolean
		'--------------------------------------------------------------------------------
		' NAME                    :  PopulatePayslipAuditFrame()
		' INPUTS                  :
		' RETURNS                 :  True if success else false
		'--------------------------------------------------------------------------------
		Dim strEmpName As String
		' The main form is read only for its open pay's payslip message.
		Dim objMain As frmMain
		
		On Error GoTo PROC_ERR
		
		With gobjGlobalData
			txtCoName.Text = .CurrentCompany.CompanyName
			
			'If Forenames is blank then a comma and space would be suffixed to the name,
			'so the initials are only added when Forenames is present.
			If .CurrentEmployee.Forenames <> "" Then
				' The name is shown as surname, a comma and the forename initials, for example
				' "Smith, J" when forenames are present.
				strEmpName = .CurrentEmployee.Surname & ", " & GetInitialsFromName(.CurrentEmployee.Forenames)
			Else
				strEmpName = .CurrentEmployee.Surname
			End If
			
			txtStaffNumber.Text = .CurrentEmployee.StaffNo
			txtEmpName.Text = strEmpName
			' The NI number is split across five boxes: characters 1-2, 3-4, 5-6 and 7-8, then the
			' last character. For example "AB123456C" gives "AB", "12", "34", "56" and "C".
			txtNINo(0).Text = LeftString(.CurrentEmployee.NINumber, 2)
			txtNINo(1).Text = Mid(.CurrentEmployee.NINumber, 3, 2)
			txtNINo(2).Text = Mid(.CurrentEmployee.NINumber, 5, 2)
			txtNINo(3).Text = Mid(.CurrentEmployee.NINumber, 7, 2)
			txtNINo(4).Text = RightString(.CurrentEmployee.NINumber, 1)
			'Fault 9651
			objMain = CType(System.Windows.Forms.Application.OpenForms("frmMain"), frmMain)
			' The payslip message is copied only when the main form has a pay open; otherwise the
			' box keeps its text.
			If Not objMain.Pay Is Nothing Then txtPayslipMsg.Text = objMain.Pay.PayslipMessage
			' End fault 9651
		End With
		
		' True is returned only after every field has been filled; any error is raised to the
		' caller instead of returning False.
		PopulatePayslipAuditFrame = True
		
		Exit Function
		
PROC_ERR: 
		
		With Err()
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "frmSelection.PopulatePayslipAuditFrame"
			End If
			
			'Raise the original error or translated error to the caller
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	''' <summary>
	''' Boxes 0 and 4 hold the NI number's letters and accept only letters; boxes 1 to 3 accept only
	''' digits. A rejected key is swallowed the same way as in the amount boxes.
	''' </summary>
	Private Sub txtNINo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNINo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim index As Short = txtNINo.GetIndex(eventSender)
		
		If index = 0 Or index = 4 Then
			KeyAscii = ValidAlpha(KeyAscii, True, False)
		Else
			KeyAscii = ValidDigit(KeyAscii, False, False)
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub txtPayslipMsg_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Selects the whole message when the box is entered, so typing replaces it.
		SelectText(txtPayslipMsg, 0)
	End Sub
End Class
