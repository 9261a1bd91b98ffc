Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BRASAVEL
Imports BELDAVO
Imports System.IO
Imports TelreNia1718
Imports TALMEVIKCorpPen1718
Imports DORVAVO.Datasets.Standard.dstAutoEnrolHistory
Imports SysaVio.clsAutoEnrolBLL
Imports GalneRen.AutoEnrolment.Enums
Imports Microsoft.Office.Interop
Imports AddPayrollCommonBLL

Partial Module modMain

	Public Function CheckandUpdateBFAEDateFields(ByRef robjEmployee As VELRERIX.clsEmployee, ByRef rstrErrorMsg As String) As Boolean
		'BUG 20718
		Const mstrFunctionName As String = "modMain.CheckandUpdateBFAEDateFields"

		Dim blnResult As Boolean = True
		Dim blnInsertHistoryRecord As Boolean = False
		Dim enTypeOfDate As Activities
		Dim dtmAEDate As DateTime
		Dim intCount As Integer = 0
		Dim dictFieldValues As New Dictionary(Of Integer, DateTime)
		Dim intFieldMarker As Integer = 0
		Dim objAutoEnrolHistory As VELRERIX.clsAutoEnrolHistory
		Dim strAutoEnrolHistoryType As String = ""

		Try
			If robjEmployee.BFAlreadyPayingIntoAEScheme <> #1/1/1800# Then
				dictFieldValues.Add(1, robjEmployee.BFAlreadyPayingIntoAEScheme)
				intCount += 1
			End If

			If robjEmployee.EmpPostponementEndDate <> #1/1/1800# Then
				dictFieldValues.Add(2, robjEmployee.EmpPostponementEndDate)
				intCount += 1
			End If

			If robjEmployee.DateEmpLastOptedOut <> #1/1/1800# Then
				dictFieldValues.Add(3, robjEmployee.DateEmpLastOptedOut)
				intCount += 1
			End If

			If robjEmployee.DateEmpCeasedContribs <> #1/1/1800# Then
				dictFieldValues.Add(4, robjEmployee.DateEmpCeasedContribs)
				intCount += 1
			End If

			If intCount > 1 Then

				Dim CountQuery = From keyValue In dictFieldValues Order By keyValue.Value Descending Select keyValue.Key, keyValue.Value

				If CountQuery.Count >= 1 Then
					intFieldMarker = CountQuery(0).Key
					dtmAEDate = CountQuery(0).Value
				End If

			ElseIf intCount = 1 Then
				intFieldMarker = dictFieldValues.Keys(0)
				dtmAEDate = dictFieldValues.Values(0)
			Else
			End If

			If intCount >= 1 Then

				' Blank these fields as these will be populating the AEHistory table, the real source data will remain in the BF field
				robjEmployee.BFAlreadyPayingIntoAEScheme = #1/1/1800#
				robjEmployee.EmpPostponementEndDate = #1/1/1800#
				robjEmployee.DateEmpLastOptedOut = #1/1/1800#
				robjEmployee.DateEmpCeasedContribs = #1/1/1800#

				Select Case intFieldMarker
					Case 1
						robjEmployee.BFAlreadyPayingIntoAEScheme = dtmAEDate
						strAutoEnrolHistoryType = "EnrolmentDateBF"
						enTypeOfDate = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled
					Case 2
						robjEmployee.EmpPostponementEndDate = dtmAEDate
						strAutoEnrolHistoryType = "PostponementDateBF"
						enTypeOfDate = GalneRen.AutoEnrolment.Enums.Activities.PostponementApplied
					Case 3
						robjEmployee.DateEmpLastOptedOut = dtmAEDate
						strAutoEnrolHistoryType = "LastOptOutDateBF"
						enTypeOfDate = GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment
					Case 4
						robjEmployee.DateEmpCeasedContribs = dtmAEDate
						strAutoEnrolHistoryType = "PensionEndDateBF"
						enTypeOfDate = GalneRen.AutoEnrolment.Enums.Activities.PensionContributionsEnded
				End Select

				If intCount > 1 Then
					rstrErrorMsg = "More than 1 of 4 BF AE dates have been set in the import file. Only 1 of these fields should contain a value. The " & _
						strAutoEnrolHistoryType & " contained the latest date so this is the only AE BF field that has been updated."
				End If

				If Not LatestAutoEnrolHistoryTypeExistForEmployee(robjEmployee.PKEmployee, enTypeOfDate) Then
					'Add an Autoenrol history record
					objAutoEnrolHistory = New VELRERIX.clsAutoEnrolHistory
					With objAutoEnrolHistory
						.FKEmployee = robjEmployee.PKEmployee
						.FKpay = -1
						.TypeDate = dtmAEDate

						.AutoEnrolType = enTypeOfDate
						.Created = Today()
						.Modified = #1/1/1800#
						'Applies to the first assessment only
						.PertinentDate = dtmAEDate
					End With
					blnInsertHistoryRecord = gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", objAutoEnrolHistory, -1)
					If Not blnInsertHistoryRecord Then
						blnResult = False
					End If
				End If

			End If


		Catch ex As Exception
			blnResult = False
		Finally
			CheckandUpdateBFAEDateFields = blnResult
		End Try

	End Function

	Public Function SetAutoEnrolHistory(ByRef rblnCommitTransaction As Boolean,
											  ByVal vdtmdate As Date, ByVal vintAutoEnrolType As Integer,
											  ByVal lngPKPay As Long,
											  ByVal vdtmPertinentDate As Date) As Boolean

		'Insert new row to AutoEnrolHistory for specified pay

		Dim objHistorys As clsAutoEnrolHistorys
		Dim objHistory As VELRERIX.clsAutoEnrolHistory
		Dim blnFound As Boolean
		Dim strTemp As String
		Dim objHistoryUpd As VELRERIX.clsAutoEnrolHistory
		Dim blnResult As Boolean

		blnFound = False
		blnResult = True
		On Error GoTo ErrLabel

		If (gobjGlobalData.CurrentCompany.DutyStart <> #1/1/1800# And gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers) Or vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeReenrolled Then
			objHistorys = New clsAutoEnrolHistorys

			'Check if there is dtm set for this FKPay
			If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory",
													"Pay",
													CInt(lngPKPay),
													objHistorys,
													"") Then
				If objHistorys.Count > 0 And lngPKPay > 0 Then
					blnFound = True
				End If
			End If

			If blnFound Then
				objHistoryUpd = objHistorys.Item(1)
			Else
				objHistoryUpd = New VELRERIX.clsAutoEnrolHistory
			End If

			With objHistoryUpd
				.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
				.FKpay = lngPKPay
				strTemp = CStr(vdtmdate)
				.TypeDate = FormatString(strTemp, "dd/MM/yyyy")
				.AutoEnrolType = vintAutoEnrolType
				.PertinentDate = vdtmPertinentDate
				If Not blnFound Then
					.Created = Now()
				End If
				.Modified = Now
				.SubmissionSent = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
				.LetterSent = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
				If vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.PostponementApplied Or vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.Opt_In Then
					.enmSubmissionStatus = GalneRen.Payroll.Enums.SubmissionStatus.None
					.enmLetterStatus = GalneRen.Pensions.Enums.LetterStatus.None
					gobjGlobalData.CurrentEmployee.AEEmployeeEligibleDate = CDate(vdtmdate)
				Else
					If vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAssessedAsWorker Or vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAssessedAsNonEligibleJobholder Or vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmpInQualifyingSchemePriorToStaging Then
						gobjGlobalData.CurrentEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.EligibleJobholder
						.enmSubmissionStatus = GalneRen.Payroll.Enums.SubmissionStatus.None
						.enmLetterStatus = GalneRen.Pensions.Enums.LetterStatus.None
						gobjGlobalData.CurrentEmployee.AEEmployeeEligibleDate = CDate(vdtmdate)
					Else
						If vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAssessedasEntitledWorker Then
							.enmLetterStatus = GalneRen.Pensions.Enums.LetterStatus.None
							gobjGlobalData.CurrentEmployee.AEEmployeeEligibleDate = CDate(vdtmdate)
							gobjGlobalData.CurrentEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.EligibleJobholder
						Else
							If vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.RemovedActiveMember Then
								.enmLetterStatus = GalneRen.Pensions.Enums.LetterStatus.None
							Else
								If vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.Triggered Or vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.Re_Triggered Or vintAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.UncheckedRA And IsThisAEFirstAssessment(gobjGlobalData.CurrentEmployee.PKEmployee) Then
									.enmLetterStatus = GalneRen.Pensions.Enums.LetterStatus.None
								End If
							End If
						End If
					End If
				End If

				If blnResult Then
					If blnFound Then
						If Not gobjVELRERIX.TorteTecUpdateEntity("AutoEnrolHistory", objHistoryUpd) Then
							rblnCommitTransaction = False
						End If
					Else
						If Not gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", objHistoryUpd, -1) Then
							rblnCommitTransaction = False
						End If
					End If
				End If

			End With
		End If

