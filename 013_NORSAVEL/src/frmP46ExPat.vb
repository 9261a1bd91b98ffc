Friend Class frmP46ExPat
    Inherits System.Windows.Forms.Form

    'This form is used to update Pensions FBIP46 Declarationdetails
    '************************************************************************
    '  Name: frmP46ExPat.frm                        Change Control Module: none
    '  Date: May 2003                               Groups: frmFBIP46, frmFBI
    '
    '  Description: Create P46ExPat Declaration.
    '
    '  Governing Standard: QG11.1
    '************************************************************************

#Region "Constants and Member Variables"
	Const mstr_MODULE_NAME As String = "frmFBIP46"
	Private mstrCompany As String
	Private mstrEmployeeName As String
	Private mlngPKEmployee As Integer
	Private mblnSubmit As Boolean
	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean
	Private mblnEmpMaint As Boolean
	Private mobjP46ExPatDeclaration As VELRERIX.clsP46ExPatDeclaration
#End Region

#Region "Properties"
	Public Property EmpMaint() As Boolean
		Get
			'**************************************************************************
			'  Name: EmpMaint
			'
			'  Description: The EmpMaint property is set to CbOOL.TRUE if the form is opened
			'               via Employee Maintenance. Otherwise set to CbOOL.FALSE
			'
			'************************************************************************
			EmpMaint = mblnEmpMaint
		End Get
		Set(ByVal Value As Boolean)
			'**************************************************************************
			'  Name: EmpMaint
			'
			'  Description: The EmpMaint property is set to CbOOL.TRUE if the form is opened
			'               via Employee Maintenance. Otherwise set to CbOOL.FALSE
			'
			'************************************************************************
			mblnEmpMaint = Value
		End Set
	End Property
	Public Property Submit() As Boolean
		Get
			'**************************************************************************
			'  Name: Submit
			'
			'  Description: While a P46 is in the process of being prepared, if it is to be
			'               submitted directly to the Revenue, this property is set to TRUE;
			'               otherwise it is set to FALSE.
			'**************************************************************************
			Submit = mblnSubmit
		End Get
		Set(ByVal Value As Boolean)
			'**************************************************************************
			'  Name: Submit
			'
			'  Description: While a P46 is in the process of being prepared, if it is to be
			'               submitted directly to the Revenue, this property is set to TRUE;
			'               otherwise it is set to FALSE.
			'**************************************************************************
			mblnSubmit = Value
		End Set
	End Property
	Public Property PKEmployee() As Integer
		Get
			'**************************************************************************
			'  Name: PKEmployee
			'
			'  Description: This property returns the keyvalue for the employee
			'               to which the P46 applies
			'
			'************************************************************************
			PKEmployee = mlngPKEmployee
		End Get
		Set(ByVal Value As Integer)
			'**************************************************************************
			'  Name: PKEmployee
			'
			'  Description: This property is set to the keyvalue for the employee
			'               to which the P46 applies

			'************************************************************************
			mlngPKEmployee = Value
		End Set
	End Property
	Public Property EmployeeName() As String
		Get
			'**************************************************************************
			'  Name: EmployeeName
			'
			'  Description: This property returns the name of the employee
			'
			'************************************************************************
			EmployeeName = mstrEmployeeName
		End Get
		Set(ByVal Value As String)
			'**************************************************************************
			'  Name: EmployeeName
			'
			'  Description: This property holds the name of the employee to which the P46 applies
			'************************************************************************
			mstrEmployeeName = Value
		End Set
	End Property

	Public Property Populated() As Boolean
		Get
			'************************************************************************
			'  Name: Populated
			'
			'  Description: Returns True if the form has been populated
			'
			'************************************************************************
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			'************************************************************************
			'  Name: Populated
			'
			'  Description: Populated property to be set to True when the form has been populated
			'
			'************************************************************************
			mblnPopulated = Value
		End Set
	End Property
	Public Property Dirty() As Boolean
		Get
			'************************************************************************
			'  Name: Dirty
			'
			'  Description: Returns True if a property on this form has
			'               been changed since the last Save
			'
			'************************************************************************

			'The Dirty property is exposed as Public so that it can be accessed
			'from other form modules. The only time it should be written to is
			'to set it CbOOL.False after the form has been saved. So there is no
			'need for the code Dirty = cbool.False in any other procedure in
			'the form.

			Dirty = mblnDirty

		End Get
		Set(ByVal Value As Boolean)
			'************************************************************************
			'  Name: Dirty
			'
			'  Description: Sets the Dirty Property for this form to the passed in
			'               value, and enables / disables the Save Button appropriatly
			'
			'************************************************************************

			On Error GoTo ErrLabel

			'Special processing for when form is originally being populated
			If Me.Populated Then

				'Do not change the Dirty flag if it is already set
				If Not mblnDirty Then
					If Value Then

					End If
				End If

				'Allocate the new value to the Dirty flag
				mblnDirty = Value

				' This line is reached only once Populated is True. While Initialise fills the
				' controls, every handler's Dirty = True is ignored, and Initialise sets the real
				' Dirty state itself at the end.
				EnableControls()

			End If

