'------------------------------------------------------------------------------------------------
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VELRERIX
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmMDI
	Inherits System.Windows.Forms.Form
	   
	'------------------------------------------------------------------------------------------------
	Private Sub mnuAdminRegistration()
		
		' Runs the registration dialog modally. If the dialog comes back with ExitApplication set,
		' the employee limit (gobjGlobalData.MaxEmployees) and the Bureau or Specialist flags are
		' rebuilt from the characters of RegistrationPINGroup3. The main form's records-remaining
		' display is then refreshed.
		Dim objMain As frmMain
		Dim frmRegistrationCode As frmRegistration
		Dim objForms As FormCollection
		Dim strGroup3 As String = ""
		
		' Any runtime error jumps to the handler below. That includes a non-numeric PIN group
		' reaching CInt. When that happens, the rest of the update is skipped, including the call
		' to PopulateRecordsRemaining, and MaxEmployees keeps whatever value was already assigned.
		On Error GoTo err_mnuAdminRegistration
		
		objForms = System.Windows.Forms.Application.OpenForms
		' The main form is looked up by name among the open forms. If frmMain is not open, objMain
		' is Nothing and the later PopulateRecordsRemaining call raises an error that goes to the
		' handler.
		objMain = CType(objForms("frmMain"), frmMain)
		
		frmRegistrationCode = New frmRegistration
		
		With frmRegistrationCode
			' The flag is cleared before the dialog is shown, so the limit recalculation below
			' runs only when the dialog itself sets it to True.
			.ExitApplication = False
			.ShowDialog()
			
			If .ExitApplication Then
				'Do the Update of RecordsRemaining
				Select Case Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 3)
					' Mid is 1-based, so the three characters tested here start at the second
					' character of the group. For example, a group whose characters 2 to 4 are
					' "802" gives a limit of 10.
					Case "801", "005", "007" '5
						gobjGlobalData.MaxEmployees = 5
					Case "802", "803", "804" '10
						gobjGlobalData.MaxEmployees = 10
					Case Else
						' This branch is reached only when characters 2 to 4 match none of the
						' fixed codes above. The second character then decides between the Bureau
						' path, the Specialist path and the plain two-digit path.
						If Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 1) = "6" Then
							gobjGlobalData.Bureau = True
							' Under Option Strict Off, comparing the string group with numeric
							' Case values converts the string to a number. So "8600" matches Case
							' 8600, and a group that cannot be converted raises an error.
							Select Case gobjGlobalData.RegistrationDetails.RegistrationPINGroup3
								Case 8666 '100
									gobjGlobalData.MaxEmployees = 100
								Case 8600 '1000
									gobjGlobalData.MaxEmployees = 1000
								Case 8602 '1000
									gobjGlobalData.MaxEmployees = 1000
								Case 8604 '1000
									gobjGlobalData.MaxEmployees = 1000
								Case 8606 '1000
									gobjGlobalData.MaxEmployees = 1000
								Case Else
									' Worked example for group "8612" with AutoEnrolmentPIN off:
									' characters 3 and 4 give "12", and appending "0" gives 120.
									' With AutoEnrolmentPIN on: 12 - 2 = 10, "0010" is cut to its
									' right two characters "10", and appending "0" gives 100.
									strGroup3 = Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3, 2)
									If gobjGlobalData.AutoEnrolmentPIN Then
										' The "00" prefix followed by Right(…, 2) keeps the result
										' at two characters. For example, a subtraction result of
										' 5 becomes "05".
										strGroup3 = Microsoft.VisualBasic.Right("00" & CStr(CInt(strGroup3) - 2), 2) & "0"
									Else
										strGroup3 = strGroup3 & "0"
									End If
									gobjGlobalData.MaxEmployees = CInt(strGroup3)
							End Select
						ElseIf Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 1) = "9" Then
							' The Specialist path works like the Bureau path, but the computed
							' fallback appends two zeros. For group "8925" with AutoEnrolmentPIN
							' off, "25" becomes "2500", giving a limit of 2500.
							gobjGlobalData.Specialist = True
							Select Case gobjGlobalData.RegistrationDetails.RegistrationPINGroup3
								Case 8966 '100
									gobjGlobalData.MaxEmployees = 100
								Case 8900 '10000
									gobjGlobalData.MaxEmployees = 10000
								Case 8906 '10000
									gobjGlobalData.MaxEmployees = 10000
								Case 8980 '15000
									gobjGlobalData.MaxEmployees = 15000
								Case 8959 '15000
									gobjGlobalData.MaxEmployees = 15000
								Case 8990 '20000
									gobjGlobalData.MaxEmployees = 20000
								Case 8909 '20000
									gobjGlobalData.MaxEmployees = 20000
								Case 8902 '250
									gobjGlobalData.MaxEmployees = 250
								Case 8904 '250
									gobjGlobalData.MaxEmployees = 250
								Case Else
									strGroup3 = Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3, 2)
									If gobjGlobalData.AutoEnrolmentPIN Then
										' With AutoEnrolmentPIN on, group "8925" gives 25 - 2 =
										' 23, then "23" & "00", so the limit is 2300.
										strGroup3 = Microsoft.VisualBasic.Right("00" & CStr(CInt(strGroup3) - 2), 2) & "00"
									Else
										strGroup3 = strGroup3 & "00"
									End If
									gobjGlobalData.MaxEmployees = CInt(strGroup3)
							End Select
						ElseIf Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 4, 1) = "4" Then
							' Characters 2 and 3 are parsed as a number, and a zero is appended to
							' the digits. For example, group "8245" gives 24, then "240", so the
							' limit is 240.
							gobjGlobalData.MaxEmployees = CInt(CInt(Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 2)) & "0")
						Else
							gobjGlobalData.MaxEmployees = CInt(CInt(Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 2)) & "0")
						End If
				End Select
				
				' The refresh is called only after MaxEmployees has been updated, so the main form
				' shows the new limit.
				objMain.PopulateRecordsRemaining()
				
			End If
			
		End With
		
        frmRegistrationCode = Nothing
        objMain = Nothing
        Exit Sub
		
