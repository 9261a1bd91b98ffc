' Prepares and fills the target database for the import. CopyTargetDatabase copies the database
' file stored beside the executable into the target folder and clears its read-only flag.
' OpenTargetConnection reads its settings from payroll.ini and opens the connection through
' gobjVELRERIX, and CloseTargetConnection closes it. The Empty routines purge whole entity types
' listed in gobjGlobalData, and each Insert routine adds one entity and hands the new primary key
' back to the caller's object. Every routine logs its outcome with WriteToFile, and all database
' work shares the one gobjVELRERIX connection, so the open has to succeed before any purge or
' insert.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Module modTarget

	Private Const mstr_MODULE_NAME As String = "modTarget"

	''' <summary>
	''' Returns True only when every step completes; any runtime error is re-raised from ErrLabel
	''' instead of being turned into a False result.
	''' </summary>
	Public Function CopyTargetDatabase() As Boolean

		'------------------------------------------------------------
		'Copy canned Payroll1415 mdb file into target folder
		'------------------------------------------------------------

		On Error GoTo ErrLabel

		Dim strRoutineTitle As String = "Prepare Target database"

		Dim strMDBNameSource As String
		Dim strTargetFolder As String
		Dim strMDBNameTarget As String
		Dim objFile As Scripting.File
		Dim strProcess As String
		Dim objFolder As Scripting.Folder

		With gobjGlobalData

			' The source is the database file in the application's own folder, under the same file
			' name it will have in the target folder.
			strMDBNameSource = TerminatePath((My.Application.Info.DirectoryPath)) & .TargetDBName
			strTargetFolder = .TargetFolder
			' Built by plain concatenation, so TargetFolder must already end in a path separator:
			' a folder C:\Target\ and a name X.mdb give C:\Target\X.mdb, but C:\Target would give
			' C:\TargetX.mdb.
			strMDBNameTarget = .TargetFolder & .TargetDBName

			With .FileSystem_Renamed
				'Make sure target folder exists
				If .FolderExists(strTargetFolder) = False Then
					' CreateFolder builds only the last level of the path; a missing parent folder
					' raises an error, which ErrLabel passes on to the caller.
					objFolder = .CreateFolder(strTargetFolder)
					Call WriteToFile("Create Target Folder", True, "")
				End If
				' An existing target file is left as it is and is not overwritten, so a repeat run
				' keeps the database already in the folder.
				If .FileExists(strMDBNameTarget) Then
					strProcess = "Target DB already in Target Folder"
				Else
					' The destination is a folder path ending in a separator, so the file keeps
					' its name; the overwrite flag is True.
					.CopyFile(strMDBNameSource, strTargetFolder, True)
					strProcess = "Copy Target DB to Target Folder"
				End If
				Call WriteToFile(strRoutineTitle, True, strProcess)

				'Make database writeable - very important!
				objFile = .GetFile(strMDBNameTarget)
				' Bit value 1 is Scripting.FileAttribute.ReadOnly. A copy keeps the source file's
				' attributes, so a read-only source would otherwise leave a database that later
				' purges and inserts could not write to.
				If (objFile.Attributes And 1) = 1 Then
					objFile.Attributes = objFile.Attributes And
					 Not Scripting.FileAttribute.ReadOnly
					Call WriteToFile("Make Target database writeable", True, "")

				End If
			End With
		End With

		CopyTargetDatabase = True

TidyUpAndExit:
		' Errors during cleanup are ignored so that releasing the objects can never hide the
		' function's result.
		On Error Resume Next
		objFile = Nothing
		objFolder = Nothing

		Exit Function

