' Accumulates the statutory pay amounts from one pay record into tax-week period objects held in
' module-level collections. There is one collection per pay type for the recoverable view and one
' for the compensatable view. The row's pay date is turned into a collection index by
' ReturnIndexFromTaxWeekDate, and into a week ID, week number and month number by
' ReturnTaxWeekMonthFromDate. A week already in a collection has the row's amount added to it; a
' missing week gets a new period object. Repeated calls for rows in the same tax week therefore
' build running weekly totals.
Partial Friend Module modReports

	''' <summary>
	''' Only the current row of vrstReportData is read, and the cursor is never moved. The row must
	''' supply dtmPayDate, dblSSP, dblSMP, dblSAP, dblOSPP and dblSharedPL. The result is lblnError.
	''' </summary>
	Private Function PopulateWeeklyStatPay(ByVal vrstReportData As ADODB.Recordset, ByVal vlngPayWm As Integer) As Boolean

		'fill arrays by taxdate, return values and populate tax week object array

		Dim lclsTaxWeekPeriod As New clsTaxWeekPeriod
		' Set once from mcolWeeklySSP alone, then reused by every section to choose between adding
		' a new week and updating an existing one.
		Dim lblnNewDate As Boolean
		' Filled by ReturnTaxWeekMonthFromDate and used as the key for each Add call.
		Dim lstrTaxWeekID As String = ""
		' Tax week number, filled together with lintPayTM by ReturnTaxWeekMonthFromDate and copied
		' onto each new period's WeekNo.
		Dim lintPayTW As Integer
		Dim lintPayTM As Integer
		' Nothing sets this to True, so a normal exit returns False and failures reach the caller
		' only as raised errors.
		Dim lblnError As Boolean

		' Any failure, such as a field name missing from the recordset or a failing collection
		' call, jumps straight to PROC_ERR and skips the remaining sections.
		On Error GoTo PROC_ERR

		lblnError = False

		' The SSP lookup above this runs before any Add in this call. The flag therefore reflects
		' the collections as they were before this row, not after the SSP entry is added.
		With vrstReportData

			'*****************************************
			'insert SSP amounts
			'****************************************

			lblnNewDate = (mcolWeeklySSP.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing)

			' New week: the period is created once per collection, with its Amount starting at
			' this row's value rather than being added to zero.
			If lblnNewDate Then

				' The week ID, week number and month number come back through the three variables
				' passed here, which is why they are recalculated before each Add.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				' The entry is keyed by lstrTaxWeekID, but updates find it through
				' ReturnIndexFromTaxWeekDate. The update path relies on both resolving to the same
				' week for a given pay date.
				lclsTaxWeekPeriod = mcolWeeklySSP.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblSSP").Value

			Else

				' Existing week: two rows in the same tax week with dblSSP 40 and 60 leave Amount
				' at 100. The index is computed twice, once to read and once to write.
				mcolWeeklySSP.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklySSP.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblSSP").Value

			End If

			'*****************************************
			'insert SMP amounts for Recoverable
			'****************************************

			If lblnNewDate Then

				' On a new week this Add runs without checking mcolWeeklySMPRe. It relies on every
				' collection having gained its weeks together with mcolWeeklySSP so far.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				lclsTaxWeekPeriod = mcolWeeklySMPRe.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblSMP").Value

			Else

				' When SSP already has the week, this collection is checked on its own. A week
				' present there but absent here gets a fresh entry instead of an Amount update on
				' Nothing.
				If mcolWeeklySMPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then

					Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
					lclsTaxWeekPeriod = New clsTaxWeekPeriod
					lclsTaxWeekPeriod = mcolWeeklySMPRe.Add(lstrTaxWeekID)
					lclsTaxWeekPeriod.WeekNo = lintPayTW
					lclsTaxWeekPeriod.MonthNo = lintPayTM
					lclsTaxWeekPeriod.Amount = .Fields("dblSMP").Value

				Else

					' The same dblSMP value also goes to mcolWeeklySMPCo below, without splitting
					' or scaling. Both SMP collections therefore build identical weekly totals.
					mcolWeeklySMPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklySMPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblSMP").Value
				End If

			End If

			'*****************************************
			'insert SMP amounts for Compensatable
			'****************************************

			If lblnNewDate Then

				' Compensatable SMP follows the same new-or-update pattern as the recoverable
				' section, reading the same dblSMP field.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				lclsTaxWeekPeriod = mcolWeeklySMPCo.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblSMP").Value

			Else

				' Checked independently of the SSP flag, so a week can be created here even though
				' SSP already held it.
				If mcolWeeklySMPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then

					Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
					lclsTaxWeekPeriod = New clsTaxWeekPeriod
					lclsTaxWeekPeriod = mcolWeeklySMPCo.Add(lstrTaxWeekID)
					lclsTaxWeekPeriod.WeekNo = lintPayTW
					lclsTaxWeekPeriod.MonthNo = lintPayTM
					lclsTaxWeekPeriod.Amount = .Fields("dblSMP").Value

				Else

					mcolWeeklySMPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklySMPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblSMP").Value

				End If

			End If

			'*****************************************
			'insert SAP amounts for Compensatable
			'****************************************

			If lblnNewDate Then

				' Compensatable SAP uses dblSAP; the recoverable SAP section further down adds
				' that same value again to its own collection.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				lclsTaxWeekPeriod = mcolWeeklySAPCo.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblSAP").Value

			Else

				If mcolWeeklySAPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then

					Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
					lclsTaxWeekPeriod = New clsTaxWeekPeriod
					lclsTaxWeekPeriod = mcolWeeklySAPCo.Add(lstrTaxWeekID)
					lclsTaxWeekPeriod.WeekNo = lintPayTW
					lclsTaxWeekPeriod.MonthNo = lintPayTM
					lclsTaxWeekPeriod.Amount = .Fields("dblSAP").Value

				Else

					mcolWeeklySAPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklySAPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblSAP").Value

				End If

			End If

			'*****************************************
			'insert OSPP amounts for Compensatable
			'****************************************

			If lblnNewDate Then

				' Compensatable OSPP takes the full dblOSPP value for this row; the recoverable
				' OSPP section reads the same field.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				lclsTaxWeekPeriod = mcolWeeklyOSPPCo.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblOSPP").Value

			Else

				If mcolWeeklyOSPPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then

					Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
					lclsTaxWeekPeriod = New clsTaxWeekPeriod
					lclsTaxWeekPeriod = mcolWeeklyOSPPCo.Add(lstrTaxWeekID)
					lclsTaxWeekPeriod.WeekNo = lintPayTW
					lclsTaxWeekPeriod.MonthNo = lintPayTM
					lclsTaxWeekPeriod.Amount = .Fields("dblOSPP").Value

				Else

					mcolWeeklyOSPPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyOSPPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblOSPP").Value

				End If

			End If

			'*****************************************
			'insert Shared Parental Leave amounts for Compensatable
			'****************************************

			If lblnNewDate Then

				' Shared parental amounts come from dblSharedPL and are filed under the same
				' tax-week key as every other section for this row.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				lclsTaxWeekPeriod = mcolWeeklyShPLCo.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblSharedPL").Value

			Else

				If mcolWeeklyShPLCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then

					Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
					lclsTaxWeekPeriod = New clsTaxWeekPeriod
					lclsTaxWeekPeriod = mcolWeeklyShPLCo.Add(lstrTaxWeekID)
					lclsTaxWeekPeriod.WeekNo = lintPayTW
					lclsTaxWeekPeriod.MonthNo = lintPayTM
					lclsTaxWeekPeriod.Amount = .Fields("dblSharedPL").Value

				Else

					mcolWeeklyShPLCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyShPLCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblSharedPL").Value

				End If

			End If

			'*****************************************
			'insert SAP amounts for Recoverable
			'****************************************

			If lblnNewDate Then

				' Recoverable SAP is filled after the compensatable OSPP and shared parental
				' sections. The order does not matter, since each section touches only its own
				' collection.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				lclsTaxWeekPeriod = mcolWeeklySAPRe.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblSAP").Value

			Else

				If mcolWeeklySAPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then

					Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
					lclsTaxWeekPeriod = New clsTaxWeekPeriod
					lclsTaxWeekPeriod = mcolWeeklySAPRe.Add(lstrTaxWeekID)
					lclsTaxWeekPeriod.WeekNo = lintPayTW
					lclsTaxWeekPeriod.MonthNo = lintPayTM
					lclsTaxWeekPeriod.Amount = .Fields("dblSAP").Value

				Else

					mcolWeeklySAPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklySAPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblSAP").Value

				End If

			End If

			'*****************************************
			'insert OSPP amounts for Recoverable
			'****************************************

			If lblnNewDate Then

				' Recoverable OSPP mirrors its compensatable counterpart, with the same field and
				' the same week key.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				lclsTaxWeekPeriod = mcolWeeklyOSPPRe.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblOSPP").Value

			Else

				If mcolWeeklyOSPPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then

					Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
					lclsTaxWeekPeriod = New clsTaxWeekPeriod
					lclsTaxWeekPeriod = mcolWeeklyOSPPRe.Add(lstrTaxWeekID)
					lclsTaxWeekPeriod.WeekNo = lintPayTW
					lclsTaxWeekPeriod.MonthNo = lintPayTM
					lclsTaxWeekPeriod.Amount = .Fields("dblOSPP").Value

				Else

					mcolWeeklyOSPPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyOSPPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblOSPP").Value

				End If

			End If

			'*****************************************
			'insert Shared Parental Leave amounts for Recoverable
			'****************************************

			If lblnNewDate Then

				' This is the last per-type section; the two totals collections follow.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				lclsTaxWeekPeriod = mcolWeeklyShPLRe.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblSharedPL").Value

			Else

				If mcolWeeklyShPLRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then

					Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
					lclsTaxWeekPeriod = New clsTaxWeekPeriod
					lclsTaxWeekPeriod = mcolWeeklyShPLRe.Add(lstrTaxWeekID)
					lclsTaxWeekPeriod.WeekNo = lintPayTW
					lclsTaxWeekPeriod.MonthNo = lintPayTM
					lclsTaxWeekPeriod.Amount = .Fields("dblSharedPL").Value

				Else

					mcolWeeklyShPLRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyShPLRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblSharedPL").Value

				End If

			End If


			'*****************************************
			'insert totals (Recoverable plus Compensatable)
			'****************************************

			If lblnNewDate Then

				' The total sums four fields and leaves out dblSSP. For example, OSPP 10, SAP 0,
				' SMP 150 and SharedPL 5 give a new week's Amount of 165.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				lclsTaxWeekPeriod = mcolWeeklySMPSAPSPPRe.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblOSPP").Value + .Fields("dblSAP").Value + .Fields("dblSMP").Value + .Fields("dblSharedPL").Value

			Else

				' This has the same independent existence check as the per-type sections, applied
				' to the totals collection.
				If mcolWeeklySMPSAPSPPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then

					Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
					lclsTaxWeekPeriod = New clsTaxWeekPeriod
					lclsTaxWeekPeriod = mcolWeeklySMPSAPSPPRe.Add(lstrTaxWeekID)
					lclsTaxWeekPeriod.WeekNo = lintPayTW
					lclsTaxWeekPeriod.MonthNo = lintPayTM
					lclsTaxWeekPeriod.Amount = .Fields("dblOSPP").Value + .Fields("dblSAP").Value + .Fields("dblSMP").Value + .Fields("dblSharedPL").Value

				Else

					' All four fields are added in one expression, so an existing Amount of 165
					' plus a row summing to 20 becomes 185.
					mcolWeeklySMPSAPSPPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklySMPSAPSPPRe.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblOSPP").Value + .Fields("dblSAP").Value + .Fields("dblSMP").Value + .Fields("dblSharedPL").Value

				End If

			End If

			'*****************************************
			'insert totals (Recoverable plus Compensatable) for the companies report
			'****************************************

			If lblnNewDate Then

				' The companies-report totals take exactly the same four-field sum. Both totals
				' collections therefore receive equal amounts from every row.
				Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
				lclsTaxWeekPeriod = New clsTaxWeekPeriod
				lclsTaxWeekPeriod = mcolWeeklySMPSAPSPPCo.Add(lstrTaxWeekID)
				lclsTaxWeekPeriod.WeekNo = lintPayTW
				lclsTaxWeekPeriod.MonthNo = lintPayTM
				lclsTaxWeekPeriod.Amount = .Fields("dblOSPP").Value + .Fields("dblSAP").Value + .Fields("dblSMP").Value + .Fields("dblSharedPL").Value

			Else

				If mcolWeeklySMPSAPSPPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then

					Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintPayTW, lintPayTM, lstrTaxWeekID)
					lclsTaxWeekPeriod = New clsTaxWeekPeriod
					lclsTaxWeekPeriod = mcolWeeklySMPSAPSPPCo.Add(lstrTaxWeekID)
					lclsTaxWeekPeriod.WeekNo = lintPayTW
					lclsTaxWeekPeriod.MonthNo = lintPayTM
					lclsTaxWeekPeriod.Amount = .Fields("dblOSPP").Value + .Fields("dblSAP").Value + .Fields("dblSMP").Value + .Fields("dblSharedPL").Value

				Else

					' This update is the last step for the row, so once it completes every
					' collection touched by this call reflects the row.
					mcolWeeklySMPSAPSPPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklySMPSAPSPPCo.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblOSPP").Value + .Fields("dblSAP").Value + .Fields("dblSMP").Value + .Fields("dblSharedPL").Value

				End If

			End If

		End With

' Reached only by falling out of the With block; the error path re-raises and never arrives here.
PROC_EXIT:

		' This is always False on this path.
		PopulateWeeklyStatPay = lblnError

		Exit Function

PROC_ERR:

		' Errors raised inside this assembly are relabelled with the module and procedure name.
		' Errors from other components, such as ADO, keep their own source.
		If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "modReports.PopulateWeeklyStatPay"
		' Re-raising passes the number, source and description to the caller. Amounts already
		' added by earlier sections for this row stay in their collections.
		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

End Module
