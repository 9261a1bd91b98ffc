' Loads employee records and their related payroll rows into collections supplied by the caller.
' These rows are pension funds, tax credits, pay tax credits, BF and BFNI rows, last year's pay,
' additions, deductions and pay rows. Each public function builds an ADODB command on mcnnTorteTec
' and hands it, with a new recordset, to mobjTalmevikDA.TalmevikGetRecordset. Only when that
' returns True does it pass the recordset to a matching CopyRstToColl helper. Two functions send
' literal SQL text, and the rest call a named stored procedure with integer input parameters; all
' share one error path that tags and re-raises failures.
Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports TALMEVIK1617DAEOY
Imports System.Runtime.InteropServices

Partial Public Class clsQTACBL

    '=========IMPORTANT IMPORTANT IMPORTANT==============================
    '============PLEASE DO NOT MODIFY OR SAVE THIS CLASS MODULE =========
    '============IF YOU MUST MODIFY THIS CLASS MODULE, PLEASE MAKE ======
    '============ A NOTE OF WHAT CHANGES YOU HAVE MADE AND SAVE THE======
    '============CHANGED CLASS MODULE WITH A DIFFERENT NAME=============
    '============================================================ =======

    ''' <summary>
    ''' Every loader calls through this object and opens its command on mcnnTorteTec, so both must be
    ''' assigned before any loader runs. Otherwise the call fails and the error is re-raised from
    ''' ErrLabel.
    ''' </summary>
    Private mobjTalmevikDA As clsQTACDA

    ''' <summary>
    ''' Fetches every tblEmployee column for the keys listed in vstrEmployeeInClause and copies them
    ''' into rcolEmployees. The Boolean result reports the fetch only, because the copy helper is
    ''' called as a statement and its outcome is not consulted. On False, this function leaves
    ''' rcolEmployees untouched.
    ''' </summary>
    Public Function TorteTecSelectEmployeesFromInClause(ByVal vstrEmployeeInClause As String, _
                     ByRef rcolEmployees As clsEmployees) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As New ADODB.Command
        Dim rstToGet As ADODB.Recordset
        Dim strSQL As String

        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            ' vstrEmployeeInClause is pasted into the SQL unchanged, so it has to be a ready-made
            ' comma-separated list of numeric keys. For "12, 15, 40" the text ends "in ( 12, 15,
            ' 40 )". An empty string leaves nothing between the parentheses, which is not a valid
            ' IN list.
            strSQL = "SELECT * from tblEmployee " & _
                     " WHERE tblEmployee.lngPKEmployee " & _
                     " in ( " & vstrEmployeeInClause & " )"
            .CommandText = strSQL
        End With
        rstToGet = New ADODB.Recordset
        ' Only the lock type is set here, so cursor location and cursor type keep the recordset
        ' defaults. The stored-procedure loaders below also request the shared cursor location and
        ' a keyset cursor.
        rstToGet.LockType = LockTypeEnum.adLockReadOnly
        ' The recordset goes in unopened and cmdToRun supplies the query. The Boolean that comes
        ' back decides whether any rows are copied.
        TorteTecSelectEmployeesFromInClause = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rstToGet, 1)
        If TorteTecSelectEmployeesFromInClause Then
            CopyRstToCollForEmployee(rstToGet, rcolEmployees)
        End If
        ' These releases run only on the normal path. When an error jumps to ErrLabel they are
        ' skipped.
        cmdToRun = Nothing
        rstToGet = Nothing
        Exit Function
ErrLabel:
        With Err
            ' A source equal to the application title, compared case-insensitively, has no more
            ' specific origin, so it is replaced with this function's qualified name. A source
            ' that was already set to something else is kept, so the re-raised error still names
            ' where it first arose.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeesFromInClause"
            End If
            ' Re-raising with the original number and description sends the failure to the caller
            ' as an error instead of a False result. False therefore only ever means the fetch or
            ' copy reported no success.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Loads six identifying columns of one employee into rcolEmployeeList for batch use. The row
    ''' must match both the employee key and the company key, so a key that belongs to a different
    ''' company returns no row.
    ''' </summary>
    Public Function TorteTecSelectEmployeesForBatch(ByVal vlngFKCompany As Integer, _
                     ByVal vlngFKEmployee As Integer, _
                     ByRef rcolEmployeeList As clsEmployeesForCompanys) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As New ADODB.Command
        Dim rstToGet As ADODB.Recordset
        Dim strSQL As String

        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            ' Both integers are turned into text with CStr, so employee 42 in company 7 gives the
            ' filter "lngPKEmployee = 42 AND lngFKCompany = 7". Because the columns are listed
            ' rather than taken with SELECT *, CopyEmployeesForBatchRstToColl can only read these
            ' six fields.
            strSQL = "SELECT lngPKEmployee, " & _
                     " strStaffNo, strSurname, strForenames, " & _
                     "strTradingName, strPartnershipName " & _
                     " from tblEmployee  " & _
                     " WHERE tblEmployee.lngPKEmployee = " & CStr(vlngFKEmployee) & _
                     " AND lngFKCompany = " & CStr(vlngFKCompany)
            .CommandText = strSQL
        End With
        rstToGet = New ADODB.Recordset
        rstToGet.LockType = LockTypeEnum.adLockReadOnly
        ' As in the in-clause loader, the result is the fetch outcome and is not replaced by the
        ' batch copy helper's result.
        TorteTecSelectEmployeesForBatch = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rstToGet, 1)
        If TorteTecSelectEmployeesForBatch Then
            CopyEmployeesForBatchRstToColl(rstToGet, rcolEmployeeList)
        End If
        cmdToRun = Nothing
        rstToGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeesForBatch"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Runs qrySelectEmployeePensionFundsForEe for one employee and copies its rows into
    ''' rcolEmployeePensionFunds. In this and every stored-procedure loader below, a successful
    ''' fetch is followed by the copy, and the function result becomes the copy helper's return
    ''' value.
    ''' </summary>
    Public Function TorteTecSelectEmployeePensionFunds(ByVal vlngFKEmployee As Integer, _
                     ByRef rcolEmployeePensionFunds As clsEmployeePensionFunds) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        ' ADO accepts cursor location, cursor type and lock type only while a recordset is closed,
        ' so they are set before the recordset is handed over. CursorLocation comes from the
        ' shared CursorLocationProperty value. The keyset cursor and read-only lock match every
        ' other stored-procedure loader here.
        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectEmployeePensionFundsForEe"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            ' The employee key is sent as an adInteger input; size 0 is enough because a
            ' fixed-length type takes its size from the type. ADO matches stored-procedure
            ' parameters by position unless NamedParameters is set, so the order of Append calls
            ' decides the binding, not the name with its trailing colon.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectEmployeePensionFunds = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectEmployeePensionFunds Then
            ' Because the fetch result is overwritten here, a False return can come from either
            ' the query or the copy step.
            TorteTecSelectEmployeePensionFunds = CopyRstToCollForEmployeePensionFund(rsttoGet, rcolEmployeePensionFunds)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeePensionFunds"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Loads the employee's tax credit rows from qrySelectEmployeeTaxCredits into rcolTaxCredits
    ''' through CopyRstToCollForTaxCredit. The collection is passed by reference, so the helper
    ''' works on the caller's own variable.
    ''' </summary>
    Public Function TorteTecSelectEmployeeTaxCredits(ByVal vlngFKEmployee As Integer, _
                     ByRef rcolTaxCredits As clsTaxCredits) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectEmployeeTaxCredits"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectEmployeeTaxCredits = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectEmployeeTaxCredits Then
            TorteTecSelectEmployeeTaxCredits = CopyRstToCollForTaxCredit(rsttoGet, rcolTaxCredits)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeeTaxCredits"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Loads pay-level tax credit rows from qrySelectEmployeePayTaxCredits into rcolPayTaxCredits.
    ''' Its cursor settings and single employee parameter are set up exactly as in the employee tax
    ''' credit loader; only the procedure, collection type and copy helper differ.
    ''' </summary>
    Public Function TorteTecSelectEmployeePayTaxCredits(ByVal vlngFKEmployee As Integer, _
                     ByRef rcolPayTaxCredits As clsPayTaxCredits) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectEmployeePayTaxCredits"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectEmployeePayTaxCredits = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectEmployeePayTaxCredits Then
            TorteTecSelectEmployeePayTaxCredits = CopyRstToCollForPayTaxCredit(rsttoGet, rcolPayTaxCredits)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeePayTaxCredits"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Loads the employee's BF rows from qrySelectEmployeeBFs into rcolEmployeeBFs. Only the
    ''' employee key is supplied from here, with no period or company value.
    ''' </summary>
    Public Function TorteTecSelectEmployeeBFs(ByVal vlngFKEmployee As Integer, _
                     ByRef rcolEmployeeBFs As clsEmployeeBFs) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectEmployeeBFs"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectEmployeeBFs = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectEmployeeBFs Then
            TorteTecSelectEmployeeBFs = CopyRstToCollForEmployeeBF(rsttoGet, rcolEmployeeBFs)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeeBFs"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Loads the employee's BFNI rows from qrySelectEmployeeBFNIs into rcolEmployeeBFNIs via
    ''' CopyRstToCollForEmployeeBFNI. The setup and error handling follow the other single-key
    ''' stored-procedure loaders.
    ''' </summary>
    Public Function TorteTecSelectEmployeeBFNIs(ByVal vlngFKEmployee As Integer, _
                     ByRef rcolEmployeeBFNIs As clsEmployeeBFNIs) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectEmployeeBFNIs"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectEmployeeBFNIs = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectEmployeeBFNIs Then
            TorteTecSelectEmployeeBFNIs = CopyRstToCollForEmployeeBFNI(rsttoGet, rcolEmployeeBFNIs)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeeBFNIs"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Loads rows from qrySelectLastYearPayLatestbyEmployee into rcolLastYearPays. Since only the
    ''' employee key is sent, which of last year's pays are returned is decided entirely by that
    ''' procedure.
    ''' </summary>
    Public Function TorteTecSelectLastYearPaysLatestbyEmployee(ByVal vlngFKEmployee As Integer, _
                     ByRef rcolLastYearPays As clsLastYearPays) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectLastYearPayLatestbyEmployee"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectLastYearPaysLatestbyEmployee = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectLastYearPaysLatestbyEmployee Then
            TorteTecSelectLastYearPaysLatestbyEmployee = CopyRstToCollForLastYearPay(rsttoGet, rcolLastYearPays)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectLastYearPaysLatestbyEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Additions and deductions share the clsEmployeeAdditionDeductions collection type and the
    ''' CopyRstToCollForEmployeeAdditionDeduction helper. This loader differs from the deductions
    ''' loader only in naming qrySelectEmployeeAdditions.
    ''' </summary>
    Public Function TorteTecSelectEmployeeAdditions(ByVal vlngFKEmployee As Integer, _
                     ByRef rcolAdditions As clsEmployeeAdditionDeductions) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectEmployeeAdditions"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectEmployeeAdditions = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectEmployeeAdditions Then
            TorteTecSelectEmployeeAdditions = CopyRstToCollForEmployeeAdditionDeduction(rsttoGet, rcolAdditions)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeeAdditions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Mirrors the additions loader but names qrySelectEmployeeDeductions. The returned collection
    ''' has the same type as the additions one, so the caller tells the two apart by which loader
    ''' filled it.
    ''' </summary>
    Public Function TorteTecSelectEmployeeDeductions(ByVal vlngFKEmployee As Integer, _
                     ByRef rcolDeductions As clsEmployeeAdditionDeductions) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectEmployeeDeductions"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectEmployeeDeductions = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectEmployeeDeductions Then
            TorteTecSelectEmployeeDeductions = CopyRstToCollForEmployeeAdditionDeduction(rsttoGet, rcolDeductions)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeeDeductions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Loads every pay row that qrySelectPayForEmployee returns for the employee into rcolPays.
    ''' This loader, the period loader and the unique-NI-code loader all feed CopyRstToCollForPay,
    ''' so each of the three procedures has to return columns that helper can read.
    ''' </summary>
    Public Function TorteTecSelectPayForEmployee(ByVal vlngFKEmployee As Integer, _
                     ByRef rcolPays As clsPays) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectPayForEmployee"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectPayForEmployee = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectPayForEmployee Then
            TorteTecSelectPayForEmployee = CopyRstToCollForPay(rsttoGet, rcolPays)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectPayForEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Passes a tax period value, vlngTaxWM, together with the employee key to
    ''' qrySelectPayForSelectedPeriodandLater. It fills rcolPays through the same pay copy helper as
    ''' the other pay loaders.
    ''' </summary>
    Public Function TorteTecSelectPayForSelectedPeriodandLater(ByVal vlngFKEmployee As Integer, _
                                                            ByVal vlngTaxWM As Integer, _
                                                            ByRef rcolPays As clsPays) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectPayForSelectedPeriodandLater"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            ' The tax period is appended before the employee key, and ADO binds these values to
            ' the procedure's parameters in that order by default. Swapping these two lines would
            ' exchange the values: with tax period 5 and employee 42, the procedure would receive
            ' 42 as the period and 5 as the employee.
            .Parameters.Append(.CreateParameter("lngTaxWM:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngTaxWM))
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectPayForSelectedPeriodandLater = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectPayForSelectedPeriodandLater Then
            TorteTecSelectPayForSelectedPeriodandLater = CopyRstToCollForPay(rsttoGet, rcolPays)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectPayForSelectedPeriodandLater"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Sends only the employee key to qrySelectPayForEmployeeWithUniqueNICodes. The rows are copied
    ''' with CopyRstToCollForPay, the same helper used for the full pay list.
    ''' </summary>
    Public Function TorteTecSelectPayForEmployeeWithUniqueNICodes(ByVal vlngFKEmployee As Integer, _
                     ByRef rcolPays As clsPays) As Boolean
        On Error GoTo ErrLabel

        Dim cmdToRun As ADODB.Command
        Dim rsttoGet As New ADODB.Recordset

        With rsttoGet
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        cmdToRun = New ADODB.Command
        cmdToRun.CommandTimeout = TimeDelay
        With cmdToRun
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectPayForEmployeeWithUniqueNICodes"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With
        TorteTecSelectPayForEmployeeWithUniqueNICodes = mobjTalmevikDA.TalmevikGetRecordset(cmdToRun, rsttoGet, 1)
        If TorteTecSelectPayForEmployeeWithUniqueNICodes Then
            TorteTecSelectPayForEmployeeWithUniqueNICodes = CopyRstToCollForPay(rsttoGet, rcolPays)
        End If
        cmdToRun = Nothing
        rsttoGet = Nothing
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                ' The qualified name in each handler is a hand-typed literal, so a renamed or
                ' copied function keeps reporting this text until the literal is changed to match.
                .Source = "clsQTACBL.TorteTecSelectPayForEmployeeWithUniqueNICodes"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
