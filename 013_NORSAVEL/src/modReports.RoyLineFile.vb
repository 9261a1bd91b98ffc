' Writes fixed-width payment files from ADO recordsets. On the first row it writes a header
' through CreateRoyLineFileTitle, then one detail line per row through SetCHAPSLineofFile, then it
' appends a trailer to the file named by FilePath plus FileName. IRPaymentRoyLine pays each
' company's tax amount less incentive and marks that company's end-of-year totals as already sent
' by BACS. BuildRoyLineFile writes one line per pay or deduction record from company and employee
' bank details. Both keep a running row count and amount total for the trailer, and both re-raise
' errors after tagging their source.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VELRERIX
Imports NORSAVEL.modDeclarations
Imports TelreNia1718
Imports DORVAVO
Imports System.IO
Partial Module modReports



	''' <summary>
	''' Returns True after the trailer is written. A closed recordset leaves the function before
	''' anything is written, so it returns the default False. Errors are re-raised, never returned.
	''' </summary>
	Private Function IRPaymentRoyLine(ByVal vrstReportData As ADODB.Recordset) As Boolean
		'This procedure creates a single IR payment line for the back of the Roy Line File

		Dim lngloop As Integer
		' Stays False until the first row writes the header, so the header is written only once in
		' this call.
		Dim lblnHeaderCreated As Boolean
		Dim ldblTotalBACSPayments As Double
		Dim objEoyTotals As clsEoytotals
		Dim objEOYtotal As clsEOYTotal
		Dim lngRowCount As Integer

		Dim lblnReturn As Boolean
		Dim lstrCoRefNo As String
		Dim ldblBACSPayments As String
		Dim lstrProcessingDate As String
		Dim lstrRemittersNarrative As String
		Dim lstrBankSortCode, lstrBankAccountNo As String
		Dim lstrTransactionCode As String
		Dim lstrBeneficiaryNarrative As String
		Dim lstrBankAccountName As String

		Dim lstrLineType As String
		Dim lstrOfficeCode As String
		Dim lstrBACSFileIndicator As String
		Dim lstrTaxPeriodEnd As String
		Dim lstrUTR As String
		Dim lcurProcessingDate As Date
		Dim lstrFileSequenceNo As String
		Dim lstrPaymentType As String
		Dim lstrCHAPSPaymentNarrative As String
		Dim lstrCHAPSAdviceIndicator As String
		Dim lstrFileCreationDate As String
		Dim lstrFileCreationTime As String

		On Error GoTo ErrHandler

		lcurProcessingDate = Today()

		lblnReturn = True
		If vrstReportData.State = ObjectStateEnum.adStateClosed Then
			Exit Function
		End If

		With vrstReportData
			.MoveFirst()
			Do While Not .EOF
				' FileName is rebuilt on every row. With one company it uses that row's company
				' name; otherwise it is a fixed prefix plus the tax period. The trailer is
				' appended to whatever name is set last.
				If gObjReportValues.CompanyCount = 1 Then
					gobjGlobalData.FileName = .Fields("strCompanyName").Value & " IR Payment " & gObjReportValues.TaxPeriodEnd & ".txt"
				Else
					gobjGlobalData.FileName = "IRBACSMNTH " & gObjReportValues.TaxPeriodEnd & ".txt"
				End If

				' MoveFirst has just run, so AbsolutePosition is 1 only on the first row.
				If .AbsolutePosition = 1 And lblnHeaderCreated = False Then
					lstrFileSequenceNo = "1"
					lstrFileCreationDate = FormatString(lcurProcessingDate, "YYYYMMDD")
					lstrFileCreationTime = FormatString(TimeOfDay, "HHMMSS")
					CreateRoyLineFileTitle(lstrFileSequenceNo, lstrFileCreationDate, lstrFileCreationTime)
					lblnHeaderCreated = True
				End If

				lstrLineType = "2"
				If IsDbNull(.Fields("strBankSortCode").Value) Then
					lstrBankSortCode = ""
				Else
					lstrBankSortCode = RTrim(.Fields("strBankSortCode").Value)
				End If
				If IsDbNull(.Fields("strBankAccountNo").Value) Then
					lstrBankAccountNo = ""
				Else
					' Left-pads with zeros and keeps the last eight characters, so "1234567"
					' becomes "01234567" and a longer value loses its leading digits.
					lstrBankAccountNo = Right("00000000" & RTrim(.Fields("strBankAccountNo").Value), 8)
				End If
				lstrTransactionCode = "083210"
				lstrCoRefNo = 12001039
				' When IR payments are zero or negative, the calculated IR returns are used
				' instead. In both cases the incentive is subtracted after each value is formatted
				' with the currency format.
				If .Fields("dblIRPayments").Value > 0 Then
					ldblBACSPayments = FormatString(FormatString(RTrim(.Fields("dblIRPayments").Value), mstr_CURRENCY_FORMAT) - FormatString(RTrim(.Fields("dblIncentive").Value), mstr_CURRENCY_FORMAT), mstr_CURRENCY_FORMAT)
				Else
					ldblBACSPayments = FormatString(FormatString(RTrim(.Fields("dblCalculatedIRReturns").Value), mstr_CURRENCY_FORMAT) - FormatString(RTrim(.Fields("dblIncentive").Value), mstr_CURRENCY_FORMAT), mstr_CURRENCY_FORMAT)
				End If
				' Removing the decimal point turns a formatted amount such as 1234.50 into
				' "123450". Padding then gives "000000000123450", a 15-character field.
				ldblBACSPayments = Replace(ldblBACSPayments, ".", "")
				ldblBACSPayments = Right("000000000000000" & RTrim(ldblBACSPayments), 15)
				lstrProcessingDate = FormatString(gObjReportValues.ProcessingDate, "YYYYMMDD")
				lstrBankAccountName = Left("HMRC Cumbernauld" & Space(18), 18)
				lstrRemittersNarrative = Left(Space(18), 18)
				lstrTaxPeriodEnd = gObjReportValues.TaxPeriodEnd
				' Once today is later than 19 May of the year taken from the last four characters
				' of the tax-year text, the period in the narrative becomes 13.
				If lcurProcessingDate > CDate("19/05/" & Right(frmMDI.cboTaxYear.Text, 4)) Then
					lstrTaxPeriodEnd = 13
				End If
				' Joins the office reference, characters 3 and 4 of the tax-year text and the
				' period, then pads or truncates the result to exactly 18 characters.
				lstrBeneficiaryNarrative = Left(.Fields("strAccountOfficeRef").Value & Mid(frmMDI.cboTaxYear.Text, 3, 2) & lstrTaxPeriodEnd & Space(18), 18)
				lstrBACSFileIndicator = "N"
				lstrCHAPSPaymentNarrative = Space(70)
				lstrCHAPSAdviceIndicator = "N"

				' In BuildRoyLineFile these argument slots carry the employee sort code, the
				' employee account and the payment type. Here they carry the transaction code, the
				' reference number and the "N" file indicator.
				SetCHAPSLineofFile(lstrLineType, _
															lstrBankSortCode, _
															lstrBankAccountNo, _
															lstrTransactionCode, _
															lstrCoRefNo, _
															ldblBACSPayments, _
															lstrProcessingDate, _
															lstrBankAccountName, _
															lstrRemittersNarrative, _
															lstrBeneficiaryNarrative, _
															lstrBACSFileIndicator, _
															lstrCHAPSPaymentNarrative, _
															lstrCHAPSAdviceIndicator)
				'Already sent by BACS
				objEoyTotals = New clsEoytotals
				' Marks the company's end-of-year totals only when the select succeeds. The first
				' item of the returned collection is the one changed.
				If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(.Fields("lngPKCompany").Value, gObjReportValues.TaxPeriodEnd, objEoyTotals) Then
					objEOYtotal = objEoyTotals.Item(1)
					If objEOYtotal.CalculatedIRReturns > 0 And objEOYtotal.IRPayments = 0 Then
						'This code doesn't cope with any underpayment situation.
						'The expected situation is IR remittances are more than gross IR paid to employees
						'Some part year companies with foreign secondment employees may exhibit the
						'opposite situation.  This results in SSP or IR underpayment situations which aren't catered for here.
						objEOYtotal.IRPayments = objEOYtotal.CalculatedIRReturns
					End If
					objEOYtotal.AlreadySentByBacs = True
					' The update is passed objEoyTotals(1), not the local reference, which has
					' just been cleared.
					objEOYtotal = Nothing
					gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEoyTotals(1))
				End If
				' The count and total are updated after MoveNext. They still use this row's padded
				' amount string, so the total is in the same decimal-free units as the detail
				' lines.
				.MoveNext()
				lngRowCount = lngRowCount + 1
				ldblTotalBACSPayments = ldblTotalBACSPayments + CDbl(ldblBACSPayments)
			Loop

			' Append mode adds the trailer after whatever the header and detail-line routines have
			' already put in the file.
			FileOpen(mlngFreefile, gobjGlobalData.FilePath & gobjGlobalData.FileName, OpenMode.Append)
			' The trailer is "9", then the row count padded to 5, then the total padded to 15. For
			' example, 3 rows totalling 450 give "900003000000000000450".
			lstrUTR = "9" & Right("00000" & lngRowCount, 5) & Right("000000000000000" & ldblTotalBACSPayments, 15)
			PrintLine(mlngFreefile, lstrUTR)
			FileClose(mlngFreefile)

		End With
		IRPaymentRoyLine = lblnReturn
		Exit Function

