' Moves employee data between this payroll database and comma-separated personnel transfer files
' kept in the folder named by gobjGlobalData.CurrentVariant.VPFileLocation. On import, RefreshVBT
' turns VP32xfer.txt, or a leftover VP32xfer.wip, into the working .wip file. ProcessVPWIP then
' reads that file line by line and hands each numbered field to PopulateEmployeeObjectForVP, whose
' Return...forVP helpers turn lookup text into keys and insert missing departments, divisions,
' locations, titles, banks and accounts. Every line goes to VP32xfer.bak and every flagged field
' to VP32xfer.err, and VPErrorReport reports the run. On export, ExportVPData uses BuildVPRecord
' to write employees in the same field layout to Qpayxfer.txt, while ProcessSimplicityTables is a
' separate path that turns pending temporary company and employee rows into CSV text for a company
' import form.
Imports System.IO
Imports VELRERIX
Module modCalnevoPayroll
	
	Private Const mstr_MODULE_NAME As String = "modvizualPayroll"
	
	''' <summary>
	''' Resolves the company reference from field 3 of a transfer line to a company key in
	''' rlngReturnFK. It tries, in order, the loaded rcolCompanys, the per-run cache
	''' rcolVPCompanyRef, the apply-to-all choice in gobjGlobalData, and finally a dialog that asks
	''' the user. It returns False, with rblnAbortCompany set, only when the dialog is cancelled;
	''' every other path returns True. vstrStaffNumber and vstrName are used only for the dialog's
	''' labels.
	''' </summary>
	Public Function ReturnFKCompanyforVP(ByVal vstrField As String, ByRef rcolCompanys As clsCompanys, ByRef rcolVPCompanyRef As Collection, ByRef rlngReturnFK As Integer, ByRef rblnAbortCompany As Boolean, ByVal vstrStaffNumber As String, ByVal vstrName As String) As Boolean
		'---------------------------------------------------------------------------
		' Procedure 	: ReturnFKCompanyforVP
		' DateTime  	: 02/02/2006 16:00
		'---------------------------------------------------------------------------
		
		
		On Error GoTo ErrLabel
		
		Const mSTR_SOURCE As String = "modvizualPayroll.ReturnFKCompanyforVP"
		Dim lngcompid As Integer
		Dim strRefId As String
		Dim FrmCoNo As frmVPCoNo 
		Dim strcoref As String
		Dim i As Integer
		Dim colTemp As String
		
		Dim obj_Company As clsCompanys 
		
		Dim rblnReturnValue As Boolean
		Dim rblnok As Boolean
		
		
		
		' The lookup runs even for an empty reference, but the result is then forced to -1, the
		' value treated as no match. An empty field therefore never matches a stored company,
		' skips the cache, and goes on to the apply-all choice or the dialog.
		rblnok = IdentifyCompanyRecordByVPCompanyRef(vstrField, rcolCompanys, lngcompid)
		
		If vstrField = "" Then
			lngcompid = -1
		End If
		
		If lngcompid = -1 Then
			
			If rcolVPCompanyRef.Count > 0 And vstrField <> "" Then
				
				' Cache entries have the form ref|id|. For example, reference "AB1" chosen for
				' company 7 is stored as "AB1|7|". The first GetNextStr yields "AB1" and the
				' second "7", so a later line carrying "AB1" returns 7 without asking again.
				For i = 1 To rcolVPCompanyRef.Count Step 1
					strcoref = CStr(rcolVPCompanyRef.Item(i))
					
					strRefId = modGeneric.GetNextStr(strcoref, "|")
					colTemp = modGeneric.GetNextStr(strcoref, "|")

					If strRefId = vstrField Then
						rlngReturnFK = CInt(colTemp)
						ReturnFKCompanyforVP = True
						Exit Function 
					End If
				Next 
			End If
			
			' Once the user has chosen apply-all in an earlier dialog, every further unmatched
			' reference in the run gets that same company without a prompt. ProcessVPWIP clears
			' the flag and VPCompanyId at the start of each run, so the choice never carries into
			' the next import.
			If gobjGlobalData.VPCompanyApplyAll = True Then
				rlngReturnFK = gobjGlobalData.VPCompanyId
				ReturnFKCompanyforVP = True
				Exit Function 
			End If
			
			
			' The arrow cursor replaces the wait cursor while the modal dialog is up; the wait
			' cursor is restored once the choice has been read back.
			Cursor.Current = System.Windows.Forms.Cursors.Arrow
			
			FrmCoNo = New frmVPCoNo
			
			FrmCoNo.lblStaffNo.Text = "Staff Number : " & vstrStaffNumber
			FrmCoNo.lblName.Text = "Name : " & vstrName
			FrmCoNo.lblCostcode.Text = vstrField
			' ShowDialog blocks until the form closes. The outcome is then read from
			' FrmCoNo.Cancelled and from gobjGlobalData.VPCompanyId and VPCompanyApplyAll, none of
			' which this routine sets before the dialog.
			FrmCoNo.ShowDialog()
			
			
			' Cancelling stops the whole import, not just this line. ProcessVPWIP sees
			' rblnAbortCompany, closes its files and returns, leaving the .wip file in place.
			If FrmCoNo.Cancelled Then
				ReturnFKCompanyforVP = False
				rblnAbortCompany = True
				FrmCoNo.Close()
				FrmCoNo = Nothing
				Exit Function 
			End If
			
			FrmCoNo.Close()
			FrmCoNo = Nothing
			
			
			Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			rlngReturnFK = gobjGlobalData.VPCompanyId
			
			' The reference is cached against the chosen company only when the user picked
			' apply-all. On later lines the cache is consulted before the apply-all flag.
			If gobjGlobalData.VPCompanyApplyAll = True Then
				rcolVPCompanyRef.Add(vstrField & "|" & CStr(rlngReturnFK) & "|")
			End If
			
			
			
			obj_Company = New clsCompanys
			' The chosen company is reloaded and its VPCompanyRef is overwritten with this file's
			' reference and saved, so on later runs IdentifyCompanyRecordByVPCompanyRef can match
			' it directly. rcolCompanys is not reloaded here, so within this run the new reference
			' matches only through the cache or the apply-all flag.
			rblnReturnValue = gobjVELRERIX.TorteTecSelectEntity("Company", gobjGlobalData.VPCompanyId, obj_Company)
			
			If rblnReturnValue = True Then
				obj_Company(1).VPCompanyRef = vstrField
				
				rblnok = gobjVELRERIX.TorteTecUpdateEntity("Company", obj_Company(1))
			End If
			
			
		Else
			rlngReturnFK = lngcompid
		End If
		ReturnFKCompanyforVP = True
		Exit Function 
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = mSTR_SOURCE
		End If
		' Re-raising hands the error to the caller's handler. A failure in a field lookup
		' therefore unwinds through PopulateEmployeeObjectForVP and ProcessVPWIP, whose handlers
		' re-raise in the same way.
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	
	''' <summary>
	''' Finds the department named vstrField within company vlngCompanyId, or inserts it as a
	''' modifiable department of that company, and puts its key in rlngReturnFK. After an insert,
	''' the new key is read as the first row of a latest-row select. The cache is then replaced with
	''' a freshly loaded collection, so the next line in the same file finds the new department
	''' instead of inserting it again. Returns True unless an error is raised; if the latest-row
	''' select fails, rlngReturnFK keeps whatever value the caller passed in.
	''' </summary>
	Public Function ReturnFKDepartmentforVP(ByVal vstrField As String, ByRef rcolDepartments As clsDepartments, ByVal vlngCompanyId As Integer, ByRef rlngReturnFK As Integer) As Boolean
		Dim rblnok As Boolean
		Dim lngDepartmentId As Integer
		Dim obj_Department As clsDepartment
		Dim obj_Departments As clsDepartments
		
		
		On Error GoTo ErrLabel
		
		rblnok = IdentifyDepartmentRecord(vstrField, rcolDepartments, lngDepartmentId, vlngCompanyId)
		
		
		If lngDepartmentId = -1 Then
			'create a new record.
			obj_Department = New clsDepartment
			With obj_Department
				.DepartmentName = vstrField
				.FKCompany = vlngCompanyId
				.Modifiable = True
				rblnok = gobjVELRERIX.TorteTecInsertEntity("department", obj_Department)
				
			End With
			obj_Departments = New clsDepartments
			rblnok = gobjVELRERIX.TorteTecSelectEntityLatest("department", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, obj_Departments)
			
			' rcolDepartments is ByRef here and in PopulateEmployeeObjectForVP, so this assignment
			' replaces ProcessVPWIP's own cache variable and later lines see the new department.
			rcolDepartments = New clsDepartments
			Call SelectDepartmentRecords(rcolDepartments)
			If rblnok = True Then
				rlngReturnFK = CInt(obj_Departments(1).PKDepartment)
			End If
		Else
			rlngReturnFK = lngDepartmentId
			
		End If
		
		ReturnFKDepartmentforVP = True
		Exit Function 
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ReturnFKDepartmentforVP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Looks up a sort code in rcolLUBanks and returns its key, inserting a new bank row holding
	''' only the sort code when none matches. rblnNoneValue is set by IdentifyLuBankRecord; back in
	''' PopulateEmployeeObjectForVP it stops the bank name and branch fields from being written.
	''' </summary>
	Public Function ReturnBankCodeforVP(ByVal vstrField As String, ByVal rcolLUBanks As clsLUBanks, ByRef rlngReturnFK As Integer, ByRef rblnNoneValue As Boolean) As Boolean
		'Checks if the bank exists if not adds a record and returns lubankId
		
		Dim lngLUBankId As Integer
		Dim obj_LUBank As clsLUBank
		Dim obj_LUBanks As clsLUBanks
		
		On Error GoTo ErrLabel
		Dim rblnok As Boolean ' value indicating that an operation has completed OK
		rblnok = IdentifyLuBankRecord(vstrField, rcolLUBanks, lngLUBankId, rblnNoneValue)
		
		' A sort code of "000000" is never matched: it always creates a new bank row, even when
		' one with that code already exists.
		If vstrField = "000000" Then
			lngLUBankId = -1
		End If
		
		If lngLUBankId = -1 Then
			obj_LUBank = New clsLUBank
			With obj_LUBank
				.BankSortCode = vstrField
				.Modifiable = True
				rblnok = gobjVELRERIX.TorteTecInsertEntity("LuBank", obj_LUBank)
				
			End With
			obj_LUBanks = New clsLUBanks
			' Combining with And means a failed insert also stops the key from being read, even
			' when the latest-row select itself succeeds.
			rblnok = rblnok And gobjVELRERIX.TorteTecSelectEntityLatest("LuBank", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, obj_LUBanks)
			
			' rcolLUBanks is passed ByVal, so the collection object is cleared and refilled in
			' place rather than replaced. The caller holds the same object and sees the new row.
			rcolLUBanks.Clear()
			Call SelectLUBankRecords(rcolLUBanks)
			If rblnok = True Then
				rlngReturnFK = obj_LUBanks(1).PKLUBank
			End If
		Else
			rlngReturnFK = lngLUBankId
		End If
		
		' True when the bank already existed; a failed insert or select leaves the result False.
		ReturnBankCodeforVP = rblnok Or lngLUBankId <> -1
		
		Exit Function 
ErrLabel: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ReturnBankCodeforVP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	''' <summary>
	''' Same pattern as ReturnFKDepartmentforVP, applied to divisions. It does a per-company name
	''' lookup, inserts the division when it is missing, takes the new key from the first latest
	''' row, and replaces rcolDivisions through ByRef so later lines match the new row.
	''' </summary>
	Public Function ReturnFKDivisionforVP(ByVal vstrField As String, ByRef rcolDivisions As clsDivisions, ByVal vlngCompanyId As Integer, ByRef rlngReturnFK As Integer) As Boolean
		Dim rblnok As Boolean
		Dim lngDivisionId As Integer
		Dim obj_Division As clsDivision
		Dim obj_Divisions As clsDivisions
		
		
		On Error GoTo ErrLabel
		
		rblnok = IdentifyDivisionRecord(vstrField, rcolDivisions, lngDivisionId, vlngCompanyId)
		
		
		If lngDivisionId = -1 Then
			'create a new record.
			obj_Division = New clsDivision
			With obj_Division
				.DivisionName = vstrField
				.FKCompany = vlngCompanyId
				.Modifiable = True
				rblnok = gobjVELRERIX.TorteTecInsertEntity("Division", obj_Division)
				
			End With
			obj_Divisions = New clsDivisions
			rblnok = gobjVELRERIX.TorteTecSelectEntityLatest("Division", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, obj_Divisions)
			
			rcolDivisions = New clsDivisions
			Call SelectDivisionRecords(rcolDivisions)
			If rblnok = True Then
				rlngReturnFK = CInt(obj_Divisions(1).PKDivision)
			End If
		Else
			rlngReturnFK = lngDivisionId
		End If
		
		ReturnFKDivisionforVP = True
		Exit Function 
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ReturnFKDivisionforVP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Resolves a title text to its LUTitle key, inserting a modifiable title when none matches;
	''' titles are not tied to a company. After an insert, the new key comes from the first row of
	''' the latest-row select.
	''' </summary>
	Public Function ReturnFKLUTitleforVP(ByVal vstrField As String, ByVal rcolLUTitles As clsLUTitles, ByRef rlngReturnFK As Integer) As Boolean
		
		Dim rblnok As Boolean
		Dim lngLUTitleId As Integer
		Dim obj_LUTitle As clsLUTitle
		Dim obj_LUTitles As clsLUTitles
		
		On Error GoTo ErrLabel
		
		rblnok = IdentifyLUTitleRecord(vstrField, rcolLUTitles, lngLUTitleId)
		
		
		If lngLUTitleId = -1 Then
			'create a new record.
			obj_LUTitle = New clsLUTitle
			With obj_LUTitle
				.Title = vstrField
				.Modifiable = True
				rblnok = gobjVELRERIX.TorteTecInsertEntity("LUTitle", obj_LUTitle)
				
			End With
			
			obj_LUTitles = New clsLUTitles
			rblnok = gobjVELRERIX.TorteTecSelectEntityLatest("LUTitle", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, obj_LUTitles)
			
			rcolLUTitles = Nothing
			rcolLUTitles = New clsLUTitles
			Call SelectLUTitleRecords(rcolLUTitles)
			If rblnok = True Then
				rlngReturnFK = obj_LUTitles(1).PKLUTitle
			End If
		Else
			rlngReturnFK = lngLUTitleId
		End If
		
		ReturnFKLUTitleforVP = True
		Exit Function 
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ReturnFKLUTitleforVP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Same pattern as ReturnFKDepartmentforVP, applied to locations. It does a name lookup within
	''' vlngCompanyId, inserts the location when it is missing, takes the new key from the latest
	''' row, and replaces rcolLocations through ByRef.
	''' </summary>
	Public Function ReturnFKLocationforVP(ByVal vstrField As String, ByRef rcolLocations As clsLocations, ByVal vlngCompanyId As Integer, ByRef rlngReturnFK As Integer) As Boolean
		Dim rblnok As Boolean
		Dim lnglocationid As Integer
		Dim obj_Location_Renamed As clsLocation
		Dim obj_Locations As clsLocations
		
		
		On Error GoTo ErrLabel
		
		rblnok = IdentifyLocationRecord(vstrField, rcolLocations, lnglocationid, vlngCompanyId)
		
		
		If lnglocationid = -1 Then
			'create a new record.
			obj_Location_Renamed = New clsLocation
			With obj_Location_Renamed
				.LocationName = vstrField
				.FKCompany = vlngCompanyId
				.Modifiable = True
				rblnok = gobjVELRERIX.TorteTecInsertEntity("Location", obj_Location_Renamed)
				
			End With
			obj_Locations = New clsLocations
			rblnok = gobjVELRERIX.TorteTecSelectEntityLatest("Location", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, obj_Locations)
			
			rcolLocations = New clsLocations
			Call SelectLocationRecords(rcolLocations)
			If rblnok = True Then
				rlngReturnFK = CInt(obj_Locations(1).PKLocation)
			End If
		Else
			rlngReturnFK = lnglocationid
		End If
		
		ReturnFKLocationforVP = True
		
		Exit Function 
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ReturnFKLocationforVP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	''' <summary>
	''' Lookup only: payroll statuses are never created from the file. The key left by
	''' IdentifyLUPayrollStatusRecord is copied out whether or not it matched, and the match result
	''' becomes the return value. PopulateEmployeeObjectForVP uses an unmatched key only for new
	''' employees.
	''' </summary>
	Public Function ReturnFKLUPayrollStatusforVP(ByVal vstrField As String, ByVal rcolLUPayrollStatuss As clsLUPayrollStatuss, ByRef rlngReturnFK As Integer) As Boolean
		
		Dim rblnok As Boolean
		Dim lngLUPayrollStatusId As Integer
		
		On Error GoTo ErrLabel
		
		rblnok = True
		
		'check if the payE Status already exists
		rblnok = IdentifyLUPayrollStatusRecord(vstrField, rcolLUPayrollStatuss, lngLUPayrollStatusId)
		
		rlngReturnFK = lngLUPayrollStatusId
		
		ReturnFKLUPayrollStatusforVP = rblnok
		
		Exit Function 
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ReturnFKLUPayrollStatusforVP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Lookup-only counterpart for NI codes. As with payroll status, the key is passed out even
	''' when the lookup reports no match, and the caller decides from the returned flag whether to
	''' use it.
	''' </summary>
	Public Function ReturnFKLUNICodeforVP(ByVal vstrField As String, ByVal rcolLUNICodes As clsLUNICodes, ByRef rlngReturnFK As Integer) As Boolean
		Dim rblnok As Boolean
		Dim lngLUNICodeId As Integer
		
		On Error GoTo ErrLabel
		
		rblnok = True
		rblnok = IdentifyLUNICodeRecord(vstrField, rcolLUNICodes, lngLUNICodeId)
		
		rlngReturnFK = lngLUNICodeId
		
		
		ReturnFKLUNICodeforVP = rblnok
		
		Exit Function 
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ReturnFKLUNICodeforVP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Lookup-only counterpart for pay frequencies. On no match, the caller gives a new employee
	''' the current company's pay frequency instead of this key.
	''' </summary>
	Public Function ReturnFKLUPayFrequencyforVP(ByVal vstrField As String, ByVal rcolPayFrequencys As clsLUPayFrequencys, ByRef rlngReturnFK As Integer) As Boolean
		Dim rblnok As Boolean
		Dim lngLUPayFrequencyId As Integer
		
		On Error GoTo ErrLabel
		
		rblnok = True
		rblnok = IdentifyLUPayFrequencyRecord(vstrField, rcolPayFrequencys, lngLUPayFrequencyId)
		
		rlngReturnFK = lngLUPayFrequencyId
		
		
		ReturnFKLUPayFrequencyforVP = rblnok
		
		Exit Function 
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ReturnFKLUPayFrequencyforVP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Returns the key of the bank account numbered vstrField, creating an account linked to bank
	''' vlngFKLUBank when needed. With vblnNewEmployee True the lookup is skipped and a new account
	''' is always inserted; PopulateEmployeeObjectForVP always calls it that way. The return value
	''' is the success of whichever path ran, the lookup or the insert and select, not a found flag.
	''' </summary>
	Public Function ReturnBankAccountforVP(ByVal vstrField As String, ByVal rcolBankAccounts As clsBankAccounts, ByRef rlngReturnFK As Integer, ByVal vlngFKLUBank As Integer, ByVal vblnNewEmployee As Boolean) As Boolean
		Dim lngBankAccountId As Integer
		Dim obj_BankAccount As clsBankAccount
		Dim obj_BankAccounts As clsBankAccounts
		
		On Error GoTo ErrLabel
		Dim rblnok As Boolean ' value indicating that an operation has completed OK
		
		rblnok = True
		If vblnNewEmployee = True Then
			lngBankAccountId = -1
		Else
			rblnok = IdentifyBankAccountRecord(vstrField, rcolBankAccounts, lngBankAccountId)
		End If
		
		If lngBankAccountId = -1 Then
			'create a new record.
			obj_BankAccount = New clsBankAccount
			With obj_BankAccount
				.BankAccountNo = vstrField
				.FKLUBank = vlngFKLUBank
				rblnok = gobjVELRERIX.TorteTecInsertEntity("BankAccount", obj_BankAccount)
				
			End With
			obj_BankAccounts = New clsBankAccounts
			rblnok = gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, obj_BankAccounts)
			
			' rcolBankAccounts is ByVal, so it is cleared and reloaded in place; the caller keeps
			' the same object and sees the new account.
			rcolBankAccounts.Clear()
			Call SelectBankAccountRecords(rcolBankAccounts)
			If rblnok = True Then
				rlngReturnFK = obj_BankAccounts(1).PKBankAccount
			End If
		Else
			rlngReturnFK = lngBankAccountId
		End If
		CheckFKLUBank(vlngFKLUBank, rlngReturnFK)
		ReturnBankAccountforVP = rblnok
		
		Exit Function 
ErrLabel: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ReturnFKBankAccountforVP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Fills every cache collection the import needs in one pass, before any line is read. The
	''' Return...forVP helpers then match against these in memory and reload a single collection
	''' only after inserting into it. This handler relabels errors whose source is the assembly name
	''' rather than "NORSAVEL".
	''' </summary>
	Private Sub ReturnVPCollections(ByRef rcolLUVPDBNames As clsLUVPDBNames, ByRef rcolCompanys As clsCompanys, ByRef rcolDepartments As clsDepartments, ByRef rcolDivisions As clsDivisions, ByRef rcolLocations As clsLocations, ByRef rcolLUPayrollStatuss As clsLUPayrollStatuss, ByRef rcolLUNICodes As clsLUNICodes, ByRef rcolLUPayFrequencys As clsLUPayFrequencys, ByRef rcolBankAccounts As clsBankAccounts, ByRef rcolLUBanks As clsLUBanks, ByRef rcolLUTitles As clsLUTitles)
		'---------------------------------------------------------------------------
		' Procedure 	: ReturnVPCollections
		' DateTime  	: 08/02/2006 12:14
		'---------------------------------------------------------------------------
		
		
		On Error GoTo ErrLabel
		
		Const mstrSource As String = "modvizualPayroll.ReturnVPCollections"
		
		
		'collect all VP controlled data
		Call SelectLUVPDBNameRecords(rcolLUVPDBNames)
		
		Call SelectCompanyRecords(rcolCompanys)
		
		Call SelectDepartmentRecords(rcolDepartments)
		
		Call SelectDivisionRecords(rcolDivisions)
		
		Call SelectLocationRecords(rcolLocations)
		
		Call SelectLUPayrollStatusRecords(rcolLUPayrollStatuss)
		
		Call SelectLUNICodeRecords(rcolLUNICodes)
		
		Call SelectLUPayFrequencyRecords(rcolLUPayFrequencys)
		
		Call SelectBankAccountRecords(rcolBankAccounts)
		
		Call SelectLUBankRecords(rcolLUBanks)
		
		Call SelectLUTitleRecords(rcolLUTitles)
		
		Exit Sub 
ErrLabel: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = mstrSource
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	''' <summary>
	''' Reports the outcome of an import run from its error count. The count arrives as a string and
	''' is compared with 0 through implicit conversion. "0" shows a success message, while any
	''' positive count opens VP32xfer.err for the user and offers to delete it. A kept error file
	''' keeps growing, because ProcessVPWIP opens it for append.
	''' </summary>
	Private Sub VPErrorReport(ByVal vlngErrorCount As String)
		'---------------------------------------------------------------------------
		' Procedure 	: VPErrorReport
		' DateTime  	: 08/02/2006 14:52
		'---------------------------------------------------------------------------
		
		
		On Error GoTo ErrLabel
		
		Const mstrSource As String = "modvizualPayroll.VPErrorReport"
		
		Dim strVPErrorFile As String
		Dim rlngReturnValue As Integer
		Dim rstrMessage As String
		Dim rvntReturn As MsgBoxResult
		Dim strVPPath As String
		
		
		strVPPath = gobjGlobalData.CurrentVariant.VPFileLocation
		If vlngErrorCount = 0 Then
			rstrMessage = "Personnel Refresh completed successfully"
			
			Call DisplayInformationMessage(rstrMessage)
			
		ElseIf vlngErrorCount > 0 Then 
			strVPErrorFile = "Notepad.exe " & strVPPath & "\VP32xfer.err"
			' Shell returns the id of the process it started, and a zero id is treated as Notepad
			' not starting. Shell does not wait for the editor to close before the delete question
			' is asked.
			If Shell(strVPErrorFile, AppWinStyle.NormalFocus) = 0 Then
				rstrMessage = "VP32xfer.err could not be run"
				Call DisplayWarningMessage(rstrMessage)
			End If
			
			' Str puts a leading space before positive numbers and LTrim removes it, so a count of
			' 3 reads "3 error/s detected...".
			rstrMessage = LTrim(Str(CDbl(vlngErrorCount))) & " error/s detected on the Personnel link file. Do you wish to delete error file?"
			rvntReturn = MsgBox(rstrMessage, MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
			If rvntReturn = MsgBoxResult.Yes Then
				Kill(strVPPath & "\VP32xfer.err")
			End If
		End If
		Exit Sub 
		
ErrLabel: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "modvizualPayroll.VPErrorReport"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	''' <summary>
	''' Saves the employee built from one transfer line: a new employee is inserted, and an existing
	''' one, loaded while handling field 4, is updated. The success flag from the save is not passed
	''' back to ProcessVPWIP.
	''' </summary>
	Private Sub UpdateEmployeeVP(ByVal vobjEmployee As clsEmployee, ByVal vblnNewEmployee As Boolean)
		'---------------------------------------------------------------------------
		' Procedure 	: UpdateEmployeeVP
		' DateTime  	: 10/02/2006 09:41
		'---------------------------------------------------------------------------
		
		
		On Error GoTo ErrLabel
		
		Const mstrSource As String = "modvizualPayroll.UpdateEmployeeVP"
		
		Dim rblnOK As Boolean
		
		
		If vblnNewEmployee = True Then
			rblnOK = gobjVELRERIX.TorteTecInsertEntity("Employee", vobjEmployee)
		Else
			rblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", vobjEmployee)
		End If
		
		
		Exit Sub 
		
