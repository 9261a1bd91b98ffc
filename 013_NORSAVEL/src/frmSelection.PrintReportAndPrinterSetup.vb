' Handles the printing side of the selection form: enabling the print buttons from the company
' list, running print or preview, letting the user pick printer and page settings, and saving the
' form's entries back to company, employee and report records. PrintPreview and PrintReport run
' the same sequence: validate, set the preview flag, prepare values, save entries through
' UpdateReportData, build the company list through SetIRRemBacsArray, hide the form and set
' mblnCancelled. PageSetup and PrinterSetup both load the report record by
' gObjReportValues.ReportId, fill a dialog from the user's saved printer, and write the result to
' gobjGlobalData and back through SaveUserReportPrinters. Most procedures raise errors again with
' their own name as source, while the print, preview and align routines show them to the user.
Imports NORSAVEL.modReports
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports VELRERIX
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Friend Class frmSelection
	Inherits System.Windows.Forms.Form
	
	'---------------------------------------------------------------------------------------
	' Module    : frmSelection
	' DateTime  : 09/05/2007 14:58
	' Purpose   : Select Requirments
	'---------------------------------------------------------------------------------------
	
	Private Sub EnableCompanyList()
		
		Const cstrPROC As String = "frmSelection.EnableCompanyList"
		
		On Error GoTo ErrHandler
		
		Dim iLoop As Integer
		
		' Both buttons start disabled and are enabled only if at least one company is selected, so
		' an empty list or no selection leaves printing unavailable.
		cmdPrintPreview(ControlIndex).Enabled = False
		cmdPrint(ControlIndex).Enabled = False
		
		For iLoop = 0 To Me.lstCompany.Items.Count - 1
			'and enable according to requirement
			If Me.lstCompany.GetSelected(iLoop) Then
				cmdPrintPreview(ControlIndex).Enabled = True
				cmdPrint(ControlIndex).Enabled = True
			End If
		Next iLoop
		
		Exit Sub
		
ErrHandler: 
		With Err
			' Errors whose source is this application get the procedure name as their source and
			' are then raised again to the caller, so the message names the routine that failed.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = cstrPROC
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	
	Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click
		
		Const cstrPROC As String = "frmSelection.cmdSelectAll_Click"
		
		On Error GoTo ErrHandler
		
		Dim iLoop As Integer
		
		For iLoop = 0 To lstCompany.Items.Count - 1
			lstCompany.SetSelected(iLoop, True)
		Next iLoop
		
		cmdPrintPreview(ControlIndex).Enabled = True
		cmdPrint(ControlIndex).Enabled = True
		
		Exit Sub
		
ErrHandler: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = cstrPROC
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	
	Private Sub PrintPreview()
		
		Const cstrPROC As String = "frmSelection.PrintPreview"
		
		On Error GoTo ErrHandler
		
		' If validation fails, nothing is prepared or saved and mblnCancelled keeps whatever value
		' it had.
		If Not ValidateForm() Then Exit Sub
		
		' PrintReport runs the same sequence with this flag set to False.
		gObjReportValues.PrintPreview = True
		
		PrepareReportValues(False)
		
		'Save User selections
		UpdateReportData()
		'Set Bacs
		SetIRRemBacsArray()
		
		' The form is hidden rather than closed, so it and its values remain available after this
		' returns.
		Me.Hide()
		
		'--------------------------------------------------------------------------------
		If Not GlobalEOYValidation() And Not QuarterlyTaxReportValidation() Then
			'TALMEVIK1152-20121106-ViewYouEarnings-The global validation routine includes View Your Earnings reports
			'So the message that appears usually refers to there being no employee information
			'but the View Your Earnings reports need to go through regardless
			mblnCancelled = True
		Else
			' Because the test joins two negations with And, the run is cancelled only when both
			' GlobalEOYValidation and QuarterlyTaxReportValidation return False; either one
			' passing lets it continue.
			mblnCancelled = False
		End If
		'--------------------------------------------------------------------------------
		
		Exit Sub
		
ErrHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = cstrPROC
			' Errors here are shown to the user rather than raised further.
			DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	Private Sub PageSetup()
		
		Const cstrPROC As String = "frmSelection.PageSetup"
		Dim iLoop As Integer
		
		Dim lobjReports As clsReports
		Dim lstrPrinterName As String = ""
		
		'TALMEVIK1139-20121009-PayslipPrinting
		Dim lobjPrintDocument As PrintDocument = New PrintDocument
		Dim lintPaperSource As Integer
		Dim lintPaperSize As Integer
		Dim lintIndex As Integer
		
		On Error GoTo ErrHandler
		
		' Each check of this kind shows a progress message box only when a directory with this
		' relative name exists under the current working directory; otherwise it has no effect.
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("Select report table", MsgBoxStyle.OkOnly)
		End If
		lobjReports = New clsReports
		' Loads the report whose ReportNumber equals the current ReportId; the result is ignored
		' and lobjReports(1) is used below, so that report must exist.
		If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, _
			lobjReports) Then
		End If
		
		'TALMEVIK1139-20121009-InvalidPrinterSettings Error
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("Printing.PageSettings", MsgBoxStyle.OkOnly)
		End If
		' Fresh PageSettings and PrinterSettings replace whatever the dialog held from an earlier
		' call, so settings from another report do not carry over.
		PageSetupDialog1.PageSettings = New System.Drawing.Printing.PageSettings
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("Printing.PrinterSettings", MsgBoxStyle.OkOnly)
		End If
		PageSetupDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
		PageSetupDialog1.ShowNetwork = True
		
		' The saved printer name, paper source and paper size for this user and report are read
		' into these variables; with no saved name, gobjGlobalData.CrystalPrinter is used, and
		' with neither the dialog keeps the default printer.
		Call ReturnSavedPrinterValues(gobjGlobalData.CurrentUser.PKUser, lobjReports(1).PKReport, _
			lstrPrinterName, iLoop, lintPaperSource, lintPaperSize)
		If lstrPrinterName.Length > 0 Then
			If IO.Directory.Exists("TALMEVIK DEV MSG") Then
				MsgBox("Printing.PrinterName", MsgBoxStyle.OkOnly)
			End If
			PageSetupDialog1.PrinterSettings.PrinterName = lstrPrinterName
		Else
			If gobjGlobalData.CrystalPrinter Is Nothing Then
				'do nothing
			Else
				If gobjGlobalData.CrystalPrinter.Length > 0 Then
					PageSetupDialog1.PrinterSettings.PrinterName = gobjGlobalData.CrystalPrinter
				End If
			End If
		End If
		' A separate PrintDocument pointed at the chosen printer supplies that printer's paper
		' sizes and sources, which are matched against the saved RawKind values.
		lobjPrintDocument.PrinterSettings.PrinterName = PageSetupDialog1.PrinterSettings.PrinterName
		For lintIndex = 0 To lobjPrintDocument.PrinterSettings.PaperSizes.Count - 1
			If IO.Directory.Exists("TALMEVIK DEV MSG") Then
				MsgBox("PrinterSettings.PaperSizes", MsgBoxStyle.OkOnly)
			End If
			' A size whose RawKind equals the saved one becomes the page's paper size; with no
			' match the dialog's default stays, and if several match the last one wins.
			If lintPaperSize = lobjPrintDocument.PrinterSettings.PaperSizes(lintIndex).RawKind Then
				PageSetupDialog1.PageSettings.PaperSize = lobjPrintDocument.PrinterSettings.PaperSizes(lintIndex)
			End If
		Next
		For lintIndex = 0 To lobjPrintDocument.PrinterSettings.PaperSources.Count - 1
			If IO.Directory.Exists("TALMEVIK DEV MSG") Then
				MsgBox("PrinterSettings.PaperSources", MsgBoxStyle.OkOnly)
			End If
			If lintPaperSource = lobjPrintDocument.PrinterSettings.PaperSources(lintIndex).RawKind Then
				PageSetupDialog1.PageSettings.PaperSource = lobjPrintDocument.PrinterSettings.PaperSources(lintIndex)
			End If
		Next
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("PageSetupDialog1.ShowDialog", MsgBoxStyle.OkOnly)
		End If
		' The dialog result is not checked, so the values read below are stored whether the user
		' confirms or cancels.
		PageSetupDialog1.ShowDialog()
		
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("PageSettings.PaperSize.RawKind", MsgBoxStyle.OkOnly)
		End If
		' Size and bin are kept as RawKind numbers, which are what the matching loops above
		' compare against on the next call.
		gobjGlobalData.PaperSize = PageSetupDialog1.PageSettings.PaperSize.RawKind
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("PageSettings.PaperSource.RawKind", MsgBoxStyle.OkOnly)
		End If
		gobjGlobalData.PaperBin = PageSetupDialog1.PageSettings.PaperSource.RawKind
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("PageSettings.PrinterSettings.RawKind", MsgBoxStyle.OkOnly)
		End If
		gobjGlobalData.Duplex = PageSetupDialog1.PageSettings.PrinterSettings.Duplex
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("PageSetupDialog1.PrinterSettings.PrinterName", MsgBoxStyle.OkOnly)
		End If
		gobjGlobalData.CrystalPrinter = PageSetupDialog1.PrinterSettings.PrinterName
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("save printer settings to report table", MsgBoxStyle.OkOnly)
		End If
		' Stores printer name, duplex, paper source and paper size for this user and report, so
		' the next PageSetup or PrinterSetup call starts from them.
		Call SaveUserReportPrinters(gobjGlobalData.CrystalPrinter, lobjReports(1).PKReport, _
			PageSetupDialog1.PrinterSettings.Duplex, PageSetupDialog1.PageSettings.PaperSource.RawKind, _
			PageSetupDialog1.PageSettings.PaperSize.RawKind)
		
		lobjReports = Nothing
		
		Exit Sub
		
