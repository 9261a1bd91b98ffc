' Loads and edits the default company settings for the current user's section. Initialise clears
' Populated and fills the lookup combos through PopulateForm. It then either loads the section's
' existing default record in Update mode or builds a new one with starting values in Insert mode.
' Once Populated is True, setting Dirty maps the new value to a form state and calls
' EnableControls to switch the Save and Apply-to-all buttons. Every handler renames an error
' source of "NORSAVEL" (any case) to its own method name and re-raises the error with the same
' number and description.
Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

    Public WithEvents lblQuarterlyTaxText As System.Windows.Forms.Label
    Public WithEvents chkPayDirect As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Public WithEvents cboMonthly As System.Windows.Forms.ComboBox
    Public WithEvents cboFourWeeks As System.Windows.Forms.ComboBox
    Public WithEvents cboTwoWeeks As System.Windows.Forms.ComboBox
    Public WithEvents cboWeeks As System.Windows.Forms.ComboBox
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents cboPaidTaxMonth As System.Windows.Forms.ComboBox
    Public WithEvents chkOnePageCalcAuditReport As System.Windows.Forms.CheckBox
    Public WithEvents cboSection As System.Windows.Forms.ComboBox
    Public WithEvents lblSection As System.Windows.Forms.Label
    Public WithEvents rad24to29 As System.Windows.Forms.RadioButton
    Public WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Public WithEvents radEffectiveDateDayBefore As System.Windows.Forms.RadioButton
    Public WithEvents radEffectiveDateStartDate As System.Windows.Forms.RadioButton
    Public WithEvents radEffectiveDateStartOfPayPeriod As System.Windows.Forms.RadioButton

#Region "Properties"
	''' <summary>
	''' While this is False, the Dirty setter does nothing, so control events fired during loading
	''' neither mark the form changed nor touch the buttons.
	''' </summary>
	Public Property Populated() As Boolean
		' Populated
		' ---------
		Get
			Populated = mblnPopulated

		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value


		End Set
	End Property

	''' <summary>
	''' PopulateForm sets this to Update when a default record already exists for the section and to
	''' Insert when it builds a new one.
	''' </summary>
	Public Property ModificationMode() As modEnums.qgModificationModeEnum
		' ModificationMode
		' ----------------
		Get
			ModificationMode = mlngModificationMode

		End Get
		Set(ByVal Value As modEnums.qgModificationModeEnum)
			mlngModificationMode = Value


		End Set
	End Property

	Public Property Dirty() As Boolean
		' Dirty
		' -----
		Get
			Dirty = mblnDirty

		End Get
		Set(ByVal Value As Boolean)
			' The setter acts only when the form is populated; before that, the value is not even
			' stored, so Dirty keeps its previous value. True selects the Modification state (Save
			' on, Apply-to-all off) and False selects the Default state.
			Dim lngState As qgFormStateEnum

			On Error GoTo Dirty_Err

			If Me.Populated Then
				If Not mblnDirty Then
					If Value Then
					End If
				End If

				If Value Then
					lngState = qgFormStateEnum.qgFormStateModification
				Else
					lngState = qgFormStateEnum.qgFormStateDefault
				End If

				mblnDirty = Value

				Call EnableControls(lngState)
			End If


			Exit Property

' Only a source of "NORSAVEL" is replaced, so an error that already names a deeper method keeps
' that name as it passes back up.
Dirty_Err: 
			With Err
				If UCase(.Source) = "NORSAVEL" Then
					.Source = "frmDefaultCompany.Dirty (Property Let)"
				End If

				.Raise(Err.Number, .Source, Err.Description)
			End With

		End Set
	End Property
#End Region

