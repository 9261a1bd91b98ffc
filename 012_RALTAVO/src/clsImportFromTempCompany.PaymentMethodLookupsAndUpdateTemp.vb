' Helpers for the temporary-company import: they turn pay-method numbers and pay-frequency letters
' into names, find the lookup key for a payment-method name, load every Department or Location
' record, and stamp a status, processing time and error text on one tblTempEmployee or
' tblTempCompany row. Each public function sends errors to a handler that renames a "QTAC1516"
' source to this class and method and re-raises, so failures reach the caller as errors, not as
' False. The two update methods share the class connection mcnnTorteTec and use CloseRecordset to
' close their recordset whether they succeed or fail.
Option Strict Off
Option Explicit On

Imports System.Diagnostics.CodeAnalysis

Partial Public Class clsImportFromTempCompany

	''' <summary>
	''' Prefix for the error Source that the handlers build, giving for example
	''' "clsImportFromTempCompany.ReturnPayMethodFromEnum".
	''' </summary>
	Private Const mstrClassName As String = "clsImportFromTempCompany"
	
	'<CAMH>***********************************************************************************
	'* Name: ReturnPayMethodFromEnum
	'*
	'* Descr: Return the pay method name for the given enum value
	'*
	'* Parameters: rstrPayMethod
	'*           : vlngPayMethod
	'*
	'* Returns: TRUE Or FALSE on enum matched
	'***********************************************************************************</CAMH>
    <SuppressMessage("Microsoft.Globalization", "CA1309")>
	Public Function ReturnPayMethodFromEnum(ByRef rstrPayMethod As String, ByVal vlngPayMethod As Integer) As Boolean
		
		On Error GoTo ErrLabel
		
		' True is set first and only Case Else clears it. For example, 6 gives "BACS" and True,
		' while 0 or 11 gives an empty string and False.
		ReturnPayMethodFromEnum = True
		
		Select Case vlngPayMethod
			Case 1
				rstrPayMethod = "Cash"
			Case 2
				rstrPayMethod = "Cheque"
			Case 3
				rstrPayMethod = "Giro"
			Case 4
				rstrPayMethod = "BOBS"
			Case 5
				rstrPayMethod = "Autopay"
			Case 6
				rstrPayMethod = "BACS"
			Case 7
				rstrPayMethod = "Faxpay"
			Case 8
				rstrPayMethod = "Telepay"
			Case 9
				rstrPayMethod = "Pay Flow"
			Case 10
				rstrPayMethod = "N/A"
			Case Else
				rstrPayMethod = ""
				ReturnPayMethodFromEnum = False
		End Select
		
		Exit Function
		
