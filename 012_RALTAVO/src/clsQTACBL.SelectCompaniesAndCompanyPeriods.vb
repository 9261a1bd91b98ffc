' Reads payroll data from the database over the shared connection mcnnTorteTec, returning either a
' single count or rows copied into a collection the caller passes in. Every method builds an ADODB
' command, either inline SQL with positional "?" markers or a stored procedure with one input
' parameter, and gives it the class-wide TimeDelay timeout. It then passes the command, with a
' fresh read-only recordset, to mobjTalmevikDA.TalmevikGetRecordset. Count methods read the single
' RECORDCOUNT column and return 0 when the fetch reports failure. Collection methods pass the
' recordset to the matching CopyRstToCollFor routine and return True only when both the fetch and
' the copy succeed. Errors are re-raised to the caller, not swallowed.
Option Strict Off
Option Explicit On

Imports ADODB
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

  ''' <summary>
  ''' Counts employees of open companies who are in QPay mode and are not casual workers. This is
  ''' the same filter as TorteTecSelectEntityCount("EMPLOYEE", True), so a change to one should be made
  ''' to the other.
  ''' </summary>
  Public Function TorteTecSelectEmployeeWorkers() As Integer
    '**********************************************************************************************
    ' Description : Will count all current Employees from the tblEmployee
    ' Parameters  :
    ' Returns     : Count as Integer
    '**********************************************************************************************

    Const cstrProcName As String = "clsQTACBL.TorteTecSelectEmployeeWorkers"

    ' The handler at the end re-raises rather than returning a value, so a query that fails with a
    ' runtime error reaches the caller as an error, not as a count of 0.
    On Error GoTo VBErrorHandler

    Dim lstrSQLStatement As String
    Dim lobjCmd As New ADODB.Command
    Dim lblnOK As Boolean
    Dim lrstPays As ADODB.Recordset

    ' TimeDelay is shared class state and CInt rounds it, so a value of 30.6 becomes a 31-second
    ' command timeout.
    lobjCmd.CommandTimeout = CInt(TimeDelay)

    With lobjCmd
      .ActiveConnection = mcnnTorteTec
      .CommandType = ADODB.CommandTypeEnum.adCmdText

      ' The join through lngFKCompany leaves out any employee whose company row is missing. The
      ' WHERE clause then drops closed companies, casual workers and employees not in QPay mode.
      ' The statement has no parameters, so it is sent exactly as built.
      lstrSQLStatement = "SELECT COUNT(*) AS RECORDCOUNT FROM tblEmployee, tblCompany" & _
                         " WHERE tblEmployee.lngFKCompany = tblCompany.lngPKCompany" & _
                          " AND tblCompany.blnClosed = 0 and tblEmployee.blnCasualWorker = 0 " & _
                         " AND tblEmployee.blnQPayMode = 1"


      .CommandText = lstrSQLStatement
    End With

    lrstPays = New ADODB.Recordset
    ' Only the lock type is set; cursor location and cursor type stay at the Recordset defaults,
    ' which is enough to read one aggregate row.
    lrstPays.LockType = ADODB.LockTypeEnum.adLockReadOnly

    ' Get the count of Employees
    lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstPays, 1)
    ' The command is released straight after the fetch because only the recordset is read from
    ' here on.
    lobjCmd = Nothing

    ' COUNT(*) without GROUP BY always yields exactly one row, so MoveFirst lands on a row
    ' whenever the fetch succeeds. A fetch that reports failure gives 0, which callers cannot tell
    ' apart from a true count of zero.
    If lblnOK Then
      With lrstPays
         .MoveFirst()
        TorteTecSelectEmployeeWorkers = CType(lrstPays.Fields("RECORDCOUNT").Value, Integer)

      End With
    Else
      TorteTecSelectEmployeeWorkers = 0
    End If


    lrstPays = Nothing

    Exit Function

VBErrorHandler:
    ' The source is compared case-insensitively with the application title. When they match, the
    ' error is stamped with this procedure's name; any other source is kept, so the component that
    ' raised it stays visible. Err.Raise passes the same number and description up. The cleanup
    ' lines above are skipped on this path, so the command and recordset are simply left
    ' unreferenced.
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = cstrProcName
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
   
  End Function

  ''' <summary>
  ''' Builds one of three COUNT queries, chosen by a case-insensitive test of vstrEntityType.
  ''' "EMPLOYEE" counts non-casual employees of open companies with the requested QPay flag, and
  ''' "COMPANY" counts open companies. Any other value counts every row of the table named "tbl"
  ''' followed by that value. vblnQPayMode is used only on the employee branch.
  ''' </summary>
  Public Function TorteTecSelectEntityCount(ByVal vstrEntityType As String,
                         Optional ByVal vblnQPayMode As Boolean = True) As Integer
    '**********************************************************************************************
    ' Description : Will count all current records of the requested entity
    ' Parameters  : The entity type
    '             : The QPay mode for Employees
    ' Returns     : Count as Integer
    '**********************************************************************************************

    Const cstrProcName As String = "clsQTACBL.TorteTecSelectEntityCount"

    On Error GoTo VBErrorHandler

    Dim lblnOK As Boolean
    Dim lstrQPayMode As String
    Dim lstrSQLStatement As String
    Dim lobjCmd As New ADODB.Command
    Dim lrstCounts As ADODB.Recordset

    lobjCmd.CommandTimeout = CInt(TimeDelay)

    With lobjCmd
      .ActiveConnection = mcnnTorteTec
      .CommandType = ADODB.CommandTypeEnum.adCmdText

      If UCase(vstrEntityType) = "EMPLOYEE" Then
        ' The table name is built from the caller's own text, so "Employee" gives tblEmployee and
        ' "EMPLOYEE" gives tblEMPLOYEE; whether both resolve depends on the database's identifier
        ' case rules. The WHERE clause itself always names tblEmployee.
        lstrSQLStatement = "SELECT COUNT(*) AS RECORDCOUNT FROM tbl" & vstrEntityType & _
                           ", tblCompany WHERE tblEmployee.lngFKCompany = tblCompany.lngPKCompany" & _
                           " AND tblCompany.blnClosed = 0"

        ' The flag is written into the SQL as a literal 1 or 0. The default True produces "AND
        ' tblEmployee.blnQPayMode = 1", the same filter that TorteTecSelectEmployeeWorkers uses.
        If vblnQPayMode Then
          lstrQPayMode = "1"
        Else
          lstrQPayMode = "0"
        End If
        lstrSQLStatement = lstrSQLStatement & _
                           " AND tblEmployee.blnQPayMode = " & lstrQPayMode & " and tblEmployee.blnCasualWorker = 0 "

      ElseIf UCase(vstrEntityType) = "COMPANY" Then
        ' Counts open companies only, with no employee join.
        lstrSQLStatement = "SELECT COUNT(*) AS RECORDCOUNT FROM tblCompany where blnClosed = 0 "
      Else
        ' The name is wrapped in square brackets, and each closing bracket inside it is doubled so
        ' it cannot end the identifier early. For example, "Pay" becomes [tblPay] and "a]b"
        ' becomes [tbla]]b]. Appending "" turns a Nothing argument into an empty string, giving
        ' [tbl]. No blnClosed filter or other condition applies on this branch.
        lstrSQLStatement = "SELECT COUNT(*) AS RECORDCOUNT FROM [tbl" & Replace(vstrEntityType & "", "]", "]]") & "]"
      End If
      .CommandText = lstrSQLStatement
    End With

    lrstCounts = New ADODB.Recordset
    lrstCounts.LockType = ADODB.LockTypeEnum.adLockReadOnly

    ' The same call, with the same trailing 1, is used by every method in this file, so the count
    ' and collection methods share one fetch path.
    lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstCounts, 1)
    lobjCmd = Nothing

    ' As in the employee count, the single aggregate row is read, and a fetch that reports failure
    ' becomes 0.
    If lblnOK Then
      With lrstCounts
        .MoveFirst()
        TorteTecSelectEntityCount = CType(lrstCounts.Fields("RECORDCOUNT").Value, Integer)
      End With
    Else
      TorteTecSelectEntityCount = 0
    End If


    lrstCounts = Nothing

    Exit Function

VBErrorHandler:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = cstrProcName
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
   
  End Function

  ''' <summary>
  ''' Counts pay rows reached from one company through its employees. The key arrives as a String
  ''' but is bound to an integer parameter, so it must hold an integer value; Option Strict Off lets
  ''' the conversion happen implicitly.
  ''' </summary>
  Public Function TorteTecSelectPayRecordsCountForCompany(ByVal vlngPKCompany As String _
                         ) As Integer
    '**********************************************************************************************
    ' Description : Will count all Pays for the requested Company
    ' Parameters  : The key for the required Company
    ' Returns     : Count as Integer
    '**********************************************************************************************

    Const cstrProcName As String = "clsQTACBL.TorteTecSelectPayRecordsCountForCompany"

    On Error GoTo VBErrorHandler

    Dim lblnOK As Boolean

    Dim lrstPays As ADODB.Recordset
    Dim lstrSQLStatement As String
    Dim lobjCmd As New ADODB.Command


    lobjCmd.CommandTimeout = CInt(TimeDelay)

    With lobjCmd
      .ActiveConnection = mcnnTorteTec
      .CommandType = ADODB.CommandTypeEnum.adCmdText

      ' Both joins are inner joins, so an employee with no pays adds nothing, and
      ' count(tblPay.lngPKPay) counts only non-null pay keys. Because of the blnClosed condition,
      ' a closed company returns 0 even when it has pay rows, and so does an unknown key.
      lstrSQLStatement = " SELECT     count(tblPay.lngPKPay) as RECORDCOUNT " & _
      " FROM         tblCompany INNER JOIN " & _
                      "tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany INNER JOIN " & _
                      "tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee" & _
        " WHERE tblCompany.lngPkCompany = ?" & _
        " AND tblCompany.blnClosed = 0 "


      .CommandText = lstrSQLStatement
      ' The single "?" marker is filled by position from this one appended parameter, so its name
      ' text is only a label. A size of 0 is accepted because adInteger is a fixed-length type.
      .Parameters.Append(.CreateParameter("lngPKCompany:", ADODB.DataTypeEnum.adInteger,
              ADODB.ParameterDirectionEnum.adParamInput, 0, vlngPKCompany))
    End With

    lrstPays = New ADODB.Recordset
    lrstPays.LockType = ADODB.LockTypeEnum.adLockReadOnly

    ' Get the details for this Company
    lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstPays, 1)
    ' Released before the result is read; only the recordset is used after this point.
    lobjCmd = Nothing

    ' The aggregate row always exists on success, and a fetch that reports failure is turned into
    ' 0, the same rule as the other counts.
    If lblnOK Then
      With lrstPays
        .MoveFirst()
        TorteTecSelectPayRecordsCountForCompany = CType(lrstPays.Fields("RECORDCOUNT").Value, Integer)
      End With
    Else
      TorteTecSelectPayRecordsCountForCompany = 0
    End If


    lrstPays = Nothing

    Exit Function

