' Seven functions each load one kind of child row the same way. A read-only keyset recordset is
' prepared, and a stored-procedure command with one integer input parameter is built on the class
' connection mcnnTorteTec. mobjQtacDA.QtacGetRecordset runs the command into the recordset, and a
' matching CopyRstToCollFor routine moves the rows into the ByRef collection argument. The first
' four functions take an employee key and the last three take a pay key. Each returns True only
' when both the fetch and the copy report success, and runtime errors are raised again to the
' caller with a labelled source.
Partial Public Class clsQTACBL

	'---------------------------------------------------------------------------------------
	' Procedure : TorteTecSelectPaySPPForEmployee
	'---------------------------------------------------------------------------------------
	Public Function TorteTecSelectPaySPPForEmployee(ByVal vlngPKEmployee As Integer, ByRef rcolPaySPPs As clsPaySPPs) As Boolean

		' Any runtime error from here on jumps to the handler at the end of the function, which
		' raises it again, so callers see an exception rather than a False result.
		On Error GoTo TorteTecSelectPaySPPForEmployee_Error

		Dim lcmdSelect As ADODB.Command
		' The recordset is created here but opened by the data-access call below, so the
		' properties set next must be in place before that call.
		Dim lrstSPPs As New ADODB.Recordset

		' Select all the non-deleted pays for the specified Employee.
		With lrstSPPs
			' The cursor location comes from a class-level setting used by every function in this
			' file, so changing it changes all seven fetches.
			.CursorLocation = CursorLocationProperty
			' A keyset cursor with read-only locking gives rows that cannot be written back, and
			' the copy routine only reads them.
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With

		lcmdSelect = New ADODB.Command
		' CInt rounds a fractional delay to a whole number, sending halves to the even value, so
		' 30.5 becomes 30 and 31.5 becomes 32; a value outside the Integer range throws and lands
		' in the handler.
		lcmdSelect.CommandTimeout = CInt(TimeDelay)
		With lcmdSelect

			' The command runs on the class connection, which has to be open before this function
			' is called.
			.let_ActiveConnection(mcnnTorteTec)

			.CommandText = "qrySelectPaySPPForEmployee"
			' Marking the command as a stored procedure makes ADO call the saved query by name
			' rather than run the text as SQL.
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

			' The single input parameter carries the employee key, and Size is 0 because adInteger
			' is fixed-length; the parameter name is sent as it stands, trailing colon included.
			.Parameters.Append(.CreateParameter(Name:="lngFKEmployee:", Type:=ADODB.DataTypeEnum.adInteger, _
				Direction:=ADODB.ParameterDirectionEnum.adParamInput, Size:=0, Value:=vlngPKEmployee))

		End With


		' The function's own name holds the running result, so a False from the fetch is what the
		' caller gets back, because the copy step below is then skipped.
		TorteTecSelectPaySPPForEmployee = mobjQtacDA.QtacGetRecordset(lcmdSelect, lrstSPPs, 1)

		If TorteTecSelectPaySPPForEmployee = True Then
			' The copy result replaces the fetch result, so a failed copy also returns False; when
			' the fetch fails, this function does not touch the collection argument.
			TorteTecSelectPaySPPForEmployee = CopyRstToCollForPaySPP(lrstSPPs, rcolPaySPPs)
		End If
		' Drops this function's references to the command and recordset once the copy is done,
		' since the rows now live in the collection.
		lcmdSelect = Nothing

		lrstSPPs = Nothing

		' Leaves before the handler label so that a normal run does not fall into the error code.
		Exit Function