StartHere: 
			Exit Property

ErrLabel: 
			With Err
				' Only errors whose Source is the bare project name get this procedure's name
				' attached. A Source set by a deeper procedure is kept.
				Select Case UCase(.Source)
					Case "NORSAVEL"
						.Source = "frmFBIP46.Dirty (Property Let)"
				End Select
				.Raise(.Number, .Source, .Description)
			End With

			Resume StartHere
		End Set
	End Property

#End Region

	Private Sub chkEPM6_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEPM6.CheckStateChanged
		Dirty = True
	End Sub

	Private Sub chkEUCitizen_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEUCitizen.CheckStateChanged
		Dirty = True
	End Sub

	Private Sub chkSloan_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSloan.CheckStateChanged
		Dirty = True
	End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Dim lngAns As Long
		If Me.Dirty Then
			lngAns = MsgBox("Are you sure you want to lose your changes?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
			If lngAns = MsgBoxResult.No Then
				Exit Sub
			Else
				Me.Close()
			End If
		Else
			Me.Close()
		End If
	End Sub

	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		Call RunP46ExPatReport()
	End Sub

	Private Sub RunP46ExPatReport()
		'**************************************************************************
		'  Name: RunP46ExPatReport
		'
		'  Description: Runs the P46 ExPat report
		'
		'************************************************************************

		On Error GoTo ErrLabel

		Dim objReportValues As clsReportValues

		objReportValues = New clsReportValues
		With objReportValues
			' The report is run for the global current employee, not the PKEmployee property.
			.EmployeeId = (gobjGlobalData.CurrentEmployee.PKEmployee)
			.ReportId = 164
		End With

		Call InitReport(objReportValues, Nothing)

StartHere: 
		objReportValues = Nothing

		Exit Sub

ErrLabel: 
		With Err
			Select Case UCase(.Source)
				Case "NORSAVEL"
					.Source = "frmFBIP46.RunP46ExPatReport"
			End Select
		End With

		Call DisplayErrorMessage(Err)

		Resume StartHere
	End Sub

	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		On Error GoTo ErrLabel

		If SaveP46ExPat() Then
			cmdPrint.Enabled = True
			' Setting Dirty back to False disables Save through EnableControls.
			Dirty = False
		Else
			Call DisplayWarningMessage("The declaration could not be saved.")
		End If
StartHere: 
		Exit Sub

ErrLabel: 
		With Err
			Select Case UCase(.Source)
				Case "NORSAVEL"
					.Source = "frmFBIP46.cmdSave_Click"
			End Select
		End With
		Call DisplayErrorMessage(Err)
		Resume StartHere
	End Sub

	Private Sub cmdSubmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSubmit.Click
		Dim strWarningMessage As String

		On Error GoTo ErrLabel

		strWarningMessage = ""
		' These checks read the employee's current tax code. SaveP46ExPat sets it to BR or 0T for
		' these two statements, but BuildXML saves only after these checks pass. For a C or
		' not-indicated statement, the declaration must therefore be saved with the Save button
		' before Submit is pressed.
		If optOutside.Checked = True And gobjGlobalData.CurrentEmployee.CurTaxCode <> "BR" Then
			strWarningMessage = "The tax code must be BR W1/M1 for a 'C' declaration where the employee has indicated they have another job or receive a state or occupational pension"
			Call DisplayWarningMessage(strWarningMessage)
		ElseIf optNotIndicated.Checked = True And gobjGlobalData.CurrentEmployee.CurTaxCode <> "0T" Then
			strWarningMessage = "The tax code must be 0T W1/M1 if the employee has not indicated their present circumstances"
			Call DisplayWarningMessage(strWarningMessage)
		ElseIf txtSenderID.TextLength > 0 And txtPassword.TextLength > 0 Then
			If chkTestWebsite.CheckState = CheckState.Checked Then
				gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
			End If
			' An untouched mask reads as "  /  /". It leaves the stored TimeStamp unchanged and
			' gives no message.
			If IsDate(mecTimeStamp.Text) Then
				gobjGlobalData.TimeStamp = mecTimeStamp.Text
			ElseIf mecTimeStamp.Text = "  /  /" Then
			Else
				Call DisplayValidationMessage("Invalid Timestamp.")
				Exit Sub
			End If
			gobjGlobalData.SenderID = Trim(txtSenderID.Text)
			gobjGlobalData.Password = Trim(txtPassword.Text)

			Call UpdateFBIDetails(txtSenderID.Text, txtPassword.Text)

			' BuildXML opens the submission window only while Submit is True, so this must be set
			' before it is called.
			Submit = True

			Call BuildXML()
			cmdPrint.Enabled = True
		Else
			strWarningMessage = "You must enter the ID Authentication details to submit this document online."
			Call DisplayWarningMessage(strWarningMessage)
		End If
StartHere: 
		Exit Sub

ErrLabel: 
		With Err
			Select Case UCase(.Source)
				Case "NORSAVEL"
					.Source = "frmFBIP46.cmdBuildXML_Click"
			End Select
		End With

		Call DisplayErrorMessage(Err)

		Resume StartHere
	End Sub

	Private Sub BuildXML()
		'**************************************************************************
		'  Name: BuildXML
		'
		'  Description: This procedure prepares the P46SubmitDeclarations XML
		'         for submission to the Revenue
		'************************************************************************
		Dim xDocGovTalk As MSXML2.DOMDocument30
		Dim GovTalkData As clsGovTalkData
		Dim strFBIStatus As String
		Dim strMessage As String
		Dim blnSend As Boolean
		Dim blnOK As Boolean
		Dim cP46Declarations As VELRERIX.clsP46Declarations
		Dim objP46Declaration As VELRERIX.clsP46Declaration

		Dim intAnswer As Integer

		Dim frmFBIMain As frmFBIMain

		xDocGovTalk = Nothing
		GovTalkData = Nothing

		On Error GoTo ErrLabel


		strFBIStatus = ""
		strMessage = ""

		mstrCompany = gobjGlobalData.CurrentCompany.CompanyName

		' Saving first means the XML is built from the values just written. It also replaces
		' mobjP46ExPatDeclaration with the object whose fields are passed below.
		Call SaveP46ExPat()

		blnSend = True

		cP46Declarations = New VELRERIX.clsP46Declarations
		blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", (gobjGlobalData.CurrentEmployee.PKEmployee), cP46Declarations, "")
		If blnOK Then
			' Only the first P46Declaration row for the employee is checked. "S" means already
			' accepted, and "P" means sent but not yet accepted.
			objP46Declaration = cP46Declarations.Item(1)
			If objP46Declaration.P46Status = "S" Or objP46Declaration.P46Status = "P" Then
				If objP46Declaration.P46Status = "S" Then
					strMessage = "P46 has already been accepted for this employee. Are you sure you want to send it again?"
				ElseIf objP46Declaration.P46Status = "P" Then
					strMessage = "P46 has already been sent but not yet accepted. Are you sure you want to send again?"
				End If
				intAnswer = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
				If intAnswer = MsgBoxResult.Yes Then
					blnSend = True
					' Clearing the correlation ID and status before resending marks the stored
					' declaration as not yet sent.
					objP46Declaration.P46CorrelationID = ""
					objP46Declaration.P46Status = ""
					blnOK = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", cP46Declarations.Item(1))
				Else
					blnSend = False
				End If
			End If
			objP46Declaration = Nothing
		End If


		If blnSend Then

			If (mobjP46ExPatDeclaration Is Nothing) Then
				mobjP46ExPatDeclaration = New VELRERIX.clsP46ExPatDeclaration
			End If

			' If preparation fails, the form closes without building or sending anything.
			If PrepareXML(gobjGlobalData.CurrentCompany.PKCompany, 1) = False Then
				Me.Close()
				Exit Sub
			End If

			If chkTestWebsite.CheckState = CheckState.Checked Then
				' FBITest is set again from the check box on every submission, so it never keeps
				' the value from an earlier one.
				gobjGlobalData.FBITest = True
			Else
				gobjGlobalData.FBITest = False
			End If

			If BuildP46ExPatXML(xDocGovTalk, GovTalkData, strFBIStatus, gobjGlobalData.CurrentCompany.PKCompany, mstrCompany, PKEmployee, mobjP46ExPatDeclaration.EPM6Scheme, mobjP46ExPatDeclaration.SLoan, mobjP46ExPatDeclaration.Statement, mobjP46ExPatDeclaration.EUCommonWealthCitizen, mobjP46ExPatDeclaration.StartDate) Then

				If Me.Submit Then

					'The Form Is Modal
					frmFBIMain = New frmFBIMain
					With frmFBIMain
						.CompanyName_Renamed = mstrCompany
						.PKCompany = gobjGlobalData.CurrentCompany.PKCompany
						.xdocGovTalk = xDocGovTalk
						.GovTalkData = GovTalkData
						' ShowDialog blocks until the submission window closes. Only then does
						' this form close.
						.ShowDialog()
					End With
					frmFBIMain.Dispose()
					frmFBIMain = Nothing

					'When the Submit window closes, close this form
					Me.Close()

				End If

			End If

		End If

		' The form closes on every path that reaches here, including when the user declines to
		' resend.
		Me.Close()

StartHere: 
		Exit Sub

ErrLabel: 
		With Err
			Select Case UCase(.Source)
				Case "NORSAVEL"
					.Source = "frmFBIP46.BuildXML"
			End Select
		End With

		Call DisplayErrorMessage(Err)

		Resume StartHere
	End Sub

	Private Sub frmP46ExPat_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		' KeyPreview is set on the form, so F1 reaches this handler even while a child control has
		' focus.
		If e.KeyCode = Keys.F1 Then
			ShowHelp((Me))
		End If
	End Sub

	Private Sub frmP46ExPat_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'**************************************************************************
		'  Name: Form_Load
		'
		'  Description: Form_Load event provides form initialisation
		'
		'************************************************************************

		On Error GoTo ErrLabel

		Call Initialise()

StartHere: 
		Exit Sub

ErrLabel: 
		With Err
			Select Case UCase(.Source)
				Case "NORSAVEL"
					.Source = "frmFBIP46.Form_Load"
			End Select
			' Load errors are raised to whoever opened the form rather than shown here.
			.Raise(.Number, .Source, .Description)
		End With

		Resume StartHere
	End Sub

	Private Sub EnableControls()
		'**************************************************************************
		'  Name: EnableControls
		'
		'  Description: Enables the form's controls according to its state
		'
		'************************************************************************

		On Error GoTo ErrLabel

		If Dirty Then
			cmdSave.Enabled = True
		Else
			cmdSave.Enabled = False
		End If

		' The plan type can be chosen only while the student-loan box is ticked. Ticking the box
		' sets Dirty, which calls this again.
		If chkSloan.CheckState = CheckState.Checked Then
			grpSLoanPlanType.Enabled = True
		Else
			grpSLoanPlanType.Enabled = False
		End If

StartHere: 
		Exit Sub

ErrLabel: 
		With Err
			Select Case UCase(.Source)
				Case "NORSAVEL"
					.Source = "frmFBIP46.EnableControls"
			End Select
			.Raise(.Number, .Source, .Description)
		End With

		Resume StartHere
	End Sub

	Public Function SetDefaults()
		'************************************************************************
		'  Name: SetDefaults
		'
		'  Description: Sets default values for the P46Declaration
		'
		'************************************************************************

		Dim blnOK As Boolean

		On Error GoTo ErrLabel

		SetDefaults = False

		'Are we opening this as a developer
		If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
			' A developer machine is recognised by this folder. On it the test box is shown and
			' ticked by default, so submissions go to the test service.
			chkTestWebsite.Visible = True
			chkTestWebsite.CheckState = CheckState.Checked
			mecTimeStamp.Visible = True
			lblTimeStamp.Visible = True
		Else
			chkTestWebsite.Visible = False
			mecTimeStamp.Visible = False
			lblTimeStamp.Visible = False
		End If
		'Initialise the Timestamp to null
		mecTimeStamp.Text = "__/__/____"

		'Are we opening this from the payroll grid
		If Len(EmployeeName) > 0 Then
			' A name passed in through EmployeeName takes priority over the current employee's
			' name and staff number.
			lblName.Text = EmployeeName
		Else 'opening this from the employee screen
			With gobjGlobalData.CurrentEmployee
				If Len(.StaffNo) > 0 Then
					lblName.Text = .Forenames & " " & .Surname & " , " & .StaffNo
				Else
					lblName.Text = .Forenames & " " & .Surname
				End If
			End With
		End If

		'Are we opening this form via Employee Maintenance
		If EmpMaint Then
			'Format the Form
			Me.Width = TwipsToPixelsXNET(11175)

			' The company's own sender ID is used if it has one. Otherwise the first
			' FBIRegistration row fills the authentication fields.
			With gobjGlobalData.CurrentCompany
				If Len(.SenderId) > 0 Then
					txtSenderID.Text = .SenderId
					txtPassword.Text = .AuthenicationValue
					txtRetypePassword.Text = .AuthenicationValue
				Else
					Dim objFBIRegistrations As VELRERIX.clsFBIRegistrations
					objFBIRegistrations = New VELRERIX.clsFBIRegistrations
					blnOK = gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFullFieldList, objFBIRegistrations, Nothing, 0)
					If blnOK Then
						txtSenderID.Text = objFBIRegistrations(1).SenderId
						txtPassword.Text = objFBIRegistrations(1).AuthenicationValue
						txtRetypePassword.Text = objFBIRegistrations(1).AuthenicationValue
					End If
				End If

			End With
		Else
			'Format the Form
			Me.Width = TwipsToPixelsXNET(6435)
		End If

		With gobjGlobalData
			mecDateJoin.Text = .CurrentEmployee.JoinDate
		End With

		' This runs after the developer check, so an RTI-enabled company hides the
		' online-submission controls even on a developer machine.
		If gobjGlobalData.CurrentCompany.RTIEnabled Then
			fraAuthenication.Visible = False
			lblTimeStamp.Visible = False
			mecTimeStamp.Visible = False
			cmdSubmit.Visible = False
			chkTestWebsite.Visible = False
		End If
