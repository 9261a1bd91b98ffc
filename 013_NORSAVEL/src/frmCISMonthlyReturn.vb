' Drives a Windows form that prepares a monthly CIS return for one company at a time. It lists the
' companies the user may view and shows the selected company's subcontractor payments for a chosen
' tax month. It keeps a stored declaration record in step with five check boxes, and hands off to
' XML building, transmission, scheduling or printing. Initialise runs once on load with Populated
' false, so selection and check-box events raised while the lists fill do no work; after it sets
' Populated true, changing the company or month calls PopulateCurrentCompany to reload. Every
' output action first saves the declaration through SaveCISDeclarations, and the build paths also
' need PrepareXML and AbortCheckCIS to return True. Shared state lives in fields such as
' mlngCurrentCompany and in gobjGlobalData, which this form both reads and writes: test flags,
' target address, current tax month, query filter and per-subcontractor totals.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VELRERIX

Partial Friend Class frmCISMonthlyReturn
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Prefix written into Err.Source when an error whose source is NORSAVEL passes through a
	''' handler here; each handler appends its own routine name, so the message names where it
	''' passed.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "frmFBIP451"
	''' <summary>
	''' False while Initialise fills the form and true afterwards; Dirty and the company, month and
	''' section handlers do nothing until it is true.
	''' </summary>
	Private mblnPopulated As Boolean
	Private mlngModificationMode As Integer
	''' <summary>
	''' Companies the user may view, reloaded by each PopulateCompanyList call; lstCompany holds
	''' only those that pass the filters there.
	''' </summary>
	Private mcolCompanys As clsCompanys
	''' <summary>
	''' Loop variable of PopulateCompanyList, reset afterwards to the first company in mcolCompanys.
	''' </summary>
	Private mobjCompany As clsCompany
	''' <summary>
	''' Primary key of the company whose return is on screen. It is set from lstCompany by the
	''' selection handlers, Transmit and ScheduleSubmission, and read by the save, build and print
	''' paths.
	''' </summary>
	Private mlngCurrentCompany As Integer
	Private mblnValidationPassed As Boolean
	Private mstrCompany As String
	Private mlngP45Type As modEnums.qgFBIType
	''' <summary>
	''' Sections loaded by PopulateSections as the source of cboSection.
	''' </summary>
	Private mcolSections As clsSections
	''' <summary>
	''' Unsaved-changes flag behind Dirty; EnableControls enables cmdSave from it and
	''' SaveCISDeclarations clears it.
	''' </summary>
	Private mblnDirty As Boolean

	Public Property Dirty() As Boolean
		Get

			Dirty = mblnDirty

		End Get
		Set(ByVal Value As Boolean)
			On Error GoTo ErrLabel

			' Changes are ignored until Populated is true, so check boxes set while Initialise
			' runs leave the form clean. Once populated, every set also refreshes the buttons,
			' which is how cmdSave follows this flag.
			If Populated Then
				mblnDirty = Value
				Me.EnableControls()
			End If

			Exit Property

ErrLabel: 
			' Error pattern used throughout: an error whose source is NORSAVEL gets this form's
			' prefix and routine name, then is raised again to the caller. Event handlers instead
			' show it with DisplayErrorMessage, which ends the chain.
			If UCase(Err.Source) = "NORSAVEL" Then
				Err.Source = mstr_MODULE_NAME & ".Dirty (Property Let)"
			End If

			Err.Raise(Err.Number, Err.Source, Err.Description)

		End Set
	End Property

	Public Property P45Type() As modEnums.qgFBIType
		Get
			P45Type = mlngP45Type
		End Get
		Set(ByVal Value As modEnums.qgFBIType)
			mlngP45Type = Value
		End Set
	End Property

	Public Property ValidationPassed() As Boolean
		Get

			ValidationPassed = mblnValidationPassed

		End Get
		Set(ByVal Value As Boolean)

			mblnValidationPassed = Value

		End Set
	End Property

	Public Property ModificationMode() As modEnums.qgModificationModeEnum
		Get

			ModificationMode = mlngModificationMode

		End Get
		Set(ByVal Value As modEnums.qgModificationModeEnum)

			mlngModificationMode = Value

		End Set
	End Property

	Public Property Populated() As Boolean
		Get

			Populated = mblnPopulated

		End Get
		Set(ByVal Value As Boolean)

			mblnPopulated = Value

		End Set
	End Property

	''' <summary>
	''' Checks a masked date box and returns False, after a message and reselecting its text, when
	''' the focused control's text does not form a date; any other control name passes. The text is
	''' read by position: two day digits, two month digits from character 4 and a four-digit year at
	''' the end, rebuilt year first. Example: 25/12/2023 becomes 2023, 12 and 25 joined by
	''' DateSeparator before IsDate tests it.
	''' </summary>
	Private Function ValidateControl(Optional ByVal vstrControlName = "") As Boolean
		On Error GoTo ErrLabel
		'
		'Parameters
		' Byval vstrControlName = Name of the control to validate.  If not set then validate the active control
		'
		Dim strControl As String
		Dim ctlControl As System.Windows.Forms.Control
		Dim strValue As String
		Dim strTemp As String

		ValidateControl = True

		ctlControl = Me.ActiveControl
		
		If vstrControlName <> "" Then
			strControl = vstrControlName
		Else
			strControl = ctlControl.Name
		End If
		
		Select Case strControl
			Case "mecFromDate", "mecToDate"
				' A box still showing DateEmpty counts as blank and is not checked.
				If ctlControl.Text <> DateEmpty Then
					strValue = ctlControl.Text
					strTemp = RightString(strValue, 4) & DateSeparator & Mid(strValue, 4, 2) & DateSeparator & LeftString(strValue, 2)
					
					If IsDate(strTemp) = False Then
						DisplayValidationMessage("Invalid Date")
						SelectMaskedEditText(ctlControl, 0)
						ValidateControl = False
					Else
					End If
				End If
		End Select

		Exit Function

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".ValidateControl"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Reloads the selected company for the newly chosen month. PopulateCurrentCompany is called
	''' with True so it takes the month from this combo instead of working it out from pay data;
	''' before Populated is true only the company ID is recorded and the buttons refreshed.
	''' </summary>
	Private Sub cboMonthEnding_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMonthEnding.SelectedIndexChanged
		On Error GoTo ErrLabel

		Dim objDataItem As DataItem
		Dim crsOriginal As System.Windows.Forms.Cursor

		'Set Cursor
		crsOriginal = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		' The company comes from lstCompany, so this relies on a company being selected there.
		objDataItem = CType(lstCompany.Items.Item(lstCompany.SelectedIndex), DataItem)
		mlngCurrentCompany = objDataItem.ID
		
		If Populated Then
			PopulateCurrentCompany(mlngCurrentCompany, True)
			cmdBuildXML.Enabled = True
		End If
		Me.EnableControls()

		'UPGRADE_WARNING: Couldn't resolve default property of object crsOriginal. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		System.Windows.Forms.Cursor.Current = crsOriginal

		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".cboMonthEnding_Click"
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Switching section changes which companies are listed. The description box is filled and the
	''' section made current, then the company list is rebuilt; that rebuild selects its first entry
	''' and so reloads that company through lstCompany_SelectedIndexChanged.
	''' </summary>
	Private Sub cboSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.SelectedIndexChanged
		On Error GoTo ErrLabel

		Dim objDataItem As DataItem
		Dim fnrReturn As Boolean
		Dim strDescription As String

		strDescription = ""

		If Populated Then

			objDataItem = CType(cboSection.Items.Item(cboSection.SelectedIndex), DataItem)
			fnrReturn = SetSectionDescription((objDataItem.ID), strDescription)
			txtDescription.Text = strDescription
			fnrReturn = SetNewCurrentSection((objDataItem.ID))
			Call PopulateCompanyList()

		End If

		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".cboSection_Click"
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' All five declaration check boxes mark the form dirty; through the Dirty setter this only
	''' counts once Populated is true.
	''' </summary>
	Private Sub chkEmpStatus_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmpStatus.CheckStateChanged
		Me.Dirty = True
	End Sub

	''' <summary>
	''' Besides marking the form dirty, keeps gobjGlobalData.Inactivity equal to the tick; the
	''' stored indicator is written only when the declaration is saved.
	''' </summary>
	Private Sub chkInactivity_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkInactivity.CheckStateChanged

		Me.Dirty = True
		If chkInactivity.CheckState = System.Windows.Forms.CheckState.Checked Then
			gobjGlobalData.Inactivity = True
		Else
			gobjGlobalData.Inactivity = False
		End If

	End Sub

	''' <summary>
	''' Keeps gobjGlobalData.InfoCorrect equal to the tick, as chkInactivity does for its own flag.
	''' </summary>
	Private Sub chkInfoCorrect_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkInfoCorrect.CheckStateChanged
		Me.Dirty = True

		If chkInfoCorrect.CheckState = System.Windows.Forms.CheckState.Checked Then
			gobjGlobalData.InfoCorrect = True
		Else
			gobjGlobalData.InfoCorrect = False
		End If
	End Sub

	Private Sub chkNilReturn_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNilReturn.CheckStateChanged
		Me.Dirty = True
	End Sub

	Private Sub chkVerification_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkVerification.CheckStateChanged
		Me.Dirty = True
	End Sub

	''' <summary>
	''' Builds the XML for the selected company and month without sending it. The steps run in order
	''' and any failure stops the chain. A month must be chosen, and a return still pending for that
	''' month offers a status query instead. PrepareXML or AbortCheckCIS returning False closes the
	''' form, and a failed save stops quietly. Only a True result from BuildCISXMLFile leads to the
	''' closing message.
	''' </summary>
	Private Sub cmdBuildXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBuildXML.Click
		Dim xdocGovTalk As MSXML2.DOMDocument30
		Dim objGT As clsGovTalkData
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim blnReturn As Boolean
		Dim colCompanys As clsCompanys
		Dim colEOYTotals As clsEoytotals
		Dim objDataItem As DataItem
		Dim lngModMode As modEnums.qgAction
		Dim lngMBResp As Integer
		Dim frmLogon As frmFBILogon
		Dim fFBI As frmFBILogon
		
		objGT = Nothing
		Dim strMsgText As String
		strMsgText = ""
		
		' SelectedIndex -1 means no month is chosen; the months are the strings 1 to 12 added by
		' PopulateForm.
		If cboMonthEnding.SelectedIndex = -1 Then
			Call DisplayWarningMessage("The month for the return must be selected")
			Exit Sub
		End If
		'TEST IF RETURN HAS PREVIOSULY BEEN SUBMITTED AND IF SO IF IT RECEIVED A RESPONSE
		colEOYTotals = New clsEoytotals
		' The EOY totals are read for the current company only; when none exist, or the month text
		' is not numeric, the build goes ahead without a status check.
		If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", mlngCurrentCompany, colEOYTotals) Then
			
			'UPGRADE_WARNING: Couldn't resolve default property of object colEOYTotals(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If IsNumericNet(cboMonthEnding.Text) Then
				' The EOY totals are indexed by the month number itself, so month 3 reads the
				' third item. Status P stops the build: the user either opens the logon form in
				' query mode or simply returns.
				If colEOYTotals.Item(CInt(cboMonthEnding.Text)).CISMRStatus = "P" Then
					lngMBResp = MsgBox("CIS Monthly Return has already been submitted and is awaiting a response from HMRC." & vbNewLine & vbNewLine & "Do you want to query the submission status now?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
					If lngMBResp = MsgBoxResult.Yes Then
						frmLogon = New frmFBILogon
						With frmLogon
							' Option 9 of the logon form is ticked before it opens in query mode;
							' it is shown modally and this handler then exits.
							.OptFBIType(9).Checked = True
							.QuerySubmissionStatus = True
						End With
						
						fFBI = frmLogon
						
						fFBI.ShowDialog()
						Exit Sub
					Else
						Exit Sub
					End If
				End If
			End If
		End If
		
		' PrepareXML receives the selected company and the count of selected list items; a False
		' result closes the form, as does a False from AbortCheckCIS below.
		objDataItem = lstCompany.Items.Item(lstCompany.SelectedIndex)
		'UPGRADE_WARNING: Couldn't resolve default property of object objDataItem.ID. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If PrepareXML(objDataItem.ID, lstCompany.SelectedItems.Count) = False Then
			Call Me.Close()
		Else
			
			mlngCurrentCompany = objDataItem.ID
			If AbortCheckCIS(mlngCurrentCompany) = False Then
				
				Call Me.Close()
			Else
				' The stored declaration is brought in line with the ticks on screen before
				' BuildCISXMLFile runs; a failed save skips the build and leaves blnReturn False.
				If SaveCISDeclarations(mlngCurrentCompany) = False Then
					
					
				Else
					colCompanys = New clsCompanys
					If gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, colCompanys) Then
						'UPGRADE_WARNING: Couldn't resolve default property of object colCompanys(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						
						If chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
							' TestMessage is Test only when the Test in Live box is ticked, and
							' that box is shown only when a fixed developer folder exists on drive
							' C.
							gobjGlobalData.TestMessage = "Test"
						Else
							gobjGlobalData.TestMessage = "Live"
						End If
						' The company name comes from a fresh read of the company record, not from
						' the list text, which may show a client number instead.
						blnReturn = BuildCISXMLFile(xdocGovTalk, objGT, mlngCurrentCompany, gobjGlobalData.CurrentEmployee.PKEmployee, colCompanys.Item(1).CompanyName, strMsgText, lngModMode)
						If blnReturn = True Then
							
						End If
					End If
				End If
				
			End If
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object blnReturn. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If blnReturn Then
			DisplayValidationMessage("XML built - preview from within the FBI scheduler")
		End If
		
	End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

		Me.Close()

	End Sub

	''' <summary>
	''' Prints the monthly return report for the selected company after saving the declaration;
	''' nothing is printed if the save returns False. Start and end tax period are both the selected
	''' month, so the report covers that single month.
	''' </summary>
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		On Error GoTo ErrLabel

		Dim objReportValues As clsReportValues
		Dim objDataItem As DataItem
		Dim rsReport As Recordset


		If SaveCISDeclarations(mlngCurrentCompany) Then
			objReportValues = New clsReportValues
			With objReportValues
				objDataItem = lstCompany.Items.Item(lstCompany.SelectedIndex)
				.CompanyId = objDataItem.ID
				.TaxPeriodStart = CInt(cboMonthEnding.Text)
				.TaxPeriodEnd = CInt(cboMonthEnding.Text)
				.ReportId = 127
				.PayFrequency = "Monthly"
				'TEST NO PAYMENTS MADE TO SUBCONTRACTORS SHOW NIL RETURN REPORT
				rsReport = New Recordset
				' A fresh recordset is filled for the company; when BuildMonthlyReturnRecordset
				' returns False the report ID changes from 127 to 132.
				If BuildMonthlyReturnRecordset(rsReport, objDataItem.ID) = False Then
					.ReportId = 132
				End If
			End With

			Call InitReport(objReportValues, Nothing)
			objReportValues = Nothing
		End If

		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".cmdPrint_Click"
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Saving clears Dirty and so disables cmdSave again through EnableControls, even when the
	''' write returns False.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		On Error GoTo ErrLabel

		Call SaveCISDeclarations(mlngCurrentCompany)

		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".cmdSave_Click"
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' The Boolean result of ScheduleSubmission is not used here; errors it raises are shown by
	''' this handler.
	''' </summary>
	Private Sub cmdScheduleSubmission_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdScheduleSubmission.Click
		On Error GoTo ErrLabel

		Call ScheduleSubmission()

		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".cmdScheduleSubmission_Click"
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' The two test buttons and the live button differ only in the address stored in
	''' gobjGlobalData.TestWebsite and the flag passed to Transmit, which Transmit copies to
	''' gobjGlobalData.FBITest.
	''' </summary>
	Private Sub cmdTPVS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTPVS.Click
		On Error GoTo ErrLabel

		gobjGlobalData.TestWebsite = "https://www.tpvs.hmrc.gov.uk/EOY/post.slt"
		
		Call Transmit(True)


		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".cmdTPVS_Click"
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Live submission reads its address from gobjGlobalData.RTILiveURL and passes False, so
	''' FBITest is cleared.
	''' </summary>
	Private Sub cmdTransmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTransmit.Click
		On Error GoTo ErrLabel

		gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
		
		Call Transmit(False)


		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".cmdTransmit_Click"
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Second test service; like cmdTPVS it passes True, and both buttons are visible only when the
	''' developer folder exists.
	''' </summary>
	Private Sub cmdVSIPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVSIPS.Click
		On Error GoTo ErrLabel

		gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
		
		Call Transmit(True)


		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".cmdVSIPS_Click"
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub frmCISMonthlyReturn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			ShowHelp(Me)
		End If

	End Sub

	''' <summary>
	''' Errors from Initialise and everything it calls surface here, because those helpers re-raise
	''' instead of displaying.
	''' </summary>
	Private Sub frmCISMonthlyReturn_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrLabel

		Call Initialise()

		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".Form_Load"
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Builds the form in a fixed order: defaults and visibility first, then sections for bureau or
	''' specialist users only, then the company list, then the per-company data. Only after all of
	''' that does it set Populated. Keeping Populated false until the end stops the selection and
	''' check-box handlers from reloading or marking the form dirty while these steps set values.
	''' </summary>
	Private Function Initialise() As Boolean
		On Error GoTo ErrLabel

		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim blnReturn As Boolean
		Dim strDescription As String

		Populated = False
		strDescription = ""

		Call DisplayFormIcon(Me)
		Call SetDefaults()
		Call HideControls()

		If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
			Call PopulateSections()
			If cboSection.Items.Count > 0 Then
				' Selecting the user's current section fires cboSection_SelectedIndexChanged,
				' which does nothing yet because Populated is false; the description is therefore
				' set directly here.
				cboSection.SelectedIndex = GetListIndexFromItemDataCbo(cboSection, CInt(gobjGlobalData.CurrentUser.FKCurrentSection))
				blnReturn = SetSectionDescription(CInt(gobjGlobalData.CurrentUser.FKCurrentSection), strDescription)
				txtDescription.Text = strDescription
			End If
		End If

		' The list must be filled before PopulateForm, which picks and loads a company from it.
		Call PopulateCompanyList()

		Call PopulateForm()

		Call EnableControls()

		Populated = True

		Exit Function

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".Initialise"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Puts the form into its starting state for a CIS monthly return: title, global FBI type, test
	''' box, section and the five declaration ticks. Those ticks matter beyond display. When a
	''' company has no stored declaration, PopulateCurrentCompany inserts one built from whatever
	''' the boxes show. So the first company loaded without a record gets employment status,
	''' verification and information correct true, and nil return and inactivity false.
	''' </summary>
	Public Function SetDefaults()
		Dim fnReturn As Boolean
		Dim strDescription As String
		Dim blnReturn As Boolean


		strDescription = ""

		Me.Text = "Select Monthly Returns"

		' Shared global; ScheduleSubmission passes this value to ReturnFBIFileName.
		gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBICISMonthly

		'Set up a test in live checkbox
		If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
			' The box starts ticked when the developer folder exists, so builds there default to
			' the Test message.
			chkTestInLive.Visible = True
			chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			chkTestInLive.Visible = False
		End If


		' Initialise calls this before PopulateSections, which clears and refills cboSection, so
		' Initialise repeats this selection afterwards.
		If cboSection.Items.Count > 0 Then
			cboSection.SelectedIndex = GetListIndexFromItemDataCbo(cboSection, CInt(gobjGlobalData.CurrentUser.FKCurrentSection))
			blnReturn = SetSectionDescription(CInt(gobjGlobalData.CurrentUser.FKCurrentSection), strDescription)
			txtDescription.Text = strDescription
		End If
		chkNilReturn.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkEmpStatus.CheckState = System.Windows.Forms.CheckState.Checked
		chkVerification.CheckState = System.Windows.Forms.CheckState.Checked
		chkInfoCorrect.CheckState = System.Windows.Forms.CheckState.Checked
		chkInactivity.CheckState = System.Windows.Forms.CheckState.Unchecked

		SetDefaults = fnReturn

	End Function

	''' <summary>
	''' Recomputes button state from the company list, Dirty and the month combo. It runs on every
	''' Dirty change and after every save, so each of those calls refreshes the whole button set.
	''' </summary>
	Private Sub EnableControls()
		On Error GoTo ErrLabel

		If lstCompany.Items.Count = 0 Then
			cmdBuildXML.Enabled = False
			cmdTransmit.Enabled = False
			cmdScheduleSubmission.Enabled = False
			cmdPrint.Enabled = False
		Else
			cmdBuildXML.Enabled = True
			cmdTransmit.Enabled = True
			cmdScheduleSubmission.Enabled = True
			cmdPrint.Enabled = True
		End If

		If Me.Dirty Then
			cmdSave.Enabled = True
		Else
			cmdSave.Enabled = False
		End If

		If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
			cmdTPVS.Visible = True
			cmdVSIPS.Visible = True
		Else
			cmdTPVS.Visible = False
			cmdVSIPS.Visible = False
		End If

		'if no month has been selected then disable the Print button
		If cboMonthEnding.SelectedIndex = -1 Then
			' This check comes last so it overrides the enable above: with companies listed but no
			' month chosen, only Print is off, and the build, transmit and schedule handlers check
			' the month themselves.
			cmdPrint.Enabled = False
		End If
		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".EnableControls"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Sub

	''' <summary>
	''' Cancels leaving the To date box when ValidateControl rejects its text.
	''' </summary>
	Private Sub mecToDate_Validate(ByRef Cancel As Boolean)

		If ValidateControl("mecToDate") = False Then Cancel = True

	End Sub

	''' <summary>
	''' Fills lstCompany with the companies that may make a return. These are the viewable companies
	''' whose extension has ContractorUTR above zero and that have an accounts office reference.
	''' Each entry is a DataItem holding the company PK, so handlers read IDs rather than display
	''' text. Selecting the first entry at the end raises lstCompany_SelectedIndexChanged, which
	''' reloads that company once Populated is true.
	''' </summary>
	Private Sub PopulateCompanyList()
		On Error GoTo ErrLabel

		Dim lngCount As Integer
		Dim blnReturn As Boolean
		
		Dim crsOriginal As System.Windows.Forms.Cursor
		Dim colCompanyExtensions As clsCompanyExtensions
		Dim colSubcontractors As clsEmployeesForCompanys
		Dim intMonth As Integer
		Dim strOpeningQuery As String
		
		'Set Cursor
		crsOriginal = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		strOpeningQuery = ""
		mcolCompanys = New clsCompanys
		
		blnReturn = ReturnCompaniesUserCanView(mcolCompanys)
		
		With lstCompany
			.Items.Clear()
			
			For	Each mobjCompany In mcolCompanys.CollectionObj
				colCompanyExtensions = New clsCompanyExtensions
				' A company with no extension record is skipped.
				If gobjVELRERIX.TorteTecSelectEntityByFK("Companyextension", "Company", CInt(mobjCompany.PKCompany), colCompanyExtensions) Then
					If colCompanyExtensions.Item(1).ContractorUTR > 0 And (Len(mobjCompany.AccountOfficeRef) > 0) Then
						If colCompanyExtensions.Item(1).NextCISDue > 0 Then
							
							' NextCISDue holds the tax month number saved with the inactivity
							' tick. Payroll rows with lngLastPayWM at or below that month
							' are excluded.
							intMonth = CInt(colCompanyExtensions.Item(1).NextCISDue)
							strOpeningQuery = " AND tblEmployee.lngLastPayWM > " & intMonth
						Else
							strOpeningQuery = ""
						End If
						
						colSubcontractors = New clsEmployeesForCompanys
						' The subcontractor query runs with the NextCISDue filter; a company that
						' passed the tests above is listed in either branch, added the same way.
						If gobjVELRERIX.TorteTecSelectSubContractorsForCompany(CInt(mobjCompany.PKCompany), colSubcontractors, strOpeningQuery) > 0 Then
							' The list shows the client number instead of the name when the
							' CompanyClientCode setting is on and the company has one.
							If gobjGlobalData.CompanyClientCode And Len(mobjCompany.ClientNumber) > 0 Then
								.Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.ClientNumber))
							Else
								.Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.CompanyName))
							End If
							lngCount = lngCount + 1
							' Listing stops when the count reaches the user's
							' SelectNumberOfCompanies. The test is equality after each increment,
							' so a setting of 0 never matches, because the count is already 1, and
							' every qualifying company is listed.
							If lngCount = gobjGlobalData.CurrentUser.SelectNumberOfCompanies Then
								Exit For
							End If
						Else
							colSubcontractors = New clsEmployeesForCompanys
							If gobjGlobalData.CompanyClientCode And Len(mobjCompany.ClientNumber) > 0 Then
								.Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.ClientNumber))
							Else
								.Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.CompanyName))
							End If
							lngCount = lngCount + 1
							If lngCount = gobjGlobalData.CurrentUser.SelectNumberOfCompanies Then
								Exit For
							End If
						End If
					End If
				End If
			Next mobjCompany
			
			If .Items.Count > 0 Then
				.SelectedIndex = 0
			End If
			
		End With
		
		' After the loop mobjCompany is left on the last company it visited, so it is reset to the
		' first viewable company; mcolCompanys is read from index 1.
		If mcolCompanys.Count > 0 Then
			mobjCompany = mcolCompanys.Item(1)
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object crsOriginal. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		System.Windows.Forms.Cursor.Current = crsOriginal
		
		Exit Sub
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".PopulateCompanyList"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub

	Private Sub TabStrip1_Click()

	End Sub

	''' <summary>
	''' Enables cmdBuildXML only when lstCompany has at least one item and at least one selected
	''' item. The loop repeats the same test once per item, so an empty list leaves the button off.
	''' </summary>
	Private Sub EnableCompanyList()
		'Description
		' Allow the user to move from the basic details screen to the other company screens, but not
		' to another company until the basic information has been entered
		On Error GoTo ErrLabel

		Dim iLoop As Integer

		cmdBuildXML.Enabled = False
		

		For iLoop = 1 To lstCompany.Items.Count
			If lstCompany.SelectedItems.Count > 0 Then
				cmdBuildXML.Enabled = True
			End If
		Next iLoop

		Exit Sub

