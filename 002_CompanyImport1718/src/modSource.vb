' Reads payroll setup data from a source INI file and from fixed-length random-access files, and
' turns it into collections for import. Each SelectSource function fills ByRef output arguments.
' Where a collection argument is Nothing it creates one, and where it returns a numbers
' collection, that collection grows in step with the item collection so the caller can map each
' new item back to its source slot. INI lists are read under three-digit keys "001" upward, while
' the GL and pay/deduction files are read by record number inside a per-company block. Folder and
' file names come from gobjGlobalData, which must be set before any call, and each Select function
' returns True when it finishes or raises an error.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module modSource

	Private Const mstr_MODULE_NAME As String = "modSource"
	
	Public Function OpenSourceConnection() As Boolean
		
		On Error GoTo ErrLabel
		
		With gobjGlobalData
			
			If .SourceAppType = qgSourceAppTypeEnum.qgSourceSage7 Then
				
			End If
			
		End With
		
		Exit Function
ErrLabel: 
		' Errors raised by the application itself carry the application title as Source, and
		' replacing it with the module and function name shows where the failure happened. Errors
		' from other sources keep their own Source, and re-raising hands the error to the caller.
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.OpenSourceConnection"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Reads division names from the "Divisions" INI section under keys "001" up to
	''' SourceDivisionQty, skipping any key that GetINIFileString reports as not read. For each key
	''' read, the loop number becomes the division key: count 7 reads INI key "007" and adds key
	''' "7". The name is then made unique against the divisions already present, and the same key is
	''' appended to rcolDivisionNumbers. Items already in passed-in collections are kept and
	''' appended to.
	''' </summary>
	Public Function SelectSourceDivisionData(ByRef rcolDivisions As clsDivisions, ByRef rcolDivisionNumbers As Collection) As Boolean
		
		Dim lobjDivision As New clsDivision
		
		Dim lstrIniFile As String
		Dim lstrSection As String
		
		Dim lintCount As Integer
		
		Dim lstrDivision As String
		Dim lstrOutDescription As String
		Dim lstrOldDescription As String
		Dim lintCurrentNumber As Integer
		
		Dim lblnSuccess As Boolean
		
		Dim lstrName As String
		Dim lstrTemp As String
		
		Const lstrSTARS As String = "***"
		
		On Error GoTo ErrLabel
		
		' Callers may pass Nothing, in which case a fresh collection is created and handed back
		' through the ByRef argument.
		If rcolDivisions Is Nothing Then
			rcolDivisions = New clsDivisions
		End If
		
		If rcolDivisionNumbers Is Nothing Then
			rcolDivisionNumbers = New Collection
		End If
		
		lstrIniFile = gobjGlobalData.SourceFolder & gobjGlobalData.SourceFileINI
		lstrSection = "Divisions"
		
		lstrName = ""