TorteTecSelectPaySPPForEmployee_Error:

		With Err
			' The comparison ignores case, and only errors whose source is this application's
			' title are relabelled; errors reporting another source, such as the database
			' provider, keep it.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecSelectPaySPPForEmployee"
			End If
			' Raising inside the handler passes the error up with its original number and
			' description.
			.Raise(Err.Number, .Source, Err.Description)

		End With
	End Function

	'---------------------------------------------------------------------------------------
	' Procedure : TorteTecSelectPayshPPforEmployee
	'---------------------------------------------------------------------------------------
	Public Function TorteTecSelectPayshPPforEmployee(ByVal vlngPKEmployee As Integer, ByRef rcolPayShPPs As clsPaySharedPLs) As Boolean

		' Follows the same pattern as TorteTecSelectPaySPPForEmployee for shared parental pay rows.
		' It returns True only when the fetch and the copy both succeed, and runtime errors are
		' raised again with this procedure named as source.
		On Error GoTo TorteTecSelectPayshPPforEmployee_Error

		Dim lcmdSelect As ADODB.Command
		Dim lrstShPPs As New ADODB.Recordset

		' Select all the non-deleted pays for the specified Employee.
		With lrstShPPs
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With

		lcmdSelect = New ADODB.Command
		lcmdSelect.CommandTimeout = CInt(TimeDelay)
		With lcmdSelect

			.let_ActiveConnection(mcnnTorteTec)

			' The query name here and the copy routine further down are what set this function
			' apart from the SPP fetch, so they have to be changed together.
			.CommandText = "qrySelectPayShPPForEmployee"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

			.Parameters.Append(.CreateParameter(Name:="lngFKEmployee:", Type:=ADODB.DataTypeEnum.adInteger, _
					Direction:=ADODB.ParameterDirectionEnum.adParamInput, Size:=0, Value:=vlngPKEmployee))

		End With


		TorteTecSelectPayshPPforEmployee = mobjQtacDA.QtacGetRecordset(lcmdSelect, lrstShPPs, 1)

		If TorteTecSelectPayshPPforEmployee = True Then
			TorteTecSelectPayshPPforEmployee = CopyRstToCollForPaySharedPL(lrstShPPs, rcolPayShPPs)
		End If
		lcmdSelect = Nothing

		lrstShPPs = Nothing

		Exit Function

TorteTecSelectPayshPPforEmployee_Error:

		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecSelectPayshPPForEmployee"
			End If
			.Raise(Err.Number, .Source, Err.Description)

		End With
	End Function

	'---------------------------------------------------------------------------------------
	' Procedure : TorteTecSelectPayASPPForEmployee
	'---------------------------------------------------------------------------------------
	Public Function TorteTecSelectPayASPPForEmployee(ByVal vlngPKEmployee As Integer, ByRef rcolPayASPPs As clsPayASPPs) As Boolean

		' Follows the same pattern as TorteTecSelectPaySPPForEmployee for adoption pay rows. A False
		' fetch skips the copy, and runtime errors are raised again rather than returned as False.
		On Error GoTo TorteTecSelectPayASPPForEmployee_Error

		Dim lcmdSelect As ADODB.Command
		Dim lrstASPPs As New ADODB.Recordset

		' Select all the non-deleted pays for the specified Employee.
		With lrstASPPs
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With

		lcmdSelect = New ADODB.Command
		lcmdSelect.CommandTimeout = CInt(TimeDelay)
		With lcmdSelect

			.let_ActiveConnection(mcnnTorteTec)

			.CommandText = "qrySelectPayASPPForEmployee"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

			.Parameters.Append(.CreateParameter(Name:="lngFKEmployee:", Type:=ADODB.DataTypeEnum.adInteger, _
					Direction:=ADODB.ParameterDirectionEnum.adParamInput, Size:=0, Value:=vlngPKEmployee))

		End With


		' The third argument to the data-access call is the same constant 1 in all seven
		' functions.
		TorteTecSelectPayASPPForEmployee = mobjQtacDA.QtacGetRecordset(lcmdSelect, lrstASPPs, 1)

		If TorteTecSelectPayASPPForEmployee = True Then
			TorteTecSelectPayASPPForEmployee = CopyRstToCollForPayASPP(lrstASPPs, rcolPayASPPs)
		End If
		lcmdSelect = Nothing

		lrstASPPs = Nothing

		Exit Function

