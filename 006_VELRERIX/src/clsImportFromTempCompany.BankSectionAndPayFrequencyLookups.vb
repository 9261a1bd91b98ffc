' These methods load section, pay-frequency, bank-account and bank lookup collections through
' gobjVELRERIX and match imported text values against them to obtain primary keys. The Select
' methods fill a caller's collection by reference, creating it first when it is Nothing. The
' Identify methods scan such an already loaded collection from index 1, set the output key to -1
' before searching, and return True on a match. IdentifySectionRecord inserts a new section when
' none matches, and CheckFKLUBank writes a changed bank key back to a stored bank account. Every
' error handler re-raises to the caller, first stamping the method name as the source when the
' error came from this application.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Class clsImportFromTempCompany

''' <summary>
''' Fills rcolSections with every section, fully hydrated and in ascending order, and returns the
''' select's own result. A Nothing argument is replaced by a new collection, so the caller always
''' gets a usable object back by reference.
''' </summary>
Public Function SelectSectionRecords(ByRef rcolSections As clsSections) As Boolean

	On Error GoTo ErrLabel

	If rcolSections Is Nothing Then
		rcolSections = New clsSections
	End If

	SelectSectionRecords = gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.qgFullHydration, rcolSections, , clsQTACBL.TorteTecSortOrderEnum.qgAscending)

	Exit Function

ErrLabel:
	' The source is replaced only when it equals the application title, so errors raised by other
	' components keep their original source before being passed up.
	With Err
		If UCase(.Source) = UCase(My.Application.Info.Title) Then
			.Source = "clsImportFromTempCompany.SelectSectionRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
End Function

''' <summary>
''' Loads the pay-frequency lookup through the lookup select rather than the plain entity select,
''' passing both trailing flags as False.
''' </summary>
Public Function SelectLUPayFrequencyRecords(ByRef rcolLUPayFrequencys As clsLUPayFrequencys) As Boolean

	On Error GoTo ErrLabel

	If rcolLUPayFrequencys Is Nothing Then
		rcolLUPayFrequencys = New clsLUPayFrequencys
	End If

	SelectLUPayFrequencyRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgFullHydration, rcolLUPayFrequencys, False, False)

	Exit Function

ErrLabel:
	With Err
		' Here the source is compared with the fixed literal rather than with the application
		' title.
		If UCase(.Source) = "NORSAVEL" Then
			.Source = "clsImportFromTempCompany.SelectLUPayFrequencyRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With

End Function

''' <summary>
''' Finds the first bank account whose BankAccountNo equals the trimmed input. The comparison is
''' case-sensitive and the stored number is not trimmed, so " 1234 " matches "1234" but not " 1234".
''' With no match, the key stays -1 and the result stays at its default of False.
''' </summary>
Public Function IdentifyBankAccountRecord(ByVal vstrBankAcNo As String, ByVal vcolBankAccounts As clsBankAccounts, ByRef rlngPKBankAccount As Integer) As Boolean

	Dim lclsBankAccount As clsBankAccount
	Dim llngCount As Integer
	Dim lstrBankAcNo As String
	
	On Error GoTo ErrLabel
	
	rlngPKBankAccount = -1
	
	lstrBankAcNo = Trim(vstrBankAcNo)

	' A blank or all-space number skips the scan, so it never matches an account with an empty
	' number. Accounts flagged Blank are looked up separately by IdentifyBlankBankAccountRecord.
	If lstrBankAcNo <> "" Then
		' The collection is indexed from 1, and an empty collection skips the loop.
		For llngCount = 1 To vcolBankAccounts.Count()
			lclsBankAccount = vcolBankAccounts.Item(llngCount)
			If lclsBankAccount.BankAccountNo = lstrBankAcNo Then
				rlngPKBankAccount = lclsBankAccount.PKBankAccount
				IdentifyBankAccountRecord = True
				Exit For
			End If
			lclsBankAccount = Nothing
		Next llngCount
	End If

	Exit Function

