' Loads reference lists (sections, pay frequencies, bank accounts and lookup banks) through
' gobjRALTAVO and matches imported values against them, handing the matched key back through a
' ByRef argument. The Select methods fill a caller's collection, creating it when Nothing is
' passed, and the Identify methods then scan such a collection from index 1 to Count, setting the
' key to -1 before they start. IdentifySectionRecord inserts a new section when nothing matches,
' and IdentifyLUPayFrequencyRecord falls back to a first-letter match and then to the first item.
' CheckFKLUBank rewrites a stored bank account's lookup-bank key when it differs. Every error
' handler re-raises the error, relabelling its Source with the method name only when the original
' source equals the application title or a fixed name.
Partial Public Class clsImportFromTempCompany

	''' <summary>
	''' Fills the collection with all fields of every Section in ascending order, and returns
	''' whatever the select call returns.
	''' </summary>
	Public Function SelectSectionRecords(ByRef rcolSections As RALTAVO.clsSections) As Boolean

		On Error GoTo ErrLabel

		If rcolSections Is Nothing Then
			rcolSections = New RALTAVO.clsSections
		End If

		SelectSectionRecords = gobjRALTAVO.TorteTecSelectEntities( _
		 "Section", RALTAVO.clsQTACBL.TorteTecFieldSelectionEnum.qgAll, _
			rcolSections, Nothing, RALTAVO.clsQTACBL.TorteTecSortOrderEnum.qgAscending)

		Exit Function