ErrLabel: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "modvizualPayroll.UpdateEmployeeVP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	''' <summary>
	''' Appends one record line to the named file, opening and closing it for each record so no
	''' handle stays open between calls. Every "/" in the whole path is changed to "_" before
	''' opening. Errors 55 and 70 are handled as the file being in use: the user is warned, the file
	''' is closed, the cursor is reset and False is returned, which makes ExportVPData stop. Any
	''' other error is re-raised.
	''' </summary>
	Public Function PrintVPRecord(ByVal vstrRecord As String, ByVal vstrFileName As String) As Boolean
		'---------------------------------------------------------------------------
		' Procedure 	: PrintVPRecord
		' DateTime  	: 10/02/2006 15:05
		'---------------------------------------------------------------------------
		
		
		On Error GoTo ErrLabel
		
		Const mstrSource As String = "modvizualPayroll.PrintVPRecord"
		Dim lngFF As Integer
		Dim strMessage As String
		
		lngFF = FreeFile
		vstrFileName = vstrFileName.Replace("/", "_")
		
		FileOpen(lngFF, vstrFileName, OpenMode.Append, OpenAccess.Default, OpenShare.Default)
		PrintLine(lngFF, vstrRecord)
		FileClose(lngFF)
		
		PrintVPRecord = True
		
		Exit Function 
		