ErrLabel: 
		' This handler compares the error source with the application title rather than NORSAVEL.
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = mstr_MODULE_NAME & ".EnableCompanyList"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Sub

	''' <summary>
	''' Records the new company and, once populated, reloads it with False, so the tax month is
	''' worked out again from that company's pay data. It re-raises errors instead of showing them.
	''' </summary>
	Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged
		On Error GoTo ErrLabel

		' Tells other subsections which company has been selected.
		
		Dim objDataItem As DataItem
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim crsOriginal As System.Windows.Forms.Cursor
		
		'Set Cursor
		crsOriginal = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		objDataItem = lstCompany.Items.Item(lstCompany.SelectedIndex)
		mlngCurrentCompany = objDataItem.ID
		If Populated Then
			Call PopulateCurrentCompany(mlngCurrentCompany, False)
			cmdBuildXML.Enabled = True
		End If

		'UPGRADE_WARNING: Couldn't resolve default property of object crsOriginal. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		System.Windows.Forms.Cursor.Current = crsOriginal


		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".lstCompany_Click"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Sub

	''' <summary>
	''' Loads everything shown for one company. That means the stored declaration into the five
	''' check boxes, the tax month, and the subcontractor list with amounts for that month. It also
	''' sets the nil-return and status ticks that follow from the payment total. With
	''' blnPayPeriodChange False the month is derived from pay data and written to cboMonthEnding;
	''' with True the month already in the combo is used. It writes gobjGlobalData.TaxPeriodEnd,
	''' CompanyWhere and ListviewSubcontractors and may update the stored declaration.
	''' </summary>
	Private Function PopulateCurrentCompany(ByVal vlngPKCompany As Integer, ByVal blnPayPeriodChange As Boolean) As Boolean
		On Error GoTo ErrLabel

		Dim blnReturn As Boolean
		Dim blnAccountsToComeDue As Boolean
		Dim colEOYTotals As clsEoytotals
		Dim crsOriginal As System.Windows.Forms.Cursor
		Dim intEmployeeCount As Integer
		Dim lngLastEmployee As Integer
		Dim objCISMonthlyReturn As clsCISMonthlyReturn
		Dim colCISMonthlyReturns As clsCISMonthlyReturns
		Dim colCompanyExtensions As clsCompanyExtensions
		Dim monthEnd As Integer
		Dim lngPayFrequency As Integer
		Dim colPayFrequencys As clsLUPayFrequencys
		Dim strPayFrequency As String
		Dim strReportDate As String
		Dim datFromDate As String
		Dim mintMonthNumber As Integer
		Dim datToDate As String
		Dim mintStartMonth As Integer
		Dim datFromDateToFind As String
		Dim mintTaxPeriod As Integer
		Dim colSubcontractors As clsEmployeesForCompanys
		Dim intCounter As Integer
		Dim intMonth As Integer
		Dim lngCount As Integer
		Dim objListviewSubcontractor As ListViewItem
		Dim lvsiSubItem As ListViewItem.ListViewSubItem
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim lngLastPayPeriod As Integer
		Dim dblPayments As Double
		Dim dblDeductions As Double
		Dim dblMaterials As Double
		Dim dblGrossPayments As Double
		Dim dblNonTaxableAdditions As Double
		Dim dblTotalGrossPayments As Double
		Dim strOpeningQuery As String
		Dim strQuery2 As String
		Dim strLvQuery As String

		'Set Cursor
		crsOriginal = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		blnAccountsToComeDue = False

		strQuery2 = ""
		strOpeningQuery = ""
		datToDate = ""
		datFromDate = ""
		colCompanyExtensions = New clsCompanyExtensions
		' The extension supplies NextCISDue for the filter below; an empty collection is handled
		' by the Count test further down.
		blnReturn = gobjVELRERIX.TorteTecSelectEntityByFK("Companyextension", "Company", vlngPKCompany, colCompanyExtensions)
		colCISMonthlyReturns = New clsCISMonthlyReturns

		' An existing declaration drives the check boxes; only the first record for the company is
		' used.
		If gobjVELRERIX.TorteTecSelectEntityByFK("CISMonthlyReturn", "Company", vlngPKCompany, colCISMonthlyReturns) Then
			'UPGRADE_WARNING: Couldn't resolve default property of object colCISMonthlyReturns(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			objCISMonthlyReturn = colCISMonthlyReturns.Item(1)
			If objCISMonthlyReturn.NilReturnIndicator Then
				chkNilReturn.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkNilReturn.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If objCISMonthlyReturn.EmploymentStatus Then
				chkEmpStatus.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkEmpStatus.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If objCISMonthlyReturn.SubcontractorVerification Then
				chkVerification.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkVerification.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If objCISMonthlyReturn.InformationCorrect Then
				chkInfoCorrect.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkInfoCorrect.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			If objCISMonthlyReturn.InactivityIndicator Then
				chkInactivity.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkInactivity.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
			objCISMonthlyReturn = Nothing
		Else
			' With no stored declaration yet, one is inserted from the current check-box states
			' and read back, so colCISMonthlyReturns holds the new record for the updates below.
			Call InsertCISDeclaration(vlngPKCompany)
			colCISMonthlyReturns = New clsCISMonthlyReturns
			If gobjVELRERIX.TorteTecSelectEntityByFK("CISMonthlyReturn", "Company", vlngPKCompany, colCISMonthlyReturns) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object colCISMonthlyReturns(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			End If
		End If

		If blnPayPeriodChange = False Then
			' Month from pay data comes from the company's most frequent pay frequency and the
			' highest pay period recorded for it; a highest period of 0 is treated as period 1.
			lngPayFrequency = gobjVELRERIX.TorteTecSelectPopularPayFrequency(vlngPKCompany)
			lngLastPayPeriod = gobjVELRERIX.TorteTecSelectHighestPayPeriod(vlngPKCompany, lngPayFrequency)
			If lngLastPayPeriod = 0 Then
				lngLastPayPeriod = 1
			End If
			colPayFrequencys = New clsLUPayFrequencys
			If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lngPayFrequency, colPayFrequencys) Then
				strPayFrequency = colPayFrequencys.Item(1).PayFrequency
				Select Case strPayFrequency
					' For monthly and longer frequencies the pay period is taken as the tax month
					' directly.
					Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
						mintTaxPeriod = lngLastPayPeriod
						
					' For weekly-based frequencies GetMonthFromWeek turns the pay period into a
					' month in mintTaxPeriod.
					Case "Weekly", "2-weekly", "4-weekly"
						'only applies it last week is found
						GetMonthFromWeek(lngLastPayPeriod, mintTaxPeriod)
				End Select
			End If
			' Months 1 to 12 sit at combo indexes 0 to 11, so month 5 selects index 4. Setting a
			' different index raises cboMonthEnding_SelectedIndexChanged, which, once Populated is
			' true, reloads this company with True before this call continues. A month outside 1
			' to 12 leaves the combo unchanged.
			If mintTaxPeriod > 0 And mintTaxPeriod < 13 Then
				cboMonthEnding.SelectedIndex = mintTaxPeriod - 1
			End If
		Else
			' On a month change, the combo text is used, or month 1 if it is empty.
			If Len(cboMonthEnding.Text) > 0 Then
				mintTaxPeriod = CInt(cboMonthEnding.Text)
			Else
				mintTaxPeriod = 1
			End If
		End If
		
		' mintStartMonth is the month after the tax month; together they give the two pay-date
		' bounds below.
		mintStartMonth = mintTaxPeriod + 1
		
		'         RESET THE FROM AND TO DATES IF THIS IS BEING CALLED FROM THE CMB CLICK
		
		gobjGlobalData.TaxPeriodEnd = mintTaxPeriod
		' Pay-date bounds are text of the form month/day/year: the 6th of calendar month (tax
		' month + 3) and the 5th of the next calendar month, wrapping past December. Tax months
		' below 9 use the first four characters of the tax-year combo, months 10 to 12 the last
		' four. Example: tax month 1 gives 4/06 and 5/05 with the first year; tax month 12 gives
		' 3/06 and 4/05 with the second.
		If mintTaxPeriod < 9 Then
			'UPGRADE_WARNING: Couldn't resolve default property of object frmMDI.cboTaxYear. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			datToDate = (mintTaxPeriod + 3) & "/06/" & LeftString(frmMDI.cboTaxYear.Text, 4)
		Else
			If mintTaxPeriod > 9 Then
				'UPGRADE_WARNING: Couldn't resolve default property of object frmMDI.cboTaxYear. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				datToDate = (mintTaxPeriod - 9) & "/06/" & RightString(frmMDI.cboTaxYear.Text, 4)
			End If
		End If
		
		If mintStartMonth < 9 Then
			'UPGRADE_WARNING: Couldn't resolve default property of object frmMDI.cboTaxYear. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			datFromDate = (mintStartMonth + 3) & "/05/" & LeftString(frmMDI.cboTaxYear.Text, 4)
		Else
			If mintStartMonth > 9 Then
				'UPGRADE_WARNING: Couldn't resolve default property of object frmMDI.cboTaxYear. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				datFromDate = (mintStartMonth - 9) & "/05/" & RightString(frmMDI.cboTaxYear.Text, 4)
			End If
		End If
		
		' Month 9 is left out by both branches above and set here. Tax month 9 gives 12/06 of the
		' first year, with start month 10 giving 1/05 of the second year. Tax month 8 has start
		' month 9, which gives 12/05 of the first year.
		If mintTaxPeriod = 9 Then
			'UPGRADE_WARNING: Couldn't resolve default property of object frmMDI.cboTaxYear. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			datToDate = "12/06/" & LeftString(frmMDI.cboTaxYear.Text, 4)
		End If
		If mintStartMonth = 9 Then
			'UPGRADE_WARNING: Couldn't resolve default property of object frmMDI.cboTaxYear. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			datFromDate = "12/05/" & LeftString(frmMDI.cboTaxYear.Text, 4)
		End If
		
		' The 6th-of-month bound comes first in BETWEEN, so for tax month 1 the clause covers pay
		' dates from 4/06 to 5/05 of the first year.
		strQuery2 = strQuery2 & " AND tblPay.dtmPayDate BETWEEN '" & datToDate & "' and '" & datFromDate & "'"
		
		' strOpeningQuery selects the subcontractors and strLvQuery their amounts. Both get the
		' same date clause, plus the lngLastPayWM filter when NextCISDue is above zero. Example:
		' NextCISDue 4 adds AND tblEmployee.lngLastPayWM > 4.
		If Not colCompanyExtensions Is Nothing Then
			
			If colCompanyExtensions.Count = 0 Then
				strOpeningQuery = strQuery2
				strLvQuery = strQuery2
			Else
				If colCompanyExtensions.Item(1).NextCISDue > 0 Then
					intMonth = CInt(colCompanyExtensions.Item(1).NextCISDue)
					'is the begining of the contractor year. Need use company work pattern monthend
					strOpeningQuery = strQuery2 & " AND tblEmployee.lngLastPayWM > " & intMonth
					strLvQuery = strQuery2 & " AND tblEmployee.lngLastPayWM > " & intMonth
				Else
					strOpeningQuery = strQuery2
					strLvQuery = strQuery2
				End If
			End If
		Else
			strOpeningQuery = strQuery2
			strLvQuery = strQuery2
		End If

		colSubcontractors = New clsEmployeesForCompanys
		lngCount = gobjVELRERIX.TorteTecSelectSubContractorsForCompany(vlngPKCompany, colSubcontractors, strOpeningQuery)
		' The subcontractor filter is kept in gobjGlobalData.CompanyWhere, shared with code
		' outside this form.
		gobjGlobalData.CompanyWhere = strOpeningQuery
		intCounter = 0

		With lvwSubContractors
			' The list view is hidden while it is cleared and refilled and shown again afterwards;
			' the shared per-subcontractor collection is recreated on each load.
			.Visible = False
			.Items.Clear()
			gobjGlobalData.ListviewSubcontractors = New Collection
			objListviewSubcontractor = New ListViewItem
			If lngCount > 0 Then
				For intCounter = 1 To colSubcontractors.Count
					' Rows for the same employee that arrive one after another collapse into one
					' list entry. Only a change of PKEmployee starts a new row, and
					' intEmployeeCount places it at the end of the list.
					If lngLastEmployee <> colSubcontractors.Item(intCounter).PKEmployee Then
						intEmployeeCount = intEmployeeCount + 1
						'UPGRADE_WARNING: Couldn't resolve default property of object colSubcontractors.PKEmployee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lngLastEmployee = colSubcontractors.Item(intCounter).PKEmployee
						' Display name preference: partnership name, then trading name, then
						' Surname , Forenames.
						If Len(colSubcontractors.Item(intCounter).PartnershipName) > 0 Then
							objListviewSubcontractor = .Items.Insert(intEmployeeCount - 1, colSubcontractors.Item(intCounter).PartnershipName)
						Else
							If Len(colSubcontractors.Item(intCounter).TradingName) > 0 Then
								objListviewSubcontractor = .Items.Insert(intEmployeeCount - 1, colSubcontractors.Item(intCounter).TradingName)
							Else
								objListviewSubcontractor = .Items.Insert(intEmployeeCount - 1, colSubcontractors.Item(intCounter).Surname & " , " & colSubcontractors.Item(intCounter).Forenames)
							End If
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object colSubcontractors.PKEmployee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						objListviewSubcontractor.Tag = CStr(colSubcontractors.Item(intCounter).PKEmployee)
						'UPGRADE_WARNING: Couldn't resolve default property of object colSubcontractors.PKEmployee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						blnReturn = gobjVELRERIX.TorteTecSelectSubcontractorsPayments(colSubcontractors.Item(intCounter).PKEmployee, strLvQuery, dblPayments, dblGrossPayments)
						'UPGRADE_WARNING: Couldn't resolve default property of object colSubcontractors.PKEmployee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						dblMaterials = gobjVELRERIX.TorteTecSelectSubcontractorsMaterails(colSubcontractors.Item(intCounter).PKEmployee, strLvQuery)
						'UPGRADE_WARNING: Couldn't resolve default property of object colSubcontractors.PKEmployee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						dblNonTaxableAdditions = gobjVELRERIX.TorteTecSelectNonTaxableAdd(colSubcontractors.Item(intCounter).PKEmployee, strLvQuery)
						'UPGRADE_WARNING: Couldn't resolve default property of object colSubcontractors.PKEmployee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						dblDeductions = gobjVELRERIX.TorteTecSelectAllowableTaxDed(colSubcontractors.Item(intCounter).PKEmployee, strLvQuery)
						lvsiSubItem = objListviewSubcontractor.SubItems.Add("")
						' The Payments column shows gross - materials - non-taxable additions -
						' deductions. Example: gross 1000, materials 200, non-taxable 50,
						' deductions 30 shows 720.00.
						lvsiSubItem.Text = FormatString((dblGrossPayments - dblMaterials - dblNonTaxableAdditions - dblDeductions), "################0.00")
						'If the user has ticked nil return no amounts should be entered here
						If chkNilReturn.CheckState = System.Windows.Forms.CheckState.Checked And dblGrossPayments - dblMaterials - dblNonTaxableAdditions - dblDeductions > 0 Then
							' The nil-return test also subtracts deductions: 1000 - 200 - 50 -
							' 30 = 720 > 0, so the tick is cleared. The change is also written
							' back to the stored declaration at once.
							chkNilReturn.CheckState = System.Windows.Forms.CheckState.Unchecked
							Call DisplayWarningMessage("Payments have been made to subcontractors in this period." & vbNewLine & "Nil return check box has been unticked.")
							colCISMonthlyReturns.Item(1).NilReturnIndicator = False
							blnReturn = gobjVELRERIX.TorteTecUpdateEntity("CISMonthlyReturn", colCISMonthlyReturns.Item(1))
						End If
						' Second sub-item is materials and the third is dblPayments as returned by
						' the payments query; the headers come from PopulateForm.
						lvsiSubItem = objListviewSubcontractor.SubItems.Add("")
						lvsiSubItem.Text = FormatString((dblMaterials), "################0.00")
						lvsiSubItem = objListviewSubcontractor.SubItems.Add("")
						lvsiSubItem.Text = FormatString((dblPayments), "################0.00")
						' Each entry is the three amounts joined by commas, keyed by the employee
						' PK as text; Collection keys must be unique, so each employee may reach
						' this line once. With the figures above and payments 800, the entry is
						' 720.00,200.00,800.00.
						gobjGlobalData.ListviewSubcontractors.Add(FormatString(dblGrossPayments - dblMaterials - dblNonTaxableAdditions - dblDeductions, "################0.00") & "," & FormatString(dblMaterials, "################0.00") & "," & FormatString(dblPayments, "################0.00"), CStr(colSubcontractors.Item(intCounter).PKEmployee))
						' The running total subtracts only materials: gross 1000 and materials 200
						' add 800. A total of 0 is what later selects the nil-return path.
						dblTotalGrossPayments = dblTotalGrossPayments + (dblGrossPayments - dblMaterials)
					End If
				Next 
			Else
				'================================================================================================
				' IF NO RECORDS RETURNED CHECK WHETHER THE USER HAS DECLARED AS AN INACTIVITY
				' IF NOT LIST ALL COMPANY CONTRACTORS SO THAT NIL RETURN CAN BE DECLARED
				' THIS IS TO ACCOMMODATE CHANGES FOR COMBINED CIS and BIK
				' IE - THE USER CAN DECLARE A COMPANY AS A ZERO COMPANY WITHOUT IT TRYING TO ADD
				' INDIVIDUALS FOR A CIS RETURN
				'================================================================================================
				colSubcontractors = New clsEmployeesForCompanys
				' These rows get a name and PK tag but no amount sub-items, and leave the payment
				' total at 0.
				lngCount = gobjVELRERIX.TorteTecSelectCISNilReturn(vlngPKCompany, colSubcontractors)
				If lngCount > 0 Then
					For intCounter = 1 To colSubcontractors.Count
						'UPGRADE_WARNING: Couldn't resolve default property of object colSubcontractors.PKEmployee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						objListviewSubcontractor = .Items.Insert(intCounter - 1, colSubcontractors.Item(intCounter).Surname & " , " & colSubcontractors.Item(intCounter).Forenames)
						'UPGRADE_WARNING: Couldn't resolve default property of object colSubcontractors.PKEmployee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						objListviewSubcontractor.Tag = CStr(colSubcontractors.Item(intCounter).PKEmployee)

					Next intCounter
				End If
			End If
			.Visible = True

			If .Items.Count > 0 Then
				'UPGRADE_WARNING: Couldn't resolve default property of object .FocusedItem. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.FocusedItem = .Items(0)
			End If
		End With

		
		' if on Abort Warn the user.  Only do this is there are some subcontractors
		' for each company.  Nothing is done if no subcontractors.  But will need to
		' check @ check off.

		Dim colCompanys As clsCompanys

		' AbortCheckCIS returning False closes the form. Otherwise the payment total decides the
		' declaration: 0 ticks nil return, clears employment status and verification, and shows
		' the second tab. Any other total does the opposite and shows the first tab. When no
		' stored record exists, the zero-total branch changes only the boxes.
		If AbortCheckCIS(mlngCurrentCompany) = True Then

			If dblTotalGrossPayments = 0 Then
				If colCISMonthlyReturns.Count = 0 Then
					chkNilReturn.CheckState = System.Windows.Forms.CheckState.Checked
					colCompanys = New clsCompanys
					' The company name for the warning is read from the database rather than the
					' list text.
					If gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, colCompanys) Then
						Call DisplayWarningMessage("No payments have been made to subcontractors in this period in company " & colCompanys.Item(1).CompanyName & "." & vbNewLine & "A 'nil return' declaration should be made.")
					End If
					chkEmpStatus.CheckState = System.Windows.Forms.CheckState.Unchecked
					chkVerification.CheckState = System.Windows.Forms.CheckState.Unchecked
					TabCIS.SelectedIndex = 1
				Else
					chkNilReturn.CheckState = System.Windows.Forms.CheckState.Checked
					colCompanys = New clsCompanys
					If gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, colCompanys) Then
						Call DisplayWarningMessage("No payments have been made to subcontractors in this period in company " & colCompanys.Item(1).CompanyName & "." & vbNewLine & "A 'nil return' declaration should be made.")
					End If
					colCISMonthlyReturns.Item(1).NilReturnIndicator = True
					chkEmpStatus.CheckState = System.Windows.Forms.CheckState.Unchecked
					colCISMonthlyReturns.Item(1).EmploymentStatus = False
					chkVerification.CheckState = System.Windows.Forms.CheckState.Unchecked
					colCISMonthlyReturns.Item(1).SubcontractorVerification = False
					TabCIS.SelectedIndex = 1
				End If
			Else
				chkEmpStatus.CheckState = System.Windows.Forms.CheckState.Checked
				colCISMonthlyReturns.Item(1).EmploymentStatus = True
				chkVerification.CheckState = System.Windows.Forms.CheckState.Checked
				colCISMonthlyReturns.Item(1).SubcontractorVerification = True
				chkNilReturn.CheckState = System.Windows.Forms.CheckState.Unchecked
				colCISMonthlyReturns.Item(1).NilReturnIndicator = False
				TabCIS.SelectedIndex = 0
			End If
			' The declaration is written only when a record exists, so these flags are stored at
			' once without waiting for a save.
			If colCISMonthlyReturns.Count > 0 Then
				blnReturn = gobjVELRERIX.TorteTecUpdateEntity("CISMonthlyReturn", colCISMonthlyReturns.Item(1))
			End If
			' The title takes the first 30 characters of the list text; if the month text is not
			' numeric, the derived last pay period is shown instead.
			If IsNumericNet(cboMonthEnding.Text) Then
				lblTitle.Text = LeftString(lstCompany.Text, 30) & " CIS Return for month " & cboMonthEnding.Text
			Else
				lblTitle.Text = LeftString(lstCompany.Text, 30) & " CIS Return for month " & lngLastPayPeriod
			End If
		Else
			Call Me.Close()
		End If

		'UPGRADE_WARNING: Couldn't resolve default property of object crsOriginal. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		System.Windows.Forms.Cursor.Current = crsOriginal

		' True is returned on every path that does not raise, including the one that closes the
		' form.
		PopulateCurrentCompany = True

		Exit Function

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".PopulateCurrentCompany"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Sets up the subcontractor list columns and the 12 months, then selects and loads a starting
	''' company. Because Populated is still false when Initialise calls this, setting
	''' lstCompany.SelectedIndex does not load the company, so PopulateCurrentCompany is called
	''' directly in each case.
	''' </summary>
	Private Sub PopulateForm()
		On Error GoTo ErrLabel

		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim fnrReturn As Boolean
		Dim objDataItem As DataItem
		Dim intMonths As Integer
		Dim intEmployee As Integer
		
		Dim colDirectors As clsPartnerDetailss
		Dim colColumnHeader As System.Windows.Forms.ColumnHeader
		
		' The four columns receive the name text and the three sub-items PopulateCurrentCompany
		' adds per subcontractor, in the same order.
		With lvwSubContractors
			.View = System.Windows.Forms.View.Details
			.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
			.GridLines = True
			
			colColumnHeader = .Columns.Add("")
			colColumnHeader.Text = "Subcontractor"
			colColumnHeader.Width = 155
			
			colColumnHeader = .Columns.Add("")
			colColumnHeader.Text = "Payments"
			colColumnHeader.Width = 80
			
			colColumnHeader = .Columns.Add("")
			colColumnHeader.Text = "Materails"
			colColumnHeader.Width = 80
			
			colColumnHeader = .Columns.Add("")
			colColumnHeader.Text = "Deductions"
			colColumnHeader.Width = 80
			.FullRowSelect = True
		End With

		'populate the tax period
		For intMonths = 1 To 12
			' Items are the strings 1 to 12, so a month's index is one less than its number and
			' CInt of the combo text gives the month.
			cboMonthEnding.Items.Add(CStr(intMonths))
		Next intMonths

		' With several companies, the one matching gobjGlobalData.CurrentCompany is preferred; if
		' none matches, the first is selected and loaded.
		If lstCompany.Items.Count > 1 Then
			For intEmployee = 0 To lstCompany.Items.Count - 1
				objDataItem = lstCompany.Items.Item(intEmployee)
				If objDataItem.ID = gobjGlobalData.CurrentCompany.PKCompany Then
					lstCompany.SelectedIndex = intEmployee
					Call PopulateCurrentCompany(objDataItem.ID, False)
					fnrReturn = True
					Exit For
				End If
			Next intEmployee
			If fnrReturn = False Then
				lstCompany.SelectedIndex = 0
				objDataItem = lstCompany.Items.Item(0)
				Call PopulateCurrentCompany(objDataItem.ID, False)
			End If
		ElseIf lstCompany.Items.Count = 1 Then 
			' PopulateCompanyList has already selected index 0, so this read gets the only item.
			objDataItem = lstCompany.Items.Item(lstCompany.SelectedIndex)
			lstCompany.SelectedIndex = 0
			Call PopulateCurrentCompany(objDataItem.ID, False)
		End If

		' An empty list ends the form after an information message.
		If lstCompany.Items.Count = 0 Then
			Call DisplayInformationMessage("There are no companies that satisfy the CIS submission criteria.")
			Call Me.Close()
		End If
		Exit Sub

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".PopulateForm"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Sub

	''' <summary>
	''' Shows the section frame only for bureau or specialist users. The two test-service buttons
	''' and the Test in Live box appear only when the developer folder exists. DoEvents then lets
	''' the form process pending messages so the changes are painted.
	''' </summary>
	Private Function HideControls() As Boolean
		On Error GoTo ErrLabel

		'-----------------------------------------------
		' Determine which functions the user can use
		'-----------------------------------------------
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim blnReturn As Boolean


		If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
			fraSection.Visible = True
		Else
			fraSection.Visible = False
		End If

		'SHOW AND HIDE BUTTONS
		If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
			cmdTPVS.Visible = True
			cmdVSIPS.Visible = True
			'Set up a test in live checkbox
			chkTestInLive.Visible = True
		Else
			cmdTPVS.Visible = False
			cmdVSIPS.Visible = False
			chkTestInLive.Visible = False
		End If
		Application.DoEvents()
		
		Exit Function

ErrLabel: 
		' This handler compares the error source with the assembly name rather than NORSAVEL.
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = mstr_MODULE_NAME & ".HideControls"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Reloads all sections, sorted on strSection, into cboSection as DataItems of PK and section
	''' name, replacing the previous items. It returns True once the combo is refilled, whatever the
	''' select call returned; an empty result leaves the combo empty.
	''' </summary>
	Private Function PopulateSections() As Boolean
		On Error GoTo ErrLabel

		Dim blnReturn As Boolean
		Dim colSortOrder As Collection
		Dim objDataItem As DataItem
		Dim objSection As clsSection
		Dim colDisplayFields As Collection

		PopulateSections = False

		mcolSections = New clsSections

		colSortOrder = New Collection

		colSortOrder.Add("strSection")

		colDisplayFields = New Collection

		With New clsSection
			colDisplayFields.Add((.Description))
		End With

		blnReturn = gobjVELRERIX.TorteTecSelectEntities("Section", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.TorteTecFields, mcolSections, colSortOrder)

		'Repopulate the cbo
		With cboSection
			.Items.Clear()
			If mcolSections.Count > 0 Then
				'UPGRADE_WARNING: Couldn't resolve default property of object mcolSections.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				For Each objSection In mcolSections.CollectionObj
					' Each item stores the section PK, which cboSection_SelectedIndexChanged
					' passes to SetSectionDescription and SetNewCurrentSection.
					.Items.Add(New DataItem(objSection.PKSection, objSection.Section))
				Next objSection
			End If
		End With

		PopulateSections = True


		Exit Function
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".PopulateSections"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Writes the check boxes to the company's declaration, updating the stored record when one
	''' exists and inserting one otherwise, and returns the result of that write. Dirty is cleared
	''' and the buttons refreshed on either path, whether the write succeeded or not. The build,
	''' transmit, schedule and print paths all save through here before building or printing.
	''' </summary>
	Private Function SaveCISDeclarations(ByVal vlngPKCompany As Integer) As Boolean
		On Error GoTo ErrLabel

		Dim colCISMonthlyReturns As clsCISMonthlyReturns
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim blnReturn As Boolean
		
		
		SaveCISDeclarations = False
		
		colCISMonthlyReturns = New clsCISMonthlyReturns
		
		If gobjVELRERIX.TorteTecSelectEntityByFK("CISMonthlyReturn", "Company", vlngPKCompany, colCISMonthlyReturns) Then
			blnReturn = UpdateCISDeclarations(colCISMonthlyReturns, vlngPKCompany)
		Else
			blnReturn = InsertCISDeclaration(vlngPKCompany)
		End If
		Me.Dirty=False
		Me.EnableControls()
		
		SaveCISDeclarations = blnReturn
		
		Exit Function
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".SaveCISDeclarations"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function

	''' <summary>
	''' Copies four check boxes onto the first stored declaration and sets the company extension's
	''' NextCISDue from the inactivity tick and the month. It writes the extension and then the
	''' declaration, returning the result of the last write. Ticking inactivity with month 4 stores
	''' NextCISDue 4, after which the company and subcontractor queries count only employees with
	''' lngLastPayWM above 4; unticking stores 0, which removes that filter.
	''' </summary>
	Private Function UpdateCISDeclarations(ByVal vcolCISMonthlyReturns As clsCISMonthlyReturns, ByVal vlngPKCompany As Integer) As Boolean
		On Error GoTo ErrLabel
		
		Dim blnReturn As Boolean
		Dim objCISMonthlyReturn As clsCISMonthlyReturn
		Dim colComapnyExtensions As clsCompanyExtensions

		blnReturn = False

		objCISMonthlyReturn = vcolCISMonthlyReturns.Item(1)
		If chkEmpStatus.CheckState = System.Windows.Forms.CheckState.Checked Then
			objCISMonthlyReturn.EmploymentStatus = True
		Else
			objCISMonthlyReturn.EmploymentStatus = False
		End If

		If chkNilReturn.CheckState = System.Windows.Forms.CheckState.Checked Then
			objCISMonthlyReturn.NilReturnIndicator = True
		Else
			objCISMonthlyReturn.NilReturnIndicator = False
		End If

		If chkVerification.CheckState = System.Windows.Forms.CheckState.Checked Then
			objCISMonthlyReturn.SubcontractorVerification = True
		Else
			objCISMonthlyReturn.SubcontractorVerification = False
		End If

		If chkInfoCorrect.CheckState = System.Windows.Forms.CheckState.Checked Then
			objCISMonthlyReturn.InformationCorrect = True
		Else
			objCISMonthlyReturn.InformationCorrect = False
		End If


		colComapnyExtensions = New clsCompanyExtensions
		blnReturn = gobjVELRERIX.TorteTecSelectEntityByFK("Companyextension", "Company", vlngPKCompany, colComapnyExtensions)

		If chkInactivity.CheckState = System.Windows.Forms.CheckState.Checked Then
			objCISMonthlyReturn.InactivityIndicator = True
			' A non-numeric month text leaves NextCISDue as it was even though the indicator is
			' set.
			If IsNumericNet(cboMonthEnding.Text) Then
				colComapnyExtensions.Item(1).NextCISDue = CInt(cboMonthEnding.Text)
			End If
		Else
			objCISMonthlyReturn.InactivityIndicator = False
			colComapnyExtensions.Item(1).NextCISDue = 0
		End If

		blnReturn = gobjVELRERIX.TorteTecUpdateEntity("CompanyExtension", colComapnyExtensions.Item(1))

		' FKCompany is set before the write so the record stays tied to the company passed in.
		objCISMonthlyReturn.FKCompany = vlngPKCompany
		objCISMonthlyReturn = Nothing
		blnReturn = gobjVELRERIX.TorteTecUpdateEntity("CISMonthlyReturn", vcolCISMonthlyReturns.Item(1))
		
		UpdateCISDeclarations = blnReturn

		Exit Function
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".UpdateCISDeclarations"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Creates a declaration from the current check boxes and inserts it for the company, returning
	''' the insert's result. NextCISDue and the inactivity indicator are set as in
	''' UpdateCISDeclarations, but only when the extension read succeeds. Otherwise the indicator is
	''' left as the new object holds it.
	''' </summary>
	Private Function InsertCISDeclaration(ByVal vlngPKCompany As Integer) As Boolean
		On Error GoTo ErrLabel

		Dim objCISMonthlyReturn As New clsCISMonthlyReturn
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim blnReturn As Boolean
		Dim colComapnyExtensions As clsCompanyExtensions


		With objCISMonthlyReturn
			If chkEmpStatus.CheckState = System.Windows.Forms.CheckState.Checked Then
				.EmploymentStatus = True
			Else
				.EmploymentStatus = False
			End If
			If chkNilReturn.CheckState = System.Windows.Forms.CheckState.Checked Then
				.NilReturnIndicator = True
			Else
				.NilReturnIndicator = False
			End If
			If chkVerification.CheckState = System.Windows.Forms.CheckState.Checked Then
				.SubcontractorVerification = True
			Else
				.SubcontractorVerification = False
			End If
			If chkInfoCorrect.CheckState = System.Windows.Forms.CheckState.Checked Then
				.InformationCorrect = True
			Else
				.InformationCorrect = False
			End If

			'SET NEW YEAR IF INACTIVITY INDICATOR IS CHECKED
			'This needs to go in the company extensions table (tblCompnayExtensions)
			colComapnyExtensions = New clsCompanyExtensions
			blnReturn = gobjVELRERIX.TorteTecSelectEntityByFK("Companyextension", "Company", vlngPKCompany, colComapnyExtensions)
			If blnReturn Then
				If chkInactivity.CheckState = System.Windows.Forms.CheckState.Checked Then
					.InactivityIndicator = True
					If IsNumericNet(cboMonthEnding.Text) Then
						colComapnyExtensions.Item(1).NextCISDue = CInt(cboMonthEnding.Text)
					End If
				Else
					.InactivityIndicator = False
					colComapnyExtensions.Item(1).NextCISDue = 0
				End If

				blnReturn = gobjVELRERIX.TorteTecUpdateEntity("CompanyExtension", colComapnyExtensions.Item(1))

			End If
			.FKCompany = vlngPKCompany
		End With

		'         WRITE OBJECT TO DATABASE
		blnReturn = gobjVELRERIX.TorteTecInsertEntity("CISMonthlyReturn", objCISMonthlyReturn, -1)

		InsertCISDeclaration = blnReturn

		Exit Function
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".InsertCISDeclaration"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Inserts a declaration with fixed values instead of the check boxes: employment status, nil
	''' return, verification and information correct true, inactivity false. The company extension
	''' is not touched.
	''' </summary>
	Private Function InsertNewCISDeclaration(ByVal vlngPKCompany As Integer) As Boolean
		On Error GoTo ErrLabel

		Dim objCISMonthlyReturn As New clsCISMonthlyReturn
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim blnReturn As Boolean

		With objCISMonthlyReturn
			.EmploymentStatus = True
			.NilReturnIndicator = True
			.SubcontractorVerification = True
			.InformationCorrect = True
			.InactivityIndicator = False
			.FKCompany = vlngPKCompany
		End With

		'         WRITE OBJECT TO DATABASE
		blnReturn = gobjVELRERIX.TorteTecInsertEntity("CISMonthlyReturn", objCISMonthlyReturn, -1)

		InsertNewCISDeclaration = blnReturn

		Exit Function
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".InsertNewCISDeclaration"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Builds the XML for the selected company and month and opens frmFBIMain to send it, using the
	''' address and flag the calling button set. It has the same month, EOY status, PrepareXML,
	''' AbortCheckCIS and save steps as cmdBuildXML_Click. A month marked S only shows a reminder
	''' and carries on; one marked P offers the status query through frmMDI and closes this form. On
	''' a successful build this form is closed first, then frmFBIMain is shown modally with the XML
	''' document and GovTalk data.
	''' </summary>
	Private Sub Transmit(ByVal vblnTest As Boolean)
		Dim lngModMode As modEnums.qgAction
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim blnReturn As Boolean
		Dim colCompanys As clsCompanys
		Dim colEOYTotals As clsEoytotals
		Dim objDataItem As DataItem
		Dim lngMBResp As Integer
		Dim frmFBI As frmFBIMain
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim objDataItemCompany As DataItem
		Dim strBureauUserName As String
		Dim strBureauPassword As String
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim strFileName As String
		Dim fFBI As frmFBIMain
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim blnCounting As Boolean
		Dim xdocGovTalk As MSXML2.DOMDocument30
		Dim objGT As clsGovTalkData
		Dim colDirectors As clsPartnerDetailss
		Dim objDirector As clsPartnerDetails
		
		objGT = Nothing
		
		
		On Error GoTo ErrLabel
		
		blnReturn = False
		
		' mlngCurrentCompany is refreshed from the list selection before any check runs.
		objDataItemCompany = lstCompany.Items.Item(lstCompany.SelectedIndex)
		mlngCurrentCompany = objDataItemCompany.ID
		
		strFileName = ""
		
		If cboMonthEnding.SelectedIndex = -1 Then
			Call DisplayWarningMessage("The month for the return must be selected")
			Exit Sub
		End If
		
		'TEST IF RETURN HAS PREVIOSULY BEEN SUBMITTED AND IF SO IF IT RECEIVED A RESPONSE
		colEOYTotals = New clsEoytotals
		' With no EOY totals for the company, or a non-numeric month, the status check is skipped
		' and the transmission proceeds.
		If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", mlngCurrentCompany, colEOYTotals) Then
			
			'UPGRADE_WARNING: Couldn't resolve default property of object colEOYTotals(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If IsNumericNet(cboMonthEnding.Text) Then
				
				'UPGRADE_WARNING: Couldn't resolve default property of object colEOYTotals().CISMRStatus. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If colEOYTotals.Item(CInt(cboMonthEnding.Text)).CISMRStatus = "S" Then
					Call DisplayInformationMessage("If you want this return to be regarded as the effective submission you will need to advise HMRC of this.")
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object colEOYTotals().CISMRStatus. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					If colEOYTotals.Item(CInt(cboMonthEnding.Text)).CISMRStatus = "P" Then
						lngMBResp = MsgBox("CIS Monthly Return has already been submitted and is awaiting a response from HMRC." & vbNewLine & vbNewLine & "Do you want to query the submission status now?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
						If lngMBResp = MsgBoxResult.Yes Then
							blnCounting = True
							Call frmMDI.QuerySubmissionStatus()
							Call Me.Close()
							Exit Sub
						Else
							Exit Sub
						End If
					End If
				End If
			End If
		End If
		
		' FBITest follows the button: True for the two test services, False for live.
		If vblnTest = True Then
			gobjGlobalData.FBITest = True
		Else
			gobjGlobalData.FBITest = False
		End If
		If PrepareXML(mlngCurrentCompany, lstCompany.SelectedItems.Count) = False Then
			Call Me.Close()
		Else
			
			If AbortCheckCIS(mlngCurrentCompany) = False Then
				
				Call Me.Close()
			Else
				If SaveCISDeclarations(mlngCurrentCompany) = False Then
					
					
				Else
					If chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
						gobjGlobalData.TestMessage = "Test"
					Else
						gobjGlobalData.TestMessage = "Live"
					End If
					colCompanys = New clsCompanys
					If gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, colCompanys) Then
						'UPGRADE_WARNING: Couldn't resolve default property of object colCompanys(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						
						If BuildCISXMLFile(xdocGovTalk, objGT, mlngCurrentCompany, gobjGlobalData.CurrentEmployee.PKEmployee, colCompanys.Item(1).CompanyName, strFileName, lngModMode) = True Then
							Call Me.Close()
							frmFBI = New frmFBIMain
							With frmFBI
								If blnCounting = True Then
									.QuerySubmissionStatus = True
									.tmrQueryStatus.Enabled = True
									.cmdSubmit.Enabled = False
								End If
								.CompanyName_Renamed = colCompanys.Item(1).CompanyName
								.PKCompany = mlngCurrentCompany
								.xdocGovTalk = xdocGovTalk
								.GovTalkData = objGT
								.ShowDialog()
							End With
							frmFBI = Nothing
							fFBI = Nothing
							Call Me.Close()
						Else
							Call Me.Close()
						End If
					End If
				End If
				
			End If
		End If
		
		Exit Sub
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".Transmit"
		End If
		Call DisplayErrorMessage(Err)
	End Sub

	''' <summary>
	''' Builds the XML file under the name ReturnFBIFileName gives and then opens frmSubmission,
	''' instead of sending at once. It finds the month's EOY total by MonthNumber, and a status of S
	''' or P for that month skips both the build and frmSubmission. The result is blnDone, True only
	''' when a build ran and returned True. The early exits for a missing month or a pending return
	''' leave the initial True.
	''' </summary>
	Private Function ScheduleSubmission() As Boolean
		On Error GoTo ErrLabel

		Dim lngModMode As modEnums.qgAction
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim blnReturn As Boolean
		Dim blnDone As Boolean
		Dim blnEffectiveSubmission As Boolean
		Dim colCompanys As clsCompanys
		Dim colEOYTotals As clsEoytotals
		Dim objDataItem As DataItem
		Dim intAns As Integer
		Dim objMonthEnd As clsEOYTotal
		Dim strCompanyNameTemp As String
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim strFileName As String
		Dim fFBI As frmSubmission
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim includePreviousFromOtherCompany As Boolean
		Dim xdocGovTalk As MSXML2.DOMDocument30
		Dim objGT As clsGovTalkData

		ScheduleSubmission = True
		strCompanyNameTemp = ""

		If cboMonthEnding.SelectedIndex = -1 Then
			Call DisplayWarningMessage("The month for the return must be selected")
			Exit Function
		End If


		objDataItem = lstCompany.Items.Item(lstCompany.SelectedIndex)
		mlngCurrentCompany = objDataItem.ID
		colCompanys = New clsCompanys
		If gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, colCompanys) Then
			'UPGRADE_WARNING: Couldn't resolve default property of object colCompanys(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object colCompanys().CompanyName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			strCompanyNameTemp = colCompanys.Item(1).CompanyName
			'TEST IF RETURN HAS PREVIOSULY BEEN SUBMITTED AND IF SO IF IT RECEIVED A RESPONSE
			colEOYTotals = New clsEoytotals
			If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", mlngCurrentCompany, colEOYTotals) Then
				
				For	Each objMonthEnd In colEOYTotals.CollectionObj
					' Only the total whose MonthNumber equals the selected month matters; for
					' month 6 that is a total with MonthNumber 6 wherever it sits in the
					' collection.
					If objMonthEnd.MonthNumber = CInt(cboMonthEnding.Text) Then
						If objMonthEnd.CISMRStatus = "S" Then
							includePreviousFromOtherCompany = True
							Call DisplayInformationMessage("If you want this return to be regarded as the effective submission you will need to advise HMRC of this.")
						Else
							If objMonthEnd.CISMRStatus = "P" Then
								includePreviousFromOtherCompany = True
								intAns = MsgBox("CIS Monthly Return has already been submitted and is awaiting a response from HMRC." & vbNewLine & "Do you want to query the submission status now?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
								' 6 is the Yes result of MsgBox.
								If intAns = 6 Then
									Call frmMDI.QuerySubmissionStatus()
									Exit Function
								Else
									Exit Function
								End If
							End If
						End If
					End If
				Next 
			End If
		End If

		blnDone = False

		If includePreviousFromOtherCompany = False Then
			If PrepareXML(mlngCurrentCompany, lstCompany.SelectedItems.Count) = False Then
				Call Me.Close()
			Else

				If AbortCheckCIS(mlngCurrentCompany) = False Then

					Call Me.Close()
				Else

					If SaveCISDeclarations(mlngCurrentCompany) = False Then


					Else
						If chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
							gobjGlobalData.TestMessage = "Test"
						Else
							gobjGlobalData.TestMessage = "Live"
						End If

						' The file name is built from the FBI type set in SetDefaults, the company
						' name, its PK and gobjGlobalData.UniqueID.
						strFileName = ReturnFBIFileName(gobjGlobalData.FBIType, strCompanyNameTemp, mlngCurrentCompany, modEnums.qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
						If chkTestInLive.CheckState = System.Windows.Forms.CheckState.Checked Then
							gobjGlobalData.TestMessage = "Test"
						Else
							gobjGlobalData.TestMessage = "Live"
						End If

						' An existing file is rebuilt only after the user agrees; answering No
						' leaves blnDone False.
						If System.IO.File.Exists(strFileName) Then
							If MsgBox("XML file already exists. Do you wish to overwrite?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
								blnDone = BuildCISXMLFile(xdocGovTalk, objGT, mlngCurrentCompany, gobjGlobalData.CurrentEmployee.PKEmployee, strCompanyNameTemp, strFileName, lngModMode)
							End If
						Else
							blnDone = BuildCISXMLFile(xdocGovTalk, objGT, mlngCurrentCompany, gobjGlobalData.CurrentEmployee.PKEmployee, strCompanyNameTemp, strFileName, lngModMode)
						End If

						
					End If
					
				End If
			End If
			' frmSubmission is shown whenever no S or P status was found, including after a failed
			' build or after this form was asked to close.
			fFBI = New frmSubmission
			Call fFBI.ShowDialog()

			fFBI = Nothing

		End If
		
		ScheduleSubmission = blnDone

		Exit Function

ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mstr_MODULE_NAME & ".ScheduleSubmission"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	Private Sub chkInfoCorrect_CheckedChanged(sender As Object, e As EventArgs) Handles chkInfoCorrect.CheckedChanged

	End Sub

	''' <summary>
	''' Keeps focus on the information-correct box until it is ticked: setting e.Cancel in
	''' Validating stops focus moving to another control.
	''' </summary>
	Private Sub chkInfoCorrect_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles chkInfoCorrect.Validating
		If Me.chkInfoCorrect.Checked = False Then
			DisplayValidationMessage("Infomation correct must be set to yes.")
			e.Cancel = True
		End If
	End Sub
End Class