err_mnuAdminRegistration: 
		
		' The source is compared case-insensitively. Only errors whose source is "NORSAVEL" are
		' relabelled with this method's name before display; errors raised by other components
		' keep their own source.
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuAdminRegistration"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	'------------------------------------------------------------------------------------------------
	Private Sub mnuAdminLicenseRenewal()
		
		On Error GoTo err_mnuAdminLicenseRenewal
		
		' This uses the form's default instance rather than a new object, so the same instance is
		' reused on later calls.
		frmLicenseRenewal.ShowDialog()
		
		Exit Sub
		
err_mnuAdminLicenseRenewal: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuAdminLicenseRenewal"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	'------------------------------------------------------------------------------------------------
	Private Sub mnuAdminSystemOptionsClick()

		On Error GoTo err_mnuAdminSystemOptionsClick
		
		frmSystemOptions.ShowDialog()
		
		Exit Sub
		
err_mnuAdminSystemOptionsClick: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuAdminSystemOptionsClick"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	'-------------------------------------------------------------------------------------------------
	Private Sub mnuAdminUnlockAllClick()
		
		On Error GoTo err_mnuAdminUnlockAllClick
		
		' The confirmation appears only when UnlockAllRecords reports success. A False result ends
		' the method silently.
		If UnlockAllRecords() Then
			Call DisplayInformationMessage("All Records Unlocked")
		End If
		
		Exit Sub
		
err_mnuAdminUnlockAllClick: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuAdminUnlockAllClick"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	'------------------------------------------------------------------------------------------------
	Public Sub mnuAdminDataConversion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdminDataConversion.Click
        ' The position of the clicked item within the mnuAdminDataConversion menu array selects
        ' the action below.
        Dim Index As Short = mnuAdminDataConversion.GetIndex(eventSender)
		
		On Error GoTo err_mnuAdminPersonnelManager_Click
		
		' Only indexes 1 to 6 do anything. Any other index falls through the Select with no
		' action.
		Select Case Index
			Case 1
				Call mnuAdminDataconversionYearClick()
			Case 2
				Call mnuAdminDataconversionCompanyImport()
			Case 3
				Call CompanyCSVExport()
			Case 4
				Call mnuAdminDataconversionMYOBPayroll()
			Case 5
				Call mnuAdminDataconversionMYOBAccountingPlus()
			Case 6
				' The employee import opened from this menu sets the Galralia flag. The batch
				' maintenance menu opens the same import with the flag off.
				Call mnuBureauEmployeeUpdate(True)
		End Select
		
		Exit Sub
		
