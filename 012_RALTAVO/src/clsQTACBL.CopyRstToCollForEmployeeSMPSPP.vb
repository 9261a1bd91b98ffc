' Three private functions copy the rows of an ADODB recordset into a new typed collection, one
' item per row. Each function replaces null fields with fixed defaults: -1 for long values, 0 for
' doubles, False for booleans and #1/1/1800# for dates. Each one rewinds the recordset and walks
' it to EOF. It returns True when BOF was False at entry, otherwise False, and hands back the
' collection through rcol in both cases. Error number 3265 resumes at the following statement so
' the copy keeps going. Any other error is re-raised to the caller, with its source renamed to the
' function when it matched the application title.
Option Strict Off
Option Explicit On

Imports ADODB
Imports QTAC1617DAEOY
Partial Public Class clsQTACBL

	''' <summary>
	''' Fills rcol with one clsEmployeeSMP per row of rst; rst is left positioned at EOF when rows
	''' were read.
	''' </summary>
	Private Function CopyRstToCollForEmployeeSMP(ByRef rst As ADODB.Recordset, ByRef rcol As clsEmployeeSMPs) As Boolean

		On Error GoTo ErrHandler

		Dim lCol As clsEmployeeSMPs
		Dim lItem As clsEmployeeSMP

		lCol = New clsEmployeeSMPs
		lItem = New clsEmployeeSMP
		With rst
			' When BOF is True at entry no row is read, the result is False, and rcol still
			' receives the new, empty lCol.
			If .BOF = False Then
				' Rewinds first, so rows the caller has already moved past are still copied.
				.MoveFirst()
				Do While Not .EOF
					' Each row gets a fresh item added to lCol before its fields are filled, so
					' the collection order follows the recordset order.
					lItem = lCol.Add("")
					If IsDbNull(rst.Fields("lngPKEmployeeSMP").Value) Then
						' A null key becomes -1, so callers can tell a missing key apart from a
						' real one only if real keys are never -1.
						lItem.PKEmployeeSMP = -1
					Else
						lItem.PKEmployeeSMP = rst.Fields("lngPKEmployeeSMP").Value
					End If
					If IsDbNull(rst.Fields("lngFKEmployee").Value) Then
						lItem.FKEmployee = -1
					Else
						lItem.FKEmployee = rst.Fields("lngFKEmployee").Value
					End If
					If IsDbNull(rst.Fields("dtmExpectedDate").Value) Then
						' Null dates become #1/1/1800#. For example, a row with a null
						' dtmActualDate and a true blnStillBirth gives ActualDate = 1/1/1800 and
						' StillBirth = True.
						lItem.ExpectedDate = #1/1/1800#
					Else
						lItem.ExpectedDate = rst.Fields("dtmExpectedDate").Value
					End If
					If IsDbNull(rst.Fields("dtmActualDate").Value) Then
						lItem.ActualDate = #1/1/1800#
					Else
						lItem.ActualDate = rst.Fields("dtmActualDate").Value
					End If
					If IsDbNull(rst.Fields("blnStillBirth").Value) Then
						lItem.StillBirth = False
					Else
						lItem.StillBirth = rst.Fields("blnStillBirth").Value
					End If
					If IsDbNull(rst.Fields("dtmPRIstart").Value) Then
						lItem.PRIstart = #1/1/1800#
					Else
						lItem.PRIstart = rst.Fields("dtmPRIstart").Value
					End If
					If IsDbNull(rst.Fields("dtmNotifiedLeaveStart").Value) Then
						lItem.NotifiedLeaveStart = #1/1/1800#
					Else
						lItem.NotifiedLeaveStart = rst.Fields("dtmNotifiedLeaveStart").Value
					End If
					If IsDbNull(rst.Fields("dtmSMPStop").Value) Then
						lItem.SMPStop = #1/1/1800#
					Else
						lItem.SMPStop = rst.Fields("dtmSMPStop").Value
					End If
					If IsDbNull(rst.Fields("dblMAPaid").Value) Then
						' A null amount becomes 0, so afterwards a null and a stored zero look the
						' same.
						lItem.MAPaid = 0
					Else
						lItem.MAPaid = rst.Fields("dblMAPaid").Value
					End If
					If IsDbNull(rst.Fields("lngBasicAdjustment").Value) Then
						lItem.BasicAdjustment = -1
					Else
						lItem.BasicAdjustment = rst.Fields("lngBasicAdjustment").Value
					End If
					If IsDbNull(rst.Fields("dblAverageWeeklyEarnings").Value) Then
						lItem.AverageWeeklyEarnings = 0
					Else
						lItem.AverageWeeklyEarnings = rst.Fields("dblAverageWeeklyEarnings").Value
					End If
					If IsDbNull(rst.Fields("blnMATB1Provided").Value) Then
						lItem.MATB1Provided = False
					Else
						lItem.MATB1Provided = rst.Fields("blnMATB1Provided").Value
					End If
					If IsDbNull(rst.Fields("dblLEL").Value) Then
						lItem.LEL = 0
					Else
						lItem.LEL = rst.Fields("dblLEL").Value
					End If
					If IsDbNull(rst.Fields("lngLatestWeekNo").Value) Then
						lItem.LatestWeekNo = -1
					Else
						lItem.LatestWeekNo = rst.Fields("lngLatestWeekNo").Value
					End If
					If IsDbNull(rst.Fields("dtmNotifiedLeaveEnd").Value) Then
						lItem.NotifiedLeaveEnd = #1/1/1800#
					Else
						lItem.NotifiedLeaveEnd = rst.Fields("dtmNotifiedLeaveEnd").Value
					End If
					' MoveNext must stay the last step in the loop; without it EOF is never
					' reached and the loop repeats the same row.
					.MoveNext()
				Loop 
				lItem = Nothing

				CopyRstToCollForEmployeeSMP = True
			Else
				' No records returned!
				CopyRstToCollForEmployeeSMP = False
			End If
		End With
		' The assignment sits after the With block so the empty case also hands back a collection
		' rather than leaving rcol untouched.
		rcol = lCol
		lItem = Nothing
		' Only the local reference is cleared; rcol still holds the collection.
		lCol = Nothing

		Exit Function