ErrLabel:
		With Err
			' Errors raised by this application's own code carry its title as Source; those are
			' relabelled with this routine's name so the log shows where they happened, while
			' errors from other components keep their original source. Every handler below follows
			' this same pattern.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.CopyTargetDatabase"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Each lookup runs only if the one before it succeeded, and the result is carried in the
	''' function's own return value. On any failure the function shows a message and ends the
	''' program, so a caller never gets False back.
	''' </summary>
	Public Function OpenTargetConnection() As Boolean

		'------------------------------------------------------------
		'Open ADO Connection to target database
		'------------------------------------------------------------

		Dim strConnection As String = ""
		Dim strDataBaseName As String = ""
		Dim strDataSource As String = ""
		Dim strPassword As String = ""
		Dim strProvider As String = ""
		Dim strSourceProviderType As String = ""
		Dim strUserID As String = ""
		Dim strMessage As String
		Dim blnIsIntegratedSecurity As Boolean = False
		Dim strIsIntegratedSecurity As String = ""

		On Error GoTo ErrLabel

		With gobjGlobalData

			strPassword = "DATABASE_PASSWORD_PLACEHOLDER"
			strProvider = "Microsoft.Jet.OLEDB.4.0"
			gobjVELRERIX.TorteTecDatabaseType = 1

			'Get database name from Payroll.ini file
			OpenTargetConnection = GetDatabaseName(strDataBaseName)
			If OpenTargetConnection Then
				'Connect to data source in indirect file - default to local machine
				OpenTargetConnection = GetDataSource(strDataSource, "payroll.ini")
			End If
			' Built whatever authentication setting is found; blnIsIntegratedSecurity is passed to
			' the open call separately.
			strSourceProviderType = "Provider=SQLNCLI.1;" & "Integrated Security=SSPI;" & "Persist Security Info=True;"

			If OpenTargetConnection Then
				OpenTargetConnection = modMain.GetUserID(strUserID, "payroll.ini", "")
			End If

			If OpenTargetConnection Then
				' The return value of GetAuthentication is ignored, so a missing setting does not
				' stop the connection; it just leaves integrated security off.
				Call modMain.GetAuthentication(strIsIntegratedSecurity, "payroll.ini", "")
				' The match ignores case and looks for a substring, so a setting of "Windows" or
				' "windows login" turns integrated security on, and any text without that word
				' leaves it off.
				If strIsIntegratedSecurity.ToUpper.Contains("WINDOWS") Then
					blnIsIntegratedSecurity = True
				End If
			End If

			'Open Quantum Gold database
			If OpenTargetConnection Then
				OpenTargetConnection = gobjVELRERIX.TorteTecOpenConnection(strDataBaseName, strConnection, strPassword, strProvider, strDataSource, strSourceProviderType, strUserID, "15", blnIsIntegratedSecurity)
			End If
			' The attempt is logged whether it succeeded or failed, before the program can be
			' stopped below.
			Call WriteToFile("Open TorteTec2 Connection", OpenTargetConnection, "")

			If Not OpenTargetConnection Then
				' If GetDataSource failed, strDataSource may still be empty, so the message can
				' name no data source.
				strMessage = "Can't connect to the " & .TargetDBName & " target database in " & strDataSource & ". Check Datasource in Payroll.ini."
				MsgBox(strMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly, My.Application.Info.Title)
				End
			End If

		End With

TidyUpAndExit:
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.OpenTargetConnection"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Returns the result of TorteTecCloseConnection and logs it; an error raised by the close goes
	''' to ErrTrap.
	''' </summary>
	Public Function CloseTargetConnection() As Boolean

		'------------------------------------------------------------
		'Close ADO connection to target database
		'------------------------------------------------------------

		On Error GoTo ErrTrap

		'closing object and remove obj
		CloseTargetConnection = gobjVELRERIX.TorteTecCloseConnection

		Call WriteToFile("Close TorteTec2 Connection", CloseTargetConnection, "")

TidyUpAndExit:
		Exit Function

ErrTrap:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.CloseTargetConnection"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Purges every entity type named in TempEntityNames. A failed purge sets the result to False,
	''' but the loop carries on, so all the other types are still tried.
	''' </summary>
	Public Function EmptyTempTables() As Boolean

		'Empty Temp Tables

		On Error GoTo ErrLabel

		Dim lngRecordsDeleted As Integer
		Dim lngLoop As Integer
		Dim strEntityType As String

		EmptyTempTables = True

		With gobjGlobalData

			' The collection is indexed from 1. An empty list skips the loop, so the function logs
			' and returns True.
			For lngLoop = 1 To .TempEntityNames.Count
				strEntityType = .TempEntityNames(lngLoop)
				' The deleted-row count is overwritten by each call, so only the count from the
				' last type is left when the loop ends.
				If Not EmptyTable(strEntityType, lngRecordsDeleted) Then
					EmptyTempTables = False
				End If
			Next lngLoop

		End With

		Call WriteToFile("Empty Temp Tables", EmptyTempTables, "")

TidyUpAndExit:
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.EmptyTempTables"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Works the same way as EmptyTempTables, but on the AppEntityNames list.
	''' </summary>
	Public Function EmptyAppTables() As Boolean

		On Error GoTo ErrLabel

		Dim lngRecordsDeleted As Integer
		Dim lngLoop As Integer
		Dim strEntityType As String

		With gobjGlobalData

			EmptyAppTables = True

			For lngLoop = 1 To .AppEntityNames.Count
				strEntityType = .AppEntityNames(lngLoop)
				If Not EmptyTable(strEntityType, lngRecordsDeleted) Then
					EmptyAppTables = False
				End If
			Next lngLoop

		End With

		Call WriteToFile("Empty App Tables", EmptyAppTables, "")