err_mnuAdminPersonnelManager_Click: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuAdminPersonnelManager_Click"
		End If
		Call DisplayErrorMessage(Err)
		
    End Sub
	'------------------------------------------------------------------------------------------------
	Public Sub mnuAdminPersonnelManager_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdminPersonnelManager.Click
        ' The position of the clicked item in the mnuAdminPersonnelManager menu array is mapped to
        ' one of three actions. Indexes outside 1 to 3 do nothing.
        Dim Index As Short = mnuAdminPersonnelManager.GetIndex(eventSender)
		
		On Error GoTo err_mnuAdminPersonnelManager_Click
		
		Select Case Index
			Case 1
				Call mnuAdminPersonnelmanagerLinkstatusClick()
			Case 2
				Call mnuAdminPersonnelmanagerRefreshdataClick()
			Case 3
				Call mnuAdminPersonnelmanagerExportalldataClick()
		End Select
		
		Exit Sub
		
err_mnuAdminPersonnelManager_Click: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuAdminPersonnelManager_Click"
		End If
		Call DisplayErrorMessage(Err)
		
    End Sub
	'------------------------------------------------------------------------------------------------
	Private Sub ClearPrintedFlags()
		
		Dim objClearFlags As frmClearFlags
		
		On Error GoTo Err_ClearPrintedFlags
		
		' A new instance is created for each call, so no state from an earlier use of the dialog
		' carries over.
		objClearFlags = New frmClearFlags
		
		With objClearFlags
			.ShowDialog()
		End With
		
		objClearFlags = Nothing
		Exit Sub
	
Err_ClearPrintedFlags: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.ClearPrintedFlags"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	'------------------------------------------------------------------------------------------------
	Private Sub mnuBureauBatchSelection()
		
		Dim objBatchSelect As frmBatchSelection
		
		On Error GoTo err_mnuBureauBatchSelection
		
		objBatchSelect = New frmBatchSelection
		
		With objBatchSelect
			.ShowDialog()
		End With
		
		objBatchSelect = Nothing
		
		Exit Sub
		
err_mnuBureauBatchSelection: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuBureauBatchSelection"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	'------------------------------------------------------------------------------------------------
	Private Sub mnuBureauBulkProcess()

		Dim blnNoRecs As Boolean
        Dim objTempBatchInputs As New clsTempBatchInputs
        Dim blnEmpDataExists As Boolean
        Dim objTempBatchInput As clsTempBatchInput
        Dim objBulkProcess As frmBureauBulkProcess

        On Error GoTo mnuBureauBulkProcess_Error


        ' The select call must return True and fill objTempBatchInputs. A False result and an
        ' empty collection both lead to the same "no records" message below.
        If gobjVELRERIX.TorteTecSelectTempBatchInputByCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), objTempBatchInputs) Then
            ' At least one record is required. A company with no imported batch records gets
            ' the "no records" message.
            If objTempBatchInputs.Count > 0 Then
                blnEmpDataExists = False
                ' The loop looks for the first input that is not yet processed and whose
                ' BatchExtraInputType is 4, 5, 6, 7, 8 or 14. It stops at the first match. If no
                ' input matches, blnEmpDataExists stays False.
                For Each objTempBatchInput In objTempBatchInputs.CollectionObj
                    With objTempBatchInput
                        If (.BatchExtraInputType = 6 Or .BatchExtraInputType = 5 Or .BatchExtraInputType = 7 Or .BatchExtraInputType = 8 Or .BatchExtraInputType = 7 Or .BatchExtraInputType = 4 Or .BatchExtraInputType = 14) And Not .Processed Then
                            blnEmpDataExists = True
                            Exit For
                        End If
                    End With
                Next
                objBulkProcess = New frmBureauBulkProcess
                With objBulkProcess
                    ' The result of the scan is handed to the bulk process form before ShowDialog,
                    ' because the form is modal and this is the only chance to set it.
                    .EmpDataExists = blnEmpDataExists
                    .ShowDialog()
                End With
                objBulkProcess = Nothing
            Else
                blnNoRecs = True
            End If
        Else
            blnNoRecs = True
        End If

        If blnNoRecs Then
            Call DisplayInformationMessage("There are no Batch Records Imported for this Company")
        End If

        Exit Sub

