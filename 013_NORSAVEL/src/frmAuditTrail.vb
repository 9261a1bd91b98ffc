' Dialog that collects a company, a date range and print options for an audit trail report, and
' lets supervisors delete audit records in that range. Loading runs Initialise, which stores a
' report selection code in gObjReportValues and then fills the controls and applies visibility and
' permission rules. On Print, the comma-separated selection code is walked one code at a time.
' Each code copies one group of control values into the shared gObjReportValues, and then the form
' is hidden. Close and the window close box both set Cancelled and hide the form. Many methods
' share one error pattern: an error is relabelled with the method name and raised again, while the
' Close and Load handlers display the error instead.
Option Strict Off
Option Explicit On

Imports VELRERIX

Friend Class frmAuditTrail
	Inherits System.Windows.Forms.Form


	Const mstr_MODULE_NAME As String = "frmAudit"

	''' <summary>
	''' Both close paths set this True. Print hides the form without touching it, so after printing
	''' it keeps whatever value it had before.
	''' </summary>
	Private mblnCancelled As Boolean
	Private mlngControlIndex As Integer
	''' <summary>
	''' This must be set before the form loads to take effect, because EnableControls reads it only
	''' once, from Load through Initialise.
	''' </summary>
	Private mblnPDVRecords As Boolean

    Public Property PDVRecords() As Boolean
        Get
            PDVRecords = mblnPDVRecords
        End Get
        Set(ByVal Value As Boolean)
            mblnPDVRecords = Value
        End Set
    End Property

	
	Public Property ControlIndex() As Integer
		Get
			ControlIndex = mlngControlIndex
		End Get
		Set(ByVal Value As Integer)
			mlngControlIndex = Value
		End Set
	End Property
	
	Public Property Cancelled() As Boolean
		Get
			Cancelled = mblnCancelled
		End Get
		Set(ByVal Value As Boolean)
			mblnCancelled = Value
		End Set
	End Property
	
	
	''' <summary>
	''' The PDV check and the supervisor check are independent. In PDV mode the delete button is
	''' hidden, but it can still be enabled for a supervisor.
	''' </summary>
	Private Sub EnableControls()
		'<EhHeader>
		On Error GoTo EnableControls_Err
		'</EhHeader>
		If PDVRecords Then
			lblCompany.Visible = False
			cboCompany.Visible = False
			_chkExport_0.Visible = False
			chkProcessing.Visible = False
			fraFontSize.Visible = False
			cboFontSize.Visible = False
			cmdDelete.Visible = False
			grpPDVViewer.Visible = True
		End If
		If gobjGlobalData.CurrentUser.Supervisor Then
			cmdDelete.Enabled = True
		Else
			cmdDelete.Enabled = False
		End If
		
		'<EhFooter>
		Exit Sub
		
EnableControls_Err: 
		' An error whose Source is NORSAVEL, in any letter case, is relabelled with this method's
		' name before it is raised again. Errors from any other source pass through unchanged.
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmAudit.EnableControls"
			.Raise(.Number, .Source, .Description)
		End With
		'</EhFooter>
	End Sub
	
    Private Function Initialise() As Boolean
        '<EhHeader>
        On Error GoTo Initialise_Err
        '</EhHeader>

        DisplayFormIcon(Me)

        ' The selection code has to be stored before Print is used, because PrepareReportValues
        ' reads it back from gObjReportValues to decide which control groups to copy.
        gObjReportValues.SelectionCode = BuildReportSelectionCode()

        ControlIndex = 0

        PopulateForm()
        EnableControls()

        '<EhFooter>
        Exit Function

Initialise_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAudit.Initialise"
            .Raise(.Number, .Source, .Description)
        End With
        '</EhFooter>
    End Function
	
	Private Sub PopulateForm()
        '<EhHeader>
        On Error GoTo PopulateForm_Err
        '</EhHeader>
        Dim rstData As ADODB.Recordset

        DisplayFormIcon(Me)

        rstData = New ADODB.Recordset
        PopulateCompanyComboFaster(cboCompany, rstData)

        ' The mask is removed before the text is cleared and then put back, so the box shows only
        ' the empty mask. ValidateFormControls and ValidateControl treat a box equal to
        ' DateEmpty() as unset.
        txtFromDate.Mask = ""
        txtFromDate.Text = ""
        txtFromDate.Mask = DateMask()

        txtToDate.Mask = ""
        txtToDate.Text = ""
        txtToDate.Mask = DateMask()

        ' The progress bar sits along the bottom of the form and stays hidden until
        ' cmdDelete_Click shows it for a delete run.
        prgBar.Dock = DockStyle.Bottom

        prgBar.Visible = False

        ' Only sizes 6 and 10 are offered, with 10 preselected. Code 15 in PopRptValByCode
        ' converts the chosen text with CInt.
        cboFontSize.Items.Add(CStr(6))
        cboFontSize.Items.Add(CStr(10))
        cboFontSize.Text = 10

        '<EhFooter>
        Exit Sub