#Region "CONTROL METHODS: Initialise"
	''' <summary>
	''' The order of steps matters here. Populated is cleared first so that filling controls cannot
	''' set Dirty. It is set True before Dirty = False, because otherwise the setter would skip
	''' EnableControls and Save would keep whatever state it had.
	''' </summary>
	Private Function Initialise() As Boolean
		' Initialise
		' ----------
		On Error GoTo Initialise_Err

		Me.Populated = False

		DisplayFormIcon(Me)

		Call PopulateSections(gobjGlobalData.CurrentUser.FKCurrentSection)
		Call PopulateForm()

		tabCompany.SelectedIndex = 0

		Me.Populated = True
		Me.Dirty = False
		' This is needed because EnableControls in the Default state enables Apply-to-all for
		' Bureau or Specialist users; it stays off here until a later state change.
		btnApplyToAllCompanies.Enabled = False

Initialise_Exit: 
		Exit Function


Initialise_Err: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmDefaultCompany.Initialise"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#Region "CONTROL METHODS: EnableControls"
	''' <summary>
	''' Sets button and field availability from the given state together with the global Bureau,
	''' Specialist and QPayMode flags and the annual option.
	''' </summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
		' EnableControls
		' --------------
		On Error GoTo EnableControls_Err

		' Page 0
		Select Case vlngState
			Case qgFormStateEnum.qgFormStateUnpopulated, qgFormStateEnum.qgFormStateDefault
				cmdSave.Enabled = False
				cmdClose.Enabled = True

			Case qgFormStateEnum.qgFormStateModification
				cmdSave.Enabled = True
				cmdClose.Enabled = True


		End Select

		' Users who are neither Bureau nor Specialist never see holiday credits and never get
		' Apply-to-all. For the others, Apply-to-all is available only while there are no unsaved
		' changes.
		If Not gobjGlobalData.Bureau And Not gobjGlobalData.Specialist Then
			chkShowHolidayCredits.Visible = False
			btnApplyToAllCompanies.Enabled = False

		Else
			Select Case vlngState
				Case qgFormStateEnum.qgFormStateUnpopulated, qgFormStateEnum.qgFormStateDefault
					btnApplyToAllCompanies.Enabled = True

				Case qgFormStateEnum.qgFormStateModification
					btnApplyToAllCompanies.Enabled = False


			End Select

		End If

		' The paid tax month can be chosen only when the annual option is checked.
		If optAnnual.Checked Then
			cboPaidTaxMonth.Enabled = True
		Else
			cboPaidTaxMonth.Enabled = False
		End If

		' The section selector appears only for Bureau or Specialist users who are in QPayMode;
		' both conditions are needed.
		If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (gobjGlobalData.CurrentUser.QPayMode = True) Then
			Me.lblSection.Visible = True
			Me.cboSection.Visible = True
		Else
			Me.lblSection.Visible = False
			Me.cboSection.Visible = False
		End If

		If Not (gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.FostersPort Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.FostersPortStarSuite Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.FostersStarSuite Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.FostersSelect) Then
		End If


		Exit Sub


EnableControls_Err: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmDefaultCompany.EnableControls"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub

#End Region

#Region "CONTROL METHODS: TidyForm"
	Private Sub TidyForm()
		' TidyForm
		' --------
		On Error GoTo TidyForm_Err


TidyForm_Exit: 
		Exit Sub


TidyForm_Err: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmDefaultCompany.TidyForm"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub

#End Region

#Region "CONTROL METHODS: LockUnlockUser"
	Private Function LockUnlockUser(ByVal vlngPKUser As Object, ByVal vlngAction As VELRERIX.clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean
		On Error GoTo LockUnlockUser_Err

		' The key is converted with CInt, so a key that is not numeric raises an error here, which
		' the handler below re-raises. The Boolean result comes from gobjVELRERIX.
		LockUnlockUser = gobjVELRERIX.TorteTecLockUnlockUser(CInt(vlngPKUser), vlngAction)


LockUnlockUser_Exit: 
		Exit Function


LockUnlockUser_Err: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmDefaultCompany.LockUnlockUser"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#Region "CONTROL METHODS: PopulateForm"
	Private Sub PopulateForm()
		' PopulateForm
		' ------------

		Dim rrecDefaultCompany As VELRERIX.clsDefaultCompany
		Dim rcolDefaultCompany As VELRERIX.clsDefaultCompanys
		Dim rcolBACSFileFormat As VELRERIX.clsLUBACSFileFormats
		Dim rcolPayFrequency As VELRERIX.clsLUPayFrequencys
		Dim lngDefaultLUBACSFileFormat As Integer
		Dim rcolWeeks As VELRERIX.clsPeriodWeeks
		Dim lngTaxYear As Integer
		Dim rcolMonths As VELRERIX.clsPeriodMonths
		Dim lngDefaultLUPayFrequency As Integer

		On Error GoTo PopulateForm_Err

		rcolPayFrequency = New VELRERIX.clsLUPayFrequencys
		rcolBACSFileFormat = New VELRERIX.clsLUBACSFileFormats
		' The category list is rebuilt on every call. Each label is padded with trailing spaces to
		' 11 characters; for example, "Company" (7) gets 4 spaces and "Department" (10) gets 1.
		mcolGLCodeCategories = New Collection
		mcolGLCodeCategories.Add("Company    ")
		mcolGLCodeCategories.Add("Division   ")
		mcolGLCodeCategories.Add("Department ")
		mcolGLCodeCategories.Add("Location   ")
		mcolGLCodeCategories.Add("Element    ")
		' Each masked date box has its mask removed, its text cleared and DateMask put back, so it
		' starts blank before PopulateCompanyControls fills it.
		mecWeekPayslipDate.Mask = ""
		mecWeekPayslipDate.Text = ""
		mecWeekPayslipDate.Mask = DateMask
		mecTwoWeekPayslipDate.Mask = ""
		mecTwoWeekPayslipDate.Text = ""
		mecTwoWeekPayslipDate.Mask = DateMask
		mecFourWeekPayslipDate.Mask = ""
		mecFourWeekPayslipDate.Text = ""
		mecFourWeekPayslipDate.Mask = DateMask


		mecWeekPayPeriodEnd.Mask = ""
		mecWeekPayPeriodEnd.Text = ""
		mecWeekPayPeriodEnd.Mask = DateMask
		mecTwoWeekPayPeriodEnd.Mask = ""
		mecTwoWeekPayPeriodEnd.Text = ""
		mecTwoWeekPayPeriodEnd.Mask = DateMask
		mecFourWeekPayPeriodEnd.Mask = ""
		mecFourWeekPayPeriodEnd.Text = ""
		mecFourWeekPayPeriodEnd.Mask = DateMask
		mecMonthPayslipDate.Mask = ""
		mecMonthPayslipDate.Text = ""
		mecMonthPayslipDate.Mask = DateMask
		mecMonthPayPeriodEnd.Mask = ""
		mecMonthPayPeriodEnd.Text = ""
		mecMonthPayPeriodEnd.Mask = DateMask

		Call PopulateFixedValueCombos()
		Call PopulateLUPayFrequencyCombo()
		Call PopulateLUBACSFileFormatCombo()


		' Re-populate form control arrays
		Call PopulateLUBanks()

		Call PopulateTaxDistricts()

		Call PopulateTaxDistrictCombo()

		Call PopulatePayslipType()
		Call PopulateCalculationMethodCombo()
		Call PopulatePaymentMethodCombo()
		Call PopulateNICode()

		' Codes
		Me.cboPaidTaxMonth.Items.Clear()
		' The list holds the numbers 1 to 12, so SelectedIndex 0 selects 1.
		For Index_Renamed As Integer = 1 To 12 Step 1
			Me.cboPaidTaxMonth.Items.Add(Index_Renamed)
		Next Index_Renamed

		Me.cboPaidTaxMonth.SelectedIndex = 0

		rcolDefaultCompany = New VELRERIX.clsDefaultCompanys
		' The default company is looked up by the user's current section. If several are returned,
		' only the first is used.
		If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", CInt(gobjGlobalData.CurrentUser.FKCurrentSection), rcolDefaultCompany, "") Then
			' Existing...
			Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
			rrecDefaultCompany = rcolDefaultCompany.Item(1)
			' A stored BasicPayAdjustment of -1 is shown as 0; any other value is left as it is.
			If rrecDefaultCompany.BasicPayAdjustment = -1 Then
				rrecDefaultCompany.BasicPayAdjustment = 0
			End If
			mlngPKDefaultCompany = rrecDefaultCompany.PKDefaultCompany
		Else
			Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert

			' In Insert mode the new record gets its starting values here. The BACS format and pay
			' frequency keys are filled only if their lookup tables load and contain "Standard
			' Format" and "Monthly".
			rrecDefaultCompany = New VELRERIX.clsDefaultCompany
			With rrecDefaultCompany
				If Not gobjGlobalData.Bureau And Not gobjGlobalData.Specialist Then
					.ShowHolidayCredits = False
				End If
				.AccountOffice = "Shipley"

				If SelectLUBACSFileFormatRecords(rcolBACSFileFormat) Then
					Call IdentifyLUBACSFileFormat("Standard Format", rcolBACSFileFormat, lngDefaultLUBACSFileFormat)
					.FKLUBACSFileFormat = lngDefaultLUBACSFileFormat
				End If

				.NICMethod = 0
				.SERelief = False
				.SchemeType = 0

				.StaffNoLength = 14
				.CalculationType = 0

				If SelectLUPayFrequencyRecords(rcolPayFrequency) Then
					Call IdentifyLUPayFrequencyRecord("Monthly", rcolPayFrequency, lngDefaultLUPayFrequency)
					.FKLUPayFrequency = lngDefaultLUPayFrequency
				End If
				.Rounding = CDbl("0.00")


				.BasicPayAdjustment = 0

				lngTaxYear = gobjGlobalData.PKLUTaxYear
				rcolWeeks = New VELRERIX.clsPeriodWeeks
				' The first period dates come from the tax year's week list: item 1 for weekly,
				' item 2 for two-weekly and item 4 for four-weekly. For example, a two-weekly
				' period covering weeks 1 and 2 takes week 2's pay and end dates. If the lookup
				' fails, these dates stay unset.
				If gobjVELRERIX.TorteTecSelectPeriodWeeksForTaxYear(lngTaxYear, rcolWeeks) Then
					.FirstWeeklyPayslipDate = rcolWeeks.Item(1).PayDate
					.FirstWeeklyPayPeriodEndDate = rcolWeeks.Item(1).WeekEndDate
					.FirstTwoWeeklyPayslipDate = rcolWeeks.Item(2).PayDate
					.FirstTwoWeeklyPayPeriodEndDate = rcolWeeks.Item(2).WeekEndDate
					.FirstFourWeeklyPayslipDate = rcolWeeks.Item(4).PayDate
					.FirstFourWeeklyPayPeriodEndDate = rcolWeeks.Item(4).WeekEndDate
				End If
				' As with the weeks, the monthly first dates and PopulateCurrentMonthDetails
				' depend on the month lookup succeeding.
				.DateOfEachMonth = 1
				lngTaxYear = gobjGlobalData.PKLUTaxYear
				rcolMonths = New VELRERIX.clsPeriodMonths
				If gobjVELRERIX.TorteTecSelectPeriodMonthsForTaxYear(lngTaxYear, rcolMonths) Then
					.FirstMonthlyPayslipDate = rcolMonths.Item(1).PayDate
					.FirstMonthlyPayPeriodEndDate = rcolMonths.Item(1).MonthEndDate
					Call PopulateCurrentMonthDetails()

				End If
			End With
		End If

		' Both branches end here, so the existing record or the new one fills the controls after
		' SetDefaultValues has run.
		Call SetDefaultValues()
		Call PopulateCompanyControls(rrecDefaultCompany)



PopulateForm_Exit: 
		Exit Sub


PopulateForm_Err: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmDefaultCompany.PopulateForm"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub

#End Region

End Class