ErrLabel:
	With Err
		If UCase(.Source) = "NORSAVEL" Then
			.Source = "clsImportFromTempCompany.IdentifyBankAccountRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
End Function

''' <summary>
''' Returns the key of the first account whose Blank flag is True, or -1 and False when no account
''' is flagged.
''' </summary>
Public Function IdentifyBlankBankAccountRecord(ByVal vcolBankAccounts As clsBankAccounts, ByRef rlngPKBankAccount As Integer) As Boolean

	Dim llngCount As Integer
	Dim lclsBankAccount As clsBankAccount

	On Error GoTo ErrLabel

	rlngPKBankAccount = -1

	For llngCount = 1 To vcolBankAccounts.Count()
		lclsBankAccount = vcolBankAccounts.Item(llngCount)
		If lclsBankAccount.Blank = True Then
			rlngPKBankAccount = lclsBankAccount.PKBankAccount
			IdentifyBlankBankAccountRecord = True
			Exit For
		End If
		lclsBankAccount = Nothing
	Next llngCount

	Exit Function

ErrLabel:
	With Err
		If UCase(.Source) = "NORSAVEL" Then
			.Source = "clsImportFromTempCompany.IdentifyBlankBankAccountRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
End Function

''' <summary>
''' The client number is compared case-insensitively but without trimming, so "ab12" matches "AB12"
''' but "AB12 " does not.
''' </summary>
Public Function IdentifyCompanyRecordByClientNumber(ByVal vstrClientNumber As String, ByVal vcolCompanys As clsCompanys, ByRef rlngPKCompany As Integer) As Boolean

	'----------------------------------------------------------------------------
	'Remarks: This subroutine will put a PK of the company identified
	'         by the Client Number into the variable: rlngPKCompany.
	'----------------------------------------------------------------------------
	Dim llngCount As Integer
	Dim lclsCompany As clsCompany

	On Error GoTo ErrLabel
	
	IdentifyCompanyRecordByClientNumber = False
	
	rlngPKCompany = -1

	For llngCount = 1 To vcolCompanys.Count()
		lclsCompany = vcolCompanys.Item(llngCount)
		If UCase(lclsCompany.ClientNumber) = UCase(vstrClientNumber) Then
			rlngPKCompany = lclsCompany.PKCompany
			IdentifyCompanyRecordByClientNumber = True
			Exit For
		End If
		
		lclsCompany = Nothing
	Next llngCount
	
	If rlngPKCompany = -1 Then
		IdentifyCompanyRecordByClientNumber = False
	End If

	Exit Function

ErrLabel:
	With Err
		If UCase(.Source) = "NORSAVEL" Then
			.Source = "clsImportFromTempCompany.IdentifyCompanyRecordByClientNumber"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
End Function

''' <summary>
''' The sort code is trimmed and compared case-insensitively. rblnNoneValue is only ever set to True
''' here, so the caller must set it before the call.
''' </summary>
Public Function IdentifyLuBankRecord(ByVal vstrBankSortCode As String, ByVal vcolLuBanks As clsLUBanks, ByRef rlngFKLuBank As Integer, ByRef rblnNoneValue As Boolean) As Boolean

	'----------------------------------------------------------------------------
	'Remarks: This subroutine will put a PK of the bank identified
	'         by the Bank Sort Code into the variable: rlngFkLuBank.
	'----------------------------------------------------------------------------
	Dim llngCount As Integer
	Dim lclsLuBank As clsLUBank
	Dim lstrBankSortCode As String

	On Error GoTo ErrLabel

	IdentifyLuBankRecord = False

	rlngFKLuBank = -1

	lstrBankSortCode = Trim(vstrBankSortCode)

	For llngCount = 1 To vcolLuBanks.Count()
		lclsLuBank = vcolLuBanks.Item(llngCount)
		If UCase(lclsLuBank.BankSortCode) = UCase(lstrBankSortCode) Then
			rlngFKLuBank = lclsLuBank.PKLUBank
			' Only a blank or all-space input can match an entry with an empty sort code. For
			' example, "  " trims to "" and matches that entry, and the match is then flagged as
			' the none value.
			If lclsLuBank.BankSortCode = "" Then
				rblnNoneValue = True
			End If
			IdentifyLuBankRecord = True
			Exit For
		End If
		
		lclsLuBank = Nothing
	Next llngCount

	Exit Function

