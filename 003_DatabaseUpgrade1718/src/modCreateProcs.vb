' Adds reporting views and lookup indexes to a SQL Server database by sending fixed T-SQL text
' over a connection the caller supplies. CreateViews and CreateIndexes each make one command from
' that connection and reuse it: they swap CommandText and call ExecuteNonQuery once per object, so
' the connection must already be open. Both return True unless a SqlException occurs. In that case
' the error is shown in a message box, the function returns False and every later statement in
' that function is skipped. CreateIndexes reads nothing that CreateViews sets, so the two can run
' in either order. No transaction is used, so objects created before a failure stay in the
' database.
Partial Module modCreateProcs
  Private mdirDebugMessages As System.IO.DirectoryInfo

  ''' <summary>
  ''' Creates nine views in a fixed order and never checks first whether any of them already exists.
  ''' If the first view is already there, CREATE VIEW raises a SqlException and the function returns
  ''' False with none of the later views attempted. The caller cannot tell a duplicate view from a
  ''' bad definition, because both only yield False. Only SqlException is caught, so errors such as
  ''' a closed connection pass straight to the caller.
  ''' </summary>
  Public Function CreateViews(ByVal vcnn As SqlClient.SqlConnection) As Boolean
    Dim lstrSQL As String
    Dim lcmdTemp As SqlClient.SqlCommand
    'Declard to the findout file info.
    lcmdTemp = vcnn.CreateCommand
    Dim lstrPath As String = ""
    lcmdTemp.CommandType = CommandType.Text
    ' The result starts as True and is set to False only in the SqlException handler.
    CreateViews = True
    lstrSQL = " "
    Try

      'We need to set up the file path to the script directory to find the file.
      lstrPath = My.Application.Info.DirectoryPath

      mdirDebugMessages = New System.IO.DirectoryInfo(lstrPath & "\qtac dev msg")


      ' CREATE VIEW must be the only statement in its batch. Each view's text is therefore passed
      ' to sp_executesql as a Unicode literal, which runs it as a batch of its own inside this
      ' BEGIN...END block. The literal's closing quote is written at the end of the view's last
      ' line.
      lstrSQL = "BEGIN" & vbNewLine
      lstrSQL = lstrSQL & "execute dbo.sp_executesql @statement = N'" & vbNewLine
      lstrSQL = lstrSQL & "create view qrySelectAutoEnrolHistoryMaxFKPayForEmployee as"
      ' Yields one row per employee holding the largest pay key found in the auto-enrolment
      ' history. For example, employee 7 with history rows for pay keys 10 and 12 gives the single
      ' row (7, 12).
      lstrSQL = lstrSQL & " select lngfkemployee, max(lngfkpay) as lngfkpay from tblautoenrolhistory group by lngfkemployee'"
      lstrSQL = lstrSQL & " END"

      lcmdTemp.CommandText = lstrSQL
      ' Each ExecuteNonQuery commits on its own. If a later view fails, the views already created
      ' remain, and the next run then fails on the first of them.
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = "BEGIN" & vbNewLine
      ' These newlines sit inside the quoted statement, so they become leading blank lines in the
      ' stored view definition. They do not change what the view returns.
      lstrSQL = lstrSQL & "execute dbo.sp_executesql @statement = N'" & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      lstrSQL = lstrSQL & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      ' No newline follows "as", so the padding spaces and the leading space of the next piece
      ' keep "as" and "SELECT" apart.
      lstrSQL = lstrSQL & "CREATE view [dbo].[qryViewClosedEmpandPay] " & vbNewLine & "as                 "
      lstrSQL = lstrSQL & " SELECT     tblEmployee.lngLastTaxWM, tblPay.lngPayStatus, tblEmployee.lngFKCompany, tblEmployee.lngLastPayStatus, tblLUPayFrequency.strPayFrequency" & vbNewLine
      lstrSQL = lstrSQL & "FROM         tblEmployee INNER JOIN" & vbNewLine
      ' Pairs each employee only with pay rows of that same employee whose lngTaxWM equals the
      ' employee's lngLastPayWM, that is, the pay rows for the period recorded as the employee's
      ' last pay.
      lstrSQL = lstrSQL & "                      tblPay ON tblEmployee.lngLastPayWM = tblPay.lngTaxWM AND tblEmployee.lngPKEmployee = tblPay.lngFKEmployee INNER JOIN" & vbNewLine
      ' The inner join to the pay-frequency lookup drops any pay row whose frequency key has no
      ' lookup entry.
      lstrSQL = lstrSQL & "                      tblLUPayFrequency AS tblLUPayFrequency ON tblPay.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency'"
      lstrSQL = lstrSQL & " END"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()
      'View qryViewIRP11DRemittancePrinted
      lstrSQL = "BEGIN" & vbNewLine
      lstrSQL = lstrSQL & "execute dbo.sp_executesql @statement = N'" & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      lstrSQL = lstrSQL & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      ' The comment above names a different view from the one this statement creates; the name
      ' here is the one that ends up in the database.
      lstrSQL = lstrSQL & "CREATE view [dbo].[qryViewIRRemittancePrinted] " & vbNewLine & "as                 "
      lstrSQL = lstrSQL & " select tblEmployee.blnIRRemittancePrinted, tblReportIRRemittance.lngFKUser, " & vbNewLine
      lstrSQL = lstrSQL & "tblCompany.lngPKCompany,tblLUPayFrequency.strPayFrequency, tblReportIRRemittance.lngPayPeriod from" & vbNewLine
      lstrSQL = lstrSQL & "tblLUPayFrequency INNER JOIN " & vbNewLine
      ' Employees and remittance report rows are both joined only through the company, so every
      ' employee of a company is paired with every report row of that company. For example, a
      ' company with 3 employees and 2 report rows gives 6 rows.
      lstrSQL = lstrSQL & "                ((tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = " & vbNewLine
      lstrSQL = lstrSQL & "                tblEmployee.lngFKCompany) INNER JOIN tblReportIRRemittance ON " & vbNewLine
      lstrSQL = lstrSQL & "                tblCompany.lngPKCompany = tblReportIRRemittance.lngFKCompany) ON " & vbNewLine
      ' The pay frequency comes from the report row, not from the employee.
      lstrSQL = lstrSQL & "                tblLUPayFrequency.lngPKLUPayFrequency = tblReportIRRemittance.lngFKLUPayFrequency'"
      lstrSQL = lstrSQL & " END"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()
      'qryViewP14P60Printed
      lstrSQL = "BEGIN" & vbNewLine
      lstrSQL = lstrSQL & "execute dbo.sp_executesql @statement = N'" & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      lstrSQL = lstrSQL & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      lstrSQL = lstrSQL & "CREATE view [dbo].[qryViewP14P60Printed] " & vbNewLine & "as                 "
      ' Selects printed-flag and status columns per employee pay row; nothing is taken from the
      ' brought-forward tables that are joined in below.
      lstrSQL = lstrSQL & " select tblEmployee.blnP14P60Printed, tblLUPayrollStatus.strPayrollStatus,tblEmployee.lngLastPayWM, " & vbNewLine
      lstrSQL = lstrSQL & "tblLUPayFrequency.strPayFrequency, tblPay.lngPayStatus, " & vbNewLine
      lstrSQL = lstrSQL & "tblCompany.lngFKSection, tblCompany.lngPKCompany , " & vbNewLine
      lstrSQL = lstrSQL & "tblEmployee.strCurTaxCode, tblEmployee.blnSubcontractor, tblEmployee.blnQPayMode" & vbNewLine
      lstrSQL = lstrSQL & "from tblLUTaxYear INNER JOIN (tblLUPayrollStatus INNER " & vbNewLine
      lstrSQL = lstrSQL & "                JOIN (tblLUPayFrequency INNER JOIN (tblLUNICode INNER JOIN " & vbNewLine
      lstrSQL = lstrSQL & "                ((((tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = " & vbNewLine
      ' The LEFT JOINs to tblEmployeeBF and tblEmployeeBFNI keep employees that have no
      ' brought-forward rows. An employee with several such rows appears once for each of them.
      lstrSQL = lstrSQL & "                tblEmployee.lngFKCompany) LEFT JOIN tblEmployeeBF ON tblEmployee.lngPKEmployee " & vbNewLine
      lstrSQL = lstrSQL & "                = tblEmployeeBF.lngFKEmployee) LEFT JOIN tblEmployeeBFNI ON " & vbNewLine
      lstrSQL = lstrSQL & "                tblEmployee.lngPKEmployee = tblEmployeeBFNI.lngFKEmployee) INNER " & vbNewLine
      ' The INNER JOIN to tblPay keeps only employees with at least one pay row. Those pay rows
      ' must also match an NI code and a tax year in their lookups, or they are dropped.
      lstrSQL = lstrSQL & "                JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) " & vbNewLine
      lstrSQL = lstrSQL & "                ON tblLUNICode.lngPKLUNICode = tblPay.lngFKLUNICode) ON " & vbNewLine
      ' In this view the pay frequency is matched through the employee's own frequency key,
      ' whereas the P45 and payslip views take it from the pay row.
      lstrSQL = lstrSQL & "                tblLUPayFrequency.lngPKLUPayFrequency = tblEmployee.lngFKLUPayFrequency) " & vbNewLine
      lstrSQL = lstrSQL & "                ON tblLUPayrollStatus.lngPKLUPayrollStatus = tblEmployee.lngFKLUPayrollStatus) " & vbNewLine
      lstrSQL = lstrSQL & "                ON tblLUTaxYear.lngPKLUTaxYear = tblPay.lngFKLUTaxYear'"
      lstrSQL = lstrSQL & " END"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = "BEGIN" & vbNewLine
      lstrSQL = lstrSQL & "execute dbo.sp_executesql @statement = N'" & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      lstrSQL = lstrSQL & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      lstrSQL = lstrSQL & "CREATE view [dbo].[qryViewP38ACorrelationIDBulk] " & vbNewLine & "as                 "
      ' Gives one row per tblP38A row that points at an existing correlation ID row; tblP38A rows
      ' with no match are left out.
      lstrSQL = lstrSQL & " SELECT     tblP38A.lngFKCompany, tblP38ACorrelationID.blnBlank, tblP38ACorrelationID.strEOYP38ACorreleationID, " & vbNewLine
      lstrSQL = lstrSQL & "                      tblP38ACorrelationID.lngPKP38ACorrelationID, tblP38A.lngFKP38ACorrelationID" & vbNewLine
      lstrSQL = lstrSQL & "FROM         tblP38A INNER JOIN" & vbNewLine
      lstrSQL = lstrSQL & "                      tblP38ACorrelationID ON tblP38A.lngFKP38ACorrelationID = tblP38ACorrelationID.lngPKP38ACorrelationID'"
      lstrSQL = lstrSQL & " END"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = "BEGIN" & vbNewLine
      lstrSQL = lstrSQL & "execute dbo.sp_executesql @statement = N'" & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      lstrSQL = lstrSQL & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      lstrSQL = lstrSQL & "CREATE view [dbo].[qryViewP45Printed] " & vbNewLine & "as                 "
      ' Unlike the P14/P60 view, the printed flag here is read from the pay row, not from the
      ' employee.
      lstrSQL = lstrSQL & " select tblPay.blnP45Printed, tblLUPayrollStatus.strPayrollStatus,tblEmployee.lngLastPayWM, " & vbNewLine
      lstrSQL = lstrSQL & "tblLUPayFrequency.strPayFrequency, tblPay.lngPayStatus, " & vbNewLine
      lstrSQL = lstrSQL & "tblCompany.lngFKSection, tblCompany.lngPKCompany from " & vbNewLine
      lstrSQL = lstrSQL & "tblLUTitle INNER JOIN (tblLUPayrollStatus INNER " & vbNewLine
      ' The RIGHT JOIN from tblDepartment keeps employees with no department or with an unmatched
      ' department key. No department column is selected, so it only affects which rows survive.
      lstrSQL = lstrSQL & "                JOIN (tblLUPayFrequency INNER JOIN (((tblDepartment RIGHT JOIN " & vbNewLine
      lstrSQL = lstrSQL & "               (tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = " & vbNewLine
      lstrSQL = lstrSQL & "                tblEmployee.lngFKCompany) ON tblDepartment.lngPKDepartment = " & vbNewLine
      lstrSQL = lstrSQL & "                tblEmployee.lngFKDepartment) LEFT JOIN tblEmployeeBF ON tblEmployee.lngPKEmployee " & vbNewLine
      lstrSQL = lstrSQL & "                = tblEmployeeBF.lngFKEmployee) INNER JOIN tblPay ON tblEmployee.lngPKEmployee " & vbNewLine
      ' The pay frequency is matched through tblPay's frequency key, so each pay row carries its
      ' own frequency.
      lstrSQL = lstrSQL & "                = tblPay.lngFKEmployee) ON tblLUPayFrequency.lngPKLUPayFrequency = tblPay.lngFKLUPayFrequency) " & vbNewLine
      lstrSQL = lstrSQL & "                ON tblLUPayrollStatus.lngPKLUPayrollStatus = tblEmployee.lngFKLUPayrollStatus) " & vbNewLine
      ' The outermost INNER JOIN to tblLUTitle leaves out any employee whose title key has no
      ' entry in the title lookup.
      lstrSQL = lstrSQL & "                ON tblLUTitle.lngPKLUTitle = tblEmployee.lngFKLUTitle'"
      lstrSQL = lstrSQL & " END"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()
      '22 Jan 2018 New View 
      lstrSQL = "BEGIN" & vbNewLine
      lstrSQL = lstrSQL & "execute dbo.sp_executesql @statement = N'" & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      lstrSQL = lstrSQL & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
      lstrSQL = lstrSQL & "CREATE view [dbo].[qryViewPayslipPrinted] " & vbNewLine & "as                  "
      ' Gives one row per pay row whose frequency, employee, company and payroll status all match
      ' their tables; a pay row failing any of these matches is left out.
      lstrSQL = lstrSQL & " select tblPay.blnPayslipPrinted, tblPay.dblnetpay, tblLUPayrollStatus.strPayrollStatus,tblLUPayFrequency.strPayFrequency, tblEmployee.blnQPayMode, " & vbNewLine
      lstrSQL = lstrSQL & "tblCompany.lngPKCompany, tblCompany.lngFKSection, tblPay.lngPayWM, tblPay.lngPayStatus  from " & vbNewLine
      lstrSQL = lstrSQL & "tblLUPayFrequency INNER JOIN " & vbNewLine
      lstrSQL = lstrSQL & "            tblPay ON tblLUPayFrequency.lngPKLUPayFrequency = tblPay.lngFKLUPayFrequency INNER JOIN" & vbNewLine
      lstrSQL = lstrSQL & "            tblEmployee ON tblPay.lngFKEmployee = tblEmployee.lngPKEmployee INNER JOIN " & vbNewLine
      lstrSQL = lstrSQL & "            tblCompany ON tblEmployee.lngFKCompany = tblCompany.lngPKCompany INNER JOIN " & vbNewLine
      lstrSQL = lstrSQL & "            tblLUPayrollStatus ON tblEmployee.lngFKLUPayrollStatus = tblLUPayrollStatus.lngPKLUPayrollStatus'"
      lstrSQL = lstrSQL & " END"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = "BEGIN" & vbNewLine
      lstrSQL = lstrSQL & "execute dbo.sp_executesql @statement = N'" & vbNewLine
      ' Here "as" has no padding, but the next piece starts with a space, so the statement still
      ' reads correctly.
      lstrSQL = lstrSQL & "Create view qryViewRTIEPSPayrollStatusSub " & vbNewLine & "as"
      ' The two MAX values are worked out separately, so they can come from different rows. For
      ' example, a company with totals for month 3 on log 20 and month 4 on log 18 gets
      ' MonthNumber 4 and PKRTILog 20.
      lstrSQL = lstrSQL & " SELECT     tblCompany.lngPKCompany, max(tblEOYTotal.lngMonthNumber) as MonthNumber, max(tblRTILog.lngPKRTILog) as PKRTILog" & vbNewLine
      lstrSQL = lstrSQL & "FROM         tblRTILog INNER JOIN" & vbNewLine
      ' Totals rows whose log key matches no log are dropped by the inner join first. The RIGHT
      ' OUTER JOIN then keeps companies that have no remaining totals, giving them NULL month and
      ' log values.
      lstrSQL = lstrSQL & "                      tblEOYTotal ON tblRTILog.lngPKRTILog = tblEOYTotal.lngFKRTILog RIGHT OUTER JOIN" & vbNewLine
      lstrSQL = lstrSQL & "                      tblCompany ON tblEOYTotal.lngFKCompany = tblCompany.lngPKCompany" & vbNewLine
      ' Inside the quoted statement, each pair of single quotes becomes one quote, so the stored
      ' view compares against 'EPS'. Because the filter runs after the outer join, a company whose
      ' only linked logs have another message type produces no row at all. Closed companies are
      ' always left out.
      lstrSQL = lstrSQL & "WHERE tblCompany.blnClosed = 0 and (tblRTILog.strRTIMessageType = ''EPS'' or tblRTILog.strRTIMessageType is null )" & vbNewLine
      lstrSQL = lstrSQL & "group by tblCompany.lngPKCompany" & vbNewLine
      lstrSQL = lstrSQL & "'"
      lstrSQL = lstrSQL & " END"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = "BEGIN" & vbNewLine
      lstrSQL = lstrSQL & "execute dbo.sp_executesql @statement = N'" & vbNewLine
      ' End 22 Jan 2018
      '27 Jan 2018 add new view
      lstrSQL = lstrSQL & "Create view vwEYUNITotals" & vbNewLine & "as"
      ' SUM skips NULLs, so a group whose NI values are all NULL gives NULL rather than zero. For
      ' example, rows (1.50, 2.00) and (2.50, 3.00) for one key give totals 4.00 and 5.00.
      lstrSQL = lstrSQL & " SELECT     lngFKEYU, SUM(dblEmployeeNI) AS dblEmployeeNITotal, SUM(dblEmployerNI) AS dblEmployerNITotal" & vbNewLine
      lstrSQL = lstrSQL & "FROM         tblEYUNI" & vbNewLine
      lstrSQL = lstrSQL & "GROUP BY lngFKEYU"
      lstrSQL = lstrSQL & "'"
      lstrSQL = lstrSQL & " END"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()


      ' End 27 Jan 2018
    Catch lexSQL As SqlClient.SqlException
      ' Shows the inner exception's full text when there is one, otherwise the SQL Server message.
      ' The dialog waits for the user before the function returns False.
      MsgBox(If(lexSQL.InnerException Is Nothing, lexSQL.Message, lexSQL.InnerException.ToString))
      CreateViews = False
    Finally
    End Try


  End Function

  ''' <summary>
  ''' Adds fifteen single-column, non-unique indexes, each guarded by a name check so that the same
  ''' batch can be run again without error. The return value and error handling work as in
  ''' CreateViews: the first SqlException, for example one caused by a missing table or column,
  ''' stops the remaining indexes and returns False.
  ''' </summary>
  Public Function CreateIndexes(ByVal vcnn As SqlClient.SqlConnection) As Boolean
    Dim lstrSQL As String
    Dim lcmdTemp As SqlClient.SqlCommand

    lcmdTemp = vcnn.CreateCommand

    lcmdTemp.CommandType = CommandType.Text

    CreateIndexes = True
    lstrSQL = " "

    Try
      ' Counts the key columns of user-table indexes with this name that are neither primary keys,
      ' unique indexes nor unique constraints, and creates the index only when the count is zero.
      ' The check covers every table, so an index of that name on another table also prevents
      ' creation. A unique index with this name is not counted, so CREATE INDEX would then meet
      ' the existing name and fail.
      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxstrEmpSurname') = 0 " & _
                " CREATE INDEX idxstrEmpSurname on tblEmployee (strSurname)"

      lcmdTemp.CommandText = lstrSQL
      ' As with the views, each statement commits as soon as it runs, so indexes created before a
      ' failure are kept.
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxstrEmpStaffNo') = 0 " & _
                " CREATE INDEX idxstrEmpStaffNo on tblEmployee (strStaffNo)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxlngLastPayWM') = 0 " & _
                " CREATE INDEX idxlngLastPayWM on tblEmployee (lngLastPayWM)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxdtmJoinDate') = 0 " & _
                " CREATE INDEX idxdtmJoinDate on tblEmployee (dtmJoinDate)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxstrCurTaxCode') = 0 " & _
                " CREATE INDEX idxstrCurTaxCode on tblEmployee (strCurTaxCode)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxdtmLeaveDate') = 0 " & _
                " CREATE INDEX idxdtmLeaveDate on tblEmployee (dtmLeaveDate)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      ' The indexes from here on are on tables other than tblEmployee; the same name-only check
      ' applies to each.
      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxstrDivisionName') = 0 " & _
                " CREATE INDEX idxstrDivisionName on tblDivision (strDivisionName)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()


      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxstrLocationName') = 0 " & _
                " CREATE INDEX idxstrLocationName on tblLocation (strLocationName)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()


      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxstrDepartmentName') = 0 " & _
                " CREATE INDEX idxstrDepartmentName on tblDepartment (strDepartmentName)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      ' These three indexes are on tblpay and cover the pay period, net pay and pay date columns.
      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxlngPaywm') = 0 " & _
                " CREATE INDEX idxlngPayWm on tblpay (lngPayWm)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxdblNetPay') = 0 " & _
                " CREATE INDEX idxdblNetPay on tblpay (dblNetPay)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxdtmPayDate') = 0 " & _
                " CREATE INDEX idxdtmPayDate on tblpay (dtmPayDate)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      ' The last two indexes are on tblCompany; once they are created, the function returns True.
      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxstrCompanyName') = 0 " & _
                " CREATE INDEX idxstrCompanyName on tblCompany (strCompanyName)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()

      lstrSQL = " if (select count(*) from " & _
                "     sys.indexes ind inner join " & _
                "     sys.index_columns ic  on " & _
                "       ind.object_id = ic.object_id and ind.index_id = ic.index_id   inner join " & _
                "    sys.columns col on " & _
                "      ic.object_id = col.object_id and ic.column_id = col.column_id   inner join " & _
                "    sys.tables t on " & _
                "       ind.object_id = t.object_id   where(ind.is_primary_key = 0 And ind.is_unique = 0)  and ind.is_unique_constraint = 0 " & _
                "    and t.is_ms_shipped = 0 and ind.name = 'idxstrClientNumber') = 0 " & _
                " CREATE INDEX idxstrClientNumber on tblCompany (strClientNumber)"

      lcmdTemp.CommandText = lstrSQL
      lcmdTemp.ExecuteNonQuery()


    Catch lexSQL As SqlClient.SqlException
      ' Same reporting as in CreateViews: inner exception text when present, otherwise the SQL
      ' Server message, and then the function returns False.
      MsgBox(If(lexSQL.InnerException Is Nothing, lexSQL.Message, lexSQL.InnerException.ToString))
      CreateIndexes = False
    Finally
    End Try

  End Function

End Module
