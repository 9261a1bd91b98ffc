' Copies every row of an ADO recordset into a new clsTempP14P60NIs collection, one clsTempP14P60NI
' item per row, and hands that collection back through the ByRef rcol argument. Each column is
' read by name, and a Null column becomes a fixed default instead of its value: -1 for lng fields,
' False for the bln field, an empty string for str fields and 0 for dbl fields. The Boolean result
' is True only when the recordset held at least one row; on an empty recordset rcol still receives
' an empty collection. ADO error 3265 (item not found, as for a missing column name) is skipped,
' while any other error is re-raised to the caller with this method's name as its source.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

#Region "TempP14P60NI w/ NI"

	''' <summary>
	''' Private helper of clsQTACBL. rst is read forward from its first row and is left positioned
	''' at EOF afterwards, so a caller that reuses the recordset must move it back itself. rcol is
	''' overwritten only on the normal exit path; if any error other than 3265 is raised, the
	''' caller's previous rcol reference is left as it was.
	''' </summary>
	Private Function CopyRstToCollForTempP14P60NI(ByRef rst As ADODB.Recordset, ByRef rcol As clsTempP14P60NIs) As Boolean

		' The handler covers the whole body, including every field read inside the loop, so one
		' missing column does not abort its row or the rest of the copy.
		On Error GoTo ErrorHandler

		Dim col As clsTempP14P60NIs
		' Stays False unless the loop branch is reached, which gives the result for an empty
		' recordset.
		Dim boolResults As Boolean = False

		' The collection is built locally and only handed to rcol at the end, so a failure partway
		' through never leaves the caller holding a half-filled collection.
		col = New VELRERIX.clsTempP14P60NIs

		Dim obj As clsTempP14P60NI

		obj = New clsTempP14P60NI

		With rst

			' An empty recordset has BOF and EOF both True, so this test sends it straight to the
			' False branch without calling MoveFirst. For a non-empty recordset, MoveFirst makes
			' the copy start at the first row whatever the current position was.
			If Not .BOF Then

				.MoveFirst()

				Do While Not .EOF

					' The item returned by Add is filled in place and never added again, so its
					' values reach the caller only through this returned reference. A recordset
					' with three rows, for example, yields three items in row order.
					obj = col.Add("")

					' With Option Strict Off, each field's Value (an Object) converts implicitly
					' to the property's type. Assigning DBNull to a numeric or String property
					' would raise a cast error, hence the IsDBNull test first. Key fields fall
					' back to -1, so a Null lngFKCompany gives FKCompany = -1.
					If IsDBNull(.Fields("lngPKTempP14P60NI").Value) Then obj.PKTempP14P60NI = -1 Else obj.PKTempP14P60NI = .Fields("lngPKTempP14P60NI").Value
					If IsDBNull(.Fields("lngFKEmployee").Value) Then obj.FKEmployee = -1 Else obj.FKEmployee = .Fields("lngFKEmployee").Value
					If IsDBNull(.Fields("lngFKCompany").Value) Then obj.FKCompany = -1 Else obj.FKCompany = .Fields("lngFKCompany").Value
					If IsDBNull(.Fields("lngFKUser").Value) Then obj.FKUser = -1 Else obj.FKUser = .Fields("lngFKUser").Value
					' A Null mode flag reads as False.
					If IsDBNull(.Fields("blnQPayMode").Value) Then obj.QPayMode = False Else obj.QPayMode = .Fields("blnQPayMode").Value
					' First of four parallel blocks (suffixes 1 to 4) with the same column set: a
					' code string, ten dbl sums, two SCONCOMP strings and one lng selection. For
					' the sums, a Null and a stored 0 both end up as 0, so later code cannot tell
					' them apart.
					If IsDBNull(.Fields("strNICode1").Value) Then obj.NICode1 = "" Else obj.NICode1 = .Fields("strNICode1").Value
					If IsDBNull(.Fields("dblSumOfdblUP2LELEarn1").Value) Then obj.SumOfdblUP2LELEarn1 = 0 Else obj.SumOfdblUP2LELEarn1 = .Fields("dblSumOfdblUP2LELEarn1").Value
					If IsDBNull(.Fields("dblSumOfdblLEL2ETEarn1").Value) Then obj.SumOfdblLEL2ETEarn1 = 0 Else obj.SumOfdblLEL2ETEarn1 = .Fields("dblSumOfdblLEL2ETEarn1").Value
					If IsDBNull(.Fields("dblSumOfdblET2UAPEarn1").Value) Then obj.SumOfdblET2UAPEarn1 = 0 Else obj.SumOfdblET2UAPEarn1 = .Fields("dblSumOfdblET2UAPEarn1").Value
					If IsDBNull(.Fields("dblSumOfdblUAP2UELEarn1").Value) Then obj.SumOfdblUAP2UELEarn1 = 0 Else obj.SumOfdblUAP2UELEarn1 = .Fields("dblSumOfdblUAP2UELEarn1").Value
					If IsDBNull(.Fields("dblSumOfdblNIEE1").Value) Then obj.SumOfdblNIEE1 = 0 Else obj.SumOfdblNIEE1 = .Fields("dblSumOfdblNIEE1").Value
					If IsDBNull(.Fields("dblSumOfdblNIER1").Value) Then obj.SumOfdblNIER1 = 0 Else obj.SumOfdblNIER1 = .Fields("dblSumOfdblNIER1").Value
					If IsDBNull(.Fields("dblSumOfdblNIEeRebate1").Value) Then obj.SumOfdblNIEeRebate1 = 0 Else obj.SumOfdblNIEeRebate1 = .Fields("dblSumOfdblNIEeRebate1").Value
					If IsDBNull(.Fields("dblSumOfdblNIErRebate1").Value) Then obj.SumOfdblNIErRebate1 = 0 Else obj.SumOfdblNIErRebate1 = .Fields("dblSumOfdblNIErRebate1").Value
					If IsDBNull(.Fields("dblSumOfdblNIEeRefund1").Value) Then obj.SumOfdblNIEeRefund1 = 0 Else obj.SumOfdblNIEeRefund1 = .Fields("dblSumOfdblNIEeRefund1").Value
					If IsDBNull(.Fields("dblSumOfdblNIErRefund1").Value) Then obj.SumOfdblNIErRefund1 = 0 Else obj.SumOfdblNIErRefund1 = .Fields("dblSumOfdblNIErRefund1").Value
					If IsDBNull(.Fields("strSCONCOMP1").Value) Then obj.SCONCOMP1 = "" Else obj.SCONCOMP1 = .Fields("strSCONCOMP1").Value
					If IsDBNull(.Fields("strSCONCOMPSuffix1").Value) Then obj.SCONCOMPSuffix1 = "" Else obj.SCONCOMPSuffix1 = .Fields("strSCONCOMPSuffix1").Value
					' Selection uses -1 on Null, matching the key fields rather than the 0 used
					' for the sums.
					If IsDBNull(.Fields("lngECONSCONSelection1").Value) Then obj.ECONSCONSelection1 = -1 Else obj.ECONSCONSelection1 = .Fields("lngECONSCONSelection1").Value

					' Same mapping as set 1, with suffix 2. A column renamed in only one set must
					' be changed here and in the matching line of each other set.
					If IsDBNull(.Fields("strNICode2").Value) Then obj.NICode2 = "" Else obj.NICode2 = .Fields("strNICode2").Value
					If IsDBNull(.Fields("dblSumOfdblUP2LELEarn2").Value) Then obj.SumOfdblUP2LELEarn2 = 0 Else obj.SumOfdblUP2LELEarn2 = .Fields("dblSumOfdblUP2LELEarn2").Value
					If IsDBNull(.Fields("dblSumOfdblLEL2ETEarn2").Value) Then obj.SumOfdblLEL2ETEarn2 = 0 Else obj.SumOfdblLEL2ETEarn2 = .Fields("dblSumOfdblLEL2ETEarn2").Value
					If IsDBNull(.Fields("dblSumOfdblET2UAPEarn2").Value) Then obj.SumOfdblET2UAPEarn2 = 0 Else obj.SumOfdblET2UAPEarn2 = .Fields("dblSumOfdblET2UAPEarn2").Value
					If IsDBNull(.Fields("dblSumOfdblUAP2UELEarn2").Value) Then obj.SumOfdblUAP2UELEarn2 = 0 Else obj.SumOfdblUAP2UELEarn2 = .Fields("dblSumOfdblUAP2UELEarn2").Value
					If IsDBNull(.Fields("dblSumOfdblNIEE2").Value) Then obj.SumOfdblNIEE2 = 0 Else obj.SumOfdblNIEE2 = .Fields("dblSumOfdblNIEE2").Value
					If IsDBNull(.Fields("dblSumOfdblNIER2").Value) Then obj.SumOfdblNIER2 = 0 Else obj.SumOfdblNIER2 = .Fields("dblSumOfdblNIER2").Value
					If IsDBNull(.Fields("dblSumOfdblNIEeRebate2").Value) Then obj.SumOfdblNIEeRebate2 = 0 Else obj.SumOfdblNIEeRebate2 = .Fields("dblSumOfdblNIEeRebate2").Value
					If IsDBNull(.Fields("dblSumOfdblNIErRebate2").Value) Then obj.SumOfdblNIErRebate2 = 0 Else obj.SumOfdblNIErRebate2 = .Fields("dblSumOfdblNIErRebate2").Value
					If IsDBNull(.Fields("dblSumOfdblNIEeRefund2").Value) Then obj.SumOfdblNIEeRefund2 = 0 Else obj.SumOfdblNIEeRefund2 = .Fields("dblSumOfdblNIEeRefund2").Value
					If IsDBNull(.Fields("dblSumOfdblNIErRefund2").Value) Then obj.SumOfdblNIErRefund2 = 0 Else obj.SumOfdblNIErRefund2 = .Fields("dblSumOfdblNIErRefund2").Value
					If IsDBNull(.Fields("strSCONCOMP2").Value) Then obj.SCONCOMP2 = "" Else obj.SCONCOMP2 = .Fields("strSCONCOMP2").Value
					If IsDBNull(.Fields("strSCONCOMPSuffix2").Value) Then obj.SCONCOMPSuffix2 = "" Else obj.SCONCOMPSuffix2 = .Fields("strSCONCOMPSuffix2").Value
					If IsDBNull(.Fields("lngECONSCONSelection2").Value) Then obj.ECONSCONSelection2 = -1 Else obj.ECONSCONSelection2 = .Fields("lngECONSCONSelection2").Value

					' Set 3, with the identical pattern and defaults.
					If IsDBNull(.Fields("strNICode3").Value) Then obj.NICode3 = "" Else obj.NICode3 = .Fields("strNICode3").Value
					If IsDBNull(.Fields("dblSumOfdblUP2LELEarn3").Value) Then obj.SumOfdblUP2LELEarn3 = 0 Else obj.SumOfdblUP2LELEarn3 = .Fields("dblSumOfdblUP2LELEarn3").Value
					If IsDBNull(.Fields("dblSumOfdblLEL2ETEarn3").Value) Then obj.SumOfdblLEL2ETEarn3 = 0 Else obj.SumOfdblLEL2ETEarn3 = .Fields("dblSumOfdblLEL2ETEarn3").Value
					If IsDBNull(.Fields("dblSumOfdblET2UAPEarn3").Value) Then obj.SumOfdblET2UAPEarn3 = 0 Else obj.SumOfdblET2UAPEarn3 = .Fields("dblSumOfdblET2UAPEarn3").Value
					If IsDBNull(.Fields("dblSumOfdblUAP2UELEarn3").Value) Then obj.SumOfdblUAP2UELEarn3 = 0 Else obj.SumOfdblUAP2UELEarn3 = .Fields("dblSumOfdblUAP2UELEarn3").Value
					If IsDBNull(.Fields("dblSumOfdblNIEE3").Value) Then obj.SumOfdblNIEE3 = 0 Else obj.SumOfdblNIEE3 = .Fields("dblSumOfdblNIEE3").Value
					If IsDBNull(.Fields("dblSumOfdblNIER3").Value) Then obj.SumOfdblNIER3 = 0 Else obj.SumOfdblNIER3 = .Fields("dblSumOfdblNIER3").Value
					If IsDBNull(.Fields("dblSumOfdblNIEeRebate3").Value) Then obj.SumOfdblNIEeRebate3 = 0 Else obj.SumOfdblNIEeRebate3 = .Fields("dblSumOfdblNIEeRebate3").Value
					If IsDBNull(.Fields("dblSumOfdblNIErRebate3").Value) Then obj.SumOfdblNIErRebate3 = 0 Else obj.SumOfdblNIErRebate3 = .Fields("dblSumOfdblNIErRebate3").Value
					If IsDBNull(.Fields("dblSumOfdblNIEeRefund3").Value) Then obj.SumOfdblNIEeRefund3 = 0 Else obj.SumOfdblNIEeRefund3 = .Fields("dblSumOfdblNIEeRefund3").Value
					If IsDBNull(.Fields("dblSumOfdblNIErRefund3").Value) Then obj.SumOfdblNIErRefund3 = 0 Else obj.SumOfdblNIErRefund3 = .Fields("dblSumOfdblNIErRefund3").Value
					If IsDBNull(.Fields("strSCONCOMP3").Value) Then obj.SCONCOMP3 = "" Else obj.SCONCOMP3 = .Fields("strSCONCOMP3").Value
					If IsDBNull(.Fields("strSCONCOMPSuffix3").Value) Then obj.SCONCOMPSuffix3 = "" Else obj.SCONCOMPSuffix3 = .Fields("strSCONCOMPSuffix3").Value
					If IsDBNull(.Fields("lngECONSCONSelection3").Value) Then obj.ECONSCONSelection3 = -1 Else obj.ECONSCONSelection3 = .Fields("lngECONSCONSelection3").Value

					' Set 4, the last block laid out by set; the fields after it are ordered by
					' column kind instead.
					If IsDBNull(.Fields("strNICode4").Value) Then obj.NICode4 = "" Else obj.NICode4 = .Fields("strNICode4").Value
					If IsDBNull(.Fields("dblSumOfdblUP2LELEarn4").Value) Then obj.SumOfdblUP2LELEarn4 = 0 Else obj.SumOfdblUP2LELEarn4 = .Fields("dblSumOfdblUP2LELEarn4").Value
					If IsDBNull(.Fields("dblSumOfdblLEL2ETEarn4").Value) Then obj.SumOfdblLEL2ETEarn4 = 0 Else obj.SumOfdblLEL2ETEarn4 = .Fields("dblSumOfdblLEL2ETEarn4").Value
					If IsDBNull(.Fields("dblSumOfdblET2UAPEarn4").Value) Then obj.SumOfdblET2UAPEarn4 = 0 Else obj.SumOfdblET2UAPEarn4 = .Fields("dblSumOfdblET2UAPEarn4").Value
					If IsDBNull(.Fields("dblSumOfdblUAP2UELEarn4").Value) Then obj.SumOfdblUAP2UELEarn4 = 0 Else obj.SumOfdblUAP2UELEarn4 = .Fields("dblSumOfdblUAP2UELEarn4").Value
					If IsDBNull(.Fields("dblSumOfdblNIEE4").Value) Then obj.SumOfdblNIEE4 = 0 Else obj.SumOfdblNIEE4 = .Fields("dblSumOfdblNIEE4").Value
					If IsDBNull(.Fields("dblSumOfdblNIER4").Value) Then obj.SumOfdblNIER4 = 0 Else obj.SumOfdblNIER4 = .Fields("dblSumOfdblNIER4").Value
					If IsDBNull(.Fields("dblSumOfdblNIEeRebate4").Value) Then obj.SumOfdblNIEeRebate4 = 0 Else obj.SumOfdblNIEeRebate4 = .Fields("dblSumOfdblNIEeRebate4").Value
					If IsDBNull(.Fields("dblSumOfdblNIErRebate4").Value) Then obj.SumOfdblNIErRebate4 = 0 Else obj.SumOfdblNIErRebate4 = .Fields("dblSumOfdblNIErRebate4").Value
					If IsDBNull(.Fields("dblSumOfdblNIEeRefund4").Value) Then obj.SumOfdblNIEeRefund4 = 0 Else obj.SumOfdblNIEeRefund4 = .Fields("dblSumOfdblNIEeRefund4").Value
					If IsDBNull(.Fields("dblSumOfdblNIErRefund4").Value) Then obj.SumOfdblNIErRefund4 = 0 Else obj.SumOfdblNIErRefund4 = .Fields("dblSumOfdblNIErRefund4").Value
					If IsDBNull(.Fields("strSCONCOMP4").Value) Then obj.SCONCOMP4 = "" Else obj.SCONCOMP4 = .Fields("strSCONCOMP4").Value
					If IsDBNull(.Fields("strSCONCOMPSuffix4").Value) Then obj.SCONCOMPSuffix4 = "" Else obj.SCONCOMPSuffix4 = .Fields("strSCONCOMPSuffix4").Value
					If IsDBNull(.Fields("lngECONSCONSelection4").Value) Then obj.ECONSCONSelection4 = -1 Else obj.ECONSCONSelection4 = .Fields("lngECONSCONSelection4").Value

					' These twelve fields step through sets 1 to 4 in threes (LELtoSecT,
					' SecTtoPriT, PriTtoUAP). The next twelve use the other order (LELtoPriT,
					' PriTtoSecT, SecTtoUAP). Every one of them defaults to 0 on Null.
					If IsDBNull(.Fields("dblLELtoSecTearn1").Value) Then obj.LELtoSecTearn1 = 0 Else obj.LELtoSecTearn1 = .Fields("dblLELtoSecTearn1").Value
					If IsDBNull(.Fields("dblSecTtoPriTEarn1").Value) Then obj.SecTtoPriTEarn1 = 0 Else obj.SecTtoPriTEarn1 = .Fields("dblSecTtoPriTEarn1").Value
					If IsDBNull(.Fields("dblPriTtoUAPEarn1").Value) Then obj.PriTtoUAPEarn1 = 0 Else obj.PriTtoUAPEarn1 = .Fields("dblPriTtoUAPEarn1").Value
					If IsDBNull(.Fields("dblLELtoSecTearn2").Value) Then obj.LELtoSecTearn2 = 0 Else obj.LELtoSecTearn2 = .Fields("dblLELtoSecTearn2").Value
					If IsDBNull(.Fields("dblSecTtoPriTEarn2").Value) Then obj.SecTtoPriTEarn2 = 0 Else obj.SecTtoPriTEarn2 = .Fields("dblSecTtoPriTEarn2").Value
					If IsDBNull(.Fields("dblPriTtoUAPEarn2").Value) Then obj.PriTtoUAPEarn2 = 0 Else obj.PriTtoUAPEarn2 = .Fields("dblPriTtoUAPEarn2").Value
					If IsDBNull(.Fields("dblLELtoSecTearn3").Value) Then obj.LELtoSecTearn3 = 0 Else obj.LELtoSecTearn3 = .Fields("dblLELtoSecTearn3").Value
					If IsDBNull(.Fields("dblSecTtoPriTEarn3").Value) Then obj.SecTtoPriTEarn3 = 0 Else obj.SecTtoPriTEarn3 = .Fields("dblSecTtoPriTEarn3").Value
					If IsDBNull(.Fields("dblPriTtoUAPEarn3").Value) Then obj.PriTtoUAPEarn3 = 0 Else obj.PriTtoUAPEarn3 = .Fields("dblPriTtoUAPEarn3").Value
					If IsDBNull(.Fields("dblLELtoSecTearn4").Value) Then obj.LELtoSecTearn4 = 0 Else obj.LELtoSecTearn4 = .Fields("dblLELtoSecTearn4").Value
					If IsDBNull(.Fields("dblSecTtoPriTEarn4").Value) Then obj.SecTtoPriTEarn4 = 0 Else obj.SecTtoPriTEarn4 = .Fields("dblSecTtoPriTEarn4").Value
					If IsDBNull(.Fields("dblPriTtoUAPEarn4").Value) Then obj.PriTtoUAPEarn4 = 0 Else obj.PriTtoUAPEarn4 = .Fields("dblPriTtoUAPEarn4").Value
					If IsDBNull(.Fields("dblLELtoPriTearn1").Value) Then obj.LELtoPriTearn1 = 0 Else obj.LELtoPriTearn1 = .Fields("dblLELtoPriTearn1").Value
					If IsDBNull(.Fields("dblPriTtoSecTEarn1").Value) Then obj.PriTtoSecTEarn1 = 0 Else obj.PriTtoSecTEarn1 = .Fields("dblPriTtoSecTEarn1").Value
					If IsDBNull(.Fields("dblSecTtoUAPEarn1").Value) Then obj.SecTtoUAPEarn1 = 0 Else obj.SecTtoUAPEarn1 = .Fields("dblSecTtoUAPEarn1").Value
					If IsDBNull(.Fields("dblLELtoPriTearn2").Value) Then obj.LELtoPriTearn2 = 0 Else obj.LELtoPriTearn2 = .Fields("dblLELtoPriTearn2").Value
					If IsDBNull(.Fields("dblPriTtoSecTEarn2").Value) Then obj.PriTtoSecTEarn2 = 0 Else obj.PriTtoSecTEarn2 = .Fields("dblPriTtoSecTEarn2").Value
					If IsDBNull(.Fields("dblSecTtoUAPEarn2").Value) Then obj.SecTtoUAPEarn2 = 0 Else obj.SecTtoUAPEarn2 = .Fields("dblSecTtoUAPEarn2").Value
					If IsDBNull(.Fields("dblLELtoPriTearn3").Value) Then obj.LELtoPriTearn3 = 0 Else obj.LELtoPriTearn3 = .Fields("dblLELtoPriTearn3").Value
					If IsDBNull(.Fields("dblPriTtoSecTEarn3").Value) Then obj.PriTtoSecTEarn3 = 0 Else obj.PriTtoSecTEarn3 = .Fields("dblPriTtoSecTEarn3").Value
					If IsDBNull(.Fields("dblSecTtoUAPEarn3").Value) Then obj.SecTtoUAPEarn3 = 0 Else obj.SecTtoUAPEarn3 = .Fields("dblSecTtoUAPEarn3").Value
					If IsDBNull(.Fields("dblLELtoPriTearn4").Value) Then obj.LELtoPriTearn4 = 0 Else obj.LELtoPriTearn4 = .Fields("dblLELtoPriTearn4").Value
					If IsDBNull(.Fields("dblPriTtoSecTEarn4").Value) Then obj.PriTtoSecTEarn4 = 0 Else obj.PriTtoSecTEarn4 = .Fields("dblPriTtoSecTEarn4").Value
					If IsDBNull(.Fields("dblSecTtoUAPEarn4").Value) Then obj.SecTtoUAPEarn4 = 0 Else obj.SecTtoUAPEarn4 = .Fields("dblSecTtoUAPEarn4").Value
					' One SecT2UEL value per set, also 0 on Null.
					If IsDBNull(.Fields("dblSecT2UEL1").Value) Then obj.SecT2UEL1 = 0 Else obj.SecT2UEL1 = .Fields("dblSecT2UEL1").Value
					If IsDBNull(.Fields("dblSecT2UEL2").Value) Then obj.SecT2UEL2 = 0 Else obj.SecT2UEL2 = .Fields("dblSecT2UEL2").Value
					If IsDBNull(.Fields("dblSecT2UEL3").Value) Then obj.SecT2UEL3 = 0 Else obj.SecT2UEL3 = .Fields("dblSecT2UEL3").Value
					If IsDBNull(.Fields("dblSecT2UEL4").Value) Then obj.SecT2UEL4 = 0 Else obj.SecT2UEL4 = .Fields("dblSecT2UEL4").Value

					' Without this MoveNext the Do While would never reach EOF and would keep
					' adding items for the same row.
					.MoveNext()

				Loop

				obj = Nothing
				' True here means at least one row was copied, not that every column was present,
				' since missing columns are skipped by the handler.
				boolResults = True

			Else

				' Empty recordset: rcol still receives the new empty collection below, so the
				' return value, not a Nothing test on rcol, is what reveals that no rows were
				' found.
				boolResults = False

			End If

		End With 'rst

		' Runs on both branches, so the caller always gets a fresh collection on normal
		' completion.
		rcol = col

		obj = Nothing
		' Clears only the local variable; rcol keeps its own reference to the same collection.
		col = Nothing

		CopyRstToCollForTempP14P60NI = boolResults

		' Keeps normal completion from falling into the handler below.
		Exit Function
ErrorHandler:

		With Err()

			' 3265 is ADO's item-not-found error, raised when a named column is absent from
			' rst.Fields. Resume Next continues after the failing statement, so that property is
			' not set from the row and the copy goes on.
			If Err().Number = 3265 Then
				Resume Next
			End If

			' Errors whose source is this application's own title are relabelled with the method
			' name, compared case-insensitively. Errors from ADO or other components keep their
			' own source.
			If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.CopyRstToCollForTempP14P60NI"

			' Re-raising passes the original number and description on, so the caller sees the
			' failure as an error rather than a False result, and rcol is not assigned.
			.Raise(Err.Number, .Source, Err.Description)

		End With

	End Function

#End Region


End Class