ErrHandler: 
		With Err
			' Error number 3265 is not raised; execution continues at the statement after the one
			' that failed, and the loop carries on.
			If Err.Number = 3265 Then
				Resume Next
			End If
			' The source is replaced only when it equals the application title, compared without
			' regard to case; other sources pass through unchanged.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				'if the err came from this project/library
				.Source = "clsQTACBL.CopyRstToCollForEmployeeSMP"
			End If
			' Re-raising with the same number and description passes the failure to the caller,
			' which receives no result in rcol.
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Same pattern as the SMP copy. The fields it reads differ: blnAdoption, dtmMatchNotified,
	''' dtmSPPStop and blnSC3Provided are read, while PRIstart, MAPaid, MATB1Provided and
	''' LatestWeekNo are not.
	''' </summary>
	Private Function CopyRstToCollForEmployeeSPP(ByRef rst As ADODB.Recordset, ByRef rcol As clsEmployeeSPPs) As Boolean

		On Error GoTo ErrHandler

		Dim lCol As clsEmployeeSPPs
		Dim lItem As clsEmployeeSPP

		lCol = New clsEmployeeSPPs
		lItem = New clsEmployeeSPP
		With rst
			' An empty recordset gives False and an empty collection in rcol.
			If .BOF = False Then
				.MoveFirst()
				Do While Not .EOF
					' One new item per row, filled field by field with the same null defaults as
					' the SMP copy.
					lItem = lCol.Add("")
					If IsDbNull(rst.Fields("lngPKEmployeeSPP").Value) Then
						lItem.PKEmployeeSPP = -1
					Else
						lItem.PKEmployeeSPP = rst.Fields("lngPKEmployeeSPP").Value
					End If
					If IsDbNull(rst.Fields("lngFKEmployee").Value) Then
						lItem.FKEmployee = -1
					Else
						lItem.FKEmployee = rst.Fields("lngFKEmployee").Value
					End If
					If IsDbNull(rst.Fields("blnAdoption").Value) Then
						lItem.Adoption = False
					Else
						lItem.Adoption = rst.Fields("blnAdoption").Value
					End If
					If IsDbNull(rst.Fields("dtmMatchNotified").Value) Then
						lItem.MatchNotified = #1/1/1800#
					Else
						lItem.MatchNotified = rst.Fields("dtmMatchNotified").Value
					End If
					If IsDbNull(rst.Fields("dtmExpectedDate").Value) Then
						lItem.ExpectedDate = #1/1/1800#
					Else
						lItem.ExpectedDate = rst.Fields("dtmExpectedDate").Value
					End If
					If IsDbNull(rst.Fields("dtmActualDate").Value) Then
						lItem.ActualDate = #1/1/1800#
					Else
						lItem.ActualDate = rst.Fields("dtmActualDate").Value
					End If
					If IsDbNull(rst.Fields("blnStillBirth").Value) Then
						lItem.StillBirth = False
					Else
						lItem.StillBirth = rst.Fields("blnStillBirth").Value
					End If
					If IsDbNull(rst.Fields("dtmNotifiedLeaveStart").Value) Then
						lItem.NotifiedLeaveStart = #1/1/1800#
					Else
						lItem.NotifiedLeaveStart = rst.Fields("dtmNotifiedLeaveStart").Value
					End If
					If IsDbNull(rst.Fields("dtmSPPStop").Value) Then
						lItem.SPPStop = #1/1/1800#
					Else
						lItem.SPPStop = rst.Fields("dtmSPPStop").Value
					End If
					If IsDbNull(rst.Fields("lngBasicAdjustment").Value) Then
						lItem.BasicAdjustment = -1
					Else
						lItem.BasicAdjustment = rst.Fields("lngBasicAdjustment").Value
					End If
					If IsDbNull(rst.Fields("dblAverageWeeklyEarnings").Value) Then
						lItem.AverageWeeklyEarnings = 0
					Else
						lItem.AverageWeeklyEarnings = rst.Fields("dblAverageWeeklyEarnings").Value
					End If
					If IsDbNull(rst.Fields("blnSC3Provided").Value) Then
						lItem.SC3Provided = False
					Else
						lItem.SC3Provided = rst.Fields("blnSC3Provided").Value
					End If
					If IsDbNull(rst.Fields("dblLEL").Value) Then
						lItem.LEL = 0
					Else
						lItem.LEL = rst.Fields("dblLEL").Value
					End If
					If IsDbNull(rst.Fields("dtmNotifiedLeaveEnd").Value) Then
						lItem.NotifiedLeaveEnd = #1/1/1800#
					Else
						lItem.NotifiedLeaveEnd = rst.Fields("dtmNotifiedLeaveEnd").Value
					End If
					' Advancing here keeps the loop moving toward EOF.
					.MoveNext()
				Loop 
				lItem = Nothing

				CopyRstToCollForEmployeeSPP = True
			Else
				' No records returned!
				CopyRstToCollForEmployeeSPP = False
			End If
		End With
		' rcol is set whether or not any rows were read.
		rcol = lCol
		lItem = Nothing
		lCol = Nothing

		Exit Function

ErrHandler: 
		With Err
			' Error number 3265 continues at the next statement, as in the SMP copy.
			If Err.Number = 3265 Then
				Resume Next
			End If
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				'if the err came from this project/library
				.Source = "clsQTACBL.CopyRstToCollForEmployeeSPP"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Copies six fields per row into clsEndOfYearPayAEO items. The owning key is read from
	''' lngFKEmployeeAEO, not lngFKEmployee.
	''' </summary>
	Private Function CopyRstToCollForEndOfYearPayAEO(ByRef rst As ADODB.Recordset, ByRef rcol As clsEndOfYearPayAEOs) As Boolean

		On Error GoTo ErrHandler

		Dim lCol As clsEndOfYearPayAEOs
		Dim lItem As clsEndOfYearPayAEO

		lCol = New clsEndOfYearPayAEOs
		lItem = New clsEndOfYearPayAEO
		With rst
			' Rows are read only when BOF is False; otherwise the result is False with an empty
			' collection.
			If .BOF = False Then
				.MoveFirst()
				Do While Not .EOF
					' Each row adds a new item to lCol before its fields are set.
					lItem = lCol.Add("")
					If IsDbNull(rst.Fields("lngPKEndOfYearPayAEO").Value) Then
						lItem.PKEndOfYearPayAEO = -1
					Else
						lItem.PKEndOfYearPayAEO = rst.Fields("lngPKEndOfYearPayAEO").Value
					End If
					If IsDbNull(rst.Fields("lngFKEmployeeAEO").Value) Then
						lItem.FKEmployeeAEO = -1
					Else
						lItem.FKEmployeeAEO = rst.Fields("lngFKEmployeeAEO").Value
					End If
					' All four amount fields default to 0 on null. For example, a null
					' dblBFLoanAmount with dblCFPERAmount = 12.5 gives BFLoanAmount = 0 and
					' CFPERAmount = 12.5.
					If IsDbNull(rst.Fields("dblBFLoanAmount").Value) Then
						lItem.BFLoanAmount = 0
					Else
						lItem.BFLoanAmount = rst.Fields("dblBFLoanAmount").Value
					End If
					If IsDbNull(rst.Fields("dblBFLoanDeduction").Value) Then
						lItem.BFLoanDeduction = 0
					Else
						lItem.BFLoanDeduction = rst.Fields("dblBFLoanDeduction").Value
					End If
					If IsDbNull(rst.Fields("dblCFDeficitAmount").Value) Then
						lItem.CFDeficitAmount = 0
					Else
						lItem.CFDeficitAmount = rst.Fields("dblCFDeficitAmount").Value
					End If
					If IsDbNull(rst.Fields("dblCFPERAmount").Value) Then
						lItem.CFPERAmount = 0
					Else
						lItem.CFPERAmount = rst.Fields("dblCFPERAmount").Value
					End If
					.MoveNext()
				Loop 
				lItem = Nothing

				CopyRstToCollForEndOfYearPayAEO = True
			Else
				' No records returned!
				CopyRstToCollForEndOfYearPayAEO = False
			End If
		End With
		' The collection is returned through rcol even when no rows were copied.
		rcol = lCol
		lItem = Nothing
		lCol = Nothing

		Exit Function

ErrHandler: 
		With Err
			' Error number 3265 is resumed past; any other error goes on to the rename and
			' re-raise below.
			If Err.Number = 3265 Then
				Resume Next
			End If
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				'if the err came from this project/library
				.Source = "clsQTACBL.CopyRstToCollForEndOfYearPayAEO"
			End If
			' Raising again passes the error to the caller with the function name as its source
			' when it was renamed.
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

End Class