' The source is renamed only for errors raised within this assembly. Errors from other components
' keep their own source. The error is then raised again to the caller.
ErrHandler:
		Select Case Err.Source
			Case My.Application.Info.AssemblyName
				Err.Source = "modReports.IRPaymentRoyLine"
		End Select
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function


	''' <summary>
	''' rblnTitleCreated is passed ByRef, so a caller can share it across several calls and get a
	''' single header. The function returns False without writing when the recordset is Nothing.
	''' </summary>
	Private Function BuildRoyLineFile(ByVal vlngBacsFileType As qgBACSFormatEnum, ByVal vrstReportData As ADODB.Recordset, ByRef rblnTitleCreated As Boolean, ByVal vblnBACSDeduction As Boolean) As Boolean
		'Goes through all the records in the recordset and writes a payment line for each one.
		'## Due to the BACS format changes, the total is now worked out as we go and the total record is
		'## printed at the end.

		Dim lngloop As Integer
		Dim ldblTotalBACSPayments As Double
		Dim lngRowCount As Integer

		Dim lblnReturn As Boolean
		Dim lstrCoRefNo As String
		Dim ldblBACSPayments As String
		Dim lstrProcessingDate As String
		Dim lstrRemittersNarrative As String
		Dim lstrBankSortCode As String
		Dim lstrBankAccountNo As String
		Dim lstrBankSortCodeEmployee As String
		Dim lstrBankAccountNoEmployee As String
		Dim lstrBeneficiaryNarrative As String
		Dim lstrBankAccountName As String

		Dim lstrLineType As String
		Dim lstrOfficeCode As String
		Dim lstrBACSFileIndicator As String
		Dim lstrTaxPeriodEnd As String
		Dim lstrUTR As String
		Dim lcurProcessingDate As Date
		Dim lcurFileCreationTime As Date
		Dim lstrFileSequenceNo As String
		Dim lstrPaymentType As String
		Dim lstrCHAPSPaymentNarrative As String
		Dim lstrCHAPSAdviceIndicator As String
		Dim lstrFileCreationDate As String
		Dim lstrFileCreationTime As String

		On Error GoTo ErrHandler

		lcurProcessingDate = Today()
		lcurFileCreationTime = TimeOfDay()

		lblnReturn = True

		If vrstReportData Is Nothing Then Exit Function

		With vrstReportData
			.MoveFirst()
			Do While Not .EOF

				' The header is written only on the first row, and only if no earlier call has set
				' the shared flag.
				If .AbsolutePosition = 1 And rblnTitleCreated = False Then
					lstrFileSequenceNo = "1"
					lstrFileCreationDate = FormatString(lcurProcessingDate, "YYYYMMDD")
					lstrFileCreationTime = FormatString(lcurFileCreationTime, "HHMMSS")
					CreateRoyLineFileTitle(lstrFileSequenceNo, lstrFileCreationDate, lstrFileCreationTime)
					rblnTitleCreated = True
				End If

				lstrLineType = "2"
				' Company bank fields fill the first account pair. The employee's own sort code
				' and account fill the second pair. A null value becomes an empty string, and an
				' account number is zero-padded to 8.
				If IsDbNull(.Fields("strBankSortCodeCompany").Value) Then
					lstrBankSortCode = ""
				Else
					lstrBankSortCode = RTrim(.Fields("strBankSortCodeCompany").Value)
				End If
				If IsDbNull(.Fields("strBankAccountNoCompany").Value) Then
					lstrBankAccountNo = ""
				Else
					lstrBankAccountNo = Right("00000000" & RTrim(.Fields("strBankAccountNoCompany").Value), 8)
				End If
				If IsDbNull(.Fields("strBankSortCode").Value) Then
					lstrBankSortCodeEmployee = ""
				Else
					lstrBankSortCodeEmployee = RTrim(.Fields("strBankSortCode").Value)
				End If
				If IsDbNull(.Fields("strBankAccountNo").Value) Then
					lstrBankAccountNoEmployee = ""
				Else
					lstrBankAccountNoEmployee = Right("00000000" & RTrim(.Fields("strBankAccountNo").Value), 8)
				End If
				' Net pay is the amount for a pay run. dblAmount is used when the file is for BACS
				' deductions.
				If vblnBACSDeduction = False Then
					ldblBACSPayments = FormatString(RTrim(.Fields("dblNetPay").Value), mstr_CURRENCY_FORMAT)
				Else
					ldblBACSPayments = FormatString(RTrim(.Fields("dblAmount").Value), mstr_CURRENCY_FORMAT)
				End If
				ldblBACSPayments = Replace(ldblBACSPayments, ".", "")
				ldblBACSPayments = Right("000000000000000" & RTrim(ldblBACSPayments), 15)
				lstrProcessingDate = FormatString(gObjReportValues.ProcessingDate, "YYYYMMDD")
				' The account name and both narratives are padded or truncated to 18 characters,
				' so each line keeps its field widths.
				lstrBankAccountName = Left(RTrim(.Fields("strBankAccountName").Value) & Space(18), 18)
				lstrRemittersNarrative = Left(gobjGlobalData.CurrentCompany.RemittersNarrative & Space(18), 18)
				lstrBeneficiaryNarrative = Left(gobjGlobalData.CurrentCompany.BeneficiaryNarrative & Space(18), 18)
				' Only same-day payments get "S", the company's CHAPS narrative padded to 70
				' characters, and its advice flag as "Y" or "N". Every other payment gets "N", a
				' blank 70-character narrative and "N".
				If .Fields("lngPaymentType").Value = qgPaymentType.qgSameDay Then
					lstrPaymentType = "S"
				Else
					lstrPaymentType = "N"
				End If
				If lstrPaymentType = "S" Then
					lstrCHAPSPaymentNarrative = Left(gobjGlobalData.CurrentCompany.CHAPSPaymentNarrative & Space(70), 70)
					If gobjGlobalData.CurrentCompany.CHAPSAdviceIndicator = True Then
						lstrCHAPSAdviceIndicator = "Y"
					Else
						lstrCHAPSAdviceIndicator = "N"
					End If
				Else
					lstrCHAPSPaymentNarrative = Space(70)
					lstrCHAPSAdviceIndicator = "N"
				End If
				SetCHAPSLineofFile(lstrLineType, _
															lstrBankSortCode, _
															lstrBankAccountNo, _
															lstrBankSortCodeEmployee, _
															lstrBankAccountNoEmployee, _
															ldblBACSPayments, _
															lstrProcessingDate, _
															lstrBankAccountName, _
															lstrRemittersNarrative, _
															lstrBeneficiaryNarrative, _
															lstrPaymentType, _
															lstrCHAPSPaymentNarrative, _
															lstrCHAPSAdviceIndicator)


				.MoveNext()

				lngRowCount = lngRowCount + 1
				' CDbl of the zero-padded string gives its numeric value, so "000000000123450"
				' adds 123450 to the total.
				ldblTotalBACSPayments = ldblTotalBACSPayments + CDbl(ldblBACSPayments)

			Loop

			FileOpen(mlngFreefile, gobjGlobalData.FilePath & gobjGlobalData.FileName, OpenMode.Append)
			' This trailer has the same layout as the one in IRPaymentRoyLine: "9", a 5-digit
			' count and a 15-digit total.
			lstrUTR = "9" & Right("00000" & lngRowCount, 5) & Right("000000000000000" & ldblTotalBACSPayments, 15)

			PrintLine(mlngFreefile, lstrUTR)
			FileClose(mlngFreefile)

		End With
		' Return leaves the function here, so the handler below runs only when an error occurs.
		Return True

' Tags errors raised within this assembly with this function's name and re-raises every error, so
' the caller decides how to report it.
ErrHandler:
		Select Case Err.Source
			Case My.Application.Info.AssemblyName
				Err.Source = "modReports.BuildRoyLineFile"
		End Select
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

End Module
