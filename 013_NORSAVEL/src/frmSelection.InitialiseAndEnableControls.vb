' Drives the report selection-criteria form. Initialise clears the shared flags, stores the
' report's selection code in the global gObjReportValues and then populates, resizes and hides
' controls, in that order. PopulateForm fills the combo boxes, picks which copy of the indexed
' controls to use (ControlIndex), and then calls EnableControls. EnableControls puts the controls
' into a known baseline, applies the generic enabling for the selection code, and then applies
' per-report overrides. PrepareReportValues walks the same comma-separated selection code to copy
' the chosen values back into gObjReportValues.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmSelection
  Inherits System.Windows.Forms.Form

  Private Function Initialise() As Boolean
    On Error GoTo PROC_ERR

    ' Populated becomes True only after every setup step has finished. If any step raises an
    ' error, it stays False.
    Populated = False
    gObjReportValues.HMRCPaymentsExportPopulatePaidToHMRCAutomatically = False
    DisplayFormIcon(Me)


    ' This must run before PopulateForm, because EnableControls reads SelectionCode to decide
    ' which controls the report uses.
    gObjReportValues.SelectionCode = BuildReportSelectionCode()
    PopulateForm()
    ResizeForm()
    HideControls()
    PDFProWarning()
    Populated = True
PROC_EXIT:
    Exit Function

PROC_ERR:
    ' The same handler appears in every routine. It shows the message, tags the source with this
    ' routine's name only while the source still names this project (compared case-insensitively),
    ' and then re-raises the error to the caller. Because of the tag check, an error from a deeper
    ' routine keeps its original source.
    MsgBox(Err.Description, vbExclamation + vbOKOnly)
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelection.Initialise"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT

  End Function

  Private Sub PopulateForm()

    On Error GoTo PROC_ERR

    Me.Text = "Selection Criteria for " & gObjReportValues.ReportName
    PopulateFixedValueCombos()


    'populate company linked combos
    PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCompanyLinkedEntityEnumDivision, CInt(gobjGlobalData.CurrentCompany.PKCompany), cboDivFrom)
    ' Each From/To pair is filled from the same company-linked list, so both ends of a range offer
    ' identical choices.
    PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCompanyLinkedEntityEnumDivision, CInt(gobjGlobalData.CurrentCompany.PKCompany), cboDivTo)

    PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCompanyLinkedEntityEnumDepartment, CInt(gobjGlobalData.CurrentCompany.PKCompany), cboDeptFrom)
    PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCompanyLinkedEntityEnumDepartment, CInt(gobjGlobalData.CurrentCompany.PKCompany), cboDeptTo)

    PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCompanyLinkedEntityEnumLocation, CInt(gobjGlobalData.CurrentCompany.PKCompany), cboLocFrom)
    PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgCompanyLinkedEntityEnumLocation, CInt(gobjGlobalData.CurrentCompany.PKCompany), cboLocTo)

    ' Only report 142 offers an NI code letter list, and it is rebuilt from the lookup on each
    ' run.
    If gObjReportValues.ReportId = 142 Then
      Dim lobjLUNICodes As New clsLUNICodes
      Dim lobjLUNICode As clsLUNICode
      If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.qgeFldSelAll, lobjLUNICodes, False, False) Then
        cboNiCodeLetter.Items.Clear()
        For Each lobjLUNICode In lobjLUNICodes.CollectionObj
          Dim lblnAdd As Boolean
          ' One NI code entry is always left out of the list, matched by its exact text.
          If lobjLUNICode.NICode <> "c - (COSR) C/out Employer Only Rate" Then
            ' The tax year comes from the first four characters of the main window's tax-year
            ' combo. For example, "2002/03" gives 2002, which is below 2003, so codes beginning
            ' with J or L are skipped. For 2003 or later, every remaining code is added.
            If Val(LeftString(frmMDI.cboTaxYear.Text, 4)) < ("2003") And ((LeftString(lobjLUNICode.NICode, 1) = "J") Or (LeftString(lobjLUNICode.NICode, 1) = "L")) Then
              lblnAdd = False
            Else
              lblnAdd = True
            End If
            If lblnAdd = True Then
              ' Each item carries the lookup's key alongside its display text, so the selection
              ' can be resolved back to a record.
              cboNiCodeLetter.Items.Add(New DataItem(lobjLUNICode.PKLUNICode, lobjLUNICode.NICode))
            End If
          End If
        Next
      End If
    End If

    ' ControlIndex picks which copy of the indexed controls (alignment, test print, superseded,
    ' suppress employee) EnableControls works on: 1 for global or FBI reports, 0 otherwise. It
    ' must be set before EnableControls runs.
    If (gObjReportValues.GlobalReport = True) = True Or gObjReportValues.FBIReport = True Then
      ControlIndex = 1
    Else
      ControlIndex = 0
    End If

    EnableControls()
    ' Defaults are applied only after the controls have been enabled or disabled for this report.
    SetDefaultValues()