VBErrorHandler:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = cstrProcName
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
  
  End Function

    ''' <summary>
    ''' Loads companies through the stored procedure qrySelectCompanies. Which rows come back and in
    ''' what order is decided inside the procedure, not here.
    ''' </summary>
    Public Function TorteTecSelectCompanies(ByRef rcolCompanys As clsCompanys) As Boolean
        '**********************************************************************************************
        ' Description : Will get all current Self or Assisted Companies from the table
        ' Parameters  : The required Companies collection
        ' Returns     : True if companies collection loaded successfully, false otherwise
        '**********************************************************************************************

        Const cstrProcName As String = "clsQTACBL.TorteTecSelectCompanies"

        On Error GoTo VBErrorHandler

        Dim lblnOK As Boolean
        Dim lrstCompanys As ADODB.Recordset
        Dim lobjCmd As ADODB.Command

        ' Unlike the count methods, the row-returning methods use the class setting
        ' CursorLocationProperty and a keyset cursor, so the copy routine gets a scrollable,
        ' read-only recordset.
        lrstCompanys = New ADODB.Recordset
        With lrstCompanys
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lobjCmd = New ADODB.Command
        lobjCmd.CommandTimeout = CInt(TimeDelay)

        With lobjCmd
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectCompanies"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
        End With

        ' If the fetch reports failure, the copy is skipped and that False becomes the result.
        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstCompanys, 1)

        If lblnOK Then

            ' lblnOK is overwritten with the copy result, so the method returns True only when
            ' both the fetch and the copy succeed.
            lblnOK = CopyRstToCollForCompany(lrstCompanys, rcolCompanys)

        End If

        ' These releases run only on the normal path; an error jumps past them to the handler.
        lobjCmd = Nothing
        lrstCompanys = Nothing

        TorteTecSelectCompanies = lblnOK

        Exit Function

