' Reads rows from the shared connection's stored procedures and copies them into typed
' collections: lookup deductions, temporary batch inputs, additions and deductions, employees,
' locations, ledger codes, temporary ledger codes and pension funds. Every method follows the same
' path. It prepares a read-only keyset recordset, builds a stored-procedure command with typed
' input parameters, hands both to mobjQtacDA.QtacGetRecordset, and only if that reports success
' passes the recordset to the matching CopyRstToColl routine, which fills the caller's ByRef
' collection. The methods share mcnnTorteTec, CursorLocationProperty and TimeDelay, so these must
' be set before any call. No method depends on another having run first.
Imports ADODB
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

#Region " TorteTec Select Methods "
    ''' <summary>
    ''' Fills rcolLUAEDeductions with the lookup rows that match a type, a pay frequency and an
    ''' earnings figure. It returns False when either the fetch or the copy reports failure. When a
    ''' runtime error occurs it raises instead of returning.
    ''' </summary>
    Public Function TorteTecSelectLUAEODeductionForCriteria(ByVal vstrPayFrequency As String, ByVal vlngAEOType As Integer, ByVal vdblEarning As Double, ByRef rcolLUAEDeductions As clsLUAEODeductions) As Boolean

        ' Any runtime error after this point jumps to ErrLabel, including one thrown inside
        ' QtacGetRecordset or the copy routine. There it is re-raised, so a caller gets either a
        ' Boolean or an exception and never a silently swallowed error.
        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        ' The recordset is set up before the data layer sees it. The cursor location comes from
        ' the shared CursorLocationProperty. The keyset cursor and read-only lock fit a method
        ' that only reads rows into a collection and never writes them back.
        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        ' The shared TimeDelay value is the timeout for every command built in this file, so
        ' changing it affects all of these lookups at once.
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            ' The command runs on the shared connection mcnnTorteTec. Nothing here opens or checks
            ' it, so it must already be assigned and usable.
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectLUAEODeductionForCriteria"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' ADO binds stored-procedure parameters by position unless NamedParameters is turned
            ' on, and it is not turned on here. The Append order must therefore match the
            ' procedure's parameter order. Swapping two lines would feed values to the wrong
            ' inputs whatever names they carry.
            .Parameters.Append(.CreateParameter("lngAEOType:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngAEOType))
            ' The pay frequency goes in as a varchar declared with a size of 12.
            .Parameters.Append(.CreateParameter("strPayFrequency:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 12, vstrPayFrequency))
            ' Earnings go in as a double, unconverted from the caller's value.
            .Parameters.Append(.CreateParameter("dblEarnings:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vdblEarning))
        End With

        ' QtacGetRecordset runs the command and fills objRecordset. Its Boolean result alone
        ' decides whether any copying happens. The third argument is the same constant 1 in every
        ' method here.
        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' The copy result overwrites blnOK, so a failed copy also makes the method return
            ' False. When the fetch fails, the collection is never touched and stays as the caller
            ' passed it.
            blnOK = CopyRstToCollForLUAEODeduction(objRecordset, rcolLUAEDeductions)
        End If

        'Release the variables used
        objCommand = Nothing
        ' Both references are dropped only on the success path. On an error, control skips these
        ' lines and the objects simply go out of scope with the method.
        objRecordset = Nothing

        ' The returned value is the last status produced: the copy's result if the fetch
        ' succeeded, otherwise the fetch's False.
        TorteTecSelectLUAEODeductionForCriteria = blnOK
        Exit Function

ErrLabel:

        With Err
            ' An error whose Source still equals the application title, compared
            ' case-insensitively through UCase, is renamed to this method. An error that already
            ' carries a different source keeps it, so the earliest specific location survives as
            ' the error passes up through nested calls.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectLUAEODeductionForCriteria"
            End If
            ' The error is re-raised with its original number and description, so a caller's
            ' handler sees the same error code.
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolTempBatchInputs with the temporary batch input rows for one company, following the
    ''' same fetch-then-copy path.
    ''' </summary>
    Public Function TorteTecSelectTempBatchInputByCompany(ByVal vlngFKCompany As Integer, ByRef rcolTempBatchInputs As clsTempBatchInputs) As Boolean

        ' As in the other methods, errors are re-raised from ErrLabel with this method's name as
        ' the source.
        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectTempBatchInputByCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' The company key is the procedure's only input.
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' This copy routine is shared with the grouped and criteria-based batch input queries.
            ' Any change to the columns it reads must hold for the results of all three
            ' procedures.
            blnOK = CopyRstToCollForTempBatchInput(objRecordset, rcolTempBatchInputs)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        ' Returns True only when both the fetch and the copy succeeded.
        TorteTecSelectTempBatchInputByCompany = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                ' The source name given here lets a caller tell which of the three batch-input
                ' lookups raised.
                .Source = "clsQTACBL.TorteTecSelectTempBatchInputByCompany"
            End If
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Runs the grouped procedure for one company; its rows are copied by the same routine as
    ''' TorteTecSelectTempBatchInputByCompany, into the same collection type.
    ''' </summary>
    Public Function TorteTecSelectTempBatchInputGroupByBatch(ByVal vlngFKCompany As Integer, ByRef rcolTempBatchInputs As clsTempBatchInputs) As Boolean

        ' Only the procedure name sets this method apart from
        ' TorteTecSelectTempBatchInputByCompany. Its result must therefore supply whatever columns
        ' CopyRstToCollForTempBatchInput reads.
        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            .ActiveConnection = mcnnTorteTec
            ' The grouping is done entirely by this procedure; this method adds no processing of
            ' its own.
            .CommandText = "qrySelectTempBatchInputGroupByBatch"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' The copy result replaces the fetch status, as in the other methods.
            blnOK = CopyRstToCollForTempBatchInput(objRecordset, rcolTempBatchInputs)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        TorteTecSelectTempBatchInputGroupByBatch = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectTempBatchInputGroupByBatch"
            End If
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolTempBatchInputs with batch input rows selected by a batch code range, a sequence
    ''' number range, a file-import flag and a company. Any limits on the ranges are left to the
    ''' procedure; this method passes them through unchecked.
    ''' </summary>
    Public Function TorteTecSelectTempBatchInputFromCriteria(ByVal vlngBatchCodeFrom As Integer, ByVal vlngBatchCodeTo As Integer, ByVal vlngSequenceNumberFrom As Integer, ByVal vlngSequenceNumberTo As Integer, ByVal vblnFileImport As Boolean, ByVal vlngFKCompany As Integer, ByRef rcolTempBatchInputs As clsTempBatchInputs) As Boolean

        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectTempBatchInputFromCriteria"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' The batch code range arrives as a from value and a to value. They are appended in
            ' that order because binding is by position.
            .Parameters.Append(.CreateParameter("lngBatchCodeFrom:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngBatchCodeFrom))
            .Parameters.Append(.CreateParameter("vlngBatchCodeTo:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngBatchCodeTo))
            ' The sequence number range follows the batch code range and is passed the same way.
            .Parameters.Append(.CreateParameter("lngSequenceNumberFrom:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngSequenceNumberFrom))
            .Parameters.Append(.CreateParameter("lngSequenceNumberTo:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngSequenceNumberTo))
            ' The Boolean is sent as an integer through CInt, which in Visual Basic turns True
            ' into -1 and False into 0. For example, vblnFileImport = True reaches the procedure
            ' as -1, not 1, so the procedure must treat any nonzero value, or -1 itself, as true.
            .Parameters.Append(.CreateParameter("blnFileImport:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, CInt(vblnFileImport)))
            ' The company key comes last here, unlike the single-parameter methods where it is the
            ' only input.
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' The rows are copied with the same routine used by the by-company and grouped batch
            ' queries.
            blnOK = CopyRstToCollForTempBatchInput(objRecordset, rcolTempBatchInputs)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        TorteTecSelectTempBatchInputFromCriteria = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectTempBatchInputFromCriteria"
            End If
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolAdditions with one company's addition rows.
    ''' </summary>
    Public Function TorteTecSelectAdditionsForCompany(ByVal vlngFKCompany As Integer, ByRef rcolAdditions As clsAdditionDeductions) As Boolean

        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectAdditionsForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' CopyRstToCollForAdditionDeduction also serves TorteTecSelectAddDedsForCompany and
            ' TorteTecSelectDeductionsForCompany. All three procedures must therefore return rows
            ' of a shape this routine can read into clsAdditionDeductions.
            blnOK = CopyRstToCollForAdditionDeduction(objRecordset, rcolAdditions)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        TorteTecSelectAdditionsForCompany = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectAdditionsForCompany"
            End If
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolAddDeds with one company's rows from the combined additions-and-deductions
    ''' procedure, into the same collection type as the separate additions and deductions lookups.
    ''' </summary>
    Public Function TorteTecSelectAddDedsForCompany(ByVal vlngFKCompany As Integer, ByRef rcolAddDeds As clsAdditionDeductions) As Boolean

        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectAddDedsForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' This is the same copy routine as the additions lookup, so a column change in one
            ' procedure's output affects how the shared routine must read the others.
            blnOK = CopyRstToCollForAdditionDeduction(objRecordset, rcolAddDeds)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        TorteTecSelectAddDedsForCompany = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectAddDedsForCompany"
            End If
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolEmployees with the employee rows that match a subcontractor UTR. The result is a
    ''' collection, so it can hold more than one employee if the procedure returns several rows.
    ''' </summary>
    Public Function TorteTecSelectEmployeeByUTR(ByVal vdblSubContractorUTR As Double, ByRef rcolEmployees As clsEmployees) As Boolean

        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectEmployeeByUTR"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' The UTR is passed as a double, not a string. A double holds whole numbers exactly up
            ' to 2^53, so a ten-digit value such as 1234567890 arrives unchanged, but any leading
            ' zeros in a textual form are lost.
            .Parameters.Append(.CreateParameter("dblSubContractorUTR:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vdblSubContractorUTR))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' Employees are copied with their own routine, separate from the other collections in
            ' this file.
            blnOK = CopyRstToCollForEmployee(objRecordset, rcolEmployees)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        TorteTecSelectEmployeeByUTR = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeeByUTR"
            End If
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolDeductions with one company's deduction rows, using the same collection type and
    ''' copy routine as the additions lookup.
    ''' </summary>
    Public Function TorteTecSelectDeductionsForCompany(ByVal vlngFKCompany As Integer, ByRef rcolDeductions As clsAdditionDeductions) As Boolean

        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean


        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectDeductionsForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' Because additions and deductions land in the same collection type, a caller must
            ' keep track of which method produced a given collection.
            blnOK = CopyRstToCollForAdditionDeduction(objRecordset, rcolDeductions)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        TorteTecSelectDeductionsForCompany = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectDeductionsForCompany"
            End If
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolLocations with the location rows for one company.
    ''' </summary>
    Public Function TorteTecSelectLocationsForCompany(ByVal vlngFKCompany As Integer, ByRef rcolLocations As clsLocations) As Boolean

        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectLocationsForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' The location rows are copied by the routine matched to clsLocations; the pattern is
            ' otherwise identical to the other company lookups.
            blnOK = CopyRstToCollForLocation(objRecordset, rcolLocations)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        TorteTecSelectLocationsForCompany = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectLocationsForCompany"
            End If
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolGeneralLedgers with one company's ledger code rows.
    ''' </summary>
    Public Function TorteTecSelectGLCodesForCompany(ByVal vlngFKCompany As Integer, ByRef rcolGeneralLedgers As clsGeneralLedgers) As Boolean

        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectGLCodesForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' If the copy fails, the method returns False even though the fetch itself succeeded.
            blnOK = CopyRstToCollForGeneralLedger(objRecordset, rcolGeneralLedgers)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        TorteTecSelectGLCodesForCompany = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectGLCodesForCompany"
            End If
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolTempGLCodes with the temporary ledger code rows matching a ledger code string, not
    ''' a company key.
    ''' </summary>
    Public Function TorteTecSelectTempGLCodebyGLCode(ByVal vstrGLCode As String, ByRef rcolTempGLCodes As clsTempGLCodes) As Boolean

        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay

        With objCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectTempGLCodeByGlCode"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' The ledger code goes in as a varchar declared with a size of 20, the only string
            ' input here besides the pay frequency.
            .Parameters.Append(.CreateParameter("strGLCode:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, vstrGLCode))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            blnOK = CopyRstToCollForTempGLCode(objRecordset, rcolTempGLCodes)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        TorteTecSelectTempGLCodebyGLCode = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectTempGLCodebyGLCode"
            End If
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolPensionFunds with the pension fund rows for one company.
    ''' </summary>
    Public Function TorteTecSelectPensionFundsForCompany(ByVal vlngFKCompany As Integer, ByRef rcolPensionFunds As clsPensionFunds) As Boolean

        On Error GoTo ErrLabel

        Dim objRecordset As ADODB.Recordset
        Dim objCommand As ADODB.Command
        Dim blnOK As Boolean

        objRecordset = New ADODB.Recordset
        With objRecordset
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Call the method in qtacDA to implement the command
        objCommand = New ADODB.Command
        objCommand.CommandTimeout = TimeDelay
        With objCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectPensionFundsForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        blnOK = mobjQtacDA.QtacGetRecordset(objCommand, objRecordset, 1)
        If blnOK = True Then
            ' The rows are copied into clsPensionFunds only when the fetch reports success, as in
            ' every other method here.
            blnOK = CopyRstToCollForPensionFund(objRecordset, rcolPensionFunds)
        End If

        'Release the variables used
        objCommand = Nothing
        objRecordset = Nothing

        TorteTecSelectPensionFundsForCompany = blnOK
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectPensionFundsForCompany"
            End If
            ' As in every method here, the error is re-raised to the caller rather than turned
            ' into a False return.
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

#End Region

End Class