ErrHandler: 
		
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = cstrPROC
			' Error 5 is handled by giving the dialog fresh PrinterSettings and retrying the
			' statement that failed through Resume; any other error is raised again.
			If Err.Number = 5 Then
				
				PageSetupDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
				PageSetupDialog1.ShowNetwork = True
				Resume 
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	
	Private Sub PrinterSetup()
		Dim lobjPrinters As clsPrinters
		Dim lobjReports As clsReports
		Dim lobjUserReportPrinters As clsUserReportPrinters
		Dim lintPrinterKey As Integer
		Dim lintFKPrinter As Integer
		Dim lobjPrinter As clsPrinter
		Dim iLoop As Integer
		Dim lobjPrintDocument As PrintDocument = New PrintDocument
		Dim blnRetried As Boolean
		
		On Error GoTo ErrHandler
		
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("Select report table", MsgBoxStyle.OkOnly)
		End If
		lobjReports = New clsReports
		If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, _
			lobjReports) Then
		End If
		
		'TALMEVIK1139-20121009-InvalidPrinterSettings Error
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("Printing.PrinterSettings", MsgBoxStyle.OkOnly)
		End If
		' Starting from fresh settings means the dialog begins at the default printer before saved
		' values are applied.
		PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("Printing.PrinterSettings", MsgBoxStyle.OkOnly)
		End If
		PrintDialog1.ShowNetwork = True
		
		'Get the UserReportPrinter Record
		lintPrinterKey = gobjVELRERIX.TorteTecReturnUserReportPrinterPK(gobjGlobalData.CurrentUser.PKUser, lobjReports(1).PKReport)
		' The UserReportPrinter key comes from the current user and report; when that record
		' loads, its printer, paper size and paper bin fill the dialog.
		lobjUserReportPrinters = New clsUserReportPrinters
		If gobjVELRERIX.TorteTecSelectEntity("UserReportPrinter", lintPrinterKey, lobjUserReportPrinters) Then
			lintFKPrinter = lobjUserReportPrinters(1).FKPrinter
			lobjPrinters = New clsPrinters
			' The printer name must be set before the loops below, because PaperSizes and
			' PaperSources list what the named printer offers.
			If gobjVELRERIX.TorteTecSelectEntity("Printer", lintFKPrinter, lobjPrinters) Then PrintDialog1.PrinterSettings.PrinterName = lobjPrinters(1).DeviceName
			For iLoop = 0 To PrintDialog1.PrinterSettings.PaperSizes.Count - 1
				If lobjUserReportPrinters(1).PaperSize = PrintDialog1.PrinterSettings.PaperSizes(iLoop).RawKind Then
					' The saved size and bin are applied to DefaultPageSettings by matching
					' RawKind; with no match the printer's default is kept.
					PrintDialog1.PrinterSettings.DefaultPageSettings.PaperSize = PrintDialog1.PrinterSettings.PaperSizes(iLoop)
				End If
			Next iLoop
			For iLoop = 0 To PrintDialog1.PrinterSettings.PaperSources.Count - 1
				If lobjUserReportPrinters(1).PaperBin = PrintDialog1.PrinterSettings.PaperSources(iLoop).RawKind Then
					PrintDialog1.PrinterSettings.DefaultPageSettings.PaperSource = PrintDialog1.PrinterSettings.PaperSources(iLoop)
				End If
			Next iLoop
			
		Else
			' Without a saved record, the printer key is looked up from the last used printer
			' name.
			lintFKPrinter = gobjVELRERIX.TorteTecReturnPrinterPK(gobjGlobalData.CrystalPrinter)
		End If
		
		lobjPrinters = New clsPrinters
		' The Printer record is loaded again from lintFKPrinter in both cases, so when it exists
		' its DeviceName is the printer shown in the dialog.
		If gobjVELRERIX.TorteTecSelectEntity("Printer", lintFKPrinter, lobjPrinters) Then
			If IO.Directory.Exists("TALMEVIK DEV MSG") Then
				MsgBox("Printing.PrinterName", MsgBoxStyle.OkOnly)
			End If
			PrintDialog1.PrinterSettings.PrinterName = lobjPrinters(1).DeviceName
			
		End If
		
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("PrintDialog1.ShowDialog", MsgBoxStyle.OkOnly)
		End If
		
		' Cancelling leaves gobjGlobalData and the saved record unchanged.
		If PrintDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
		
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("PageSettings.PrinterSettings.RawKind", MsgBoxStyle.OkOnly)
		End If
		gobjGlobalData.Duplex = PrintDialog1.PrinterSettings.Duplex
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("PageSetupDialog1.PrinterSettings.PrinterName", MsgBoxStyle.OkOnly)
		End If
		gobjGlobalData.CrystalPrinter = PrintDialog1.PrinterSettings.PrinterName
		If IO.Directory.Exists("TALMEVIK DEV MSG") Then
			MsgBox("save printer settings to report table", MsgBoxStyle.OkOnly)
		End If
		
		' Paper source and size are read from DefaultPageSettings, where the loops above placed
		' the saved values.
		Call SaveUserReportPrinters(gobjGlobalData.CrystalPrinter, lobjReports(1).PKReport, _
				PrintDialog1.PrinterSettings.Duplex, PrintDialog1.PrinterSettings.DefaultPageSettings.PaperSource.RawKind, _
				PrintDialog1.PrinterSettings.DefaultPageSettings.PaperSize.RawKind)
		
		lobjPrinter = Nothing
		lobjReports = Nothing
		lobjPrinters = Nothing
		
		Exit Sub
		
		
