' Loads the company maintenance form from the selected company list entry and handles the form's
' add, delete, undo, close and save actions. PopulateCurrentCompany fetches the company, its bank
' accounts, AE letters, pension funds, contacts, pay-period calendars, extension and user link
' through gobjVELRERIX. It publishes the company to gobjGlobalData and the main form's company
' combo, then clears the dirty flags. The period detail functions read the calendar collections it
' filled, mapping a zero-based combo index to a one-based collection item. ModificationActions
' routes each action, and ModificationAddNew checks registration and closed-company state before
' switching to insert mode.
Imports System.Windows.Forms.Form
Imports System.Windows.Forms.MdiLayout
Imports VELRERIX

Partial Friend Class frmCompany
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Rebuilds every company-related control for the list entry at vlngListIndex. When the company
	''' recordset is empty, the global and local current company are cleared instead. The dirty
	''' flags are reset afterwards because loading writes to controls that would otherwise count as
	''' user edits.
	''' </summary>
	Private Sub PopulateCurrentCompany(ByVal vlngListIndex As Integer)
		'-----------------------------------------------------------------------------
		' Purpose : Load the screen with the current Company details
		
    On Error GoTo ErrLabel
        Dim blnPopulated As Boolean
        Dim blnResult As Boolean
        Dim objBankAccounts As VELRERIX.clsBankAccounts
        Dim objCompanyExtensions As clsCompanyExtensions
        Dim objCompanys As VELRERIX.clsCompanys
        Dim objUserCompanys As VELRERIX.clsUserCompanys
        Dim objDataItem As DataItem
        Dim objFrmMain As frmMain
        Dim lngBankAccountID As Integer
        Dim lngCompanyID As Integer
        ' Finds the open main form by name; when it is not open, a new instance is created so the
        ' later writes to cboCompany still have a target.
        Dim colForms As System.Windows.Forms.FormCollection = System.Windows.Forms.Application.OpenForms
        objFrmMain = CType(colForms.Item("frmMain"), frmMain)
        If objFrmMain Is Nothing Then
            objFrmMain = New frmMain
        End If

        ' Populated is saved and set False for the whole load and restored to its prior value at
        ' the end, so code that reads it while controls change sees False.
        blnPopulated = Populated
        Populated = False

        Call ClearCompanyAELetters()

        Dim objUserCompany As VELRERIX.clsUserCompany

        If mrstCompanys.RecordCount > 0 Then
            ' The list item's ID is the company key used for the first lookup; later child lookups
            ' switch to the loaded record's PKCompany.
            objDataItem = lstCompany.Items.Item(vlngListIndex)
            lngCompanyID = objDataItem.ID

            'Instantiate current Company
            objCompanys = New clsCompanys

            ' mobjCompany is replaced only when the select succeeds; otherwise it keeps the
            ' previously loaded company.
            If gobjVELRERIX.TorteTecSelectEntity("Company", lngCompanyID, objCompanys) Then
                mobjCompany = objCompanys.Item(1)
            End If

            gobjGlobalData.CurrentCompany = mobjCompany
            objFrmMain.cboCompany.Text = gobjGlobalData.CurrentCompany.CompanyName
            ' With CompRefInCompCbo set, the combo shows the client number, a space, then the
            ' name, e.g. ClientNumber "100" and CompanyName "Smith Ltd" give "100 Smith Ltd";
            ' otherwise only the name is shown.
            If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo = True Then
                objFrmMain.cboCompany.Text = mobjCompany.ClientNumber + " " + mobjCompany.CompanyName
            Else
                objFrmMain.cboCompany.Text = mobjCompany.CompanyName
            End If


            'Instantiate current PAYE Reference bank account
            objBankAccounts = New clsBankAccounts
            ' FKBankAccount links the company to its PAYE reference bank account record.
            lngBankAccountID = mobjCompany.FKBankAccount

            blnResult = gobjVELRERIX.TorteTecSelectEntity("BankAccount", lngBankAccountID, objBankAccounts)

            mobjBankAccount = objBankAccounts.Item(1)

            'Instantiate current HMRC account
            lngBankAccountID = mobjCompany.FKBankAccountHMRC

            ' The same collection object is reused for the HMRC account lookup, and
            ' mobjBankAccountHMRC is assigned only when the collection holds items, so otherwise
            ' it keeps its earlier value.
            blnResult = gobjVELRERIX.TorteTecSelectEntity("BankAccount", lngBankAccountID, objBankAccounts)
            If objBankAccounts.Count > 0 Then
                mobjBankAccountHMRC = objBankAccounts.Item(1)
            End If

            ' Later child lookups are keyed on the loaded record's primary key.
            lngCompanyID = mobjCompany.PKCompany

            'Instantiate current AE Letters
            mcolCompanyAELetterss = New clsCompanyAELetterss
            blnResult = gobjVELRERIX.TorteTecSelectEntityByFK("CompanyAELetters", "Company", lngCompanyID, mcolCompanyAELetterss, "")


            ' The pension fund and contact combos are filled before the AE letter pension
            ' selection below, which looks up an index in cboAELetterPension and needs its items
            ' to exist.
            PopulatePensionFund(cboFundName, lngCompanyID)
            PopulateAEPensionFund(lngCompanyID, cboAEFundName)
            PopulateAELetterPensionFund(lngCompanyID, cboAELetterPension)
            PopulateAEContacts(mobjCompany.PKCompany, cboGeneralAEQueries)
            PopulateAEContacts(mobjCompany.PKCompany, cboSignatoryAELetters)
            PopulateAEContacts(mobjCompany.PKCompany, cboEmpOptOut)
            PopulateAEContacts(mobjCompany.PKCompany, cboEmpOptIn)

            ' The AE letters are read again using the global current company, and the first letter
            ' record's FKPensionFund picks the matching entry in cboAELetterPension.
            If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyAELetters", "Company", gobjGlobalData.CurrentCompany.PKCompany, mcolCompanyAELetterss, "") Then
                If mcolCompanyAELetterss.Count > 0 Then
                    cboAELetterPension.SelectedIndex = GetListIndexFromItemDataCbo(cboAELetterPension, mcolCompanyAELetterss.Item(1).FKPensionFund)

                End If
            End If

            'Instantiate current CompanyMonths
            mcolCompanyMonths.Clear()
            ' Each pay-period collection is cleared before it is refilled, so periods of the
            ' previously shown company do not remain.
            blnResult = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(lngCompanyID, mcolCompanyMonths)

            lngCompanyID = mobjCompany.PKCompany

            'Instantiate current CompanyWeeks
            mcolCompanyWeeks.Clear()
            blnResult = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(lngCompanyID, mcolCompanyWeeks)

            'Instantiate current CompanyTwoWeeks
            mcolCompanyTwoWeeks.Clear()
            blnResult = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(lngCompanyID, mcolCompanyTwoWeeks)

            'Instantiate current CompanyFourWeeks
            mcolCompanyFourWeeks.Clear()
            blnResult = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(lngCompanyID, mcolCompanyFourWeeks)

            ' Control population runs after all the data above is loaded, because these calls read
            ' mobjCompany, the bank account fields and the period collections.
            Call PopulateCompanyControls(mobjCompany)
            Call PopulateBankAccountControls(mobjBankAccount)
            Call PopulateBankAccountControlsHMRC(mobjBankAccountHMRC)

            Call PopulateDeclarations(mobjCompany.PKCompany)
            'Populate the tabCalendar controls
            Call PopulateCompanyWeekControls(mcolCompanyWeeks, 1)
            Call PopulateCompanyTwoWeekControls(mcolCompanyTwoWeeks, 1)
            Call PopulateCompanyFourWeekControls(mcolCompanyFourWeeks, 1)
            Call PopulateCompanyMonthControls(mcolCompanyMonths, 1)

            'Default values in email text
            'Company specific default values in email text
            Call PopulateDefaultCompanyAELetter(mobjCompany.PKCompany)
            ' After the default AE letter text is loaded, the AE letter controls are put into the
            ' default form state.
            Call EnableAELetterControls(qgFormStateEnum.qgFormStateDefault)

            objCompanyExtensions = New clsCompanyExtensions
            'If Company extension exists then populate its controls, else default the costing option.

            If gobjVELRERIX.TorteTecSelectEntityByFK("Companyextension", "Company", lngCompanyID, objCompanyExtensions, "") Then
                ' Only the first extension record is shown; without any extension record the first
                ' costing option is checked as the default.
                PopulateCompanyExtensionControls(objCompanyExtensions.Item(1))

            Else
                optCosting(0).Checked = True
             
            End If

            ''Populate current UserCompany
            objUserCompanys = New clsUserCompanys
            gobjVELRERIX.TorteTecSelectUserCompanysForCompany(lngCompanyID, objUserCompanys)

            ' Picks the first user-company link whose FKUser matches the logged-in user; if none
            ' matches, CurrentUserCompany keeps its existing value.
            For Each objUserCompany In objUserCompanys.CollectionObj
                If objUserCompany.FKUser = gobjGlobalData.CurrentUser.PKUser Then
                    gobjGlobalData.CurrentUserCompany = objUserCompany
                    Exit For
                End If
            Next

            SetCostings(lngCompanyID)
            PopulateCalendarSettings()

        Else
            ' Empty company list: nothing is current, so the globals and the main form's combo
            ' text are cleared.
            gobjGlobalData.CurrentCompany = Nothing
            mobjCompany = Nothing
            objFrmMain.cboCompany.Text = ""
        End If

        HolGPPerChanged = False

        colForms = Nothing
        objFrmMain = Nothing

        ' Loading has just written every control, so all section and postponement dirty flags are
        ' cleared to mark the form as unchanged.
        Dirty = False
        DirtySection = False
        Dirty2WeeklyPostponement = False
        Dirty4WeeklyPostponement = False
        DirtyMonthlyPostponement = False
        DirtyWeeklyPostponement = False
        DirtyDelayAssessment = False
        DirtyMonthlyNewEmpPostponement = False
        Dirty2WeeklyNewEmpPostponement = False
        Dirty4WeeklyNewEmpPostponement = False
        DirtyWeeklyNewEmpPostponement = False
        DirtyPRPAlignRelevantPayPeriod = False
        DirtyDelayNewEmpAssessment = False
        Populated = blnPopulated

		Exit Sub
		