mnuBureauBulkProcess_Error:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauBulkProcess"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub mnuBureauCreateImportFileClick()

        Dim frmCreateFile As frmCreateCSVFile

        On Error GoTo err_mnuBureauCreateImportFileClick

        ' A fresh form instance is created for each call, and the reference is released once the
        ' modal dialog returns.
        frmCreateFile = New frmCreateCSVFile

        With frmCreateFile
            .ShowDialog()
        End With

        frmCreateFile = Nothing

        Exit Sub

err_mnuBureauCreateImportFileClick:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauCreateImportFileClick"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
    '------------------------------------------------------------------------------------------------
    Public Sub mnuBureauDetails()

        Dim frmBD As frmBureauDetails

        On Error GoTo err_mnuBureauDetails

        frmBD = New frmBureauDetails

        With frmBD
            .ShowDialog()
        End With

        frmBD = Nothing

        Exit Sub

err_mnuBureauDetails:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauDetails"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub mnuBureauEmployeeUpdate(ByRef vblnGalralia As Boolean)

        Dim objMain As frmMain
        Dim frmEmpl As frmCSVEmployeeImport
        Dim objForms As FormCollection

        On Error GoTo err_mnuBureauEmployeeUpdate

        objForms = System.Windows.Forms.Application.OpenForms
        ' frmMain must already be open. Its tree view is repopulated after the import closes.
        objMain = CType(objForms("frmMain"), frmMain)

        frmEmpl = New frmCSVEmployeeImport

        With frmEmpl
            ' Both properties are set before ShowDialog. The vblnGalralia value comes from the
            ' caller: the data conversion menu and OpenPayImportForm each pass their own setting.
            .EmployeeImport = True
            .Galralia = vblnGalralia
            .ShowDialog()
        End With

        ' After the modal dialog returns, the form is closed, and the main tree is then rebuilt
        ' for the current company so that it reflects any imported employees.
        frmEmpl.Close()
        frmEmpl = Nothing
        objMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
        objMain = Nothing

        Exit Sub

err_mnuBureauEmployeeUpdate:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauEmployeeUpdate"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub mnuBureauCompanyUpdate()

        Dim frmCompany As frmCompanyUpdate
        Dim objMain As frmMain
        Dim objForms As FormCollection
        Dim udtUpdateResponse As Boolean
        Dim iDeleted As Integer

        On Error GoTo err_mnuBureauCompanyUpdate

        ' The purge runs for the current user before the company update dialog opens. It reports
        ' through the returned Boolean and the iDeleted count.
        udtUpdateResponse = gobjVELRERIX.TorteTecPurgeAnomalies(CInt(gobjGlobalData.CurrentUser.PKUser), iDeleted)

        objForms = System.Windows.Forms.Application.OpenForms
        objMain = CType(objForms("frmMain"), frmMain)

        frmCompany = New frmCompanyUpdate

        With frmCompany
            .ImportExportOption = qgImportExportOption.qgCompanyUpdateImport
            .ShowDialog()
            ' Only when the dialog created a new company are the main form's company combo and
            ' tree rebuilt inside this block, so that the new company appears in both.
            If .NewCompanyCreated Then
                With objMain
                    ' This is called without a leading dot, so PopulateCompanyCombo is not a
                    ' member of frmMain. It receives frmMain's cboCompany control as its argument.
                    PopulateCompanyCombo(.cboCompany)
                    .PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                End With
            End If
        End With

        frmCompany.Close()

        frmCompany = Nothing

        ' The tree is rebuilt for the current company whether or not a new company was created.
        objMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
        objMain = Nothing

        Exit Sub