TorteTecSelectPayASPPForEmployee_Error:

		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecSelectPayASPPForEmployee"
			End If
			.Raise(Err.Number, .Source, Err.Description)

		End With
	End Function

	'---------------------------------------------------------------------------------------
	' Procedure : TorteTecSelectPayAbsenceForEmployee
	'---------------------------------------------------------------------------------------
	Public Function TorteTecSelectPayAbsenceForEmployee(ByVal vlngPKEmployee As Integer, ByRef rcolPayAbsences As clsPayAbsences) As Boolean

		' Follows the same pattern as TorteTecSelectPaySPPForEmployee for absence rows. A False fetch
		' skips the copy, and runtime errors are raised again rather than returned as False.
		On Error GoTo TorteTecSelectPayAbsenceForEmployee_Error

		Dim lcmdSelect As ADODB.Command
		Dim lrstAbsences As New ADODB.Recordset

		' Select all the non-deleted pays for the specified Employee.
		With lrstAbsences
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With

		lcmdSelect = New ADODB.Command
		lcmdSelect.CommandTimeout = CInt(TimeDelay)
		With lcmdSelect

			.let_ActiveConnection(mcnnTorteTec)

			.CommandText = "qrySelectPayAbsenceForEmployee"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

			.Parameters.Append(.CreateParameter(Name:="lngFKEmployee:", Type:=ADODB.DataTypeEnum.adInteger, _
					Direction:=ADODB.ParameterDirectionEnum.adParamInput, Size:=0, Value:=vlngPKEmployee))

		End With


		TorteTecSelectPayAbsenceForEmployee = mobjQtacDA.QtacGetRecordset(lcmdSelect, lrstAbsences, 1)

		If TorteTecSelectPayAbsenceForEmployee = True Then
			' A successful fetch that returns no rows still reaches the copy routine, so what that
			' routine returns for an empty recordset decides the result.
			TorteTecSelectPayAbsenceForEmployee = CopyRstToCollForPayAbsence(lrstAbsences, rcolPayAbsences)
		End If
		lcmdSelect = Nothing

		lrstAbsences = Nothing

		Exit Function

TorteTecSelectPayAbsenceForEmployee_Error:

		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecSelectPayAbsenceForEmployee"
			End If
			.Raise(Err.Number, .Source, Err.Description)

		End With
	End Function

	'---------------------------------------------------------------------------------------
	' Procedure : TorteTecSelectPayPensionFunds
	'---------------------------------------------------------------------------------------
	Public Function TorteTecSelectPayPensionFunds(ByVal vlngFKPay As Integer, ByRef rcolPayPensionFunds As clsPayPensionFunds) As Boolean

		On Error GoTo TorteTecSelectPayPensionFunds_Error

		Dim lcmdSelect As ADODB.Command
		Dim lrstPayPensionFunds As New ADODB.Recordset

		' Select all the non-deleted PayPensionFunds for the specified Pay.
		With lrstPayPensionFunds
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With

		lcmdSelect = New ADODB.Command
		lcmdSelect.CommandTimeout = CInt(TimeDelay)
		With lcmdSelect

			.let_ActiveConnection(mcnnTorteTec)

			.CommandText = "qrySelectPayPensionFunds"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

			' This parameter carries a pay key rather than an employee key, so the pension, tax
			' credit and holiday fetches each return rows for one pay.
			.Parameters.Append(.CreateParameter(Name:="lngFKPay:", Type:=ADODB.DataTypeEnum.adInteger, _
					Direction:=ADODB.ParameterDirectionEnum.adParamInput, Size:=0, Value:=vlngFKPay))

		End With

		TorteTecSelectPayPensionFunds = mobjQtacDA.QtacGetRecordset(lcmdSelect, lrstPayPensionFunds, 1)

		If TorteTecSelectPayPensionFunds = True Then
			TorteTecSelectPayPensionFunds = CopyRstToCollForPayPensionFund(lrstPayPensionFunds, rcolPayPensionFunds)
		End If
		lcmdSelect = Nothing

		lrstPayPensionFunds = Nothing

		Exit Function

