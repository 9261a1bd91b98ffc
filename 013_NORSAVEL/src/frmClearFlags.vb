' Lets a user clear the "printed" flags for payslips, P45s or P14/P60s, for a chosen pay frequency
' and range of pay periods. On load, Initialise fills the report list and calls
' PopulateFormByReport, which uses SetPayFrequency to tick the current employee's pay-frequency
' option; that tick fills the start and end period combos. Choosing a report rebuilds the shared
' gobjReportValues.SelectionCode, a comma list of codes that later decides which control values
' are copied into gobjReportValues. Clearing runs only when no other user is logged on, and
' ClearFlags then builds a where clause and updates one flag column. Event handlers show errors to
' the user, while helper methods re-raise them to their caller.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Friend Class frmClearFlags
	Inherits System.Windows.Forms.Form
	Private Const mstr_MODULE_NAME As String = "frmClearFlags"
	
	''' <summary>
	''' Holds the pay frequency of the option most recently ticked; OptPayFreqClicked sets it and
	''' the PayFrequency property exposes it.
	''' </summary>
	Private mstrPayFrequency As modEnums.qgPayFrequency
	
	''' <summary>
	''' Gates the report combo handlers. While it is False, changing the report does not refresh the
	''' form, which lets Initialise select the first report without doing that work twice.
	''' </summary>
	Private mblnPopulated As Boolean
	
	Private mobjCompany As VELRERIX.clsCompany
	Private mcolCompanys As VELRERIX.clsCompanys
	
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal value As Boolean)
			mblnPopulated = value
		End Set
	End Property
	
	Public Property PayFrequency() As modEnums.qgPayFrequency
		Get
			PayFrequency = mstrPayFrequency
		End Get
		Set(ByVal value As modEnums.qgPayFrequency)
			mstrPayFrequency = value
		End Set
	End Property
	
	''' <summary>
	''' Keeps the end period from falling below the start. The texts are compared as integers, so
	''' start "9" with end "10" is left alone, while end "5" against start "10" is reset to "10".
	''' Here and in the other handlers, an error whose source is "NORSAVEL" is renamed to the
	''' handler before the message is shown.
	''' </summary>
	Private Sub cboEnd_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEnd.SelectedIndexChanged

		On Error GoTo ErrLabel
		
		If cboStart.Text <> "" And cboEnd.Text <> "" Then
			
			If CInt(cboEnd.Text) < CInt(cboStart.Text) Then
				cboEnd.Text = cboStart.Text
			End If 
			
		End If 
		
ExitSub: 
		Exit Sub 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.cboEnd_Click"
			End If
			Call DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	''' <summary>
	''' Text and index changes of the report combo run the same two steps, but only once Initialise
	''' has set Populated. The form is refreshed first, so OptPayFreqClicked, reached through that
	''' refresh, still sees the previous report's selection code.
	''' </summary>
	Private Sub cboReports_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboReports.TextChanged
		On Error GoTo ErrLabel
		
		If Populated = True Then
			Call PopulateFormByReport()
			Call BuildSelectionCode((cboReports.Text))
		End If 
		
ExitSub: 
		Exit Sub 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.cboReports_Change"
			End If
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub cboReports_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboReports.SelectedIndexChanged
		On Error GoTo ErrLabel
		
		If Populated = True Then
			Call PopulateFormByReport()
			Call BuildSelectionCode((cboReports.Text))
		End If 
		
ExitSub: 
		Exit Sub 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.cboReports_Click"
			End If
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	''' <summary>
	''' When the start moves to or past the end, the end follows it, so start "12" with end "8"
	''' makes the end "12". An empty end is also filled from the start, so a range that has only a
	''' start gets an end as well.
	''' </summary>
	Private Sub cboStart_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStart.SelectedIndexChanged
		On Error GoTo ErrLabel
		If cboStart.Text <> "" And cboEnd.Text <> "" Then
			If CInt(cboStart.Text) >= CInt(cboEnd.Text) Then
				cboEnd.Text = cboStart.Text
			End If
		End If
		If cboEnd.Text = "" Then 
			cboEnd.Text = cboStart.Text
		End If
		