TidyUpAndExit:
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.EmptyAppTables"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Deletes all records of the named entity type through gobjVELRERIX and returns the number
	''' deleted in rlngRecordsDeleted. Each call is logged under "Empty " plus the type name.
	''' </summary>
	Public Function EmptyTable(ByVal vstrEntityType As String, ByRef rlngRecordsDeleted As Integer) As Boolean

		On Error GoTo ErrLabel

		EmptyTable = gobjVELRERIX.TorteTecPurgeEntities(vstrEntityType, rlngRecordsDeleted)
		Call WriteToFile("Empty " & vstrEntityType, EmptyTable, "")

TidyUpAndExit:
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.EmptyTable"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Writes one audit row that records where the migrated data came from, with both foreign keys
	''' set to -1. The date and time come from the local clock when the function runs.
	''' </summary>
	Public Function InsertAuditMigrate() As Boolean

		'Create Audit entry for Migrate

		On Error GoTo ErrLabel

		Dim objAudit As VELRERIX.clsAudit

		objAudit = New VELRERIX.clsAudit
		With objAudit
			.FKCompany = -1
			.FKEmployee = -1
			.DateChanged = Today
			.TimeChanged = TimeOfDay
			.ChangeDescription = "Tables populated by data migration from " & gobjGlobalData.SourceAppName & " files in " & gobjGlobalData.SourceFolder
			.OldValue = ""
			.NewValue = ""
		End With

		InsertAuditMigrate = gobjVELRERIX.TorteTecInsertEntity("Audit", objAudit, -1)

TidyUpAndExit:
		objAudit = Nothing

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertAuditMigrate"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Builds one supervisor user with fixed credentials and default preferences. InsertUserRecord
	''' stores it and gives the result.
	''' </summary>
	Public Function InsertUserRecords() As Boolean

		On Error GoTo ErrLabel

		Dim objUser As clsUser
		Dim lngPK_SVR As Integer

		objUser = New clsUser
		With objUser
			.UserName = "SVR"
			.Password = "SVR"
			.Locked = False
			.LoggedOn = False
			.Supervisor = True
			.FKCompany = Nothing
			.FKEmployee = Nothing
			.RestoreWindowState = True
			.ShowSplashScreen = True
			.RestoreCurrentCompany = True
			.RestoreCurrentEmployee = True
			.RestoreGroupingPriority = True
			.MDIWindowState = 0
			.QPayMode = True
			.Archive = True
			.QPayModeAllowed = True
			.ShowReportSelection = False
			.ShowReportMaximized = False
			.ReportZoomLevel = 100
		End With
		InsertUserRecords = InsertUserRecord(objUser)
		' Read after the insert, when objUser should hold the key given to the new record.
		lngPK_SVR = objUser.PKUser