ExitLabel:

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "modMain.SetAutoEnrolHistory"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function
	Public Function IsThisAEFirstAssessment(ByVal lngPKEmployee As Long) As Boolean

		Dim objAutoEnrolBLL As BRASAVEL.clsAutoEnrolHistory
		Dim tblAutoEnrolHistory As tblAutoEnrolHistoryDataTable

		objAutoEnrolBLL = New BRASAVEL.clsAutoEnrolHistory
		tblAutoEnrolHistory = New tblAutoEnrolHistoryDataTable

		On Error GoTo ErrLabel

		If objAutoEnrolBLL.GetRowsByFKEmployee(lngPKEmployee, tblAutoEnrolHistory) Then
			If tblAutoEnrolHistory.Rows.Count = 1 Then
				If tblAutoEnrolHistory.Item(0).lngAutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.RemovedActiveMember Then
					Return True
				Else
					Return False
				End If
			Else
				Return False
			End If
		Else
			Return True
		End If

		Exit Function

ErrLabel:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "modMain.IsThisAEFirstAssessment"
			End If

			'Raise an error to the client
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	Public Function InsertPayHistory(ByVal vdblSalary As Double, ByVal vdblPayRate As Double, ByVal vdblStdHours As Double, ByVal vdatPayDate As Date, ByVal vlngPKEmployee As Integer, ByVal vstrSalaried As String, ByVal vlngCalcType As Integer, ByVal vlngPayFreq As Integer) As Boolean

		Dim objNewPayHistory As VELRERIX.clsPayHistory
		Dim lngFKPayHistory As Long
		Const C_strIDColumn As String = "lngPKPayHistory"
		Const C_strTABLENAME As String = "PayHistory"

		On Error GoTo ErrLabel

		objNewPayHistory = New VELRERIX.clsPayHistory

		With objNewPayHistory

			.CalculationType = vlngCalcType
			.FKEmployee = vlngPKEmployee
			.FKPayFrequency = vlngPayFreq
			.StartDate = vdatPayDate

			If vstrSalaried = "YES" Then
				.Salaried = True
			ElseIf vstrSalaried = "NO" Then
				.Salaried = False
			End If

			.Salary = vdblSalary
			.StdHours = vdblStdHours
			.PayRate = vdblPayRate
			If .StdHours > 0 And .Salary > 0 Then
				.PayRate = FormatString((.Salary / .StdHours), "################0.00")
			End If
		End With

		If gobjVELRERIX.TorteTecInsertEntity("PayHistory", objNewPayHistory, -1) Then
			InsertPayHistory = True
		End If

		Exit Function