ExitSub: 
		Exit Sub 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.cboStart_click"
			End If
			Call DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	''' <summary>
	''' When checked, the range covers every listed period of the frequency: the options are
	''' disabled and the combos are set to the first and last items, for example 1 and 53 for
	''' weekly. Each index change also runs the combo handlers' end-not-below-start check.
	''' </summary>
	Private Sub chkAllPayFreq_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAllPayFreq.CheckStateChanged
		On Error GoTo ErrLabel
		
		If chkAllPayFreq.CheckState = System.Windows.Forms.CheckState.Checked Then
			
			fraPayFrequency.Enabled = False
			optPayFrequencyWeekly.Enabled = False
			optPayFrequency2Weekly.Enabled = False
			optPayFrequency4Weekly.Enabled = False
			optPayFrequencyMonthly.Enabled = False
			
			' ShowControlColourcbo is called with the edit type before the selection and with the
			' display type after it, so while all frequencies are ticked the combos finish in
			' display style.
			Call ShowControlColourcbo(cboEnd, modEnums.qgControlTypeEnum.qgControlTypeEdit)
			Call ShowControlColourcbo(cboStart, modEnums.qgControlTypeEnum.qgControlTypeEdit)
			
			If cboStart.Items.Count > 0 Then
				cboStart.SelectedIndex = 0
			End If
			
			If cboEnd.Items.Count > 0 Then
				cboEnd.SelectedIndex = cboEnd.Items.Count - 1
			End If
			
			Call ShowControlColourcbo(cboEnd, modEnums.qgControlTypeEnum.qgControlTypedisplay)
			Call ShowControlColourcbo(cboStart, modEnums.qgControlTypeEnum.qgControlTypedisplay)
			
		Else
			
			fraPayFrequency.Enabled = True
			optPayFrequencyWeekly.Enabled = True
			optPayFrequency2Weekly.Enabled = True
			optPayFrequency4Weekly.Enabled = True
			optPayFrequencyMonthly.Enabled = True
			
			Call ShowControlColourcbo(cboEnd, modEnums.qgControlTypeEnum.qgControlTypeEdit)
			Call ShowControlColourcbo(cboStart, modEnums.qgControlTypeEnum.qgControlTypeEdit)
			
		End If
		
ExitSub: 
		Exit Sub 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.chkAllPayFreq_Click"
			End If
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Clearing goes ahead only when the user list loads and ShowOtherLoggedOnUsers returns False.
	''' Otherwise the user is told to wait until the other users have logged out. On this normal
	''' path the previous cursor is put back at the end.
	''' </summary>
	Private Sub cmdClearFlags_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearFlags.Click
		On Error GoTo ErrLabel
		
		Dim objCursor As System.Windows.Forms.Cursor
		Dim objUsers As VELRERIX.clsUsers
		
		objCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		objUsers = New VELRERIX.clsUsers
		If gobjVELRERIX.TorteTecSelectEntities("User", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.ConstantMode, objUsers, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.NoSortOrder) = True Then
			If ShowOtherLoggedOnUsers("Clear Flags", objUsers) = False Then 
				Call ClearFlags()
			Else
				Call DisplayInformationMessage("Flags can not be Cleared until all other users are logged out.")
			End If
		End If
		
		System.Windows.Forms.Cursor.Current = objCursor
		