PopulateForm_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAudit.PopulateForm"
            .Raise(.Number, .Source, .Description)
        End With
        '</EhFooter>
    End Sub

    ''' <summary>
    ''' Fills a company combo with DataItem entries, each holding the company key as text plus the
    ''' company name. Only companies returned by ReturnCompaniesUserCanView are added.
    ''' </summary>
    Public Sub PopulateCompanyCombo(ByRef rcboCompany As ComboBox)
        Dim pobjCompanies As clsCompanys
        Dim pobjCompany As clsCompany
        Dim lblnUserCanViewCompany As Boolean

        pobjCompanies = New clsCompanys

        '<EhHeader>
        On Error GoTo PopulateCompanyCombo_Err
        '</EhHeader>

        'Screen update
        Dim MouseCursor As Windows.Forms.Cursor
        ' The previous cursor is saved here so it can be restored once loading is done.
        MouseCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        lblnUserCanViewCompany = ReturnCompaniesUserCanView(pobjCompanies)

        With rcboCompany
            ' Existing items are cleared first, so calling this again does not duplicate the
            ' companies.
            .Items.Clear()
            If pobjCompanies.Count > 0 Then
                For Each pobjCompany In pobjCompanies.CollectionObj
                    .Items.Add(New DataItem(CStr(pobjCompany.PKCompany), pobjCompany.CompanyName))
                Next

                If .Items.Count > 0 Then
                    ' When the current company key is -1, the first entry is selected. Otherwise
                    ' the entry whose ID matches the current company key is found with
                    ' GetListIndexFromItemDataCbo.
                    If Not gobjGlobalData.CurrentCompany.PKCompany = -1 Then
                        .SelectedIndex = GetListIndexFromItemDataCbo(rcboCompany, gobjGlobalData.CurrentCompany.PKCompany)
                    Else
                        .SelectedIndex = 0
                    End If
                End If
            End If
        End With

        System.Windows.Forms.Cursor.Current = MouseCursor

        '<EhFooter>
        Exit Sub

PopulateCompanyCombo_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAudit.PopulateCompanyCombo"
            .Raise(.Number, .Source, .Description)
        End With
        '</EhFooter>
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        '<EhHeader>
        On Error GoTo Cmd_Click_Err
        '</EhHeader>

        Cancelled = True

        ' Hiding rather than closing keeps the control values in place for whoever reads them
        ' after the dialog.
        Me.Hide()

        '<EhFooter>
        Exit Sub