ErrLabel:
		With Err
			' Errors raised by the application itself are tagged with this method's name, while
			' errors from other sources keep theirs; either way the error is raised again, so the
			' caller sees the failure.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsImportFromTempCompany.SelectSectionRecords"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Uses the lookup variant of the select call with two False flags, and creates the collection
	''' if the caller passes Nothing.
	''' </summary>
	Public Function SelectLUPayFrequencyRecords(ByRef rcolLUPayFrequencys As RALTAVO.clsLUPayFrequencys) As Boolean

		On Error GoTo ErrLabel

		If rcolLUPayFrequencys Is Nothing Then
			rcolLUPayFrequencys = New RALTAVO.clsLUPayFrequencys
		End If

		SelectLUPayFrequencyRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup( _
		 "LUPayFrequency", RALTAVO.clsQTACBL.TorteTecFieldSelectionEnum.qgAll, _
			rcolLUPayFrequencys, False, False)

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.SelectLUPayFrequencyRecords"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Only the input is trimmed and the comparison is case-sensitive, so " 1234 " matches a stored
	''' "1234" but not a stored " 1234" or one with other casing. Blank input skips the scan. With
	''' no match, the function returns its default False and the key stays -1.
	''' </summary>
	Public Function IdentifyBankAccountRecord(ByVal vstrBankAcNo As String, ByVal vcolBankAccounts As RALTAVO.clsBankAccounts, ByRef rlngPKBankAccount As Integer) As Boolean

		Dim lngLoop As Integer
		Dim lngColCount As Integer
		Dim strBankAcNo As String
		Dim objBankAccount As RALTAVO.clsBankAccount

		On Error GoTo ErrLabel

		'Initialise to false
		rlngPKBankAccount = -1

		strBankAcNo = Trim(vstrBankAcNo)

		If strBankAcNo <> "" Then

			lngColCount = vcolBankAccounts.Count
			' The collection is indexed from 1, and an empty collection skips the loop and leaves
			' the key at -1.
			For lngLoop = 1 To lngColCount

				objBankAccount = vcolBankAccounts.Item(lngLoop)
				With objBankAccount
					If .BankAccountNo = strBankAcNo Then
						'Set the return argument
						rlngPKBankAccount = .PKBankAccount
						'
						IdentifyBankAccountRecord = True
						Exit For
					End If
				End With
				objBankAccount = Nothing
			Next lngLoop
		End If

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.IdentifyBankAccountRecord"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Returns the first account whose Blank flag is set, stopping at that account. Otherwise it
	''' returns False with a key of -1.
	''' </summary>
	Public Function IdentifyBlankBankAccountRecord(ByVal vcolBankAccounts As RALTAVO.clsBankAccounts, ByRef rlngPKBankAccount As Integer) As Boolean

		Dim lngLoop As Integer
		Dim lngColCount As Integer
		Dim objBankAccount As RALTAVO.clsBankAccount

		On Error GoTo ErrLabel

		'Initialise to false
		rlngPKBankAccount = -1

		lngColCount = vcolBankAccounts.Count
		For lngLoop = 1 To lngColCount

			objBankAccount = vcolBankAccounts.Item(lngLoop)
			With objBankAccount
				If .Blank Then
					'Set the return argument
					rlngPKBankAccount = .PKBankAccount
					'
					IdentifyBlankBankAccountRecord = True
					Exit For
				End If
			End With
			objBankAccount = Nothing
		Next lngLoop


		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.IdentifyBlankBankAccountRecord"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Matching ignores case but not spaces, so "ab12" finds "AB12" while "AB12 " does not.
	''' </summary>
	Public Function IdentifyCompanyRecordByClientNumber(ByVal vstrClientNumber As String, ByVal vcolCompanys As RALTAVO.clsCompanys, ByRef rlngPKCompany As Integer) As Boolean
		' -----------------------------------
		' Identify the existing company record to be
		' matched against for the given company record
		' being imported
		' -----------------------------------

		Dim lngLoop As Integer
		Dim lngColCount As Integer
		Dim objCompany As RALTAVO.clsCompany

		Dim blnReturn As Boolean

		On Error GoTo ErrLabel

		'Initialise to false
		blnReturn = False

		rlngPKCompany = -1
		lngColCount = vcolCompanys.Count
		For lngLoop = 1 To lngColCount

			objCompany = vcolCompanys.Item(lngLoop)
			With objCompany
				If UCase(.ClientNumber) = UCase(vstrClientNumber) Then
					'Set the return argument
					rlngPKCompany = .PKCompany
					blnReturn = True
					Exit For
				End If
			End With
			objCompany = Nothing
		Next lngLoop

		' A match whose PKCompany is itself -1 is still reported as False here.
		If rlngPKCompany = -1 Then
			'there is no valid company for the retirement/leaver company
			IdentifyCompanyRecordByClientNumber = False
		Else
			IdentifyCompanyRecordByClientNumber = blnReturn
		End If
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.IdentifyCompanyRecordByClientNumber"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' The input is trimmed and matching ignores case, so " ab " finds "AB". A blank or all-space
	''' input matches a lookup row with an empty sort code, and that is the only case that sets
	''' rblnNoneValue. It is never reset to False here, so the caller must initialise it.
	''' </summary>
	Public Function IdentifyLuBankRecord(ByVal vstrBankSortCode As String, ByVal vcolLuBanks As RALTAVO.clsLUBanks, ByRef rlngFKLuBank As Integer, ByRef rblnNoneValue As Boolean) As Boolean
		' -----------------------------------
		' Identify the existing LuBank record to be
		' matched against for the given record
		' being imported
		' -----------------------------------

		Dim lngLoop As Integer
		Dim lngColCount As Integer
		Dim strBankSortCode As String
		Dim objLuBank As RALTAVO.clsLuBank

		Dim blnReturn As Boolean

		On Error GoTo ErrLabel

		'Initialise to false
		blnReturn = False

		rlngFKLuBank = -1

		strBankSortCode = Trim(vstrBankSortCode)

		lngColCount = vcolLuBanks.Count
		For lngLoop = 1 To lngColCount

			objLuBank = vcolLuBanks.Item(lngLoop)
			With objLuBank
				If UCase(.BankSortCode) = UCase(strBankSortCode) Then
					'Set the return argument
					rlngFKLuBank = .PKLuBank
					' Compared untrimmed, so a stored code of spaces matches a blank input only if
					' trimming left it equal, which never happens. That row therefore does not set
					' the flag.
					If .BankSortCode = "" Then
						rblnNoneValue = True
					End If
					blnReturn = True
					Exit For
				End If
			End With
			objLuBank = Nothing
		Next lngLoop

		IdentifyLuBankRecord = blnReturn

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.IdentifyLuBankRecord"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Uses a two-stage match. An exact case-insensitive match ends the scan at once. Otherwise the
	''' first row sharing the input's first letter is kept, and scanning continues in case an exact
	''' match comes later. With rows "Four weekly" and "Fortnightly", the input "Fortnight" matches
	''' neither exactly but takes "Four weekly", the first row starting with F.
	''' </summary>
	Public Function IdentifyLUPayFrequencyRecord(ByVal vstrPayFrequency As String, ByVal vcolLUPayFrequencys As RALTAVO.clsLUPayFrequencys, ByRef rlngPKLUPayFrequency As Integer) As Boolean

		Dim strPayFrequency As String
		Dim lngLoop As Integer
		Dim lngColCount As Integer
		Dim objLUPayFrequency As RALTAVO.clsLUPayFrequency
		Dim blnReturn As Boolean

		On Error GoTo ErrLabel

		'Initialise to false
		rlngPKLUPayFrequency = -1

		strPayFrequency = vstrPayFrequency

		lngColCount = vcolLUPayFrequencys.Count
		For lngLoop = 1 To lngColCount

			objLUPayFrequency = vcolLUPayFrequencys.Item(lngLoop)
			With objLUPayFrequency
				If UCase(.PayFrequency) = UCase(strPayFrequency) Then
					'Set the return argument
					rlngPKLUPayFrequency = .PKLUPayFrequency
					blnReturn = True
					Exit For
				ElseIf rlngPKLUPayFrequency = -1 AndAlso Left(UCase(.PayFrequency), 1) = Left(UCase(strPayFrequency), 1) Then
					'Set the return argument
					rlngPKLUPayFrequency = .PKLUPayFrequency
					blnReturn = True
				End If
			End With
			objLUPayFrequency = Nothing
		Next lngLoop

		' With no match of either kind, the first row's key is handed back as a default but the
		' function returns False, so the caller can tell a fallback from a real match. This relies
		' on the collection having at least one item.
		If rlngPKLUPayFrequency = -1 Then
			rlngPKLUPayFrequency = vcolLUPayFrequencys.Item(1).PKLUPayFrequency
			blnReturn = False
		End If

		IdentifyLUPayFrequencyRecord = blnReturn

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.IdentifyLUPayFrequencyRecord"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Matching ignores case. When no section matches, a new one is created using the input as both
	''' code and description. The insert call then supplies the new key through rlngFKSection and
	''' decides the return value.
	''' </summary>
	Public Function IdentifySectionRecord(ByVal vstrSection As String, ByVal vcolSections As RALTAVO.clsSections, ByRef rlngFKSection As Integer) As Boolean

		Dim lngLoop As Integer
		Dim lngColCount As Integer
		Dim objSection As RALTAVO.clsSection
		Dim blnReturn As Boolean
		Dim objSectionNew As RALTAVO.clsSection

		On Error GoTo ErrLabel

		'Initialise to false
		blnReturn = False
		rlngFKSection = -1

		lngColCount = vcolSections.Count
		For lngLoop = 1 To lngColCount

			objSection = vcolSections.Item(lngLoop)
			With objSection
				If UCase(.Section) = UCase(vstrSection) Then
					'Set the return argument
					rlngFKSection = .PKSection
					blnReturn = True
					Exit For
				End If
			End With
			objSection = Nothing
		Next lngLoop

		If rlngFKSection = -1 Then
			objSectionNew = New RALTAVO.clsSection

			With objSectionNew
				.Section = vstrSection
				.Description = vstrSection
			End With

			' Only the database receives the new section; vcolSections itself is not changed in
			' this method.
			IdentifySectionRecord = gobjRALTAVO.TorteTecInsertEntity("Section", objSectionNew, rlngFKSection)
		Else
			IdentifySectionRecord = blnReturn
		End If

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsImportFromTempCompany.IdentifySectionRecord"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function SelectBankAccountRecords(ByRef rcolBankAccounts As RALTAVO.clsBankAccounts) As Boolean

		On Error GoTo ErrLabel

		If rcolBankAccounts Is Nothing Then
			rcolBankAccounts = New RALTAVO.clsBankAccounts
		End If

		' If is better to retrieve them all since there should not be many records, even in a large database
		SelectBankAccountRecords = gobjRALTAVO.TorteTecSelectEntities("BankAccount", RALTAVO.clsQTACBL.TorteTecFieldSelectionEnum.qgAll, rcolBankAccounts, Nothing, RALTAVO.clsQTACBL.TorteTecSortOrderEnum.qgAscending)

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.SelectBankAccountRecords"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Fills the collection with all lookup-bank rows using the lookup variant of the select call
	''' with two False flags, and creates the collection when Nothing is passed.
	''' </summary>
	Public Function SelectLUBankRecords(ByRef rcolLUBanks As RALTAVO.clsLUBanks) As Boolean

		On Error GoTo ErrLabel

		If rcolLUBanks Is Nothing Then
			rcolLUBanks = New RALTAVO.clsLUBanks
		End If

		SelectLUBankRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUBank", RALTAVO.clsQTACBL.TorteTecFieldSelectionEnum.qgAll, rcolLUBanks, False, False)

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.SelectLUBankRecords"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Returns True only when the stored FKLUBank differed and the update succeeded. It returns the
	''' default False when the keys already agree or either select fails.
	''' </summary>
	Public Function CheckFKLUBank(ByVal vlngFKLUBank As Integer, ByVal vlngPKBankAccount As Integer) As Boolean

		Dim colBankAccounts As RALTAVO.clsBankAccounts
		On Error GoTo ErrLabel

		colBankAccounts = New RALTAVO.clsBankAccounts

		' The full BankAccount select must succeed before the single-record select fills the same
		' collection. The code then treats Item(1) as the account with key vlngPKBankAccount.
		If gobjRALTAVO.TorteTecSelectEntities("BankAccount", RALTAVO.clsQTACBL.TorteTecFieldSelectionEnum.qgAll, colBankAccounts, Nothing, RALTAVO.clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then
			If gobjRALTAVO.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, colBankAccounts) Then
				If colBankAccounts.Item(1).FKLUBank <> vlngFKLUBank Then

					' The change is made on the loaded object and then written back, so only the
					' FKLUBank value differs from what was read.
					colBankAccounts.Item(1).FKLUBank = vlngFKLUBank

					CheckFKLUBank = gobjRALTAVO.TorteTecUpdateEntity("BankAccount", colBankAccounts.Item(1))

				End If
			End If
		End If

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.CheckFKLUBank"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

End Class