' A quantity of zero or less skips the loop, so both collections stay as they were and the
' function still returns True.
For lintCount = 1 To gobjGlobalData.SourceDivisionQty
			
			If GetINIFileString(lstrIniFile, lstrSection, VB6.Format(lintCount, "000"), lstrName) Then
				' Option Strict Off lets the Integer convert to its plain string form, so the key
				' "7" here differs from the padded INI key "007".
				lstrDivision = lintCount
				
				' Uniqueness is checked against rcolDivisions as filled so far, so an earlier
				' division keeps its name and only a later duplicate can be changed.
				lstrTemp = MakeDivisionNameUnique(lstrName, rcolDivisions)
				If lstrTemp <> lstrName Then
					'Do nothing...?
				End If
				
				lobjDivision = rcolDivisions.Add((lstrDivision))
				With lobjDivision
					
					.Modifiable = True
					.DivisionName = lstrTemp
					
				End With ''lobjDivision
				
				' Each entry sits at the same position as its division in rcolDivisions, which
				' gives callers the way from an added item back to its source number.
				rcolDivisionNumbers.Add((lstrDivision))
			End If
		Next lintCount 
		
		If Not lobjDivision Is Nothing Then
			lobjDivision = Nothing
		End If
		
		SelectSourceDivisionData = True
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.SelectSourceDivisionData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Follows the same steps as SelectSourceDivisionData, using the "Departments" section,
	''' SourceDepartmentQty and MakeDepartmentNameUnique, with the numbers collection kept in the
	''' same order as rcolDepartments.
	''' </summary>
	Public Function SelectSourceDepartmentData(ByRef rcolDepartments As clsDepartments, ByRef rcolDepartmentNumbers As Collection) As Boolean
		
		Dim lobjDepartment As New clsDepartment
		
		Dim lstrIniFile As String
		Dim lstrSection As String
		
		Dim lintCount As Integer
		
		Dim lstrDepartment As String
		Dim lstrOutDescription As String
		Dim lstrOldDescription As String
		Dim lintCurrentNumber As Integer
		
		Dim lblnSuccess As Boolean
		
		Dim lstrName As String
		Dim lstrTemp As String
		
		Const lstrSTARS As String = "***"
		
		On Error GoTo ErrLabel
		
		If rcolDepartments Is Nothing Then
			rcolDepartments = New clsDepartments
		End If
		
		If rcolDepartmentNumbers Is Nothing Then
			rcolDepartmentNumbers = New Collection
		End If
		
		lstrIniFile = gobjGlobalData.SourceFolder & gobjGlobalData.SourceFileINI
		lstrSection = "Departments"
		
		lstrName = ""
For lintCount = 1 To gobjGlobalData.SourceDepartmentQty
			
			If GetINIFileString(lstrIniFile, lstrSection, VB6.Format(lintCount, "000"), lstrName) Then
				lstrDepartment = lintCount
				
				lstrTemp = MakeDepartmentNameUnique(lstrName, rcolDepartments)
				If lstrTemp <> lstrName Then
					'Do nothing...?
				End If
				
				lobjDepartment = rcolDepartments.Add((lstrDepartment))
				With lobjDepartment
					
					.Modifiable = True
					.DepartmentName = lstrTemp
					
				End With ''lobjDepartment
				
				rcolDepartmentNumbers.Add((lstrDepartment))
			End If
		Next lintCount 
		
		If Not lobjDepartment Is Nothing Then
			lobjDepartment = Nothing
		End If
		
		SelectSourceDepartmentData = True
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.SelectSourceDepartmentData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Follows the same steps as SelectSourceDivisionData, using the "Locations" section,
	''' SourceLocationQty and MakeLocationNameUnique, with the numbers collection kept in the same
	''' order as rcolLocations.
	''' </summary>
	Public Function SelectSourceLocationData(ByRef rcolLocations As clsLocations, ByRef rcolLocationNumbers As Collection) As Boolean
		
		Dim lobjLocation As New clsLocation
		
		Dim lintCount As Integer
		
		Dim lstrIniFile As String
		Dim lstrSection As String
		
		Dim lstrLocation As String
		Dim lstrOutDescription As String
		Dim lstrOldDescription As String
		Dim lintCurrentNumber As Integer
		
		Dim lblnSuccess As Boolean
		
		Dim lstrName As String
		Dim lstrTemp As String
		
		Const lstrSTARS As String = "***"
		
		On Error GoTo ErrLabel
		
		If rcolLocations Is Nothing Then
			rcolLocations = New clsLocations
		End If
		
		If rcolLocationNumbers Is Nothing Then
			rcolLocationNumbers = New Collection
		End If
		
		lstrName = ""
		lstrIniFile = gobjGlobalData.SourceFolder & gobjGlobalData.SourceFileINI
		lstrSection = "Locations"