ExitSub: 
		Exit Sub 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.ClearFlags"
			End If
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	''' <summary>
	''' F1 opens help for this form.
	''' </summary>
	Private Sub frmClearFlags_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		
		Select Case e.KeyCode
			Case System.Windows.Forms.Keys.F1
				Call ShowHelp(Me)
		End Select
		
	End Sub
	
	Private Sub frmClearFlags_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrLabel
		
		Call Initialise()
		
ExitSub: 
		Exit Sub 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.Form_Load"
			End If
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	''' <summary>
	''' Unticking one option and ticking another raise two CheckedChanged events, and only the call
	''' with vblnChecked True does any work. That call refills both period combos for the ticked
	''' frequency: 53 periods for weekly, 54 for two-weekly, 56 for four-weekly and 12 for monthly.
	''' When the selection code contains "04", it also picks a default start period.
	''' </summary>
	Private Sub OptPayFreqClicked(ByVal vblnChecked As Boolean)
		
		Dim strTemp As String
		
		If vblnChecked = True Then
			
			On Error GoTo ErrLabel
			
			strTemp = ""
			
			If optPayFrequencyWeekly.Checked = True Then
				
				Call PopulateStartEndPeriods(1, 53)
				mstrPayFrequency = modEnums.qgPayFrequency.qgWeekly
				strTemp = "Weekly"
				
			ElseIf optPayFrequency2Weekly.Checked = True Then 
				
				Call PopulateStartEndPeriods(1, 54)
				mstrPayFrequency = modEnums.qgPayFrequency.qgTwoWeekly
				strTemp = "2-weekly"
				
			ElseIf optPayFrequency4Weekly.Checked = True Then 
				
				Call PopulateStartEndPeriods(1, 56)
				mstrPayFrequency = modEnums.qgPayFrequency.qgFourWeekly
				strTemp = "4-weekly"
				
			ElseIf optPayFrequencyMonthly.Checked = True Then 
				
				Call PopulateStartEndPeriods(1, 12)
				mstrPayFrequency = modEnums.qgPayFrequency.qgMonthly
				strTemp = "Monthly"
				
			End If
			
			'Fault 6373 and 5387
			If InStr(gobjReportValues.SelectionCode, "04") > 0 Then
				
				' InStr matches a substring, so "03,04,06,35" gives position 4 and the defaults
				' are set. If no option is ticked, the text passed is empty.
				Call PopulatePayWmCombosByPayFreq(strTemp)
				
			End If
			
ExitSub: 
			Exit Sub 
ErrLabel: 
			With Err
				If .Source = My.Application.Info.AssemblyName Then
					.Source = "frmClearFlags.optPayFrequency_Click"
				End If
				' Re-raising sends the error back to the event handler that started the call, and
				' that handler shows it.
				.Raise(Err.Number, .Source, Err.Description)
			End With
			
		End If
		
	End Sub
	
	''' <summary>
	''' Fills both combos with the same numbers, from iStep to iTimePeriod in steps of iStep. For
	''' example, (1, 53) gives "1" to "53", and (2, 10) would give "2", "4", "6", "8", "10". Str
	''' puts a leading space before positive numbers, which LTrim removes so the items compare
	''' cleanly with plain period texts. Clearing the combos first drops any earlier selection, and
	''' the returned string is empty.
	''' </summary>
	Public Function PopulateStartEndPeriods( _
				   ByVal iStep As Short, _
				   ByVal iTimePeriod As Short) _
				   As String
		
		Dim i As Short
		
		On Error GoTo ErrLabel
		
		PopulateStartEndPeriods = ""
		
		cboStart.Items.Clear()
		cboEnd.Items.Clear()
		
		For i = iStep To iTimePeriod Step iStep
			cboStart.Items.Add(LTrim(Str(i)))
			cboEnd.Items.Add(LTrim(Str(i)))
		Next i
		
ExitFunction: 
		Exit Function 
ErrLabel: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "frmClearFlags.PopulateStartEndPeriods"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' The order of steps matters here. Populated is cleared so that selecting the first report
	''' does not trigger the handlers' refresh; the form is then refreshed once explicitly, and only
	''' after that are the handlers enabled. The selection code is built from whatever text the
	''' combo holds before the list is filled, and it is not rebuilt when the first report is
	''' selected here.
	''' </summary>
	Private Function Initialise() As Boolean
		
		On Error GoTo ErrLabel
		
		Call DisplayFormIcon(Me)
		
		Populated = False
		' A new gobjReportValues replaces the shared instance, so values from earlier selections
		' do not carry into this form.
		gobjReportValues = New clsReportValues
		
		'Fault 3013 - Build Selection Code based on report combo text
		Call BuildSelectionCode((cboReports.Text))
		
		Call PopulateForm()
		
		'fault 14994 Reports Form Populates twice
		cboReports.SelectedIndex = 0
		
		Call PopulateFormByReport()
		
		Populated = True
		
ExitFunction: 
		Exit Function 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.Initialise"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	
	''' <summary>
	''' Adds the three reports whose flags can be cleared. ClearFlags maps each of these exact texts
	''' to a flag column.
	''' </summary>
	Private Sub PopulateForm()
		
		On Error GoTo ErrLabel
		
		cboReports.Items.Add("Payslips QC01")
		cboReports.Items.Add("P45")
		cboReports.Items.Add("P14 P60s")
		
ExitProc: 
		Exit Sub 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.str_PROC_NAME"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	''' <summary>
	''' For "P14 P60s", and for "HMRC Remittance", which is not in the list, no frequency is set.
	''' Every other report ticks the current employee's pay-frequency option, which in turn refills
	''' the period combos. The controls are then enabled to suit the report.
	''' </summary>
	Private Function PopulateFormByReport() As Boolean
		
		'NOTE: This proc only works if the combo selected is a valid entry already
		
		On Error GoTo ErrLabel
		
		Dim mobjPays As VELRERIX.clsPays
		
		Select Case cboReports.Text
			
			Case "HMRC Remittance", "P14 P60s"
				
			Case Else 'records on a pay period basis are selected
				
				mobjPays = New VELRERIX.clsPays
				
				If gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), mobjPays) = True Then
					Call SetPayFrequency(CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency))
				Else
					Call SetPayFrequency(CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency))
				End If
				
		End Select
		
		Call EnableControls()
		
