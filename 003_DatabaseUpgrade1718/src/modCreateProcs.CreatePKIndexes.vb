' Adds a nonclustered single-column primary key to each table in a long, fixed list, then creates
' three stored procedures over tblBeneficiaryType, all through one SQL Server connection passed in
' by the caller. The single function builds a T-SQL batch for each step, puts it on one reused
' SqlCommand and runs it with ExecuteNonQuery, in the order written. Before adding a key, each
' step counts the table's existing primary keys in INFORMATION_SCHEMA, so a rerun passes over
' tables that already have one. The first SqlException ends the run, shows its message in a box
' and makes the Boolean result False. Statements that ran before the failure stay applied.
Partial Module modCreateProcs

  ''' <summary>
  ''' Returns True when every statement ran without a SqlException, and False after the first
  ''' statement that raised one. vcnn must be open: ExecuteNonQuery on a closed connection throws
  ''' InvalidOperationException, which the Catch below does not handle, so it reaches the caller. A
  ''' Nothing connection fails at CreateCommand, which sits before the Try.
  ''' </summary>
  Public Function CreatePKIndexes(ByVal vcnn As SqlClient.SqlConnection) As Boolean
    'Create primary keys
    Dim cmdProcedureCreate As SqlClient.SqlCommand
    ' Result flag. It is cleared only in the Catch, and the Finally copies it into the return
    ' value, so the result is decided in one place.
    Dim fOK As Boolean

    ' One command object serves every step, and only its CommandText changes between runs. Any
    ' setting put on it here, such as a timeout, applies to all statements. It carries no
    ' Transaction and no parameters, so each statement commits on its own, and nothing needs
    ' clearing between steps.
    cmdProcedureCreate = vcnn.CreateCommand()
    ' Text, because every CommandText is an ad hoc batch with IF/ALTER or BEGIN/EXECUTE in it, not
    ' the bare name of a stored procedure.
    cmdProcedureCreate.CommandType = System.Data.CommandType.Text
    ' A Boolean starts as False in VB. Without this assignment, the function would report failure
    ' even when every step succeeds.
    fOK = True

    ' Holds the batch for the current step. Each key step assigns it in full, and each procedure
    ' step starts it again with = before appending with &=, so no text from an earlier step
    ' carries over.
    Dim strSQL As String = " "

    ' One Try covers every step, with no handling per step. The first SqlException skips all the
    ' steps after it. Because no transaction spans the steps, keys added before a failure remain.
    ' On a rerun, those steps find their key and do nothing.
    Try

      'tblAdditionDeduction
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblAdditionDeduction') = 0 " & _
                                                                " ALTER TABLE tblAdditionDeduction" & _
                                                                " ADD CONSTRAINT tblAdditionDeduction_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKAdditionDeduction] ASC)"
      ' The batch counts the PRIMARY KEY rows for TABLE_NAME 'tblAdditionDeduction' in
      ' INFORMATION_SCHEMA.TABLE_CONSTRAINTS, and adds tblAdditionDeduction_PK on
      ' lngPKAdditionDeduction only when that count is 0. Example: on the first run there is no
      ' key, the count is 0 and the key is added. On a second run the count is 1, 1 = 0 is false,
      ' and the batch ends without changing the table.
      cmdProcedureCreate.CommandText = strSQL
      ' The row count that ExecuteNonQuery returns is discarded. Whether the key was added or
      ' skipped is never reported; only failure is. If the key can't be built, SQL Server raises
      ' an error that arrives here as a SqlException and jumps to the Catch. Causes include a
      ' missing table, a missing column, a nullable column, or repeated values.
      cmdProcedureCreate.ExecuteNonQuery()

      'tblAudit
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblAudit') = 0 " & _
                                                                " ALTER TABLE tblAudit" & _
                                                                " ADD CONSTRAINT tblAudit_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKAudit] ASC)"
      ' The count matches any primary key on tblAudit, whatever its name. A key created earlier
      ' under a name other than tblAudit_PK therefore also makes this step skip. The constraint
      ' name matters only when a key is actually added.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblBankAccount
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblBankAccount') = 0 " & _
                                                                " ALTER TABLE tblBankAccount" & _
                                                                " ADD CONSTRAINT tblBankAccount_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKBankAccount] ASC)"
      ' Constraint names must be unique within a schema. If an object named tblBankAccount_PK
      ' already exists, the ADD fails even though tblBankAccount itself has no key.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblBatchNumber
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblBatchNumber') = 0 " & _
                                                                " ALTER TABLE tblBatchNumber" & _
                                                                " ADD CONSTRAINT tblBatchNumber_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKBatchNumber] ASC)"
      ' The check filters on TABLE_NAME only, not TABLE_SCHEMA. A primary key on a same-named
      ' tblBatchNumber in another schema visible to the login also counts and makes this step
      ' skip.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblBillingRate
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblBillingRate') = 0 " & _
                                                                " ALTER TABLE tblBillingRate" & _
                                                                " ADD CONSTRAINT tblBillingRate_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKBillingRate] ASC)"
      ' NONCLUSTERED builds a separate index on lngPKBillingRate and leaves the table's row
      ' storage as it is. A clustered index already on tblBillingRate does not block the key.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCISMonthlyReturn
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCISMonthlyReturn') = 0 " & _
                                                                " ALTER TABLE tblCISMonthlyReturn" & _
                                                                " ADD CONSTRAINT tblCISMonthlyReturn_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCISMonthlyReturn] ASC)"
      ' Adding the key reads every row to build the index and check uniqueness. On a large
      ' tblCISMonthlyReturn this is slow, and a statement that runs past the command's timeout
      ' raises a SqlException and ends the run.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCompany
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCompany') = 0 " & _
                                                                " ALTER TABLE tblCompany" & _
                                                                " ADD CONSTRAINT tblCompany_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCompany] ASC)"
      ' Example of the uniqueness rule: two rows of tblCompany holding lngPKCompany = 5 make the
      ' ALTER fail with a duplicate-key error. The Catch shows the message, and none of the later
      ' tables are processed.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCompanyExtension
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCompanyExtension') = 0 " & _
                                                                " ALTER TABLE tblCompanyExtension" & _
                                                                " ADD CONSTRAINT tblCompanyExtension_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCompanyExtension] ASC)"
      ' ASC only sets the sort order of the index on lngPKCompanyExtension. It has no effect on
      ' which values are allowed.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCompanyFourWeek
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCompanyFourWeek') = 0 " & _
                                                                " ALTER TABLE tblCompanyFourWeek" & _
                                                                " ADD CONSTRAINT tblCompanyFourWeek_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCompanyFourWeek] ASC)"
      ' No key here refers to another table. The order of the blocks matters only because a
      ' failure stops every block after it, so tblCompanyFourWeek is reached only if all earlier
      ' steps succeeded.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCompanyIndex
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCompanyIndex') = 0 " & _
                                                                " ALTER TABLE tblCompanyIndex" & _
                                                                " ADD CONSTRAINT tblCompanyIndex_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCompanyIndex] ASC)"
      ' SQL Server refuses a primary key on a nullable column. lngPKCompanyIndex must already be
      ' declared NOT NULL, or this step raises an error and ends the run.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCompanyLink
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCompanyLink') = 0 " & _
                                                                " ALTER TABLE tblCompanyLink" & _
                                                                " ADD CONSTRAINT tblCompanyLink_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCompanyLink] ASC)"
      ' Table and column names are literals in the string, not parameters. To cover another table,
      ' copy a block and change all four names: the TABLE_NAME literal, the ALTER TABLE target,
      ' the constraint name and the column name. tblCompanyLink, for instance, pairs with
      ' lngPKCompanyLink.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCompanyMonth
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCompanyMonth') = 0 " & _
                                                                " ALTER TABLE tblCompanyMonth" & _
                                                                " ADD CONSTRAINT tblCompanyMonth_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCompanyMonth] ASC)"
      ' Once added, the key rejects any insert or update that would repeat an lngPKCompanyMonth
      ' value or set it to NULL.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCompanyStandardGL
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCompanyStandardGL') = 0 " & _
                                                                " ALTER TABLE tblCompanyStandardGL" & _
                                                                " ADD CONSTRAINT tblCompanyStandardGL_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCompanyStandardGL] ASC)"
      ' CONSTRAINT_TYPE = 'PRIMARY KEY' leaves out UNIQUE and FOREIGN KEY rows. A unique
      ' constraint already on lngPKCompanyStandardGL does not stop the primary key from being
      ' added.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCompanyTwoWeek
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCompanyTwoWeek') = 0 " & _
                                                                " ALTER TABLE tblCompanyTwoWeek" & _
                                                                " ADD CONSTRAINT tblCompanyTwoWeek_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCompanyTwoWeek] ASC)"
      ' The leading space in each concatenated piece keeps the words apart once joined. Without
      ' the space before ADD, the text would read tblCompanyTwoWeekADD and the batch would fail to
      ' parse.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCompanyWeek
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCompanyWeek') = 0 " & _
                                                                " ALTER TABLE tblCompanyWeek" & _
                                                                " ADD CONSTRAINT tblCompanyWeek_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCompanyWeek] ASC)"
      ' The count subquery always returns one row, with 0 when tblCompanyWeek has no constraints,
      ' so the IF always has a value to compare.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblConfiguration
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblConfiguration') = 0 " & _
                                                                " ALTER TABLE tblConfiguration" & _
                                                                " ADD CONSTRAINT tblConfiguration_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKConfiguration] ASC)"
      ' Adding a primary key takes a schema-modification lock on tblConfiguration while the index
      ' is built. Other sessions using the table wait until this statement finishes.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblContact
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblContact') = 0 " & _
                                                                " ALTER TABLE tblContact" & _
                                                                " ADD CONSTRAINT tblContact_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKContact] ASC)"
      ' A missing tblContact gives a count of 0. The IF passes, and the ALTER then reports that
      ' the table can't be found, which stops the run. Every listed table must exist before this
      ' function is called.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblCustomer
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblCustomer') = 0 " & _
                                                                " ALTER TABLE tblCustomer" & _
                                                                " ADD CONSTRAINT tblCustomer_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKCustomer] ASC)"
      ' A missing lngPKCustomer column fails the same way: the existence check passes, and the
      ' ALTER raises a column-not-found error.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblDefaultCompany
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblDefaultCompany') = 0 " & _
                                                                " ALTER TABLE tblDefaultCompany" & _
                                                                " ADD CONSTRAINT tblDefaultCompany_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKDefaultCompany] ASC)"
      ' The values already in lngPKDefaultCompany are left as they are. The step only adds a
      ' constraint and its index; it never renumbers or removes rows to make them fit.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblDefaultUserManagement
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblDefaultUserManagement') = 0 " & _
                                                                " ALTER TABLE tblDefaultUserManagement" & _
                                                                " ADD CONSTRAINT tblDefaultUserManagement_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKDefaultUserManagement] ASC)"
      ' Whether tblDefaultUserManagement gained a key or already had one, the caller sees the same
      ' outcome. Only an exception changes what this function reports.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblDepartment
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblDepartment') = 0 " & _
                                                                " ALTER TABLE tblDepartment" & _
                                                                " ADD CONSTRAINT tblDepartment_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKDepartment] ASC)"
      ' Reusing one command works because each ExecuteNonQuery completes before CommandText is
      ' replaced for the next table.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblDepartmentCosting
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblDepartmentCosting') = 0 " & _
                                                                " ALTER TABLE tblDepartmentCosting" & _
                                                                " ADD CONSTRAINT tblDepartmentCosting_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKDepartmentCosting] ASC)"
      ' INFORMATION_SCHEMA lists only objects the login has some permission on. The login also
      ' needs permission to alter tblDepartmentCosting; otherwise the ALTER raises a permission
      ' error and the run stops.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblDivision
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblDivision') = 0 " & _
                                                                " ALTER TABLE tblDivision" & _
                                                                " ADD CONSTRAINT tblDivision_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKDivision] ASC)"
      ' Trace for a database where tblDivision got its key on an earlier run that failed further
      ' down: the count is 1, the ALTER is skipped, and the run moves on. A rerun after a failure
      ' therefore in effect resumes at the table that failed.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEmployee
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEmployee') = 0 " & _
                                                                " ALTER TABLE tblEmployee" & _
                                                                " ADD CONSTRAINT tblEmployee_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEmployee] ASC)"
      ' If this step fails on duplicate lngPKEmployee values, remove or renumber the duplicates
      ' and call the function again. Every earlier step then does nothing, and the key is added
      ' here.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEmployeeAdditionDeduction
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEmployeeAdditionDeduction') = 0 " & _
                                                                " ALTER TABLE tblEmployeeAdditionDeduction" & _
                                                                " ADD CONSTRAINT tblEmployeeAdditionDeduction_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEmployeeAdditionDeduction] ASC)"
      ' The key column is the table name with tbl replaced by lngPK, here
      ' lngPKEmployeeAdditionDeduction. The one block below that departs from this pattern is
      ' tblIRRemittanceExcludeCT.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEmployeeAEO
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEmployeeAEO') = 0 " & _
                                                                " ALTER TABLE tblEmployeeAEO" & _
                                                                " ADD CONSTRAINT tblEmployeeAEO_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEmployeeAEO] ASC)"
      ' The column is written in square brackets so it is read literally as an identifier. The
      ' table name after ALTER TABLE is unqualified, so it resolves in the login's default schema
      ' and then in dbo.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEmployeeBF
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEmployeeBF') = 0 " & _
                                                                " ALTER TABLE tblEmployeeBF" & _
                                                                " ADD CONSTRAINT tblEmployeeBF_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEmployeeBF] ASC)"
      ' The literal 'tblEmployeeBF' in the WHERE clause and the name after ALTER TABLE must match.
      ' If only one is edited, the check guards a different table from the one being altered.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEmployeeBFNI
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEmployeeBFNI') = 0 " & _
                                                                " ALTER TABLE tblEmployeeBFNI" & _
                                                                " ADD CONSTRAINT tblEmployeeBFNI_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEmployeeBFNI] ASC)"
      ' TABLE_NAME = 'tblEmployeeBFNI' is an equality test. The key found on tblEmployeeBF in the
      ' step before does not affect this check.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEmployeePensionFund
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEmployeePensionFund') = 0 " & _
                                                                " ALTER TABLE tblEmployeePensionFund" & _
                                                                " ADD CONSTRAINT tblEmployeePensionFund_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEmployeePensionFund] ASC)"
      ' Skip path, step by step: the key already exists, the count is 1, 1 = 0 is false, and only
      ' the SELECT inside the IF runs. tblEmployeePensionFund is left unchanged.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEmployeeSAP
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEmployeeSAP') = 0 " & _
                                                                " ALTER TABLE tblEmployeeSAP" & _
                                                                " ADD CONSTRAINT tblEmployeeSAP_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEmployeeSAP] ASC)"
      ' The function does no pre-check for duplicates or NULLs in lngPKEmployeeSAP. Bad data shows
      ' up only as the SqlException message in the box.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEmployeeSMP
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEmployeeSMP') = 0 " & _
                                                                " ALTER TABLE tblEmployeeSMP" & _
                                                                " ADD CONSTRAINT tblEmployeeSMP_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEmployeeSMP] ASC)"
      ' The Catch shows only ex.Message. strSQL, which holds the failing batch, is not shown, so
      ' when a step like tblEmployeeSMP fails, the table has to be read from the server's error
      ' text.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEmployeeSPP
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEmployeeSPP') = 0 " & _
                                                                " ALTER TABLE tblEmployeeSPP" & _
                                                                " ADD CONSTRAINT tblEmployeeSPP_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEmployeeSPP] ASC)"
      ' Blocks run strictly in source order. If this step fails, tblEndOfYearPayAEO and every
      ' table after it stay without keys until the function runs through again.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEndOfYearPayAEO
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEndOfYearPayAEO') = 0 " & _
                                                                " ALTER TABLE tblEndOfYearPayAEO" & _
                                                                " ADD CONSTRAINT tblEndOfYearPayAEO_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEndOfYearPayAEO] ASC)"
      ' Building the index on lngPKEndOfYearPayAEO writes to the transaction log in proportion to
      ' the table's size. A log-full error also ends the run through the Catch.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEOYTotal
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEOYTotal') = 0 " & _
                                                                " ALTER TABLE tblEOYTotal" & _
                                                                " ADD CONSTRAINT tblEOYTotal_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEOYTotal] ASC)"
      ' The IF has no ELSE. When a key already exists, the batch ends quietly, and nothing checks
      ' that the existing key is on lngPKEOYTotal or is nonclustered.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblEOYValidation
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblEOYValidation') = 0 " & _
                                                                " ALTER TABLE tblEOYValidation" & _
                                                                " ADD CONSTRAINT tblEOYValidation_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKEOYValidation] ASC)"
      ' Each batch is parsed as a whole before it runs. A syntax error typed into the ALTER part
      ' therefore fails even on a database where the IF would have skipped it.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblErrorLog
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblErrorLog') = 0 " & _
                                                                " ALTER TABLE tblErrorLog" & _
                                                                " ADD CONSTRAINT tblErrorLog_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKErrorLog] ASC)"
      ' No WITH clause is given, so index options such as fill factor take the server defaults for
      ' the tblErrorLog_PK index.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblFBIRegistration
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblFBIRegistration') = 0 " & _
                                                                " ALTER TABLE tblFBIRegistration" & _
                                                                " ADD CONSTRAINT tblFBIRegistration_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKFBIRegistration] ASC)"
      ' Example with an empty tblFBIRegistration: with no rows there are no duplicates or NULLs to
      ' find, so the key is added at once, provided the column is declared NOT NULL.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblGeneralLedger
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblGeneralLedger') = 0 " & _
                                                                " ALTER TABLE tblGeneralLedger" & _
                                                                " ADD CONSTRAINT tblGeneralLedger_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKGeneralLedger] ASC)"
      ' The key covers one column only. A composite key would list several columns inside the
      ' parentheses, and the existence check would still count it as one primary key.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblIRRemittanceExcludeCT
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblIRRemittanceExcludeCT') = 0 " & _
                                                                " ALTER TABLE tblIRRemittanceExcludeCT" & _
                                                                " ADD CONSTRAINT tblIRRemittanceExcludeCT_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKReportIRRemittance] ASC)"
      ' The key column here is lngPKReportIRRemittance, the same column name used for
      ' tblReportIRRemittance further down, rather than lngPK plus this table's name. The
      ' constraint is still named after this table, so the two constraint names don't collide.
      cmdProcedureCreate.CommandText = strSQL
      ' Run as its own batch like the others. An error here, for example if
      ' tblIRRemittanceExcludeCT has no lngPKReportIRRemittance column, stops the run before
      ' tblLastYearPay.
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLastYearPay
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLastYearPay') = 0 " & _
                                                                " ALTER TABLE tblLastYearPay" & _
                                                                " ADD CONSTRAINT tblLastYearPay_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLastYearPay] ASC)"
      ' A primary key already on tblLastYearPay counts in the check even if it is clustered. This
      ' step never converts an existing key from clustered to nonclustered.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLocation
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLocation') = 0 " & _
                                                                " ALTER TABLE tblLocation" & _
                                                                " ADD CONSTRAINT tblLocation_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLocation] ASC)"
      ' The changes go to whatever database vcnn's connection is using. Nothing here switches
      ' databases, so the caller decides which database gets the keys.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUAEO
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUAEO') = 0 " & _
                                                                " ALTER TABLE tblLUAEO" & _
                                                                " ADD CONSTRAINT tblLUAEO_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUAEO] ASC)"
      ' The TABLE_NAME comparison follows the database collation. Under a case-insensitive
      ' collation, 'tblLUAEO' also matches a table stored as tbluaeo; under a case-sensitive one
      ' it does not.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUAEODeduction
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUAEODeduction') = 0 " & _
                                                                " ALTER TABLE tblLUAEODeduction" & _
                                                                " ADD CONSTRAINT tblLUAEODeduction_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUAEODeduction] ASC)"
      ' If the ALTER here fails, the tblLUAEO key from the previous step has already been
      ' committed on its own. No transaction spans the steps, so the two keys are never added or
      ' rolled back together.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUAEOIssuingBody
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUAEOIssuingBody') = 0 " & _
                                                                " ALTER TABLE tblLUAEOIssuingBody" & _
                                                                " ADD CONSTRAINT tblLUAEOIssuingBody_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUAEOIssuingBody] ASC)"
      ' count(*) is compared with 0, so any count other than 0, not just 1, skips the step for
      ' tblLUAEOIssuingBody.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUBACSFileFormat
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUBACSFileFormat') = 0 " & _
                                                                " ALTER TABLE tblLUBACSFileFormat" & _
                                                                " ADD CONSTRAINT tblLUBACSFileFormat_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUBACSFileFormat] ASC)"
      ' The IF body is a single statement, so no BEGIN...END is needed. If a second statement were
      ' added for this table, only the first would be governed by the IF.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUBank
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUBank') = 0 " & _
                                                                " ALTER TABLE tblLUBank" & _
                                                                " ADD CONSTRAINT tblLUBank_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUBank] ASC)"
      ' Example of failing data: tblLUBank rows with lngPKLUBank values 1, 2 and 2 make the index
      ' build stop at the repeated 2. The ALTER rolls back as a whole and leaves the table with no
      ' key.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUNICode
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUNICode') = 0 " & _
                                                                " ALTER TABLE tblLUNICode" & _
                                                                " ADD CONSTRAINT tblLUNICode_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUNICode] ASC)"
      ' A failed ALTER leaves no partial constraint behind. The check still sees 0 for
      ' tblLUNICode, and the next run tries again.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUPayFrequency
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUPayFrequency') = 0 " & _
                                                                " ALTER TABLE tblLUPayFrequency" & _
                                                                " ADD CONSTRAINT tblLUPayFrequency_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUPayFrequency] ASC)"
      ' tblLUPayFrequency_PK goes on lngPKLUPayFrequency. The step is skipped when
      ' tblLUPayFrequency already has any primary key.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUPaymentMethod
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUPaymentMethod') = 0 " & _
                                                                " ALTER TABLE tblLUPaymentMethod" & _
                                                                " ADD CONSTRAINT tblLUPaymentMethod_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUPaymentMethod] ASC)"
      ' The step adds no foreign keys. It only makes lngPKLUPaymentMethod unique and non-null
      ' within tblLUPaymentMethod.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUPayrollStatus
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUPayrollStatus') = 0 " & _
                                                                " ALTER TABLE tblLUPayrollStatus" & _
                                                                " ADD CONSTRAINT tblLUPayrollStatus_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUPayrollStatus] ASC)"
      ' A failure on tblLUPayrollStatus leaves every earlier key in place and every later table
      ' untouched.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUPensionSchemeType
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUPensionSchemeType') = 0 " & _
                                                                " ALTER TABLE tblLUPensionSchemeType" & _
                                                                " ADD CONSTRAINT tblLUPensionSchemeType_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUPensionSchemeType] ASC)"
      ' The lower-case select count(*) and the upper-case ALTER mix freely, since T-SQL keywords
      ' are not case-sensitive. Only the quoted names may depend on collation.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUSender
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUSender') = 0 " & _
                                                                " ALTER TABLE tblLUSender" & _
                                                                " ADD CONSTRAINT tblLUSender_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUSender] ASC)"
      ' Same guard as every other step: the key on lngPKLUSender is added only when no primary key
      ' on tblLUSender is listed.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUTaxYear
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUTaxYear') = 0 " & _
                                                                " ALTER TABLE tblLUTaxYear" & _
                                                                " ADD CONSTRAINT tblLUTaxYear_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUTaxYear] ASC)"
      ' Adding tblLUTaxYear_PK changes only constraints and indexes. The rows of tblLUTaxYear and
      ' their values stay as they are.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUTitle
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUTitle') = 0 " & _
                                                                " ALTER TABLE tblLUTitle" & _
                                                                " ADD CONSTRAINT tblLUTitle_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUTitle] ASC)"
      ' If the login cannot see tblLUTitle in INFORMATION_SCHEMA, the count is 0 and the ALTER
      ' runs, then fails on permissions, and the Catch shows it.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblLUVPDBName
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblLUVPDBName') = 0 " & _
                                                                " ALTER TABLE tblLUVPDBName" & _
                                                                " ADD CONSTRAINT tblLUVPDBName_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKLUVPDBName] ASC)"
      ' Names such as tblLUVPDBName are used exactly as written; the bracketed column
      ' [lngPKLUVPDBName] must match the table's column name under the database collation.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblNextInvoiceNumber
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblNextInvoiceNumber') = 0 " & _
                                                                " ALTER TABLE tblNextInvoiceNumber" & _
                                                                " ADD CONSTRAINT tblNextInvoiceNumber_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKNextInvoiceNumber] ASC)"
      ' Once this key exists, two rows of tblNextInvoiceNumber can no longer share an
      ' lngPKNextInvoiceNumber value.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblNotifications
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblNotifications') = 0 " & _
                                                                " ALTER TABLE tblNotifications" & _
                                                                " ADD CONSTRAINT tblNotifications_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKNotifications] ASC)"
      ' tblNotifications and tblNotificationUpdate, in the next step, are checked separately by
      ' exact name. A key on one never makes the other skip.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblNotificationUpdate
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblNotificationUpdate') = 0 " & _
                                                                " ALTER TABLE tblNotificationUpdate" & _
                                                                " ADD CONSTRAINT tblNotificationUpdate_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKNotificationUpdate] ASC)"
      ' The schema lock taken while tblNotificationUpdate_PK is built is released when this
      ' statement completes, before the next step begins.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblP35Detail
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblP35Detail') = 0 " & _
                                                                " ALTER TABLE tblP35Detail" & _
                                                                " ADD CONSTRAINT tblP35Detail_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKP35Detail] ASC)"
      ' A duplicate lngPKP35Detail value stops the run at this table. Every table from tblP38A
      ' onward then stays without a key.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblP38A
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblP38A') = 0 " & _
                                                                " ALTER TABLE tblP38A" & _
                                                                " ADD CONSTRAINT tblP38A_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKP38A] ASC)"
      ' The exact match on 'tblP38A' does not pick up tblP38ACorrelationID, which has its own step
      ' next.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblP38ACorrelationID
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblP38ACorrelationID') = 0 " & _
                                                                " ALTER TABLE tblP38ACorrelationID" & _
                                                                " ADD CONSTRAINT tblP38ACorrelationID_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKP38ACorrelationID] ASC)"
      ' Independent of the tblP38A step above. Each table's key is checked and added on its own.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblP46Declaration
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblP46Declaration') = 0 " & _
                                                                " ALTER TABLE tblP46Declaration" & _
                                                                " ADD CONSTRAINT tblP46Declaration_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKP46Declaration] ASC)"
      ' A table that already has a key under any name skips. Only a table without one receives
      ' tblP46Declaration_PK.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblP46ExPatDeclaration
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblP46ExPatDeclaration') = 0 " & _
                                                                " ALTER TABLE tblP46ExPatDeclaration" & _
                                                                " ADD CONSTRAINT tblP46ExPatDeclaration_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKP46ExPatDeclaration] ASC)"
      ' The same pattern again, with lngPKP46ExPatDeclaration as the single key column, NOT NULL
      ' and free of repeats before this runs.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPay
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPay') = 0 " & _
                                                                " ALTER TABLE tblPay" & _
                                                                " ADD CONSTRAINT tblPay_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPay] ASC)"
      ' Equality, not prefix, matching: the key check for 'tblPay' ignores tblPayAbsence,
      ' tblPayAEO and the other tblPay... tables, which each get their own step below.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPayAbsence
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPayAbsence') = 0 " & _
                                                                " ALTER TABLE tblPayAbsence" & _
                                                                " ADD CONSTRAINT tblPayAbsence_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPayAbsence] ASC)"
      ' The index build scans all of tblPayAbsence. The time it takes grows with the row count and
      ' counts against the command timeout.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPayAdditionDeduction
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPayAdditionDeduction') = 0 " & _
                                                                " ALTER TABLE tblPayAdditionDeduction" & _
                                                                " ADD CONSTRAINT tblPayAdditionDeduction_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPayAdditionDeduction] ASC)"
      ' tblEmployeeAdditionDeduction and this table get separate keys on separate columns. Their
      ' values are checked for uniqueness only within each table.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPayAEO
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPayAEO') = 0 " & _
                                                                " ALTER TABLE tblPayAEO" & _
                                                                " ADD CONSTRAINT tblPayAEO_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPayAEO] ASC)"
      ' If tblPayAEO is missing, the ALTER raises an invalid-object error, which ends up in the
      ' Catch like any other failing step.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPayHistory
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPayHistory') = 0 " & _
                                                                " ALTER TABLE tblPayHistory" & _
                                                                " ADD CONSTRAINT tblPayHistory_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPayHistory] ASC)"
      ' Existing rows of tblPayHistory must already be unique in lngPKPayHistory, because the
      ' constraint is checked against all current data when it is added.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPayHoliday
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPayHoliday') = 0 " & _
                                                                " ALTER TABLE tblPayHoliday" & _
                                                                " ADD CONSTRAINT tblPayHoliday_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPayHoliday] ASC)"
      ' The sort order given by ASC affects only how the tblPayHoliday_PK index is stored, not
      ' which values lngPKPayHoliday may hold.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPayNI
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPayNI') = 0 " & _
                                                                " ALTER TABLE tblPayNI" & _
                                                                " ADD CONSTRAINT tblPayNI_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPayNI] ASC)"
      ' tblPayNI follows the same rule as the neighbouring tblPay... steps: it is skipped when any
      ' primary key is already listed for it.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPayPensionFund
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPayPensionFund') = 0 " & _
                                                                " ALTER TABLE tblPayPensionFund" & _
                                                                " ADD CONSTRAINT tblPayPensionFund_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPayPensionFund] ASC)"
      ' An existing key on tblEmployeePensionFund or tblPensionFund does not affect this check,
      ' which looks only at 'tblPayPensionFund'.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPaySAP
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPaySAP') = 0 " & _
                                                                " ALTER TABLE tblPaySAP" & _
                                                                " ADD CONSTRAINT tblPaySAP_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPaySAP] ASC)"
      ' The constraint name tblPaySAP_PK must not already belong to another object in the schema,
      ' or the ADD fails.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPaySick
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPaySick') = 0 " & _
                                                                " ALTER TABLE tblPaySick" & _
                                                                " ADD CONSTRAINT tblPaySick_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPaySick] ASC)"
      ' The key column is lngPKPaySick, NOT NULL and unique, or the run ends here.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPaySMP
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPaySMP') = 0 " & _
                                                                " ALTER TABLE tblPaySMP" & _
                                                                " ADD CONSTRAINT tblPaySMP_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPaySMP] ASC)"
      ' Reached only when every earlier step succeeded. Once added, the key on tblPaySMP stays
      ' whatever happens in later steps.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPaySPP
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPaySPP') = 0 " & _
                                                                " ALTER TABLE tblPaySPP" & _
                                                                " ADD CONSTRAINT tblPaySPP_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPaySPP] ASC)"
      ' tblPaySPP_PK is added to lngPKPaySPP when the check finds no primary key on tblPaySPP.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPayTaxCredit
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPayTaxCredit') = 0 " & _
                                                                " ALTER TABLE tblPayTaxCredit" & _
                                                                " ADD CONSTRAINT tblPayTaxCredit_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPayTaxCredit] ASC)"
      ' tblPayTaxCredit and tblTaxCredit, further down, are separate names in the check. A key on
      ' one does not skip the other.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPensionFund
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPensionFund') = 0 " & _
                                                                " ALTER TABLE tblPensionFund" & _
                                                                " ADD CONSTRAINT tblPensionFund_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPensionFund] ASC)"
      ' Three tables in this list end in PensionFund. Each is matched exactly by its own step, so
      ' they are keyed independently.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPeriodMonth
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPeriodMonth') = 0 " & _
                                                                " ALTER TABLE tblPeriodMonth" & _
                                                                " ADD CONSTRAINT tblPeriodMonth_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPeriodMonth] ASC)"
      ' lngPKPeriodMonth gets the key. The step for tblCompanyMonth above does not touch this
      ' table.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPeriodWeek
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPeriodWeek') = 0 " & _
                                                                " ALTER TABLE tblPeriodWeek" & _
                                                                " ADD CONSTRAINT tblPeriodWeek_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPeriodWeek] ASC)"
      ' A repeated lngPKPeriodWeek value stops the run here, and the error text names the table or
      ' index that failed.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPersonalRep
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPersonalRep') = 0 " & _
                                                                " ALTER TABLE tblPersonalRep" & _
                                                                " ADD CONSTRAINT tblPersonalRep_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPersonalRep] ASC)"
      ' Adding the key to tblPersonalRep blocks other users of the table only for as long as the
      ' index build takes.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPreviousEmployment
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPreviousEmployment') = 0 " & _
                                                                " ALTER TABLE tblPreviousEmployment" & _
                                                                " ADD CONSTRAINT tblPreviousEmployment_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPreviousEmployment] ASC)"
      ' Same rule: no existing primary key on tblPreviousEmployment means tblPreviousEmployment_PK
      ' is added on lngPKPreviousEmployment.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPrinter
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPrinter') = 0 " & _
                                                                " ALTER TABLE tblPrinter" & _
                                                                " ADD CONSTRAINT tblPrinter_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPrinter] ASC)"
      ' The exact match on 'tblPrinter' does not cover tblPrinterReport or tblUserReportPrinter,
      ' which have their own steps.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblPrinterReport
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblPrinterReport') = 0 " & _
                                                                " ALTER TABLE tblPrinterReport" & _
                                                                " ADD CONSTRAINT tblPrinterReport_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKPrinterReport] ASC)"
      ' tblPrinterReport gets its own key. The tblPrinter step before it has no effect on this
      ' check.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblRegistration
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblRegistration') = 0 " & _
                                                                " ALTER TABLE tblRegistration" & _
                                                                " ADD CONSTRAINT tblRegistration_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKRegistration] ASC)"
      ' A key already on tblRegistration, under any name, makes this step do nothing, since the
      ' count is not 0.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblReport
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblReport') = 0 " & _
                                                                " ALTER TABLE tblReport" & _
                                                                " ADD CONSTRAINT tblReport_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKReport] ASC)"
      ' tblReport and the tblReport... tables that follow are each matched by exact name.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblReportDeptDivLoc
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblReportDeptDivLoc') = 0 " & _
                                                                " ALTER TABLE tblReportDeptDivLoc" & _
                                                                " ADD CONSTRAINT tblReportDeptDivLoc_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKReportDeptDivLoc] ASC)"
      ' The key column is lngPKReportDeptDivLoc, used as written; it must already exist as a NOT
      ' NULL column.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblReportImportAnomaly
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblReportImportAnomaly') = 0 " & _
                                                                " ALTER TABLE tblReportImportAnomaly" & _
                                                                " ADD CONSTRAINT tblReportImportAnomaly_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKReportImportAnomaly] ASC)"
      ' An empty tblReportImportAnomaly takes the key at once, provided its key column is NOT
      ' NULL.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblReportIRRemittance
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblReportIRRemittance') = 0 " & _
                                                                " ALTER TABLE tblReportIRRemittance" & _
                                                                " ADD CONSTRAINT tblReportIRRemittance_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKReportIRRemittance] ASC)"
      ' lngPKReportIRRemittance is also the key column of tblIRRemittanceExcludeCT above.
      ' Uniqueness is enforced per table, so the same value may appear once in each.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblReportPayAnomaly
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblReportPayAnomaly') = 0 " & _
                                                                " ALTER TABLE tblReportPayAnomaly" & _
                                                                " ADD CONSTRAINT tblReportPayAnomaly_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKReportPayAnomaly] ASC)"
      ' A failure here leaves tblSection and every table after it without keys until the next
      ' successful run.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblSection
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblSection') = 0 " & _
                                                                " ALTER TABLE tblSection" & _
                                                                " ADD CONSTRAINT tblSection_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKSection] ASC)"
      ' tblSection_PK on lngPKSection is added only when TABLE_CONSTRAINTS lists no primary key
      ' for tblSection.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblSubmission
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblSubmission') = 0 " & _
                                                                " ALTER TABLE tblSubmission" & _
                                                                " ADD CONSTRAINT tblSubmission_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKSubmission] ASC)"
      ' A key already on tblSubmission makes the batch run only its count query, leaving the table
      ' as it is.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTaxCredit
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTaxCredit') = 0 " & _
                                                                " ALTER TABLE tblTaxCredit" & _
                                                                " ADD CONSTRAINT tblTaxCredit_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTaxCredit] ASC)"
      ' Checked independently of tblPayTaxCredit. Each of the two tables gets its own key on its
      ' own column.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTaxDistrict
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTaxDistrict') = 0 " & _
                                                                " ALTER TABLE tblTaxDistrict" & _
                                                                " ADD CONSTRAINT tblTaxDistrict_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTaxDistrict] ASC)"
      ' tblTaxDistrict must be free of NULL and repeated lngPKTaxDistrict values before this runs,
      ' or the ALTER fails.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTempBatchInput
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTempBatchInput') = 0 " & _
                                                                " ALTER TABLE tblTempBatchInput" & _
                                                                " ADD CONSTRAINT tblTempBatchInput_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTempBatchInput] ASC)"
      ' The tblTemp... tables get keys by exactly the same rule as the others. Their names give
      ' them no special handling here.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTempBulkEmpAddDed
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTempBulkEmpAddDed') = 0 " & _
                                                                " ALTER TABLE tblTempBulkEmpAddDed" & _
                                                                " ADD CONSTRAINT tblTempBulkEmpAddDed_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTempBulkEmpAddDed] ASC)"
      ' Rows left in tblTempBulkEmpAddDed are checked for uniqueness just like rows in any other
      ' table when the key is added.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTempBulkPayment
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTempBulkPayment') = 0 " & _
                                                                " ALTER TABLE tblTempBulkPayment" & _
                                                                " ADD CONSTRAINT tblTempBulkPayment_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTempBulkPayment] ASC)"
      ' The key on lngPKTempBulkPayment is added when tblTempBulkPayment has none.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTempGLCode
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTempGLCode') = 0 " & _
                                                                " ALTER TABLE tblTempGLCode" & _
                                                                " ADD CONSTRAINT tblTempGLCode_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTempGLCode] ASC)"
      ' Same guard: any primary key already on tblTempGLCode makes this step do nothing.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTempHolMaint
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTempHolMaint') = 0 " & _
                                                                " ALTER TABLE tblTempHolMaint" & _
                                                                " ADD CONSTRAINT tblTempHolMaint_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTempHolMaint] ASC)"
      ' tblTempHolMaint_PK on lngPKTempHolMaint is added only when no primary key is listed for
      ' tblTempHolMaint.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTempP14P60NI
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTempP14P60NI') = 0 " & _
                                                                " ALTER TABLE tblTempP14P60NI" & _
                                                                " ADD CONSTRAINT tblTempP14P60NI_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTempP14P60NI] ASC)"
      ' The name tblTempP14P60NI is used exactly as written in all four places in the batch.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTempPayslipAdditions
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTempPayslipAdditions') = 0 " & _
                                                                " ALTER TABLE tblTempPayslipAdditions" & _
                                                                " ADD CONSTRAINT tblTempPayslipAdditions_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTempPayslipAdditions] ASC)"
      ' The three tblTempPayslip... tables are matched one by one by exact name, each with its own
      ' lngPK column.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTempPayslipDeductions
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTempPayslipDeductions') = 0 " & _
                                                                " ALTER TABLE tblTempPayslipDeductions" & _
                                                                " ADD CONSTRAINT tblTempPayslipDeductions_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTempPayslipDeductions] ASC)"
      ' Independent of the additions table above. A key there does not skip this one.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTempPayslipPensions
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTempPayslipPensions') = 0 " & _
                                                                " ALTER TABLE tblTempPayslipPensions" & _
                                                                " ADD CONSTRAINT tblTempPayslipPensions_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTempPayslipPensions] ASC)"
      ' A failure here leaves tblTempTaxCodeUplift and everything after it without keys until the
      ' next run.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblTempTaxCodeUplift
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblTempTaxCodeUplift') = 0 " & _
                                                                " ALTER TABLE tblTempTaxCodeUplift" & _
                                                                " ADD CONSTRAINT tblTempTaxCodeUplift_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKTempTaxCodeUplift] ASC)"
      ' Keyed on lngPKTempTaxCodeUplift. An empty table takes the key at once if the column is NOT
      ' NULL.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblUser
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblUser') = 0 " & _
                                                                " ALTER TABLE tblUser" & _
                                                                " ADD CONSTRAINT tblUser_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKUser] ASC)"
      ' The exact match on 'tblUser' ignores tblUserCompany, tblUserEmployee and
      ' tblUserReportPrinter, which follow with their own steps.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblUserCompany
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblUserCompany') = 0 " & _
                                                                " ALTER TABLE tblUserCompany" & _
                                                                " ADD CONSTRAINT tblUserCompany_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKUserCompany] ASC)"
      ' tblUserCompany_PK on lngPKUserCompany is added when tblUserCompany has no primary key.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblUserEmployee
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblUserEmployee') = 0 " & _
                                                                " ALTER TABLE tblUserEmployee" & _
                                                                " ADD CONSTRAINT tblUserEmployee_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKUserEmployee] ASC)"
      ' Same rule for tblUserEmployee: any existing primary key skips the step, and a missing one
      ' is added on lngPKUserEmployee.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblUserReportPrinter
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblUserReportPrinter') = 0 " & _
                                                                " ALTER TABLE tblUserReportPrinter" & _
                                                                " ADD CONSTRAINT tblUserReportPrinter_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKUserReportPrinter] ASC)"
      ' First of two steps for tblUserReportPrinter. This one adds tblUserReportPrinter_PK when
      ' the table has no key.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblVariant
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblVariant') = 0 " & _
                                                                " ALTER TABLE tblVariant" & _
                                                                " ADD CONSTRAINT tblVariant_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKVariant] ASC)"
      ' tblVariant and the steps after it run out of alphabetical order, after
      ' tblUserReportPrinter. Order has no effect here beyond where a failure stops the run.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblUserReportPrinter
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblUserReportPrinter') = 0 " & _
                                                                " ALTER TABLE tblUserReportPrinter" & _
                                                                " ADD CONSTRAINT tblUserReportPrinter_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKUserReportPrinter] ASC)"
      ' Second step for tblUserReportPrinter. By now the step above has added the key, or the run
      ' has already stopped, so the count is 1 and this batch changes nothing.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'tblRTILog
      strSQL = " if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE = 'PRIMARY KEY' AND TABLE_NAME = 'tblRTILog') = 0 " & _
                                                                " ALTER TABLE tblRTILog" & _
                                                                " ADD CONSTRAINT tblRTILog_PK PRIMARY KEY NONCLUSTERED " & _
                                                                " ([lngPKRTILog] ASC)"
      ' Last key step. lngPKRTILog gets tblRTILog_PK when tblRTILog has no primary key.
      cmdProcedureCreate.CommandText = strSQL
      ' After this, every key step has either added or found a key. The procedure steps below run
      ' only if none of the key steps failed.
      cmdProcedureCreate.ExecuteNonQuery()

      'create procedure [qryInsertBeneficiaryType]
      strSQL = "BEGIN" & vbNewLine & _
               "execute dbo.sp_executesql @statement = N'" & vbNewLine & _
               "create PROCEDURE [dbo].[qryInsertBeneficiaryType]" & vbNewLine & _
               "-- Parameters listed below" & vbNewLine & _
               "@strBeneficiaryType varchar(50)" & vbNewLine & _
               "AS" & vbNewLine
      ' The body is appended as the rest of the N'...' literal passed to sp_executesql, and the
      ' quote after ')' closes it. A single quote inside the body would have to be doubled or it
      ' would end the literal early. The vbNewLine after the "-- Parameters listed below" text
      ' matters: a -- comment runs to the end of its line, so without the newline the
      ' @strBeneficiaryType declaration would be commented out.
      strSQL &= " INSERT INTO tblBeneficiaryType" & vbNewLine & _
               "(strBeneficiaryType)" & vbNewLine & _
               "VALUES (" & vbNewLine & _
               "@strBeneficiaryType" & vbNewLine & _
               ")'"
      ' END closes the BEGIN that opens the batch. This block has no condition in front of the
      ' BEGIN, so the CREATE always runs. CREATE PROCEDURE must be the only statement in its
      ' batch, which is why the text goes through sp_executesql: the dynamic string runs as its
      ' own batch.
      strSQL &= " END"
      ' There is no existence check for qryInsertBeneficiaryType. If the procedure already exists,
      ' CREATE raises an error, the Catch shows it, and the function returns False, even though
      ' all the key steps before it did nothing.
      cmdProcedureCreate.CommandText = strSQL
      ' A failure here also skips the update and select procedures that follow, since they come
      ' later in the same Try.
      cmdProcedureCreate.ExecuteNonQuery()

      'create procedure [qryUpdateBeneficiaryType]
      strSQL = "BEGIN" & vbNewLine & _
               "execute dbo.sp_executesql @statement = N'" & vbNewLine & _
               "create PROCEDURE [dbo].[qryUpdateBeneficiaryType]" & vbNewLine & _
               "@strBeneficiaryType varchar(50)," & vbNewLine & _
               "@lngPK integer" & vbNewLine & vbNewLine & _
               "AS" & vbNewLine
      ' The procedure sets strBeneficiaryType on the row whose lngPKBeneficiaryType equals @lngPK.
      ' An @lngPK with no matching row updates nothing and raises no error. The blank line from
      ' the doubled vbNewLine has no effect on the SQL.
      strSQL &= " UPDATE tblBeneficiaryType" & vbNewLine & _
               "SET" & vbNewLine & _
               "strBeneficiaryType=@strBeneficiaryType" & vbNewLine & _
               "WHERE lngPKBeneficiaryType = @lngPK'"
      ' Closes the BEGIN of this batch. As in the insert block, the CREATE inside it runs
      ' unconditionally.
      strSQL &= " END"
      ' Unguarded like the insert block. If qryUpdateBeneficiaryType already exists, this step
      ' raises the error that ends the run.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'create procedure [qrySelectBeneficiaryType]
      strSQL = "BEGIN" & vbNewLine & _
               "execute dbo.sp_executesql @statement = N'" & vbNewLine & _
               "create PROCEDURE [dbo].[qrySelectBeneficiaryType]" & vbNewLine & _
               "@lngPK integer" & vbNewLine & vbNewLine & _
               "AS" & vbNewLine
      ' The procedure returns every column of the rows where lngPKBeneficiaryType equals @lngPK. A
      ' value with no match returns an empty result set, not an error.
      strSQL &= " SELECT * FROM tblBeneficiaryType" & vbNewLine & _
               "WHERE lngPKBeneficiaryType = @lngPK'"
      strSQL &= " END"
      ' This unguarded creation of qrySelectBeneficiaryType runs first. If it succeeds, the
      ' guarded block below finds the procedure and skips. If the procedure already existed, this
      ' step raises the error and the guarded block is never reached.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

      'create procedure [qrySelectBeneficiaryType]
      strSQL = "IF OBJECT_ID(N'dbo.qrySelectBeneficiaryType', N'P') IS NULL" & vbNewLine & _
               "BEGIN" & vbNewLine & _
               "execute dbo.sp_executesql @statement = N'" & vbNewLine & _
               "create PROCEDURE [dbo].[qrySelectBeneficiaryType]" & vbNewLine & _
               "@lngPK integer" & vbNewLine & vbNewLine & _
               "AS" & vbNewLine
      ' The same body as the block above, so whichever block creates the procedure, its definition
      ' is identical.
      strSQL &= " SELECT * FROM tblBeneficiaryType" & vbNewLine & _
               "WHERE lngPKBeneficiaryType = @lngPK'"
      strSQL &= " END"
      ' OBJECT_ID(N'dbo.qrySelectBeneficiaryType', N'P') is NULL only when no stored procedure of
      ' that name exists in dbo. Only then does the BEGIN...END run. Example: right after the
      ' block above created it, OBJECT_ID returns its id, the IF is false, and the batch does
      ' nothing.
      cmdProcedureCreate.CommandText = strSQL
      cmdProcedureCreate.ExecuteNonQuery()

    Catch ex As SqlClient.SqlException
      ' MsgBox shows the server's message and waits for the user to dismiss it, so the function
      ' does not return until then. Only the first failing step is reported, because control
      ' leaves the Try at that point.
      MsgBox(ex.Message)
      ' Failure result. The steps after the failing one are not attempted. Exceptions other than
      ' SqlException, such as InvalidOperationException from a closed connection, pass by this
      ' Catch to the caller.
      fOK = False
    Finally
      ' Assigning to the function name sets the return value. Doing it in Finally covers both the
      ' normal path and the SqlException path. If another exception type escapes, this line still
      ' runs, but the caller receives the exception rather than the value.
      CreatePKIndexes = fOK
    End Try

  End Function

End Module