PROC_EXIT:
    Exit Sub

PROC_ERR:
    MsgBox(Err.Description, vbExclamation + vbOKOnly)
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelection.str_PROC_NAME"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT

  End Sub

  Private Sub PopulateFixedValueCombos()

    On Error GoTo PROC_ERR

    ' All three group-by levels get the same four entries, and they must be filled before
    ' PopulateGroupbyCboDfltVal sets their text.
    PopulateGroupbyCbo(cboGroupbylvl1)
    PopulateGroupbyCbo(cboGroupbylvl2)
    PopulateGroupbyCbo(cboGroupbylvl3)
    PopulateGroupbyCboDfltVal()

    PopulateFontsize(cboFontSize)
PROC_EXIT:
    Exit Sub

PROC_ERR:
    MsgBox(Err.Description, vbExclamation + vbOKOnly)
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelection.PopulateFixedValueCombos"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT

  End Sub

  Private Sub PopulateFontsize(ByRef cboToPopulate As System.Windows.Forms.ComboBox)

    On Error GoTo PROC_ERR

    ' Report 64 gets only size 8 and report 49 only size 9. Every other report gets both 6 and 10.
    If gObjReportValues.ReportId = 64 Then
      cboToPopulate.Items.Add(CStr(8))
    ElseIf gObjReportValues.ReportId = 49 Then
      cboToPopulate.Items.Add(CStr(9))
    Else
      cboToPopulate.Items.Add(CStr(6))
      cboToPopulate.Items.Add(CStr(10))
    End If
PROC_EXIT:
    Exit Sub

PROC_ERR:
    MsgBox(Err.Description, vbExclamation + vbOKOnly)
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelection.PopulateFontsize"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT

  End Sub

  Private Sub PopulateGroupbyCbo(ByRef cboToPopulate As System.Windows.Forms.ComboBox)
    On Error GoTo PROC_ERR

    cboToPopulate.Items.Add("Company")
    cboToPopulate.Items.Add("Department")
    cboToPopulate.Items.Add("Division")
    cboToPopulate.Items.Add("Location")

PROC_EXIT:
    Exit Sub

PROC_ERR:
    MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelection.PopulateFixedValueCombos"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT

  End Sub

  ''' <summary>
  ''' Sets the displayed text of the group-by combo for level 1, 2 or 3. Any other level number does
  ''' nothing.
  ''' </summary>
  Private Sub SetDefaultGroupByValue(ByRef sGroupByType As String, ByRef lngGroupbyOrder As Integer)

    On Error GoTo PROC_ERR
    Select Case lngGroupbyOrder
      Case 1
        cboGroupbylvl1.Text = sGroupByType
      Case 2
        cboGroupbylvl2.Text = sGroupByType
      Case 3
        cboGroupbylvl3.Text = sGroupByType
    End Select

PROC_EXIT:
    Exit Sub

PROC_ERR:
    MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelection.SetDefaultGroupByValue"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT

  End Sub

  Private Function PrepareReportValues(Optional ByVal vblnNoExport As Boolean = False) As Boolean

    On Error GoTo PROC_ERR

    Dim lstrRemainingCodes As String
    Dim lstrCurrentCode As String
    ' lstrRemainingCodes is a working copy, so SelectionCode itself is left intact. For example,
    ' "01,03" is handled as "01" and then "03", and an empty code skips the loop entirely.
    lstrRemainingCodes = gObjReportValues.SelectionCode

    Do Until Len(lstrRemainingCodes) = 0
      ' The loop ends only when GetNextStr has consumed the whole string, so it relies on
      ' GetNextStr removing the code it returns from lstrRemainingCodes.
      lstrCurrentCode = GetNextStr(lstrRemainingCodes, ",")
      PopRptValByCode(lstrCurrentCode)
    Loop

    ' These reports always read codes 03 and 04, whatever their selection code holds, to match the
    ' 03/04 controls EnableControls forces on them.
    If gObjReportValues.ReportId = 82 Or gObjReportValues.ReportId = 82 Or gObjReportValues.ReportId = 129 Then
      PopRptValByCode("03")
      PopRptValByCode("04")
    End If