ExitFunction: 
		Exit Function 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.PopulateFormByReport"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Acts only in QPayMode, only on enabled combos and only when the selection code contains
	''' "04". The start gets a default period from SetPayPeriod. For weekly or monthly pay the end
	''' is then set equal to the start, giving a one-period range such as 14 to 14; for two- and
	''' four-weekly pay the end keeps its value.
	''' </summary>
	Public Function PopulatePayWmCombosByPayFreq( _
					ByVal vstrPayFrequency As String) _
					As Boolean
		
		Dim lngPayPeriod As Integer
		
		On Error GoTo ErrLabel
		
		PopulatePayWmCombosByPayFreq = False
		
		
		If gobjGlobalData.CurrentUser.QPayMode = True Then
			
			If cboStart.Enabled = True Then
				'fault 6373 and 5387
				If InStr(gobjReportValues.SelectionCode, "04") > 0 Then
					Call SetPayPeriod(vstrPayFrequency, lngPayPeriod)
				End If
			End If
			
			If cboEnd.Enabled = True Then
				'fault 6373 and 5387
				If InStr(gobjReportValues.SelectionCode, "04") > 0 Then
					If vstrPayFrequency <> "2-weekly" And vstrPayFrequency <> "4-weekly" Then
						cboEnd.Text = cboStart.Text
					End If
				End If
			End If
			
		End If
		
ExitFunction: 
		Exit Function 
ErrLabel: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "frmClearFlags.PopulatePayWmCombosByPayFreq"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Looks up the lookup row for the key and reads the first item's text. Quarterly, Half-Yearly
	''' and Annual have no option of their own and tick Monthly; an unmatched text or a failed
	''' lookup leaves the options as they are. Ticking an option that was not already ticked raises
	''' its CheckedChanged event, which refills the period combos.
	''' </summary>
	Public Function SetPayFrequency( _
				   ByVal vlngFKLUPayFrequency As Integer) _
				   As Boolean
		
		Dim mobjLUPayFrequencys As VELRERIX.clsLUPayFrequencys
		Dim strPayFrequencyTemp As String
		
		On Error GoTo ErrLabel
		
		mobjLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
		
		If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, mobjLUPayFrequencys) = True Then
			
			strPayFrequencyTemp = mobjLUPayFrequencys.Item(1).PayFrequency
			Select Case strPayFrequencyTemp
				Case "Weekly"
					optPayFrequencyWeekly.Checked = True
				Case "2-weekly"
					optPayFrequency2Weekly.Checked = True
				Case "4-weekly"
					optPayFrequency4Weekly.Checked = True
				Case "Monthly", "Quarterly", "Half-Yearly", "Annual" 
					optPayFrequencyMonthly.Checked = True
			End Select
			
		End If
		
		SetPayFrequency = True
		
ProcExit: 
		Exit Function 
