Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' The return value comes from the execute call, but it is forced to False when no rows change.
    ''' False therefore also means nothing was pending, and rlngRecordsAffected tells the two cases
    ''' apart.
    ''' </summary>
    Public Function TorteTecUpdateP38AToSent(ByVal vstrSQLCompanies As String, ByRef rlngRecordsAffected As Integer) As Boolean

        'Sets up a recordset of persons to be updated which is shown below.
        'Then updates the tblP38ACorrelationID table and changes the strEOYP38AStatus from 'P' to 'S' for the selected companies.

        On Error GoTo ErrorTrap

        Dim rstUpdate As ADODB.Recordset
        Dim cmdObject As New ADODB.Command

        cmdObject.CommandTimeout = TimeDelay

        With cmdObject
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            ' vstrSQLCompanies is appended straight after IN, so it must already be a bracketed
            ' list, e.g. "(12,15)" gives "IN (12,15)". Because the WHERE tests strEOYP38AStatus,
            ' rows the outer joins fill with nulls drop out. Only correlation rows linked through
            ' tblP38A to a listed company are changed.
            .CommandText = "UPDATE tblP38ACorrelationID " & _
                            "SET tblP38ACorrelationID.strEOYP38AStatus = 'S' " & _
                            "FROM tblP38ACorrelationID " & _
                            "RIGHT JOIN (tblCompany " & _
                            "LEFT JOIN tblP38A ON tblCompany.lngPKCompany = tblP38A.lngFKCompany) " & _
                            "ON tblP38ACorrelationID.lngPKP38ACorrelationID = tblP38A.lngFKP38ACorrelationID  " & _
                            "WHERE tblP38ACorrelationID.strEOYP38AStatus='P' " & _
                            "AND tblCompany.lngPKCompany IN " & vstrSQLCompanies
        End With

        rstUpdate = New ADODB.Recordset

        'Only has for form the command is to be executed on the DB
        TorteTecUpdateP38AToSent = mobjTalmevikDA.TalmevikExecuteCommand(cmdObject, rlngRecordsAffected, "")

        'Clean the command object and DB
        cmdObject = Nothing
        rstUpdate = Nothing

        ' Zero rows affected overrides a successful execute, so a second run for the same
        ' companies returns False once every 'P' is already 'S'.
        If rlngRecordsAffected = 0 Then
            TorteTecUpdateP38AToSent = False
        End If

        Exit Function

' Shared handler pattern: the error is raised again to the caller rather than swallowed.
ErrorTrap:
        Dim objError As ErrObject
        objError = VB.Err

        ' The source is renamed only when the error was raised inside this application, compared
        ' without regard to case. Errors coming from ADODB or the provider keep their own source.
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "clsQTACBL.TorteTecUpdateP38AToSent"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    Public Function TorteTecUpdateCisMonthlyToSent(ByVal vstrSQLCompanies As String, ByRef rlngRecordsAffected As Integer) As Boolean

        'Sets up a recordset of persons to be updated which is shown below.
        'Then updates the tblEOYTotal table and changes the CISMRStatus from 'P' to 'S' for the selected companies.

        On Error GoTo ErrorTrap

        Dim rstUpdate As ADODB.Recordset
        Dim cmdObject As New ADODB.Command

        cmdObject.CommandTimeout = TimeDelay

        With cmdObject
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            ' Only rows still at 'P' move to 'S', so rows already sent or in any other state are
            ' left alone. vstrSQLCompanies must be a bracketed list as above.
            .CommandText = "UPDATE tblEOYTotal " & _
                            "SET strCISMRStatus = 'S' " & _
                            "WHERE tblEOYTotal.strCISMRStatus='P' " & _
                            "AND tblEOYTotal.lngFKCompany IN " & vstrSQLCompanies
        End With

        rstUpdate = New ADODB.Recordset

        'Only has for form the command is to be executed on the DB
        TorteTecUpdateCisMonthlyToSent = mobjTalmevikDA.TalmevikExecuteCommand(cmdObject, rlngRecordsAffected, "")

        'Clean the command object and DB
        cmdObject = Nothing
        rstUpdate = Nothing

        If rlngRecordsAffected = 0 Then
            TorteTecUpdateCisMonthlyToSent = False
        End If

        Exit Function

ErrorTrap:
        Dim objError As ErrObject
        objError = VB.Err

        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "clsQTACBL.TorteTecUpdateCisMonthlyToSent"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    Public Function TorteTecUpdateCisVerToSent(ByVal vstrSQLCompanies As String, ByRef rlngRecordsAffected As Integer) As Boolean

        'Sets up a recordset of persons to be updated which is shown below.
        'Then updates the tblEmployee table and changes the CISStatus from 'P' to 'S' for the selected companies.

        On Error GoTo ErrorTrap

        Dim rstUpdate As ADODB.Recordset
        Dim cmdObject As New ADODB.Command

        cmdObject.CommandTimeout = TimeDelay

        With cmdObject
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            ' Filters on the employee's own company key; employees at any status other than 'P'
            ' keep their value.
            .CommandText = "UPDATE tblEmployee " & _
                            "SET strCISStatus = 'S' " & _
                            "WHERE tblEmployee.strCISStatus='P' " & _
                            "AND tblEmployee.lngFKCompany IN " & vstrSQLCompanies
        End With

        rstUpdate = New ADODB.Recordset

        'Only has for form the command is to be executed on the DB
        TorteTecUpdateCisVerToSent = mobjTalmevikDA.TalmevikExecuteCommand(cmdObject, rlngRecordsAffected, "")

        'Clean the command object and DB
        cmdObject = Nothing
        rstUpdate = Nothing

        If rlngRecordsAffected = 0 Then
            TorteTecUpdateCisVerToSent = False
        End If

        Exit Function

ErrorTrap:
        Dim objError As ErrObject
        objError = VB.Err

        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "clsQTACBL.TorteTecUpdateCisVerToSent"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    Public Function TorteTecUpdateWNUToSent(ByVal vstrSQLCompanies As String, ByRef rlngRecordsAffected As Integer) As Boolean

        'Sets up a recordset of persons to be updated which is shown below.
        'Then updates the tblEmployee table and changes the strWNUStatus from 'P' to 'S' for the selected companies.

        On Error GoTo ErrorTrap

        Dim rstUpdate As ADODB.Recordset
        Dim cmdObject As New ADODB.Command

        cmdObject.CommandTimeout = TimeDelay

        With cmdObject
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            .CommandText = "UPDATE tblEmployee " & _
                            "SET strWNUStatus = 'S' " & _
                            "WHERE tblEmployee.strWNUStatus='P' " & _
                            "AND tblEmployee.lngFKCompany IN " & vstrSQLCompanies
        End With

        rstUpdate = New ADODB.Recordset

        'Only has for form the command is to be executed on the DB
        TorteTecUpdateWNUToSent = mobjTalmevikDA.TalmevikExecuteCommand(cmdObject, rlngRecordsAffected, "")

        'Clean the command object and DB
        cmdObject = Nothing
        rstUpdate = Nothing

        If rlngRecordsAffected = 0 Then
            TorteTecUpdateWNUToSent = False
        End If

        Exit Function

ErrorTrap:
        Dim objError As ErrObject
        objError = VB.Err

        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "clsQTACBL.TorteTecUpdateWNUToSent"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    Public Function TorteTecUpdateP46ToSent(ByVal vstrSQLCompanies As String, ByRef rlngRecordsAffected As Integer) As Boolean

        'Sets up a recordset of persons to be updated which is shown below.
        'Then updates the tblP46Declaration table and changes the strP46Status from 'P' to 'S' for the selected companies.

        On Error GoTo ErrorTrap

        Dim rstUpdate As ADODB.Recordset
        Dim cmdObject As New ADODB.Command

        cmdObject.CommandTimeout = TimeDelay

        With cmdObject
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            ' Testing tblP46Declaration.strP46Status in the WHERE removes employees with no
            ' declaration row, so the LEFT JOIN acts as an inner join here. The company filter is
            ' on the employee, not the declaration.
            .CommandText = "UPDATE tblP46Declaration " & _
                            "SET tblP46Declaration.strP46Status = 'S' from tblEmployee LEFT JOIN tblP46Declaration ON tblEmployee.lngPKEmployee = tblP46Declaration.lngFKEmployee WHERE tblP46Declaration.strP46Status='P' AND tblEmployee.lngFKCompany IN " & vstrSQLCompanies
        End With

        rstUpdate = New ADODB.Recordset

        'Only has for form the command is to be executed on the DB
        TorteTecUpdateP46ToSent = mobjTalmevikDA.TalmevikExecuteCommand(cmdObject, rlngRecordsAffected, "")

        'Clean the command object and DB
        cmdObject = Nothing
        rstUpdate = Nothing

        If rlngRecordsAffected = 0 Then
            TorteTecUpdateP46ToSent = False
        End If

        Exit Function

ErrorTrap:
        Dim objError As ErrObject
        objError = VB.Err

        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "clsQTACBL.TorteTecUpdateP46ToSent"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    Public Function TorteTecUpdateP453ToSent(ByVal vstrSQLCompanies As String, ByRef rlngRecordsAffected As Integer) As Boolean

        'Sets up a recordset of persons to be updated which is shown below.
        'Then updates the tblPreviousEmployment table and changes the strP453Status from 'P' to 'S' for the selected companies.

        On Error GoTo ErrorTrap

        Dim rstUpdate As ADODB.Recordset
        Dim cmdObject As New ADODB.Command

        cmdObject.CommandTimeout = TimeDelay

        With cmdObject
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            ' The company filter is on tblEmployee.lngFKCompany, and only rows whose strP453Status
            ' is 'P' qualify.
            .CommandText = "UPDATE tblPreviousEmployment " & _
                    "SET  tblPreviousEmployment.strP453Status = 'S' " & _
                    "FROM tblEmployee LEFT OUTER JOIN  tblPreviousEmployment ON tblEmployee.lngPKEmployee = tblPreviousEmployment.lngFKEmployee LEFT OUTER JOIN tblCompany ON tblEmployee.lngFKCompany = tblCompany.lngPKCompany " & _
                    " WHERE tblPreviousEmployment.strP453Status='P' AND tblEmployee.lngFKCompany in " & vstrSQLCompanies
        End With

        rstUpdate = New ADODB.Recordset

        'Only has for form the command is to be executed on the DB
        TorteTecUpdateP453ToSent = mobjTalmevikDA.TalmevikExecuteCommand(cmdObject, rlngRecordsAffected, "")

        'Clean the command object and DB
        cmdObject = Nothing
        rstUpdate = Nothing

        If rlngRecordsAffected = 0 Then
            TorteTecUpdateP453ToSent = False
        End If

        Exit Function

ErrorTrap:
        Dim objError As ErrObject
        objError = VB.Err

        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "clsQTACBL.TorteTecUpdateP453ToSent"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function


    ''' <summary>
    ''' rstTorteTec is always replaced by a new recordset, so any recordset the caller passed in is no
    ''' longer referenced through this argument. The lock type defaults to read-only and is given
    ''' both to the recordset and to the data access call.
    ''' </summary>
    Public Function TorteTecSelectRecordset(ByVal vstrSQL As String, _
            ByRef rstTorteTec As ADODB.Recordset, _
            Optional ByVal vlngLockType As Object = ADODB.LockTypeEnum.adLockReadOnly) As Boolean
        'Finds records based on the SQL string passed in and sets
        'these to the passed recordset.

        On Error GoTo ErrorTrap

        Dim blnResult As Boolean
        Dim cmdObject As ADODB.Command

        rstTorteTec = New ADODB.Recordset

        With rstTorteTec
            ' Cursor location comes from the shared CursorLocationProperty setting, and a keyset
            ' cursor is requested. Both are set before the command runs.
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = vlngLockType
        End With

        cmdObject = New ADODB.Command
        cmdObject.CommandTimeout = TimeDelay

        With cmdObject
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            .CommandText = vstrSQL
        End With

        ' vstrSQL is run exactly as passed, so the caller owns its whole text.
        blnResult = mobjTalmevikDA.TalmevikGetRecordset(cmdObject, rstTorteTec, vlngLockType)

        'Clean the command object and DB
        cmdObject = Nothing
        TorteTecSelectRecordset = blnResult
        Exit Function