err_mnuBureauCompanyUpdate:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauCompanyUpdate"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub DeleteProcessedBatches()

        Dim bSuccess As Boolean
        Dim iRecords As Integer

        On Error GoTo err_DeleteProcessedBatches

        ' iRecords is passed to the delete call, and whatever value it holds afterwards is what
        ' the message reports. The Boolean result does not affect which message is shown.
        bSuccess = gobjVELRERIX.TorteTecDeleteProcessedBatches(iRecords)

        Call DisplayInformationMessage(CStr(iRecords) & " Records have been deleted")

        Exit Sub

err_DeleteProcessedBatches:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.DeleteProcssedBatches"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub mnuBureauExtraInputTypes()

        Dim objExtraInputs As frmExtraInputTypes

        On Error GoTo err_mnuBureauExtraInputTypes

        ' My.Forms returns the project's default instance, creating it if needed. Setting the
        ' local variable to Nothing afterwards does not clear that default instance.
        objExtraInputs = My.Forms.frmExtraInputTypes

        With objExtraInputs
            .ShowDialog()
        End With

        objExtraInputs = Nothing

        Exit Sub

err_mnuBureauExtraInputTypes:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauExtraInputTypes"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub mnuBureauImport()

        Dim frmImp As frmImport

        On Error GoTo err_mnuBureauImport

        ' A new import form is created for each call and dropped once the modal dialog closes.
        frmImp = New frmImport

        With frmImp
            .ShowDialog()
        End With


        frmImp = Nothing

        Exit Sub

err_mnuBureauImport:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauImport"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
    '------------------------------------------------------------------------------------------------
    Public Sub mnuBatchMaintenance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBatchMaintenance.Click
        Dim Index As Short = mnuBatchMaintenance.GetIndex(eventSender)

        ' The click handler only forwards the menu index. The routing lives in the public
        ' OpenPayImportForm, so other code can open the same actions by number.
        OpenPayImportForm(Index)


    End Sub
    '------------------------------------------------------------------------------------------------
	Public Sub OpenPayImportForm(Index As Integer)
		
		On Error GoTo err_mnuBatchMaintenance_Click
		
		' Indexes 1 to 9 each open one batch maintenance action. Any other value does nothing.
		' Index 7 opens the employee import with the Galralia flag False.
		Select Case Index
            Case 1
                mnuBureauCreateImportFileClick()
            Case 2
                mnuBureauImport()
            Case 3
                mnuBureauBatchSelection()
            Case 4
                mnuBureauRecordBatchInput()
            Case 5
                mnuBureauBulkProcess()
            Case 6
                mnuBureauExtraInputTypes()
            Case 7
                mnuBureauEmployeeUpdate(False)
            Case 8
                DeleteProcessedBatches()
            Case 9
                mnuBureauCompanyUpdate()
        End Select

        Exit Sub

err_mnuBatchMaintenance_Click:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBatchMaintenance_Click"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
	'------------------------------------------------------------------------------------------------
	Private Sub mnuBureauEmployeeCostSpreadsheet()
		
		Dim frmSpreadsheet As frmPaySpreadsheet
		
		On Error GoTo err_mnuBureauTransferFile
		
        ' The spreadsheet form is given no parameters directly. The report values travel through
        ' the global gObjReportValues, which is replaced with a fresh instance so that no settings
        ' from an earlier report remain.
        gObjReportValues = New clsReportValues
        gObjReportValues.ReportID = 2
        gObjReportValues.CompanyID = CInt(gobjGlobalData.CurrentCompany.PKCompany)

        frmSpreadsheet = New frmPaySpreadsheet

        With frmSpreadsheet
            ' The same frmPaySpreadsheet form serves the pay spreadsheet with ReportID 1. Here it
            ' is opened with ReportID 2 and this window title.
            .Text = "Create Employee Costs by Department Spreadsheet"
            .ShowDialog()
        End With

        frmSpreadsheet = Nothing
		
		Exit Sub
		