ErrHandler:
		
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.PrinterSetup"
			' blnRetried allows a single retry after error 5: the settings are reset and Resume
			' repeats the failing statement, and a second error 5 is raised like any other.
			If Err.Number = 5 And Not blnRetried Then
				blnRetried = True
				PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
				PrintDialog1.ShowNetwork = True
				Resume
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	
	Private Sub PrintReport()
		
		Const cstrPROC As String = "frmSelection.PrintReport"
		
		On Error GoTo ErrHandler
		
		If Not ValidateForm() Then Exit Sub
		
		' Same flow as PrintPreview except that the preview flag is cleared.
		gObjReportValues.PrintPreview = False
		
		PrepareReportValues(False)
		
		'Save User selections
		UpdateReportData()
		
		'Set Bacs
		SetIRRemBacsArray()
		
		Me.Hide()
		
		'--------------------------------------------------------------------------------
		If Not GlobalEOYValidation() And Not QuarterlyTaxReportValidation() Then
			' This is set only when both validations return False, as in PrintPreview.
			mblnCancelled = True
		Else
			mblnCancelled = False
		End If
		'--------------------------------------------------------------------------------
		
		Exit Sub
		
ErrHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = cstrPROC
			DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	Private Sub AlignPrinter()
		
		Const cstrPROC As String = "frmSelection.AlignPrinter"
		
		On Error GoTo ErrHandler
		
		Dim lobjPrinterAdjust As New frmPrinterAdjustment
		
		With lobjPrinterAdjust
			' The adjustment form runs modally, so it is disposed only after the user closes it.
			.ShowDialog()
		End With 
		
		lobjPrinterAdjust.Dispose()
		lobjPrinterAdjust = Nothing
		
		Exit Sub
		
ErrHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = cstrPROC
			DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	
	
	''' <summary>
	''' Maps the checked average-hours option to its divisor; if none of the four options is checked
	''' the function returns 0.
	''' </summary>
	Public Function ReturnAverageHoursDivisor() As Integer
		
		Const cstrPROC As String = "frmSelection.ReturnAverageHoursDivisor"
		
		On Error GoTo ErrHandler
		
		If optAverageHours(0).Checked Then
			ReturnAverageHoursDivisor = 17
		ElseIf optAverageHours(1).Checked Then 
			ReturnAverageHoursDivisor = 26
		ElseIf optAverageHours(2).Checked Then 
			ReturnAverageHoursDivisor = 52
		ElseIf optAverageHours(3).Checked Then 
			ReturnAverageHoursDivisor = 12
		End If
		
		Exit Function
		
ErrHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = cstrPROC
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	Public Function UpdateReportData() As Integer
		
		Const cstrPROC As String = "frmSelection.UpdateReportData"
		
		Dim lintAverageHoursDivisor As Integer
		Dim lblnUpdated As Boolean
		Dim lblnMivReportTableName As Boolean
		' The main form is found among the open forms by name; the employee branch below uses it,
		' so that form must be open when that branch runs.
		Dim mfrmMain As frmMain = System.Windows.Forms.Application.OpenForms.Item("frmMain")
		
		On Error GoTo ErrHandler
		
		Dim lintId As Integer
		Dim lobjItem As DataItem
		Dim lobjReports As clsReports
		Dim lobjReport As clsReport
		
		' For report 72 only the average-hours divisor is saved, and the company is updated only
		' when the divisor differs from the stored value, so lblnUpdated stays False when nothing
		' changed.
		If gObjReportValues.ReportId = 72 Then
			lintAverageHoursDivisor = ReturnAverageHoursDivisor()
			If gobjGlobalData.CurrentCompany.AverageHoursPeriod <> lintAverageHoursDivisor Then
				gobjGlobalData.CurrentCompany.AverageHoursPeriod = lintAverageHoursDivisor
				lblnUpdated = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
			End If
		Else
			
			' When CurrentUser.QPayMode is off, each employee detail is copied only when its box
			' has text, and the employee record is updated even if nothing changed.
			If Not gobjGlobalData.CurrentUser.QPayMode Then
				If Len(txtStaffNumber.Text) > 0 Then
					gobjGlobalData.CurrentEmployee.StaffNo = txtStaffNumber.Text
				End If
				' The text "TALMEVIK Calculation" is never stored as a surname. fraResults is
				' shown only when the surname actually changed.
				If Len(txtEmpName.Text) > 0 And Not txtEmpName.Text = "TALMEVIK Calculation" Then
					If gobjGlobalData.CurrentEmployee.Surname <> txtEmpName.Text Then
						gobjGlobalData.CurrentEmployee.Surname = txtEmpName.Text
						lblnMivReportTableName = True
					End If
					
				End If
				If Len(_txtNINo_0.Text) > 0 Then
					' The number is stored as the five boxes joined in order, but only when the
					' first box has text.
					gobjGlobalData.CurrentEmployee.NINumber = _txtNINo_0.Text & _txtNINo_1.Text & _txtNINo_2.Text & _
						_txtNINo_3.Text & _txtNINo_4.Text
				End If
				lblnUpdated = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
				
				
				' fraResults on the main form is shown only when the surname was changed above.
				If lblnMivReportTableName Then
					mfrmMain.fraResults.Visible = True
				End If
				
				If Len(txtPayslipMsg.Text) > 0 Then
					mfrmMain.Pay.PayslipMessage = txtPayslipMsg.Text
				End If
				
			End If
		End If
		
		' For reports 82 and 186 the ID of the chosen email message is written to the report's
		' FKReportMessage; with no selection, an index of -1, nothing is written.
		If gObjReportValues.ReportId = 82 Or gObjReportValues.ReportId = 186 Then
			If Not cboEmailMessage.SelectedIndex = -1 Then
				lobjItem = cboEmailMessage.Items(cboEmailMessage.SelectedIndex)
				lintId = lobjItem.ID
				'TALMEVIK1025-30.0
				lobjReports = New clsReports
				If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, _
					lobjReports) Then
					lobjReport = lobjReports(1)
					lobjReport.FKReportMessage = lintId
					lblnUpdated = gobjVELRERIX.TorteTecUpdateEntity("Report", lobjReport)
				End If
				'Update FBI as window is for both reports
				If gObjReportValues.ReportId = 82 Then
					' When the report is 82, report 186 gets the same message ID, reusing
					' lobjReports for the second lookup.
					If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", _
						186, lobjReports) Then
						lobjReport = lobjReports(1)
						lobjReport.FKReportMessage = lintId
						lblnUpdated = gobjVELRERIX.TorteTecUpdateEntity("Report", lobjReport)
					End If
					
				End If
				
			End If
		End If
		
		' The result reflects only the last update attempted, turned from Boolean into the Integer
		' return type; with no update attempted it is 0.
		UpdateReportData = lblnUpdated
		
		Exit Function
		