ErrorTrap:
        Dim objError As ErrObject
        objError = VB.Err

        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "clsQTACBL.TorteTecSelectRecordset"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    ''' <summary>
    ''' Runs usp_updatestats with a fixed database name argument, on the same connection and timeout
    ''' as every other command.
    ''' </summary>
    Public Function TorteTecUpdateStatistics() As Boolean
        'UPDATES THE STATISTICS FOR COMPUTING QUERIES USING THE DB. FOR USE ON THE SCHEDULED JOBS ARE NOT HAPPY WITH SO MANY RECORDS.

        Dim cmdObject As ADODB.Command
        ' Receives the row count from the execute call. The count is never read, so success
        ' depends only on the return value.
        Dim lngTempRecordsAffected As Integer 'SET TO ZERO AS NOT USED

        On Error GoTo ErrorTrap

        cmdObject = New ADODB.Command
        cmdObject.CommandTimeout = TimeDelay

        With cmdObject
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            .CommandText = "exec usp_updatestats talmevik0910sql"
        End With

        TorteTecUpdateStatistics = mobjTalmevikDA.TalmevikExecuteCommand(cmdObject, lngTempRecordsAffected, "")

        cmdObject = Nothing
        Exit Function

ErrorTrap:
        Dim objError As ErrObject
        objError = VB.Err

        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "clsQTACBL.TorteTecUpdateStatistics"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    Public Function TorteTecExecuteStoredProcedure(ByVal vstrStoredProcedure As String, ByVal vstrParameters As String) As Boolean
        'EXECUTES A PARTICULAR STORED PROC

        Dim cmdObject As ADODB.Command
        Dim lngTempRecordsAffected As Integer 'SET TO ZERO AS NOT USED

        On Error GoTo ErrorTrap

        cmdObject = New ADODB.Command
        cmdObject.CommandTimeout = TimeDelay

        With cmdObject
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            ' An empty parameter string sends "exec name" without a trailing space.
            If vstrParameters = "" Then 'COMMAND DOES NOT REQUIRE ANY PARAMETERS TO GO WITH IT
                .CommandText = "exec " & vstrStoredProcedure
            Else 'COMMAND DOES NEED PARAMETERS TO GO WITH IT
                .CommandText = "exec " & vstrStoredProcedure & " " & vstrParameters
            End If
        End With

        TorteTecExecuteStoredProcedure = mobjTalmevikDA.TalmevikExecuteCommand(cmdObject, lngTempRecordsAffected, "")

        cmdObject = Nothing
        Exit Function