VBErrorHandler:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = cstrProcName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Selects every tblCompany column for rows whose strClientNumber equals the argument. There is
    ''' no blnClosed condition, so closed companies with that number are included. If several rows
    ''' share the number, all of them are passed to the copy routine.
    ''' </summary>
    Public Function TorteTecSelectCompanyByClientNumber(ByVal vstrClientNumber As String, ByRef rcolCompanys As clsCompanys) As Boolean
        '**********************************************************************************************
        ' Description : Will get all current Self or Assisted Companies from the table based on the strClientNumber
        ' Parameters  : The client number
        '             : The required Companies collection
        ' Returns     : True if companies collection loaded successfully, false otherwise
        '**********************************************************************************************

        Const cstrProcName As String = "clsQTACBL.TorteTecSelectCompanyByClientNumber"

        On Error GoTo VBErrorHandler

        Dim lblnOK As Boolean

        Dim lrstCompanys As ADODB.Recordset
        Dim lobjCmd As ADODB.Command

        lrstCompanys = New ADODB.Recordset
        With lrstCompanys
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lobjCmd = New ADODB.Command
        lobjCmd.CommandTimeout = CInt(TimeDelay)
        With lobjCmd
            .ActiveConnection = mcnnTorteTec
            .CommandText = "SELECT TBLCOMPANY.* FROM TBLCOMPANY " &
                " WHERE tblCompany.strClientNumber = ?"
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            ' ADO needs a nonzero size for a variable-length adVarChar parameter, so the size is
            ' the string length but never less than 1. "AB12" gives size 4, and an empty string
            ' gives size 1 with value "". Appending "" turns a Nothing argument into an empty
            ' string, so the value sent is never Nothing.
            .Parameters.Append(.CreateParameter("strClientNumber:", ADODB.DataTypeEnum.adVarChar,
                    ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(vstrClientNumber), 1), vstrClientNumber & ""))
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstCompanys, 1)
        ' Same rule as the other loaders: the copy runs only after a successful fetch, and its
        ' result becomes the return value.
        If lblnOK Then

            lblnOK = CopyRstToCollForCompany(lrstCompanys, rcolCompanys)

        End If

        lobjCmd = Nothing
        lrstCompanys = Nothing

        TorteTecSelectCompanyByClientNumber = lblnOK

        Exit Function

VBErrorHandler:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = cstrProcName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Takes no parameter. Selection and ordering live in qrySelectCompaniesbyClientCode, and rows
    ''' are copied with the same routine as TorteTecSelectCompanies.
    ''' </summary>
    Public Function TorteTecSelectCompaniesbyClientCode(ByRef rcolCompanys As clsCompanys) As Boolean
        '**********************************************************************************************
        ' Description : Will get all current Self or Assisted Companies from the table
        ' Parameters  : The required Companies collection
        ' Returns     : True if companies collection loaded successfully, false otherwise
        '**********************************************************************************************

        Const cstrProcName As String = "clsQTACBL.TorteTecSelectCompaniesbyClientCode"

        On Error GoTo VBErrorHandler

        Dim lrstCompanys As ADODB.Recordset
        Dim lobjCmd As ADODB.Command
        Dim lblnOK As Boolean

        ' The cursor setup matches TorteTecSelectCompanies, since both recordsets feed
        ' CopyRstToCollForCompany.
        lrstCompanys = New ADODB.Recordset
        With lrstCompanys
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lobjCmd = New ADODB.Command
        lobjCmd.CommandTimeout = CInt(TimeDelay)

        With lobjCmd
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectCompaniesbyClientCode"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstCompanys, 1)
        If lblnOK Then

            lblnOK = CopyRstToCollForCompany(lrstCompanys, rcolCompanys)

        End If

        lobjCmd = Nothing
        lrstCompanys = Nothing

        ' Returns the combined fetch-and-copy result. A runtime error leaves through the handler
        ' instead and sets no return value.
        TorteTecSelectCompaniesbyClientCode = lblnOK

        Exit Function

VBErrorHandler:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = cstrProcName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Loads one employee's pay history through qrySelectPayHistoryByEmployee. Unlike the
    ''' company-period loaders below, this method takes the collection first and the key second.
    ''' </summary>
    Public Function TorteTecSelectPayHistoryByEmployee(ByRef rcolPayHistorys As clsPayHistorys _
                                                           , ByVal vlngFKEmployee As Integer) As Boolean
        '**********************************************************************************************
        ' Description : Will get all current Employee PayHistory from the tblHistory
        ' Parameters  : The required PayHistory collection
        '             : A key to Employee
        ' Returns     : True if PayHistory collection loaded successfully, false otherwise
        '**********************************************************************************************

        Const cstrProcName As String = "clsQTACBL.TorteTecSelectPayHistoryByEmployee"

        On Error GoTo VBErrorHandler

        Dim lblnOK As Boolean
        Dim lrstHistory As ADODB.Recordset
        Dim lobjCmd As ADODB.Command

        lrstHistory = New ADODB.Recordset
        With lrstHistory
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lobjCmd = New ADODB.Command

        lobjCmd.CommandTimeout = CInt(TimeDelay)

        With lobjCmd
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectPayHistoryByEmployee"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' For a stored procedure, ADO binds appended parameters by position unless named
            ' parameters are switched on. The trailing-colon name is therefore only a label, and
            ' the key goes to the procedure's first parameter as an integer.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger,
                    ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstHistory, 1)
        If lblnOK Then

            ' The copy runs only after a successful fetch, so a True result means both steps
            ' succeeded.
            lblnOK = CopyRstToCollForPayHistory(lrstHistory, rcolPayHistorys)

        End If

        lobjCmd = Nothing
        lrstHistory = Nothing

        TorteTecSelectPayHistoryByEmployee = lblnOK

        Exit Function

VBErrorHandler:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = cstrProcName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' The month, week, two-week and four-week loaders share one shape with the department and
    ''' division loaders that follow. Each takes the company key first and the collection second,
    ''' and sends one integer lngFKCompany parameter to a stored procedure. Each then copies the
    ''' rows with a routine matched to its collection type.
    ''' </summary>
    Public Function TorteTecSelectCompanyMonthsForCompany(ByVal vlngFKCompany As Integer _
                                                     , ByRef rcolCompanyMonths As clsCompanyMonths) As Boolean
        '**********************************************************************************************
        ' Description : Will get all Company Months for this Company from the table
        ' Parameters  : The key for the Company
        '             : The required Company Months collection
        ' Returns     : True if collection loaded successfully, false otherwise
        '**********************************************************************************************

        Const cstrProcName As String = "clsQTACBL.TorteTecSelectCompanyMonthsForCompany"


        On Error GoTo VBErrorHandler

        Dim lblnOK As Boolean
        Dim lrstCompanyMonths As ADODB.Recordset
        Dim lobjCmd As ADODB.Command

        lrstCompanyMonths = New ADODB.Recordset
        With lrstCompanyMonths
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lobjCmd = New ADODB.Command
        lobjCmd.CommandTimeout = CInt(TimeDelay)

        With lobjCmd
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectCompanyMonthsForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger,
                    ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        ' A fetch that reports failure skips the copy and returns False directly.
        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstCompanyMonths, 1)
        If lblnOK Then

            ' Each period type has its own copy routine, so a change to this procedure's result
            ' columns means checking CopyRstToCollForCompanyMonth as well.
            lblnOK = CopyRstToCollForCompanyMonth(lrstCompanyMonths, rcolCompanyMonths)

        End If

        lobjCmd = Nothing
        lrstCompanyMonths = Nothing

        TorteTecSelectCompanyMonthsForCompany = lblnOK

        Exit Function

VBErrorHandler:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = cstrProcName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Loads a company's weekly periods; apart from the procedure name, the copy routine and the
    ''' collection type, it follows the month loader step for step.
    ''' </summary>
    Public Function TorteTecSelectCompanyWeeksForCompany(ByVal vlngFKCompany As Integer _
                                                    , ByRef rcolCompanyWeeks As clsCompanyWeeks) As Boolean
        '**********************************************************************************************
        ' Description : Will get all Company Weeks for this Company from the table
        ' Parameters  : The key for the Company
        '             : The required Company Weeks collection
        ' Returns     : True if collection loaded successfully, false otherwise
        '**********************************************************************************************

        Const cstrProcName As String = "clsQTACBL.TorteTecSelectCompanyWeeksForCompany"


        On Error GoTo VBErrorHandler

        Dim lblnOK As Boolean
        Dim lrstCompanyWeeks As ADODB.Recordset
        Dim lobjCmd As ADODB.Command

        lrstCompanyWeeks = New ADODB.Recordset
        With lrstCompanyWeeks
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lobjCmd = New ADODB.Command
        lobjCmd.CommandTimeout = CInt(TimeDelay)

        With lobjCmd
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectCompanyWeeksForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger,
                    ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstCompanyWeeks, 1)
        If lblnOK Then

            ' CopyRstToCollForCompanyWeek reads the columns qrySelectCompanyWeeksForCompany
            ' returns, so the two must change together.
            lblnOK = CopyRstToCollForCompanyWeek(lrstCompanyWeeks, rcolCompanyWeeks)

        End If

        lobjCmd = Nothing
        lrstCompanyWeeks = Nothing

        TorteTecSelectCompanyWeeksForCompany = lblnOK

        Exit Function

VBErrorHandler:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = cstrProcName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Loads a company's two-week periods from qrySelectCompanyTwoWeeksForCompany into a
    ''' clsCompanyTwoWeeks collection.
    ''' </summary>
    Public Function TorteTecSelectCompanyTwoWeeksForCompany(ByVal vlngFKCompany As Integer _
                                                       , ByRef rcolCompanyTwoWeeks As clsCompanyTwoWeeks) As Boolean
        '**********************************************************************************************
        ' Description : Will get all Company Two Weeks for this Company from the table
        ' Parameters  : The key for the Company
        '             : The required Company Two Weeks collection
        ' Returns     : True if collection loaded successfully, false otherwise
        '**********************************************************************************************

        Const cstrProcName As String = "clsQTACBL.TorteTecSelectCompanyTwoWeeksForCompany"


        On Error GoTo VBErrorHandler

        Dim lblnOK As Boolean
        Dim lrstCompanyTwoWeeks As ADODB.Recordset
        Dim lobjCmd As ADODB.Command

        lrstCompanyTwoWeeks = New ADODB.Recordset
        With lrstCompanyTwoWeeks
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lobjCmd = New ADODB.Command
        lobjCmd.CommandTimeout = CInt(TimeDelay)

        With lobjCmd
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectCompanyTwoWeeksForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger,
                    ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstCompanyTwoWeeks, 1)
        If lblnOK Then

            ' The result combines fetch and copy, as in the other loaders.
            lblnOK = CopyRstToCollForCompanyTwoWeek(lrstCompanyTwoWeeks, rcolCompanyTwoWeeks)

        End If

        lobjCmd = Nothing
        lrstCompanyTwoWeeks = Nothing

        TorteTecSelectCompanyTwoWeeksForCompany = lblnOK

        Exit Function

VBErrorHandler:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = cstrProcName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Loads a company's four-week periods from qrySelectCompanyFourWeeksForCompany into a
    ''' clsCompanyFourWeeks collection.
    ''' </summary>
    Public Function TorteTecSelectCompanyFourWeeksForCompany(ByVal vlngFKCompany As Integer _
                                                         , ByRef rcolCompanyFourWeeks As clsCompanyFourWeeks) As Boolean
        '**********************************************************************************************
        ' Description : Will get all Company Four Weeks for this Company from the table
        ' Parameters  : The key for the Company
        '             : The required Company Four Weeks collection
        ' Returns     : True if collection loaded successfully, false otherwise
        '**********************************************************************************************

        Const cstrProcName As String = "clsQTACBL.TorteTecSelectCompanyFourWeeksForCompany"

        On Error GoTo VBErrorHandler

        Dim lblnOK As Boolean
        Dim lrstCompanyFourWeeks As ADODB.Recordset
        Dim lobjCmd As ADODB.Command

        lrstCompanyFourWeeks = New ADODB.Recordset
        With lrstCompanyFourWeeks
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lobjCmd = New ADODB.Command
        lobjCmd.CommandTimeout = CInt(TimeDelay)

        With lobjCmd
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectCompanyFourWeeksForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger,
                    ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstCompanyFourWeeks, 1)
        If lblnOK Then

            ' CopyRstToCollForCompanyFourWeek must match the procedure's columns, as with the
            ' other period types.
            lblnOK = CopyRstToCollForCompanyFourWeek(lrstCompanyFourWeeks, rcolCompanyFourWeeks)

        End If

        lobjCmd = Nothing
        lrstCompanyFourWeeks = Nothing

        TorteTecSelectCompanyFourWeeksForCompany = lblnOK

        Exit Function

VBErrorHandler:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = cstrProcName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Loads a company's departments through qrySelectDepartmentsForCompany. The company key is
    ''' passed as an integer, and any filtering of closed companies happens inside the procedure, if
    ''' at all.
    ''' </summary>
    Public Function TorteTecSelectDepartmentsForCompany(ByVal vlngFKCompany As Integer _
                                               , ByRef rcolDepartments As clsDepartments) As Boolean
        '**********************************************************************************************
        ' Description : Will get all Departments for this Company from the table
        ' Parameters  : The key for the Company
        '             : The required Departments collection
        ' Returns     : True if departments collection loaded successfully, false otherwise
        '**********************************************************************************************

        Const cstrProcName As String = "clsQTACBL.TorteTecSelectDepartmentsForCompany"


        On Error GoTo VBErrorHandler

        Dim lblnOK As Boolean
        Dim lrstDepartment As ADODB.Recordset
        Dim lobjCmd As ADODB.Command

        lrstDepartment = New ADODB.Recordset
        With lrstDepartment
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lobjCmd = New ADODB.Command
        lobjCmd.CommandTimeout = CInt(TimeDelay)

        With lobjCmd
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectDepartmentsForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger,
                    ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstDepartment, 1)
        If lblnOK Then

            ' The copy result replaces the fetch result, so True requires both to succeed.
            lblnOK = CopyRstToCollForDepartment(lrstDepartment, rcolDepartments)

        End If

        lobjCmd = Nothing
        lrstDepartment = Nothing

        TorteTecSelectDepartmentsForCompany = lblnOK

        Exit Function