Cmd_Click_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAudit.cmdClose_Click"
            DisplayErrorMessage(Err)
        End With
        '</EhFooter>
    End Sub


    ''' <summary>
    ''' After confirmation, deletes the audit records of the selected company whose DateChanged
    ''' falls inside the entered range, with both ends included. Every audit record of the company
    ''' is fetched and then filtered here, so the progress bar counts records examined, not records
    ''' deleted.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim blnDeleted As Boolean
        Dim lobjAudits As clsAudits
        Dim lobjAudit As clsAudit
        Dim blnOK As Boolean
        Dim strMsgText As String
        Dim strDelName As String
        Dim objCompany As DataItem
        Dim blnSuccess As Boolean
        Dim pintCounter As Integer

        strDelName = ""

        strMsgText = "Are you sure you want to delete these Audit Trail records ?"

        If MsgBox(strMsgText, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            'go ahead and delete
            If ValidateFormControls Then

                'Create the audit instance
                blnDeleted = False
                lobjAudits = New clsAudits
                objCompany = cboCompany.Items.Item(cboCompany.SelectedIndex)
                ' Loads every Audit entity whose Company key matches the ID of the selected
                ' DataItem.
                blnSuccess = gobjVELRERIX.TorteTecSelectEntityByFK("Audit", "Company", CInt(objCompany.ID), lobjAudits, "")

                If lobjAudits.Count > 0 Then

                    With prgBar
                        .Minimum = 0
                        .Maximum = lobjAudits.Count
                        .Visible = True
                        .Value = .Minimum
                    End With

                    For Each lobjAudit In lobjAudits.CollectionObj
                        pintCounter = pintCounter + 1
                        prgBar.Value = pintCounter

                        ' Both bounds are inclusive, so a record changed exactly on the From date
                        ' or the To date qualifies. Records outside the range are skipped but
                        ' still advance the progress bar.
                        If lobjAudit.DateChanged >= CDate(txtFromDate.Text) And lobjAudit.DateChanged <= CDate(txtToDate.Text) Then

                            blnOK = gobjVELRERIX.TorteTecDeleteEntity("Audit", lobjAudit)

                            If blnOK Then
                                blnDeleted = True
                            End If
                        End If
                    Next

                    ' Success is reported if at least one delete succeeded. If records exist but
                    ' none fall in the range, or every delete fails, the user sees the same
                    ' warning as for a company with no records.
                    If blnDeleted Then
                        DisplayInformationMessage("Specified records have been deleted")
                    Else
                        DisplayWarningMessage("No audit records exist for the specified criteria")
                    End If

                    ' The bar is hidden and reset to its minimum so the next run starts from
                    ' empty.
                    prgBar.Visible = False
                    prgBar.Value = prgBar.Minimum
                Else
                    DisplayWarningMessage("No audit records exist for the specified criteria")
                End If
            Else
                DisplayWarningMessage("Please select a company and specify a Date range")
            End If
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        Dim strFullName As String

        strFullName = ""

        ' PrintPreview is set True before the values are copied. The form is then hidden with
        ' Cancelled left unchanged, unlike the close paths.
        If ValidateFormControls() Then
            gObjReportValues.PrintPreview = True

            PrepareReportValues()

            'Hide the form
            Me.Hide()
        Else
            DisplayWarningMessage("Please select a company and specify a Date range")
        End If
    End Sub

    ''' <summary>
    ''' Copies control values into gObjReportValues without printing, driven by the selection code
    ''' that Initialise stored.
    ''' </summary>
    Public Function PrepareReportValues(Optional ByVal vblnNoExport As Boolean = False) As Boolean
        Dim strInstruction As String
        Dim strCode As String

        '<EhHeader>
        On Error GoTo PrepareReportValues_Err
        '</EhHeader>
        strInstruction = gObjReportValues.SelectionCode

        'goes through and populates gobjreportvalues without printing
        While Len(strInstruction) <> 0
            ' The loop ends only once strInstruction is empty, so GetNextStr must remove each code
            ' it returns. If the code were "22,15", the company group and then the font size would
            ' be copied.
            strCode = GetNextStr(strInstruction, ",")

            Call PopRptValByCode(strCode)
        End While

        '<EhFooter>
        Exit Function

PrepareReportValues_Err:
        With Err
            ' Unlike most methods here, this Source check compares against the assembly name
            ' exactly, with no case change.
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmAudit.PrepareReportValues"
            .Raise(.Number, .Source, .Description)
        End With
        '</EhFooter>
    End Function

    Private Function PopRptValByCode(ByVal vstrCode As String) As Boolean
        Dim objCompany As DataItem

        '<EhHeader>
        On Error GoTo PopRptValByCode_Err
        '</EhHeader>
        Select Case vstrCode
            ' Code 02 and any code not listed below are accepted and do nothing.
            Case "02" 'PDV Viewer

            ' The company code also carries the date range, as text. The dates reach
            ' gObjReportValues only when 22 is in the selection code.
            Case "22" 'cboCompany
                gObjReportValues.CompanyName = cboCompany.Text

                objCompany = cboCompany.Items.Item(cboCompany.SelectedIndex)

                gObjReportValues.CompanyId = CInt(objCompany.ID)

                gObjReportValues.DateFrom = txtFromDate.Text
                gObjReportValues.DateTo = txtToDate.Text

            Case "15" 'Set Font Size
                gObjReportValues.FontSize = CInt(cboFontSize.Text)

            Case "60" 'Audit Processing
                ' The mapping is reversed: a ticked box stores AuditProcessing False, and an empty
                ' box stores True.
                If chkProcessing.Checked = True Then
                    gObjReportValues.AuditProcessing = False
                Else
                    gObjReportValues.AuditProcessing = True
                End If

            Case "147"
                If radNewPage.Checked = True Then
                    gObjReportValues.NewPagePerCompany = True
                Else
                    gObjReportValues.NewPagePerCompany = False
                End If

                ' The all-companies choice overrides the page choice. Whenever radAllCompanies is
                ' checked, NewPagePerCompany ends False and AllCompaniesNoPageThrow True, whatever
                ' radNewPage says.
                If radAllCompanies.Checked = True Then
                    gObjReportValues.NewPagePerCompany = False
                    gObjReportValues.AllCompaniesNoPageThrow = True
                Else

                    gObjReportValues.AllCompaniesNoPageThrow = False

                End If

            Case Else

        End Select

        '<EhFooter>
        Exit Function

PopRptValByCode_Err:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmAudit.PopRptValByCode"
            .Raise(.Number, .Source, .Description)
        End With
        '</EhFooter>
    End Function

    ''' <summary>
    ''' Returns True only when a company name is shown and neither date box equals DateEmpty(). It
    ''' does not check that the dates are valid or in order; that happens in the Validating
    ''' handlers.
    ''' </summary>
    Private Function ValidateFormControls() As Boolean
        '<EhHeader>
        On Error GoTo Validate_Err
        '</EhHeader>

        'Both company and dates have been selected
        If cboCompany.Text <> "" And (txtFromDate.Text <> DateEmpty()) And (txtToDate.Text <> DateEmpty()) Then
            ValidateFormControls = True
        Else
            ValidateFormControls = False
        End If

        '<EhFooter>
        Exit Function