err_mnuBureauTransferFile: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmMDI.mnuBureauEmployeeCostSpreadsheet_Click"
		End If
		Call DisplayErrorMessage(Err)
		
    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub mnuBureauJobCosting()
        Dim objParams As clsReportValues
        On Error GoTo err_mnuBureauJobCosting_Click
        ' Unlike the spreadsheet menus, this report uses a local clsReportValues passed straight
        ' to InitReport, so the global gObjReportValues is left unchanged.
        objParams = New clsReportValues
        objParams.CompanyID = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        objParams.ReportID = 131

        Call InitReport(objParams, Nothing)

        objParams = Nothing
        Exit Sub
err_mnuBureauJobCosting_Click:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauJobCosting_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub mnuGlobalP11ComboExportClick()

        Dim frmP11Creation As frmP11Export

        On Error GoTo err_mnuGlobalP11ComboExportClick

        ' The P11 export form is given its report settings through the global gObjReportValues.
        ' The global is set to ReportID 3 for the current company before the dialog opens.
        gObjReportValues = New clsReportValues

        gObjReportValues.ReportID = 3
        gObjReportValues.CompanyID = CInt(gobjGlobalData.CurrentCompany.PKCompany)


        frmP11Creation = New frmP11Export

        With frmP11Creation
            .ShowDialog()
        End With

        frmP11Creation = Nothing

        Exit Sub

err_mnuGlobalP11ComboExportClick:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuGlobalP11ComboExportClick"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
	'------------------------------------------------------------------------------------------------
    Private Sub mnuBureauPaySpreadSheet()

        Dim objParams As clsReportValues
        Dim objForms As FormCollection
        Dim tvwTree As TreeView = New TreeView
        Dim strRptName As String
        Dim frmSpreadsheet As frmPaySpreadsheet

        On Error GoTo err_mnuBureauTransferFile

        objForms = System.Windows.Forms.Application.OpenForms
        ' The company tree is reached through nested control names: tvwCompany inside fraTreeView
        ' on the open frmMain. Renaming any of these controls makes the cast fail.
        tvwTree = CType(objForms("frmMain").Controls("fraTreeView").Controls("tvwCompany"), TreeView)

        ' If no node is selected, SelectedNode is Nothing and reading Name raises an error that
        ' goes to the handler.
        strRptName = tvwTree.SelectedNode.Name

        gObjReportValues = New clsReportValues

        gObjReportValues.ReportID = 1
        gObjReportValues.CompanyID = CInt(gobjGlobalData.CurrentCompany.PKCompany)

        ' Only nodes whose name starts with "Level", for example "Level2", add department,
        ' division or location values to the report values. For any other node, only the company
        ' is set.
        If Len(strRptName) > 4 Then
            If Mid(strRptName, 1, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(gObjReportValues)
            End If
        End If

        frmSpreadsheet = New frmPaySpreadsheet

        With frmSpreadsheet
            .ShowDialog()
        End With

        frmSpreadsheet = Nothing


        Exit Sub

err_mnuBureauTransferFile:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauPaySpreadSheet_Click"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
    '------------------------------------------------------------------------------------------------
    Private Sub mnuBureauPensionYTD()

        Dim objParams As clsReportValues
        Dim strSysOptID As String = ""

        On Error GoTo err_mnuBureauPensionYTD_Click

        ' This report takes only the company and report ID, with no selection form. The parameters
        ' stay local and are passed to InitReport.
        objParams = New clsReportValues

        'No Record Selection Required, So No Record Selection Form
        objParams.CompanyID = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        objParams.ReportID = 103

        ' The second argument is Nothing. InitReport receives no extra object here, just as in the
        ' job costing report.
        Call InitReport(objParams, Nothing)

        objParams = Nothing

        Exit Sub

err_mnuBureauPensionYTD_Click:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauPensionYTD_Click"
        End If
        Call DisplayErrorMessage(Err)

    End Sub
	'------------------------------------------------------------------------------------------------
End Class