ErrLabel:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "modMain.InsertPayHistory"
			End If

			'Raise an error to the client
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	Public Function InstallLatestUpdate() As Boolean

		Dim objProcess As Process

		On Error GoTo ErrLabel

		If File.Exists(gobjGlobalData.CurrentConfiguration.LatestDownloadedVersion) Then
			If File.Exists(gobjGlobalData.CurrentConfiguration.LatestDownloadedVersion) Then
				objProcess = New Process

				objProcess = Process.Start(gobjGlobalData.CurrentConfiguration.LatestDownloadedVersion)

				If Not objProcess.Responding Then
					DisplayInformationMessage("Setup file is missing.")
				End If
			Else
				DisplayInformationMessage("Setup file is missing.")
			End If
		Else
			DisplayInformationMessage("Setup file is missing.")
		End If


		Exit Function

ErrLabel:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "modMain.InstallLatestUpdate"
			End If

			'Raise an error to the client
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	Public Function UpdateStatistics() As Boolean

		On Error GoTo ErrLabel


		Dim blnResult As Boolean = gobjVELRERIX.TorteTecExecuteStoredProcedure("usp_updatestats", "norsavel")

ExitLabel:
		Exit Function

ErrLabel:
		Select Case Err.Number
			Case 32755
				blnResult = False
				Resume ExitLabel
		End Select

		With Err
			MsgBox("Attach failed - " & Err.Description, MsgBoxStyle.Critical, "Attach Database")
			.Source = "frmAttachandDetach.Attach database"
			'Raise an error to the client
			.Raise(Err.Number, .Source, Err.Description)
		End With


	End Function

	Public Function OtherLoggedOnUsers() As Boolean

		Const strFunctionName As String = "modMain.OtherLoggedOnUsers"
		Dim blnResult As Boolean
		Dim blnLoggedOn As Boolean
		Dim objUsers As clsUsers
		Dim objUser As VELRERIX.clsUser
		Dim strAnotherUser As String
		Dim strResult As String

		On Error GoTo ErrLabel

		blnLoggedOn = False

		If gobjGlobalData.CurrentUser Is Nothing Then
			strAnotherUser = ""
		Else
			strAnotherUser = UCase(gobjGlobalData.CurrentUser.UserName)
		End If

		strResult = ""

		objUsers = New clsUsers

		If gobjVELRERIX.TorteTecSelectEntities("User",
												clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll,
												objUsers,
												Nothing,
												Nothing) Then

			If objUsers.Count > 1 Then
				For Each objUser In objUsers.CollectionObj
					With objUser
						If .LoggedOn And (strAnotherUser <> "" And UCase(.UserName) <> strAnotherUser) Then
							blnResult = True
							Exit For
						End If
					End With
				Next
			Else
				blnResult = False
			End If

		End If

		objUser = Nothing
		OtherLoggedOnUsers = blnResult