ErrLabel: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "frmClearFlags.SetPayFrequency"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	'Populate the cboStart control with the most popular PayWm for the supplied pay frequency.
	Public Function SetPayPeriod(ByVal vstrPayFrequency As String, _
		ByRef rlngMostPopularPayPeriod As Integer) As Boolean
		
		' If the company tree's selected node name starts with "Emp", the current employee's last
		' period is used; otherwise GetMostPopularPayPeriodForPayFreq supplies one. Values below 1
		' are raised to 1 for weekly or monthly, 2 for two-weekly and 4 for four-weekly, so 0 on
		' two-weekly pay becomes 2. The result is written to the start combo and returned through
		' rlngMostPopularPayPeriod. frmMain must be open and have a selected node.
		Dim lngPayPeriod As Integer
		Dim mobjLUPayFrequencys As VELRERIX.clsLUPayFrequencys
		Dim mobjLUPayFrequency As VELRERIX.clsLUPayFrequency
		Dim frmTemp As frmMain
		Dim strFromPayFreq As String
		Dim strToPayFreq As String
		Dim enmPayAction As modEnums.qgPayActionEnum
		
		On Error GoTo ErrLabel
		
		'     Note: Daily only needed as all reports can be printed daily. Otherwise on reports
		'     form it can only be printed monthly.
		'
		frmTemp = CType(System.Windows.Forms.Application.OpenForms("frmMain"), frmMain)
		If LeftString(frmTemp.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
			lngPayPeriod = CInt(gobjGlobalData.CurrentEmployee.LastPayWM)
		Else
			enmPayAction = modEnums.qgPayActionEnum.qgPayActionNone
			Call GetMostPopularPayPeriodForPayFreq(vstrPayFrequency, lngPayPeriod, enmPayAction, 0)
		End If
		
		'Fault 11651 - P45s - if company change in pay frequency then adjust the most popular pay period
		If gobjReportValues.ReportId = 82 Then
			
			'NOTE: Ref Part 1 Para A17
			
			mobjLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
			' For report 82, when the employee is paid weekly, two-weekly or four-weekly, the
			' period is replaced by SetNewTaxWM's result for a weekly-to-monthly change, minus
			' one. The loop stops at the employee's frequency row whether or not the period was
			' adjusted.
			If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.ConstantMode, mobjLUPayFrequencys, False, False) Then
				For	Each mobjLUPayFrequency In mobjLUPayFrequencys.CollectionObj
					If mobjLUPayFrequency.PKLUPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency Then
						If mobjLUPayFrequency.PayFrequency = "Weekly" Or mobjLUPayFrequency.PayFrequency = "2-weekly" Or mobjLUPayFrequency.PayFrequency = "4-weekly" Then
							'An employee can never have only one pay period left in the current tax year
							'If a company is changing to/from monthly pay, then if you have passed week 9 then there is no point in doing any P45s.
							strFromPayFreq = "Weekly"
							strToPayFreq = "Monthly"
							lngPayPeriod = SetNewTaxWM(lngPayPeriod, strFromPayFreq, strToPayFreq) - 1
							'-Specifically we set it to one before the change start. so we set the most popular PayWM to remain the same if you are within the first 9 post-change weeks,
							'-else we start as if it were the start of the year so start at 10th last pay period
						End If
						Exit For
					End If
				Next mobjLUPayFrequency
			End If
		End If
		
		Select Case vstrPayFrequency
			Case "Weekly", "Monthly"
				'Note: month to fix a known fault in GetMostPopularPayPeriodForPayFreq when run in Monthly mode. Even when run in Weekly mode with a January 1st Payday
				'This occured as no payslip has been printed with a PayWM of 0
				If lngPayPeriod < 1 Then
					lngPayPeriod = 1
				End If
				
			Case "2-weekly"
				If lngPayPeriod < 1 Then
					lngPayPeriod = 2
				End If
				
			Case "4-weekly"
				If lngPayPeriod < 1 Then
					lngPayPeriod = 4
				End If
				
		End Select
		
		cboStart.Text = CStr(lngPayPeriod)
		rlngMostPopularPayPeriod = lngPayPeriod
		
		SetPayPeriod = True
		frmTemp = Nothing
		
ProcExit: 
		Exit Function 
