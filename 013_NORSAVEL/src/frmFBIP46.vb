''' <summary>
''' Edits one employee's P46 declaration: one of four circumstance options, two student-loan boxes
''' and a loan plan type. Saving writes a P46Declaration row keyed by the current employee, then
''' derives a tax code and basis and writes them into CurrentEmployee and into the open
''' frmEmployeeChanges form. Load runs Initialise, which fills the controls while Populated is
''' False, so the change events raised during filling do not set Dirty. Dirty in turn switches Save
''' and the plan-type group through EnableControls. Submit validates the tax code and credentials,
''' sets Submit and calls BuildXML, which saves, asks before resending and hands the built XML to
''' frmFBIMain.
''' </summary>
Friend Class frmFBIP46
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmFBIP46"

    ''' <summary>
    ''' Company name captured at the start of BuildXML; it is passed both to BuildP46XML and to the
    ''' send form.
    ''' </summary>
    Private mstrCompany As String

    ''' <summary>
    ''' Declaration the form works on. PopulateCurrentP46 loads the stored row into it, and every
    ''' SaveP46Declaration replaces it with a fresh object. BuildXML reads its P46Class and SLoan.
    ''' </summary>
    Private mobjP46Declaration As VELRERIX.clsP46Declaration

    ''' <summary>
    ''' When True, BuildXML builds no XML and only publishes the declaration to gobjGlobalData.
    ''' </summary>
    Private mblnMultiEmployee As Boolean

	''' <summary>
	''' When non-empty, SetDefaults shows this text as the name label instead of composing it from
	''' CurrentEmployee.
	''' </summary>
	Private mstrEmployeeName As String

	''' <summary>
	''' Passed to BuildP46XML as the employee key, while the stored-row lookups in this form use
	''' CurrentEmployee.PKEmployee instead.
	''' </summary>
	Private mlngPKEmployee As Integer

	''' <summary>
	''' Set True only by cmdSubmit_Click just before BuildXML; while False, BuildXML builds the XML
	''' but opens no send form.
	''' </summary>
	Private mblnSubmit As Boolean

	''' <summary>
	''' Chooses the wide layout with prefilled credentials (True) or the narrow one (False) in
	''' SetDefaults.
	''' </summary>
	Private mblnEmpMaint As Boolean

	''' <summary>
	''' True while the controls hold unsaved edits; EnableControls enables Save from it.
	''' </summary>
	Private mblnDirty As Boolean

	''' <summary>
	''' Kept False while Initialise fills the controls and set True afterwards; until then the Dirty
	''' setter ignores assignments.
	''' </summary>
	Private mblnPopulated As Boolean

	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property

	Public Property Dirty() As Boolean
		Get

			Dirty = mblnDirty

		End Get
		Set(ByVal Value As Boolean)
			On Error GoTo ErrLabel

			' Assignments made before Populated is True are dropped, so events raised while
			' loading neither change the flag nor touch the buttons.
			If Populated Then

				If Not mblnDirty Then
					'If the form is going from being clean to dirty
					If Value = True Then

					End If

				End If

				' Every accepted assignment, even one that repeats the current value, re-runs
				' EnableControls, which also refreshes the plan-type group from the loan boxes.
				mblnDirty = Value

				EnableControls()

			End If

			Exit Property