ErrLabel:
	With Err
		If UCase(.Source) = "NORSAVEL" Then
			.Source = "clsImportFromTempCompany.IdentifyLuBankRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
End Function

Public Function IdentifyLUPayFrequencyRecord(ByVal vstrPayFrequency As String, ByVal vcolLUPayFrequencys As clsLUPayFrequencys, ByRef rlngPKLUPayFrequency As Integer) As Boolean

	'----------------------------------------------------------------------------
	'Remarks: This subroutine will put a PK of the LUPayFrequency identified
	'         by the Pay Frequency into the variable: rlngPKLUPayFrequency.
	'----------------------------------------------------------------------------
	Dim llngCount As Integer
	Dim lclsLUPayFrequency As clsLUPayFrequency
	Dim lstrPayFrequency As String

	On Error GoTo ErrLabel

	rlngPKLUPayFrequency = -1

	' Unlike the bank lookups, the pay frequency is not trimmed, so a leading space changes both
	' the exact match and the first-letter match.
	lstrPayFrequency = vstrPayFrequency

	' Each entry is tested for an exact match, then for a matching first letter.
	' An exact match anywhere wins; otherwise the earliest entry sharing the first letter is used.
	' For example, "Weekly" picks the "Weekly" entry even after an earlier "W..." entry.
	For llngCount = 1 To vcolLUPayFrequencys.Count()
		lclsLUPayFrequency = vcolLUPayFrequencys.Item(llngCount)
		If UCase(lclsLUPayFrequency.PayFrequency) = UCase(lstrPayFrequency) Then
			rlngPKLUPayFrequency = lclsLUPayFrequency.PKLUPayFrequency
			IdentifyLUPayFrequencyRecord = True
			Exit For
		ElseIf rlngPKLUPayFrequency = -1 AndAlso Left(UCase(lclsLUPayFrequency.PayFrequency), 1) = Left(UCase(lstrPayFrequency), 1) Then
			rlngPKLUPayFrequency = lclsLUPayFrequency.PKLUPayFrequency
			IdentifyLUPayFrequencyRecord = True
		End If
		
		lclsLUPayFrequency = Nothing
	Next llngCount

	' When nothing matches, the first entry's key is returned with False. The caller still gets a
	' usable key along with a not-found signal. For example, "Annual" against Weekly and Monthly
	' yields Weekly's key. The collection must therefore hold at least one entry.
	If rlngPKLUPayFrequency = -1 Then
		rlngPKLUPayFrequency = vcolLUPayFrequencys.Item(1).PKLUPayFrequency
		IdentifyLUPayFrequencyRecord = False
	End If

	Exit Function

ErrLabel:
	With Err
		If UCase(.Source) = "NORSAVEL" Then
			.Source = "clsImportFromTempCompany.IdentifyLUPayFrequencyRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With

End Function