PROC_EXIT:
    Exit Function

PROC_ERR:
    MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
    If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "frmSelection.PrepareReportValues"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT

  End Function

  Private Sub EnableControls()

    Dim lblnenable As Boolean
    Const MOVE_HMRC_COMPANY_VARIABLE_TOP As Integer = 10

    On Error GoTo PROC_ERR

    Dim i As Integer
    'set defaults before calling for selection code

    ShowControlColourcbo(cboGroupbylvl1, qgControlTypeEnum.qgControlTypedisplay)
    ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypedisplay)
    ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)
    ShowControlColourcbo(cboFontSize, qgControlTypeEnum.qgControlTypedisplay)
    ShowControlColourcbo(cboEnd, qgControlTypeEnum.qgControlTypedisplay)
    ShowControlColourcbo(cboStart, qgControlTypeEnum.qgControlTypedisplay)

    lblGroupBylvl(0).Enabled = True
    lblGroupBylvl(1).Enabled = False
    lblGroupBylvl(2).Enabled = False


    ' Only the copy chosen by ControlIndex is hidden here; the other copy keeps its current
    ' visibility.
    Me.cmdPrinterAlignment(ControlIndex).Visible = False
    Me.cmdTestPrint(ControlIndex).Visible = False
    Me.chkSuperceded(ControlIndex).Visible = False
    Me.chkSuppressEmp(ControlIndex).Visible = False
    chkExcludeEmails(0).Visible = False
    'hide leaver frames

    fraStatus.Visible = False
    fraJoinDate.Visible = False
    fraCoEmp.Visible = False
    Me.optEmailCo.Checked = True
    Me.optNoEmail.Checked = True
    Me.optEmailCo.Visible = False
    ' The message boxes are cleared so that only reports 175–178 below leave text in them.
    txtP45Msg1.Text = ""
    txtP45Msg2.Text = ""
    txtP45Msg3.Text = ""
    txtP45Msg4.Text = ""
    ' The generic enabling for the selection code runs before the Select Case, so any per-report
    ' setting below overrides it.
    EnableControlsForReport(gObjReportValues.SelectionCode)

    Select Case gObjReportValues.ReportId
      Case 160
        chkIncAlreadyPrinted.Visible = False
      Case 82, 129, 133
        lblnenable = False
        ' Pay-frequency option 4 is forced on. The code "03" controls are then disabled and the
        ' code "04" controls enabled.
        optPayFrequency(4).Checked = True
        EnableControlsByCode("03", lblnenable)
        lblnenable = True
        EnableControlsByCode("04", lblnenable)
        chkIncAlreadyPrinted.Visible = False
        If gObjReportValues.ReportId = 133 Then
          Me.cboEnd.Enabled = False
        End If

      Case 24, 49, 61, 64, 67, 70, 80, 95, 101, 102, 103, 104, 105

        cboEnd.Enabled = False

      Case 13, 54, 134, 135
        ' These changes apply only when printing from a calculation. The identity fields become
        ' editable, the date-range combos are locked, and the staff number is limited to the
        ' company's configured length.
        If gObjReportValues.PrintFromCalculation Then
          ShowControlColourTextBox(txtCoName, qgControlTypeEnum.qgControlTypeEdit)
          ShowControlColourTextBox(txtStaffNumber, qgControlTypeEnum.qgControlTypeEdit)
          ShowControlColourTextBox(txtEmpName, qgControlTypeEnum.qgControlTypeEdit)
          Me._lblAuditPayslip_0.Enabled = True
          Me._lblAuditPayslip_1.Enabled = True
          Me._lblAuditPayslip_2.Enabled = True
          Me._lblAuditPayslip_3.Enabled = True
          Me._lblAuditPayslip_4.Enabled = True
          ShowControlColourTextBox(_txtNINo_0, qgControlTypeEnum.qgControlTypeEdit)
          ShowControlColourTextBox(_txtNINo_1, qgControlTypeEnum.qgControlTypeEdit)
          ShowControlColourTextBox(_txtNINo_2, qgControlTypeEnum.qgControlTypeEdit)
          ShowControlColourTextBox(_txtNINo_3, qgControlTypeEnum.qgControlTypeEdit)
          ShowControlColourTextBox(_txtNINo_4, qgControlTypeEnum.qgControlTypeEdit)
          cboEnd.Enabled = False
          cboStart.Enabled = False
          txtStaffNumber.MaxLength = gobjGlobalData.CurrentCompany.StaffNoLength
        End If


      Case 29, 87
        ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)

      Case 65
        ShowControlColourcbo(cboGroupbylvl2, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourcbo(cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)
        cboEnd.Enabled = False
        ShowControlColourcbo(cboDivFrom, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourcbo(cboDivTo, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourcbo(cboDeptFrom, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourcbo(cboDeptTo, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourcbo(cboLocFrom, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourcbo(cboLocTo, qgControlTypeEnum.qgControlTypedisplay)

      ' Suppress-employee stays visible only for report 75, on the copy chosen by ControlIndex.
      Case Is = 75
        chkSuppressEmp(ControlIndex).Visible = True

      Case Is = 15, 35, 38, 39, 83, 107, 123, 159, 167
        Me._lblAuditPayslip_0.Enabled = True
        Me._lblAuditPayslip_1.Enabled = True
        Me._lblAuditPayslip_2.Enabled = True
        Me._lblAuditPayslip_3.Enabled = True
        Me._lblAuditPayslip_4.Enabled = True

      Case Is = 72
        Me.optPayFrequency(4).Enabled = False
        Me.cboStart.Enabled = False

      Case Is = 33, 163

        cboEnd.Enabled = False
      Case Is = 112, 130
        chkIncAlreadyPrinted.Visible = False
      Case Is = 114
        fraPayFrequency.Enabled = False
        optPayFrequency(4).Checked = True
        ' Options 1 to 4 and their frame are disabled so option 4, checked above, cannot be
        ' changed. Option 0 is not touched by this loop.
        For i = 1 To 4
          optPayFrequency(i).Enabled = False
        Next


      Case Is = 115, 116, 117, 165, 169
        ' For multi-company runs, only the start of the join-date range is shown, because the "to"
        ' label and box are hidden.
        If gObjReportValues.MultiCompany Then
          fraJoinDate.Visible = True
          lblDateTo.Visible = False
          MecJoinTo.Visible = False

        End If
        fraStatus.Visible = True
        fraselection.Visible = False
        chkIncAlreadyPrinted.Visible = False
        ' Report 115 reuses the join-date frame, relabelled for a leaving-date selection.
        If gObjReportValues.ReportId = 115 Then
          fraJoinDate.Text = "Leaving Date Selection"
        End If
      Case 119
        fraStatus.Visible = True
        fraselection.Visible = False
        chkIncAlreadyPrinted.Visible = False
      ' The range is inclusive, so it covers reports 152 through 158.
      Case 152 To 158



        fraJoinDate.Visible = True
        fraJoinDate.Text = "Date Received"

      Case Is = 110
        fraStatus.Visible = True
        fraselection.Visible = False
        chkIncAlreadyPrinted.Visible = False

      Case 175


        ' Reports 175 to 177 disable print button 0 and fill the four message boxes with page-size
        ' instructions.
        _cmdPrint_0.Enabled = False
        txtP45Msg1.Text = "This report will Print Preview in A4 paper size. "
        txtP45Msg2.Text = "Select Sage Security Address page size from the page setup icon on the report before printing."
        txtP45Msg3.Text = "This report will Print Preview in A4 paper size. "
        txtP45Msg4.Text = "Select Sage Security Address page size from the page setup icon on the report before printing."
      Case 176
        _cmdPrint_0.Enabled = False
        txtP45Msg1.Text = "This report will Print Preview in A4 paper size. "
        txtP45Msg2.Text = "Select Sage Security page size from the page setup icon on the report before printing."
        txtP45Msg3.Text = "This report will Print Preview in A4 paper size. "
        txtP45Msg4.Text = "Select Sage Security page size from the page setup icon on the report before printing."
      Case 177
        _cmdPrint_0.Enabled = False
        txtP45Msg1.Text = "This report will Print Preview in A4 paper size. "
        txtP45Msg2.Text = "Select Security Payslip page size from the page setup icon on the report before printing."
        txtP45Msg3.Text = "This report will Print Preview in A4 paper size. "
        txtP45Msg4.Text = "Select Security Payslip page size from the page setup icon on the report before printing."
      Case 78
        ' The two notes appear only for the global version of report 78.
        If gObjReportValues.GlobalReport Then
          txtP45Msg3.Text = "Please ensure the P32 HMRC Remittance Advice has been run for all pay periods for the tax year for each company selected."
          txtP45Msg4.Text = "The figures for this report are obtained from the EOY Totals created by the P32 report."
        End If
    End Select
    ' The section, description and section label are shown only in bureau or specialist mode.
    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
      Me.cboSection.Visible = True
      Me.txtDescription.Visible = True
      Me.lblSection.Visible = True
    Else
      Me.cboSection.Visible = False
      Me.txtDescription.Visible = False
      Me.lblSection.Visible = False
    End If

    ' For the payments export, the preview button becomes "Export" and the print, export,
    ' printer-setup and submission checkboxes are hidden. The file-location group and the
    ' auto-populate option are shown instead.
    If gObjReportValues.HMRCPaymentsExport Then
      _cmdPrint_1.Visible = False
      _cmdPrintPreview_1.Text = "Export"
      _chkExport_1.Visible = False
      chkCreateRTIEPSAfterP32Report.Visible = False
      _cmdPrinterSetup_1.Visible = False

      chkCreateRTIFPSGlobalPayslip.Visible = False

      grpFileLocation.Visible = True
      chkPopulatePaidToHMRCAutomatically.Visible = True

      ' The move is relative to the current position, so each run of this block shifts the section
      ' controls up another 10 pixels.
      lblSection.Location = New System.Drawing.Point(lblSection.Location.X, lblSection.Location.Y - MOVE_HMRC_COMPANY_VARIABLE_TOP)
      cboSection.Location = New System.Drawing.Point(cboSection.Location.X, cboSection.Location.Y - MOVE_HMRC_COMPANY_VARIABLE_TOP)
      txtDescription.Location = New System.Drawing.Point(txtDescription.Location.X, txtDescription.Location.Y - MOVE_HMRC_COMPANY_VARIABLE_TOP)

      ' The auto-populate checkbox takes the place of alignment button 1.
      chkPopulatePaidToHMRCAutomatically.Location = Me._cmdPrinterAlignment_1.Location
    Else
      chkPopulatePaidToHMRCAutomatically.Visible = False
    End If

PROC_EXIT:
    Exit Sub

PROC_ERR:
    MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
    If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelection.EnableControls"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT

  End Sub

  ''' <summary>
  ''' Only Department, Division and Location are recognised, and each always sets its own fixed
  ''' level (1, 2 and 3 respectively), whatever lngGroupbyOrder holds. "Company" or any other text
  ''' leaves the globals unchanged.
  ''' </summary>
  Public Function SetGroupbyValues(ByRef sGroupByType As String, ByRef lngGroupbyOrder As Integer) As Boolean

    On Error GoTo PROC_ERR

    Select Case sGroupByType
      Case "Department"
        gObjReportValues.GroupByLvl1 = "Department"
      Case "Division"
        gObjReportValues.GroupByLvl2 = "Division"
      Case "Location"
        gObjReportValues.GroupByLvl3 = "Location"
    End Select

PROC_EXIT:
    Exit Function

PROC_ERR:
    MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
    If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "frmSelection.SetGroupbyValues"
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT

  End Function

  Private Sub PopulateGroupbyCboDfltVal()

    ' "Company" is the first entry that PopulateGroupbyCbo adds, so all three levels start on an
    ' item that exists in their list.
    SetDefaultGroupByValue("Company", 1)
    SetDefaultGroupByValue("Company", 2)
    SetDefaultGroupByValue("Company", 3)

  End Sub

End Class