TidyUpAndExit:
		On Error Resume Next
		objUser = Nothing

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertUserRecords"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Inserts the record and then selects the latest Variant row to learn its key. This depends on
	''' no other Variant insert happening between the two calls. Returns False if either call fails;
	''' the caller's PKVariant changes only when both succeed.
	''' </summary>
	Public Function InsertVariantRecord(ByRef robjVariant As VELRERIX.clsVariant) As Boolean

		'Insert one Variant record

		On Error GoTo ErrLabel

		Dim objVariants As VELRERIX.clsVariants

		With gobjVELRERIX

			InsertVariantRecord = .TorteTecInsertEntity("Variant", robjVariant, -1)
			Call WriteToFile("Insert Variant", InsertVariantRecord, "")

			If InsertVariantRecord Then

				objVariants = New VELRERIX.clsVariants()
				InsertVariantRecord = .TorteTecSelectEntityLatest("Variant", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objVariants)
				If InsertVariantRecord = True Then
					'Return new PK to object
					robjVariant.PKVariant = objVariants(1).PKVariant
					objVariants.Clear()
				End If

			End If

		End With

TidyUpAndExit:
		On Error Resume Next
		objVariants = Nothing

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertVariantRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Uses the same insert-then-select-latest pattern as InsertVariantRecord, applied to
	''' Configuration.
	''' </summary>
	Public Function InsertConfigurationRecord(ByRef robjConfiguration As VELRERIX.clsConfiguration) As Boolean

		'Insert one Configuration record

		On Error GoTo ErrLabel

		Dim objConfigurations As VELRERIX.clsConfigurations

		With gobjVELRERIX

			InsertConfigurationRecord = .TorteTecInsertEntity("Configuration", robjConfiguration, -1)
			Call WriteToFile("Insert Configuration", InsertConfigurationRecord, "")

			If InsertConfigurationRecord Then

				objConfigurations = New VELRERIX.clsConfigurations()
				InsertConfigurationRecord = .TorteTecSelectEntityLatest("Configuration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objConfigurations)
				If InsertConfigurationRecord = True Then
					'Return new PK to object
					robjConfiguration.PKConfiguration = objConfigurations(1).PKConfiguration
					objConfigurations.Clear()
				End If

			End If

		End With

TidyUpAndExit:
		On Error Resume Next
		objConfigurations = Nothing

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertConfigurationRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Uses the same insert-then-select-latest pattern as InsertVariantRecord, applied to
	''' Registration.
	''' </summary>
	Public Function InsertRegistrationRecord(ByRef robjRegistration As VELRERIX.clsRegistration) As Boolean

		'Insert one Registration record

		On Error GoTo ErrLabel

		Dim objRegistrations As VELRERIX.clsRegistrations

		With gobjVELRERIX

			InsertRegistrationRecord = .TorteTecInsertEntity("Registration", robjRegistration, -1)
			Call WriteToFile("Insert Registration", InsertRegistrationRecord, "")

			If InsertRegistrationRecord Then

				objRegistrations = New VELRERIX.clsRegistrations()
				InsertRegistrationRecord = .TorteTecSelectEntityLatest("Registration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objRegistrations)
				If InsertRegistrationRecord = True Then
					'Return new PK to object
					robjRegistration.PKRegistration = objRegistrations(1).PKRegistration
					objRegistrations.Clear()
				End If

			End If

		End With

TidyUpAndExit:
		On Error Resume Next
		objRegistrations = Nothing

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertRegistrationRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' False can mean either that the insert or select failed or that the bank was already present.
	''' When IsLUBankRecordUnique leaves blnInsertRecord False, nothing runs and the return value
	''' stays at its default of False.
	''' </summary>
	Public Function InsertLUBankRecord(ByRef robjLUBank As VELRERIX.clsLUBank) As Boolean

		'Insert LUBank record

		On Error GoTo ErrLabel

		Dim objLUBanks As VELRERIX.clsLUBanks
		Dim blnInsertRecord As Boolean

		'Check record not already present
		Call IsLUBankRecordUnique(robjLUBank, blnInsertRecord)

		'Insert record
		If blnInsertRecord Then

			InsertLUBankRecord = gobjVELRERIX.TorteTecInsertEntity("LUBank", robjLUBank, -1)
			' The log line includes the sort code so each bank can be told apart in the log.
			Call WriteToFile("Insert LU Bank ", InsertLUBankRecord, "[" & robjLUBank.BankSortCode & "]")
			If InsertLUBankRecord Then

				objLUBanks = New VELRERIX.clsLUBanks()
				InsertLUBankRecord = gobjVELRERIX.TorteTecSelectEntityLatest("LUBank", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objLUBanks)
				If InsertLUBankRecord = True Then
					'Return new PK to object
					robjLUBank.PKLUBank = objLUBanks(1).PKLUBank
					objLUBanks.Clear()
				End If
			End If

		End If

TidyUpAndExit:
		objLUBanks = Nothing

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertLUBankRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Unlike the select-latest routines, this one gets the new key back straight from
	''' TorteTecInsertEntity through rlngPKInserted.
	''' </summary>
	Public Function InsertAEGroupRecord(ByRef robjAEGroup As VELRERIX.clsAEGroup, ByRef rlngPKInserted As Long) As Boolean

		'Insert AEGroup record

		On Error GoTo ErrLabel

		InsertAEGroupRecord = gobjVELRERIX.TorteTecInsertEntity("AEGroup", robjAEGroup, rlngPKInserted)
		Call WriteToFile("Insert Company AE Letters", InsertAEGroupRecord, "")