Validate_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAudit.ValidateFormControls"
            .Raise(.Number, .Source, .Description)
        End With
        '</EhFooter>
    End Function

    Private Sub frmAuditTrail_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Only F1 is handled here; other keys are left alone.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)
    End Sub

    Private Sub frmAuditTrail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '<EhHeader>
        On Error GoTo Form_Load_Err
        '</EhHeader>

        Initialise()

        '<EhFooter>
        Exit Sub

Form_Load_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAudit.Form_Load"
            DisplayErrorMessage(Err)
        End With
        '</EhFooter>
    End Sub

    Private Sub frmAuditTrail_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'do not unload only hide form
        Cancelled = True
        Me.Hide()
    End Sub

    Private Sub txtFromDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFromDate.Enter
        SelectMaskedEditText(txtFromDate, 0)
    End Sub


    Private Sub txtFromDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromDate.GotFocus
        SelectMaskedEditText(txtFromDate, 0)
    End Sub

    Private Sub txtFromDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFromDate.Validating
        ' Keeps any Cancel already requested and adds one when the date fails ValidateControl.
        ' This holds focus in the box until the date is corrected or emptied.
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("txtFromDate") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtToDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtToDate.Enter
        SelectMaskedEditText(txtToDate, 0)
    End Sub


    Private Sub txtToDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToDate.GotFocus
        SelectMaskedEditText(txtToDate, 0)
    End Sub

    Private Sub txtToDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtToDate.Validating
        ' The To date works the same way, except that ValidateControl also rejects a To date
        ' earlier than the From date.
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("txtToDate") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Checks one date box, named by vstrControlName or, when that is empty, by the active control.
    ''' Any other control name, and any date box equal to DateEmpty(), returns True.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        '<EhHeader>
        On Error GoTo ValidateControl_Err
        '</EhHeader>
        Dim strControlName As String
        Dim strValue As String

        ValidateControl = True

        Dim ctlActive As Control = Me.ActiveControl
        If vstrControlName <> "" Then
            strControlName = vstrControlName
        Else
            strControlName = ctlActive.Name
        End If

        Select Case strControlName

            Case "txtFromDate"
                If txtFromDate.Text <> DateEmpty() Then
                    strValue = txtFromDate.Text
                    ' Rebuilds the text as year, month, day for IsDate. This assumes the day is in
                    ' characters 1 to 2, the month in 4 to 5 and the year in the last four. If
                    ' DateSeparator() returns "/", then "31/12/2023" becomes "2023/12/31".
                    strValue = RightString(strValue, 4) & DateSeparator() & Mid(strValue, 4, 2) & DateSeparator() & LeftString(strValue, 2)
                    If Not IsDate(strValue) Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(txtFromDate, 0)
                        ValidateControl = False
                    Else
                        ValidateControl = True
                    End If
                End If

            Case "txtToDate"
                If txtToDate.Text <> DateEmpty() Then
                    strValue = txtToDate.Text
                    strValue = RightString(strValue, 4) & DateSeparator() & Mid(strValue, 4, 2) & DateSeparator() & LeftString(strValue, 2)
                    If Not IsDate(strValue) Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(txtToDate, 0)
                        ValidateControl = False
                    Else
                        Dim intFromDate As Integer
                        Dim intToDate As Integer

                        ' The order check runs only when the To date itself is valid, comparing
                        ' the Julian values from CDate2Julian. A From date later than the To date
                        ' is rejected, while equal dates pass.
                        intFromDate = CDate2Julian(txtFromDate.Text)
                        intToDate = CDate2Julian(txtToDate.Text)

                        If intFromDate > intToDate Then
                            DisplayValidationMessage("To date can not be before from date.")
                            ValidateControl = False
                        Else
                            ValidateControl = True
                        End If
                    End If
                End If
        End Select

        '<EhFooter>
        Exit Function

ValidateControl_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAudit.ValidateControl"
            .Raise(.Number, .Source, .Description)
        End With
        '</EhFooter>
    End Function

    Private Sub cboCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCompany.SelectedIndexChanged

    End Sub

End Class