ErrLabel: 
		With Err
			' UCase makes the source check ignore case. Other sources pass through unchanged, and
			' the re-raise keeps the original number and description.
			If UCase(.Source) = "QTAC1516" Then
				.Source = mstrClassName & ".ReturnPayMethodFromEnum"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	'<CAMH>***********************************************************************************
	'* Name: IdentifyLUPaymentMethodRecord
	'*
	'* Descr: Given a pay method return the pk of the matching lookup item
	'*
	'* Parameters: vstrPaymentMethod
	'*           : vcolLUPaymentMethods
	'*           : rlngPKLUPaymentMethod
	'*
	'* Returns:TRUE / FALSE
	'***********************************************************************************</CAMH>
	Public Function IdentifyLUPaymentMethodRecord(ByVal vstrPaymentMethod As String, ByVal vcolLUPaymentMethods As clsLUPaymentMethods, ByRef rlngPKLUPaymentMethod As Integer) As Boolean
		
		On Error GoTo ErrLabel
		
		'Default the return value
		rlngPKLUPaymentMethod = -1
		
		Dim strControl As String
		Dim lngCount As Integer
		Dim lobjLUPaymentMethod As clsLUPaymentMethod
		
		' Only the input is trimmed, so " Cash " matches an item whose PaymentMethod is "Cash",
		' but an item stored with padding never matches.
		strControl = Trim(vstrPaymentMethod)
		
		'Perform the match
		For lngCount = 1 To vcolLUPaymentMethods.Count Step 1
			' The collection is read 1-based from 1 to Count, and Exit For stops at the first
			' equal name, so duplicate names resolve to the earliest item.
			lobjLUPaymentMethod = vcolLUPaymentMethods.Item(lngCount)
			If lobjLUPaymentMethod.PaymentMethod = strControl Then
				rlngPKLUPaymentMethod = CInt(lobjLUPaymentMethod.PKLUPaymentMethod)
				IdentifyLUPaymentMethodRecord = True
				Exit For
				
			End If
			lobjLUPaymentMethod = Nothing
		Next lngCount 

		'No match, use the 1st LU
		If rlngPKLUPaymentMethod = -1 Then
			' With no match the caller still gets a usable key, that of item 1, but the function
			' returns False so it can tell a default from a real match.
			rlngPKLUPaymentMethod = CInt(vcolLUPaymentMethods.Item(1).PKLUPaymentMethod)
			IdentifyLUPaymentMethodRecord = False
		End If
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = mstrClassName & ".IdentifyLUPaymentMethodRecord"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	'<CAMH>***********************************************************************************
	'* Name: ReturnPayFreqFromLetter
	'*
	'* Descr: Give the pay frequency for the given letter
	'*
	'* Parameters: rstrPayFreq
	'*           : vstrPayFreqLetter
	'*
	'* Returns: TRUE Or FALSE
	'***********************************************************************************</CAMH>
    <SuppressMessage("Microsoft.Globalization", "CA1309")>
	Public Function ReturnPayFreqFromLetter(ByRef rstrPayFreq As String, ByVal vstrPayFreqLetter As String) As Boolean
		
		On Error GoTo ErrLabel
		
		ReturnPayFreqFromLetter = True
		
		' The letter must match exactly. "W" gives "WEEKLY", but "W " or an empty string falls to
		' Case Else. Unlike ReturnPayMethodFromEnum, Case Else leaves rstrPayFreq as it was
		' instead of clearing it.
		Select Case vstrPayFreqLetter
			Case "W"
				rstrPayFreq = "WEEKLY"
			Case "2"
				rstrPayFreq = "2-WEEKLY"
			Case "4"
				rstrPayFreq = "4-WEEKLY"
			Case "M"
				rstrPayFreq = "MONTHLY"
			Case "Q"
				rstrPayFreq = "QUARTERLY"
			Case "H"
				rstrPayFreq = "HALF-YEARLY"
			Case "A"
				rstrPayFreq = "ANNUAL"
			Case Else
				ReturnPayFreqFromLetter = False
		End Select
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = mstrClassName & ".ReturnPayFreqFromLetter"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	'<CAMH>***********************************************************************************
	'* Name: SelectDepartmentRecords
	'*
	'* Descr: Get all records
	'*
	'* Parameters: rcolDepartments
	'*
	'* Returns: TRUE / FALSE
	'***********************************************************************************</CAMH>
	Public Function SelectDepartmentRecords(ByRef rcolDepartments As clsDepartments) As Boolean
		
		On Error GoTo ErrLabel
		
		' The parameter is ByRef, so a caller may pass an unset variable and get back the
		' collection created here, which the select then fills.
		If rcolDepartments Is Nothing Then
			rcolDepartments = New clsDepartments
		End If
		
		' The result is whatever TorteTecSelectEntities returns, with all fields sorted ascending.
		SelectDepartmentRecords = gobjRALTAVO.TorteTecSelectEntities("Department", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolDepartments, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = mstrClassName & ".SelectDepartmentRecords"
			End If
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
    '<CAMH>***********************************************************************************
    '* Name: SelectLocationRecords
    '*
    '* Descr: Get all records
    '*
    '* Parameters: rcolLocations
    '*
    '* Returns: TRUE / FALSE
    '***********************************************************************************</CAMH>
    Public Function SelectLocationRecords(ByRef rcolLocations As clsLocations) As Boolean

        On Error GoTo ErrLabel

        ' Same pattern as SelectDepartmentRecords, for the "Location" entity.
        If rcolLocations Is Nothing Then
            rcolLocations = New clsLocations
        End If

        SelectLocationRecords = gobjRALTAVO.TorteTecSelectEntities("Location", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLocations, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = mstrClassName & ".SelectLocationRecords"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

	'<CAMH>***********************************************************************************
	'* Name: UpdateTempEmployee
	'*
	'* Descr: Update the status and error on tblTempEmployee
	'*
	'* Parameters: vlngStatusEnum
	'*           : vstrError
	'*           : vlngPKTempEmployee
	'*
	'* Returns: TRUE / FALSE
	'***********************************************************************************</CAMH>
	Public Function UpdateTempEmployee(ByVal vlngStatusEnum As Long, ByVal vstrError As String, ByVal vlngPKTempEmployee As Long) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim lrecTempEmployee As ADODB.Recordset
		lrecTempEmployee = New ADODB.Recordset
		' A keyset cursor with optimistic locking gives an editable row that Update can write
		' back. Locks are taken only at Update.
		lrecTempEmployee.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
		lrecTempEmployee.LockType = ADODB.LockTypeEnum.adLockOptimistic
		' The key is a Long, so the concatenated WHERE clause is always numeric. If no row has
		' that key, the recordset is at EOF and the field writes below fail, so control passes to
		' the handler.
		lrecTempEmployee.Open("select lngStatusEnum, lngPKTempEmployee," & "dtmDateProcessed, strError from tblTempEmployee where lngPKTempEmployee = " & vlngPKTempEmployee, mcnnTorteTec)
		
		lrecTempEmployee.Fields("lngStatusEnum").Value = vlngStatusEnum
		' Now is the local date and time of the machine running the import.
		lrecTempEmployee.Fields("dtmDateProcessed").Value = Now
		lrecTempEmployee.Fields("strError").Value = vstrError
		lrecTempEmployee.Update()
		
		' True is set only after Update succeeds. No path returns False, because every failure is
		' re-raised.
		UpdateTempEmployee = True
		' Closing on the success path too means the recordset is not left open after the function
		' exits.
		CloseRecordset(lrecTempEmployee)
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = mstrClassName & ".UpdateTempEmployee"
			End If
			' The error details are copied before CloseRecordset runs, because errors that
			' CloseRecordset catches could overwrite the Err values that the re-raise needs.
			Dim llngErrNumber As Integer = .Number
			Dim lstrErrSource As String = .Source
			Dim lstrErrDescription As String = .Description
			CloseRecordset(lrecTempEmployee)
			.Raise(llngErrNumber, lstrErrSource, lstrErrDescription)
		End With
		
	End Function
	
	
	'<CAMH>***********************************************************************************
	'* Name: UpdateTempCompany
	'*
	'* Descr: Update the status and error on tblTempCompany
	'*
	'* Parameters: vlngStatusEnum
	'*           : vstrError
	'*           : vlngPKTempCompany
	'*
	'* Returns: TRUE / FALSE
	'***********************************************************************************</CAMH>
	Public Function UpdateTempCompany(ByVal vlngStatusEnum As Long, ByVal vstrError As String, ByVal vlngPKTempCompany As Long) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim lrecTempCompany As ADODB.Recordset
		lrecTempCompany = New ADODB.Recordset
		lrecTempCompany.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
		lrecTempCompany.LockType = ADODB.LockTypeEnum.adLockOptimistic
		' Same steps as UpdateTempEmployee, for tblTempCompany and its key column.
		lrecTempCompany.Open("select lngStatusEnum, lngPKTempCompany," & "dtmDateProcessed, strError from tblTempCompany where lngPKTempCompany = " & vlngPKTempCompany, mcnnTorteTec)
		
		lrecTempCompany.Fields("lngStatusEnum").Value = vlngStatusEnum
		lrecTempCompany.Fields("dtmDateProcessed").Value = Now
		lrecTempCompany.Fields("strError").Value = vstrError
		lrecTempCompany.Update()
		
		UpdateTempCompany = True
		CloseRecordset(lrecTempCompany)

Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = mstrClassName & ".UpdateTempCompany"
            End If
            Dim llngErrNumber As Integer = .Number
            Dim lstrErrSource As String = .Source
            Dim lstrErrDescription As String = .Description
            ' The recordset is closed before the re-raise so a failed edit does not leave it open.
            ' The saved locals carry the error past that call.
            CloseRecordset(lrecTempCompany)
            .Raise(llngErrNumber, lstrErrSource, lstrErrDescription)
        End With

	End Function

	''' <summary>
	''' Best-effort cleanup that swallows its own errors, so calling it from a handler never hides
	''' the error being re-raised.
	''' </summary>
	Private Sub CloseRecordset(ByVal vrecRecordset As ADODB.Recordset)
		Try
			' A recordset that is Nothing, or already closed after a failed Open or an earlier
			' call, is skipped, so this can be called more than once.
			If vrecRecordset Is Nothing Then Exit Sub
			If vrecRecordset.State = ADODB.ObjectStateEnum.adStateClosed Then Exit Sub
			' Close fails while an edit is pending (a field write or Update failed), so the edit is
			' cancelled first. EditMode itself fails when there is no current record.
			If Not vrecRecordset.EOF AndAlso vrecRecordset.EditMode <> ADODB.EditModeEnum.adEditNone Then vrecRecordset.CancelUpdate()
			vrecRecordset.Close()
		Catch
		End Try
	End Sub

End Class