VBErrorHandler:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = cstrProcName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Loads a company's divisions through qrySelectDivisionsForCompany, with the same key handling
    ''' and return rule as the department loader.
    ''' </summary>
    Public Function TorteTecSelectDivisionsForCompany(ByVal vlngFKCompany As Integer _
                                                     , ByRef rcolDivisions As clsDivisions) As Boolean
        '**********************************************************************************************
        ' Description : Will get all Division for this Company from the table
        ' Parameters  : The key for the Company
        '             : The required Divisions collection
        ' Returns     : True if divisions collection loaded successfully, false otherwise
        '**********************************************************************************************

        Const cstrProcName As String = "clsQTACBL.TorteTecSelectDivisionsForCompany"


        On Error GoTo VBErrorHandler

        Dim lblnOK As Boolean
        Dim lrstDivision As ADODB.Recordset
        Dim lobjCmd As ADODB.Command

        lrstDivision = New ADODB.Recordset
        With lrstDivision
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lobjCmd = New ADODB.Command
        lobjCmd.CommandTimeout = CInt(TimeDelay)

        With lobjCmd
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectDivisionsForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger,
                    ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lobjCmd, lrstDivision, 1)
        If lblnOK Then

            ' The rows are copied by the division-specific routine, whose expected columns must
            ' match the procedure's output.
            lblnOK = CopyRstToCollForDivision(lrstDivision, rcolDivisions)

        End If

        lobjCmd = Nothing
        lrstDivision = Nothing

        TorteTecSelectDivisionsForCompany = lblnOK

        Exit Function

VBErrorHandler:
        ' As in every handler here, only errors whose source is the application title are
        ' relabelled with this procedure name before being raised again.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = cstrProcName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
End Class
