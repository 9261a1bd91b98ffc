' Wraps stored procedures, plus one ad hoc query, that run on the shared connection mcnnTorteTec.
' The select methods hand a newly created recordset back through a ByRef argument, and the update
' methods run a command and return a Boolean. Each method except the dynamic-SQL one builds an
' ADODB.Command with CommandTimeout taken from TimeDelay and appends input parameters in the order
' the procedure expects. It then passes the command to mobjTalmevikDA: TalmevikGetRecordset for
' reads and TalmevikExecuteCommand for writes. The dynamic-SQL method sends SQL text through
' TorteTecSelectRecordset instead. Update methods turn a zero row count into False, and every
' method re-raises errors through the same ErrHandler pattern rather than returning False.
Imports TALMEVIK1617DAEOY.clsQTACDA
Imports ADODB
Imports ADODB.CursorTypeEnum
Imports ADODB.LockTypeEnum
Imports ADODB.CommandTypeEnum
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports VB = Microsoft.VisualBasic

Partial Public Class clsQTACBL

#Region " Methods "

    ''' <summary>
    ''' Fills rstTorteTec with the company's employees from
    ''' qrySelectEmployeesForCompanyCheckLastPayPeriod and returns the data layer's result.
    ''' </summary>
    Public Function TorteTecSelectEmployeesForCompanyCheckLastPayPeriod( _
        ByVal vlngFKCompany As Integer, _
        ByRef rstTorteTec As ADODB.Recordset) _
    As Boolean

        ' Any runtime error that reaches this method jumps to ErrHandler, which raises it again.
        ' Callers therefore see a failure as an exception, not as a False result.
        On Error GoTo ErrHandler

        Dim lcomTorteTec As ADODB.Command

        ' A new Recordset replaces whatever the caller passed in, so the ByRef argument need not
        ' be created first. Its cursor location comes from CursorLocationProperty, and it is made
        ' keyset and read-only before it is handed to the data layer.
        rstTorteTec = New ADODB.Recordset
        With rstTorteTec
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        lcomTorteTec = New ADODB.Command
        ' The timeout comes from TimeDelay rather than the ADO default, so every command built in
        ' this class waits the same length of time.
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectEmployeesForCompanyCheckLastPayPeriod"
            .CommandType = adCmdStoredProc
            ' Size 0 is accepted for adInteger because ADO ignores size for fixed-length types.
            ' Parameters are matched by position because NamedParameters is left unset, so the
            ' append order must follow the procedure's parameter order.
            .Parameters.Append( _
                .CreateParameter( _
                    "lngFKCompany:", _
                    adInteger, _
                    adParamInput, _
                    0, _
                    vlngFKCompany))
        End With

        ' The Boolean comes straight from TalmevikGetRecordset with the third argument 1. This
        ' method adds no check of its own on how many rows came back.
        TorteTecSelectEmployeesForCompanyCheckLastPayPeriod = _
            mobjTalmevikDA.TalmevikGetRecordset( _
                lcomTorteTec, _
                rstTorteTec, _
                1)

        ' Only the success path clears the command reference. On error, the local simply goes out
        ' of scope.
        lcomTorteTec = Nothing

        Exit Function