StartHere: 
		Exit Function

ErrLabel: 
		With Err
			Select Case UCase(.Source)
				Case "NORSAVEL"
					.Source = "frmFBIP46.SetDefaults"
			End Select
			.Raise(.Number, .Source, .Description)
		End With

		Resume StartHere
	End Function

	Public Function SaveP46ExPat() As Boolean
		'************************************************************************
		'  Name: SaveP46ExPat
		'
		'  Description: Saves standard values to the P46Declaration table
		'
		'************************************************************************
		Dim blnSaved As Boolean
		Dim blnNewEntry As Boolean
		Dim cP46ExPatDeclarations As VELRERIX.clsP46ExPatDeclarations
		Dim blnOK As Boolean
		Dim strTaxCode As String
		Dim blnCumulativeTaxBasis As Boolean

		strTaxCode = ""

		mobjP46ExPatDeclaration = New VELRERIX.clsP46ExPatDeclaration
		With mobjP46ExPatDeclaration

			'If the form isn't loading, then get updated values from controls
			If chkEUCitizen.CheckState = CheckState.Checked Then
				.EUCommonWealthCitizen = True
			Else
				.EUCommonWealthCitizen = False
			End If
			If optMore.Checked Then
				.Statement = "A"
			End If
			If optLess.Checked Then
				.Statement = "B"
			End If
			If optOutside.Checked Then
				.Statement = "C"
			End If
			' The not-indicated statement is stored as "2", not as a letter.
			' PopulateCurrentP46ExPat maps the same four codes back to the option buttons, so both
			' places must change together.
			If optNotIndicated.Checked Then
				.Statement = "2"
			End If

			If chkSloan.CheckState = CheckState.Checked Then
				.SLoan = True
				'Set the Student Loan Plan Type on the employee record
				If radSLoanPlan1.Checked Then
					' The plan type is stored on the employee record, not the declaration.
					' Clearing the student-loan box resets the employee to plan 1.
					gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1
				ElseIf radSLoanPlan2.Checked Then
					gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2
				End If
			Else
				.SLoan = False
				gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1
			End If
			'update the student loan plan type on the employee record
			blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)


			.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

			If chkEPM6.CheckState = CheckState.Checked Then
				.EPM6Scheme = True
			Else
				.EPM6Scheme = False
			End If

			If mecDateJoin.Text = DateEmpty() Then
				.StartDate = DateNotDefined()
			Else
				' SaveP46ExPat has no error handler of its own. If CDate fails on a partly typed
				' date, the error goes to the caller's handler, and nothing further in this
				' function runs.
				.StartDate = CDate(mecDateJoin.Text)
			End If
		End With


		cP46ExPatDeclarations = New VELRERIX.clsP46ExPatDeclarations
		blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", (gobjGlobalData.CurrentEmployee.PKEmployee), cP46ExPatDeclarations, "")
		blnSaved = blnOK

		' Whether the row is inserted or updated depends only on whether a declaration already
		' exists for the employee. Only the first one is used.
		If cP46ExPatDeclarations.Count > 0 Then
			blnNewEntry = False
		Else
			blnNewEntry = True
		End If

		If blnNewEntry Then
			'Save the record to the table
			blnSaved = gobjVELRERIX.TorteTecInsertEntity("P46ExPatDeclaration", mobjP46ExPatDeclaration, -1)
		Else
			'Populate new record with P46 registration reference information

			mobjP46ExPatDeclaration.PKP46ExPatDeclaration = cP46ExPatDeclarations.Item(1).PKP46ExPatDeclaration
			' A new declaration object is built on every save. Copying the stored key, error and
			' correlation ID stops the update from wiping the record's submission state.
			mobjP46ExPatDeclaration.P46ExPatError = cP46ExPatDeclarations.Item(1).P46ExPatError
			mobjP46ExPatDeclaration.P46ExPatCorrelationID = cP46ExPatDeclarations.Item(1).P46ExPatCorrelationID
			'Update the exsiting record
			blnSaved = gobjVELRERIX.TorteTecUpdateEntity("P46ExPatDeclaration", mobjP46ExPatDeclaration)
		End If


		'Update employee tax code in the employee table
		If blnSaved Then
			' Only statement C (BR) and the not-indicated statement (0T) change the tax code, and
			' both switch off the cumulative basis. Statements A and B leave the employee's tax
			' code and basis as they were.
			blnCumulativeTaxBasis = True
			With gobjGlobalData.CurrentEmployee
				If optOutside.Checked Then
					strTaxCode = "BR"
					blnCumulativeTaxBasis = False
				End If
				If optNotIndicated.Checked Then
					strTaxCode = "0T"
					blnCumulativeTaxBasis = False
				End If
				If optOutside.Checked Or optNotIndicated.Checked Then
					' frmEmployeeChanges must be open when a C or not-indicated statement is
					' saved. Its tax code box and _optTaxBasis_1 option are set so that form shows
					' the same code and basis being written to the employee record.
					With CType(Application.OpenForms("frmEmployeeChanges"), frmEmployeeChanges)
						.txtTaxCode.Text = strTaxCode
						._optTaxBasis_1.Checked = True
					End With
					gobjGlobalData.CurrentEmployee.CurTaxCode = strTaxCode
					gobjGlobalData.CurrentEmployee.CumulativeTaxBasis = blnCumulativeTaxBasis
					blnSaved = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
				End If

			End With

		End If

		' The global copy is replaced even when the save reports failure.
		gobjGlobalData.P46ExPatDeclaration = mobjP46ExPatDeclaration

		SaveP46ExPat = blnSaved

	End Function

	Public Function PopulateCurrentP46ExPat() As Boolean
		'************************************************************************
		'  Name: PopulateCurrentP46ExPat
		'
		'  Description: Populate the P46ExPatDeclaration for this employee, and save
		'               the values in local variables
		'
		'************************************************************************

		Dim cP46ExPatDeclarations As VELRERIX.clsP46ExPatDeclarations
		Dim blnOK As Boolean


		On Error GoTo ErrLabel

		PopulateCurrentP46ExPat = False

		cP46ExPatDeclarations = New VELRERIX.clsP46ExPatDeclarations

		blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", (gobjGlobalData.CurrentEmployee.PKEmployee), cP46ExPatDeclarations, "")
		If blnOK Then

			If cP46ExPatDeclarations(1).EUCommonWealthCitizen Then
				chkEUCitizen.CheckState = CheckState.Checked
			End If
			If cP46ExPatDeclarations(1).Statement = "A" Then
				optMore.Checked = True
			End If
			If cP46ExPatDeclarations(1).Statement = "B" Then
				optLess.Checked = True
			End If
			If cP46ExPatDeclarations(1).Statement = "C" Then
				optOutside.Checked = True
			End If
			If cP46ExPatDeclarations(1).Statement = "2" Then
				optNotIndicated.Checked = True
			End If
			If cP46ExPatDeclarations(1).SLoan Then
				chkSloan.CheckState = CheckState.Checked
			End If

			If cP46ExPatDeclarations(1).EPM6Scheme Then
				chkEPM6.CheckState = CheckState.Checked
			End If
			' A stored date earlier than the default column value is treated as no date and shown
			' as an empty mask.
			If cP46ExPatDeclarations(1).StartDate < GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
				mecDateJoin.Text = DateEmpty()
			Else
				' The dd/MM/yyyy format matches the ##/##/#### mask of mecDateJoin.
				mecDateJoin.Text = FormatString(CStr(cP46ExPatDeclarations(1).StartDate), "dd/MM/yyyy")
			End If
			If gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1 Then
				radSLoanPlan1.Checked = True
			ElseIf gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2 Then
				radSLoanPlan2.Checked = True
			End If

			'Save the P46 reference
			mobjP46ExPatDeclaration = cP46ExPatDeclarations.Item(1)

		Else

			'A P46ExPat record does not exist.
			cmdSave.Enabled = True

		End If

