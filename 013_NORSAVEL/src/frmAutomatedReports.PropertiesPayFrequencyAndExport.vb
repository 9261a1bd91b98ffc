' Holds the automated-reports form's state flags, its pay frequency lookup and its print, export,
' close and change handlers. Initialise clears Populated, fills the pay frequency combo and the
' current record, then sets Populated and clears Dirty. While Populated is False, the Dirty setter
' ignores writes. Every handler that sets Dirty = True is therefore harmless during loading.
' Export sets the shared FilePath, shows a folder dialog, stores the chosen folder on the current
' company and calls PrintReports(True); Print calls PrintReports(False).
Option Strict Off
Option Explicit On

Imports QuantumGateway1718
Imports BRASAVEL
Imports DORVAVO
Imports VELRERIX
Imports GalneRen1718
Imports NORMEVEX
Imports TelreNia1718 'Ticket #21682
Imports NORSAVEL.BackupRestore
Imports NORSAVEL.modMessageBox

Partial Friend Class frmAutomatedReports
	Inherits System.Windows.Forms.Form

	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum

	Private Const mstr_MODULE_NAME As String = "frmAutomatedReports"

	''' <summary>
	''' Backing value for Dirty; it changes only through the setter, and only once Populated is
	''' True.
	''' </summary>
	Private mblnDirty As Boolean
	''' <summary>
	''' Held False by Initialise while controls are filled, so change handlers fired during loading
	''' cannot mark the form dirty.
	''' </summary>
	Private mblnPopulated As Boolean
	Private mobjSelectionActivity As GalneRen.Payroll.clsSelectionActivity

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' The selection the form was opened from (frmMDI.OpenAutomatedReportsForm); Nothing when opened
	''' from the menu. Its start pay period is the period shown.
	''' </summary>
	Public Property SelectionActivity() As GalneRen.Payroll.clsSelectionActivity
		Get
			SelectionActivity = mobjSelectionActivity
		End Get
		Set(ByVal Value As GalneRen.Payroll.clsSelectionActivity)
			mobjSelectionActivity = Value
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
	''' Changes are only recorded once the form is populated, so filling the controls never marks it
	''' dirty.
	''' </summary>
	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)
			If Me.Populated Then
				mblnDirty = Value
			End If
		End Set
	End Property

	''' <summary>
	''' The order of steps matters. Dirty = False only takes effect after Populated is True, so
	''' swapping the last two assignments would leave any earlier dirty value in place.
	''' </summary>
	Private Function Initialise() As Boolean
		On Error GoTo ErrorHandler
		Me.Populated = False
		DisplayFormIcon(Me)
		PopulatePayFrequencyCombo()
		PopulateCurrentAutomatedReportRecord()
		Me.Populated = True
		Me.Dirty = False
		Initialise = True
		Exit Function
ErrorHandler:
		' Errors raised in this assembly get this method's name as their source, matched in any
		' case; errors from elsewhere keep their own source. Either way the error is raised again
		' to the caller.
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutomatedReports.Initialise"
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	''' <summary>
	''' Fills cboPayFrequency from LUPayFrequency, one DataItem per frequency (ID = its key), as
	''' PopulateCurrentAutomatedReportRecord looks the company's frequency up by item data.
	''' </summary>
	Private Function PopulatePayFrequencyCombo() As Boolean
		On Error GoTo ErrorHandler
		Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
		Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
		objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
		' The function's result is the lookup's success flag, even though the combo is filled
		' below.
		PopulatePayFrequencyCombo = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectAll, objLUPayFrequencys, False, False)
		With cboPayFrequency
			.Items.Clear()
			For Each objLUPayFrequency In objLUPayFrequencys.CollectionObj
				' The key is the frequency's primary key as a string and the text is its name. The
				' SelectedIndexChanged handler later passes that name on.
				.Items.Add(New DataItem(CType(objLUPayFrequency.PKLUPayFrequency, String), CType(objLUPayFrequency.PayFrequency, String)))
			Next objLUPayFrequency
			' Selecting the first item fires SelectedIndexChanged, which rebuilds the pay periods.
			' On an empty lookup, WinForms rejects index 0 with an exception, which reaches the
			' error handler and is raised again.
			.SelectedIndex = 0
		End With
		Exit Function
ErrorHandler:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutomatedReports.PopulatePayFrequencyCombo"
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	''' <summary>
	''' A new frequency rebuilds the pay period list and selects the most popular period for it.
	''' </summary>
	Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
		On Error GoTo ErrorHandler
		Dim lngMostPopularPayPeriod As Integer
		' The frequency name shown in the combo is passed in, and the period number comes back
		' through the ByRef argument.
		GetMostPopularPayPeriodForPayFreq(cboPayFrequency.Text, lngMostPopularPayPeriod)
		' Rebuilds the pay period list for the new frequency with no pay action, selecting the
		' period just found.
		SetPayPeriodandFrequency(modEnums.qgPayActionEnum.qgPayActionNone, lngMostPopularPayPeriod)
		Dirty = True
		Exit Sub
