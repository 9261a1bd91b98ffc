' Event handlers for the main MDI form's payroll menus, plus one helper that checks employee pay
' status. Most report items build a report either by passing a numeric report ID to RunReportDll
' or by filling a clsReportValues for InitReport. Other items open modal export or settings
' dialogs, run an import stored procedure over mcnnSQLQGold, or start an export batch file. One
' item bulk-rewrites each employee's HMRC payroll ID from their staff number, and the tax-year
' combo refreshes a global NI threshold flag. Shared state comes from gobjGlobalData (current
' company, employee, configuration) and the gobjVELRERIX data layer, and each handler traps its
' own errors.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports BRASAVEL
Imports DORVAVO
Imports NORMEVEX
Imports TelreNia1718
Imports System.Data.SqlClient
Imports GalneRen1718
Imports EvlaLio
Imports VELRERIX
Imports ADODB
Imports System.Security

Partial Friend Class frmMDI
	Inherits System.Windows.Forms.Form

	'this code used in qtaxviatel so have not deleted as unused
	Function RTIAtLeastOneEmployeeIsClosed(ByVal vlngFKCompany As Long)
		
		' Returns True when the current company from gobjGlobalData has at least one tblEmployee
		' row whose lngLastPayStatus is 3. With no As clause and Option Strict Off, the function
		' returns Object holding a Boolean.
		Dim blnClosed As Boolean
		Dim rsEmployee As ADODB.Recordset
		Dim strSQL As String
		strSQL = ""
		
		Try
			rsEmployee = New ADODB.Recordset
			
			strSQL = "Select * from tblEmployee where tblEmployee.lngFKCompany = " & gobjGlobalData.CurrentCompany.PKCompany & " and tblEmployee.lngLastPayStatus = " & 3
			
			If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rsEmployee, 1) Then
				
				' A recordset that is both BOF and EOF has no rows, so any matching row sets the
				' flag. If the select itself fails, the flag stays False.
				If Not (rsEmployee.BOF And rsEmployee.EOF) Then
					blnClosed = True
				End If
			End If
			
			rsEmployee = Nothing
			
		Catch ex As Exception
			' Errors raised with source "NORSAVEL" are relabelled with this form and method name,
			' so DisplayErrorMessage shows where the failure happened.
			If UCase(Err.Source) = "NORSAVEL" Then
				Err.Source = "frmMDI." & System.Reflection.MethodInfo.GetCurrentMethod().Name
			End If
			
			Call DisplayErrorMessage(Err)
			
		Finally
			' Assigning the result in Finally means the caller still gets a Boolean after an
			' error: False unless a matching row was already found.
			RTIAtLeastOneEmployeeIsClosed = blnClosed
		End Try
		
	End Function
	
	Private Sub PayHMRCByCreditCardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayHMRCByCreditCardToolStripMenuItem.Click
		
		Dim strOpen As String
		Dim strUrl As String
		
		On Error GoTo ErrLabel
		
		strOpen = "open"
		strUrl = "http://www.billpayment.co.uk/HMRC"
		' ShellExecute with the "open" verb passes the URL to the shell's default handler, and the
		' last argument 0 is the show command. Its return code is not inspected, so only runtime
		' exceptions reach ErrLabel.
		Call ShellExecute(Me.Handle.ToInt32, strOpen, strUrl, vbNullString, "", 0)
		
		GoTo TidyUpAndExit
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuCompany_Click"
		End If
		Call DisplayErrorMessage(Err)
