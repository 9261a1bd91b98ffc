' Supports importing from temporary company tables. It maps a payment method name to its lookup
' key and expands a one-letter pay frequency code into its full name. It loads all departments and
' all locations, sorted ascending, through the shared gobjVELRERIX selection routine. It also
' stamps a status, the processing time and an error text onto one tblTempEmployee or
' tblTempCompany row over mcnnTorteTec. Every public routine shares one error pattern: a source of
' "NORSAVEL" is replaced by the routine's qualified name, then the error is re-raised. The two
' update routines close their recordset through CloseRecordset on both the success and the error
' path.
Option Strict Off
Option Explicit On

Imports ADODB
Imports NORSAVELDA

Partial Public Class clsImportFromTempCompany

    '--------------------------------------------------------------------
    Public Function IdentifyLUPaymentMethodRecord(ByVal vstrPaymentMethod As String, _
                                                                ByVal vcolLUPaymentMethods As clsLUPaymentMethods, _
                                                                 ByRef rlngPKLUPaymentMethod As Integer) _
                                                                 As Boolean

        'Returns   - The PKLUPaymentMethod that cooresponds to the supplied PaymentMethod
        '         - rlngPKLUPaymentMethod will be set to the first PKLUPaymentMethod in the collection
        '           if the selected Payment Method cannot be identified from the collection

        'Description - Returns TRUE if the supplied Payment Method is found in the collection
        '--------------------------------------------------------------------

        On Error GoTo ErrLabel

        ' lblnFound starts as False, so it stays False unless a match is found.
        Dim lblnFound As Boolean
        Dim lintCounter As Integer
        Dim lstrPayMethod As String
        Dim lobjLUPaymentMethod As clsLUPaymentMethod

        'Initialise first
        rlngPKLUPaymentMethod = -1

        ' Only the supplied value is trimmed; each collection entry's PaymentMethod is compared
        ' exactly as stored.
        lstrPayMethod = Trim(vstrPaymentMethod)

        ' The collection is indexed from 1, and Exit For stops at the first match, so duplicate
        ' names resolve to the earliest entry.
        For lintCounter = 1 To vcolLUPaymentMethods.Count
            lobjLUPaymentMethod = vcolLUPaymentMethods.Item(lintCounter)

            With lobjLUPaymentMethod
                If .PaymentMethod = lstrPayMethod Then
                    rlngPKLUPaymentMethod = .PKLUPaymentMethod
                    lblnFound = True
                    Exit For
                End If
            End With

            ' The reference is released before the next item; on a match Exit For skips this line.
            lobjLUPaymentMethod = Nothing
        Next

        ' The -1 set before the loop means no match was found, so the first entry's key is used as
        ' the fallback. Example: entries "CASH" (PK 3) and "BACS" (PK 7); " BACS " returns 7 and
        ' True, "CHEQUE" returns 3 and False. If the collection is empty, Item(1) fails and the
        ' handler re-raises the error.
        If rlngPKLUPaymentMethod = -1 Then
            rlngPKLUPaymentMethod = vcolLUPaymentMethods.Item(1).PKLUPaymentMethod
            lblnFound = False
        End If

        IdentifyLUPaymentMethodRecord = lblnFound
        Exit Function