ExitLabel:

		Exit Function

ErrLabel:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = strFunctionName
			End If

			'Raise an error to the client
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	Public Function ReturnBankAccount(ByVal vstrField As String, ByVal rcolBankAccounts As clsBankAccounts, ByRef rlngReturnFK As Integer, ByVal vlngFKLUBank As Integer, ByVal vblnNewEmployee As Boolean) As Boolean

		Const strFunctionName As String = "modMain.ReturnFKBankAccountforVP"
		Dim lngFKBankAccount As Integer
		Dim blnResult As Boolean = True

		On Error GoTo ErrLabel

		If vblnNewEmployee Then
			lngFKBankAccount = -1
			blnResult = False
		Else
			blnResult = IdentifyBankAccountRecord(vstrField, rcolBankAccounts, lngFKBankAccount)
		End If

		If lngFKBankAccount <> -1 Then
			rlngReturnFK = lngFKBankAccount
		End If

		ReturnBankAccount = blnResult

		Exit Function


ErrLabel:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = strFunctionName
			End If

			'Raise an error to the client
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	Public Function ViewCompanyLogo(ByVal vlngFKCompany As Integer, ByVal vstrTempFile As String) As Boolean

		Const strFunctionName As String = "modMain.ViewCompanyLogo"
		Dim rsLogo As ADODB.Recordset
		Dim streamPicture As ADODB.Stream = New ADODB.Stream
		Dim blnResult As Boolean
		Dim strSelectStatement As String
		Dim strPath As String

		On Error GoTo ErrLabel

		blnResult = True

		strSelectStatement = "Select * from tblCompany where lngPKCompany = " & vlngFKCompany
		rsLogo = New ADODB.Recordset

		rsLogo.LockType = ADODB.LockTypeEnum.adLockOptimistic

		If gobjVELRERIX.TorteTecSelectRecordset(strSelectStatement, rsLogo, ADODB.LockTypeEnum.adLockOptimistic) Then
			If Not (rsLogo.BOF And rsLogo.EOF) Then
				streamPicture = New ADODB.Stream
				streamPicture.Type = ADODB.StreamTypeEnum.adTypeBinary
				streamPicture.Open()

				If Not IsDBNull(rsLogo.Fields("imgLogo").Value) Then
					If vstrTempFile.Trim.Length > 0 Then
						strPath = RemoveFileNameFromPath(vstrTempFile)
						If Not Directory.Exists(strPath) Then
							Directory.CreateDirectory(strPath)
						End If
						streamPicture.Write(rsLogo.Fields("imgLogo"))
						streamPicture.SaveToFile(vstrTempFile, ADODB.SaveOptionsEnum.adSaveCreateOverWrite)
					End If
				Else
					blnResult = False
				End If
			Else
				blnResult = False
			End If
		Else
			blnResult = False
		End If

		If rsLogo.State = ADODB.ObjectStateEnum.adStateOpen Then
			rsLogo.Close()
		End If

		If streamPicture.State = ADODB.ObjectStateEnum.adStateOpen Then
			streamPicture.Close()
		End If
		streamPicture = Nothing
		rsLogo = Nothing

		ViewCompanyLogo = blnResult

		Exit Function

