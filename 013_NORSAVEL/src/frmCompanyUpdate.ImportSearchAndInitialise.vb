' Drives a dialog that either imports a company CSV, exports the current company to a set of CSV
' files, or writes an employee year-to-date CSV, chosen by ImportExportOption. Load calls
' Initialise, which picks a starting folder from the saved variant paths and puts it in the shared
' gobjGlobalData.FilePath. cmdSearch_Click lets the user pick another folder, adjusts that path
' and saves it back to the variant. cmdImport_Click reads the same FilePath and FileName to run
' the chosen job, with gobjGlobalData.CompanyUpdate set to True while the job runs.
Option Strict Off
Option Explicit On

Partial Friend Class frmCompanyUpdate
	Inherits System.Windows.Forms.Form

	Public WithEvents txtCompany As System.Windows.Forms.TextBox
	Public WithEvents chkCreateNewCompanies As System.Windows.Forms.CheckBox
	Public WithEvents cmdImport As System.Windows.Forms.Button
	Public WithEvents lblDestination As System.Windows.Forms.Label
	''' <summary>
	''' Shown only while the export steps run, and hidden again at the end or in the error handler.
	''' </summary>
	Public WithEvents prgEmployeeImport As System.Windows.Forms.ProgressBar
	Public WithEvents lblInfo As System.Windows.Forms.Label

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click


		Close()


	End Sub

	Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click


		' Every failure below jumps to the handler, which also clears CompanyUpdate and hides the
		' progress bar so the dialog is not left mid-job.
		On Error GoTo ErrorHandler


		Dim intReturn As Integer
		Dim strMessage As String
		Dim strMainFolder As String
		Dim blnContinue As Boolean

		lblInfo.Text = ""

		gobjGlobalData.CompanyUpdate = True
		If ImportExportOption = qgImportExportOption.qgCompanyUpdateImport Then
			' Dir returns an empty string when the file is missing, so a length of zero means
			' company.csv is not in the folder.
			If (Len(Dir(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName)) > 0) Then
				Select Case gobjGlobalData.CurrentConfiguration.CustomerTypeEnum
					' For Simplicity customers (their companies come in through ProcessSimplicityTables)
					' nothing is imported and no message is shown.
					Case qgCustomerTypeEnum.qgCustomerTypeSimplicity
					Case Else
						CSVCompanyImport(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName)
				End Select
			Else
				strMessage = "company.csv does not exist in selected folder."
				DisplayWarningMessage(strMessage)
			End If
		ElseIf ImportExportOption = qgImportExportOption.qgCompanyExport Then
			If Len(gobjGlobalData.FilePath) > 0 Then
				strMainFolder = gobjGlobalData.FilePath
				If System.IO.Directory.Exists(strMainFolder) Then
					' A result of 6 is the Yes button; choosing Yes deletes the whole folder and
					' everything in it before recreating it empty.
					intReturn = MsgBox("Folder already exists. Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
					If intReturn = 6 Then
						System.IO.Directory.Delete(strMainFolder, True)
						System.IO.Directory.CreateDirectory(strMainFolder)
						blnContinue = True
					Else
						blnContinue = False
					End If
				Else
					System.IO.Directory.CreateDirectory(strMainFolder)
					blnContinue = True
				End If
				If blnContinue Then

					System.Windows.Forms.Application.DoEvents()
					prgEmployeeImport.Visible = True
					prgEmployeeImport.Minimum = 0
					' The maximum of 14 matches the final value set after Company.csv, and the
					' steps in between are uneven, so a file added to the sequence needs a value
					' that stays inside this range.
					prgEmployeeImport.Maximum = 14
					prgEmployeeImport.Value = 1
					EmployeeCSVExport(CInt(gobjGlobalData.CurrentCompany.PKCompany), strMainFolder & "\Employee.csv")

					System.Windows.Forms.Application.DoEvents()
					prgEmployeeImport.Value = 3
					PensionCSVExport(CInt(gobjGlobalData.CurrentCompany.PKCompany), strMainFolder & "\Pension.csv")

					System.Windows.Forms.Application.DoEvents()
					prgEmployeeImport.Value = 4
					EmployeePensionCSVExport(CInt(gobjGlobalData.CurrentCompany.PKCompany), strMainFolder & "\EmployeePension.csv")

					System.Windows.Forms.Application.DoEvents()
					prgEmployeeImport.Value = 6
					AdditionDeductionCSVExport(CInt(gobjGlobalData.CurrentCompany.PKCompany), strMainFolder & "\AdditionDeduction.csv")

					System.Windows.Forms.Application.DoEvents()
					prgEmployeeImport.Value = 7
					EmployeeBFCSVExport(CInt(gobjGlobalData.CurrentCompany.PKCompany), strMainFolder & "\EmployeeBF.csv")

					System.Windows.Forms.Application.DoEvents()
					prgEmployeeImport.Value = 9
					EmployeeBFNICSVExport(CInt(gobjGlobalData.CurrentCompany.PKCompany), strMainFolder & "\EmployeeBFNI.csv")

					System.Windows.Forms.Application.DoEvents()
					prgEmployeeImport.Value = 12
					EmployeeAdditionDeductionCSVExport(CInt(gobjGlobalData.CurrentCompany.PKCompany), strMainFolder & "\EmployeeAdditionDeduction.csv")

					System.Windows.Forms.Application.DoEvents()
					EmployeeAEOCSVExport(CInt(gobjGlobalData.CurrentCompany.PKCompany), strMainFolder & "\EmployeeAEO.csv")

					prgEmployeeImport.Value = 13
					System.Windows.Forms.Application.DoEvents()

					' Company.csv is written last, after all the employee, pension and
					' addition/deduction files.
					CompanyCSVExport(CInt(gobjGlobalData.CurrentCompany.PKCompany), strMainFolder & "\Company.csv")

					prgEmployeeImport.Value = 14
					System.Windows.Forms.Application.DoEvents()
					prgEmployeeImport.Visible = False
				End If
			End If
		ElseIf ImportExportOption = qgImportExportOption.qgEmployeeYTDExport Then
			If Len(gobjGlobalData.FilePath) > 0 Then
				strMainFolder = gobjGlobalData.FilePath

				' The file name carries a timestamp taken from Now, so repeated exports into the
				' same folder create new files instead of overwriting.
				EmployeeYTDExport(strMainFolder & "\Employee YTD Export " & FormatString(Now, "yyyy-mm-dd hh-mm-ss") & ".csv")

				System.Windows.Forms.Application.DoEvents()
				prgEmployeeImport.Visible = False
			Else
				strMessage = "Select Existing folder."
				DisplayWarningMessage(strMessage)
			End If
		End If

		gobjGlobalData.CompanyUpdate = False

		Exit Sub
ErrorHandler:
		Dim lcError As ErrObject
		lcError = Err
		' Error 70 is the runtime's permission-denied error, which here usually means a target
		' file is held open by another program.
		If Err.Number = 70 Then
			Call DisplayWarningMessage("File is in use. Close file and try again.")
		Else
			' Errors raised under the project's own source name are relabelled with this method's
			' name so the message shows where the failure happened.
			If UCase(lcError.Source) = "NORSAVEL" Then
				lcError.Source = "frmCompanyUpdate.cmdImport_Click"
			End If
			Call DisplayErrorMessage(Err)
		End If
		lcError = Nothing
		gobjGlobalData.CompanyUpdate = False
		prgEmployeeImport.Visible = False
	End Sub

	Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click


		On Error GoTo ErrorHandler

		Dim frmSF As frmSelectFolder
		Dim blnUpdate As Boolean

		lblInfo.Text = ""
		frmSF = New frmSelectFolder
		With frmSF

			.SetFileName = False
			.CompanyUpdate = True

			.ShowDialog()
		End With
		frmSF.Close()
		frmSF.Dispose()
		frmSF = Nothing
		If ImportExportOption = qgImportExportOption.qgCompanyUpdateImport Then
			' The selected folder and file name are joined without a doubled backslash; the import
			' folder is written back to the variant only when the path did not already end in one.
			If RightString(gobjGlobalData.FilePath, 1) = "\" Then
				lblDestination.Text = gobjGlobalData.FilePath & gobjGlobalData.FileName

			Else
				lblDestination.Text = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName
				gobjGlobalData.CurrentVariant.CSVEmployeeImportPath = gobjGlobalData.FilePath
				blnUpdate = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)

			End If
		ElseIf ImportExportOption = qgImportExportOption.qgCompanyExport Then
			' A drive root such as "C:\" is cut to "C:" so that adding "\" and the company name
			' gives "C:\Acme" rather than "C:\\Acme".
			If RightString(gobjGlobalData.FilePath, 2) = ":\" Then
				gobjGlobalData.FilePath = LeftString(gobjGlobalData.FilePath, Len(gobjGlobalData.FilePath) - 1)

			End If
			lblDestination.Text = gobjGlobalData.FilePath & "\" & txtCompany.Text
			' The saved export path already includes the company folder, which is why Initialise
			' checks for that suffix before adding it again.
			gobjGlobalData.CurrentVariant.CSVCompanyExportPath = lblDestination.Text

			blnUpdate = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)

			' FilePath now points at the company subfolder, which cmdImport_Click creates or
			' clears on export.
			gobjGlobalData.FilePath = gobjGlobalData.FilePath & "\" & txtCompany.Text
		ElseIf ImportExportOption = qgImportExportOption.qgEmployeeYTDExport Then
			If RightString(gobjGlobalData.FilePath, 2) = ":\" Then
				gobjGlobalData.FilePath = LeftString(gobjGlobalData.FilePath, Len(gobjGlobalData.FilePath) - 1)

			End If
			lblDestination.Text = gobjGlobalData.FilePath
			gobjGlobalData.CurrentVariant.CSVCompanyExportPath = lblDestination.Text

			blnUpdate = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)

			gobjGlobalData.FilePath = gobjGlobalData.FilePath

		End If


		Exit Sub
ErrorHandler:
		Dim lcError As ErrObject
		lcError = Err
		If UCase(lcError.Source) = "NORSAVEL" Then
			lcError.Source = "frmCompanyUpdate.cmdSearch_Click"
		End If
		Call DisplayErrorMessage(Err)
		lcError = Nothing
	End Sub

	Private Sub frmCompanyUpdate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

		' F1 opens help for this form, so the form must receive key events before its controls for
		' this to fire.
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then Call ShowHelp(Me)

	End Sub

	Private Sub frmCompanyUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


		On Error GoTo ErrorHandler


		' Initialise re-raises its errors, so any failure while setting up the form is reported by
		' this handler.
		Call Initialise()


		Exit Sub
ErrorHandler:
		Dim lcError As ErrObject
		lcError = Err
		If UCase(lcError.Source) = "NORSAVEL" Then
			lcError.Source = "frmCompanyUpdate.Form_Load"
		End If
		Call DisplayErrorMessage(Err)
		lcError = Nothing
	End Sub

	Private Function Initialise() As Boolean

		On Error GoTo ErrorHandler

		Dim strCompanyName As String
		Dim strFileName As String = ""
		Dim intStrLen As Integer

		DisplayFormIcon(Me)

		strCompanyName = gobjGlobalData.CurrentCompany.CompanyName
		' Slashes and colons are removed because the company name becomes a folder name; "A/B Ltd"
		' becomes "AB Ltd".
		strCompanyName = Replace(strCompanyName, "/", "")
		strCompanyName = Replace(strCompanyName, "\", "")
		strCompanyName = Replace(strCompanyName, ":", "")

		txtCompany.Text = strCompanyName

		EnableControls()

		If ImportExportOption = qgImportExportOption.qgCompanyUpdateImport Then
			Me.Text = "Company Update Import"

			cmdImport.Text = "Import"
			' The saved import folder is reused only if it still exists; otherwise the datafiles
			' folder under the application directory is used.
			If gobjGlobalData.CurrentVariant.CSVEmployeeImportPath <> "" And System.IO.Directory.Exists(gobjGlobalData.CurrentVariant.CSVEmployeeImportPath) Then
				gobjGlobalData.FilePath = gobjGlobalData.CurrentVariant.CSVEmployeeImportPath
			Else
				gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\datafiles"
			End If

		ElseIf ImportExportOption = qgImportExportOption.qgCompanyExport Then
			Me.Text = "Company Export"

			cmdImport.Text = "Export"
			If gobjGlobalData.CurrentVariant.CSVCompanyExportPath <> "" Then
				gobjGlobalData.FilePath = gobjGlobalData.CurrentVariant.CSVCompanyExportPath
			Else
				' ReturnExportFilePath fills strFileName by reference and is called only when no
				' export path has been saved for the variant.
				Call ReturnExportFilePath(strFileName)
				gobjGlobalData.FilePath = strFileName
			End If

		ElseIf ImportExportOption = qgImportExportOption.qgEmployeeYTDExport Then
			chkCreateNewCompanies.Visible = False
			Me.Text = "Employee YTD Export"

			cmdImport.Text = "Export"
			If gobjGlobalData.CurrentVariant.CSVCompanyExportPath <> "" Then
				gobjGlobalData.FilePath = gobjGlobalData.CurrentVariant.CSVCompanyExportPath
			Else
				Call ReturnExportFilePath(strFileName)
				gobjGlobalData.FilePath = strFileName
			End If
		End If
		If System.IO.Directory.Exists(gobjGlobalData.FilePath) = False Then
			' When the folder's drive is not present, its first character is replaced with the
			' application's drive letter: "E:\Exports\Acme" with the program in "C:\Prog" becomes
			' "C:\Exports\Acme".
			If DriveExists(gobjGlobalData.FilePath) Then
				System.IO.Directory.CreateDirectory(gobjGlobalData.FilePath)
			Else
				gobjGlobalData.FilePath = LeftString(My.Application.Info.DirectoryPath, 1) & RightString(gobjGlobalData.FilePath, Len(gobjGlobalData.FilePath) - 1)
				System.IO.Directory.CreateDirectory(gobjGlobalData.FilePath)
			End If
		End If
		' If the folder still cannot be found after the attempts above, the datafiles folder under
		' the application directory is used.
		If System.IO.Directory.Exists(gobjGlobalData.FilePath) = False And System.IO.Directory.Exists(gobjGlobalData.FilePath) = False Then
			gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\datafiles"

		End If

		If ImportExportOption = qgImportExportOption.qgCompanyUpdateImport Then

			gobjGlobalData.FileName = "company.csv"
			strFileName = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName
		ElseIf ImportExportOption = qgImportExportOption.qgCompanyExport Then
			intStrLen = Len(txtCompany.Text)
			' The company name is added only if the path does not already end with it:
			' "C:\Exports" becomes "C:\Exports\Acme", while "C:\Exports\Acme" is left as it is.
			If RightString(gobjGlobalData.FilePath, intStrLen) <> txtCompany.Text Then
				If RightString(gobjGlobalData.FilePath, 1) = "\" Then
					gobjGlobalData.FilePath = gobjGlobalData.FilePath & txtCompany.Text
				Else
					gobjGlobalData.FilePath = gobjGlobalData.FilePath & "\" & txtCompany.Text

				End If
			End If

			strFileName = gobjGlobalData.FilePath

		End If

		If ImportExportOption = qgImportExportOption.qgCompanyUpdateImport Then
			' The full file path is shown only when company.csv is actually present; otherwise
			' just the folder is shown.
			If Len(Dir(strFileName)) > 0 Then
				lblDestination.Text = strFileName
			Else
				lblDestination.Text = gobjGlobalData.FilePath
			End If
		Else
			If Len(strFileName) > 0 Then
				lblDestination.Text = strFileName
			Else
				lblDestination.Text = gobjGlobalData.CurrentVariant.CSVCompanyExportPath
			End If
		End If
		' For company export this creates the company-named folder straight away, so pressing
		' Export later finds it already there and asks before clearing it.
		If System.IO.Directory.Exists(gobjGlobalData.FilePath) = False Then
			System.IO.Directory.CreateDirectory(gobjGlobalData.FilePath)
		End If


		Exit Function
ErrorHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompanyUpdate.Initialise"
			End If
			' The error is raised again with its original number and description so the caller's
			' handler reports it.
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function


	Private Sub EnableControls()

		On Error GoTo ErrorHandler

		' Sets txtCompany to the display style, since the company name is filled in by code and
		' only shown to the user.
		Call ShowControlColourTextBox(txtCompany, qgControlTypeEnum.qgControlTypedisplay)


		Exit Sub
ErrorHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompanyUpdate.EnableControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
End Class