ErrLabel:
			' Errors raised with the project name as Source, compared without regard to case, are
			' relabelled with this member's name before being re-raised; the same handler pattern
			' appears throughout the form.
			With Err
				If UCase(.Source) = "NORSAVEL" Then
					.Source = "frmFBIP46.Dirty (Property Let)"
				End If
				.Raise(Err.Number, .Source, Err.Description)
			End With

		End Set
	End Property

	Public Property EmpMaint() As Boolean
		Get
			EmpMaint = mblnEmpMaint
		End Get
		Set(ByVal Value As Boolean)
			mblnEmpMaint = Value
		End Set
	End Property

	Public Property Submit() As Boolean
		Get
			Submit = mblnSubmit
		End Get
		Set(ByVal Value As Boolean)
			mblnSubmit = Value
		End Set
	End Property

	Public Property PKEmployee() As Integer
		Get
			PKEmployee = mlngPKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngPKEmployee = Value
		End Set
	End Property

	Public Property EmployeeName() As String
		Get
			EmployeeName = mstrEmployeeName
		End Get
		Set(ByVal Value As String)
			mstrEmployeeName = Value
		End Set
	End Property


	Public Property P46Declaration() As VELRERIX.clsP46Declaration
		Get
			P46Declaration = mobjP46Declaration
		End Get
		Set(ByVal Value As VELRERIX.clsP46Declaration)
			mobjP46Declaration = Value
		End Set
	End Property

	Public Property MultiEmployee() As Boolean
		Get
			MultiEmployee = mblnMultiEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnMultiEmployee = Value
		End Set
	End Property

	''' <summary>
	''' Runs BuildXML and displays any error rather than re-raising it.
	''' </summary>
	Private Sub cmdBuildXML_Click()

		On Error GoTo ErrLabel

		BuildXML()

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBIP46.cmdBuildXML_Click"
			End If
			Call DisplayErrorMessage(Err)
		End With

	End Sub

	''' <summary>
	''' Saves the form, checks the stored status and, unless the user declines a resend, prepares
	''' and builds the P46 XML; it closes the form on every path that ends normally.
	''' </summary>
	Private Sub BuildXML()

		Dim blnOkToSend As Boolean

        Dim xdocThis As MSXML2.DOMDocument30 = Nothing

		Dim objGovTalkData As clsGovTalkData = Nothing

		Dim strThisCorrelationID As String
		
		Dim strMsg As String

		Dim blnUpdate As Boolean

		Dim intReply As Integer

		Dim blnOK As Boolean

		Dim objP46Declarations As VELRERIX.clsP46Declarations

		Dim objP46Declaration As VELRERIX.clsP46Declaration

		On Error GoTo ErrLabel

		strMsg = ""
		strThisCorrelationID = ""

		mstrCompany = gobjGlobalData.CurrentCompany.CompanyName

		' Saving first makes mobjP46Declaration reflect the current controls. The save carries
		' over the stored status and correlation ID, so the check below still sees the previous
		' send state.
		Call SaveP46Declaration()

		'If multiple can't check
        blnOkToSend = True

		objP46Declarations = New VELRERIX.clsP46Declarations()

		' Only the first stored row for the current employee is examined; with no row at all,
		' sending goes ahead.
		If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objP46Declarations, "") Then

			objP46Declaration = objP46Declarations.Item(1)

			' Status "S" or "P" triggers a confirmation prompt; any other status, including an
			' empty one, skips it.
			If objP46Declaration.P46Status = "S" Or objP46Declaration.P46Status = "P" Then

                If objP46Declaration.P46Status = "S" Then
                    strMsg = "P46 has already been accepted for this employee. Are you sure you want to send it again?"

                ElseIf objP46Declaration.P46Status = "P" Then
                    strMsg = "P46 has already been sent but not yet accepted. Are you sure you want to send again?"

                End If

                intReply = MsgBox(strMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                ' Yes clears the correlation ID and status on the stored row before resending; No
                ' leaves blnOkToSend False, so the method falls through to the final Close.
                If intReply = MsgBoxResult.Yes Then
                    'this P46 will be sent again, need to reset the current status
                    blnOkToSend = True
                    objP46Declaration.P46CorrelationID = ""
                    objP46Declaration.P46Status = ""
                    blnUpdate = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", objP46Declarations.Item(1))
                Else
                    blnOkToSend = False
                End If

			End If

			objP46Declaration = Nothing

		End If

		If blnOkToSend Then

			' In multi-employee mode the form only makes sure a non-null declaration reaches
			' gobjGlobalData; no XML is built here.
			If Me.mblnMultiEmployee Then
				If mobjP46Declaration Is Nothing Then
					mobjP46Declaration = New VELRERIX.clsP46Declaration
				End If
                gobjGlobalData.P46Declaration = mobjP46Declaration
			Else

				' When PrepareXML fails, the form closes without building anything.
				blnOK = PrepareXML(gobjGlobalData.CurrentCompany.PKCompany, 1)

				If Not blnOK Then
					Me.Close()
				Else

					' FBITest mirrors the test-site box on each run.
					If chkTestWebsite.CheckState = CheckState.Checked Then
						gobjGlobalData.FBITest = True
					Else
						gobjGlobalData.FBITest = False
					End If

					' The class and student-loan flag come from the object just rebuilt by
					' SaveP46Declaration at the top of this method.
					blnOK = BuildP46XML(xdocThis, objGovTalkData, strThisCorrelationID, gobjGlobalData.CurrentCompany.PKCompany, mstrCompany, Me.PKEmployee, Me.mobjP46Declaration.P46Class, Me.mobjP46Declaration.SLoan, False)

					If blnOK Then
						' The send form is modal, so this form closes only after sending finishes.
						' When Submit is False, the built XML is discarded and the form still
						' closes below.
						If Me.Submit Then
							Dim frmSend As frmFBIMain = New frmFBIMain()
							With frmSend
								.CompanyName_Renamed = mstrCompany
								.PKCompany = gobjGlobalData.CurrentCompany.PKCompany
								.xdocGovTalk = xdocThis
								.GovTalkData = objGovTalkData
								.ShowDialog()
							End With
							frmSend = Nothing
							Me.Close()
						End If
					End If

				End If

			End If

		End If


		Me.Close()

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBIP46.BuildXML"
			End If
			Call DisplayErrorMessage(Err)
		End With

	End Sub
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Dim intReply As Long

        ' The confirmation appears only with unsaved edits; answering No keeps the form open.
        If Dirty Then
            'If the form is dirty then prompt before undoing
			intReply = MsgBox("Are you sure you want to lose your changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
			If intReply = vbNo Then
                ' User chose No.
                ' Do nothing
			Else
				' User chose Yes.
				Me.Close()
			End If
		Else
			Me.Close()
		End If

	End Sub

	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click

		On Error GoTo ErrLabel

        Dim clsReportValues As clsReportValues

		' Saves before printing so the stored declaration matches the screen, then previews report
		' 145 for the current employee through InitReport.
		Call SaveP46Declaration()

		clsReportValues = New clsReportValues

		With clsReportValues
			.PrintPreview = True
			.SelectionCode = "01"
            .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            .ReportId = 145

        End With

		InitReport(clsReportValues, Nothing)
		clsReportValues = Nothing

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBIP46.cmdPrint_Click"
			End If
			Call DisplayErrorMessage(Err)
		End With

	End Sub

	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        Dim blnOK As Boolean

		On Error GoTo ErrLabel

        ' Clearing Dirty afterwards disables Save through EnableControls.
        blnOK = SaveP46Declaration()
        Me.Dirty = False

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBIP46.cmdSave_Click"
			End If
			Call DisplayErrorMessage(Err)
		End With

    End Sub

	Private Sub cmdSubmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSubmit.Click

		Dim strValidationMsg As String = ""

		On Error GoTo ErrLabel

        ' Option index 2 needs the employee's current tax code to be "BR". The check reads the
        ' code stored before this save rewrites it, so with index 2 ticked and a stored "1257L",
        ' submission stops with a warning and nothing is saved.
        If (_optEmpCirc_2.Checked = True) And (gobjGlobalData.CurrentEmployee.CurTaxCode <> "BR") Then
            strValidationMsg = "The tax code must be BR using Cumulative Tax Basis for a 'C' declaration where the employee has indicated they have another job or receive a state or occupational pension"
            Call DisplayWarningMessage(strValidationMsg)
			Exit Sub
		End If

		' Not-indicated needs the current code to be "0T"; as above, the stored code is checked,
		' not the one the save would derive.
		If (optNotIndicated.Checked = True) And (gobjGlobalData.CurrentEmployee.CurTaxCode <> "0T") Then
			strValidationMsg = "The tax code must be 0T W1/M1 if the employee has not indicated their present circumstances"
			Call DisplayWarningMessage(strValidationMsg)
			Exit Sub
		End If

		' Both credential fields must be non-empty. Their raw lengths are tested, so text made
		' only of spaces passes.
		If (Me.txtSenderID.TextLength > 0) And (Me.txtPassword.TextLength > 0) Then

			' TestWebsite is set only when the box is checked; unchecked leaves whatever value the
			' global already held.
			If chkTestWebsite.CheckState = CheckState.Checked Then
				'if the check box is checked then it is the test website
				gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
			End If

			' check the date entry
			If IsDate(mecTimeStamp.Text) Then
				gobjGlobalData.TimeStamp = mecTimeStamp.Text

			Else
				' The masked box's empty text is accepted and leaves TimeStamp unchanged; any
				' other text that does not parse as a date rejects the submission.
				If mecTimeStamp.Text = "  /  /" Then
					' its empty so do nothing same as date

				Else
					' its got some characters that can't be a date
					Call DisplayValidationMessage("Invalid Timestamp.")
					Exit Sub
				End If
			End If

			' The globals receive trimmed values, while UpdateFBIDetails receives the text exactly
			' as typed.
			gobjGlobalData.SenderID = Trim(Me.txtSenderID.Text)
			gobjGlobalData.Password = Trim(Me.txtPassword.Text)

            Call UpdateFBIDetails(Me.txtSenderID.Text, Me.txtPassword.Text)

            ' Submit must be True before BuildXML so that a successful build opens the send form.
            Me.Submit = True
            Call BuildXML()

        Else
            strValidationMsg = "You must enter the ID Authentication details to submit this document online."
            Call DisplayWarningMessage(strValidationMsg)
        End If

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBIP46.cmdBuildXML_Click"
			End If
			Call DisplayErrorMessage(Err)
		End With

	End Sub

	Private Sub frmFBIP46_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 opens help for this form.
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
	End Sub
	
	Private Sub frmFBIP46_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
		
		On Error GoTo ErrLabel

		' Load errors are re-raised to the caller instead of being displayed here.
		Call Initialise()

		Exit Sub

		
ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBIP46.Form_Load"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With


    End Sub

	''' <summary>
	''' Fills the form in a fixed order: controls are set while Populated is False, and only
	''' afterwards is Dirty given its starting value.
	''' </summary>
	Private Function Initialise() As Boolean

		Dim objP46Declarations As VELRERIX.clsP46Declarations

		On Error GoTo ErrLabel

		Me.Populated = False

		Call DisplayFormIcon(Me)

        ' Marks the global filing type as P46 for the shared FBI routines.
        gobjGlobalData.FBIType = qgFBIType.qgFBIP46

		' set default values on the screen
		Call SetDefaults()

		' something on the screen to denote if we have a valid declaration held.
		Call PopulateCurrentP46()

        ' if i have a class for this employee then show it on the form
        Me.Populated = True

		objP46Declarations = New VELRERIX.clsP46Declarations()

		' With a stored row the form starts clean. Without one it starts dirty, so Save is enabled
		' for an employee who has no declaration yet.
		If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objP46Declarations, "") Then
			Me.Dirty = False
		Else
			Me.Dirty = True
		End If

        Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBIP46.Initialise"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Sets visibility, the name label, the form width and the credentials for the current company
	''' and mode.
	''' </summary>
	Public Function SetDefaults()
        Dim blnOK As Boolean

		On Error GoTo ErrLabel

        blnOK = False

        ' for live
        If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
            chkTestWebsite.Visible = True
            chkTestWebsite.CheckState = CheckState.Checked
            mecTimeStamp.Visible = True
            lblTimeStamp.Visible = True
        Else
            chkTestWebsite.Visible = False
            mecTimeStamp.Visible = False
            lblTimeStamp.Visible = False
        End If

        mecTimeStamp.Text = "__/__/____"

        ' Set the text boxes with the default values
		Dim objFBIRegistrations As VELRERIX.clsFBIRegistrations

		Dim objEmployee As VELRERIX.clsEmployee

		Dim objCompany As VELRERIX.clsCompany

		If Len(Me.EmployeeName) > 0 Then
			Me.lblName.Text = Me.EmployeeName
		Else

			objEmployee = gobjGlobalData.CurrentEmployee
			With objEmployee
				If Len(.StaffNo) > 0 Then
					' With Forenames "X", Surname "Y" and StaffNo "7", the label reads "X Y , 7";
					' without a staff number it reads "X Y".
					Me.lblName.Text = .Forenames & " " & .Surname & " , " & .StaffNo
				Else
					Me.lblName.Text = .Forenames & " " & .Surname
				End If
			End With
		End If

		If Me.EmpMaint Then
			' a maint version of the form - take up the whole screen
			Me.Width = TwipsToPixelsXNET(11175)
			' The company's own sender ID and authentication value come first; only when it has
			' none is the first FBIRegistration row, in declaration order, used.
			If Len(gobjGlobalData.CurrentCompany.SenderId) > 0 Then
				objCompany = gobjGlobalData.CurrentCompany
				Me.txtSenderID.Text = objCompany.SenderId
				Me.txtPassword.Text = objCompany.AuthenicationValue
				Me.txtRetypePassword.Text = objCompany.AuthenicationValue
			Else
				objFBIRegistrations = New VELRERIX.clsFBIRegistrations()
				If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.TorteTecSelectAllRows, objFBIRegistrations, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgsDeclarationOrder) Then

					'we got one
					Me.txtSenderID.Text = objFBIRegistrations.Item(1).SenderId
                    Me.txtPassword.Text = objFBIRegistrations.Item(1).AuthenicationValue
					Me.txtRetypePassword.Text = objFBIRegistrations.Item(1).AuthenicationValue
				End If

			End If

		Else
			' a non maint version so as to take up less space.... probably in employee changes
			Me.Width = TwipsToPixelsXNET(6435)

		End If

		' RTI-enabled companies lose the authentication frame, timestamp, Submit button and test
		' box. This runs after the directory check, so it overrides that check.
		If gobjGlobalData.CurrentCompany.RTIEnabled Then
			fraAuthenication.Visible = False
			lblTimeStamp.Visible = False
			mecTimeStamp.Visible = False
			cmdSubmit.Visible = False
			chkTestWebsite.Visible = False
		End If

        SetDefaults = blnOK

        Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBIP46.SetDefaults"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With


	End Function

	''' <summary>
	''' Copies the first stored row for the current employee onto the controls; with no stored row,
	''' option index 1 is preselected.
	''' </summary>
	Public Function PopulateCurrentP46() As Boolean

        Dim blnOK As Boolean

		On Error GoTo ErrLabel

        blnOK = False

		Dim objP46Declarations As VELRERIX.clsP46Declarations

		objP46Declarations = New VELRERIX.clsP46Declarations()

		If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objP46Declarations, "") Then

			With objP46Declarations

				' Each true DeclarationN flag ticks its own option, in order 1 to 4.
				If .Item(1).Declaration1 Then
					optEmpCirc(0).Checked = True
				End If

				If .Item(1).Declaration2 Then
					optEmpCirc(1).Checked = True
				End If

				If .Item(1).Declaration3 Then
					optEmpCirc(2).Checked = True
				End If

				If .Item(1).Declaration4 Then
					optNotIndicated.Checked = True
				End If

				' A stored loan ticks only "not fully repaid"; "repaying" is always cleared here,
				' so a loaded form meets the loan condition used when saving.
				If .Item(1).SLoan Then
					chkSLoanNotFullyRepaid.CheckState = CheckState.Checked

                    chkSLoanRepaying.CheckState = CheckState.Unchecked

				Else
					chkSLoanNotFullyRepaid.CheckState = CheckState.Unchecked

                    chkSLoanRepaying.CheckState = CheckState.Unchecked

                End If

				' The plan radio is set from the employee record, and only for plan types 1 and 2.
				If gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1 Then
					radSLoanPlan1.Checked = True
				ElseIf gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2 Then
					radSLoanPlan2.Checked = True
				End If

				' Keeping the stored row lets BuildXML use its class without re-reading it.
				mobjP46Declaration = objP46Declarations.Item(1)

			End With

		Else
			' default to no declaration and no student loan
			optEmpCirc(1).Checked = True
		End If

		PopulateCurrentP46 = blnOK

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBIP46.PopulateCurrentP46"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With


	End Function


    Public Function SaveP46Declaration() As Boolean

        Dim blnBasis As Boolean
        Dim blnOK As Boolean
        Dim blnSLoan As Boolean
        Dim blnInsert As Boolean
        Dim blnEmpUpdate As Boolean

		Dim frmMain As frmEmployeeChanges

		Dim colForms As FormCollection

		Dim strTaxCode As String = ""

		' A new object is built from the controls on every call; key, error, correlation ID and
		' status are added from the stored row further down.
		mobjP46Declaration = New VELRERIX.clsP46Declaration

		' build the object to send through to the BL for addding/updating
		With mobjP46Declaration
			' If a employee had more than one P46 then it should be edited, not sure if we will be allowing that at this point as they could only change tax code and student load at the moment.
			' For now it will update
			If optEmpCirc(0).Checked Then
				.Declaration1 = True
			Else
				.Declaration1 = False
			End If
			If optEmpCirc(1).Checked Then
				.Declaration2 = True
			Else
				.Declaration2 = False
			End If
			If optEmpCirc(2).Checked Then
				.Declaration3 = True
			Else
				.Declaration3 = False
			End If
			If optNotIndicated.Checked Then
				.Declaration4 = True
			Else
				.Declaration4 = False
			End If

			' A loan counts only with "not fully repaid" ticked and "repaying" clear. With both
			' ticked, SLoan is False and the employee's plan is reset to PlanType1.
			If (chkSLoanNotFullyRepaid.CheckState = CheckState.Checked) And (chkSLoanRepaying.CheckState = CheckState.Unchecked) Then
				.SLoan = True
				If radSLoanPlan1.Checked Then
					gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1
				ElseIf radSLoanPlan2.Checked Then
					gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2
				End If
                blnEmpUpdate = True
            Else
                .SLoan = False
                gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1
            End If

            ' save the change to include student load to the employee
            blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

			' object to save
			.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
			' The class number is derived from the four declaration flags just set.
			.P46Class = ReturnP46Class(mobjP46Declaration)

		End With

		' attempt to save it at this point
		Dim objP46Declarations As VELRERIX.clsP46Declarations

		objP46Declarations = New VELRERIX.clsP46Declarations()

		blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objP46Declarations, "")

		' An existing row is updated in place. Its key, error, correlation ID and status are carried onto
		' the new object so the update targets that row and keeps them.
		If objP46Declarations.Count > 0 Then
			blnInsert = False
		Else
			blnInsert = True
		End If

		If blnInsert Then
			blnOK = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", mobjP46Declaration, -1)
		Else
			mobjP46Declaration.PKP46Declaration = objP46Declarations.Item(1).PKP46Declaration
			mobjP46Declaration.P46Error = objP46Declarations.Item(1).P46Error
			mobjP46Declaration.P46CorrelationID = objP46Declarations.Item(1).P46CorrelationID
			mobjP46Declaration.P46Status = objP46Declarations.Item(1).P46Status

			blnOK = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", mobjP46Declaration)
		End If

		' The tax code, basis and loan flag are derived only after the declaration save succeeds.
		If blnOK Then

			blnBasis = True

			With gobjGlobalData.CurrentEmployee

                ' Option index 2 gives "BR" on a cumulative basis.
                If optEmpCirc(2).Checked Then
                    'C is a BR code on cumulative tax basis
                    strTaxCode = "BR"
                    blnBasis = True
                End If

                ' Not-indicated reuses the previous tax code on the employee-changes form,
                ' cumulative unless chkWM1 is ticked; with no previous code it falls back to "0T",
                ' non-cumulative.
                If optNotIndicated.Checked Then
                    ' get rid of any leftover tax code from a previous declaration
                    colForms = System.Windows.Forms.Application.OpenForms
                    ' This lookup, and the ones below, use the open frmEmployeeChanges form found
                    ' by name in Application.OpenForms.
                    frmMain = colForms("frmEmployeeChanges")
                    If (frmMain.txtPrevTaxCode.Text.Trim <> "") Then
                        strTaxCode = frmMain.txtPrevTaxCode.Text
                        If (frmMain.chkWM1.Checked) Then
                            blnBasis = False
                        Else
                            blnBasis = True
                        End If
                    Else
                        strTaxCode = "0T"
                        blnBasis = False
                    End If
                    blnEmpUpdate = True
                End If

                If optEmpCirc(2).Checked Or optNotIndicated.Checked Then
                    ' not yet done or done already
                    blnEmpUpdate = True
                ElseIf optEmpCirc(0).Checked Then
                    'A has a K or L code on non cumulative
                    strTaxCode = GetTaxCode(LeftString(frmMDI.cboTaxYear.Text, 4))
                    blnBasis = True
                    blnEmpUpdate = True
                ElseIf optEmpCirc(1).Checked Then
                    ' Option index 1 prefers the previous code and its W1/M1 box; otherwise it
                    ' uses GetTaxCode non-cumulatively.
                    colForms = System.Windows.Forms.Application.OpenForms
                    frmMain = colForms("frmEmployeeChanges")
                    If (frmMain.txtPrevTaxCode.Text.Trim <> "") Then
                        strTaxCode = frmMain.txtPrevTaxCode.Text
                        If (frmMain.chkWM1.Checked) Then
                            blnBasis = False
                        Else
                            blnBasis = True
                        End If
                    Else
                        strTaxCode = GetTaxCode(LeftString(frmMDI.cboTaxYear.Text, 4))
                        blnBasis = False
                    End If
                    blnEmpUpdate = True
                ElseIf (chkSLoanNotFullyRepaid.CheckState = CheckState.Checked) And (chkSLoanRepaying.CheckState = CheckState.Unchecked) Then
                    strTaxCode = GetTaxCode(LeftString(frmMDI.cboTaxYear.Text, 4))
                    blnBasis = False
                    blnEmpUpdate = True
                End If

                ' Both branches set blnEmpUpdate, so the employee update below runs on every
                ' successful declaration save.
                If (chkSLoanNotFullyRepaid.CheckState = CheckState.Checked) And (chkSLoanRepaying.CheckState = CheckState.Unchecked) Then
                    blnSLoan = True
                    blnEmpUpdate = True
                Else
                    blnSLoan = False
                    blnEmpUpdate = True
                End If

                If blnEmpUpdate Then
                    ' the values from the form and display
					colForms = System.Windows.Forms.Application.OpenForms
					frmMain = colForms("frmEmployeeChanges")

					' The derived values go to three places: the employee-changes form controls,
					' the CurrentEmployee object and the database. Basis True ticks
					' _optTaxBasis_0, basis False ticks _optTaxBasis_1.
					frmMain.txtTaxCode.Text = strTaxCode
                    If blnBasis Then
                        frmMain._optTaxBasis_0.Checked = True
                    Else
                        frmMain._optTaxBasis_1.Checked = True
                    End If

                    ' object
                    .CurTaxCode = strTaxCode
                    .CumulativeTaxBasis = blnBasis
                    .StudentLoan = blnSLoan
                    If gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2 Then
                        frmMain.optPlanType2.Checked = True
                    Else
                        frmMain.optPlanType1.Checked = True
                    End If
                    ' database
                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

                End If

            End With

		End If

		' make sure that the global knows what the edits were

		gobjGlobalData.P46Declaration = mobjP46Declaration

		SaveP46Declaration = blnOK

        Return SaveP46Declaration

    End Function

    ''' <summary>
    ''' Returns 1 to 4 for the first true declaration flag in order; with none true, the Integer
    ''' default 0 is returned.
    ''' </summary>
    Function ReturnP46Class(ByVal vobjP46Declaration As VELRERIX.clsP46Declaration) As Integer

		Dim intClass As Integer

        With vobjP46Declaration

            If .Declaration1 Then
				intClass = 1
			ElseIf .Declaration2 Then
				intClass = 2
			ElseIf .Declaration3 Then
				intClass = 3
			ElseIf .Declaration4 Then
				intClass = 4
			End If

        End With

		ReturnP46Class = intClass
    End Function

    Private Sub chkSLoan_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSLoanNotFullyRepaid.CheckStateChanged

		Me.Dirty = True
		
	End Sub
	
	Private Sub optEmpCirc_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEmpCirc.CheckedChanged
		
		' Only the button becoming checked sets Dirty, so one selection change marks the form
		' once.
		If eventSender.Checked Then
			Dim Index As Short = optEmpCirc.GetIndex(eventSender)
			Me.Dirty = True
		End If
	End Sub

	''' <summary>
	''' Save follows Dirty, and the plan-type group is enabled under the same loan condition
	''' SaveP46Declaration uses.
	''' </summary>
	Private Sub EnableControls()

		On Error GoTo ErrLabel

		If Me.Dirty Then
			' swop the status of the control to reflect the dirty flag
			cmdSave.Enabled = True

		Else
			' cant save as its clean and the status is not changed by the user
			cmdSave.Enabled = False

		End If

		If (chkSLoanNotFullyRepaid.CheckState = CheckState.Checked) And (chkSLoanRepaying.CheckState = CheckState.Unchecked) Then
			grpSLoanPlanType.Enabled = True

        Else
			grpSLoanPlanType.Enabled = False

		End If

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBIP46.EnableControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub

    Private Sub optNotIndicated_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNotIndicated.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkSLoanRepaying_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSLoanRepaying.CheckedChanged
        Dirty = True
        ' Ticking "repaying" also ticks "not fully repaid". That leaves the loan condition false,
        ' so the plan group is disabled.
        If chkSLoanRepaying.Checked = True Then
            chkSLoanNotFullyRepaid.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Both CheckedChanged and CheckStateChanged handle this box, so one click sets Dirty twice.
    ''' </summary>
    Private Sub chkSLoanRepaying_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSLoanRepaying.CheckStateChanged
        Dirty = True
    End Sub

    Private Sub radSLoanPlan2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSLoanPlan2.CheckedChanged
        Dirty = True
    End Sub

    Private Sub radSLoanPlan1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSLoanPlan1.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkSLoanNotFullyRepaid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSLoanNotFullyRepaid.CheckedChanged
        Dirty = True
        ' Clearing "not fully repaid" also clears "repaying", keeping the rule that "repaying"
        ' implies "not fully repaid".
        If chkSLoanNotFullyRepaid.Checked = False Then
            chkSLoanRepaying.Checked = False
        End If
    End Sub

End Class