ErrLabel:
        With Err
            ' Errors tagged "NORSAVEL" get this routine's name as their source; all other sources
            ' pass through unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "clsImportFromTempCompany.IdentifyLUPaymentMethodRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    '--------------------------------------------------------------------
    Public Function ReturnPayFreqFromLetter(ByRef rstrPayFreq As String, ByVal vstrPayFreqLetter As String) As Boolean

        'Returns  - rstrPayFreq is set to the PayFreq string
        '         - False if letter cannot be identified

        'Description - Takes the PayFreq letter and places the corresponding PayFreq string in rstrPayFreq.
        '--------------------------------------------------------------------

        On Error GoTo ErrLabel

        ' Success is assumed up front; only Case Else clears it, and in that case rstrPayFreq
        ' keeps whatever value the caller passed in.
        ReturnPayFreqFromLetter = True

        ' The letter is matched exactly as supplied, without trimming, so " W" falls into Case
        ' Else.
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
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "clsImportFromTempCompany.ReturnPayFreqFromLetter"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    '--------------------------------------------------------------------
    Public Function SelectDepartmentRecords(ByRef rcolDepartments As clsDepartments) As Boolean

        'Description - Delivers a collection of all the departments belonging to the current account
        '              alphabetically sorted by department code.
        '--------------------------------------------------------------------

        On Error GoTo ErrLabel

        ' Because the parameter is ByRef, a Nothing argument is replaced with a new collection
        ' that the caller receives. The selection fills it with every field, with no filter
        ' (Nothing) and in ascending order, and its Boolean becomes this function's result.
        If rcolDepartments Is Nothing Then
            rcolDepartments = New clsDepartments
        End If

        'Call the TorteTecSelectEntities routine, passing the collection by reference
        SelectDepartmentRecords = gobjVELRERIX.TorteTecSelectEntities("Department", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, _
                        rcolDepartments, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "clsImportFromTempCompany.SelectDepartmentRecords"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    '--------------------------------------------------------------------
    Public Function SelectLocationRecords(ByRef rcolLocations As clsLocations) As Boolean

        'Description - Delivers a collection of all the locations belonging to the current account
        '              alphabetically sorted by location code.
        '--------------------------------------------------------------------

        On Error GoTo ErrLabel

        ' Same pattern as SelectDepartmentRecords: a Nothing argument gets a new collection, which
        ' the "Location" selection fills with no filter, in ascending order.
        If rcolLocations Is Nothing Then
            rcolLocations = New clsLocations
        End If

        'Call the TorteTecSelectEntities routine, passing the collection by reference
        SelectLocationRecords = gobjVELRERIX.TorteTecSelectEntities("Location", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, _
                        rcolLocations, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "clsImportFromTempCompany.SelectLocationRecords"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    '--------------------------------------------------------------------
    Public Function UpdateTempEmployee(ByVal vlngStatusEnum As Long, ByVal vstrError As String, ByVal vlngPKTempEmployee As Long) As Boolean

        On Error GoTo ErrLabel

        Dim lrecTempEmployees As ADODB.Recordset

        'Create a new instance of the ADODB Recordset object
        lrecTempEmployees = New ADODB.Recordset

        'Set the cursor and lock types.
        lrecTempEmployees.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        ' A keyset cursor with optimistic locking lets the fetched row be edited in place and
        ' written back by Update.
        lrecTempEmployees.LockType = ADODB.LockTypeEnum.adLockOptimistic

        'Open the recordset
        lrecTempEmployees.Open("select lngStatusEnum, lngPKTempEmployee,dtmDateProcessed, strError from tblTempEmployee where lngPKTempEmployee = " & CStr(vlngPKTempEmployee), mcnnTorteTec)

        ' Assumes the key matched a row. With no match the recordset is at EOF, the assignment
        ' raises an error, and the handler closes the recordset and passes that error on.
        lrecTempEmployees.Fields("lngStatusEnum").Value = vlngStatusEnum
        ' The processed time is the local clock at the moment of the update.
        lrecTempEmployees.Fields("dtmDateProcessed").Value = Now
        lrecTempEmployees.Fields("strError").Value = vstrError
        lrecTempEmployees.Update()
        ' True is set only after Update succeeds; on failure the function raises instead of
        ' returning False.
        UpdateTempEmployee = True
        CloseRecordset(lrecTempEmployees)


        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "clsImportFromTempCompany.UpdateTempEmployee"
            End If
            ' Number, source and description are copied before CloseRecordset runs, so those exact
            ' values are what gets re-raised.
            Dim llngErrNumber As Integer = .Number
            Dim lstrErrSource As String = .Source
            Dim lstrErrDescription As String = .Description
            CloseRecordset(lrecTempEmployees)
            .Raise(llngErrNumber, lstrErrSource, lstrErrDescription)
        End With
    End Function

    '--------------------------------------------------------------------
    Public Function UpdateTempCompany(ByVal vlngStatusEnum As Long, ByVal vstrError As String, ByVal vlngPKTempCompany As Long) As Boolean

        On Error GoTo ErrLabel

        Dim lrecTempCompanies As ADODB.Recordset

        'Create a new instance of the ADODB Recordset object
        lrecTempCompanies = New ADODB.Recordset

        'Set the cursor and lock types.
        lrecTempCompanies.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        ' Same keyset and optimistic settings as UpdateTempEmployee, so the single company row can
        ' be written back.
        lrecTempCompanies.LockType = ADODB.LockTypeEnum.adLockOptimistic

        'Open the recordset
        lrecTempCompanies.Open("select lngStatusEnum, lngPKTempCompany,dtmDateProcessed, strError from tblTempCompany where lngPKTempCompany = " & CStr(vlngPKTempCompany), mcnnTorteTec)

        ' This mirrors UpdateTempEmployee but keys on lngPKTempCompany; with no matching row the
        ' assignment fails and the error path takes over.
        lrecTempCompanies.Fields("lngStatusEnum").Value = vlngStatusEnum
        lrecTempCompanies.Fields("dtmDateProcessed").Value = Now
        lrecTempCompanies.Fields("strError").Value = vstrError
        lrecTempCompanies.Update()
        ' Reached only after Update succeeds; the recordset is then closed on the normal path.
        UpdateTempCompany = True
        CloseRecordset(lrecTempCompanies)


        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "clsImportFromTempCompany.UpdateTempCompany"
            End If
            ' Err values are captured before the recordset is closed, so the re-raise carries the
            ' original error.
            Dim llngErrNumber As Integer = .Number
            Dim lstrErrSource As String = .Source
            Dim lstrErrDescription As String = .Description
            CloseRecordset(lrecTempCompanies)
            .Raise(llngErrNumber, lstrErrSource, lstrErrDescription)
        End With
    End Function

    '--------------------------------------------------------------------
    Private Sub CloseRecordset(ByVal vrecRecordset As ADODB.Recordset)
        ' The empty Catch discards any exception from Close, so this can run inside the error
        ' handlers and the original error is still the one re-raised.
        Try
            If vrecRecordset Is Nothing Then Exit Sub
            ' Exits on Nothing or an already closed recordset, so calling it twice, or after Open
            ' failed, does nothing.
            If vrecRecordset.State = ADODB.ObjectStateEnum.adStateClosed Then Exit Sub
            vrecRecordset.Close()
        Catch
        End Try
    End Sub

End Class