TorteTecSelectPayPensionFunds_Error:

		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecSelectPayPensionFunds"
			End If
			.Raise(Err.Number, .Source, Err.Description)

		End With
	End Function

	'---------------------------------------------------------------------------------------
	' Procedure : TorteTecSelectPayTaxCredits
	'---------------------------------------------------------------------------------------
	Public Function TorteTecSelectPayTaxCredits(ByVal vlngFKPay As Integer, ByRef rcolPayTaxCredits As clsPayTaxCredits) As Boolean

		On Error GoTo TorteTecSelectPayTaxCredits_Error

		Dim lcmdSelect As ADODB.Command
		Dim lrstPayTaxCredits As New ADODB.Recordset

		' Select all the non-deleted TaxCredits for the specified Pay.
		With lrstPayTaxCredits
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With

		lcmdSelect = New ADODB.Command
		lcmdSelect.CommandTimeout = CInt(TimeDelay)
		With lcmdSelect

			.let_ActiveConnection(mcnnTorteTec)

			.CommandText = "qrySelectPayTaxCredits"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

			.Parameters.Append(.CreateParameter(Name:="lngFKPay:", Type:=ADODB.DataTypeEnum.adInteger, _
					Direction:=ADODB.ParameterDirectionEnum.adParamInput, Size:=0, Value:=vlngFKPay))

		End With

		TorteTecSelectPayTaxCredits = mobjQtacDA.QtacGetRecordset(lcmdSelect, lrstPayTaxCredits, 1)

		If TorteTecSelectPayTaxCredits = True Then
			TorteTecSelectPayTaxCredits = CopyRstToCollForPayTaxCredit(lrstPayTaxCredits, rcolPayTaxCredits)
		End If
		lcmdSelect = Nothing

		lrstPayTaxCredits = Nothing

		Exit Function

TorteTecSelectPayTaxCredits_Error:

		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecSelectPayTaxCredits"
			End If
			.Raise(Err.Number, .Source, Err.Description)

		End With
	End Function

	'---------------------------------------------------------------------------------------
	' Procedure : TorteTecSelectPayHolidays
	'---------------------------------------------------------------------------------------
	Public Function TorteTecSelectPayHolidays(ByVal vlngFKPay As Integer, ByRef rcolPayHolidays As clsPayHolidays) As Boolean

		On Error GoTo TorteTecSelectPayHolidays_Error

		Dim lcmdSelect As ADODB.Command
		Dim lrstPayHolidays As New ADODB.Recordset

		' Select all the non-deleted Holidays for the specified Pay.
		With lrstPayHolidays
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With

		lcmdSelect = New ADODB.Command
		lcmdSelect.CommandTimeout = CInt(TimeDelay)
		With lcmdSelect

			.let_ActiveConnection(mcnnTorteTec)

			.CommandText = "qrySelectPayHolidays"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

			.Parameters.Append(.CreateParameter(Name:="lngFKPay:", Type:=ADODB.DataTypeEnum.adInteger, _
					Direction:=ADODB.ParameterDirectionEnum.adParamInput, Size:=0, Value:=vlngFKPay))

		End With

		' Holidays are fetched per pay, like pensions and tax credits, so a caller that wants one
		' employee's holidays needs a pay key first.
		TorteTecSelectPayHolidays = mobjQtacDA.QtacGetRecordset(lcmdSelect, lrstPayHolidays, 1)

		If TorteTecSelectPayHolidays = True Then
			TorteTecSelectPayHolidays = CopyRstToCollForPayHoliday(lrstPayHolidays, rcolPayHolidays)
		End If
		lcmdSelect = Nothing

		lrstPayHolidays = Nothing

		Exit Function

TorteTecSelectPayHolidays_Error:

		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				' Each handler writes its own procedure name here, so when a function is copied
				' this string has to be changed too, or its errors carry the wrong label.
				.Source = "clsQTACBL.TorteTecSelectPayHolidays"
			End If
			.Raise(Err.Number, .Source, Err.Description)

		End With
	End Function

End Class