ErrorHandler:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutomatedReports.cboPayFrequency_SelectedIndexChanged"
		DisplayErrorMessage(Err)
	End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		On Error GoTo ErrorHandler
		' Closing goes through ModificationActions with the close action rather than closing the
		' form directly.
		Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)
		Exit Sub
ErrorHandler:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutomatedReports.cmdClose_Click"
		DisplayErrorMessage(Err)
	End Sub
	
	''' <summary>
	''' Sets rblnMonthly from the frequency's name, looked up by key. For example, "Quarterly" gives
	''' True and "2-weekly" gives False. If the name is unlisted or the select fails, rblnMonthly
	''' keeps the caller's value. The function returns True whenever no error occurs.
	''' </summary>
	Private Function ReturnPayFrequency(ByVal vlngFKLUPayFrequency As Integer, ByRef rblnMonthly As Boolean) As Boolean
		'================================================================================
		' Name			: ReturnPayFrequency
		' Inputs		: vlngFKLUPayFrequency,rblnMonthly
		' Outputs		: 
		' Returns		: 
		' Calls			: 
		' Description	: Is the pay frequency monthly?
		'================================================================================
		
		On Error GoTo PROC_ERR
		
		Dim objData As VELRERIX.clsLUPayFrequencys
		
		' Retrieve the entity from the database
		objData = New VELRERIX.clsLUPayFrequencys
		
		If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, objData) Then
			
			'Updated code below 25/04/2008 to have select case
			Select Case objData.Item(1).PayFrequency
				Case "Weekly", "2-weekly", "4-weekly"
					
					rblnMonthly = False
					
				Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
					
					rblnMonthly = True
					
			End Select
			
		End If
		
		ReturnPayFrequency = True
		
		On Error GoTo 0
		Exit Function
		
PROC_ERR: 
		
		' Unlike the other handlers, this compares the source to the assembly name exactly,
		' without UCase.
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmAutomatedReports.ReturnPayFrequency"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	''' <summary>
	''' The starting folder is the company's AutoReportsFolder, or the configured payslip PDF path
	''' when that is Nothing or empty. Unless the dialog is cancelled, the chosen path becomes the
	''' company's folder before the reports are exported.
	''' </summary>
	Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExport.Click
		'================================================================================
		' Name			: cmdExport_Click
		' Inputs		: 
		' Outputs		: 
		' Returns		: 
		' Calls			: 
		' Description	: To Export automated reports to pdf 
		'Title          : Ticket #14619
		'================================================================================

		Dim FolderForm As New frmSelectFolder 'Ap-Enhancement - 14163

		'Ap-Enhancement - Use the FolderForm for selecting the Folder.
		With FolderForm
			' Only a folder is being chosen here, so the file name controls are disabled.
			.txtFileName.Enabled = False
			.lblFileName.Enabled = False
			' In VB, Nothing = "" is True, so Or evaluating both sides raises no error when the
			' folder is Nothing.
			If gobjGlobalData.CurrentCompany.AutoReportsFolder Is Nothing Or gobjGlobalData.CurrentCompany.AutoReportsFolder = "" Then
				gobjGlobalData.FilePath = gobjGlobalData.CurrentConfiguration.PDFPayslipFilePath
			Else
				gobjGlobalData.FilePath = gobjGlobalData.CurrentCompany.AutoReportsFolder
			End If

			With FolderForm
				.cmdOK.Enabled = True
				.Text = "Select Location of path to save exported pdf files."
				.ShowDialog()
			End With
			If (FolderForm.CancelForm = False) Then

				' The chosen path is written back only when it differs, so the message below shows
				' the folder actually used.
				If gobjGlobalData.FilePath <> gobjGlobalData.CurrentCompany.AutoReportsFolder Then
					gobjGlobalData.CurrentCompany.AutoReportsFolder = gobjGlobalData.FilePath
				End If

				' The With block keeps its own reference to the dialog, so .Dispose below still
				' disposes it after this variable is cleared.
				FolderForm = Nothing
				PrintReports(True)
				MsgBox("Reports Exported to pdf in folder " & Trim(gobjGlobalData.CurrentCompany.AutoReportsFolder))
			End If
			.Dispose()
		End With
	End Sub
	''' <summary>
	''' Shares PrintReports with export; the False argument selects printing instead of PDF output.
	''' </summary>
	Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
		'================================================================================
		' Name			: cmdPrint_Click
		' Inputs		: 
		' Outputs		: 
		' Returns		: 
		' Calls			: 
		' Description	: To print reports
		'================================================================================
		
		PrintReports(False)
		
	End Sub
	
	Private Sub chkAEOSummary_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAEOSummary.CheckStateChanged
		Dirty = True
	End Sub
	
	Private Sub chkAutopayList_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutopayList.CheckStateChanged
		Dirty = True
	End Sub

	''' <summary>
	''' Any report checkbox change marks the form dirty, which the Dirty setter ignores until the
	''' form is populated.
	''' </summary>
	Private Sub chkReport_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkEmployeeAbsenceByDate.CheckStateChanged, _
		chkAbsenceByPayPeriod.CheckStateChanged, chkAbsenceByPayPeriodYTD.CheckStateChanged, chkAddDedAnalysis.CheckStateChanged, chkAddDedAnalysisYTD.CheckStateChanged, _
		chkBACSList.CheckStateChanged, chkCalculationAudit.CheckStateChanged, chkCashReceiptList.CheckStateChanged, chkChequeList.CheckStateChanged, chkCoinAnalysis.CheckStateChanged, _
		chkCompanyDivDepLocTotals.CheckStateChanged, chkCompanyDivDepLocTotalsYTD.CheckStateChanged, chkDetailedAEOs.CheckStateChanged, chkEmployeeAbsenceByType.CheckStateChanged, _
		chkEmployeeDecrementingBalances.CheckStateChanged, chkEmployeeList.CheckStateChanged, chkEmployeeP11sCombo.CheckStateChanged, chkEmployeeP11sNIC.CheckStateChanged, _
		chkEmployeeP11sTax.CheckStateChanged, chkIRRemittance.CheckStateChanged, chkNIYeartoDate.CheckStateChanged, chkPaymentSummary.CheckStateChanged, chkPayrollSummary.CheckStateChanged, _
		chkPayrollSummaryYTD.CheckStateChanged, chkPayslip.CheckStateChanged, chkPensionDetails.CheckStateChanged, chkPensionDetailsYTD.CheckStateChanged, chkPensionSummary.CheckStateChanged, _
		chkPensionSummaryYTD.CheckStateChanged, chkStatutoryYearToDate.CheckStateChanged, chkStudentLoanYeartoDate.CheckStateChanged, chkTaxYearToDate.CheckStateChanged
		Dirty = True
	End Sub

	''' <summary>
	''' This also fires when the frequency handler rebuilds the period list, which marks the form
	''' dirty only after population.
	''' </summary>
	Private Sub cboPayPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayPeriod.SelectedIndexChanged
		Dirty = True
	End Sub


End Class