For lintCount = 1 To gobjGlobalData.SourceLocationQty
			
			If GetINIFileString(lstrIniFile, lstrSection, VB6.Format(lintCount, "000"), lstrName) Then
				lstrLocation = lintCount
				
				lstrTemp = MakeLocationNameUnique(lstrName, rcolLocations)
				If lstrTemp <> lstrName Then
					'Do nothing...?
				End If
				
				lobjLocation = rcolLocations.Add((lstrLocation))
				With lobjLocation
					
					.Modifiable = True
					.LocationName = lstrTemp
					
				End With ''lobjLocation
				
				rcolLocationNumbers.Add((lstrLocation))
			End If
		Next lintCount 
		
		If Not lobjLocation Is Nothing Then
			lobjLocation = Nothing
		End If
		
		SelectSourceLocationData = True
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.SelectSourceLocationData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Reads the "RegName", "RegCoName" and "PIN" keys of the "TORTETEC" section into the ByRef
	''' strings. Each lookup's result overwrites the previous one in lblnSuccess and none of them is
	''' tested, so the function returns True even when keys are absent, and the strings hold
	''' whatever GetINIFileString leaves in them.
	''' </summary>
	Public Function SelectSourceRegistrationData(ByRef rstrPIN As String, ByRef rstrRegCoName As String, ByRef rstrRegName As String) As Boolean
		
		Dim lstrIniFile As String
		Dim lstrSection As String
		
		Dim lblnSuccess As Boolean
		
		On Error GoTo ErrLabel
		
		lstrIniFile = gobjGlobalData.SourceFolder & gobjGlobalData.SourceFileINI
		lstrSection = "TORTETEC"
		
		lblnSuccess = GetINIFileString(lstrIniFile, lstrSection, "RegName", rstrRegName)
		lblnSuccess = GetINIFileString(lstrIniFile, lstrSection, "RegCoName", rstrRegCoName)
		lblnSuccess = GetINIFileString(lstrIniFile, lstrSection, "PIN", rstrPIN)
		
		SelectSourceRegistrationData = True
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.SelectSourceRegistrationData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Looks up one company's BACS format in the "BACSFormat" section, keyed by the company number
	''' padded to three digits, so company 12 reads key "012". An empty result gives 0, and a value
	''' CInt cannot convert raises an error that reaches the caller through the handler.
	''' </summary>
	Public Function SelectSourceBACSFileFormatData(ByVal vlngCompanyNumber As Integer, ByRef rlngBACSFileFormat As Integer) As Boolean
		
		Dim lstrIniFile As String
		Dim lstrSection As String
		Dim lstrItem As String
		Dim lstrBuff As String
		
		Dim lblnSuccess As Boolean
		
		lstrBuff = ""
		
		On Error GoTo ErrLabel
		
		lstrIniFile = gobjGlobalData.SourceFolder & gobjGlobalData.SourceFileINI
		lstrSection = "BACSFormat"
		lstrItem = VB6.Format(vlngCompanyNumber, "000")
		
		lblnSuccess = GetINIFileString(lstrIniFile, lstrSection, lstrItem, lstrBuff)
		If lstrBuff <> "" Then
			rlngBACSFileFormat = CInt(lstrBuff)
		Else
			rlngBACSFileFormat = 0
		End If
		
		SelectSourceBACSFileFormatData = True
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.SelectSourceBACSFileFormatData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	Public Function SelectSourceSecurityPayslipsData(ByRef rblnSecurityPayslips As Boolean) As Boolean
		
		Dim lstrIniFile As String
		Dim lstrSection As String
		Dim lstrItem As String
		Dim lstrKey As String
		Dim lblnSuccess As Boolean
		Dim lstrBuff As String
		
		lstrBuff = ""
		
		On Error GoTo ErrLabel
		
		lstrIniFile = gobjGlobalData.SourceFolder & gobjGlobalData.SourceFileINI
		lstrSection = "SecurityPayslips"
		lstrKey = "Boxes"
		lblnSuccess = GetINIFileString(lstrIniFile, lstrSection, lstrKey, lstrBuff)
		
		' Only "NO", in any letter case, gives False, and every other value gives True, including
		' an empty or missing one. For example, "yes" gives True, "No" gives False and "" gives
		' True.
		Select Case UCase(lstrBuff)
			
			Case "YES"
				rblnSecurityPayslips = True
			Case "NO"
				rblnSecurityPayslips = False
			Case Else
				rblnSecurityPayslips = True
		End Select
		
		SelectSourceSecurityPayslipsData = True
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.SelectSourceSecurityPayslipsData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Reads one company's general ledger codes from the GL random-access file, where each company
	''' owns a block of 250 records. For company 3 the offset is 250 * 2 = 500, so the first lookup
	''' reads record 605. Each record number is paired with a description and passed to
	''' SelectSourceGLRecord, which skips blank codes and codes already present. When two records
	''' hold the same code, the description from the earlier call in this list is the one kept.
	''' </summary>
	Public Function SelectSourceGLRecords(ByVal vlngCompanyNumber As Integer, ByRef rcolGeneralLedgers As clsGeneralLedgers) As Boolean
		
		Dim llngPointer As Integer
		Dim llngOffset As Integer
		Dim llngFileNumber As Integer
		Dim lGLRecord As QGOLDGL
		Dim lblnFileOpen As Boolean
		
		On Error GoTo ErrLabel
		
		If rcolGeneralLedgers Is Nothing Then
			rcolGeneralLedgers = New clsGeneralLedgers
		End If
		
		llngOffset = 250 * (vlngCompanyNumber - 1)
		
		' File number 6 is fixed rather than taken from FreeFile, so no other code may hold it
		' open while this runs.
		llngFileNumber = 6
		' The record length comes from QGOLDGL, so record numbers land on the right bytes only
		' while that structure matches the file layout.
		FileOpen(llngFileNumber, gobjGlobalData.SourceFolder & gobjGlobalData.SourceFileGL, OpenMode.Random, , , Len(lGLRecord))
		' This flag is set only after FileOpen succeeds, so the handler closes the file only when
		' it was actually opened.
		lblnFileOpen = True
		
		SelectSourceGLRecord(llngFileNumber, llngOffset + 105, "Net Wages", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 212, "ER Tax", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 104, "Tax", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 211, "ER NIC", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 107, "NIC", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 215, "ER Pension", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 209, "Taxable Pay", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 210, "Nicable Pay", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 218, "Pensionable Pay", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 102, "SSP", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 103, "SMP", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 219, "SAP", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 230, "Total Pay", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 221, "Total Ded", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 222, "Student Loan", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 223, "Child Support", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 224, "Auto-enrolment", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 225, "Salary Less Reimbs", rcolGeneralLedgers)
		SelectSourceGLRecord(llngFileNumber, llngOffset + 226, "Reimbursements", rcolGeneralLedgers)
		
		FileClose(llngFileNumber)
		
		SelectSourceGLRecords = True
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.SelectSourceGLRecords"
			End If
			If lblnFileOpen Then FileClose(llngFileNumber)
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Reads one record by number from a file the caller has already opened, and the caller also
	''' closes it. The trimmed GL code is added with the given description unless it is blank or an
	''' item with that code already exists.
	''' </summary>
	Public Function SelectSourceGLRecord(ByVal vlngFileNumber As Integer, ByVal vlngRecordNumber As Integer, ByVal vstrDescription As String, ByRef rcolGeneralLedgers As clsGeneralLedgers) As Boolean
		
		Dim lobjGeneralLedger As clsGeneralLedger
		Dim lblnFound As Boolean
		
		Dim lstrGLCode As String
		Dim lGLRecord As QGOLDGL
		
		On Error GoTo ErrLabel
		
		FileGet(vlngFileNumber, lGLRecord, vlngRecordNumber)
		lstrGLCode = Trim(lGLRecord.GLCode)
		
		If lstrGLCode <> "" Then
			
			lblnFound = False
			' Duplicates are kept out only by this search, because new items are added under an
			' empty key and the collection itself does not enforce distinct codes.
			For	Each lobjGeneralLedger In rcolGeneralLedgers.CollectionObj
				If lobjGeneralLedger.GLCode = lstrGLCode Then
					lblnFound = True
					Exit For
				End If
			Next lobjGeneralLedger
			
			If Not lblnFound Then
				
				lobjGeneralLedger = rcolGeneralLedgers.Add("")
				With lobjGeneralLedger
					
					.GLCode = Trim(lGLRecord.GLCode)
					.Modifiable = True
					
					.GLDescription = vstrDescription
					
				End With ''lobjGeneralLedger
				lobjGeneralLedger = Nothing
			End If
		End If
		
		SelectSourceGLRecord = True
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "modSource.SelectSourceGLRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' Reads up to 100 pay/deduction slots for one company from the PD random-access file and
	''' builds an AdditionDeduction for each slot in use. Each one is linked to a general ledger row
	''' of the target company vlngPKCompany. Slots 2 and 4 are always skipped, as are slots whose
	''' description is blank or "unused" in any letter case. The slot number of each added item goes
	''' into rcolAddDedNumbers at the matching position.
	''' </summary>
	Public Function SelectSourceAddDedRecords(ByVal vlngCompanyNumber As Integer, ByVal vlngPKCompany As Integer, ByRef rcolAdditionDeductions As clsAdditionDeductions, ByRef rcolAddDedNumbers As Collection) As Boolean

        Dim lAddDedRecord As QGOLDPD
        Dim lcolGeneralLedgers As clsGeneralLedgers
        Dim llngOffset As Integer
        Dim lintCount As Integer
        Dim llngFileNumber As Integer
        Dim lblnFileOpen As Boolean
        Dim lstrDescription As String
        Dim lstrGLCode As String
        Dim lobjAdditionDeduction As clsAdditionDeduction
        Dim llngPointer As Integer
        Dim lobjGeneralLedger As clsGeneralLedger
        Dim lstrNewDescripton As String
        Dim lstrOldDescripton As String

        On Error GoTo ErrLabel

        If rcolAdditionDeductions Is Nothing Then
            rcolAdditionDeductions = New clsAdditionDeductions
        End If

        If rcolAddDedNumbers Is Nothing Then
            rcolAddDedNumbers = New Collection
        End If
        ' Target GL rows are loaded once. Rows created below are added to this same collection, so
        ' a later slot with the same code reuses the new row instead of inserting another.
        lcolGeneralLedgers = New clsGeneralLedgers
        SelectTargetGLRecords(lcolGeneralLedgers)

        ' Each company owns 100 records, so for company 2 slot 7 is read from record 100 + 7 =
        ' 107.
        llngOffset = 100 * (vlngCompanyNumber - 1)
        ' File number 3 is fixed, so it must not be open elsewhere during this call.
        llngFileNumber = 3

        FileOpen(llngFileNumber, gobjGlobalData.SourceFolder & gobjGlobalData.SourceFilePD, OpenMode.Random, , , Len(lAddDedRecord))
        lblnFileOpen = True
        For lintCount = 1 To 100

            If Not (lintCount = 2 Or lintCount = 4) Then

                FileGet(llngFileNumber, lAddDedRecord, llngOffset + lintCount)
                lstrOldDescripton = Trim(lAddDedRecord.Description)

                If lstrOldDescripton <> "" And LCase(lstrOldDescripton) <> "unused" Then

                    lstrGLCode = Trim(lAddDedRecord.GLCode)
                    ' -1 marks that no row has been found yet. After the search it becomes an
                    ' existing key or a newly inserted key, and for a blank code the
                    ' TorteTecSelectPrimaryKeyNone call supplies it.
                    llngPointer = -1
                    If lstrGLCode <> "" Then
                        For Each lobjGeneralLedger In lcolGeneralLedgers.CollectionObj
                            With lobjGeneralLedger
                                ' A match needs both the code and the target company, so the same
                                ' code held under another company is not reused.
                                If .GLCode = lstrGLCode And .FKCompany = vlngPKCompany Then
                                    llngPointer = .PKGeneralLedger
                                    Exit For
                                End If
                            End With
                        Next lobjGeneralLedger
                        If llngPointer = -1 Then
                            lobjGeneralLedger = lcolGeneralLedgers.Add("")
                            With lobjGeneralLedger
                                .FKCompany = vlngPKCompany
                                .GLCode = lstrGLCode
                                .Modifiable = True
                                .GLDescription = "(From Pay/Ded '" & lstrOldDescripton & "')"
                            End With

                            ' The key is read back from the object after InsertGLRecord, so that
                            ' call must set PKGeneralLedger before FKGeneralLedger uses it below.
                            InsertGLRecord(lobjGeneralLedger)
                            llngPointer = lobjGeneralLedger.PKGeneralLedger
                        End If
                    Else
                        ' With no GL code, the pointer is supplied by this call for the company's
                        ' "GeneralLedger" table instead of by a lookup.
                        gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", vlngPKCompany, llngPointer)
                    End If

                    ' Uniqueness is checked only against the items already in
                    ' rcolAdditionDeductions, so a later duplicate description is the one that may
                    ' change.
                    lstrNewDescripton = MakeAddDedDescriptionUnique(lstrOldDescripton, rcolAdditionDeductions)
                    If lstrNewDescripton <> lstrOldDescripton Then
                    End If
                    lobjAdditionDeduction = rcolAdditionDeductions.Add("")
                    With lobjAdditionDeduction

                        .FKCompany = CLng(vlngPKCompany)
                        .FKGeneralLedger = CLng(llngPointer)
                        .Description = lstrNewDescripton

                        ' A PayDed of False marks an addition and True marks a deduction, so
                        ' Addition is set to the inverse.
                        If lAddDedRecord.PayDed = False Then
                            .Addition = True
                        Else
                            .Addition = False
                        End If

                        .Tax = lAddDedRecord.Tax
                        .NIC = lAddDedRecord.NIC
                        .Pension = lAddDedRecord.Pension
                        .Holiday = lAddDedRecord.Holiday
                        .GrossUp = lAddDedRecord.Grossup

                        .Multiplier = CDbl(lAddDedRecord.RateFactor)
                        .OptionalRate = 0#
                        .ReducingBalance = False

                        ' Of the slots read, 1, 3, 5 and 6 are created non-modifiable, and slot 7
                        ' onward can be changed.
                        If lintCount <= 6 Then
                            .Modifiable = False
                        Else
                            .Modifiable = True
                        End If
                        .Display = True
                        .PayslipPriority = 1
                        '+++ 28/07/2005: DBNULL REPLACEMENT
                        .LockedDate = #1/1/1800#
                        .LockedBy = ""
                        '--- 28/07/2005: DBNULL REPLACEMENT
                        .CreationDate = Now
                        '+++ 28/07/2005: DBNULL REPLACEMENT
                        .ModificationDate = #1/1/1800#
                        '--- 28/07/2005: DBNULL REPLACEMENT
                    End With

                    ' The slot number is stored as a string in the same position as the new item,
                    ' matching the string keys used by the other numbers collections.
                    rcolAddDedNumbers.Add(CStr(lintCount))

                    lobjAdditionDeduction = Nothing
                End If
            End If
        Next lintCount

        ' This closes the file on the normal path, and on failure the handler closes it once
        ' lblnFileOpen is set.
        FileClose(llngFileNumber)

        SelectSourceAddDedRecords = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modSource.SelectSourceAddDedRecords"
            End If
            If lblnFileOpen Then FileClose(llngFileNumber)
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Module