ErrHandler:

        With Err
            ' If the error's Source equals the application title (compared case-insensitively
            ' through UCase), it is replaced with a class-qualified method name. Errors whose
            ' source is something else keep their source. Raise then passes the same number and
            ' description on to the caller.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeesForCompanyCheckLastPayPeriod"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns the RTI log rows that have the given status in rstTorteTec, read-only.
    ''' </summary>
    Public Function TorteTecSelectRTILogByStatus( _
        ByVal vstrStatus As String, _
        ByRef rstTorteTec As ADODB.Recordset) _
    As Boolean

        On Error GoTo ErrHandler

        Dim lcomTorteTec As ADODB.Command

        ' The recordset is prepared the same way as in the employee select: newly created, keyset
        ' and read-only, with the cursor location taken from CursorLocationProperty.
        rstTorteTec = New ADODB.Recordset
        With rstTorteTec
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        lcomTorteTec = New ADODB.Command
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectRTILogByStatus"
            .CommandType = adCmdStoredProc
            ' The status is sent as adVarChar with a declared size of 1. ADO needs a positive size
            ' for variable-length parameters, so 0 cannot be used here as it is for integers.
            .Parameters.Append( _
                .CreateParameter( _
                    "strStatus:", _
                    adVarChar, _
                    adParamInput, _
                    1, _
                    vstrStatus))
        End With

        ' This uses the same read path as the employee select: the command and the prepared
        ' recordset go to TalmevikGetRecordset, and its Boolean is returned unchanged.
        TorteTecSelectRTILogByStatus = _
            mobjTalmevikDA.TalmevikGetRecordset( _
                lcomTorteTec, _
                rstTorteTec, _
                1)

        lcomTorteTec = Nothing

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectRTILogByStatus"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds the employee query as SQL text instead of calling a stored procedure, then opens it
    ''' through TorteTecSelectRecordset.
    ''' </summary>
    Public Function TALMEVIKSelectEmployeesForCompanyRstDynamicSQL( _
          ByVal vlngFKCompany As Integer, _
          ByVal vblnQPayMode As Boolean, _
          ByRef rRst As ADODB.Recordset, _
          ByVal vintSelectOption As qgEmployeesForCompanySelectOptions) _
        As Boolean

        Dim lintQPayMode As Integer
        Dim strSQL As String

        On Error GoTo ErrHandler

        ' strSQL starts empty. A select option not handled below therefore leaves it empty rather
        ' than unassigned, and that empty text is still passed to TorteTecSelectRecordset.
        strSQL = ""
        ' The Boolean is turned into 1 or 0 because it is written straight into the SQL text. For
        ' example, True produces blnQPayMode = 1.
        If vblnQPayMode = True Then
            lintQPayMode = 1
        Else
            lintQPayMode = 0
        End If

        Select Case vintSelectOption

            Case qgEmployeesForCompanySelectOptions.qgSurnameAndOrForenames

                ' For example, company 42 in QPay mode yields: select lngPKEmployee, strSurname,
                ' strForenames, strStaffNo from tblEmployee where lngFKCompany = 42 AND
                ' blnQPayMode = 1 ORDER BY strSurname, strForenames ASC. vlngFKCompany is an
                ' Integer, so only digits and a possible sign are joined into the text.
                strSQL = "select lngPKEmployee, strSurname, strForenames, strStaffNo " & _
                         "from tblEmployee " & _
                         "where lngFKCompany = " & vlngFKCompany & _
                         " AND " & _
                         " blnQPayMode = " & lintQPayMode & _
                         " ORDER BY " & _
                         " strSurname, strForenames ASC"

            Case qgEmployeesForCompanySelectOptions.qgStaffNo

                ' This option returns only the key and staff number columns, ordered by staff
                ' number. Code reading this recordset must not expect the name fields.
                strSQL = "select lngPKEmployee, strStaffNo " & _
                         "from tblEmployee " & _
                         "where lngFKCompany = " & vlngFKCompany & _
                         " AND " & _
                         " blnQPayMode = " & lintQPayMode & _
                         " ORDER BY strStaffNo ASC"
        End Select

        ' Only a new Recordset is created here. No cursor location, type or lock is set, unlike
        ' the stored-procedure variant, and TorteTecSelectRecordset receives SQL text instead of a
        ' Command.
        rRst = New ADODB.Recordset

        TALMEVIKSelectEmployeesForCompanyRstDynamicSQL = _
            TorteTecSelectRecordset( _
                strSQL, _
                rRst, _
                1)

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TALMEVIKSelectEmployeesForCompanyRstDynamicSQL"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Stored-procedure counterpart of the dynamic-SQL method. The select option picks one of three
    ''' procedures, the company id and QPay flag go in as parameters, and a keyset, read-only
    ''' recordset comes back through rRst.
    ''' </summary>
    Public Function TALMEVIKSelectEmployeesForCompanyRst( _
          ByVal vlngFKCompany As Integer, _
          ByVal vblnQPayMode As Boolean, _
          ByRef rRst As ADODB.Recordset, _
          ByVal vintSelectOption As qgEmployeesForCompanySelectOptions) _
        As Boolean

        Dim lintQPayMode As Integer

        On Error GoTo ErrHandler

        rRst = New ADODB.Recordset

        With rRst
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        Dim lcomTorteTec As ADODB.Command
        lcomTorteTec = New ADODB.Command
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            ' Each supported option maps to its own procedure. There is no Case Else, so any other
            ' value leaves CommandText unset. qgNoCIS is handled here but has no branch in the
            ' dynamic-SQL version.
            Select Case vintSelectOption
                Case qgEmployeesForCompanySelectOptions.qgSurnameAndOrForenames
                    .CommandText = "qrySelectEmployeesForCompanyOption1"
                Case qgEmployeesForCompanySelectOptions.qgStaffNo
                    .CommandText = "qrySelectEmployeesForCompanyOption2"
                Case qgEmployeesForCompanySelectOptions.qgNoCIS
                    .CommandText = "qrySelectEmployeesForCompanyOption3"
            End Select
            .CommandType = adCmdStoredProc
            If vblnQPayMode = True Then
                lintQPayMode = 1
            Else
                lintQPayMode = 0
            End If

            .Parameters.Append( _
                .CreateParameter( _
                    "lngFKCompany:", _
                    adInteger, _
                    adParamInput, _
                    0, _
                    vlngFKCompany))

            ' The caller's Boolean is passed as adBoolean. It must come after the company
            ' parameter, because parameters are bound in append order.
            .Parameters.Append( _
                .CreateParameter( _
                    "blnQPayMode:", _
                    adBoolean, _
                    adParamInput, _
                    0, _
                    vblnQPayMode))

        End With

        ' The result is the data layer's Boolean. The recordset configured above is the one
        ' filled, so rRst is never Nothing when this line is reached.
        TALMEVIKSelectEmployeesForCompanyRst = _
            mobjTalmevikDA.TalmevikGetRecordset( _
                lcomTorteTec, _
                rRst, _
                1)

        lcomTorteTec = Nothing

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TALMEVIKSelectEmployeesForCompanyRst"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Runs qryUpdatep46DeclarationRTIDetails for one RTI log id and status. It returns True only
    ''' when TalmevikExecuteCommand returns True and the reported row count is not zero.
    ''' </summary>
    Public Function TorteTecUpdateP46DeclarationRTIDetails( _
        ByVal vlngFKRTILog As Integer, _
        ByVal vstrStatus As String) _
    As Boolean

        ' Holds the row count read back after TalmevikExecuteCommand. It starts at 0, so if the
        ' call leaves it unchanged, the method returns False.
        Dim lintNumRecs As Integer

        On Error GoTo ErrHandler

        Dim lcomTorteTec As ADODB.Command

        lcomTorteTec = New ADODB.Command
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandType = adCmdStoredProc
            .CommandText = "qryUpdatep46DeclarationRTIDetails"
            ' The log id is appended first and the status second, matching the positional order
            ' the procedure expects.
            .Parameters.Append( _
                .CreateParameter( _
                    "lngFKRTILog:", _
                    adInteger, _
                    adParamInput, _
                    0, _
                    vlngFKRTILog))
            .Parameters.Append( _
               .CreateParameter( _
                   "strStatus:", _
                   adVarChar, _
                   adParamInput, _
                   1, _
                   vstrStatus))
        End With

        ' Worked cases: the call returns True and reports 3 rows, so the result stays True. It
        ' returns True but reports 0 rows, so the check below overwrites the result with False. A
        ' False from the call stays False either way.
        TorteTecUpdateP46DeclarationRTIDetails = _
            mobjTalmevikDA.TalmevikExecuteCommand( _
                lcomTorteTec, _
                lintNumRecs, _
                "")

        lcomTorteTec = Nothing

        ' A count of zero becomes False even when no error occurred. False therefore covers both a
        ' failed call and an update that changed nothing.
        If lintNumRecs = 0 Then
            TorteTecUpdateP46DeclarationRTIDetails = False
        End If

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateP46DeclarationRTIDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Runs qryUpdateEmployeeFPSSubmittedFlag for one RTI log id. Unlike the status updates, it
    ''' sends no status value, and the same zero-row rule decides its result.
    ''' </summary>
    Public Function TorteTecUpdateEmployeeFPSSubmittedFlag( _
          ByVal vlngFKRTILog As Integer) _
        As Boolean

        Dim lintNumRecs As Integer

        On Error GoTo ErrHandler

        Dim lcomTorteTec As ADODB.Command

        lcomTorteTec = New ADODB.Command
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandType = adCmdStoredProc
            .CommandText = "qryUpdateEmployeeFPSSubmittedFlag"
            .Parameters.Append( _
                .CreateParameter( _
                    "lngFKRTILog:", _
                    adInteger, _
                    adParamInput, _
                    0, _
                    vlngFKRTILog))
        End With

        TorteTecUpdateEmployeeFPSSubmittedFlag = _
            mobjTalmevikDA.TalmevikExecuteCommand( _
                lcomTorteTec, _
                lintNumRecs, _
                "")

        lcomTorteTec = Nothing

        ' With no rows reported, the method returns False, so a caller cannot tell a missing log
        ' id from a failed call by the result alone.
        If lintNumRecs = 0 Then
            TorteTecUpdateEmployeeFPSSubmittedFlag = False
        End If

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateEmployeeFPSSubmittedFlag"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Company-wide form of the FPS flag update, keyed on lngFKCompany instead of an RTI log id.
    ''' The result is the call's Boolean, forced to False when the reported row count is zero.
    ''' </summary>
    Public Function TorteTecUpdateEmployeeFPSSubmittedFlagForCompany( _
        ByVal vlngFKCompany As Integer) _
    As Boolean

        Dim lintNumRecs As Integer

        On Error GoTo ErrHandler

        Dim lcomTorteTec As ADODB.Command

        lcomTorteTec = New ADODB.Command
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandType = adCmdStoredProc
            .CommandText = "qryUpdateEmployeeFPSSubmittedFlagForCompany"
            .Parameters.Append( _
                .CreateParameter( _
                    "lngFKCompany:", _
                    adInteger, _
                    adParamInput, _
                    0, _
                    vlngFKCompany))
        End With

        TorteTecUpdateEmployeeFPSSubmittedFlagForCompany = _
            mobjTalmevikDA.TalmevikExecuteCommand( _
                lcomTorteTec, _
                lintNumRecs, _
                "")

        lcomTorteTec = Nothing

        ' A company whose rows the procedure leaves untouched yields False here, not an error.
        If lintNumRecs = 0 Then
            TorteTecUpdateEmployeeFPSSubmittedFlagForCompany = False
        End If

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateEmployeeFPSSubmittedFlagForCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same shape as the P46 update, but it runs qryUpdateP46ExPatDeclarationRTIDetails. The log id
    ''' is appended before the status, and the zero-row rule applies.
    ''' </summary>
    Public Function TorteTecUpdateP46ExPatDeclarationRTIDetails( _
        ByVal vlngFKRTILog As Integer, _
        ByVal vstrStatus As String) _
    As Boolean

        Dim lintNumRecs As Integer

        On Error GoTo ErrHandler

        Dim lcomTorteTec As ADODB.Command

        lcomTorteTec = New ADODB.Command
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandType = adCmdStoredProc
            .CommandText = "qryUpdateP46ExPatDeclarationRTIDetails"
            .Parameters.Append( _
                .CreateParameter( _
                    "lngFKRTILog:", _
                    adInteger, _
                    adParamInput, _
                    0, _
                    vlngFKRTILog))
            ' The status keeps the declared size of 1 used by every status parameter in this
            ' class.
            .Parameters.Append( _
               .CreateParameter( _
                   "strStatus:", _
                   adVarChar, _
                   adParamInput, _
                   1, _
                   vstrStatus))
        End With

        TorteTecUpdateP46ExPatDeclarationRTIDetails = _
            mobjTalmevikDA.TalmevikExecuteCommand( _
                lcomTorteTec, _
                lintNumRecs, _
                "")

        lcomTorteTec = Nothing

        ' Zero reported rows turns the data layer's result into False.
        If lintNumRecs = 0 Then
            TorteTecUpdateP46ExPatDeclarationRTIDetails = False
        End If

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateP46DeclarationRTIDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Runs qryUpdatePreviousEmploymentRTIDetails with the log id and status. The result is the
    ''' call's Boolean, forced to False when no rows are reported.
    ''' </summary>
    Public Function TorteTecUpdatePreviousEmploymentRTIDetails( _
        ByVal vlngFKRTILog As Integer, _
        ByVal vstrStatus As String) _
    As Boolean

        Dim lintNumRecs As Integer

        On Error GoTo ErrHandler

        Dim lcomTorteTec As ADODB.Command

        lcomTorteTec = New ADODB.Command
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandType = adCmdStoredProc
            .CommandText = "qryUpdatePreviousEmploymentRTIDetails"
            .Parameters.Append( _
                .CreateParameter( _
                    "lngFKRTILog:", _
                    adInteger, _
                    adParamInput, _
                    0, _
                    vlngFKRTILog))
            .Parameters.Append( _
               .CreateParameter( _
                   "strStatus:", _
                   adVarChar, _
                   adParamInput, _
                   1, _
                   vstrStatus))
        End With

        TorteTecUpdatePreviousEmploymentRTIDetails = _
            mobjTalmevikDA.TalmevikExecuteCommand( _
                lcomTorteTec, _
                lintNumRecs, _
                "")

        lcomTorteTec = Nothing

        ' As in the other updates, a zero row count alone forces False, whatever the call
        ' returned.
        If lintNumRecs = 0 Then
            TorteTecUpdatePreviousEmploymentRTIDetails = False
        End If

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdatePreviousEmploymentRTIDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' P451 update for a single RTI log id. TorteTecUpdateEmployeeP451RTIDetailsForCompany is the
    ''' company-wide form and also sends a correlation id.
    ''' </summary>
    Public Function TorteTecUpdateEmployeeP451RTIDetails( _
          ByVal vlngFKRTILog As Integer, _
          ByVal vstrStatus As String) _
      As Boolean

        Dim lintNumRecs As Integer

        On Error GoTo ErrHandler

        Dim lcomTorteTec As ADODB.Command

        lcomTorteTec = New ADODB.Command
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandType = adCmdStoredProc
            .CommandText = "qryUpdateEmployeeP451RTIDetails"
            .Parameters.Append( _
                .CreateParameter( _
                    "lngFKRTILog:", _
                    adInteger, _
                    adParamInput, _
                    0, _
                    vlngFKRTILog))
            .Parameters.Append( _
                  .CreateParameter( _
                      "strStatus:", _
                      adVarChar, _
                      adParamInput, _
                      1, _
                      vstrStatus))
        End With

        TorteTecUpdateEmployeeP451RTIDetails = _
            mobjTalmevikDA.TalmevikExecuteCommand( _
                lcomTorteTec, _
                lintNumRecs, _
                "")

        lcomTorteTec = Nothing

        ' Zero reported rows means the result is False.
        If lintNumRecs = 0 Then
            TorteTecUpdateEmployeeP451RTIDetails = False
        End If

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateEmployeeP451RTIDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Company-wide P451 update with three parameters: company id, correlation id and status,
    ''' appended in that order to match the procedure.
    ''' </summary>
    Public Function TorteTecUpdateEmployeeP451RTIDetailsForCompany( _
        ByVal vlngFKCompany As Integer, _
        ByVal vstrP451CorrelationID As String, _
        ByVal vstrStatus As String) _
    As Boolean

        Dim lintNumRecs As Integer

        On Error GoTo ErrHandler

        Dim lcomTorteTec As ADODB.Command

        lcomTorteTec = New ADODB.Command
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandType = adCmdStoredProc
            .CommandText = "qryUpdateEmployeeP451RTIDetailsForCompany"
            .Parameters.Append( _
                .CreateParameter( _
                    "lngFKCompany:", _
                    adInteger, _
                    adParamInput, _
                    0, _
                    vlngFKCompany))
            ' The declared size follows the text's length, with a floor of 1 because ADO needs a
            ' positive size for variable-length parameters. For example, AB12CD gives 6, while an
            ' empty string or Nothing gives Len 0 and so a size of 1.
            .Parameters.Append( _
                .CreateParameter( _
                    "strP451CorrelationID:", _
                    adVarChar, _
                    adParamInput, _
                    Math.Max(1, Len(vstrP451CorrelationID)), _
                    vstrP451CorrelationID))
            ' Unlike the correlation id, whose size tracks its length, the status uses the fixed
            ' size of 1.
            .Parameters.Append( _
                  .CreateParameter( _
                      "strStatus:", _
                      adVarChar, _
                      adParamInput, _
                      1, _
                      vstrStatus))
        End With

        TorteTecUpdateEmployeeP451RTIDetailsForCompany = _
            mobjTalmevikDA.TalmevikExecuteCommand( _
                lcomTorteTec, _
                lintNumRecs, _
                "")

        lcomTorteTec = Nothing

        ' No matched rows for the company gives False, even though the command ran without error.
        If lintNumRecs = 0 Then
            TorteTecUpdateEmployeeP451RTIDetailsForCompany = False
        End If

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateEmployeeP451RTIDetailsForCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Runs qryUpdateEmployeeASPPRTIDetails for one RTI log id and status. It shares the
    ''' construction, zero-row rule and error path of the other single-log updates.
    ''' </summary>
    Public Function TorteTecUpdateEmployeeASPPRTIDetails( _
        ByVal vlngFKRTILog As Integer, _
        ByVal vstrStatus As String) _
    As Boolean

        Dim lintNumRecs As Integer

        On Error GoTo ErrHandler

        Dim lcomTorteTec As ADODB.Command

        lcomTorteTec = New ADODB.Command
        lcomTorteTec.CommandTimeout = TimeDelay

        With lcomTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandType = adCmdStoredProc
            .CommandText = "qryUpdateEmployeeASPPRTIDetails"
            .Parameters.Append( _
                .CreateParameter( _
                    "lngFKRTILog:", _
                    adInteger, _
                    adParamInput, _
                    0, _
                    vlngFKRTILog))
            .Parameters.Append( _
               .CreateParameter( _
                   "strStatus:", _
                   adVarChar, _
                   adParamInput, _
                   1, _
                   vstrStatus))
        End With

        ' TalmevikExecuteCommand receives the command, the counter it fills and an empty third
        ' argument, the same as in every update here.
        TorteTecUpdateEmployeeASPPRTIDetails = _
            mobjTalmevikDA.TalmevikExecuteCommand( _
                lcomTorteTec, _
                lintNumRecs, _
                "")

        lcomTorteTec = Nothing

        ' A zero count overrides a True from the call, so True means at least one row was
        ' reported.
        If lintNumRecs = 0 Then
            TorteTecUpdateEmployeeASPPRTIDetails = False
        End If

        Exit Function

ErrHandler:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                ' The source tag names this method, so its errors are reported under it when their
                ' source was the application title.
                .Source = "clsQTACBL.TorteTecUpdateEmployeeASPPRTIDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


#End Region

End Class