TidyUpAndExit: 
		
	End Sub
	
	Private Sub _mnuCompany_24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuCompany_24.Click

	End Sub
	
	Private Sub FPSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFBIGlobalRTIFPS.Click
		' Both global RTI items call the same GlobalRTI routine and differ only in the option
		' passed.
		GlobalRTI(qgGlobalRTIOptions.FPS, Nothing)
	End Sub
	
	Private Sub mnuFBIGlobalRTIEPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFBIGlobalRTIEPS.Click
		GlobalRTI(qgGlobalRTIOptions.EPS, Nothing)
	End Sub
	
	Private Sub ImportFromNetsuiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportFromNetsuiteToolStripMenuItem.Click
		Dim cmd As New SqlCommand
		Try
			' If the first setup reports failure, the handler connects and sets up again before
			' binding the command to mcnnSQLQGold.
			If Not SetUpSQLConnection() Then
				SQLConnectToDB()
				SetUpSQLConnection()
			End If

			cmd.Connection = mcnnSQLQGold
			
			cmd.CommandType = System.Data.CommandType.StoredProcedure
			cmd.CommandText = "qryImportNSPayCSV"
			
			' Runs the import procedure synchronously on the UI thread, so the form is blocked
			' until the procedure finishes.
			Dim myint As Integer = cmd.ExecuteNonQuery

			mcnnSQLQGold.Close()

			cmd = Nothing
		Catch ex As Exception
			MsgBox("ImportFromNetsuiteToolStripMenuItem_Click " & ex.Message)
		End Try
	End Sub
	
	
	Private Sub ExportToNetsuiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToNetsuiteToolStripMenuItem.Click
		Dim cmd As New SqlCommand
		Dim gDBInfoFromPayrollINI As Boolean
		Dim strServer As String = ""
		Dim strDatabase As String = ""
		Dim strUser As String = ""

		Try
			' Server, database name and user ID are all read from the same [Database] section of
			' datafiles\payroll.ini under the application folder.
			gDBInfoFromPayrollINI = GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "Datasource", strServer)
			gDBInfoFromPayrollINI = GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "DatabaseName", strDatabase)
			gDBInfoFromPayrollINI = GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "UserID", strUser)
			' The database name may be stored as a file name. For example, "Payroll.mdf" becomes
			' "Payroll", and an empty user ID falls back to "sa".
			strDatabase = strDatabase.Replace(".mdf", "")
			If strUser = "" Then strUser = "sa"

			' Embedded double quotes are stripped from each ini value before server, database and
			' output folder are wrapped in quotes, so a value cannot break the argument split. A
			' server value of SRV"1 is passed as "SRV1". Today's date is appended in yyyy-MM-dd
			' form.
			Dim args As String = """" & Replace(strServer, """", "") & """ """ & Replace(strDatabase, """", "") & """ " & Replace(strUser, """", "") & " DB_PASSWORD_PLACEHOLDER """ & My.Application.Info.DirectoryPath & "\Netsuite\"" " + Format(Today, "yyyy-MM-dd")

			Dim info As New System.Diagnostics.ProcessStartInfo
			info.FileName = My.Application.Info.DirectoryPath & "\Netsuite\qtacnsexp.bat"
			info.Arguments = args
			' The batch file is started without waiting, so the handler returns at once and the
			' export's outcome is not reported here.
			Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(info)

		Catch ex As Exception
			MsgBox("ExportToNetsuiteToolStripMenuItem_Click " & ex.Message)
		End Try
	End Sub

	Private Function GetQuotedArgument(ByVal argument As String) As String
		' Wraps the text in double quotes; for example, abc becomes "abc".
		Return String.Format("{0}{1}{0}", """", argument)
	End Function

	Private Sub RTILogReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTILogReportToolStripMenuItem.Click
		Dim objDataSet As New DataSet
		Try
			' Report 187 is run through the shared RunReportDll entry point with a new empty
			' DataSet, False and no extra argument. The later RunReportDll handlers follow the
			' same pattern with their own IDs.
			RunReportDll(187, objDataSet, False, Nothing)
		Catch ex As Exception
			MsgBox("RTILogReportToolStripMenuItem_Click " & ex.Message)
		End Try
	End Sub

	Private Sub ExportPayrollJournalsToMBSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportPayrollJournalsToMBSToolStripMenuItem.Click
		Try
			Dim frmExport As New frmGALRALIAJournalExport
			
			With frmExport
				' ExportStatutory is set to False before the dialog is shown, so the export form
				' reads it when it opens.
				.ExportStatutory = False
				.ShowDialog()
			End With

			frmExport = Nothing
			
		Catch ex As Exception
			MsgBox("ExportPayrollJournalsToMBSToolStripMenuItem_Click " & ex.Message)
		End Try
	End Sub

	Private Sub ExportJournalsToSage50AccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportJournalsToSage50AccountsToolStripMenuItem.Click
		Try
			Dim frmSageExport As New frmSageJournalExport

			With frmSageExport
				.ShowDialog()
			End With

			frmSageExport = Nothing

		Catch ex As Exception
			MsgBox("ExportJournalsToSage50AccountsToolStripMenuItem_Click " & ex.Message)
		End Try
	End Sub

	Private Sub AutoEnrolmentHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoEnrolmentHistoryToolStripMenuItem.Click
		Dim objDataSet As New DataSet
		Try
			RunReportDll(189, objDataSet, False, Nothing)
		Catch ex As Exception
			MsgBox("AutoEnrolmentHistoryToolStripMenuItem_Click " & ex.Message)
		End Try
	End Sub

	Private Sub HMRCPaymentsExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HMRCPaymentsExportToolStripMenuItem.Click
		Try
			Dim udtReportValues As New clsReportValues
			With udtReportValues
				' Unlike the RunReportDll items, this one goes through InitReport with a
				' clsReportValues marked as a global report with ID 190.
				.GlobalReport = True
				.ReportId = 190
			End With
			InitReport(udtReportValues, Nothing)
			udtReportValues = Nothing
		Catch ex As Exception
			MsgBox("HMRCPaymentsExportToolStripMenuItem_Click " & ex.Message)
		End Try
	End Sub

	Private Sub optCyneTec_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCyneTec.CheckedChanged
	End Sub

	Private Sub UserOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserOptionsToolStripMenuItem.Click
		Dim udtCompanys As clsCompanys
		Dim blnCompaniesExist As Boolean
		
		Try
			
			udtCompanys = New clsCompanys
			' The dialog is gated on the number of companies the call adds to udtCompanys, not on
			' its Boolean result. A user who can view no companies gets the information message
			' instead.
			blnCompaniesExist = ReturnCompaniesUserCanView(udtCompanys)
			
			If udtCompanys.Count > 0 Then
				Dim objDisplayPreferences As New frmDisplayPreferences
				With objDisplayPreferences
					.ShowDialog()
				End With
				objDisplayPreferences = Nothing
			Else
				Call DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf & "User Options can only be entered once a Company has been defined")
			End If
		Catch ex As Exception
			MsgBox("UserOptionsToolStripMenuItem_Click " & ex.Message)
		End Try
	End Sub

	Private Sub SetHMRCPaymentFrequencyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetHMRCPaymentFrequencyToolStripMenuItem.Click
        Try
            Dim objBulkHMRCPayrollFrequency As frmBulkHMRCPayFrequency
            objBulkHMRCPayrollFrequency = New frmBulkHMRCPayFrequency
            With objBulkHMRCPayrollFrequency
                ' ShowDialog blocks until the user closes the bulk payment frequency form. Close
                ' is then called on the already dismissed form.
                .ShowDialog()
                .Close()
            End With
            objBulkHMRCPayrollFrequency = Nothing
        Catch ex As Exception
            MsgBox("SetHMRCPaymentFrequency_Menu_Item " & ex.Message)
        End Try
    End Sub

	Private Sub mnuFBIGlobalRTIQuerySubmissionStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFBIGlobalRTIQuerySubmissionStatus.Click
		' When RTI is disabled in the configuration the item does nothing. The "no pending
		' submissions" message appears only when the query routine returns 0.
		If gobjGlobalData.CurrentConfiguration.RTIEnabled Then
			If QuerySubmisssionStatusForAllCompanies() = 0 Then
				Call DisplayInformationMessage("There are no outstanding pending RTI submissions")
			End If
		End If
	End Sub

	Private Sub mnuHMRCPayrollIDToStaffNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHMRCPayrollIDToStaffNumber.Click
		Try
			HMRCPayrollIDToStaffNumber()
		Catch ex As Exception
			MsgBox("mnuHMRCPayrollIDToStaffNumber_Click " & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' For every employee of the current employee's company, this sets the HMRC payroll ID
	''' (IRPRNumber) to the staff number and keeps the previous value in OldIRPRNo. If another
	''' employee in the same company already holds that value as their payroll ID, the user is asked
	''' for a replacement instead.
	''' </summary>
	Private Sub HMRCPayrollIDToStaffNumber()
		Dim udtEmployees As New clsEmployees
		Dim udtEmployee As New VELRERIX.clsEmployee
		Dim rsChecking As ADODB.Recordset
		Dim blnOK As Boolean
		Dim strInputBox As String
		Dim strSQL As String = ""
		Dim lngCount As Integer

		rsChecking = New ADODB.Recordset

		Try
			'get all employees for current company
			blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentEmployee.FKCompany, udtEmployees, "")
			'
			'then update stafff number for all employees for current company so that it is equal to hmrc payroll id
			For Each udtEmployee In udtEmployees.CollectionObj
				With udtEmployee
					If .IRPRNumber.Length > 0 Then
						.OldIRPRNo = .IRPRNumber
					Else
						' An empty previous ID is recorded as the literal "BLANK" so that
						' OldIRPRNo is never empty after this run.
						.OldIRPRNo = "BLANK"
					End If
					'check to ensure the staff number is unique
					strSQL = "Select strIRPRNumber from tblemployee where strIRPRNumber = '" & Replace(.StaffNo, "'", "''") & "' and lngFkCompany = " & udtEmployee.FKCompany & " and lngPKEmployee <> " & .PKEmployee
					If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rsChecking, ADODB.LockTypeEnum.adLockReadOnly) Then
						' Each employee is saved before the next is checked, so the check sees
						' earlier updates in this loop. If two employees both have staff number 7,
						' the first gets ID 7 and the second is then prompted.
						If Not (rsChecking.BOF And rsChecking.EOF) Then
							strInputBox = InputBox("Employee " & .StaffNo & "  " & .Forenames & " " & .Surname & " does not have a unique staff number." & vbCrLf & vbCrLf & "Please enter a revised value for HMRC Payroll ID.", "HMRC Payroll ID", .StaffNo)
							' Cancelling or clearing the input box leaves IRPRNumber unchanged.
							' Prompted employees are saved but never counted, even when a new
							' value is entered.
							If strInputBox.Length > 0 Then
								.IRPRNumber = strInputBox
							End If
						Else
							.IRPRNumber = .StaffNo
							lngCount += 1
						End If
					Else
						' If the uniqueness query itself fails, the staff number is applied
						' without a check and counted.
						.IRPRNumber = .StaffNo
						lngCount += 1
					End If
					' Every employee is written back, including those whose ID was left unchanged
					' after a cancelled prompt.
					blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", udtEmployee)
				End With
			Next udtEmployee
			' The count is shown even when saves failed, because the TorteTecUpdateEntity result is
			' not checked.
			MsgBox(lngCount & " records updated", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "HMRC Payroll ID")
		Catch ex As Exception
			MsgBox("mnuHMRCPayrollIDToStaffNumber_Click " & ex.Message)
		End Try
	End Sub

	Private Sub mnuReportsRTISubmissions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReportsRTISubmissions.Click
		Dim objDataSet As New DataSet

		Try
			RunReportDll(191, objDataSet, False, Nothing)
		Catch ex As Exception
			MsgBox("mnuReportsRTISubmissions_Click " & ex.Message)
		End Try
	End Sub

	Private Sub mnuReportRTIEPSSubmissions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReportRTIEPSSubmissions.Click
		Dim objDataSet As New DataSet

		Try
			RunReportDll(192, objDataSet, False, Nothing)
		Catch ex As Exception
			MsgBox("mnuReportsRTIEPSSubmissions_Click " & ex.Message)
		End Try
	End Sub
	
	Private Sub mnuAdminEPSPayrollStatusReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdminEPSPayrollStatusReport.Click
		Dim objDataSet As New DataSet

		Try
			' The EPS payroll status build runs first. If it throws, report 193 is not run and the
			' error is shown instead.
			BuildReportEPSPayrollStatus()
			RunReportDll(193, objDataSet, False, Nothing)

		Catch ex As Exception
			MsgBox("mnuAdminEPSPayrollStatusReport_Click " & ex.Message)
		End Try
	End Sub

	
	Private Sub mnuProTaxCodeException_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProTaxCodeException.Click

		' The exception report items use On Error labels rather than Try. Each sets GlobalReport
		' and ExceptionReport before InitReport, and they differ only in report ID (140, 141, 142,
		' 143 and 166).
		On Error GoTo ErrLabel

		Dim udtReportValues As New clsReportValues
		With udtReportValues
			.GlobalReport = True
			.ExceptionReport = True
			.ReportId = 140
		End With
		InitReport(udtReportValues, Nothing)
		udtReportValues = Nothing

		GoTo TidyUpAndExit

ErrLabel:
		' Errors from these five handlers are all relabelled with the same source name, whichever
		' item was clicked.
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuProTaxCodeException"
		End If

		Call DisplayErrorMessage(Err)

TidyUpAndExit:

	End Sub

	Private Sub _mnuGlobalExceptionReports_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuGlobalExceptionReports_2.Click

		On Error GoTo ErrLabel

		Dim udtReportValues As New clsReportValues
		With udtReportValues
			.GlobalReport = True
			.ExceptionReport = True
			.ReportId = 141
		End With
		InitReport(udtReportValues, Nothing)
		udtReportValues = Nothing

		GoTo TidyUpAndExit

ErrLabel:
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuProTaxCodeException"
		End If

		Call DisplayErrorMessage(Err)

TidyUpAndExit:
	End Sub

	Private Sub _mnuGlobalExceptionReports_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuGlobalExceptionReports_3.Click

		On Error GoTo ErrLabel

		Dim udtReportValues As New clsReportValues
		With udtReportValues
			.GlobalReport = True
			.ExceptionReport = True
			.ReportId = 142
		End With
		InitReport(udtReportValues, Nothing)
		udtReportValues = Nothing

		GoTo TidyUpAndExit

ErrLabel:
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuProTaxCodeException"
		End If

		Call DisplayErrorMessage(Err)

TidyUpAndExit:
	End Sub

	Private Sub _mnuGlobalExceptionReports_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuGlobalExceptionReports_4.Click

		On Error GoTo ErrLabel

		Dim udtReportValues As New clsReportValues
		With udtReportValues
			.GlobalReport = True
			.ExceptionReport = True
			.ReportId = 143
		End With
		InitReport(udtReportValues, Nothing)
		udtReportValues = Nothing

		GoTo TidyUpAndExit

ErrLabel:
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuProTaxCodeException"
		End If

		Call DisplayErrorMessage(Err)

TidyUpAndExit:
	End Sub

	Private Sub _mnuGlobalExceptionReports_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuGlobalExceptionReports_5.Click
		On Error GoTo ErrLabel

		Dim udtReportValues As New clsReportValues
		With udtReportValues
			.GlobalReport = True
			.ExceptionReport = True
			.ReportId = 166
		End With
		InitReport(udtReportValues, Nothing)
		udtReportValues = Nothing

		GoTo TidyUpAndExit

ErrLabel:
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuProTaxCodeException"
		End If

		Call DisplayErrorMessage(Err)

TidyUpAndExit:
	End Sub
	
	Private Sub EmployeeNVRStatusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeNVRStatusToolStripMenuItem.Click
		Dim objDataSet As New DataSet

		Try
			RunReportDll(194, objDataSet, False, Nothing)

		Catch ex As Exception
			MsgBox("EmployeeNVRStatusToolStripMenuItem_Click " & ex.Message)
		End Try
	End Sub
	
	Private Sub _mnuAdmin_25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuAdmin_25.Click
	End Sub
	
	Private Sub EmailMessageMaintenanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdminEmailMessageMaintenance.Click
		mnuAdminEmailMessageMaintenanceClick()
	End Sub

    Private Sub cboTaxYear_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxYear.SelectedIndexChanged
        Dim objPAYEX As BELDAVO.PAYEX
        Try
            ' The recalculation runs only when Populated is True, so selection changes made while
            ' the flag is False are ignored.
            If Populated Then
                objPAYEX = New BELDAVO.PAYEX  '1718 replaced 1617
                With objPAYEX
                    ' The tax year is the first four characters of the combo text converted to
                    ' Short. Text whose first four characters are not numeric throws, and the
                    ' Catch below shows it.
                    .TaxYear = CShort(LeftString(cboTaxYear.Text, 4)) '1718 replaced 1617
                    ' PAYErr is preset to 32767 before NIC runs. Any value other than 0 afterwards
                    ' is raised as an error, including the preset value if NIC leaves it
                    ' untouched.
                    .PAYErr = 32767
                    .PayDate = 1
                    .PAYErr = 32767

                    .NIC()

                    If .PAYErr <> 0 Then
                        ' The raised error is caught by this method's own Catch, so the PAYE error
                        ' number reaches the user in a message box and STGreaterThanPT keeps its
                        ' previous value.
                        Err.Raise(vbObjectError + 1, "frmMDI.cboTaxYear_SelectedIndexChanged", "Error " & .PAYErr & " occurred in PAYE1718.DLL") '1718 replaced 1617
                    End If
                    'flag decides whether NI recovery figures displayed on payslips - see RunEmployeeDetailPayslip in modReports
                    gobjGlobalData.STGreaterThanPT = .NISecondaryThresholdGreaterThanPrimaryThreshold
                End With
            End If
        Catch ex As Exception
            MsgBox("cboTaxYear_SelectedIndexChanged " & ex.Message)
        End Try
    End Sub
	
	Private Sub FPSSubmissionsDueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FPSSubmissionsDueToolStripMenuItem.Click
		Dim objDataSet As New DataSet

		Try
			' This report passes True as the third RunReportDll argument where most other report
			' items pass False.
			RunReportDll(196, objDataSet, True, Nothing)
		Catch ex As Exception
			MsgBox("FPSSubmissionsDueToolStripMenuItem_Click " & ex.Message)
		End Try
	End Sub

	Private Sub EOYDeclarationsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EOYDeclarationsToolStripMenuItem1.Click
		Dim objDataSet As New DataSet

		Try
			' Three menu items open report 198. This one and the next pass False, while the third
			' passes True.
			RunReportDll(198, objDataSet, False, Nothing)
		Catch ex As Exception
			MsgBox("EOYDeclarationsToolStripMenuItem1_Click " & ex.Message)
		End Try
	End Sub
	Private Sub EOYDeclarationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EOYDeclarationsToolStripMenuItem.Click
		Dim objDataSet As New DataSet

		Try
			RunReportDll(198, objDataSet, False, Nothing)
		Catch ex As Exception
			MsgBox("EOYDeclarationsToolStripMenuItem1_Click " & ex.Message)
		End Try
	End Sub
	Private Sub EOYDeclarationsToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EOYDeclarationsToolStripMenuItem2.Click
		Dim objDataSet As New DataSet

		Try
			RunReportDll(198, objDataSet, True, Nothing)
		Catch ex As Exception
			MsgBox("EOYDeclarationsToolStripMenuItem1_Click " & ex.Message)
		End Try
	End Sub

	Private Sub EarlierYearUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarlierYearUpdateToolStripMenuItem.Click
        Try
            ' The earlier year update runs only when ValidateEYU returns True, so validation
            ' always happens before EYU.
            If ValidateEYU() Then
                EYU()
            End If
        Catch ex As Exception
            MsgBox("EarlierYearUpdateToolStripMenuItem_Click " & ex.Message)
        End Try
    End Sub
	
	Private Sub _mnuEmployeeMaintenance_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuEmployeeMaintenance_2.Click
	End Sub
End Class
