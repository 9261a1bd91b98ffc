Option Strict Off
Option Explicit On

Imports ADODB


'---------------------------------------------------------------------------------------
' Module   : clsQTACBL
'---------------------------------------------------------------------------------------
'
Partial Public Class clsQTACBL

    '---------------------------------------------------------------------------------------
    ' Procedure : TorteTecSelectCompanyAELetterRecord
    ' Purpose   : Wrapper procedure to QtacGetRecordset() which handles the creation and
    '           : executuon of a ADODB Command object and the creation of a ADODB Recordset
    '           : object.
    '---------------------------------------------------------------------------------------
    '
    Public Function TorteTecSelectCompanyAELetterRecord(ByVal vlngFKCompany As Integer, ByVal vlngFKPensionFund As Integer, ByRef rcolCompanyAELetterss As clsCompanyAELetterss) As Boolean

        ' Fetches the auto-enrolment letter records for one company and pension fund into
        ' rcolCompanyAELetterss. Returns True only when both the fetch and the copy succeed;
        ' errors are raised, not returned.
        Dim rstCompanyAELetters As ADODB.Recordset
        Dim cmdCompanyAELetters As ADODB.Command

        ' From here on, any failure is routed to ErrHandler, including failures inside
        ' QtacGetRecordset and the copy routine.
        On Error GoTo ErrHandler

        'Create a new recordset
        rstCompanyAELetters = New ADODB.Recordset

        'Set the properties of the recordset
        With rstCompanyAELetters

            .CursorLocation = CursorLocationProperty
            ' Keyset cursor with read-only locking, since the rows are only read and copied, never
            ' written back. If CursorLocationProperty selects a client-side cursor, ADO supplies a
            ' static cursor whatever this line asks for.
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdCompanyAELetters = New ADODB.Command

        'Set the properties of the command object
        With cmdCompanyAELetters

            ' CommandTimeout is in seconds; in ADO a value of 0 means waiting with no limit.
            .CommandTimeout = TimeDelay
            ' The command runs on the class-level connection mcnnTorteTec, which every method here
            ' shares. ADO raises an error if that connection is not open when the command
            ' executes.
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectCompanyAELetterRecord"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            ' ADO binds stored procedure parameters by position unless the command's
            ' NamedParameters is set. Company must therefore be appended before pension fund to
            ' match the procedure's parameter order; the names, with their trailing colon, are
            ' kept as they stand.
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKCompany))
            .Parameters.Append(.CreateParameter("lngFKPensionFund:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKPensionFund))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectCompanyAELetterRecord = mobjQtacDA.QtacGetRecordset(cmdCompanyAELetters, rstCompanyAELetters, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectCompanyAELetterRecord = True Then

            ' The copy runs only after a successful fetch, and its result replaces the fetch
            ' result, so True means both steps succeeded. When the fetch returns False, the
            ' caller's collection is never handed to the copy routine.
            TorteTecSelectCompanyAELetterRecord = CopyRstToCollForCompanyAELetters(rstCompanyAELetters, rcolCompanyAELetterss)

        End If

        'Tidy up
        cmdCompanyAELetters = Nothing
        ' These release lines are skipped when an error jumps to ErrHandler. In that case the
        ' command and recordset references are dropped only when the method ends.
        rstCompanyAELetters = Nothing

        ' Without this exit, a successful call would fall through into ErrHandler and raise an
        ' error anyway.
        Exit Function

ErrHandler:

        With Err

            ' Only an error whose Source matches this application's title, compared without regard
            ' to case, is relabelled with the class and method name. Errors raised inside ADODB or
            ' the data-access layer keep their own Source, so the caller can still see where they
            ' began.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectCompanyAELetterRecord"
            ' The error is raised again with its number and description unchanged. A failure
            ' anywhere in this method therefore reaches the caller as a runtime error, never as a
            ' False return value.
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : TorteTecSelectLatestPayNIsForEmployee
    ' Purpose   : Wrapper procedure to QtacGetRecordset() which handles the creation and
    '           : executuon of a ADODB Command object and the creation of a ADODB Recordset
    '           : object.
    '---------------------------------------------------------------------------------------
    '
    Public Function TorteTecSelectLatestPayNIsForEmployee(ByVal vlngFKEmployee As Integer, ByRef rcolPayNIs As clsPayNIs) As Boolean

        ' Fetches the latest NI rows for one employee into rcolPayNIs. Unlike the other NI queries
        ' here, it is keyed by employee rather than by pay record.
        Dim rstPayNIs As ADODB.Recordset
        Dim cmdPayNIs As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPayNIs = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPayNIs

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPayNIs = New ADODB.Command

        'Set the properties of the command object
        With cmdPayNIs


            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectLatestPayNIsForEmployee"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            ' Only the employee key is sent; which pay counts as latest is decided by the stored
            ' procedure.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKEmployee))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectLatestPayNIsForEmployee = mobjQtacDA.QtacGetRecordset(cmdPayNIs, rstPayNIs, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectLatestPayNIsForEmployee = True Then

            TorteTecSelectLatestPayNIsForEmployee = CopyRstToCollForPayNI(rstPayNIs, rcolPayNIs)

        End If

        'Tidy up
        cmdPayNIs = Nothing
        rstPayNIs = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectLatestPayNIsForEmployee"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : TorteTecSelectPayPeriodLatestSuperseded
    ' Purpose   : Wrapper procedure to QtacGetRecordset() which handles the creation and
    '           : executuon of a ADODB Command object and the creation of a ADODB Recordset
    '           : object.  This the superseded version of the procedure of same name
    '---------------------------------------------------------------------------------------
    '
    Public Function TorteTecSelectPayPeriodLatestSuperseded(ByVal vlngFKEmployee As Integer, ByVal vlngTaxWM As Integer, ByRef rcolPays As clsPays) As Boolean

        ' Fetches pay rows for one employee and the given vlngTaxWM value into rcolPays. It
        ' returns True only when both the fetch and the copy succeed.
        Dim rstPays As ADODB.Recordset
        Dim cmdPays As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPays = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPays

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPays = New ADODB.Command

        'Set the properties of the command object
        With cmdPays

            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            ' The stored procedure called is qrySelectPayPeriodLatest. Only this method's name
            ' carries the Superseded suffix, so the rows returned depend entirely on what that
            ' procedure does.
            .CommandText = "qrySelectPayPeriodLatest"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKEmployee))
            ' Appended after the employee key; with positional binding the tax parameter must stay
            ' second.
            .Parameters.Append(.CreateParameter("lngTaxWM:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngTaxWM))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPayPeriodLatestSuperseded = mobjQtacDA.QtacGetRecordset(cmdPays, rstPays, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPayPeriodLatestSuperseded = True Then

            TorteTecSelectPayPeriodLatestSuperseded = CopyRstToCollForPay(rstPays, rcolPays)

        End If

        'Tidy up
        cmdPays = Nothing
        rstPays = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPayPeriodLatestSuperseded"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : TorteTecSelectPayNIs
    ' Purpose   : Wrapper procedure to QtacGetRecordset() which handles the creation and
    '           : executuon of a ADODB Command object and the creation of a ADODB Recordset
    '           : object.
    '---------------------------------------------------------------------------------------
    '
    Public Function TorteTecSelectPayNIs(ByVal vlngFKPay As Integer, ByRef rcolPayNIs As clsPayNIs) As Boolean

        ' Fetches the NI rows for one pay record into rcolPayNIs. It uses the same copy routine as
        ' every other NI query in this class.
        Dim rstPayNIs As ADODB.Recordset
        Dim cmdPayNIs As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPayNIs = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPayNIs

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPayNIs = New ADODB.Command

        'Set the properties of the command object
        With cmdPayNIs


            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectPayNIs"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKPay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKPay))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPayNIs = mobjQtacDA.QtacGetRecordset(cmdPayNIs, rstPayNIs, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPayNIs = True Then

            TorteTecSelectPayNIs = CopyRstToCollForPayNI(rstPayNIs, rcolPayNIs)

        End If

        'Tidy up
        cmdPayNIs = Nothing
        rstPayNIs = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPayNIs"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    '---------------------------------------------------------------------------------------
    ' Procedure : TorteTecSelectPayNIsInDescOrder
    ' Purpose   : Wrapper procedure to QtacGetRecordset() which handles the creation and
    '           : executuon of a ADODB Command object and the creation of a ADODB Recordset
    '           : object.
    '---------------------------------------------------------------------------------------
    '
    Public Function TorteTecSelectPayNIsInDescOrder(ByVal vlngFKPay As Integer, ByRef rcolPayNIs As clsPayNIs) As Boolean

        ' Takes the same pay key and uses the same copy routine as TorteTecSelectPayNIs. Any
        ' descending order comes only from the stored procedure named below.
        Dim rstPayNIs As ADODB.Recordset
        Dim cmdPayNIs As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPayNIs = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPayNIs

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPayNIs = New ADODB.Command

        'Set the properties of the command object
        With cmdPayNIs


            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectPayNIsInDescOrder"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKPay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKPay))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPayNIsInDescOrder = mobjQtacDA.QtacGetRecordset(cmdPayNIs, rstPayNIs, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPayNIsInDescOrder = True Then

            TorteTecSelectPayNIsInDescOrder = CopyRstToCollForPayNI(rstPayNIs, rcolPayNIs)

        End If

        'Tidy up
        cmdPayNIs = Nothing
        rstPayNIs = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPayNIsInDescOrder"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


    ''' <summary>
    ''' Fetches NI rows for one pay record through qrySelectPayNIsWithNoRefunds. Which rows count as
    ''' refunds is decided in the stored procedure, not here.
    ''' </summary>
    Public Function TorteTecSelectPayNIsWithNoRefunds(ByVal vlngFKPay As Integer, ByRef rcolPayNIs As clsPayNIs) As Boolean

        Dim rstPayNIs As ADODB.Recordset
        Dim cmdPayNIs As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPayNIs = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPayNIs

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPayNIs = New ADODB.Command

        'Set the properties of the command object
        With cmdPayNIs


            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectPayNIsWithNoRefunds"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKPay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKPay))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPayNIsWithNoRefunds = mobjQtacDA.QtacGetRecordset(cmdPayNIs, rstPayNIs, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPayNIsWithNoRefunds = True Then

            TorteTecSelectPayNIsWithNoRefunds = CopyRstToCollForPayNI(rstPayNIs, rcolPayNIs)

        End If

        'Tidy up
        cmdPayNIs = Nothing
        rstPayNIs = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPayNIsWithNoRefunds"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


    ''' <summary>
    ''' Counterpart of TorteTecSelectPayNIsWithNoRefunds, calling qrySelectPayNIsWithRefundsOnly with
    ''' the same single pay key. Both fill a clsPayNIs through the same copy routine.
    ''' </summary>
    Public Function TorteTecSelectPayNIsWithRefundsOnly(ByVal vlngFKPay As Integer, ByRef rcolPayNIs As clsPayNIs) As Boolean

        Dim rstPayNIs As ADODB.Recordset
        Dim cmdPayNIs As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPayNIs = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPayNIs

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPayNIs = New ADODB.Command

        'Set the properties of the command object
        With cmdPayNIs


            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectPayNIsWithRefundsOnly"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKPay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKPay))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPayNIsWithRefundsOnly = mobjQtacDA.QtacGetRecordset(cmdPayNIs, rstPayNIs, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPayNIsWithRefundsOnly = True Then

            TorteTecSelectPayNIsWithRefundsOnly = CopyRstToCollForPayNI(rstPayNIs, rcolPayNIs)

        End If

        'Tidy up
        cmdPayNIs = Nothing
        rstPayNIs = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPayNIsWithRefundsOnly"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : TorteTecSelectPayAdditionDeductions
    ' Purpose   : Wrapper procedure to QtacGetRecordset() which handles the creation and
    '           : executuon of a ADODB Command object and the creation of a ADODB Recordset
    '           : object.
    '---------------------------------------------------------------------------------------
    '
    Public Function TorteTecSelectPayAdditionDeductions(ByVal vlngFKPay As Integer, ByRef rcolPayAdditionDeductions As clsPayAdditionDeductions) As Boolean

        ' Fetches the addition and deduction rows for one pay record into
        ' rcolPayAdditionDeductions. Returns True only when both the fetch and the copy succeed.
        Dim rstPayAdditionDeductions As ADODB.Recordset
        Dim cmdPayAdditionDeductions As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPayAdditionDeductions = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPayAdditionDeductions

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPayAdditionDeductions = New ADODB.Command

        'Set the properties of the command object
        With cmdPayAdditionDeductions

            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectPayAdditionDeductions"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKPay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKPay))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPayAdditionDeductions = mobjQtacDA.QtacGetRecordset(cmdPayAdditionDeductions, rstPayAdditionDeductions, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPayAdditionDeductions = True Then

            TorteTecSelectPayAdditionDeductions = CopyRstToCollForPayAdditionDeduction(rstPayAdditionDeductions, rcolPayAdditionDeductions)

        End If

        'Tidy up
        cmdPayAdditionDeductions = Nothing
        rstPayAdditionDeductions = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPayAdditionDeductions"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


    ''' <summary>
    ''' Fetches absence rows for one pay record. The stored procedure name is the singular
    ''' qrySelectPayAbsence, although the method and collection names are plural.
    ''' </summary>
    Public Function TorteTecSelectPayAbsences(ByVal vlngFKPay As Integer, ByRef rcolPayAbsences As clsPayAbsences) As Boolean

        Dim rstPayAbsences As ADODB.Recordset
        Dim cmdPayAbsences As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPayAbsences = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPayAbsences

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPayAbsences = New ADODB.Command

        With cmdPayAbsences

            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectPayAbsence"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKPay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKPay))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPayAbsences = mobjQtacDA.QtacGetRecordset(cmdPayAbsences, rstPayAbsences, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPayAbsences = True Then

            TorteTecSelectPayAbsences = CopyRstToCollForPayAbsence(rstPayAbsences, rcolPayAbsences)

        End If

        'Tidy up
        cmdPayAbsences = Nothing
        rstPayAbsences = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPayAbsences"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


    ''' <summary>
    ''' Fetches sickness rows for one pay record through the singular-named procedure
    ''' qrySelectPaySick.
    ''' </summary>
    Public Function TorteTecSelectPaySicks(ByVal vlngFKPay As Integer, ByRef rcolPaySicks As clsPaySicks) As Boolean

        Dim rstPaySicks As ADODB.Recordset
        Dim cmdPaySicks As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPaySicks = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPaySicks

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPaySicks = New ADODB.Command

        With cmdPaySicks

            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectPaySick"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKPay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKPay))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPaySicks = mobjQtacDA.QtacGetRecordset(cmdPaySicks, rstPaySicks, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPaySicks = True Then

            TorteTecSelectPaySicks = CopyRstToCollForPaySick(rstPaySicks, rcolPaySicks)

        End If

        'Tidy up
        cmdPaySicks = Nothing
        rstPaySicks = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPaySicks"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    '---------------------------------------------------------------------------------------
    ' Procedure : TorteTecSelectPaySickForEMployee
    ' Purpose   : Wrapper procedure to QtacGetRecordset() which handles the creation and
    '           : executuon of a ADODB Command object and the creation of a ADODB Recordset
    '           : object. This procedure returns all Sick records for the given Employee
    '---------------------------------------------------------------------------------------
    '
    Public Function TorteTecSelectPaySickForEmployee(ByVal vlngPKEmployee As Integer, ByRef rcolPaySicks As clsPaySicks) As Boolean

        ' Fetches every sick record for one employee, not just one pay record. It shares
        ' CopyRstToCollForPaySick with TorteTecSelectPaySicks, so both fill the same collection type.
        Dim rstPaySicks As ADODB.Recordset
        Dim cmdPaySicks As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPaySicks = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPaySicks

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPaySicks = New ADODB.Command

        With cmdPaySicks

            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectPaySickForEmployee"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            ' The employee key arrives as vlngPKEmployee and is sent under the procedure parameter
            ' lngFKEmployee:.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngPKEmployee))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPaySickForEmployee = mobjQtacDA.QtacGetRecordset(cmdPaySicks, rstPaySicks, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPaySickForEmployee = True Then

            TorteTecSelectPaySickForEmployee = CopyRstToCollForPaySick(rstPaySicks, rcolPaySicks)

        End If

        'Tidy up
        cmdPaySicks = Nothing
        rstPaySicks = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPaySickForEmployee"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : TorteTecSelectPaySMPForEmployee
    ' Purpose   : Wrapper procedure to QtacGetRecordset() which handles the creation and
    '           : executuon of a ADODB Command object and the creation of a ADODB Recordset
    '           : object. This procedure returns all SMP records for the given Employee
    '---------------------------------------------------------------------------------------
    '
    Public Function TorteTecSelectPaySMPForEmployee(ByVal vlngPKEmployee As Integer, ByRef rcolPaySMPs As clsPaySMPs) As Boolean

        ' Fetches every SMP record for one employee into rcolPaySMPs. Returns True only when both
        ' the fetch and the copy succeed.
        Dim rstPaySMPs As ADODB.Recordset
        Dim cmdPaySMPs As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPaySMPs = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPaySMPs

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPaySMPs = New ADODB.Command

        With cmdPaySMPs

            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectPaySMPForEmployee"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngPKEmployee))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPaySMPForEmployee = mobjQtacDA.QtacGetRecordset(cmdPaySMPs, rstPaySMPs, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPaySMPForEmployee = True Then

            TorteTecSelectPaySMPForEmployee = CopyRstToCollForPaySMP(rstPaySMPs, rcolPaySMPs)

        End If

        'Tidy up
        cmdPaySMPs = Nothing
        rstPaySMPs = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPaySMPForEmployee"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


    '---------------------------------------------------------------------------------------
    ' Procedure : TorteTecSelectPaySAPForEmployee
    ' Purpose   : Wrapper procedure to QtacGetRecordset() which handles the creation and
    '           : executuon of a ADODB Command object and the creation of a ADODB Recordset
    '           : object. This procedure returns all SAP records for the given Employee
    '---------------------------------------------------------------------------------------
    '
    Public Function TorteTecSelectPaySAPForEmployee(ByVal vlngPKEmployee As Integer, ByRef rcolPaySAPs As clsPaySAPs) As Boolean

        ' Fetches every SAP record for one employee into rcolPaySAPs. Returns True only when both
        ' the fetch and the copy succeed.
        Dim rstPaySAPs As ADODB.Recordset
        Dim cmdPaySAPs As ADODB.Command

        On Error GoTo ErrHandler

        'Create a new recordset
        rstPaySAPs = New ADODB.Recordset

        'Set the properties of the recordset
        With rstPaySAPs

            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly

        End With

        'Create a new command object for the database call
        cmdPaySAPs = New ADODB.Command

        With cmdPaySAPs

            .CommandTimeout = TimeDelay
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectPaySAPForEmployee"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngPKEmployee))

        End With

        'Call QtacGetRecordset() with the command object in order to obtain
        'a recordset
        TorteTecSelectPaySAPForEmployee = mobjQtacDA.QtacGetRecordset(cmdPaySAPs, rstPaySAPs, 1)

        'Copy records from the recordset to the collection object
        If TorteTecSelectPaySAPForEmployee = True Then

            TorteTecSelectPaySAPForEmployee = CopyRstToCollForPaySAP(rstPaySAPs, rcolPaySAPs)

        End If

        'Tidy up
        cmdPaySAPs = Nothing
        rstPaySAPs = Nothing

        Exit Function

ErrHandler:

        With Err

            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectPaySAPForEmployee"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


End Class