ErrHandler:
		
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = cstrPROC
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	
	Public Function SetAverageHours() As Integer
		
		Const cstrPROC As String = "frmSelection.SetAverageHours"
		
		On Error GoTo ErrHandler
		
		Dim lintAverageHoursDivisor As Integer
		Dim lintAverageHours As Integer
		
		' Only report 72 changes cboStart; for any other report the function just returns True.
		If gObjReportValues.ReportId = 72 Then
			
			lintAverageHoursDivisor = ReturnAverageHoursDivisor()
			
			' An empty end value ends the function early with the warning, so it returns 0.
			If cboEnd.Text = "" Then
				DisplayWarningMessage("You must create an employee to run this report")
				Exit Function
			Else
				' The start is the end value minus the divisor, held at a minimum of 1; an end of
				' 30 with divisor 26 gives 4, and an end of 20 with divisor 26 gives 1.
				lintAverageHours = CInt(cboEnd.Text) - lintAverageHoursDivisor
				If lintAverageHours < 1 Then
					lintAverageHours = 1
				End If
				cboStart.Text = lintAverageHours
			End If
		End If
		
		SetAverageHours = True
		
		Exit Function
		
ErrHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = cstrPROC
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	
	
	Private Function PopulateSections() As Boolean
		
		Const cstrPROC As String = "frmSelection.PopulateSections"
		
		On Error GoTo ErrHandler
		
		PopulateSections = False
		
		Dim lobjSections As clsSections
		Dim lcolFields As Collection
		
		lobjSections = New clsSections
		lcolFields = New Collection
		lcolFields.Add("lngPKSection")
		
		
		' This result is overwritten with True at the end, so the function returns True whenever
		' no error occurs.
		PopulateSections = gobjVELRERIX.TorteTecSelectEntities("Section", 2, lobjSections, lcolFields, 0)
		
		With Me.cboSection
			.Items.Clear()
			
			' For global reports in this list an All entry with ID -99 is added before the
			' sections, so it appears first; other reports list only the sections.
			If gObjReportValues.GlobalReport Then
				
				If gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 38 Or gObjReportValues.ReportId = 39 Or gObjReportValues.ReportId = 83 Or gObjReportValues.ReportId = 93 Or gObjReportValues.ReportId = 92 Or gObjReportValues.ReportId = 35 Or gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 107 Or gObjReportValues.ReportId = 114 Or gObjReportValues.ReportId = 120 Or gObjReportValues.ReportId = 123 Or gObjReportValues.ReportId = 134 Or gObjReportValues.ReportId = 135 Or gObjReportValues.ReportId = 139 Or gObjReportValues.ReportId = 149 Or gObjReportValues.ReportId = 159 Or gObjReportValues.ReportId = 167 Then
					Me.cboSection.Items.Add(New DataItem(CStr(-99), "All"))
				End If
				
			End If
			
			If lobjSections.Count > 0 Then
				Dim lobjListItem As clsSection
				For Each lobjListItem In lobjSections.CollectionObj
					' Each section becomes a DataItem pairing its key with its name.
					.Items.Add(New DataItem(lobjListItem.PKSection, lobjListItem.Section))
				Next 
			End If
			
		End With 
		
		
		PopulateSections = True
		
		Exit Function
		
ErrHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = cstrPROC
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	Private Function SetIRRemBacsArray() As Boolean
		
		Const cstrPROC As String = "frmSelection.SetIRRemBacsArray"
		
		Dim lintCount As Integer
		Dim lobjDataItem As DataItem
		Dim lintCnt As Integer
		Dim lstrCompanies As String = ""
		
		On Error GoTo ErrHandler
		
		' Global and FBI reports collect every selected company; otherwise only the current
		' company is used.
		If gObjReportValues.GlobalReport Or gObjReportValues.FBIReport Then
			For lintCnt = 0 To Me.lstCompany.Items.Count - 1
				'and enable according to value
				If Me.lstCompany.GetSelected(lintCnt) Then
					lintCount += 1
					lobjDataItem = CType(Me.lstCompany.Items.Item(lintCnt), DataItem)
					' Each ID is followed by a comma; selected companies 3 and 7 give a count of 2
					' and the string 3,7, with a trailing comma.
					lstrCompanies = lstrCompanies & lobjDataItem.ID & ","
				End If
			Next lintCnt
		Else
			lintCount = 1
			lstrCompanies = gobjGlobalData.CurrentCompany.PKCompany & ","
			
		End If
		
		' SetUpBacsArray receives the count and the comma-terminated ID list together.
		SetUpBacsArray(lintCount, lstrCompanies)
		
		Exit Function
		
ErrHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = cstrPROC
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	Private Function ReturnPrinterDriverName(ByRef rstrPrinterDriver As String, ByVal vstrPrinterName As String) As Boolean
		
	End Function
	
	Private Sub txtStaffNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		SelectText(txtStaffNumber, 0)
		
	End Sub
End Class