TidyUpAndExit:
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertAEGroupRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Gets the new key back through rlngPKInserted, the same way as InsertAEGroupRecord.
	''' </summary>
	Public Function InsertPaymentSourceRecord(ByRef robjPaymentSource As VELRERIX.clsPaymentSource, ByRef rlngPKInserted As Long) As Boolean

		'Insert PaymentSource record

		On Error GoTo ErrLabel

		InsertPaymentSourceRecord = gobjVELRERIX.TorteTecInsertEntity("PaymentSource", robjPaymentSource, rlngPKInserted)
		Call WriteToFile("Insert Company AE Letters", InsertPaymentSourceRecord, "")

TidyUpAndExit:
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertPaymentSourceRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' The new key comes back from the insert into a local variable and is copied to PKBeneficiary
	''' only when the insert succeeds, so a failed insert leaves the caller's key unchanged.
	''' </summary>
	Public Function InsertBeneficiaryRecord(ByRef robjBeneficiary As clsBeneficiary) As Boolean

		'Insert one Target Beneficiary record

		On Error GoTo ErrLabel

		Dim lngNewBeneficiaryPK As Long
		Dim strChangeDesc As String

		InsertBeneficiaryRecord = gobjVELRERIX.TorteTecInsertEntity("Beneficiary", robjBeneficiary, lngNewBeneficiaryPK)
		' The trimmed beneficiary name is used only to label the log entry.
		strChangeDesc = Trim(robjBeneficiary.Beneficiary)
		Call WriteToFile("Insert Beneficiary", InsertBeneficiaryRecord, "[" & strChangeDesc & "]")
		If InsertBeneficiaryRecord Then
			'Return new PK to object
			robjBeneficiary.PKBeneficiary = lngNewBeneficiaryPK
		End If

TidyUpAndExit:
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertBeneficiaryRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Uses the same insert-then-select-latest pattern as InsertVariantRecord, applied to
	''' BankAccount.
	''' </summary>
	Public Function InsertBankAccountRecord(ByRef robjBankAccount As clsBankAccount) As Boolean

		'Insert one Target BankAccount record

		On Error GoTo ErrLabel

		Dim objBankAccounts As VELRERIX.clsBankAccounts

		With gobjVELRERIX

			InsertBankAccountRecord = .TorteTecInsertEntity("BankAccount", robjBankAccount, -1)
			Call WriteToFile("Insert Bank Account", InsertBankAccountRecord, "[" & robjBankAccount.BankAccountName & "]")

			If InsertBankAccountRecord Then

				objBankAccounts = New VELRERIX.clsBankAccounts()
				InsertBankAccountRecord = .TorteTecSelectEntityLatest("BankAccount", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objBankAccounts)
				If InsertBankAccountRecord = True Then
					'Return new PK to object
					robjBankAccount.PKBankAccount = objBankAccounts(1).PKBankAccount
					objBankAccounts.Clear()
				End If

			End If

		End With

TidyUpAndExit:
		On Error Resume Next
		objBankAccounts = Nothing

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertBankAccountRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' The title key and the three contact-type fields are set here, replacing whatever the caller
	''' put in them, before the same insert-then-select-latest steps as InsertVariantRecord.
	''' </summary>
	Public Function InsertContactRecord(ByRef robjContact As clsContact, ByVal vlngPKLUTitle As Integer) As Boolean

		'Insert one Target Contact record

		On Error GoTo ErrLabel

		Dim objContacts As VELRERIX.clsContacts

		With gobjVELRERIX

			robjContact.FKLUTitle = vlngPKLUTitle
			'set defaults
			robjContact.EmailType = "1"
			robjContact.FaxType = "1"
			robjContact.TelephoneType = "1"


			InsertContactRecord = .TorteTecInsertEntity("Contact", robjContact, -1)
			Call WriteToFile("Insert Contact record", InsertContactRecord, "[" & robjContact.Surname & "]")

			If InsertContactRecord Then

				objContacts = New VELRERIX.clsContacts()
				InsertContactRecord = .TorteTecSelectEntityLatest("Contact", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objContacts)
				If InsertContactRecord = True Then
					'Return new PK to object
					robjContact.PKContact = objContacts(1).PKContact
					objContacts.Clear()
				End If

			End If

		End With

TidyUpAndExit:
		On Error Resume Next
		objContacts = Nothing

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modTarget.InsertContactRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

End Module