ErrLabel: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "frmClearFlags.SetPayPeriod"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' PrepareReportValues copies the control values into gobjReportValues before AddWhereSQL
	''' builds strSQL. The flag column is then chosen by report: the payslip and P45 flags are on
	''' tblPay and the P14/P60 flag is on tblEmployee, and a report not listed leaves the column
	''' name empty. The message and a True result follow only a successful update.
	''' </summary>
	Public Function ClearFlags() As Boolean
		
		Dim lngRowsAffected As Integer
		Dim strSQL As String
		Dim strFlagField As String
		Dim blnSuccess As Boolean
		
		On Error GoTo ErrLabel
		
		strFlagField = ""
		strSQL = ""
		
		Call PrepareReportValues()
		
		Call AddWhereSQL(strSQL, "")
		
		Select Case cboReports.Text
			Case "Payslips QC01"
				strFlagField = "tblPay.blnPayslipPrinted"
			Case "P45"
				strFlagField = "tblPay.blnP45Printed"
			Case "P14 P60s"
				strFlagField = "tblEmployee.blnP14P60Printed"
		End Select
		
		blnSuccess = gobjVELRERIX.TorteTecUpatePrintedReportsFlags(strSQL, False, strFlagField, lngRowsAffected)
		If blnSuccess = True Then
			Call DisplayInformationMessage(cboReports.Text & " flags have been cleared.")
		End If
		
		ClearFlags = blnSuccess
		
ProcExit: 
		Exit Function 
ErrLabel: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "frmClearFlags.ClearFlags"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	
	''' <summary>
	''' P14/P60s need no periods or frequency, so those controls are disabled. P45 keeps the periods
	''' and frequency but sets vblnEnable False, which disables the all-frequencies and leavers
	''' boxes. Every other report, payslips included, enables everything. The two check boxes always
	''' follow vblnEnable.
	''' </summary>
	Private Sub EnableControls()
		
		Dim vblnEnable As Boolean
		
		On Error GoTo ErrLabel
		
		Select Case cboReports.Text
			
			Case "HMRC Remittance", "P14 P60s"
				'-- don't need to select an employee, a weekly list of all employees is produced
				vblnEnable = False
				cboStart.Enabled = False
				cboEnd.Enabled = False
				fraTaxPeriods.Enabled = False
				fraPayFrequency.Enabled = vblnEnable
				
			Case "P45"
				vblnEnable = False
				cboStart.Enabled = True
				cboEnd.Enabled = True
				fraTaxPeriods.Enabled = True
				fraPayFrequency.Enabled = True
				
			Case Else
				vblnEnable = True
				cboStart.Enabled = vblnEnable
				cboEnd.Enabled = vblnEnable
				fraTaxPeriods.Enabled = vblnEnable
				fraPayFrequency.Enabled = vblnEnable
				
		End Select
		
		chkAllPayFreq.Enabled = vblnEnable
		chkIncLeavers.Enabled = vblnEnable
		
ExitSub: 
		Exit Sub 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.EnableControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	
	''' <summary>
	''' Sets the comma list of codes that PrepareReportValues walks. P45 gets "35,04,03", which
	''' covers frequency and periods; P14/P60s get "35", which covers neither. Any other text,
	''' payslips included, gets "03,04,06,35", which adds leavers.
	''' </summary>
	Private Sub BuildSelectionCode(ByRef vstrReportText As String)
		
		On Error GoTo ErrLabel
		
		Select Case cboReports.Text
			Case "HMRC Remittance"
				gobjReportValues.SelectionCode = "03,35"
			Case "P45"
				gobjReportValues.SelectionCode = "35,04,03"
			Case "P14 P60s"
				gobjReportValues.SelectionCode = "35"
			Case Else
				gobjReportValues.SelectionCode = "03,04,06,35" 'default code to insure something is always selected
		End Select
		
ProcExit: 
		Exit Sub 
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmClearFlags.BuildSelectionCode"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	''' <summary>
	''' Takes codes off the front of the selection code one at a time, so "35,04,03" runs codes 35,
	''' 04 and 03 in turn. The loop ends only when GetNextStr has shortened strSelection to empty.
	''' Reports 82 and 129 also get frequency and period values, whatever their code list holds.
	''' </summary>
	Private Function PrepareReportValues() As Boolean
		
		Dim strSelection As String
		Dim strRptCode As String
		
		On Error GoTo ErrLabel
		
		strSelection = gobjReportValues.SelectionCode
		
		Do While Len(strSelection)
			strRptCode = GetNextStr(strSelection, ",")
			Call PopRptValByCode(strRptCode)
		Loop 
		
		'Fault 12361 - The Annual Backups need the Pay Frequency population too
		If gobjReportValues.ReportId = 82 Or gobjReportValues.ReportId = 129 Then
			Call PopRptValByCode("03")
			Call PopRptValByCode("04")
		End If
		