ErrLabel: 
		If Err.Number = 55 Or Err.Number = 70 Then 'File is in use
			strMessage = "Interface File is in use."
			Call DisplayWarningMessage(strMessage)
			FileClose(lngFF)
			PrintVPRecord = False
			Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Function 
		Else 
			If UCase(Err.Source) = "NORSAVEL" Then
				Err.Source = "modvizualPayroll.PrintVPRecord"
			End If
			Err.Raise(Err.Number, Err.Source, Err.Description)
		End If
		
	End Function
	
	''' <summary>
	''' Starts an import from the transfer folder. It refuses while CurrentVariant.VPImportLocked is
	''' set, and exits without a message when the link is disabled. An existing VP32xfer.wip is
	''' pending work that is resumed, with any newer VP32xfer.txt merged into it by
	''' CopyVPWIPtoVPtxt; otherwise VP32xfer.txt becomes the .wip, and with neither file there is
	''' nothing to do. It then counts the .wip lines for the progress bar, runs the progress form
	''' and clears the lock.
	''' </summary>
	Public Function RefreshVBT() As Boolean
		'---------------------------------------------------------------------------
		' Procedure 	: RefreshVBT
		' DateTime  	: 08/12/2008 09:41
		'---------------------------------------------------------------------------
		
		
		On Error GoTo ErrLabel
		
		Const mstrSource As String = "modvizualPayroll.RefreshVBT"
		
		Dim blnRefreshVBTReturn As Boolean
		Dim intFileNumber As Integer
		
		Dim objFrmVPProgress As frmVPProgress
		
		Dim strMessage As String
		Dim strLine As String
		Dim lngNumberOfLinesInDeletePayFile As Integer
		
		blnRefreshVBTReturn = False
		
		' The lock is persisted with SaveVariantDetails whenever it changes, and a set lock is
		' reported to the user as another user's refresh.
		If gobjGlobalData.CurrentVariant.VPImportLocked = True Then
			strMessage = "Another user is currently refreshing the Personnel data"
			Call DisplayWarningMessage(strMessage)
			Cursor.Current = System.Windows.Forms.Cursors.Arrow
			Exit Function 
			
		End If
		
		
		If gobjGlobalData.CurrentVariant.EnableVPLink = False Then
			Exit Function 
			
		End If
		
		If DoesCompanyExist() = False Then
			strMessage = "No companies have been defined." & vbNewLine & vbNewLine & "A company must be set up before data can be refreshed."
			Call DisplayInformationMessage(strMessage)
			Exit Function 
			
		End If
		
		Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' Dir returns an empty string for a missing file, so a length above zero is the existence
		' test used throughout this module.
		If Len(Dir(gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.wip", FileAttribute.Normal)) > 0 Then
			
			strMessage = "There are pending changes in a personnel file. Which will be processed now."
			Call DisplayWarningMessage(strMessage)
			
			gobjGlobalData.CurrentVariant.VPImportLocked = True
			
			Call SaveVariantDetails()
			
			If Len(Dir(gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.txt", FileAttribute.Normal)) > 0 Then
				Call CopyVPWIPtoVPtxt()
			End If
			
		ElseIf Len(Dir(gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.txt", FileAttribute.Normal)) > 0 Then 
			' The .txt is copied before it is deleted, so its records are in at least one of the
			' two files at every moment. Setting attributes to Normal first clears a read-only
			' attribute that would make Kill fail.
			FileCopy(gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.txt", gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.wip")
			
			SetAttr(gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.txt", FileAttribute.Normal)
			Kill(gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.txt")
		Else 
			gobjGlobalData.CurrentVariant.VPImportLocked = False
			Call SaveVariantDetails()
			Cursor.Current = System.Windows.Forms.Cursors.Arrow
			Exit Function 
			
		End If
		
		intFileNumber = FreeFile
		
		FileOpen(intFileNumber, gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.wip", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
		
		' This pass only counts lines. ProcessVPWIP advances its bar by one per line, and a
		' WinForms ProgressBar raises an error when Value goes past Maximum, so the count must
		' cover every line of the file.
		Do While Not EOF(intFileNumber)
			
			strLine = LineInput(intFileNumber)
			lngNumberOfLinesInDeletePayFile = lngNumberOfLinesInDeletePayFile + 1
			
		Loop 
		FileClose(intFileNumber)
		
		
		objFrmVPProgress = New frmVPProgress
		objFrmVPProgress.prgVP.Minimum = 0
		objFrmVPProgress.prgVP.Maximum = lngNumberOfLinesInDeletePayFile
		objFrmVPProgress.prgVP.Value = 0
		' Show is modeless, and ProcessVP is then called directly on the same thread. The work
		' therefore runs inside this call, and the lock below is cleared only after it returns.
		objFrmVPProgress.Show()
		objFrmVPProgress.ProcessVP()
		
		
		objFrmVPProgress = Nothing
		
		' If an error is raised before this point, the handler re-raises without reaching this
		' line, so the saved variant stays locked.
		gobjGlobalData.CurrentVariant.VPImportLocked = False
		Call SaveVariantDetails()
		
		Cursor.Current = System.Windows.Forms.Cursors.Default
		
		Exit Function 
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.RefreshVBT"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Imports every line of VP32xfer.wip, reading each line twice. A first pass over a copy
	''' collects field 1 and the name from fields 11 and 12 for the company dialog. A second pass
	''' hands each field, numbered from 1, to PopulateEmployeeObjectForVP, which fills one employee
	''' object, and lines that are not aborted are then inserted or updated. Each line is appended
	''' to VP32xfer.bak, and at the end the .wip is deleted and VPErrorReport runs; a cancelled
	''' company dialog stops early and returns False, keeping the .wip.
	''' </summary>
	Public Function ProcessVPWIP(ByRef rprgVP As System.Windows.Forms.ProgressBar) As Boolean
		'---------------------------------------------------------------------------
		' Procedure 	: ProcessVPWIP
		' DateTime  	: 02/02/2006 15:03
		'---------------------------------------------------------------------------
		
		
		On Error GoTo ErrLabel
		
		Const mstrSource As String = "modvizualPayroll.ProcessVPWIP"
		
		Const mstrcNINUMBER As String = "N/A"
		
		Dim rblnOK As Boolean
		Dim lngCount As Integer
		Dim strLine As String
		Dim strField As String
		Dim strRecord As String
		Dim obj_Employee As clsEmployee
		Dim objLUVPDBNames As clsLUVPDBNames
		Dim lngCompanyNumber As Integer
		Dim rblnNewEmployee As Boolean
		Dim colVPCompanyRef As Collection
		Dim lngEmpPayfreq As Integer
		Dim rblnAbortEmployee As Boolean
		Dim blnError As Boolean
		Dim dtmTodaysDate As Date
		Dim obj_Company As clsCompanys
		Dim obj_Department As clsDepartments
		Dim obj_Division As clsDivisions
		Dim obj_Location As clsLocations
		Dim objLUBanks As VELRERIX.clsLUBanks
		Dim objLUNICodes As VELRERIX.clsLUNICodes
		Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
		Dim objLUPayMethods As VELRERIX.clsLUPaymentMethods
		Dim objLUPayrollStatuss As VELRERIX.clsLUPayrollStatuss
		Dim objLUTitles As VELRERIX.clsLUTitles
		Dim objBankAccounts As clsBankAccounts
		
		Dim lngFFVPBakFile As Integer
		Dim lngFFVPErrFile As Integer
		Dim lngFFVPWIPFile_Renamed As Integer
		Dim lngErrorCount As Integer
		Dim strErrRecord As String
		Dim lngLuBankId As Integer
		Dim rblnNoneValue As Boolean
		Dim rblnAbortCompany As Boolean
		
		Dim strDBConnectionString As String 
		Dim struserName As String
		Dim strPassword As String
		
		Dim strWIPPath As String
		Dim strTXTPath As String
		Dim strErrorPath As String
		
		Dim blnReturnValue As Boolean
		
		Dim strStaffNo As String
		
		Dim lngLUPaymentMethodId As Integer
		
		Dim strName As String 
		Dim strStaffName As String 
		Dim strSalutation As String 
		
		Dim lngCount1 As Integer
		
		
		strSalutation = ""
		strStaffName = ""
		strName = ""
		
		strStaffNo = ""
		strRecord = ""
		strLine = ""
		strTXTPath = ""
		strWIPPath = ""
		strErrorPath = ""
		
		
		obj_Employee = New clsEmployee
		objLUVPDBNames = New clsLUVPDBNames
		obj_Company = New clsCompanys
		obj_Department = New clsDepartments
		obj_Division = New clsDivisions
		obj_Location = New clsLocations
		objLUPayrollStatuss = New clsLUPayrollStatuss
		objLUNICodes = New clsLUNICodes
		objLUPayFrequencys = New clsLUPayFrequencys
		objBankAccounts = New clsBankAccounts
		objLUBanks = New VELRERIX.clsLUBanks
		objLUTitles = New VELRERIX.clsLUTitles
		objLUPayMethods = New VELRERIX.clsLUPaymentMethods
		
		
		dtmTodaysDate = Today()
		
		
		'Set gobjGlobalData.VPCompanyId to -1 when processing starts
		gobjGlobalData.VPCompanyId = -1
		' Starting each run with no chosen company and apply-all off means the first unmatched
		' company reference in every run prompts the user again.
		gobjGlobalData.VPCompanyApplyAll = False
		
		colVPCompanyRef = New Collection
		
		'select and return the recordsets needed to process VP file
		Call ReturnVPCollections(objLUVPDBNames, obj_Company, obj_Department, obj_Division, obj_Location, objLUPayrollStatuss, objLUNICodes, objLUPayFrequencys, objBankAccounts, objLUBanks, objLUTitles)
		' Closed companies are dropped from the in-memory list, so a file reference can only match
		' an open company. The loop runs from the end so that removing an item does not shift
		' items still to be visited.
		For lngCount1 = obj_Company.Count To 1 Step -1
			If obj_Company(lngCount1).Closed = True Then
				obj_Company.Remove(lngCount1)
			End If
		Next 
		' FreeFile does not reserve the number it returns, so calling it three times before
		' opening anything would give the same number each time; the offsets give three distinct
		' handles.
		lngFFVPWIPFile_Renamed = FreeFile
		lngFFVPBakFile = FreeFile + 1
		lngFFVPErrFile = FreeFile + 2
		
		strDBConnectionString = ""
		struserName = ""
		strPassword = ""
		
		strWIPPath = gobjGlobalData.CurrentVariant.VPFileLocation
		
		
		'open file to read
		FileOpen(lngFFVPWIPFile_Renamed, strWIPPath & "\VP32xfer.wip", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
		
		
		'Append the Backup file
		FileOpen(lngFFVPBakFile, strWIPPath & "\VP32xfer.bak", OpenMode.Append, OpenAccess.Default, OpenShare.Default)
		
		'append the Error file
		FileOpen(lngFFVPErrFile, strWIPPath & "\VP32xfer.err", OpenMode.Append, OpenAccess.Default, OpenShare.Default)
		
		While Not EOF(lngFFVPWIPFile_Renamed)
			strLine = LineInput(lngFFVPWIPFile_Renamed)
			rprgVP.Value = rprgVP.Value + 1
			' Each line starts with a new employee object and cleared flags. lngLuBankId is reset
			' so a bank key from the previous line cannot be attached to this line's account.
			' strStaffName and strSalutation are not reset here.
			obj_Employee = New clsEmployee
			lngCount = 0
			rblnNewEmployee = False
			rblnAbortEmployee = False
			lngLuBankId = 0
			rblnNoneValue = False
			strRecord = strLine
			strErrRecord = strLine
			
			
			'get the Title concatted with the surname
			Do While Len(strErrRecord) <> 0
				strField = GetNextStr(strErrRecord, ",")
				lngCount = lngCount + 1
				
				If lngCount = 11 Then
					' A field of more than three characters loses its first and last character.
					' For field 12, the first character and the last two are dropped, and the
					' result is appended to the surname with " , " between them.
					If Len(strField) > 3 Then
						strStaffName = Mid(strField, 2, Len(strField) - 2)
					End If
				ElseIf lngCount = 12 Then 
					If Len(strField) > 3 Then
						strField = Mid(strField, 2, Len(strField) - 3)
					End If
					strStaffName = strStaffName & " , " & strField
					
				ElseIf lngCount = 1 Then 
					If Len(strField) > 3 Then
						strSalutation = Mid(strField, 2, Len(strField) - 2)
					End If
					
				End If
				
				
			Loop 
			
			lngCount = 0
			Do While Len(strLine) <> 0
				lngCount = lngCount + 1
				strField = GetNextStr(strLine, ",")
				' A field that starts with a quote loses its first and last character; unquoted
				' fields pass through unchanged.
				If Left(strField, 1) = CStr("""") Then
					strField = Mid(strField, 2, Len(strField) - 2)
				End If
				' DoEvents lets the progress form repaint between fields during a long import.
				Application.DoEvents()
				
				Call PopulateEmployeeObjectForVP(strField, lngCount, obj_Employee, rblnNewEmployee, objLUVPDBNames, obj_Company, colVPCompanyRef, lngCompanyNumber, obj_Department, obj_Division, obj_Location, objLUPayrollStatuss, objLUNICodes, objLUPayFrequencys, lngEmpPayfreq, objBankAccounts, blnError, objLUBanks, lngLuBankId, rblnNoneValue, rblnAbortEmployee, objLUTitles, rblnAbortCompany, strStaffName, strSalutation) 
				' After field 3, the resolved company key is kept in lngCompanyNumber and passed
				' as vlngCompanyId on later calls. Fields 7 to 9 use it to find or create
				' divisions, departments and locations in that company, so field 3 must come
				' before them in every line.
				If lngCount = 3 Then
					lngCompanyNumber = CInt(obj_Employee.FKCompany)
				End If
				
				' PopulateEmployeeObjectForVP resets blnError on each call, so each flagged field
				' writes its own error line. strLine here holds only the fields not yet consumed,
				' and the last quoted value is the field number; for example, a rejected tax code
				' ends its error line with "26".
				If blnError = True Then
					'write the line to the error file
					PrintLine(lngFFVPErrFile, strField & " " & strLine & ",""" & gobjGlobalData.CurrentUser.UserName & """,""" & dtmTodaysDate & """,""" & TimeOfDay & """,""" & lngCount & """")
					
					lngErrorCount = lngErrorCount + 1
					
				End If
				
				' An abort stops reading this line's fields and the employee is not saved, but the
				' line is still written to the .bak file below.
				If rblnAbortEmployee = True Then
					Exit Do
				End If
				
				' A cancelled company dialog ends the whole run: the three files are closed and
				' the .wip is not deleted. The next refresh therefore starts over from its first
				' line, including lines already saved in this run.
				If rblnAbortCompany = True Then
					FileClose(lngFFVPWIPFile_Renamed)
					FileClose(lngFFVPErrFile)
					FileClose(lngFFVPBakFile)
					ProcessVPWIP = blnReturnValue
					Exit Function 
				End If
			Loop 
			
			
			
			If rblnAbortEmployee = False Then
				' Defaults are given only to employees created from the file; existing employees
				' loaded in field 4 keep their own values. The payment method list is reloaded and
				' "Cash" looked up for each new employee.
				If rblnNewEmployee = True Then
					Call SelectLUPaymentMethodRecords(objLUPayMethods)
					Call IdentifyLUPaymentMethodRecord("Cash", objLUPayMethods, lngLUPaymentMethodId)
					obj_Employee.FKLUPaymentMethod = lngLUPaymentMethodId
					obj_Employee.SSPQualifyingDays = 62
					obj_Employee.StartPayWM = -1
					obj_Employee.QPayMode = True
					obj_Employee.CreationDate = Now
					obj_Employee.DirectorDate = DateNotDefined
					obj_Employee.SSPStartDate = DateNotDefined
					obj_Employee.LockedDate = DateNotDefined
					obj_Employee.ModificationDate = DateNotDefined
				End If
				
				
				Call UpdateEmployeeVP(obj_Employee, rblnNewEmployee)
				
			End If
			
			'update the bak file
			PrintLine(lngFFVPBakFile, strRecord & ",""" & gobjGlobalData.CurrentUser.UserName & """,""" & dtmTodaysDate & """,""" & TimeOfDay & """")
		End While
		FileClose(lngFFVPWIPFile_Renamed)
		FileClose(lngFFVPErrFile)
		FileClose(lngFFVPBakFile)
		
		' The .wip is removed only after every line has been processed and the files closed. A
		' .wip found later by RefreshVBT or WarningIfTransferFileExists is therefore treated as
		' pending work.
		Kill(gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.wip")
		
		VPErrorReport(CStr(lngErrorCount))
		
		ProcessVPWIP = True
		
		Exit Function 
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ProcessVPWIP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Appends every line of VP32xfer.txt to the end of VP32xfer.wip and then deletes the .txt, so
	''' pending lines run before newly delivered ones. Paths here are joined with "/". On error 55,
	''' both files are closed and False is returned without deleting the .txt; other errors are
	''' re-raised.
	''' </summary>
	Public Function CopyVPWIPtoVPtxt() As Boolean
		'---------------------------------------------------------------------------
		' Procedure 	: CopyVPWIPtoVPtxt
		' DateTime  	: 21/02/2006 10:35
		'---------------------------------------------------------------------------
		
		
		On Error GoTo ErrLabel
		Const mstrSource As String = "modvizualPayroll.CopyVPWIPtoVPtxt"
		
		Dim strline As String
		Dim lngTXTFF As Integer
		Dim lngWIPFF As Integer
		
		lngTXTFF = FreeFile()
		lngWIPFF = FreeFile()
		
		'append new records to the wip file
		FileOpen(lngTXTFF, gobjGlobalData.CurrentVariant.VPFileLocation & "/VP32xfer.txt", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
		FileOpen(lngWIPFF, gobjGlobalData.CurrentVariant.VPFileLocation & "/VP32xfer.wip", OpenMode.Append, OpenAccess.Default, OpenShare.Default)
		While EOF(lngTXTFF) = False
			strline = LineInput(lngTXTFF)
			WriteLine(lngWIPFF, strline)
		End While
		FileClose(lngTXTFF)
		FileClose(lngWIPFF)
		Kill(gobjGlobalData.CurrentVariant.VPFileLocation & "/VP32xfer.txt")
		CopyVPWIPtoVPtxt = True
		Exit Function 
ErrLabel: 
		If Err.Number = 55 Then 'File is in use
			FileClose(lngTXTFF)
			FileClose(lngWIPFF)
			CopyVPWIPtoVPtxt = False
			Exit Function 
		Else 
			If UCase(Err.Source) = "NORSAVEL" Then
				Err.Source = "modvizualPayroll.CopyVPWIPtoVPtxt"
			End If
			Err.Raise(Err.Number, Err.Source, Err.Description)
		End If
		
		
		
	End Function
	
	
	
	''' <summary>
	''' Applies one field of a transfer line to robjEmployee, chosen by its position vlngFieldCount;
	''' positions 1, 2, 6, 27 and any above 39 change nothing. It is called once per field in order,
	''' and several positions rely on earlier ones: 4 uses the company from 3, 14 checks the title
	''' from 13, 29 uses gender from 14 and birth date from 22, and 37 to 39 use the bank key from
	''' 36. blnError marks a bad field, rblnAbortEmployee means the line is not saved, and
	''' rblnAbortCompany stops the import.
	''' </summary>
	Public Function PopulateEmployeeObjectForVP(ByVal vstrField As String, ByVal vlngFieldCount As Integer, ByRef robjEmployee As clsEmployee, ByRef rblnNewEmployee As Boolean, ByRef rcolLUVPDBNames As clsLUVPDBNames, ByRef rcolCompanys As clsCompanys, ByRef rcolVPCompanyRef As Collection, ByVal vlngCompanyId As Integer, ByRef rcolDepartments As clsDepartments, ByRef rcolDivisions As clsDivisions, ByRef rcolLocations As clsLocations, ByRef rcolLUPayrollStatuss As clsLUPayrollStatuss, ByRef rcolLUNICodes As clsLUNICodes, ByVal vcolLUPayFrequencys As clsLUPayFrequencys, ByRef rlngEmpPayfreqCurr As Integer, ByVal vcolBankAccounts As clsBankAccounts, ByRef blnError As Boolean, ByRef rcolLUBanks As clsLUBanks, ByRef rlngFKLuBank As Integer, ByRef rblnNoneValue As Boolean, ByRef rblnAbortEmployee As Boolean, ByRef rcolLUTitles As clsLUTitles, ByRef rblnAbortCompany As Boolean, ByVal vstrName As String, ByVal vstrStaffNO As String) As Boolean
		'---------------------------------------------------------------------------
		' Procedure 	: PopulateEmployeeObjectForVP
		' DateTime  	: 09/02/2006 12:18
		'---------------------------------------------------------------------------
		
		
		Dim blnHoursPeriod As Boolean
		On Error GoTo ErrLabel
		' Reset on every call so the caller's blnError reflects only the field just handled.
		blnError = False
		
		Dim rlngReturnFK As Integer
		Dim rblnReturnValue As Boolean
		Dim blnOK As Boolean
		
		Dim obj_BankAccount As clsBankAccount
		Dim objBankAccounts As clsBankAccounts
		
		
		Dim obj_LUTitle As clsLUTitle
		Dim obj_LUVPDBName As clsLUVPDBName
		Dim objLUVPDBNames As clsLUVPDBNames
		Dim obj_EmployeeForCompany As clsEmployeesForCompany
		Dim objEmployeesForCompanys As clsEmployeesForCompanys
		Dim objEmployees As clsEmployees
		
		Dim rblnfound As Boolean
		Dim rstrIn As String
		Dim rstrLeft2 As String
		Dim lngC As Integer
		
		objEmployeesForCompanys = New clsEmployeesForCompanys
		
		Select Case vlngFieldCount
			
			
			
			Case 3
				' This returns False only when the company dialog was cancelled, which also sets
				' rblnAbortCompany; the field is then flagged as well.
				rblnReturnValue = ReturnFKCompanyforVP(vstrField, rcolCompanys, rcolVPCompanyRef, rlngReturnFK, rblnAbortCompany, vstrStaffNO, vstrName)
				If rblnReturnValue = True Then
					robjEmployee.FKCompany = rlngReturnFK
				Else 
					
					blnError = True
				End If
				
			Case 4
				objEmployees = New clsEmployees
				If vstrField = "" Then
					blnError = True
					rblnAbortEmployee = True
				Else 
					' Matching is by exact staff number among the employees of the company just
					' resolved from field 3, using the current user's QPayMode. On a match, the
					' stored employee replaces robjEmployee through ByRef, so the caller's object
					' becomes the database record and later fields update it. No match, or a
					' failed company query, marks the employee as new with only its staff number
					' set.
					blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(CInt(robjEmployee.FKCompany), gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompanys)
					If blnOK = True Then
						
						For	Each obj_EmployeeForCompany In objEmployeesForCompanys.CollectionObj
							If obj_EmployeeForCompany.StaffNo = vstrField Then
								
								blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", obj_EmployeeForCompany.PKEmployee, objEmployees)
								If blnOK = True Then
									' Errors from the NORSAVEL layer are relabelled with this
									' routine's name before being re-raised; errors from any other
									' source keep their own source.
									robjEmployee = objEmployees(1)
								End If
								rblnfound = True
								Exit For
							End If
						Next 
						If rblnfound = False Then
							robjEmployee.StaffNo = vstrField
							rblnNewEmployee = True
						End If
					Else 
						robjEmployee.StaffNo = vstrField
						rblnNewEmployee = True
					End If
				End If
				
			Case 5
				'if db name starts with VBT30_ then strip it and give remaining data to
				'find value.
				
				If Left(vstrField, 6) = "VBT30_" Then
					' The prefix is removed before lookup, so "VBT30_Main" is stored and matched
					' as "Main"; BuildVPRecord adds the prefix back on export.
					vstrField = Right(vstrField, Len(vstrField) - 6)
				End If
				rblnReturnValue = IdentifyLUVPDBNameRecord(vstrField, rcolLUVPDBNames, rlngReturnFK)
				
				' An empty name with no match inserts nothing but still takes the key of the
				' latest LUVPDBName row. The cache is reloaded only when a row was actually
				' inserted.
				If rlngReturnFK = -1 Then
					If vstrField <> "" Then
						obj_LUVPDBName = New clsLUVPDBName
						obj_LUVPDBName.VPDBName = vstrField
						blnOK = gobjVELRERIX.TorteTecInsertEntity("LUVPDBName", obj_LUVPDBName)
						
					End If
					objLUVPDBNames = New clsLUVPDBNames
					blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("LUVPDBName", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objLUVPDBNames)
					
					If vstrField <> "" Then
						'updates rcolLUVPDBNames
						rcolLUVPDBNames.Clear()
						rblnReturnValue = SelectLUVPDBNameRecords(rcolLUVPDBNames)
					End If
					If blnOK = True Then
						robjEmployee.FKLUVPDBName = objLUVPDBNames(1).PKLUVPDBName
					End If
				Else 
					robjEmployee.FKLUVPDBName = rlngReturnFK
				End If
				
			Case 7
				' Division, department and location use vlngCompanyId, the key ProcessVPWIP saved
				' after field 3, so the same name under two companies gives two separate rows.
				rblnReturnValue = ReturnFKDivisionforVP(vstrField, rcolDivisions, vlngCompanyId, rlngReturnFK)
				If rblnReturnValue = True Then
					robjEmployee.FKDivision = rlngReturnFK
				End If
				
			Case 8
				rblnReturnValue = ReturnFKDepartmentforVP(vstrField, rcolDepartments, vlngCompanyId, rlngReturnFK)
				If rblnReturnValue = True Then
					robjEmployee.FKDepartment = rlngReturnFK
				End If
				
			Case 9
				rblnReturnValue = ReturnFKLocationforVP(vstrField, rcolLocations, vlngCompanyId, rlngReturnFK)
				If rblnReturnValue = True Then
					robjEmployee.FKLocation = rlngReturnFK
				End If
				
				
			Case 10
				
				'populating the costcode field
				If vstrField <> "" Then
					robjEmployee.CostCode = vstrField
				End If
				
				
				
			Case 11
				If vstrField <> "" Then
					robjEmployee.Surname = vstrField
				Else 
					rblnAbortEmployee = True
					blnError = True
				End If
				
			Case 12
				If vstrField <> "" Then
					robjEmployee.Forenames = vstrField
				Else 
					rblnAbortEmployee = True
					blnError = True
				End If
				
			Case 13
				' vstrfield changed from 12 to 13 to populate title
				If Len(vstrField) > 0 Then
					rblnReturnValue = ReturnFKLUTitleforVP(vstrField, rcolLUTitles, rlngReturnFK)
					If rblnReturnValue = True Then
						robjEmployee.FKLUTitle = rlngReturnFK
					End If
				Else 
					rblnAbortEmployee = True
					blnError = True
				End If
				
			Case 14
				' Text other than "Male" or "Female" leaves an existing employee's gender
				' unchanged and gives a new one 0, which BuildVPRecord writes back as "Male".
				If vstrField = "Male" Then
					robjEmployee.Gender = 0
				ElseIf vstrField = "Female" Then 
					robjEmployee.Gender = 1
				Else 
					If rblnNewEmployee = True Then
						robjEmployee.Gender = 0
					End If
				End If
				
				'this addition checks the gender against the title from the file
				For	Each obj_LUTitle In rcolLUTitles.CollectionObj
					If obj_LUTitle.PKLUTitle = robjEmployee.FKLUTitle Then
						If obj_LUTitle.Gender = robjEmployee.Gender Or obj_LUTitle.Gender = 2 Then
							'correct gender for title
						Else
							rblnAbortEmployee = True
							blnError = True
						End If
					End If
				Next

				'End of addtion.
				
				
			Case 15
				If vstrField <> "" Then
					robjEmployee.Salutation = vstrField
				End If
				
			Case 16
				robjEmployee.Address1 = vstrField
				
			Case 17
				robjEmployee.Address2 = vstrField
				
			Case 18
				robjEmployee.Address3 = vstrField
				
			Case 19
				robjEmployee.Address4 = vstrField
				
			Case 20 'Postcode
				' Postcodes of ten characters or more are dropped silently, keeping the stored
				' value and raising no error.
				If vstrField.Length < 10 Then
					robjEmployee.Postcode = vstrField
				End If
				
			Case 21
				' These codes are the inverse of BuildVPRecord's mapping: Single 0, Married 1,
				' Widowed 2, Divorced 3. Unknown text keeps an existing value and gives a new
				' employee Single.
				If vstrField = "Divorced" Then
					robjEmployee.MaritalStatus = 3
				ElseIf vstrField = "Married" Then 
					robjEmployee.MaritalStatus = 1
				ElseIf vstrField = "Single" Then 
					robjEmployee.MaritalStatus = 0
				ElseIf vstrField = "Widowed" Then 
					robjEmployee.MaritalStatus = 2
				Else 
					If rblnNewEmployee = True Then
						robjEmployee.MaritalStatus = 0
					End If
				End If
				
				
			Case 22
				' IsDate and CDate follow the machine's culture settings, so the file's date order
				' must match them. An unparseable date keeps an existing employee's value.
				If IsDate(vstrField) = True Then
					robjEmployee.DOB = CDate(vstrField)
				Else 
					If rblnNewEmployee = True Then
						robjEmployee.DOB = DateNotDefined
					End If
				End If
				
			Case 23
				If IsDate(vstrField) = True Then
					robjEmployee.JoinDate = CDate(vstrField)
				Else 
					If rblnNewEmployee = True Then
						robjEmployee.JoinDate = DateNotDefined
					End If
				End If
				
			Case 24
				If IsDate(vstrField) = True Then
					robjEmployee.LeaveDate = CDate(vstrField)
				Else 
					If rblnNewEmployee = True Then
						robjEmployee.LeaveDate = DateNotDefined
					End If
				End If
				
			Case 25
				' An unmatched status still sets the key for a new employee, using whatever
				' IdentifyLUPayrollStatusRecord left in rlngReturnFK; an existing employee keeps
				' its status. A "Left" status with no leave date from field 24 is only flagged,
				' and the line is still saved.
				blnOK = ReturnFKLUPayrollStatusforVP(vstrField, rcolLUPayrollStatuss, rlngReturnFK)
				If blnOK = True Then
					robjEmployee.FKLUPayrollStatus = rlngReturnFK
				ElseIf rblnNewEmployee = True Then 
					robjEmployee.FKLUPayrollStatus = rlngReturnFK
				End If
				If vstrField = "Left" And robjEmployee.LeaveDate = DateNotDefined Then
					blnError = True
				End If
			Case 26
				' The tax code defaults to cumulative. A code starting with NT, BR or CT that has
				' anything after those two letters is cut to the two letters and made
				' non-cumulative, so "BRM1" becomes "BR". Other codes are scanned for characters
				' that ValidAlpha accepts: the first is kept, and at the second the code is cut
				' just before it and made non-cumulative. So when letters qualify, "1257LW1"
				' becomes "1257L", which undoes the suffix BuildVPRecord adds.
				If vstrField <> "" Then
					robjEmployee.CumulativeTaxBasis = True
					rstrIn = vstrField
					If Left(rstrIn, 2) = "NT" Or Left(rstrIn, 2) = "BR" Or Left(rstrIn, 2) = "CT" Then
						If Len(rstrIn) > 2 Then
							vstrField = Left(rstrIn, 2)
							robjEmployee.CumulativeTaxBasis = False
						End If
					Else 
						For lngC = 1 To Len(rstrIn) Step 1
							rstrLeft2 = Mid(rstrIn, lngC, 1)
							
							If ValidAlpha(Asc(rstrLeft2), False, False) > 0 Then
								If blnHoursPeriod Then
									robjEmployee.CumulativeTaxBasis = False
									vstrField = Trim(Left(vstrField, lngC - 1))
									Exit For
								Else 
									blnHoursPeriod = True
								End If
							End If
						Next 
					End If
					' A code that fails IsValidTaxCode is flagged. Only a new employee then gets
					' the default from GetTaxCode for the tax year selected on the main form; an
					' existing employee keeps its code.
					If IsValidTaxCode(vstrField) Then
						robjEmployee.CurTaxCode = vstrField
					Else 
						blnError = True
						If rblnNewEmployee = True Then
							robjEmployee.CurTaxCode = GetTaxCode(frmMDI.cboTaxYear.Text)
						End If
					End If
					
				Else 
					' An empty tax code leaves an existing employee's code and basis untouched; a
					' new employee gets the default code for the selected tax year.
					If rblnNewEmployee = True Then
						robjEmployee.CurTaxCode = GetTaxCode(frmMDI.cboTaxYear.Text)
					End If
				End If
				
				
			Case 27
				
			Case 28
				blnOK = ReturnFKLUNICodeforVP(vstrField, rcolLUNICodes, rlngReturnFK)
				If blnOK = True Then
					robjEmployee.FKLUNICode = rlngReturnFK
				ElseIf rblnNewEmployee = True Then 
					robjEmployee.FKLUNICode = rlngReturnFK
				End If
				
			Case 29
				' rblnfound is reused here as a male flag for CreateNINumber, taken from the
				' gender set in field 14.
				If robjEmployee.Gender = 0 Then
					rblnfound = True
				Else 
					rblnfound = False
				End If
				If vstrField <> "" Then
					' An invalid number is flagged. For a new employee, an invalid or empty number
					' is replaced by one that CreateNINumber builds from the date of birth of
					' field 22 and the male flag; an existing employee keeps the stored number.
					If IsValidNINumber(vstrField) Then
						robjEmployee.NINumber = vstrField
					Else 
						If rblnNewEmployee Then
							robjEmployee.NINumber = CreateNINumber(robjEmployee.DOB, rblnfound)
						End If
						blnError = True
					End If
				Else 
					If rblnNewEmployee Then
						robjEmployee.NINumber = CreateNINumber(robjEmployee.DOB, rblnfound)
					End If
				End If
				
			Case 30
				blnOK = ReturnFKLUPayFrequencyforVP(vstrField, vcolLUPayFrequencys, rlngReturnFK)
				' When no frequency matches, a new employee falls back to
				' gobjGlobalData.CurrentCompany's frequency rather than the file value.
				If blnOK = True Then
					robjEmployee.FKLUPayFrequency = rlngReturnFK
				ElseIf rblnNewEmployee = True Then 
					robjEmployee.FKLUPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
				End If
				
			Case 31
				' A non-numeric pay rate or hours value is ignored without an error, keeping the
				' stored value.
				If IsNumericNet(vstrField) Then
					robjEmployee.PayRate = CDbl(vstrField)
				End If
				
			Case 32
				If vstrField <> "" Then
					' Text other than "Hourly" or "Salaried" changes nothing and is not flagged;
					' only an empty field gives a new employee the salaried default.
					If vstrField = "Hourly" Then
						robjEmployee.Salaried = False
					ElseIf vstrField = "Salaried" Then 
						robjEmployee.Salaried = True
					End If
				Else 
					If rblnNewEmployee = True Then
						robjEmployee.Salaried = True
					End If
				End If
				
			Case 33
				If IsDate(vstrField) Then
					robjEmployee.PayDate = CDate(vstrField)
				Else 
					If rblnNewEmployee = True Then
						robjEmployee.PayDate = DateNotDefined
					End If
				End If
				
				
			Case 34
				If IsNumericNet(vstrField) Then
					robjEmployee.StdHours = CDbl(vstrField)
				End If
				
			Case 35
				If vstrField = "Yes" Then
					robjEmployee.PayOvertime = True
				ElseIf vstrField = "No" Then 
					robjEmployee.PayOvertime = False
				End If
				
			Case 36
				' Only the first eight characters are used as the sort code. The key found or
				' created is kept in rlngFKLuBank, which ProcessVPWIP resets to 0 for each line
				' and passes back in for fields 37 to 39. It stays 0 when the bank could not be
				' resolved.
				vstrField = Left(vstrField, 8)
				rblnReturnValue = ReturnBankCodeforVP(vstrField, rcolLUBanks, rlngReturnFK, rblnNoneValue)
				If rblnReturnValue = True Then
					rlngFKLuBank = rlngReturnFK
				End If
				
			Case 37
				' Skipped when IdentifyLuBankRecord set rblnNoneValue for field 36; otherwise the
				' text is written to the bank row keyed by rlngFKLuBank.
				If rblnNoneValue <> True Then
					Call UpdateBankName(vstrField, rlngFKLuBank)
				End If
				
			Case 38
				If rblnNoneValue <> True Then
					Call UpdateBankBranch(vstrField, rlngFKLuBank)
				End If
				
			Case 39
				' An employee that already has an account gets that row updated in place, with the
				' new number and the bank from field 36; an empty number leaves it untouched. An
				' employee without an account gets a newly inserted one. If that fails, only a new
				' employee still takes rlngReturnFK, and the field is flagged.
				If robjEmployee.FKBankAccount > 0 Then
					objBankAccounts = New clsBankAccounts
					blnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", CInt(robjEmployee.FKBankAccount), objBankAccounts)
					If objBankAccounts.Count > 0 And vstrField <> "" Then
						obj_BankAccount = objBankAccounts(1)
						obj_BankAccount.BankAccountNo = vstrField
						obj_BankAccount.FKLUBank = rlngFKLuBank
						blnOK = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", obj_BankAccount)
						obj_BankAccount = Nothing
					End If
				Else 
					rblnReturnValue = ReturnBankAccountforVP(vstrField, vcolBankAccounts, rlngReturnFK, rlngFKLuBank, True)
					If rblnReturnValue = True Then
						robjEmployee.FKBankAccount = rlngReturnFK
					ElseIf rblnNewEmployee = True Then 
						robjEmployee.FKBankAccount = rlngReturnFK
						blnError = True
					End If
				End If
				
			Case 1
				' First line of file has some random values
			Case 2
				
			Case 6
				
		End Select
		
		' Return True leaves before the handler label, so ErrLabel is reached only through an
		' error.
		Return True
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.PopulateEmployeeObjectForVP"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Appends employees to Qpayxfer.txt in the VP folder, in the field layout ProcessVPWIP reads.
	''' A vblnExportAllRecords value of -1 exports every employee with both a surname and a staff
	''' number outside closed companies; any other value exports only vlngEmployeeId. Returns True
	''' when at least one record was written. It returns False when the link is off, the folder is
	''' missing, nothing qualified, or a write found the file in use.
	''' </summary>
	Public Function ExportVPData(ByVal vlngEmployeeId As Integer, ByVal vblnExportAllRecords As Integer) As Boolean
		Dim objEmployees As clsEmployees
		Dim strRecord As String
		Dim strMessage As String
		
		Dim objEmployee1 As clsEmployee
		Dim strDeletedCompanys As String
		Dim blnReturn As Boolean
		strRecord = ""
		strDeletedCompanys = ""
		
		On Error GoTo ErrLabel
		Const mstrSource As String = "modvizualPayroll.ExportVPData"
		
		Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		blnReturn = False
		If gobjGlobalData.CurrentVariant.EnableVPLink = False Then
			ExportVPData = False
			Exit Function 
		End If
		
		' Check that the VBT30 path for the variant has been set
		If Directory.Exists(gobjGlobalData.CurrentVariant.VPFileLocation) = False Then
			gobjGlobalData.FilePath = My.Application.Info.DirectoryPath
			strMessage = "File Path " & gobjGlobalData.CurrentVariant.VPFileLocation & " does not exist for Personnel Manager export"
			
			Call DisplayInformationMessage(strMessage)
			
			ExportVPData = False
			Exit Function 
		End If
		
		If vblnExportAllRecords = -1 Then 'All Employees
			Call BuildStringofDeletedCompanys(strDeletedCompanys)
			
			objEmployees = New clsEmployees
			If gobjVELRERIX.TorteTecSelectEntities("Employee", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objEmployees) = True Then
				
				For	Each objEmployee1 In objEmployees.CollectionObj
					If objEmployee1.Surname <> "" And objEmployee1.StaffNo <> "" Then
						' The test is against the comma-wrapped list from
						' BuildStringofDeletedCompanys. With closed companies 3 and 9 the list is
						' ",3,9,", so company 3 matches ",3," while company 13 does not, because
						' ",13," is not in the list.
						If InStr(strDeletedCompanys, "," & objEmployee1.FKCompany & ",") = 0 Then
							Call BuildVPRecord(objEmployee1, strRecord)
							blnReturn = True
							
							'print the record to the Personnel file here
							If PrintVPRecord(strRecord, gobjGlobalData.CurrentVariant.VPFileLocation & "\Qpayxfer.txt") = False Then
								blnReturn = False
								
								ExportVPData = blnReturn
								Exit Function 
							End If
						End If
						
					End If
				Next 
			End If
		Else 
			
			objEmployees = New clsEmployees
			If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngEmployeeId, objEmployees) = True Then
				
				Call BuildVPRecord(objEmployees(1), strRecord)
				blnReturn = True
				
				'print the record to the Personnel file here
				If PrintVPRecord(strRecord, gobjGlobalData.CurrentVariant.VPFileLocation & "\Qpayxfer.txt") = False Then
					blnReturn = False
					
					ExportVPData = blnReturn
					Exit Function 
				End If
			End If
		End If
		
		
		Cursor.Current = System.Windows.Forms.Cursors.Default
		
		ExportVPData = blnReturn
		
		Exit Function 
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.ExportVPData"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Builds one comma-separated export line for vobjEmployee into rstrRecord, with every value in
	''' double quotes. Each lookup key is turned back into its text by a separate select, and a
	''' failed select leaves that field empty instead of stopping. Division, department and location
	''' names, bank details and address lines have their commas removed first.
	''' </summary>
	Public Function BuildVPRecord(ByVal vobjEmployee As clsEmployee, ByRef rstrRecord As String) As Boolean
		Dim rblnok As Boolean
		Dim blnOK As Boolean
		Dim strVPDBName As String
		Dim strCompCD As String
		Dim strTaxPeriod As String
		Dim strDivision As String
		Dim strDepartment As String
		Dim strLocation As String
		Dim strNICode As String
		Dim strPayFrequency As String
		Dim strBankAccount As String
		Dim strBankCode As String
		Dim strBankName As String
		Dim strBankBranch As String
		Dim strPayrollStatus As String
		
		Dim strGender As String
		Dim strAddress1 As String
		Dim strAddress2 As String
		Dim strAddress3 As String
		Dim strAddress4 As String
		Dim strMaritalStatus As String
		Dim strDOB As String
		Dim strJoinDate As String
		Dim strLeaveDate As String
		Dim dtmCurrentDate As Date
		Dim objBankAccount As clsBankAccounts
		Dim objCompany As clsCompanys
		Dim objDepartment As clsDepartments
		Dim objDivision As clsDivisions
		Dim objLocation As clsLocations
		Dim objLUBank As clsLUBanks
		Dim objLUNICode As clsLUNICodes
		Dim objLUPayFrequency As clsLUPayFrequencys
		Dim objLUPayrollStatus As clsLUPayrollStatuss
		Dim objLUTitle As clsLUTitles
		Dim objLUVPDBName As clsLUVPDBNames
		Dim dblBasic As Double
		Dim strSalaryHourly As String
		Dim strPayDate As String
		Dim strPayOverTime As String
		Dim strJobTitle As String
		
		strCompCD = ""
		strDivision = ""
		strDepartment = ""
		strLocation = ""
		strPayrollStatus = ""
		strNICode = ""
		strPayFrequency = ""
		strBankCode = ""
		strBankName = ""
		strBankBranch = ""
		strBankAccount = ""
		strVPDBName = ""
		strSalaryHourly = ""
		strTaxPeriod = ""
		strPayOverTime = ""
		strGender = ""
		strMaritalStatus = ""
		strJoinDate = ""
		strDOB = ""
		strLeaveDate = ""
		strPayDate = ""
		strJobTitle = ""
		strAddress1 = ""
		strAddress2 = ""
		strAddress3 = ""
		strAddress4 = ""
		
		On Error GoTo ErrLabel
		
		dtmCurrentDate = Today()
		
		'get employee's payrollstatus
		objLUPayrollStatus = New clsLUPayrollStatuss
		blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", CInt(vobjEmployee.FKLUPayrollStatus), objLUPayrollStatus)
		If blnOK = True Then
			strPayrollStatus = objLUPayrollStatus(1).PayrollStatus
		End If
		'get the personnel type.
		objLUVPDBName = New clsLUVPDBNames
		blnOK = gobjVELRERIX.TorteTecSelectEntity("LUVPDBName", CInt(vobjEmployee.FKLUVPDBName), objLUVPDBName)
		If blnOK = True Then
			strVPDBName = objLUVPDBName(1).VPDBName
			' The import strips the VBT30_ prefix before storing, so it is added here when
			' missing; "Main" is written as "VBT30_Main".
			If Left(strVPDBName, 6) = "VBT30_" Then
			Else
				strVPDBName = "VBT30_" & strVPDBName
				
			End If
		End If
		
		'get the company reference
		objCompany = New clsCompanys
		blnOK = gobjVELRERIX.TorteTecSelectEntity("Company", CInt(vobjEmployee.FKCompany), objCompany)
		If blnOK = True Then
			strCompCD = objCompany(1).VPCompanyRef
		End If
		
		objDivision = New clsDivisions
		blnOK = gobjVELRERIX.TorteTecSelectEntity("Division", CInt(vobjEmployee.FKDivision), objDivision)
		If blnOK = True Then
			
			rblnok = StripCharOutOfString(",", objDivision(1).DivisionName, strDivision)
			
		End If
		
		
		objDepartment = New clsDepartments
		blnOK = gobjVELRERIX.TorteTecSelectEntity("Department", CInt(vobjEmployee.FKDepartment), objDepartment)
		If blnOK = True Then
			rblnok = StripCharOutOfString(",", objDepartment(1).DepartmentName, strDepartment)
		End If
		objLocation = New clsLocations
		blnOK = gobjVELRERIX.TorteTecSelectEntity("Location", CInt(vobjEmployee.FKLocation), objLocation)
		If blnOK = True Then
			rblnok = StripCharOutOfString(",", objLocation(1).LocationName, strLocation)
		End If
		
		
		
		'get nicode
		objLUNICode = New clsLUNICodes
		blnOK = gobjVELRERIX.TorteTecSelectEntity("LUNICode", CInt(vobjEmployee.FKLUNIcode), objLUNICode)
		If blnOK = True Then
			' Only the first character of the NI code is exported.
			strNICode = Left(objLUNICode(1).NICode, 1)
		End If
		objLUPayFrequency = New clsLUPayFrequencys
		blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency), objLUPayFrequency)
		If blnOK = True Then
			strPayFrequency = objLUPayFrequency(1).PayFrequency
		End If
		
		objBankAccount = New clsBankAccounts
		' get the Bank Account Data
		blnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", CInt(vobjEmployee.FKBankAccount), objBankAccount)
		If blnOK = True Then
			strBankAccount = objBankAccount(1).BankAccountNo
			objLUBank = New clsLUBanks
			blnOK = gobjVELRERIX.TorteTecSelectEntity("LUBank", objBankAccount(1).FKLUBank, objLUBank)
			If blnOK = True Then
				Call StripCharOutOfString(",", objLUBank(1).BankSortCode, strBankCode)
				Call StripCharOutOfString(",", objLUBank(1).BankName, strBankName)
				Call StripCharOutOfString(",", objLUBank(1).BankBranch, strBankBranch)
			End If
		End If
		
		
		' Non-cumulative codes get a period suffix: W1 for weekly, 2-weekly and 4-weekly
		' frequencies, and M1 for anything else, including an empty frequency after a failed
		' lookup. The suffix is appended to the tax code and also written as its own field, so
		' "1257L" paid weekly gives "1257LW1" and "W1". Cumulative codes get neither.
		If vobjEmployee.CumulativeTaxBasis = False Then
			If strPayFrequency = "Weekly" Or strPayFrequency = "2-weekly" Or strPayFrequency = "4-weekly" Then
				strTaxPeriod = "W1"
			Else 
				strTaxPeriod = "M1"
			End If
		Else 
			strTaxPeriod = ""
		End If
		
		
		If vobjEmployee.Salaried = True Then
			strSalaryHourly = "Salary"
			' The basic value is the salary for salaried employees and the pay rate for hourly
			' ones.
			dblBasic = vobjEmployee.Salary
			
		Else 
			strSalaryHourly = "Hourly"
			dblBasic = vobjEmployee.PayRate
			
		End If
		
		If vobjEmployee.PayOvertime = True Then
			strPayOverTime = "Yes"
		Else 
			strPayOverTime = "No"
		End If
		
		If vobjEmployee.Gender = 0 Then
			strGender = "Male"
		Else 
			strGender = "Female"
		End If
		
		' The marital status codes are those set by PopulateEmployeeObjectForVP; any other value
		' gives an empty field.
		If vobjEmployee.MaritalStatus = 3 Then
			strMaritalStatus = "Divorced"
		ElseIf vobjEmployee.MaritalStatus = 1 Then 
			strMaritalStatus = "Married"
		ElseIf vobjEmployee.MaritalStatus = 0 Then 
			strMaritalStatus = "Single"
		ElseIf vobjEmployee.MaritalStatus = 2 Then 
			strMaritalStatus = "Widowed"
		End If
		
		' The fixed date compared here marks an unset date and is written as an empty field; other
		' dates are formatted with DateFormat.
		If vobjEmployee.JoinDate = #1/1/1800# Then
			strJoinDate = ""
		Else 
			strJoinDate = FormatString(CStr(vobjEmployee.JoinDate), DateFormat)
		End If
		
		If vobjEmployee.DOB = #1/1/1800# Then
			strDOB = ""
		Else 
			strDOB = FormatString(CStr(vobjEmployee.DOB), DateFormat)
		End If
		
		If vobjEmployee.LeaveDate = #1/1/1800# Then
			strLeaveDate = ""
		Else 
			strLeaveDate = FormatString(CStr(vobjEmployee.LeaveDate), DateFormat)
		End If
		
		If vobjEmployee.PayDate = #1/1/1800# Then
			strPayDate = ""
		Else 
			strPayDate = FormatString(CStr(vobjEmployee.PayDate), DateFormat)
		End If
		
		objLUTitle = New clsLUTitles
		blnOK = gobjVELRERIX.TorteTecSelectEntity("LUTitle", CInt(vobjEmployee.FKLUTitle), objLUTitle)
		If blnOK = True Then
			strJobTitle = objLUTitle(1).Title
		End If
		
		Call StripCharOutOfString(",", vobjEmployee.Address1, strAddress1)
		Call StripCharOutOfString(",", vobjEmployee.Address2, strAddress2)
		Call StripCharOutOfString(",", vobjEmployee.Address3, strAddress3)
		Call StripCharOutOfString(",", vobjEmployee.Address4, strAddress4)
		
		' Fields 1 to 3 and 4 to 6 both hold staff number, database name and company reference.
		' The import reads positions 3, 4 and 5, so this gives it the company reference at 3, the
		' staff number at 4 and the database name at 5. Three trailing fields add "(Q) " plus the
		' current user, then the date and the time.
		rstrRecord = """" & vobjEmployee.StaffNo & """,""" & strVPDBName & """,""" & strCompCD & """,""" & vobjEmployee.StaffNo & """,""" & strVPDBName & """,""" & strCompCD & """,""" & strDivision & """,""" & strDepartment & """,""" & strLocation & """,""" & vobjEmployee.CostCode & """,""" & vobjEmployee.Surname & """,""" & vobjEmployee.Forenames & """,""" & strJobTitle & """,""" & strGender & """,""" & vobjEmployee.Salutation & """,""" & strAddress1 & """,""" & strAddress2 & """,""" & strAddress3 & """,""" & strAddress4 & """,""" & vobjEmployee.Postcode & """,""" & strMaritalStatus & """,""" & strDOB & """,""" & strJoinDate & """,""" & strLeaveDate & """,""" & strPayrollStatus & """,""" & vobjEmployee.CurTaxCode & strTaxPeriod & """,""" & strTaxPeriod & """,""" & strNICode & """,""" & vobjEmployee.NINumber & """,""" & strPayFrequency & """,""" & dblBasic & """,""" & strSalaryHourly & """,""" & strPayDate & """,""" & vobjEmployee.StdHours & """,""" & strPayOverTime & """,""" & strBankCode & """,""" & strBankName & """,""" & strBankBranch & """,""" & strBankAccount & """,""" & "(Q) " & gobjGlobalData.CurrentUser.UserName & """,""" & FormatString(CStr(dtmCurrentDate), DateFormat) & """,""" & TimeOfDay & """"
		
		Exit Function 
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.BuildVPRecord"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Asks the user whether to import when a .wip or .txt transfer file is waiting, and runs
	''' RefreshVBT on Yes. Returns the default False when the link is disabled or no company exists,
	''' and True otherwise, whatever the user answers.
	''' </summary>
	Public Function WarningIfTransferFileExists() As Boolean
		
		Dim strMessage As String
		
		On Error GoTo ErrLabel
		If gobjGlobalData.CurrentVariant.EnableVPLink = False Then
			Exit Function 
		End If
		If DoesCompanyExist() = False Then
			
			Exit Function 
		End If
		
		If Len(Dir(gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.wip", FileAttribute.Normal)) > 0 Then
			
			strMessage = "Do you want to process pending changes in a personnel file. "
			If MsgBox(strMessage, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				Call RefreshVBT()
			End If
		Else 
			If Len(Dir(gobjGlobalData.CurrentVariant.VPFileLocation & "\VP32xfer.txt", FileAttribute.Normal)) > 0 Then
				
				strMessage = "Do you want to process pending changes in a personnel file. "
				
				If MsgBox(strMessage, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
					Call RefreshVBT()
				End If
			End If
		End If
		
		
		WarningIfTransferFileExists = True 
		
		Exit Function 
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.WarningIfTransferFileExists"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Appends ",id" for each closed company to rstrDeletedCompanys and then a final comma.
	''' Starting from an empty string, closed companies 3 and 9 give ",3,9,", and no closed
	''' companies give ",". The commas on both sides let callers test for ",id," without matching
	''' part of a longer number. If the select fails, only the trailing comma is added.
	''' </summary>
	Public Function BuildStringofDeletedCompanys(ByRef rstrDeletedCompanys As String) As Boolean
		Dim obj_Company1 As clsCompany
		Dim objCompanys As clsCompanys
		
		On Error GoTo ErrLabel
		
		objCompanys = New clsCompanys
		If gobjVELRERIX.TorteTecSelectEntities("Company", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objCompanys) = True Then
			
			For	Each obj_Company1 In objCompanys.CollectionObj
				If obj_Company1.Closed = True Then
					rstrDeletedCompanys = rstrDeletedCompanys & "," & obj_Company1.PKCompany
				End If
			Next 
		End If
		rstrDeletedCompanys = rstrDeletedCompanys & ","
		
		BuildStringofDeletedCompanys = True
		
		Exit Function 
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.BuildStringofDeletedCompanys"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Runs only when CustomerTypeEnum is 2. For each tblTempCompany row with lngStatusEnum 0, it
	''' builds CSV text with a header line and one data line. It then gathers that company's pending
	''' tblTempEmployee rows by client number into a second CSV text with its own header. Both texts
	''' go to frmCompanyUpdate.CSVCompanyImportSimplicity, one company at a time.
	''' </summary>
	Public Function ProcessSimplicityTables() As Boolean
		Dim strSql As String
		Dim strCompanyString1 As String
		Dim strClientnum As String
		Dim strStafString As String
		Dim rstCompany As ADODB.Recordset 
		Dim rstTempEmp As ADODB.Recordset 
		Dim objFrmCompanyUpdate As frmCompanyUpdate

		strCompanyString1 = ""
		strStafString = ""

		On Error GoTo ErrLabel

		If gobjGlobalData.CurrentConfiguration.CustomerTypeEnum <> 2 Then
			Exit Function
		End If

		rstCompany = New ADODB.Recordset
		strSql = "SELECT * FROM tblTempCompany WHERE lngStatusEnum = 0"
		If gobjVELRERIX.TorteTecSelectRecordset(strSql, rstCompany) = True Then
			' BOF and EOF both true means an empty recordset, on which MoveFirst would raise an
			' error.
			If rstCompany.BOF = True And rstCompany.EOF = True Then
				'do nothing.
			Else
				rstCompany.MoveFirst()
				' //14/05/2008 to populate Section & Account Office fields
				Do While rstCompany.EOF = False
				
					' The empty ",," positions in the data line keep each value under its header
					' column; adding a column means changing both the header and the data line. Text
					' values lose their commas, as one would push every later value into the next column.
					strCompanyString1 = "CompanyName,Address1,Address2,Address3,Address4,Postcode,Country,PhoneNumber,TaxDistrict,TaxRef,TaxDistName,lngNICMethod,lngCalculationType,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,PayFrequency,ClientNumber,Section,EmailAddress,AccountOfficeRef,AccountOffice,EmailPassword,UserDefinedLabel1,UserDefinedLabel2,UserDefinedLabel3,UserDefinedLabel4,UserDefinedLabel5,ECON,ECONSuffix,PayslipType,COTAXUTR,SAUTR"
				
					' Appending "" to each Value turns a database Null into an empty string before
					' Replace runs.
					strCompanyString1 = strCompanyString1 & vbNewLine & Replace(rstCompany.Fields("strCompanyName").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strAddress1").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strAddress2").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strAddress3").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strAddress4").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strPostcode").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strCountry").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strPhoneNumber").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strTaxDistrict").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strTaxRef").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strTaxDistrictName").Value & "", ",", "") & "," & rstCompany.Fields("lngNICMethod").Value & ",," & Replace(rstCompany.Fields("strBankName").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strBankSortCode").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strBankBranch").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strBankAccountNo").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strBankAccountName").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strBuildingSocietyRollNo").Value & "", ",", "") & ",,," & Replace(rstCompany.Fields("strClientNumber").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strSection").Value & "", ",", "") & ",," & Replace(rstCompany.Fields("strAccountsOfficeRef").Value & "", ",", "") & ",,, " & Replace(rstCompany.Fields("strUserDefinedLable1").Value & "", ",", "") & ",,,,," & Replace(rstCompany.Fields("strECON").Value & "", ",", "") & "," & Replace(rstCompany.Fields("strECONSuffix").Value & "", ",", "") & ",," & Replace(rstCompany.Fields("strCoTaxUTR").Value & "", ",", "") & ","
					
					strClientnum = CStr(rstCompany.Fields("strClientNumber").Value)
					' Reset per company, so a company without pending employees passes an empty
					' staff text rather than the previous company's rows.
					strStafString = ""
					
					rstTempEmp = New ADODB.Recordset
					' The client number is embedded as a string literal with single quotes
					' doubled, so a quote in the value stays inside the literal.
					strSql = "SELECT * FROM tblTempEmployee WHERE tblTempEmployee.strClientNumber = '" & Replace(strClientnum, "'", "''") & "' and lngStatusEnum = 0"
					If gobjVELRERIX.TorteTecSelectRecordset(strSql, rstTempEmp) = True Then
						If rstTempEmp.BOF = True And rstTempEmp.EOF = True Then
							' //do nothing
						Else
							rstTempEmp.MoveFirst()
							
							strStafString = "StaffNo,Title,Surname,Forenames,Salutation,Gender,EmailAddress,Address1,Address2,Address3,Address4,Postcode,PhoneNumber,MaritalStatus,DOB,JoinDate,LeaveDate,Director,DirectorDate,CurTaxCode,CumulativeTaxBasis,CalculationType,NINumber,NICode,PayRate,Salaried,Salary,PayDate,StdHours,CurTaxPeriodWM,HolidayHours,HolsAllowance,HolsTaken,P45GP,P45Tax,IRPRNumber,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,DepartmentName,DivisionName,LocationName,PayrollStatus,PaymentMethod,PayFrequency,PaymentType,User Defined Flag 1,User Defined Flag 2,User Defined Flag 3,User Defined Flag 4,User Defined Flag 5,NewTaxCode,NewTaxCodeTaxBasis,NewTaxCodeEffectiveDate,SLoanStopDate,EmailPassword,ClientNumber,SLoan,Subcontractor,BusinessType,SubConUTR,VerificationNo,TradingName,CoRegNo,PartnershipUTR,PartnershipName,P46Option,strPassportNo, strForeignCountry ,blnIrregularPayment,strNormalHoursWorked,Holiday Credits,Holiday as % of GP,TaxDistrict, DateLeft, TaxCode, PrevEmpCumulativeTaxBasis, PrevEmpSloan, TaxRef,Weekly,NoPayUntilApril,LastPayPeriod"
							
							Do While rstTempEmp.EOF = False
								strStafString = strStafString & vbNewLine & Replace(rstTempEmp.Fields("strStaffNo").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strTitle").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strSurname").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strForenames").Value & "", ",", "") & ",," & Replace(rstTempEmp.Fields("strGender").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strEmailAddress").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strAddress1").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strAddress2").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strAddress3").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strAddress4").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strPostcode").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strPhoneNumber").Value & "", ",", "") & "," & rstTempEmp.Fields("lngMaritalStatus").Value & "," & rstTempEmp.Fields("dtmDOB").Value & "," & rstTempEmp.Fields("dtmJoinDate").Value & "," & rstTempEmp.Fields("dtmLeaveDate").Value & "," & Replace(rstTempEmp.Fields("strDirector").Value & "", ",", "") & "," & rstTempEmp.Fields("dtmDirectorDate").Value & "," & Replace(rstTempEmp.Fields("strCurrentTaxCode").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strCumulativeTaxBasis").Value & "", ",", "") & ",," & Replace(rstTempEmp.Fields("strNINumber").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strNICode").Value & "", ",", "") & "," & rstTempEmp.Fields("dblPayRate").Value & "," & Replace(rstTempEmp.Fields("strSalaried").Value & "", ",", "") & "," & rstTempEmp.Fields("dblSalary").Value & "," & rstTempEmp.Fields("dtmPayDate").Value & "," & rstTempEmp.Fields("dblStdHours").Value & ",," & Replace(rstTempEmp.Fields("strHolidayHours").Value & "", ",", "") & "," & rstTempEmp.Fields("dblHolsAllowance").Value & "," & rstTempEmp.Fields("dblHolsTaken").Value & "," & rstTempEmp.Fields("dblP45GP").Value & "," & rstTempEmp.Fields("dblP45Tax").Value & "," & Replace(rstTempEmp.Fields("strIRPRNumber").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strBankName").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strBankSortCode").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strBankBranch").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strBankAccountNo").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strBankAccountName").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strBuildingSocietyRollNo").Value & "", ",", "") & ",," & Replace(rstTempEmp.Fields("strDepartmentName").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strDivisionName").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strLocationName").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strPayrollStatus").Value & "", ",", "") & "," & rstTempEmp.Fields("lngPayMethod").Value & "," & Replace(rstTempEmp.Fields("strPayFrequency").Value & "", ",", "") & ",," & Replace(rstTempEmp.Fields("strUserDefinedFlag1").Value & "", ",", "") & ",,,,,,,,,," & Replace(rstTempEmp.Fields("strClientNumber").Value & "", ",", "") & ",," & Replace(rstTempEmp.Fields("strSubContractor").Value & "", ",", "") & "," & rstTempEmp.Fields("lngBusinessType").Value & "," & rstTempEmp.Fields("dblSubContractorUTR").Value & "," & Replace(rstTempEmp.Fields("strVerificationNo").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strTradingName").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strCompanyRegNo").Value & "", ",", "") & "," & rstTempEmp.Fields("dblPartenrshipUTR").Value & "," & Replace(rstTempEmp.Fields("strPartnershipName").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strP46Option").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strPassportNo").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strForeignCountry").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strIrregularPayment").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strNormalHoursWorked").Value & "", ",", "") & "," & rstTempEmp.Fields("dblHolidayCredits").Value & "," & rstTempEmp.Fields("dblHolidayGPPer").Value & "," & rstTempEmp.Fields("lngP45TaxDistrict").Value & "," & rstTempEmp.Fields("dtmP45DateLeft").Value & "," & Replace(rstTempEmp.Fields("strP45TaxCode").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strP45EmpCumTaxBasis").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strP45EmpSloan").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strP45TaxRef").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strP45Weekly").Value & "", ",", "") & "," & Replace(rstTempEmp.Fields("strP45NoPayUntilApril").Value & "", ",", "") & "," & rstTempEmp.Fields("lngP45LatsPayPeriod").Value & ","
								rstTempEmp.MoveNext()
							Loop
						End If
					End If
					' The employee recordset is closed after each company, and a new one is
					' created for the next.
					If rstTempEmp.State = ADODB.ObjectStateEnum.adStateOpen Then rstTempEmp.Close()
					
					objFrmCompanyUpdate = New frmCompanyUpdate
					With objFrmCompanyUpdate
						.CSVCompanyImportSimplicity(strCompanyString1, strStafString)
					End With
					
					rstCompany.MoveNext()
				Loop
			End If
		End If
		If rstCompany.State = ADODB.ObjectStateEnum.adStateOpen Then rstCompany.Close()
		rstCompany = Nothing
		
		Exit Function
		
ErrLabel: 
		' Recordsets still open when an error occurs are closed before re-raising; the IsNot
		' Nothing checks cover an error raised before either recordset was created.
		If rstCompany IsNot Nothing AndAlso rstCompany.State = ADODB.ObjectStateEnum.adStateOpen Then rstCompany.Close()
		If rstTempEmp IsNot Nothing AndAlso rstTempEmp.State = ADODB.ObjectStateEnum.adStateOpen Then rstTempEmp.Close()
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "modvizualPayroll.CheckSimplicityTables"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
End Module