StartHere: 
		Exit Function

ErrLabel: 
		With Err
			Select Case UCase(.Source)
				Case "NORSAVEL"
					.Source = "frmFBIP46.PopulateCurrentP46ExPat"
			End Select
			.Raise(.Number, .Source, .Description)
		End With

		Resume StartHere

	End Function

	Private Function Initialise() As Boolean
		'************************************************************************
		'  Name: Initialise
		'
		'  Description: Initialise form
		'
		'************************************************************************
		Dim cP46ExPatDeclarations As VELRERIX.clsP46ExPatDeclarations
		Dim blnOK As Boolean
		On Error GoTo ErrLabel

		Call DisplayFormIcon((Me))

		' Populated stays False while SetDefaults and PopulateCurrentP46ExPat run, so the change
		' events they raise do not mark the form dirty.
		Populated = False

		gobjGlobalData.FBIType = qgFBIType.qgFBIP46Expat

		' SetDefaults loads the join date first. PopulateCurrentP46ExPat then replaces it with the
		' stored start date when a declaration exists.
		Call SetDefaults()
		Call PopulateCurrentP46ExPat()

		'Set the State of Form's Controls
		Populated = True

		cP46ExPatDeclarations = New VELRERIX.clsP46ExPatDeclarations
		blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", (gobjGlobalData.CurrentEmployee.PKEmployee), cP46ExPatDeclarations, "")
		' When no declaration is stored yet, the form starts dirty so that Save is enabled for the
		' first save.
		If blnOK Then
			Me.Dirty = False
		Else
			Me.Dirty = True
		End If