ErrorTrap:
        Dim objError As ErrObject
        objError = VB.Err

        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "clsQTACBL.TorteTecExecuteStoredProcedure"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    ''' <summary>
    ''' Runs any text command unchanged. Unlike the update methods, zero affected rows does not turn
    ''' the result into False.
    ''' </summary>
    Public Function TorteTecExecuteCommand(ByVal vstrCommand As String) As Boolean
        'GENERIC FUNCTION TO EXECUTE A COMMAND ON THE DB. THE STRING OF THE COMMAND IS PASSED INTO THE FUNCTION.

        Dim cmdObject As ADODB.Command
        Dim lngTempRecordsAffected As Integer 'SET TO ZERO AS NOT USED

        On Error GoTo ErrorTrap

        cmdObject = New ADODB.Command
        cmdObject.CommandTimeout = TimeDelay

        With cmdObject
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            .CommandText = vstrCommand
        End With

        TorteTecExecuteCommand = mobjTalmevikDA.TalmevikExecuteCommand(cmdObject, lngTempRecordsAffected, "")

        cmdObject = Nothing
        Exit Function

ErrorTrap:
        Dim objError As ErrObject
        objError = VB.Err

        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "clsQTACBL.TorteTecExecuteCommand"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing

    End Function

    ''' <summary>
    ''' Returns True when the text parses as a Double under the current culture. Null or empty text
    ''' gives False.
    ''' </summary>
    Public Function IsNumericNet(ByVal sText As String) As Boolean
        ' TryParse always overwrites temp, setting it to 0 on failure, so the starting value has
        ' no effect on the result.
        Dim temp As Double = 32
        If Double.TryParse(sText, temp) = True Then
            Return True
        Else
            Return False
        End If

    End Function


End Class