ErrLabel:

		If Not rsLogo Is Nothing AndAlso rsLogo.State = ADODB.ObjectStateEnum.adStateOpen Then
			rsLogo.Close()
		End If
		If Not streamPicture Is Nothing AndAlso streamPicture.State = ADODB.ObjectStateEnum.adStateOpen Then
			streamPicture.Close()
		End If

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = strFunctionName
			End If

			'Raise an error to the client
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	Public Function GetUserID(ByRef rstrUserID As String, Optional ByVal vstrINIFileName As String = "payroll.ini", Optional ByVal vstrINIFileLocation As String = "") As Boolean

		Const strFunctionName As String = "modMain.GetUserID"
		Dim blnResult As Boolean
		Dim strTemp As String = ""

		On Error GoTo ErrLabel

		blnResult = False
		rstrUserID = ""

		If vstrINIFileLocation = "" Then
			vstrINIFileLocation = My.Application.Info.DirectoryPath & "\datafiles\"
		End If

		If GetINIFileString(vstrINIFileLocation & vstrINIFileName, "Database", "UserID", strTemp) Then
			rstrUserID = strTemp
			blnResult = True
		End If

		GetUserID = blnResult


		Exit Function

ErrLabel:

		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = strFunctionName
			End If

			'Raise an error to the client
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' PROCEDURE : CyneTecModeNew
	'
	' PURPOSE   : Sets the mode
	'
	' VARIABLES IN (None)
	'
	' VARIABLES OUT (None)
	'
	' COMMENTS  : CyneTec Part of Control


	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function CyneTecModeNew() As Boolean
		Dim ofrmMain As frmMain
		Dim ofrmMDI As frmMDI
		Dim forms As System.Windows.Forms.FormCollection
		Dim intSelectedIndex As Integer
		Dim booActivated As Boolean

		booActivated = False
		On Error GoTo ErrLabel

		forms = System.Windows.Forms.Application.OpenForms()

		ofrmMain = forms.Item("frmMain")
		ofrmMDI = forms.Item("frmMDI")

		If ofrmMain Is Nothing Then
			booActivated = False
		Else
			booActivated = True
		End If

		ofrmMDI.optCyneTec.Checked = True

		If booActivated Then
			ofrmMain.lblMode.Text = "Calculator Mode"
			ofrmMain.lblModeDescription.Text = "You are in Calculator Mode where only saved calculations can be accessed. To process employee information select Payroll Mode."
			ofrmMain.cmdViewNote.Visible = False
		End If

		If Not DoesCompanyExist() Then
			DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf & "Please create a company before proceeding")
		End If

		Select Case gobjGlobalData.CurrentVariant.VariantType
			Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
				ofrmMDI.optCyneTec.Text = "CALCULATOR"
				ofrmMDI.optCyneTec.BackColor = Color.LimeGreen
				ofrmMDI.optQPay.Text = "Payroll"
				ofrmMDI.optQPay.BackColor = Color.LightGray
			Case Else

		End Select

		'Fault 11106 - reset the user to Cynetec mode
		gobjGlobalData.CurrentUser.QPayMode = False


		gobjGlobalData.LoadedAssistant = False
		gobjGlobalData.AssistantRecordDirty = False

		If booActivated Then
			If ofrmMain.Populated Then
				ofrmMain.txtTaxCode.Text = GetTaxCode(gobjGlobalData.TaxYear)
				ofrmMain.Reset_Renamed()

				If Not gobjGlobalData.CurrentCompany Is Nothing Then
					ofrmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
				Else
					ofrmMain.PopulateRecordsRemaining()
				End If
				ofrmMain.SetCyneTecDefaultEmployee()
			End If
		End If

		ofrmMDI.EnableMenu()

		ofrmMDI.PopulateCalculationMethodCombo()

		CyneTecModeNew = True
		ofrmMain = Nothing
		ofrmMDI = Nothing

ExitLabel:
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "modMain.CyneTecModeNew"
			End If
			DisplayErrorMessage(Err)

		End With

	End Function

	Public Function GetUserFolder() As String
		Dim intCount As Long
		Dim selectedChar As String
		Dim Counter As Long
		Dim strIsolatedPath As String = ""
		Dim strUserPath As String = ""
		Dim tempFile As String
		tempFile = My.Computer.FileSystem.GetTempFileName()

		Try
			strIsolatedPath = My.Computer.FileSystem.GetParentPath(tempFile)
			File.Delete(tempFile)
			strUserPath = ""

			'Get the whole path to the temp folder
			For Counter = 0 To strIsolatedPath.Length - 1
				selectedChar = strIsolatedPath.Substring(Counter, 1)
				If selectedChar = "\" Then intCount += 1 'Count the number of backslash characters
				If intCount = 3 Then 'When the 3rd backslash is reached...
					strIsolatedPath = strUserPath 'Assign the value of the stored string to the This substring
					Exit For 'Exit the loop
				Else
					strUserPath = strUserPath & selectedChar    'Store the characters
				End If
			Next

		Catch ex As Exception
			MsgBox(ex.Message.ToString, MsgBoxStyle.OkOnly)
		End Try
		Return strIsolatedPath
	End Function

End Module