StartHere: 
		Exit Function

ErrLabel: 
		With Err
			Select Case UCase(.Source)
				Case "NORSAVEL"
					.Source = "frmFBIP46.Initialise"
			End Select
			.Raise(.Number, .Source, .Description)
		End With

		Resume StartHere

	End Function

	Private Sub mecDateJoin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateJoin.TextChanged
		'************************************************************************
		'  Name: mecDateJoin_TextChanged
		'
		'  Description: Allows detection of change to joindate value
		'
		'************************************************************************

		Me.Dirty = True

	End Sub

	Private Sub optLess_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLess.CheckedChanged
		' CheckedChanged also fires on the button being cleared. Checking only the newly selected
		' button stops one change from being handled twice.
		If eventSender.Checked Then
			Me.Dirty = True
		End If
	End Sub

	Private Sub optMore_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMore.CheckedChanged
		If eventSender.Checked Then
			Me.Dirty = True
		End If
	End Sub

	Private Sub optOutside_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOutside.CheckedChanged
		If eventSender.Checked Then
			Me.Dirty = True
		End If
	End Sub

	Private Sub optNotIndicated_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNotIndicated.CheckedChanged
		' This fires both when the button is selected and when it is cleared. Both mark the form
		' dirty.
		Me.Dirty = True
	End Sub

	Private Sub radSLoanPlan1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSLoanPlan1.CheckedChanged
		Me.Dirty = True
	End Sub

	Private Sub radSLoanPlan2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSLoanPlan2.CheckedChanged
		Me.Dirty = True
	End Sub
End Class
