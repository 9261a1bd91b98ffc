Option Strict Off
Option Explicit On

Imports CompanyImport1718.modDeclarations
Imports CompanyImport1718.modErrorHandler
Imports CompanyImport1718.modFixedWidthString
Imports VELRERIX.modDateFunctions
Imports VELRERIX.modMathsFunctions
Imports VELRERIX.modRegistry
Imports VELRERIX.modStringFunctions
Imports VELRERIX.modFixedWidthString
Imports VELRERIX.modQGOLFunctions

Partial Module modSource

	Public Function SelectSourcePensionFundRecords(ByVal vlngCompanyNumber As Integer, ByVal vlngPKCompany As Integer, ByRef rcolPensionFunds As VELRERIX.clsPensionFunds, ByRef rcolPensionFundNumbers As Collection, ByVal vstrSCONCOMP As String, ByVal vstrSCONCOSR As String) As Boolean
		'------------------------------------------------------------------------------------------------------------------------
		' Procedure	: SelectSourcePensionFundRecords
		'
		' Purpose	: Read each Pension Fund record and update the target accordingly
		'------------------------------------------------------------------------------------------------------------------------
		' Parameters:
		'   vlngCompanyNumber		IN		Number of Source Company
		'   vlngPKCompany			IN		Primary key of Target Company
		'   rcolPensionFunds		IN OUT	Collection of clsPensionFund objects to update
		'   rcolPensionFundNumbers	IN OUT	Collection of Pension Fund numbers (as strings) that were allocated
		'------------------------------------------------------------------------------------------------------------------------

		Dim objTargetPF As VELRERIX.clsPensionFund

		Dim lngPFNumber As Integer
		Dim lngGLFKey As Integer


		Dim lngFilePosn As Integer
		Dim intFileNumber As Integer
		Dim blnFileOpen As Boolean

		Dim objGL As VELRERIX.clsGeneralLedger
		Dim colGLs As VELRERIX.clsGeneralLedgers
		Dim strGLCode As String
		Dim strFundName As String

		Dim objQGOLPF As QGOLDPF

		Dim strUniqueFundName As String
		'------------------------------------------------------------------------------------------------------------------------

		On Error GoTo PROC_ERR

		' Check on params
		If rcolPensionFunds Is Nothing Then
			' A caller may pass Nothing; the new collection is handed back through ByRef.
			rcolPensionFunds = New VELRERIX.clsPensionFunds
		End If

		If rcolPensionFundNumbers Is Nothing Then
			rcolPensionFundNumbers = New Collection
		End If

		colGLs = New VELRERIX.clsGeneralLedgers
		Call SelectTargetGLRecords(colGLs)

		' The Pension Funds are held as fixed-width string records.
		' There are (up to) 10 such records per company.
		' This function reads all records for this company and copies them
		' into the target Pension Funds collection.

		' Start Position uses the record number to avoid a huge constant
		lngFilePosn = (10 * (vlngCompanyNumber - 1))
		intFileNumber = 5
		' The record length is the size of QGOLDPF, so each FileGet reads exactly one fund record.
		FileOpen(intFileNumber, gobjGlobalData.SourceFolder & gobjGlobalData.SourceFilePF, OpenMode.Random, , , Len(objQGOLPF))
		blnFileOpen = True

		' Every one of the 10 slots produces a fund and a number, including blank records.
		For lngPFNumber = 1 To 10

			' Random-access records are numbered from 1, so company N reads records 10*(N-1)+1 to
			' 10*(N-1)+10; company 3 reads records 21 to 30.
			FileGet(intFileNumber, objQGOLPF, lngFilePosn + lngPFNumber)

			strFundName = Trim(New String(objQGOLPF.FundName))
			strGLCode = Trim(New String(objQGOLPF.GLCode))

			' Select General Ledger record given code and Company, or create one if it does not exist.
			lngGLFKey = -1
			If strGLCode <> "" Then
				For Each objGL In colGLs.CollectionObj
					With objGL
						' A code only matches within the target company.
						If .GLCode = strGLCode And .FKCompany = vlngPKCompany Then
							lngGLFKey = .PKGeneralLedger
							Exit For
						End If
					End With
				Next objGL
				If lngGLFKey = -1 Then
					' The new ledger is also added to colGLs, so a later fund with the same code
					' reuses it instead of inserting a second record.
					objGL = colGLs.Add("")
					With objGL
						.FKCompany = vlngPKCompany
						.GLCode = strGLCode
						.Modifiable = True
						' The description never exceeds 40 characters: 20 for the prefix, up to 19
						' for the name and 1 for ")", or 16 for the name plus "...)" when it is
						' longer.
						If Len(strFundName) <= 19 Then
							.GLDescription = "(From Pension Fund '" & strFundName & ")"
						Else
							.GLDescription = "(From Pension Fund '" & Left(strFundName, 16) & "...)"
						End If
					End With
					Call InsertGLRecord(objGL)
					lngGLFKey = objGL.PKGeneralLedger
				End If
			Else
				Call gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", vlngPKCompany, lngGLFKey)
			End If


			' If the Fund Name is the same as for a previous Pension Fund, then it is made unique.
			strUniqueFundName = MakePensionFundNameUnique(strFundName, rcolPensionFunds)

			If strUniqueFundName <> strFundName Then


			End If

			objTargetPF = rcolPensionFunds.Add("")
			With objTargetPF
				.FKCompany = vlngPKCompany
				.FKGeneralLedger = lngGLFKey
				.PensionFundName = strUniqueFundName
				.SchemeRef = Trim(New String(objQGOLPF.SchemeRef))
				' An SCON number is 7 characters plus a 1-character suffix; eight spaces means
				' there is none.
				If vstrSCONCOMP = Space(8) Then
					.SCONCOMP = ""
					.SCONCOMPSuffix = ""
				Else
					.SCONCOMP = Left(vstrSCONCOMP, 7)
					.SCONCOMPSuffix = Right$(vstrSCONCOMP, 1)
				End If
				If vstrSCONCOSR = Space(8) Then
					.SCONCOSR = ""
					.SCONCOSRSuffix = ""
				Else
					.SCONCOSR = Left$(vstrSCONCOSR, 7)
					.SCONCOSRSuffix = Right$(vstrSCONCOSR, 1)
				End If
				.LockedDate = #1/1/1800#
				.LockedBy = ""
				.CreationDate = Now
				.ModificationDate = #1/1/1800#
			End With

			' Add pension fund number to list (as string)
			rcolPensionFundNumbers.Add(CStr(lngPFNumber))

			objTargetPF = Nothing

		Next lngPFNumber
		FileClose(intFileNumber)

		SelectSourcePensionFundRecords = True

		Exit Function
PROC_ERR:
		Dim lErrObject As ErrObject : lErrObject = Err
		If blnFileOpen Then FileClose(intFileNumber)
		' The source is renamed only for errors raised in this application, so errors from other
		' components keep their own source.
		If UCase(lErrObject.Source) = UCase(My.Application.Info.Title) Then lErrObject.Source = "modSource.SelectSourcePensionFundRecords"
		lErrObject.Raise(Err.Number, lErrObject.Source, Err.Description)
		lErrObject = Nothing
	End Function
End Module