' Errors whose source is this project get this method's name as source; errors from other sources
' keep theirs, and all are raised again to the caller.
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = ("frmCompany.PopulateCurrentCompany")
			.Raise(.Number, .Source, .Description)
		End With
		
	End Sub
	
	''' <summary>
	''' Shows the pay date and period end of the tax month selected in cboTaxMonth, returning False
	''' when nothing is selected.
	''' </summary>
	Private Function PopulateCurrentMonthDetails() As Boolean
		'-----------------------------------------------------------------------------
		' Purpose : Load the screen with the current CompanyMonth details
		
    On Error GoTo ErrLabel

        Dim blnPopulated As Boolean
        Dim lngMonth As Integer

        If cboTaxMonth.SelectedIndex >= 0 Then
            ' SelectedIndex is zero-based and the collection is one-based, so the third month
            ' (index 2) reads Item(3); an index of -1 means no selection and skips this branch.
            lngMonth = cboTaxMonth.SelectedIndex + 1

            blnPopulated = Populated
            Populated = False

            ' The stored dates are converted with CDate and shown in the form's DateFormat.
            mecMonthPayslipDate.Text = FormatString(CDate(mcolCompanyMonths.Item(lngMonth).PayDate), DateFormat)
            mecMonthPayPeriodEnd.Text = FormatString(CDate(mcolCompanyMonths.Item(lngMonth).MonthEndDate), DateFormat)

            Populated = blnPopulated

            PopulateCurrentMonthDetails = True
        Else
            PopulateCurrentMonthDetails = False
        End If
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = ("frmCompany.PopulateCurrentMonthDetails")
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Same mapping as the monthly version, for the weekly calendar: cboTaxWeek index 0 reads
	''' mcolCompanyWeeks.Item(1). Unlike the monthly version, Populated is not toggled while the
	''' text boxes are written.
	''' </summary>
	Private Function PopulateCurrentWeekDetails() As Boolean
		'-----------------------------------------------------------------------------
		' Purpose : Load the screen with the current CompanyWeek details
		
    On Error GoTo ErrLabel

        Dim lngWeek As Integer

        If cboTaxWeek.SelectedIndex >= 0 Then
            lngWeek = cboTaxWeek.SelectedIndex + 1

            mecWeekPayslipDate.Text = FormatString(CDate(mcolCompanyWeeks.Item(lngWeek).PayDate), DateFormat)
            mecWeekPayPeriodEnd.Text = FormatString(CDate(mcolCompanyWeeks.Item(lngWeek).WeekEndDate), DateFormat)

            PopulateCurrentWeekDetails = True
        Else
            PopulateCurrentWeekDetails = False
        End If

		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = ("frmCompany.PopulateCurrentWeekDetails")
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Two-weekly calendar counterpart: the selected cboTaxTwoWeek index plus one picks the
	''' mcolCompanyTwoWeeks item whose pay date and week end date are shown.
	''' </summary>
	Private Function PopulateCurrentTwoWeekDetails() As Boolean
		'-----------------------------------------------------------------------------
		' Purpose : Load the screen with the current CompanyWeek details
		
    On Error GoTo ErrLabel

        Dim lngWeek As Integer

        If cboTaxTwoWeek.SelectedIndex >= 0 Then
            lngWeek = cboTaxTwoWeek.SelectedIndex + 1

            mecTwoWeekPayslipDate.Text = FormatString(CDate(mcolCompanyTwoWeeks.Item(lngWeek).PayDate), DateFormat)
            mecTwoWeekPayPeriodEnd.Text = FormatString(CDate(mcolCompanyTwoWeeks.Item(lngWeek).WeekEndDate), DateFormat)

            PopulateCurrentTwoWeekDetails = True
        Else
            PopulateCurrentTwoWeekDetails = False
        End If
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = ("frmCompany.PopulateCurrentWeekDetails")
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function

    ''' <summary>
    ''' Four-weekly calendar counterpart: the selected cboTaxFourWeek index plus one picks the
    ''' mcolCompanyFourWeeks item whose pay date and week end date are shown.
    ''' </summary>
    Private Function PopulateCurrentfourWeekDetails() As Boolean
        '-----------------------------------------------------------------------------
        ' Purpose : Load the screen with the current CompanyWeek details

        On Error GoTo ErrLabel

        Dim lngWeek As Integer

        If cboTaxFourWeek.SelectedIndex >= 0 Then
            lngWeek = cboTaxFourWeek.SelectedIndex + 1

            mecFourWeekPayslipDate.Text = FormatString(CDate(mcolCompanyFourWeeks.Item(lngWeek).PayDate), DateFormat)
            mecFourWeekPayPeriodEnd.Text = FormatString(CDate(mcolCompanyFourWeeks.Item(lngWeek).WeekEndDate), DateFormat)

            PopulateCurrentfourWeekDetails = True
        Else
            PopulateCurrentfourWeekDetails = False
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = ("frmCompany.PopulateCurrentWeekDetails")
            .Raise(.Number, .Source, .Description)
        End With

    End Function

	''' <summary>
	''' Loads the default email subject and body texts into the form's fields. It returns True once
	''' the settings are applied, whether or not a default record was found.
	''' </summary>
	Public Function SetDefaultCompanyEmailValues() As Boolean
		'-----------------------------------------------------------------------------
		' Purpose : Load the default email subject and message text
		
		Dim objContact As clsContact
		' A result of False can only reach the caller if an error occurs before the error handler
		' is installed.
		Dim objDefaultCompanys As clsDefaultCompanys
		
		objContact = New clsContact
		objDefaultCompanys = New clsDefaultCompanys
		
		'No default company email values
		SetDefaultCompanyEmailValues = False
		
		On Error GoTo ErrLabel
		
		' When the bureau email message is not in use, the most recent DefaultCompany record
		' supplies all four texts; if the select finds nothing, all four fields keep their
		' previous values.
		If (Not gobjGlobalData.CurrentConfiguration.UseBureauEmailMessage) Then
			If gobjVELRERIX.TorteTecSelectEntityLatest("DefaultCompany", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, objDefaultCompanys) Then
				mstrEmailSubject = objDefaultCompanys.Item(1).EmailSubject
				mstrEmailBody = objDefaultCompanys.Item(1).EmailMessage
				mstrCompanyEmailSubject = objDefaultCompanys.Item(1).CompanyEmailSubject
				mstrCompanyEmailBody = objDefaultCompanys.Item(1).CompanyEmailMessage
			
			End If
		Else
			' With the bureau message in use, only the general subject and body are blanked; the
			' company-specific subject and body are left unchanged.
			mstrEmailSubject = ""
			mstrEmailBody = ""
		End If
		
		SetDefaultCompanyEmailValues = True
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.SetDefaultCompanyEmailValues"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	''' <summary>
	''' Carries out one toolbar-style action. It returns False only when a save fails, and True for
	''' every other action.
	''' </summary>
	Private Function ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum) As Boolean
		'-----------------------------------------------------------------------------
		' Purpose : Do the required modification action
		
		ModificationActions = True
		
		On Error GoTo ErrLabel
		
		Select Case vlngAction
			Case qgModificationActionEnum.qgModificationActionNew
                Call ModificationAddNew()
			Case qgModificationActionEnum.qgModificationActionDelete
                Call ModificationDeleteData()
                ' After a delete or undo, no unsaved changes remain, so every dirty flag is
                ' cleared.
                Dirty = False
                DirtySection = False
                Dirty2WeeklyPostponement = False
                Dirty4WeeklyPostponement = False
                DirtyMonthlyPostponement = False
                DirtyWeeklyPostponement = False
                DirtyDelayAssessment = False
                DirtyMonthlyNewEmpPostponement = False
                Dirty2WeeklyNewEmpPostponement = False
                Dirty4WeeklyNewEmpPostponement = False
                DirtyWeeklyNewEmpPostponement = False
                DirtyDelayNewEmpAssessment = False
                DirtyPRPAlignRelevantPayPeriod = False
            Case qgModificationActionEnum.qgModificationActionUndo
                Call ModificationUndo()
                Dirty = False
                DirtySection = False
                Dirty2WeeklyPostponement = False
                Dirty4WeeklyPostponement = False
                DirtyMonthlyPostponement = False
                DirtyWeeklyPostponement = False
                DirtyDelayAssessment = False
                DirtyMonthlyNewEmpPostponement = False
                Dirty2WeeklyNewEmpPostponement = False
                Dirty4WeeklyNewEmpPostponement = False
                DirtyWeeklyNewEmpPostponement = False
                DirtyDelayNewEmpAssessment = False
                DirtyPRPAlignRelevantPayPeriod = False
                
                ' If undo leaves no company loaded, the form stays in insert mode so the next save
                ' creates a record.
                If IsNothing(mobjCompany) Then
                    ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                End If
			Case qgModificationActionEnum.qgModificationActionClose
                Call Close()
			Case qgModificationActionEnum.qgModificationActionSave

                ' Only the main Dirty and DirtySection flags are cleared after a successful save;
                ' the postponement flags are left as they are.
                If ModificationSave Then
                    Populated = True
                    Dirty = False
                    DirtySection = False
                Else
                    ModificationActions = False
                End If
		End Select
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = ("frmCompany.ModificationActions")
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
    ''' <summary>
    ''' Puts the form into insert mode for a new company, unless the registration details limit the
    ''' installation to a single open company.
    ''' </summary>
    Private Sub ModificationAddNew()
        '-----------------------------------------------------------------------------
        ' Purpose : Add a new Company

        On Error GoTo ErrLabel

        Dim strMsg As String

        ' First gate: for these registration codes or the lite demo, with a current company, an
        ' open current company blocks the add whenever any company record in the list is open. A
        ' closed current company falls through to insert mode.
        If (gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8005 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7005 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7007 _
            Or gobjGlobalData.CurrentConfiguration.PayrollLiteDemo) _
            And Not gobjGlobalData.CurrentCompany Is Nothing Then

            'when payroll lite is enabled only allow access to multi-company features if the company is closed
            If gobjGlobalData.CurrentCompany.Closed <> True Then

                ' BOF and EOF both true means an empty recordset, so the scan is skipped and the
                ' add proceeds.
                If Not (mrstCompanys.BOF And mrstCompanys.EOF) Then
                    mrstCompanys.MoveFirst()
                    While mrstCompanys.EOF <> True

                        ' The first open company found shows the message and ends the add; the add
                        ' continues only if every record is closed.
                        If mrstCompanys.Fields("blnClosed").Value = False Then
                            strMsg = "To enable multi-company features please contact TALMEVIK Sales on 0100 000 0000 or sales@payroll-vendor.example"
                            DisplayInformationMessage(strMsg)
                            Exit Sub
                        End If
                        mrstCompanys.MoveNext()

                    End While
                End If
            End If

        ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 Is Nothing _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup4 Is Nothing _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8010 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8050 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8100 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8250 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8500 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8599 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7010 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7050 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7100 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7250 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7500 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7599 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8012 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8052 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8102 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8252 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8502 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8599 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7012 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7052 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7102 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7252 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7502 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7599 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8007 Then

            'TALMEVIK-700 multi company removed from client 
            'when payroll lite is enabled only allow access to multi-company features if the company is closed
            If gobjGlobalData.CurrentCompany.Closed <> True Then

                ' In this second gate every path ends at the Exit Sub below, so a new company is
                ' never created for these codes. An open current company shows the message only if
                ' an open record is found; a closed one always shows it.
                If Not (mrstCompanys.BOF And mrstCompanys.EOF) Then
                    mrstCompanys.MoveFirst()
                    While mrstCompanys.EOF <> True

                        If mrstCompanys.Fields("blnClosed").Value = False Then
                            strMsg = "To enable multi-company features please contact TALMEVIK Sales on 0100 000 0000 or sales@payroll-vendor.example"
                            DisplayInformationMessage(strMsg)
                            Exit Sub
                        End If
                        mrstCompanys.MoveNext()

                    End While
                End If
            Else
                strMsg = "To enable multi-company features please contact TALMEVIK Sales on 0100 000 0000 or sales@payroll-vendor.example"
                DisplayInformationMessage(strMsg)
            End If
            Exit Sub
        End If

        ' From here the form is cleared and defaulted for a new record, with Dirty set so the
        ' blank company counts as unsaved.
        ModificationMode = qgModificationModeEnum.qgModificationModeInsert
        ClearControls(Me)
        Call SetDefaultValues()

        'Set focus on the first field
        tabCompany.SelectedIndex = 0
        Dirty = True

        ' New companies start with RTI onboarding enabled and ticked.
        chkRTIOnBoarded.Enabled = True
        chkRTIOnBoarded.Checked = True
        txtCompanyName.Focus()
        Exit Sub

' Errors are raised again to the caller, with this method's name as source when the source is the
' project itself.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = ("frmCompany.ModificationAddNew")
            .Raise(.Number, .Source, .Description)
        End With


    End Sub


End Class