''' <summary>
''' Matches sections by name case-insensitively without trimming. When none matches, a section is
''' created whose Section and Description are both the input name. Its new key comes back through
''' the insert's reference argument, and the function returns the insert's result.
''' </summary>
Public Function IdentifySectionRecord(ByVal vstrSection As String, ByVal vcolSections As clsSections, ByRef rlngFKSection As Integer) As Boolean

	'----------------------------------------------------------------------------
	'Remarks: This subroutine will put a PK of the section identified
	'         by the Section Name into the variable: rlngFkSection.
	'----------------------------------------------------------------------------
	Dim llngCount As Integer
	Dim lclsSection As clsSection
	Dim lclsNewSection As clsSection

	On Error GoTo ErrLabel

	IdentifySectionRecord = False

	rlngFKSection = -1

	For llngCount = 1 To vcolSections.Count()
		lclsSection = vcolSections.Item(llngCount)
		If UCase(lclsSection.Section) = UCase(vstrSection) Then
			rlngFKSection = lclsSection.PKSection
			IdentifySectionRecord = True
			Exit For
		End If
		
		lclsSection = Nothing
	Next llngCount
	
	' A key still at -1 means the loop found no match, because any matched section would have set
	' it.
	If rlngFKSection = -1 Then
		lclsNewSection = New clsSection
		With lclsNewSection
			.Section = vstrSection
			.Description = vstrSection
		End With
		IdentifySectionRecord = gobjVELRERIX.TorteTecInsertEntity("Section", lclsNewSection, rlngFKSection)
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

''' <summary>
''' Fills rcolBankAccounts with every bank account in ascending order. This is the collection that
''' IdentifyBankAccountRecord and IdentifyBlankBankAccountRecord scan.
''' </summary>
Public Function SelectBankAccountRecords(ByRef rcolBankAccounts As clsBankAccounts) As Boolean

	On Error GoTo ErrLabel

	If rcolBankAccounts Is Nothing Then
		rcolBankAccounts = New clsBankAccounts
	End If

	SelectBankAccountRecords = gobjVELRERIX.TorteTecSelectEntities("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.qgFullHydration, rcolBankAccounts, , clsQTACBL.TorteTecSortOrderEnum.qgAscending)

	Exit Function

ErrLabel:
	With Err
		If UCase(.Source) = "NORSAVEL" Then
			.Source = "clsImportFromTempCompany.SelectBankAccountRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
End Function

''' <summary>
''' Loads the bank lookup that IdentifyLuBankRecord scans, using the same lookup select and flags as
''' the pay-frequency load.
''' </summary>
Public Function SelectLUBankRecords(ByRef rcolLUBanks As clsLUBanks) As Boolean

	On Error GoTo ErrLabel

	If rcolLUBanks Is Nothing Then
		rcolLUBanks = New clsLUBanks
	End If

	SelectLUBankRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.qgFullHydration, rcolLUBanks, False, False)

	Exit Function

ErrLabel:
	With Err
		If UCase(.Source) = "NORSAVEL" Then
			.Source = "clsImportFromTempCompany.SelectLUBankRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
End Function

''' <summary>
''' Loads the bank account with key vlngPKBankAccount and sets its FKLUBank to vlngFKLUBank. It
''' writes to storage only when the stored value differs. The result is the update's outcome, so it
''' is False when the value already matches or either select fails.
''' </summary>
Public Function CheckFKLUBank(ByVal vlngFKLUBank As Integer, ByVal vlngPKBankAccount As Integer) As Boolean

	On Error GoTo ErrLabel
	
	Dim lblnOK As Boolean
	Dim lclsBankAccounts As clsBankAccounts
	
	lclsBankAccounts = New clsBankAccounts
	
	If gobjVELRERIX.TorteTecSelectEntities("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.qgFullHydration, lclsBankAccounts, , clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then
		If gobjVELRERIX.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, lclsBankAccounts) Then
			' Item(1) is taken as the account selected by key. An equal value skips the update,
			' leaving CheckFKLUBank at False.
			If lclsBankAccounts.Item(1).FKLUBank <> vlngFKLUBank Then
				lclsBankAccounts.Item(1).FKLUBank = vlngFKLUBank
				CheckFKLUBank = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", lclsBankAccounts.Item(1))
			End If
		End If
	End If

	Exit Function

ErrLabel:
	With Err
		If UCase(.Source) = "NORSAVEL" Then
			.Source = "clsImportFromTempCompany.CheckFKLUBank"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
End Function

End Class