ProcExit: 
		Exit Function 
ErrLabel: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "frmClearFlags.PrepareReportValues"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Copies one group of control values into gobjReportValues for each code. Frequency codes set
	''' PayFrequency from the key that GetPayFreqPK returns for options 1 to 4 (weekly, two-weekly,
	''' four-weekly, monthly); it stays unchanged when all frequencies are ticked or the lookup
	''' fails. Period codes convert non-empty combo texts to integers, and the leavers code sets
	''' IncLeavers either way. Codes with empty cases, and unknown codes, change nothing.
	''' </summary>
	Private Function PopRptValByCode( _
					ByVal vstrCode As String) _
					As Boolean
		
		Dim strPayFreqPK As String
		
		strPayFreqPK = ""
		
		On Error GoTo ErrLabel
		
		Select Case vstrCode
			
			Case "01" 'Companies
				
			Case "02" 'Employees
				
			Case "03", "36", "109" 'Pay Frequencies
				
				If chkAllPayFreq.Checked = False Then
					
					If optPayFrequencyWeekly.Checked = True Then
						If GetPayFreqPK(1, strPayFreqPK) = True Then
							gobjReportValues.PayFrequency = strPayFreqPK
						End If
					ElseIf optPayFrequency2Weekly.Checked = True Then 
						If GetPayFreqPK(2, strPayFreqPK) = True Then
							gobjReportValues.PayFrequency = strPayFreqPK
						End If
					ElseIf optPayFrequency4Weekly.Checked = True Then 
						If GetPayFreqPK(3, strPayFreqPK) = True Then
							gobjReportValues.PayFrequency = strPayFreqPK
						End If
					ElseIf optPayFrequencyMonthly.Checked = True Then 
						If GetPayFreqPK(4, strPayFreqPK) = True Then
							gobjReportValues.PayFrequency = strPayFreqPK
						End If
					End If
					
				End If
				
			Case "04", "59" 'Pay WMs
				
				If cboStart.Text <> "" Then
					gobjReportValues.TaxPeriodStart = CInt(cboStart.Text)
				End If
				
				If cboEnd.Text <> "" Then
					gobjReportValues.TaxPeriodEnd = CInt(cboEnd.Text)
				End If
				
			Case "05" 'Summary Options
				
			Case "06" 'Leavers
				
				If chkIncLeavers.Checked Then
					gobjReportValues.IncLeavers = True
				Else
					gobjReportValues.IncLeavers = False
				End If
				
			Case "07" 'Starters
				
			Case "08" 'Expenses
				
			Case "60" 'Hours
				
		End Select
		
ExitFunction: 
		Exit Function 
ErrLabel: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "frmClearFlags.PopRptValByCode"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Each of the four options passes its new state to OptPayFreqClicked, so both the option being
	''' unticked and the one being ticked call it.
	''' </summary>
	Private Sub optPayFrequencyWeekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPayFrequencyWeekly.CheckedChanged
		Call OptPayFreqClicked(optPayFrequencyWeekly.Checked)
	End Sub
	Private Sub optPayFrequencyMonthly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPayFrequencyMonthly.CheckedChanged
		Call OptPayFreqClicked(optPayFrequencyMonthly.Checked)
	End Sub
	Private Sub optPayFrequency2Weekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPayFrequency2Weekly.CheckedChanged
		Call OptPayFreqClicked(optPayFrequency2Weekly.Checked)
	End Sub
	Private Sub optPayFrequency4Weekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPayFrequency4Weekly.CheckedChanged
		Call OptPayFreqClicked(optPayFrequency4Weekly.Checked)
	End Sub
End Class
