' Upgrades the schema and seed data of a SQL Server database by sending a long, fixed sequence of
' T-SQL statements over one connection that the caller supplies. UpdateTables drives the run from
' top to bottom. Nearly every statement first tests the catalog views or a marker row in
' tblExecutionLog, so a run that stopped part way can be started again. GetDefaultFieldConstraint
' supplies the generated names of default constraints that must be dropped before a column is
' widened, retyped or removed. FixMigrationDates runs part way through for a guarded calendar
' rebuild. Failures appear as message boxes, and UpdateTables returns success as a Boolean.
Imports System.Data.SqlClient
Imports System.IO
''' <summary>
''' Every member is shared, and the only module-level state is mdirDebugMessages. Four of the
''' procedures take the connection as a parameter, and none of them opens or closes it. The caller
''' therefore has to pass a connection that is already open and close it afterwards, because
''' ExecuteNonQuery and ExecuteScalar throw on a closed one.
''' </summary>
Module modUpdateTables
    ''' <summary>
    ''' Holds the DirectoryInfo built at the start of each UpdateTables call. It is reassigned there
    ''' every time and read nowhere else in the module, so the value left over between calls has no
    ''' effect.
    ''' </summary>
    Private mdirDebugMessages As DirectoryInfo
    ''' <summary>
    ''' Returns the name of the default constraint bound to dbo.vstrTable.vstrColumn, or an empty
    ''' string when there is none. Callers need the name because SQL Server generates default names
    ''' itself, and a column that still has a default bound to it cannot be dropped or changed to
    ''' another type. Callers test the result with Trim.Length, so "" always means "no default to
    ''' drop".
    ''' </summary>
    Public Function GetDefaultFieldConstraint(ByRef rcnn As SqlConnection, vstrTable As String, vstrColumn As String) As String

        Dim strSQL As String = ""
        Dim strResult As String = ""
        Dim rcmd As SqlCommand

        ' The command runs on the caller's connection and its Transaction property is not set. The
        ' lookup therefore sees the catalog as it stands after every statement UpdateTables has
        ' already sent, including a constraint dropped a moment earlier.
        rcmd = rcnn.CreateCommand
        rcmd.CommandType = CommandType.Text

        Try

            ' The INNER JOIN on default_object_id leaves out columns without a default, because
            ' their default_object_id is 0 and matches no row of sys.default_constraints. The
            ' schema is fixed to dbo, so a table of the same name in another schema is never
            ' returned.
            strSQL = "SELECT default_constraints.name " _
                & "FROM sys.all_columns INNER JOIN sys.tables ON all_columns.object_id = tables.object_id " _
                & "INNER JOIN sys.schemas ON tables.schema_id = schemas.schema_id " _
                & "INNER JOIN sys.default_constraints ON all_columns.default_object_id = default_constraints.object_id " _
                & "WHERE schemas.name = 'dbo' AND tables.name = @Table AND all_columns.name = @Column"
            ' A column can carry at most one default constraint, and a schema, table and column
            ' name together pick out one column. At most one row comes back, so the first value
            ' from ExecuteScalar is the full answer.
            rcmd.CommandText = strSQL
            ' A Nothing table or column name is sent as an empty name, which matches no column, so
            ' the lookup returns "" instead of failing on a missing parameter value.
            rcmd.Parameters.AddWithValue("@Table", If(vstrTable, ""))
            rcmd.Parameters.AddWithValue("@Column", If(vstrColumn, ""))
            ' ExecuteScalar gives Nothing when no row matches. Convert.ToString turns that into
            ' "", so a missing table, missing column or column without a default all come back as
            ' an empty name rather than Nothing.
            strResult = Convert.ToString(rcmd.ExecuteScalar)

        Catch SQLex As SqlException
            ' Shows the full text of the inner exception when there is one, and otherwise just the
            ' message. No flag is returned for the failure, so the caller cannot tell an error
            ' apart from a column that has no default.
            MsgBox(If(SQLex.InnerException IsNot Nothing, SQLex.InnerException.ToString, SQLex.Message))
        Catch ex As Exception

            ' Exceptions other than SqlException go to DisplayError with this function's own name,
            ' taken by reflection. The message box therefore names GetDefaultFieldConstraint, not
            ' the step in UpdateTables that called it.
            DisplayError(ex, System.Reflection.MethodBase.GetCurrentMethod.Name)

        Finally

            ' Set in Finally, so a failed lookup still returns "" after its message box has been
            ' shown. The calling step then goes on as if the column had no default.
            GetDefaultFieldConstraint = strResult

        End Try

    End Function
    Public Function SetCollation(ByRef rcnn As SqlConnection) As Boolean
        Dim blnResult As Boolean
        Dim strSQL As String = ""
        Dim rcmd As SqlCommand
        Dim strAlterCommands As String

        rcmd = rcnn.CreateCommand
        rcmd.CommandType = CommandType.Text

        blnResult = True

        strAlterCommands = " "


        Try


        Catch SQLex As SqlException
            MsgBox(If(SQLex.InnerException IsNot Nothing, SQLex.InnerException.ToString, SQLex.Message))
            blnResult = False
        Catch ex As Exception

            DisplayError(ex, System.Reflection.MethodBase.GetCurrentMethod.Name)

        Finally

            SetCollation = blnResult

        End Try

    End Function
    ''' <summary>
    ''' Runs every schema and data step of the upgrade in order on one connection. Each statement is
    ''' sent on its own with no SqlTransaction, so if a step fails, the steps before it stay applied
    ''' and the rest are not run. Almost every step is wrapped in an IF test on the catalog or on
    ''' tblExecutionLog, so running the whole function again carries on from where it stopped. New
    ''' steps have to keep that pattern, or a rerun will repeat them.
    ''' </summary>
    Public Function UpdateTables(ByRef rcnn As SqlConnection, vstrFileMajorPart As String, vstrFileMinorPart As String) As Boolean
        Dim blnResult As Boolean
        Dim strDirectoryInfo As String = ""
        Dim rcmd As SqlCommand
        Dim lngDatabaseVersion As Integer


        ' strColumnName, strDefaultName and strTable serve the drop, alter and restore blocks
        ' further down. Each block assigns every one of them that it reads before using it, so no
        ' value carries over from one block into the next.
        Dim strColumnName As String = ""
        Dim strDefaultName As String = ""

        Dim strTable As String = ""
        ' Used only by the blocks near the end that remove the old portal key columns. Those
        ' blocks test it with Length alone. That is enough because GetDefaultFieldConstraint
        ' returns "" rather than Nothing when there is no default.
        Dim strConstraintName As String

        Dim strAlterCommands As String

        ' A single command object carries every statement of the run. Each step only overwrites
        ' CommandText, and no parameters are ever added to it here. The only state that passes
        ' from one step to the next is that of the connection's session.
        rcmd = rcnn.CreateCommand
        lngDatabaseVersion = 0
        rcmd.CommandType = CommandType.Text

        blnResult = True

        strAlterCommands = " "


        Try

            ' DirectoryPath is the folder that holds the running application. The check below
            ' therefore depends on where the program is installed, not on the current working
            ' directory.
            strDirectoryInfo = My.Application.Info.DirectoryPath

            ' Creating a DirectoryInfo does not touch the disk; the folder is looked for only when
            ' Exists is read in the next test. The path is a plain concatenation with a backslash
            ' separator.
            mdirDebugMessages = New DirectoryInfo(strDirectoryInfo & "\talmevik dev msg")



            ' The message box appears only when a folder named "talmevik dev msg" exists in the
            ' application's directory. Its presence changes nothing else here.
            If mdirDebugMessages.Exists Then
                MsgBox("Before standard UPDATE command")
            End If

            ' The column guard tests table_name only, not the schema. A NOT NULL column added with
            ' a DEFAULT fills existing rows with that default, which is why every added column
            ' carries one.
            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblUser' and column_name = 'blnDataSecurityAdviceRejected' ) = 0 " _
                  & " ALTER TABLE [tblUser] " & _
                            " ADD [blnDataSecurityAdviceRejected] [BIT] DEFAULT 0 NOT NULL"

            ' The row count returned by ExecuteNonQuery is ignored here and for every later step.
            ' A guarded step that did nothing and one that ran both finish without error, so only
            ' an exception stops the run.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            ' Seed rows are matched by their name, not by their sort order or key. A later change
            ' to the name would make a rerun insert a second row.
            strAlterCommands = "if (select count(*) from tblLUBACSFileFormat where strBACSFileFormat = 'SEB') = 0 " _
                & " INSERT INTO [dbo].[tblLUBACSFileFormat] (lngSortOrder, blnModifiable, strBACSFileFormat)" _
                & " VALUES     (26,0,'SEB') "


            ' lngSortOrder 26 and blnModifiable 0 are written only when the row is first inserted.
            ' If a row with this format name already exists, its sort order and flag stay as they
            ' are, whatever their values.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Each tblCompany addition below is its own statement with its own guard. A failure
            ' part way leaves the earlier columns in place, and a rerun adds only those still
            ' absent.
            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmApprenticeLevyClaimStatus' ) = 0 " _
                 & " ALTER TABLE [tblCompany] " & _
                           " ADD [lngenmApprenticeLevyClaimStatus] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'dblApprenticeLevyAllowance' ) = 0 " _
                 & " ALTER TABLE [tblCompany] " & _
                           " ADD [dblApprenticeLevyAllowance] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'dblBFApprenticeLevyPaid' ) = 0 " _
                 & " ALTER TABLE [tblCompany] " & _
                           " ADD [dblBFApprenticeLevyPaid] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngApprenticeLevyBFPeriod' ) = 0 " _
                 & " ALTER TABLE [tblCompany] " & _
                           " ADD [lngApprenticeLevyBFPeriod] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Guarded by name only. An existing report with another name and number 218 does not
            ' stop this insert.
            strAlterCommands = "if (select count(*) from tblReport where strReportName = 'Pay Spreadsheet' ) = 0 " _
                & " INSERT INTO [dbo].[tblReport] (lngReportNumber, blnUserDefinableOffsets, blnPayslipReport, strReportName, lngEnumReportType, blnAutomatedReport, lngenmReportCategory) " _
                & " VALUES     (218, 0, 0, 'Pay Spreadsheet', 2, 1, 3)"

            ' Values map by position to the column list: lngReportNumber 218,
            ' blnUserDefinableOffsets 0, blnPayslipReport 0, the name, lngEnumReportType 2,
            ' blnAutomatedReport 1 and lngenmReportCategory 3. Columns left out, such as
            ' strPrinterName, get whatever the table supplies for them, whereas the report inserts
            ' further down list those columns explicitly.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' tblEOYTotal gains this column here and four more further down. Each has its own
            ' guard, so their order relative to one another does not matter, and any of them can
            ' be absent when a run starts.
            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEOYTotal' and column_name = 'dblApprenticeLevyPaid' ) = 0 " _
                 & " ALTER TABLE [tblEOYTotal] " & _
                           " ADD [dblApprenticeLevyPaid] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' The "table exists" test looks for the key column rather than the table. The primary
            ' key is added in a separate guarded step, so a run that created the table but stopped
            ' before the constraint still gets the key on the next run.
            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblLUBenefitInKind' and column_name = 'lngPKLUBenefitInKind') = 0 " _
                & " CREATE TABLE [dbo].[tblLUBenefitInKind](" _
                & " [lngPKLUBenefitInKind][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngenmBenefitInKindType] [INT] NOT NULL DEFAULT 0," _
                & " [strBenefitInKindTypeDescription] [NVARCHAR](100) NOT NULL DEFAULT ''," _
                & " [strValue1Description] [NVARCHAR](50) NOT NULL DEFAULT ''," _
                & " [strValue2Description] [NVARCHAR](50) NOT NULL DEFAULT ''," _
                & ") ON [PRIMARY]"

            ' SQL Server accepts the trailing comma after the last column definition, so every
            ' CREATE TABLE here can end its column list the same way. The IDENTITY(1,1) key starts
            ' at 1 and rises by 1, and the seed inserts below never supply it.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' The constraint is named the same as its column. Constraint names must be unique
            ' within the schema, so every new table here uses a distinct key column name.
            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblLUBenefitInKind' and constraint_name = 'lngPKLUBenefitInKind') = 0 " _
                & " ALTER TABLE [dbo].[tblLUBenefitInKind]" _
                & " ADD CONSTRAINT lngPKLUBenefitInKind PRIMARY KEY(lngPKLUBenefitInKind)"

            ' The new table has no clustered index yet, so PRIMARY KEY without CLUSTERED or
            ' NONCLUSTERED builds a clustered index on lngPKLUBenefitInKind. The same holds for
            ' each table that is created and keyed this way further down.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' DEFAULT 01/01/1900 is not quoted, so SQL Server evaluates it as integer division:
            ' 1/1/1900 = 0. Integer 0 converted to DATETIME is 1900-01-01, so the default is that
            ' date whatever the session date format is.
            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblEmployeeBenefitInKind' and column_name = 'lngPKEmployeeBenefitInKind') = 0 " _
                & " CREATE TABLE [dbo].[tblEmployeeBenefitInKind](" _
                & " [lngPKEmployeeBenefitInKind][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngFKEmployee] [INT] NOT NULL DEFAULT 0," _
                & " [lngenmBenefitInKindType] [INT] NOT NULL DEFAULT 0," _
                & " [dblValue1] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblValue2] [FLOAT] NOT NULL DEFAULT 0," _
                & " [strBenefitInKindDescription] [NVARCHAR](100) NOT NULL DEFAULT ''," _
                & " [dtmCreated] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmUpdated] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & ") ON [PRIMARY]"

            ' lngFKEmployee here, and in the pay, car and loan tables that follow, is a plain INT
            ' with DEFAULT 0. No FOREIGN KEY is declared, so the database does not check that the
            ' employee exists.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblEmployeeBenefitInKind' and constraint_name = 'lngPKEmployeeBenefitInKind') = 0 " _
                & " ALTER TABLE [dbo].[tblEmployeeBenefitInKind]" _
                & " ADD CONSTRAINT lngPKEmployeeBenefitInKind PRIMARY KEY(lngPKEmployeeBenefitInKind)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblPayBenefitInKind' and column_name = 'lngPKPayBenefitInKind') = 0 " _
                & " CREATE TABLE [dbo].[tblPayBenefitInKind](" _
                & " [lngPKPayBenefitInKind][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngFKEmployee] [INT] NOT NULL DEFAULT 0," _
                & " [lngenmBenefitInKindType] [INT] NOT NULL DEFAULT 0," _
                & " [dblValue1] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblValue2] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblAmountMadeGood] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblCashEquivalent] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dtmCreated] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmModified] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dblBFAmountMadeGood] [FLOAT] NOT NULL DEFAULT 0," _
                & ") ON [PRIMARY]"

            ' tblPayBenefitInKind is created without lngFKPay or any of the taxable-benefit
            ' columns. Those arrive through separate guarded ALTER steps later on. A fresh
            ' database and an older one therefore reach the same columns by the same path, and the
            ' added columns come after dblBFAmountMadeGood in column order.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblPayBenefitInKind' and constraint_name = 'lngPKPayBenefitInKind') = 0 " _
                & " ALTER TABLE [dbo].[tblPayBenefitInKind]" _
                & " ADD CONSTRAINT lngPKPayBenefitInKind PRIMARY KEY(lngPKPayBenefitInKind)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblEmployeeCarBenefitInKind' and column_name = 'lngPKEmployeeCarBenefitInKind') = 0 " _
                & " CREATE TABLE [dbo].[tblEmployeeCarBenefitInKind](" _
                & " [lngPKEmployeeCarBenefitInKind][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngFKEmployee] [INT] NOT NULL DEFAULT 0," _
                & " [strMakeAndModel] [NVARCHAR](100) NOT NULL DEFAULT ''," _
                & " [strRegistrationNumber] [NVARCHAR](50) NOT NULL DEFAULT ''," _
                & " [dtmRegistrationDate] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dblCO2Emissions] [FLOAT] NOT NULL DEFAULT 0," _
                & " [blnNoApprovedCO2EmissionsFigure] [BIT] NOT NULL DEFAULT 0," _
                & " [lngEngineSize] [INT] NOT NULL DEFAULT 0," _
                & " [lngenmFuelOrPowerType] [INT] NOT NULL DEFAULT 0," _
                & " [dtmAvailableFrom] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmAvailableTo] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dblListPrice] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblAccessoriesPrice] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblCapitalContributions] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblAmountPaidForPrivateUse] [FLOAT] NOT NULL DEFAULT 0," _
                & " [lngenmFreeFuelStatus] [INT] NOT NULL DEFAULT 0," _
                & " [dtmDateFreeFuelProvided] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmDateFreeFuelWithdrawn] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [strCheckSum] [NVARCHAR](MAX) NOT NULL DEFAULT ''," _
                & " [dtmCreated] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmModified] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & ") ON [PRIMARY]"

            ' strCheckSum is NVARCHAR(MAX) in this table but NVARCHAR(50) in
            ' tblPayCarBenefitInKind below. A value longer than 50 characters fits here but not
            ' there.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblEmployeeCarBenefitInKind' and constraint_name = 'lngPKEmployeeCarBenefitInKind') = 0 " _
                & " ALTER TABLE [dbo].[tblEmployeeCarBenefitInKind]" _
                & " ADD CONSTRAINT lngPKEmployeeCarBenefitInKind PRIMARY KEY(lngPKEmployeeCarBenefitInKind)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblPayCarBenefitInKind' and column_name = 'lngPKPayCarBenefitInKind') = 0 " _
                & " CREATE TABLE [dbo].[tblPayCarBenefitInKind](" _
                & " [lngPKPayCarBenefitInKind][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngFKEmployee] [INT] NOT NULL DEFAULT 0," _
                & " [strMakeAndModel] [NVARCHAR](100) NOT NULL DEFAULT ''," _
                & " [strRegistrationNumber] [NVARCHAR](50) NOT NULL DEFAULT ''," _
                & " [dtmRegistrationDate] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dblCO2Emissions] [FLOAT] NOT NULL DEFAULT 0," _
                & " [blnNoApprovedCO2EmissionsFigure] [BIT] NOT NULL DEFAULT 0," _
                & " [lngEngineSize] [INT] NOT NULL DEFAULT 0," _
                & " [lngenmFuelOrPowerType] [INT] NOT NULL DEFAULT 0," _
                & " [dtmAvailableFrom] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmAvailableTo] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dblListPrice] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblAccessoriesPrice] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblCapitalContributions] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblAmountPaidForPrivateUse] [FLOAT] NOT NULL DEFAULT 0," _
                & " [lngenmFreeFuelStatus] [INT] NOT NULL DEFAULT 0," _
                & " [dtmDateFreeFuelProvided] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmDateFreeFuelWithdrawn] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [strCheckSum] [NVARCHAR](50) NOT NULL DEFAULT ''," _
                & " [dtmCreated] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmModified] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dblCashEquivalent] [FLOAT] NOT NULL DEFAULT 0," _
                & ") ON [PRIMARY]"

            ' At creation the two car tables list the same columns in the same order. The
            ' differences are their keys, the length of strCheckSum and the trailing
            ' dblCashEquivalent here. Later ALTER steps add different columns to each table, so
            ' the two do not stay aligned.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblPayCarBenefitInKind' and constraint_name = 'lngPKPayCarBenefitInKind') = 0 " _
                & " ALTER TABLE [dbo].[tblPayCarBenefitInKind]" _
                & " ADD CONSTRAINT lngPKPayCarBenefitInKind PRIMARY KEY(lngPKPayCarBenefitInKind)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblEmployeeLoanBenefitInKind' and column_name = 'lngPKEmployeeLoanBenefitInKind') = 0 " _
                & " CREATE TABLE [dbo].[tblEmployeeLoanBenefitInKind](" _
                & " [lngPKEmployeeLoanBenefitInKind][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngFKEmployee] [INT] NOT NULL DEFAULT 0," _
                & " [lngNumberOfJointBorrowers] [INT] NOT NULL DEFAULT 0," _
                & " [dblAmountOutstandingAtStartOfYear] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblAmountOutstandingAtEndOfYear] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblMaximumAmountOutstanding] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblInterestPaidInYear] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dtmDateLoanMade] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmDateLoanDischarged] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dblCashEquivalentOfLoan] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dtmCreated] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmModified] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & ") ON [PRIMARY]"

            ' The employee and pay loan tables are created with identical column lists apart from
            ' their keys. Later only the pay table gains lngFKPay and dblBFCashEquivalentOfLoan.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblEmployeeLoanBenefitInKind' and constraint_name = 'lngPKEmployeeLoanBenefitInKind') = 0 " _
                & " ALTER TABLE [dbo].[tblEmployeeLoanBenefitInKind]" _
                & " ADD CONSTRAINT lngPKEmployeeLoanBenefitInKind PRIMARY KEY(lngPKEmployeeLoanBenefitInKind)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblPayLoanBenefitInKind' and column_name = 'lngPKPayLoanBenefitInKind') = 0 " _
                & " CREATE TABLE [dbo].[tblPayLoanBenefitInKind](" _
                & " [lngPKPayLoanBenefitInKind][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngFKEmployee] [INT] NOT NULL DEFAULT 0," _
                & " [lngNumberOfJointBorrowers] [INT] NOT NULL DEFAULT 0," _
                & " [dblAmountOutstandingAtStartOfYear] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblAmountOutstandingAtEndOfYear] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblMaximumAmountOutstanding] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dblInterestPaidInYear] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dtmDateLoanMade] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmDateLoanDischarged] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dblCashEquivalentOfLoan] [FLOAT] NOT NULL DEFAULT 0," _
                & " [dtmCreated] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [dtmModified] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & ") ON [PRIMARY]"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblPayLoanBenefitInKind' and constraint_name = 'lngPKPayLoanBenefitInKind') = 0 " _
                & " ALTER TABLE [dbo].[tblPayLoanBenefitInKind]" _
                & " ADD CONSTRAINT lngPKPayLoanBenefitInKind PRIMARY KEY(lngPKPayLoanBenefitInKind)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblRTILogToEmployeeCarBenefitInKind' and column_name = 'lngPKRTILogToEmployeeCarBenefitInKind') = 0 " _
                & " CREATE TABLE [dbo].[tblRTILogToEmployeeCarBenefitInKind](" _
                & " [lngPKRTILogToEmployeeCarBenefitInKind][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngFKRTILog] [INT] NOT NULL DEFAULT 0," _
                & " [lngFKEmployeeCarBenefitInKind] [INT] NOT NULL DEFAULT 0," _
                & " [strCheckSum] [NVARCHAR](MAX) NOT NULL DEFAULT ''," _
                & ") ON [PRIMARY]"

            ' The link table holds lngFKRTILog and lngFKEmployeeCarBenefitInKind. Each is INT
            ' DEFAULT 0 with no declared FOREIGN KEY. lngFKPayCarBenefitInKind is added to it by a
            ' later guarded step.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblRTILogToEmployeeCarBenefitInKind' and constraint_name = 'lngPKRTILogToEmployeeCarBenefitInKind') = 0 " _
                & " ALTER TABLE [dbo].[tblRTILogToEmployeeCarBenefitInKind]" _
                & " ADD CONSTRAINT lngPKRTILogToEmployeeCarBenefitInKind PRIMARY KEY(lngPKRTILogToEmployeeCarBenefitInKind)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Lookup rows are keyed on lngenmBenefitInKindType. A type that is already present is
            ' never updated, so a wording change to an existing description will not reach
            ' databases that already have the row.
            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 1) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (1,'A - Assets transferred','Cost/Market value','Amount made good') "

            ' Types 1 to 21 are inserted one statement each, and each guard looks only at its own
            ' number. A database that lacks a single type gains just that row.
            ' lngPKLUBenefitInKind is not supplied and comes from the identity.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 2) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (2,'B - Payments made on behalf of employee','Amount','Tax not borne in 90 days') "

            ' Values follow the listed column order: lngenmBenefitInKindType, then the type
            ' description, then the labels for value 1 and for value 2.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 3) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (3,'C - Vouchers and credit cards','Gross amount','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 4) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (4,'D - Living accomodation','Cash equivalent','') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 5) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (5,'E - Mileage allowance and passenger payments','Gross amount','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 6) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (6,'F - Cars and car fuel','','') "

            ' Types 6 and 8 store '' in both value labels, while types 4, 10 and 15 store '' only
            ' in the second. An absent label is therefore always '' rather than NULL, both here
            ' and through the columns' DEFAULT ''.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 7) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (7,'G - Vans and van fuel','Cash equivalent','Fuel benefit') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 8) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (8,'H - Interest free and low interest loans','','') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 9) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (9,'I - Private medical treatment or insurance','Cost/Market value','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 10) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (10,'J - Qualifying relocation expenses payments and benefits','Excess','') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 11) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (11,'K - Services supplied','Cost','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' The doubled apostrophe is the T-SQL escape inside a quoted literal; the stored text
            ' has a single apostrophe.
            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 12) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (12,'L - Assets placed at the employee''s disposal','Annual value','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 13) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (13,'M - Other items class 1A','Cost','Amount made good') "

            rcmd.CommandText = strAlterCommands
            ' The leading letter of a description does not identify a type. Types 13, 14 and 15
            ' all start with M, and types 16 to 21 all start with N. Only lngenmBenefitInKindType
            ' tells these rows apart.
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 14) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (14,'M - Other items non class 1A','Cost','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 15) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (15,'M - Income tax paid for director','Director Tax','') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 16) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (16,'N - Travelling and subsistence payments','Cost','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 17) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (17,'N - Entertainment','Cost','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 18) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (18,'N - General expenses allowance for business travel','Cost','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 19) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (19,'N - Payments for use of home telephone','Cost','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 20) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (20,'N - Non-qualifying relocation expenses','Cost','Amount made good') "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBenefitInKind where lngenmBenefitInKindType = 21) = 0 " _
                & " INSERT INTO [dbo].[tblLUBenefitInKind] (lngenmBenefitInKindType, strBenefitInKindTypeDescription, strValue1Description, strValue2Description)" _
                & " VALUES     (21,'N - Other expenses','Cost','Amount made good') "

            ' The identity keys given to these 21 rows depend on insertion order and on any rows
            ' already present, so they can differ between databases. A lookup by
            ' lngenmBenefitInKindType finds the same row everywhere; a lookup by
            ' lngPKLUBenefitInKind may not.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEOYTotal' and column_name = 'dblApprenticeLevyAllowanceYTD' ) = 0 " _
                 & " ALTER TABLE [tblEOYTotal] " & _
                           " ADD [dblApprenticeLevyAllowanceYTD] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEOYTotal' and column_name = 'dblApprenticeLevyCreditYTD' ) = 0 " _
                 & " ALTER TABLE [tblEOYTotal] " & _
                           " ADD [dblApprenticeLevyCreditYTD] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblAEGroup' and column_name = 'lngenmPortalStatus' ) = 0 " _
                                & " ALTER TABLE [tblAEGroup] " _
                                & " ADD [lngenmPortalStatus] [INT] DEFAULT 0 NOT NULL"

            ' lngenmPortalStatus is added with the same name, type and default to tblAEGroup,
            ' tblDepartment, tblDivision, tblLocation and tblPaymentSource, each by its own
            ' guarded step. Any of the five can already have it without affecting the others.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' This BIGINT column is dropped again further down in the same run and replaced by an
            ' INT lngWPKDepartment. On a database that lacks it, the column exists only between
            ' these two steps. The same holds for lngWPKPortalDivision and lngWPKPortalLocation.
            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDepartment' and column_name = 'lngWPKPortalDepartment' ) = 0 " _
                                & " ALTER TABLE [tblDepartment] " _
                                & " ADD [lngWPKPortalDepartment] [BIGINT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDepartment' and column_name = 'lngenmPortalStatus' ) = 0 " _
                                & " ALTER TABLE [tblDepartment] " _
                                & " ADD [lngenmPortalStatus] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDivision' and column_name = 'lngWPKPortalDivision' ) = 0 " _
                                & " ALTER TABLE [tblDivision] " _
                                & " ADD [lngWPKPortalDivision] [BIGINT] DEFAULT 0 NOT NULL"

            ' The inline DEFAULT 0 creates a default constraint with a system-generated name.
            ' Because of that name, the removal of this column further down has to ask
            ' GetDefaultFieldConstraint for it instead of naming it in the statement.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDivision' and column_name = 'lngenmPortalStatus' ) = 0 " _
                                & " ALTER TABLE [tblDivision] " _
                                & " ADD [lngenmPortalStatus] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblLocation' and column_name = 'lngWPKPortalLocation' ) = 0 " _
                                & " ALTER TABLE [tblLocation] " _
                                & " ADD [lngWPKPortalLocation] [BIGINT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblLocation' and column_name = 'lngenmPortalStatus' ) = 0 " _
                                & " ALTER TABLE [tblLocation] " _
                                & " ADD [lngenmPortalStatus] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPaymentSource' and column_name = 'lngenmPortalStatus' ) = 0 " _
                                & " ALTER TABLE [tblPaymentSource] " _
                                & " ADD [lngenmPortalStatus] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEOYTotal' and column_name = 'dblApprenticeLevyCredit' ) = 0 " _
                 & " ALTER TABLE [tblEOYTotal] " & _
                           " ADD [dblApprenticeLevyCredit] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEOYTotal' and column_name = 'dblApprenticeLevyDue' ) = 0 " _
                 & " ALTER TABLE [tblEOYTotal] " & _
                           " ADD [dblApprenticeLevyDue] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' The new beneficiary is written with fixed foreign keys, including type 10. If the
            ' type row with key 10 has a name other than 'Aviva', the cursor step further down
            ' moves this beneficiary to the 'Aviva' type created next. That only happens if key 10
            ' exists, because of that step's INNER JOIN.
            strAlterCommands = " if (select count(*) from tblBeneficiary where strBeneficiary = 'Aviva') = 0 " _
                 & "INSERT INTO[dbo].[tblBeneficiary] " _
                 & "([lngFKBankAccount] " _
                 & ",[blnPensions]" _
                 & ",[strBeneficiary]" _
                 & ",[strAddress1]" _
                 & ",[strAddress2]" _
                 & ",[strAddress3]" _
                 & ",[strAddress4]" _
                 & ",[strPostcode]" _
                 & ",[strPhoneNumber]" _
                 & ",[strEmail]" _
                 & ",[blnDefaultRecord]" _
                 & ",[strNOWScheme]" _
                 & ",[strNOWSchemeCategory]" _
                 & ",[strNOWPayPointCode]" _
                 & ",[strNOWEmployerIdentifier]" _
                 & ",[strNOWSchemeIndicator]" _
                 & ",[strNESTEmployerRef]" _
                 & ",[lngFKBeneficiaryType]" _
                 & ",[lngWPKBeneficiary]" _
                 & ",[lngenmPortalRowStatus]" _
                 & ",[blnLocked])  " _
                 & " VALUES     (1,1,'Aviva','PO Box 520','Norwich','','','NR1 3WG','0800 068 6800','helpdesk@aviva.co.uk',0,'','','','','','',10,0,0,1) "

            ' Values map by position to the 21 listed columns: lngFKBankAccount 1, blnPensions 1,
            ' the name and address lines, blnDefaultRecord 0, empty strings for the six scheme
            ' fields, lngFKBeneficiaryType 10, lngWPKBeneficiary 0, lngenmPortalRowStatus 0 and
            ' blnLocked 1. Both foreign keys are fixed numbers, so the row points at whatever bank
            ' account and type hold those keys in this database.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Must run before the cursor relinking below so that the 'Aviva' type name exists to
            ' match the beneficiary name.
            strAlterCommands = " if (select count(*) from tblBeneficiaryType where strBeneficiaryType = 'Aviva') = 0" _
                & " INSERT INTO [dbo].[tblBeneficiaryType] (strBeneficiaryType, blnPensionSync)" _
                & " VALUES     ('Aviva', 1) "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' These additions to the benefit-in-kind tables have to stay after the CREATE TABLE
            ' steps above. On a fresh database the tables do not exist before that point.
            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayBenefitInKind' and column_name = 'dblBFCashEquivalent' ) = 0 " _
                                & " ALTER TABLE [tblPayBenefitInKind] " _
                                & " ADD [dblBFCashEquivalent] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayCarBenefitInKind' and column_name = 'dblBFCashEquivalent' ) = 0 " _
                                & " ALTER TABLE [tblPayCarBenefitInKind] " _
                                & " ADD [dblBFCashEquivalent] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayLoanBenefitInKind' and column_name = 'dblBFCashEquivalentOfLoan' ) = 0 " _
                                & " ALTER TABLE [tblPayLoanBenefitInKind] " _
                                & " ADD [dblBFCashEquivalentOfLoan] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayBenefitInKind' and column_name = 'lngFKPay' ) = 0 " _
                                & " ALTER TABLE [tblPayBenefitInKind] " _
                                & " ADD [lngFKPay] [INT] DEFAULT 0 NOT NULL"

            ' lngFKPay is added to all three pay benefit tables with DEFAULT 0. Rows that already
            ' exist point at key 0 until something writes a real pay key. Each table has its own
            ' guard.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayCarBenefitInKind' and column_name = 'lngFKPay' ) = 0 " _
                                & " ALTER TABLE [tblPayCarBenefitInKind] " _
                                & " ADD [lngFKPay] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayLoanBenefitInKind' and column_name = 'lngFKPay' ) = 0 " _
                                & " ALTER TABLE [tblPayLoanBenefitInKind] " _
                                & " ADD [lngFKPay] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeCarBenefitInKind' and column_name = 'dblCashEquivalentOfCar' ) = 0 " _
                & " ALTER TABLE [tblEmployeeCarBenefitInKind] " _
                & " ADD [dblCashEquivalentOfCar] [FLOAT] DEFAULT 0 NOT NULL"

            ' ALTER TABLE puts added columns at the end of the column order, so
            ' dblCashEquivalentOfCar and the columns after it come after dtmModified. Anything
            ' that reads or inserts by position sees them last.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeCarBenefitInKind' and column_name = 'dblCashEquivalentOfFuel' ) = 0 " _
                & " ALTER TABLE [tblEmployeeCarBenefitInKind] " _
                & " ADD [dblCashEquivalentOfFuel] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeCarBenefitInKind' and column_name = 'blnFreeFuelReinstated' ) = 0 " _
                & " ALTER TABLE [tblEmployeeCarBenefitInKind] " _
                & " ADD [blnFreeFuelReinstated] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeBenefitInKind' and column_name = 'dblAnnualTaxableBenefit' ) = 0 " _
                & " ALTER TABLE [tblEmployeeBenefitInKind] " _
                & " ADD [dblAnnualTaxableBenefit] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayBenefitInKind' and column_name = 'dblTaxableBenefit' ) = 0 " _
                & " ALTER TABLE [tblPayBenefitInKind] " _
                & " ADD [dblTaxableBenefit] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayBenefitInKind' and column_name = 'dblBFTaxableBenefit' ) = 0 " _
                & " ALTER TABLE [tblPayBenefitInKind] " _
                & " ADD [dblBFTaxableBenefit] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayBenefitInKind' and column_name = 'dblCurrentAnnualTaxableBenefit' ) = 0 " _
                & " ALTER TABLE [tblPayBenefitInKind] " _
                & " ADD [dblCurrentAnnualTaxableBenefit] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPay' and column_name = 'dblTaxableBenefitTP' ) = 0 " _
                & " ALTER TABLE [tblPay] " _
                & " ADD [dblTaxableBenefitTP] [FLOAT] DEFAULT 0 NOT NULL"

            ' Both tblPay additions default to 0, so every pay already stored reads 0 in
            ' dblTaxableBenefitTP and dblBFTaxableBenefit until it is written again.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPay' and column_name = 'dblBFTaxableBenefit' ) = 0 " _
                & " ALTER TABLE [tblPay] " _
                & " ADD [dblBFTaxableBenefit] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'blnAERedeclarationOfComplianceSubmitted' ) = 0 " _
                & " ALTER TABLE [tblCompany] " _
                & " ADD [blnAERedeclarationOfComplianceSubmitted] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'blnLeaverSubmittedToPensionSync' ) = 0 " _
                & " ALTER TABLE [tblEmployee] " _
                & " ADD [blnLeaverSubmittedToPensionSync] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'lngFKPensionSyncTransactionWhereLeaverSubmitted' ) = 0 " _
                & " ALTER TABLE [tblEmployee] " _
                & " ADD [lngFKPensionSyncTransactionWhereLeaverSubmitted] [INT] DEFAULT 0 NOT NULL"

            ' lngFKPensionSyncTransactionWhereLeaverSubmitted starts at 0 for every existing
            ' employee, alongside the BIT flag added just before it. No FOREIGN KEY is declared,
            ' so 0 is accepted as a value.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Not guarded, so every configuration row is set to 0 on every run, whatever value was
            ' there before.
            strAlterCommands = "update tblConfiguration " _
                & " set blnIncludeEOYDeclarations = 0 " _
                & " "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayCarBenefitInKind' and column_name = 'dblFuelCashEquivalent' ) = 0 " _
                & " ALTER TABLE [tblPayCarBenefitInKind] " _
                & " ADD [dblFuelCashEquivalent] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayCarBenefitInKind' and column_name = 'dblBFFuelCashEquivalent' ) = 0 " _
                & " ALTER TABLE [tblPayCarBenefitInKind] " _
                & " ADD [dblBFFuelCashEquivalent] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayBenefitInKind' and column_name = 'dblCurrentAnnualTaxableBenefit' ) = 0 " _
                & " ALTER TABLE [tblPayBenefitInKind] " _
                & " ADD [dblCurrentAnnualTaxableBenefit] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblRTILogToEmployeeCarBenefitInKind' and column_name = 'lngFKPayCarBenefitInKind' ) = 0 " _
                & " ALTER TABLE [tblRTILogToEmployeeCarBenefitInKind] " _
                & " ADD [lngFKPayCarBenefitInKind] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' lngReportNumber is compared with the string '219', which SQL Server converts to a
            ' number for the test.
            strAlterCommands = " if (select count(*) from tblReport where tblReport.lngReportNumber = '219') = 0" _
                & " INSERT INTO [dbo].[tblReport] " _
                & "([lngReportNumber] " _
                & " ,[strReportName] " _
                & " ,[blnUserDefinableOffsets] " _
                & " ,[blnPayslipReport]" _
                & " ,[strPrinterName] " _
                & " ,[lngPaperSize] " _
                & " ,[lngPaperBin] " _
                & " ,[lngDuplex])" _
                & " VALUES     (219, 'Benefits In Kind Summary', 0, 0, '', 0,0,0) "

            ' These report inserts list printer name, paper size, paper bin and duplex, and set
            ' them to '' and zeros. lngEnumReportType, blnAutomatedReport and lngenmReportCategory
            ' are not listed, so they get whatever the table supplies, unlike in the report 218
            ' insert above.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = " if (select count(*) from tblReport where tblReport.lngReportNumber = '220') = 0" _
                & " INSERT INTO [dbo].[tblReport] " _
                & "([lngReportNumber] " _
                & " ,[strReportName] " _
                & " ,[blnUserDefinableOffsets] " _
                & " ,[blnPayslipReport]" _
                & " ,[strPrinterName] " _
                & " ,[lngPaperSize] " _
                & " ,[lngPaperBin] " _
                & " ,[lngDuplex])" _
                & " VALUES     (220, 'Benefits In Kind Detail', 0, 0, '', 0,0,0) "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayCarBenefitInKind' and column_name = 'lngFKEmployeeCarBenefitInKind' ) = 0 " _
                & " ALTER TABLE [tblPayCarBenefitInKind] " _
                & " ADD [lngFKEmployeeCarBenefitInKind] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'dblInvoiceDiscountAmount' ) = 0 " _
                & " ALTER TABLE [tblCompany] " _
                & " ADD [dblInvoiceDiscountAmount] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblReport where strReportName = 'Automated Payment List' ) = 0 " _
                & " UPDATE tblReport SET lngEnumReportType = '2', blnAutomatedReport = '1', lngenmReportCategory = '3' WHERE strReportName = 'Automated Payment List' "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblInvoiceItem' and column_name = 'blnDiscountable' ) = 0 " _
                & " ALTER TABLE [tblInvoiceItem] " _
                & " ADD [blnDiscountable] [BIT] DEFAULT 0 NOT NULL"

            ' blnDiscountable is added to tblInvoiceItem and tblLURegularCharge with DEFAULT 0, so
            ' every existing row starts at 0. The regular charge inserted further down sets it to
            ' 1 for that single new row.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblLURegularCharge' and column_name = 'blnDiscountable' ) = 0 " _
                & " ALTER TABLE [tblLURegularCharge] " _
                & " ADD [blnDiscountable] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'lngPeriodAEAssessWorkersTurnedOn' ) = 0 " _
                & " ALTER TABLE [tblEmployee] " _
                & " ADD [lngPeriodAEAssessWorkersTurnedOn] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPay' and column_name = 'blnBroughtForward' ) = 0 " _
                & " ALTER TABLE [tblPay] " _
                & " ADD [blnBroughtForward] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEYUNI' and column_name = 'dblPTtoUEL' ) = 0 " _
                & " ALTER TABLE [tblEYUNI] " _
                & " ADD [dblPTtoUEL] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'lngOptOutViaAPI' ) = 0 " _
                & " ALTER TABLE [tblEmployee] " _
                & " ADD [lngOptOutViaAPI] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'blnBasicPlusHolidayInUmbrellaEarnings' ) = 0 " _
                & " ALTER TABLE [tblCompany] " _
                & " ADD [blnBasicPlusHolidayInUmbrellaEarnings] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblConfiguration' and column_name = 'strEPayslipPDFFilenameFormat' ) = 0 " _
                & " ALTER TABLE [tblConfiguration] " _
                & " ADD [strEPayslipPDFFilenameFormat] [VARCHAR](255) DEFAULT '' NOT NULL"

            ' The five PDF filename format columns are VARCHAR(255) DEFAULT '', so existing
            ' configuration rows gain empty formats rather than NULL. Each column has its own
            ' guard.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblConfiguration' and column_name = 'strEP45PDFFilenameFormat' ) = 0 " _
                & " ALTER TABLE [tblConfiguration] " _
                & " ADD [strEP45PDFFilenameFormat] [VARCHAR](255) DEFAULT '' NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblConfiguration' and column_name = 'strEP32PDFFilenameFormat' ) = 0 " _
                & " ALTER TABLE [tblConfiguration] " _
                & " ADD [strEP32PDFFilenameFormat] [VARCHAR](255) DEFAULT '' NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblConfiguration' and column_name = 'strEP60PDFFilenameFormat' ) = 0 " _
                & " ALTER TABLE [tblConfiguration] " _
                & " ADD [strEP60PDFFilenameFormat] [VARCHAR](255) DEFAULT '' NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblConfiguration' and column_name = 'strOtherReportsPDFFilenameFormat' ) = 0 " _
                & " ALTER TABLE [tblConfiguration] " _
                & " ADD [strOtherReportsPDFFilenameFormat] [VARCHAR](255) DEFAULT '' NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblContact' and column_name = 'strInvoiceLogoLocation' ) = 0 " _
                & " ALTER TABLE [tblContact] " _
                & " ADD [strInvoiceLogoLocation] [NVARCHAR](50) DEFAULT '' NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblContact' and column_name = 'imgInvoiceLogo' ) = 0 " _
                & " ALTER TABLE [tblContact] " _
                & " ADD [imgInvoiceLogo] [IMAGE] DEFAULT '' NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'dtmDateCreated' ) = 0 " _
                & " ALTER TABLE [tblInvoice] " _
                & " ADD [dtmDateCreated] [DATETIME] DEFAULT 01/01/1900 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPay' and column_name = 'lngenmReprocessingReason' ) = 0 " _
                & " ALTER TABLE [tblPay] " _
                & " ADD [lngenmReprocessingReason] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPay' and column_name = 'lngenmReprocessingCharge' ) = 0 " _
                & " ALTER TABLE [tblPay] " _
                & " ADD [lngenmReprocessingCharge] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeCarBenefitInKind' and column_name = 'blnRTIFieldsUpdated' ) = 0 " _
                & " ALTER TABLE [tblEmployeeCarBenefitInKind] " _
                & " ADD [blnRTIFieldsUpdated] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            ' Runs only while exactly one row of this name still has system ID 0. Once the row is
            ' set to 2 the count drops to 0, so later runs skip it.
            strAlterCommands = "if (select count(*) from tblLURegularCharge WHERE strName = 'Re-processing Fee' AND lngenmRegularChargeSystemID = 0) = 1 " _
                & " UPDATE tblLURegularCharge SET lngenmRegularChargeSystemID = 2 WHERE strName = 'Re-processing Fee'"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLURegularCharge WHERE strName = 'Nil Returns' AND lngenmRegularChargeSystemID = 0) = 1 " _
                & " UPDATE tblLURegularCharge SET lngenmRegularChargeSystemID = 3, lngenmAmountType = 2 WHERE strName = 'Nil Returns'"

            ' Sets two columns, system ID 3 and lngenmAmountType 2, under the same one-row test as
            ' the fee above. With two rows named 'Nil Returns' both at system ID 0, the count is 2
            ' and neither row is changed.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeBF' and column_name = 'dblTaxableBenefit' ) = 0 " _
                 & " ALTER TABLE [tblEmployeeBF] " & _
                           " ADD [dblTaxableBenefit] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            ' The pattern for a one-off data change is an action guarded by "marker absent", then
            ' an insert of the same marker. The action has to come first. If the marker were
            ' written first, the action would be skipped. If the action throws, the marker is
            ' never written and the next run retries it.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#RemoveLURegularCharges1') = 0 " _
                & " DELETE FROM tblLURegularCharge WHERE strName = 'Payroll Processing (Monthly)'" _
                & " OR strName = 'Payroll Processing (Weekly)'" _
                & " OR strName = 'Payroll Processing (Two Weekly)' " _
                & " OR strName = 'Payroll Processing (Four Weekly)'" _
                & " OR strName = 'Payroll Processing (Quarterly)'" _
                & " OR strName = 'Payroll Processing (Half Yearly)'" _
                & " OR strName = 'Payroll Processing (Annual)'"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#RemoveLURegularCharges1') = 0 " _
                                & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#RemoveLURegularCharges1', GETDATE(), '0')"

            ' The marker's guard repeats the delete's test, so within one pass both see the same
            ' state: an absent marker means the delete has just run. Once the marker exists, both
            ' statements are skipped on every later run.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Inserted once as the single 'Payroll Processing Service' row that follows the
            ' removal of the per-frequency rows above. A rerun cannot add a second copy, because
            ' the marker is written right after.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#InsertPayrollProcessing1') = 0 " _
                & " INSERT INTO [dbo].[tblLURegularCharge] ([strName],[blnDeletable],[dblAmount],[lngenmAmountType],[lngenmRegularChargeType],[lngenmRegularChargeSystemID],[blnDiscountable]) " _
                & " VALUES('Payroll Processing Service','0','0','1','0','1','1')"

            ' Numeric and bit values are sent as quoted strings such as '0' and '1'. SQL Server
            ' converts them for numeric or bit columns, so the stored values are the numbers 0 and
            ' 1.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#InsertPayrollProcessing1') = 0 " _
                & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#InsertPayrollProcessing1', GETDATE(), '0')"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Depends on the 'Re-processing Fee' step above having given that row system ID 2. If
            ' that step found no single match, nothing here changes, but the marker is still
            ' written.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#UpdateReprocessFeeToRate') = 0 " _
                & " UPDATE tblLURegularCharge SET lngenmAmountType = '2' WHERE lngenmRegularChargeSystemID = 2"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#UpdateReprocessFeeToRate') = 0 " _
                & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#UpdateReprocessFeeToRate', GETDATE(), '0')"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'dblTaxableBenefitsYTD' ) = 0 " _
               & " ALTER TABLE [tblEmployee] " & _
                         " ADD [dblTaxableBenefitsYTD] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' The calendar fix applies only to databases with exactly one configuration row for
            ' variant 3. Zero rows or several rows skip it, because the count has to equal 1.
            strAlterCommands = "(select count(*) from [tblConfiguration] where lngFKVariant =3)"

            ' Unlike the other steps, this test is sent on its own and read back with
            ' ExecuteScalar. The branch has to call a VB routine, which a T-SQL IF inside one
            ' statement cannot do.
            rcmd.CommandText = strAlterCommands

            ' Convert.ToInt32 is used because COUNT(*) comes back from ExecuteScalar as an Object.
            If Convert.ToInt32(rcmd.ExecuteScalar) = 1 Then

                ' The marker is checked separately from the variant count. A database that already
                ' holds '#FixPeriodWeeks' skips the routine even when it still has exactly one
                ' variant 3 row.
                strAlterCommands = "(SELECT count(*) FROM [tblExecutionLog] WHERE strExecutionCode = '#FixPeriodWeeks') "

                rcmd.CommandText = strAlterCommands

                If Convert.ToInt32(rcmd.ExecuteScalar) = 0 Then

                    ' This runs in the middle of UpdateTables. An exception thrown in
                    ' FixMigrationDates ends the whole upgrade here, before the steps below.
                    FixMigrationDates(rcnn)

                End If

            End If

            ' Only records the marker. No change is made under '#FixBureauContact' in this
            ' function.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#FixBureauContact') = 0 " _
                & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#FixBureauContact', GETDATE(), '0')"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'dblApprenticeLevyOverride' ) = 0 " _
                & " ALTER TABLE [tblCompany] " _
                & " ADD [dblApprenticeLevyOverride] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'dblApprenticeLevyAllowanceOverride' ) = 0 " _
                & " ALTER TABLE [tblCompany] " _
                & " ADD [dblApprenticeLevyAllowanceOverride] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmInvoiceDateOption' ) = 0 " _
                & " ALTER TABLE [tblCompany] " _
                & " ADD [lngenmInvoiceDateOption] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' One-off: sets each employee's eligible date to the latest dtmTypeDate among that
            ' employee's auto-enrolment history rows of types 0, 1, 2 and 12. Employees with no
            ' such rows are left out by the IN list and keep their current value. The group by
            ' inside the correlated subquery returns one row per employee, so the assignment never
            ' gets more than one value.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#FixAEEmployeeEligibleDate') = 0" _
                & " Update tblemployee set dtmAEEmployeeEligibleDate = (select max(dtmTypeDate ) as dtmAEEmployeeEligibleDate from tblAutoEnrolHistory" _
                & " where(tblemployee.lngpkemployee = tblAutoEnrolHistory.lngFKEmployee" _
                & " And (lngAutoEnrolType = 0" _
                & " Or lngAutoEnrolType = 1" _
                & " Or lngAutoEnrolType = 2" _
                & " Or lngAutoEnrolType = 12))group by lngFKEmployee)" _
                & " where lngPkemployee IN (select tblAutoEnrolHistory.lngFKEmployee from tblAutoEnrolHistory  " _
                & " where(lngAutoEnrolType = 0" _
                & " Or lngAutoEnrolType = 1" _
                & " Or lngAutoEnrolType = 2" _
                & " Or lngAutoEnrolType = 12) group by lngFKEmployee)"

            ' The correlated subquery and the IN list repeat the same four type values, so they
            ' must be changed together. A type added only to the IN list would pick employees for
            ' whom the subquery returns no row, and the assignment would receive NULL.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#FixAEEmployeeEligibleDate') = 0 " _
                & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#FixAEEmployeeEligibleDate', GETDATE(), '0')"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblConfiguration' and column_name = 'lngenmInvoiceMigrationStatus' ) = 0 " _
                & " ALTER TABLE [tblConfiguration] " _
                & " ADD [lngenmInvoiceMigrationStatus] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblConfiguration' and column_name = 'dtmInvoiceMigrationDate' ) = 0 " _
                & " ALTER TABLE [tblConfiguration] " _
                & " ADD [dtmInvoiceMigrationDate] [DATETIME] DEFAULT 01/01/1900 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUActivityType WHERE strActivityTypeName = 'Close Payroll') = 0" _
           & " INSERT INTO [dbo].[tblLUActivityType] ([strActivityTypeName],[strDescription],[blnModifiable],[blnCanBeGlobal],[lngPositionRelativeToPayslipDate],[lngenmRescheduleAction],[lngenmDefaultAction],[lngSortOrder]) VALUES ('Close Payroll','Set all employees within the company to closed.',0,0,0,0,15,12) "

            ' Values follow the column order: the name and description, blnModifiable 0,
            ' blnCanBeGlobal 0, lngPositionRelativeToPayslipDate 0, lngenmRescheduleAction 0,
            ' lngenmDefaultAction 15 and lngSortOrder 12. The guard is the activity type name.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUActivityType WHERE strActivityTypeName = 'Invoice Processing' AND lngenmDefaultAction = 0) = 0 " _
          & " UPDATE tblLUActivityType SET lngenmDefaultAction = 14 WHERE strActivityTypeName = 'Invoice Processing'"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Not guarded. Both reports are reset to non-payslip on every run; this is harmless to
            ' repeat because the result is the same.
            strAlterCommands = "UPDATE tblReport SET blnPayslipReport = 0 WHERE strReportName = 'Payslip Summary' OR strReportName = 'Reconciliation Report'"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Points every beneficiary named Smart Pension at the 'Smart Pension' type row when
            ' its current type has another name. The mixed spellings match only under a
            ' case-insensitive collation. The subquery must find at most one 'Smart Pension' type
            ' row; with two, SQL Server raises an error and the upgrade stops here.
            strAlterCommands = " update tblBeneficiary set  tblBeneficiary.lngFKBeneficiaryType = (select lngPKBeneficiaryType from tblBeneficiaryType " _
                & "where tblBeneficiaryType.strBeneficiaryType = 'Smart Pension') " _
                & "from tblBeneficiary " _
                & "INNER JOIN tblBeneficiaryType " _
                & "ON tblBeneficiary.lngFKBeneficiaryType = tblBeneficiaryType.lngPKBeneficiaryType  " _
                & "WHERE (tblBeneficiary.strBeneficiary = 'smart pension') and tblBeneficiaryType.strBeneficiaryType <> 'smart pension'"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Applies the same relinking to every type except '(None)'. A beneficiary whose name
            ' equals a type name, but whose current type has a different name, is moved to the
            ' highest key among the type rows with that name. max() keeps duplicate type names
            ' from raising a multi-row subquery error. The INNER JOIN means beneficiaries whose
            ' key points at no type row are not touched. The step runs on every upgrade; after the
            ' first pass the <> test finds nothing.
            strAlterCommands = "            declare @BenficiaryCursor CURSOR;declare @strBeneficiaryType varchar(100);BEGIN    SET @BenficiaryCursor = CURSOR FOR    select strBeneficiaryType from tblBeneficiaryType  where strBeneficiaryType <> '(None)'  " _
                & vbTab & "OPEN @BenficiaryCursor " & vbTab & "    FETCH NEXT FROM @BenficiaryCursor     INTO @strBeneficiaryType " _
                & vbTab & "WHILE @@FETCH_STATUS = 0 BEGIN " _
                & vbTab & "update tblBeneficiary set  tblBeneficiary.lngFKBeneficiaryType = (select max(lngPKBeneficiaryType) from tblBeneficiaryType  " _
                & vbTab & vbTab & "where tblBeneficiaryType.strBeneficiaryType =@strBeneficiaryType) from tblBeneficiary INNER JOIN tblBeneficiaryType  " _
                & vbTab & vbTab & "ON tblBeneficiary.lngFKBeneficiaryType = tblBeneficiaryType.lngPKBeneficiaryType  " _
                & vbTab & vbTab & vbTab & vbTab & vbTab & " WHERE (tblBeneficiary.strBeneficiary = @strBeneficiaryType) and tblBeneficiaryType.strBeneficiaryType <> @strBeneficiaryType " _
                & vbTab & vbTab & "FETCH NEXT FROM @BenficiaryCursor " _
                & vbTab & vbTab & " INTO @strBeneficiaryType    END;  " _
                & vbTab & "CLOSE @BenficiaryCursor ;     DEALLOCATE @BenficiaryCursor; END;"
            ' The vbTab pieces only separate tokens. The whole cursor block goes to the server as
            ' one batch through a single ExecuteNonQuery, so the declared cursor and variable
            ' exist only for this call, and CLOSE and DEALLOCATE run inside that batch.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'dtmDateAEAssessWorkersTurnedOn' ) = 0 " _
                & " ALTER TABLE [tblEmployee] " _
                & " ADD [dtmDateAEAssessWorkersTurnedOn] [DATETIME] DEFAULT 01/01/1900 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            ' Added before the copy below, which reads and writes this column.
            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strBACSReference' ) = 0 " _
                & " ALTER TABLE [tblCompany] " _
                & " ADD [strBACSReference] [VARCHAR](30) DEFAULT '' NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Copies strAutoPayRef into the new strBACSReference only for companies on the 'SEB'
            ' format whose reference is still empty, so a later edit to the reference is not
            ' overwritten on rerun. "> ''" also excludes NULL and all-space values, because SQL
            ' Server ignores trailing spaces when comparing strings.
            strAlterCommands = "if (SELECT COUNT(*) FROM tblCompany INNER JOIN tblLUBACSFileFormat ON tblCompany.lngFKLUBACSFileFormat = tblLUBACSFileFormat.lngPKLUBACSFileFormat WHERE tblLUBACSFileFormat.strBACSFileFormat = 'SEB' AND tblCompany.strAutoPayRef > '' AND tblCompany.strBACSReference = '' ) > 0 " _
                & " UPDATE TBLCOMPANY SET strBACSReference = strAutoPayRef FROM tblCompany INNER JOIN tblLUBACSFileFormat ON tblCompany.lngFKLUBACSFileFormat = tblLUBACSFileFormat.lngPKLUBACSFileFormat WHERE tblLUBACSFileFormat.strBACSFileFormat = 'SEB' AND tblCompany.strAutoPayRef > '' AND tblCompany.strBACSReference = ''"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPortalTransaction' and column_name = 'strRefreshToken' ) = 0 " _
                                & " ALTER TABLE [tblPortalTransaction] " _
                                & " ADD [strRefreshToken] [VARCHAR](255) DEFAULT '' NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPortalTransaction' and column_name = 'lngenmPortalSubmissionStatus' ) = 0 " _
                    & " ALTER TABLE [tblPortalTransaction] " _
                    & " ADD [lngenmPortalSubmissionStatus] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Widens four tblPensionExport columns from nvarchar(4000) to nvarchar(MAX). Each one
            ' follows the same order: drop the default, alter the column, put the default back. An
            ' nvarchar(MAX) column reports character_maximum_length −1, so the "= 4000" tests are
            ' false after the first successful run and each block becomes a no-op.
            strTable = "tblPensionExport"
            strColumnName = "strSQL"
            strDefaultName = GetDefaultFieldConstraint(rcnn, strTable, strColumnName)

            ' The drop runs only while the column is still 4000 long, so a column that was already
            ' widened keeps its default.
            If strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = '" & strTable & "' AND column_name = '" & strColumnName & "') = 4000" _
                    & " ALTER TABLE " & strTable & " DROP CONSTRAINT " & strDefaultName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()
            End If

            ' This ALTER runs whether or not a default was found. When the column has no default,
            ' nothing blocks the type change, and the length test still keeps the ALTER from
            ' repeating once the column is nvarchar(MAX).
            strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = '" & strTable & "' AND column_name = '" & strColumnName & "') = 4000" _
                & " ALTER TABLE " & strTable & " ALTER COLUMN " & strColumnName & " nvarchar(MAX)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' The default is put back only when this run found one and it is now gone. The name is
            ' the one found at the start of this block, so a default dropped by an earlier run
            ' that stopped before this point is not restored. The original default expression is
            ' not read; whatever it was, it comes back as ('').
            If GetDefaultFieldConstraint(rcnn, strTable, strColumnName).Trim.Length = 0 And strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "ALTER TABLE " & strTable & " ADD CONSTRAINT " & strDefaultName & " DEFAULT ('') FOR " & strColumnName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()

            End If

            ' The same three steps run for strSQLHeader. strDefaultName is replaced by this
            ' column's own lookup before use, so the name found for strSQL is never dropped or
            ' restored against this column.
            strTable = "tblPensionExport"
            strColumnName = "strSQLHeader"
            strDefaultName = GetDefaultFieldConstraint(rcnn, strTable, strColumnName)

            If strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = '" & strTable & "' AND column_name = '" & strColumnName & "') = 4000" _
                    & " ALTER TABLE " & strTable & " DROP CONSTRAINT " & strDefaultName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()
            End If

            strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = '" & strTable & "' AND column_name = '" & strColumnName & "') = 4000" _
                & " ALTER TABLE " & strTable & " ALTER COLUMN " & strColumnName & " nvarchar(MAX)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            If GetDefaultFieldConstraint(rcnn, strTable, strColumnName).Trim.Length = 0 And strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "ALTER TABLE " & strTable & " ADD CONSTRAINT " & strDefaultName & " DEFAULT ('') FOR " & strColumnName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()

            End If

            ' For strSQLTrailer, a column without a default leaves strDefaultName as "". Both the
            ' drop and the restore are then skipped, and only the widening runs.
            strTable = "tblPensionExport"
            strColumnName = "strSQLTrailer"
            strDefaultName = GetDefaultFieldConstraint(rcnn, strTable, strColumnName)

            If strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = '" & strTable & "' AND column_name = '" & strColumnName & "') = 4000" _
                    & " ALTER TABLE " & strTable & " DROP CONSTRAINT " & strDefaultName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()
            End If

            strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = '" & strTable & "' AND column_name = '" & strColumnName & "') = 4000" _
                & " ALTER TABLE " & strTable & " ALTER COLUMN " & strColumnName & " nvarchar(MAX)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            If GetDefaultFieldConstraint(rcnn, strTable, strColumnName).Trim.Length = 0 And strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "ALTER TABLE " & strTable & " ADD CONSTRAINT " & strDefaultName & " DEFAULT ('') FOR " & strColumnName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()

            End If

            ' For strSQLFrom, on a run after a successful one, the lookup finds the restored
            ' default. The length test is false because the length now reads −1, and the restore
            ' test sees a default in place, so none of the three steps changes anything.
            strTable = "tblPensionExport"
            strColumnName = "strSQLFrom"
            strDefaultName = GetDefaultFieldConstraint(rcnn, strTable, strColumnName)

            If strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = '" & strTable & "' AND column_name = '" & strColumnName & "') = 4000" _
                    & " ALTER TABLE " & strTable & " DROP CONSTRAINT " & strDefaultName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()
            End If

            strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = '" & strTable & "' AND column_name = '" & strColumnName & "') = 4000" _
                & " ALTER TABLE " & strTable & " ALTER COLUMN " & strColumnName & " nvarchar(MAX)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            If GetDefaultFieldConstraint(rcnn, strTable, strColumnName).Trim.Length = 0 And strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "ALTER TABLE " & strTable & " ADD CONSTRAINT " & strDefaultName & " DEFAULT ('') FOR " & strColumnName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()
            End If

            ' Same drop-then-widen order for tblPortalTransaction.strToken, keyed on a length of
            ' 255. No default is put back afterwards.
            strDefaultName = GetDefaultFieldConstraint(rcnn, "tblPortalTransaction", "strToken")

            If strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = 'tblPortalTransaction' AND column_name = 'strToken') = 255" _
                   & " ALTER TABLE tblPortalTransaction DROP CONSTRAINT " & strDefaultName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()
            End If

            ' No default is put back. On later runs the lookup returns "" and the drop is skipped,
            ' so only this 255 length test keeps the ALTER from repeating; after the widening it
            ' is false.
            strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = 'tblPortalTransaction' AND column_name = 'strToken') = 255" _
               & " ALTER TABLE tblPortalTransaction ALTER COLUMN strToken nvarchar(MAX)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblTeam' and column_name = 'lngPKTeam') = 0 " _
                   & " CREATE TABLE [dbo].[tblTeam](" _
                   & " [lngPKTeam][INT] IDENTITY(1,1) NOT NULL, " _
                   & " [strTeamName] [VARCHAR](30) NOT NULL DEFAULT ''," _
                   & ") ON [PRIMARY]"

            ' tblTeam and tblUserTeam follow the create-then-key pattern used above. tblUserTeam's
            ' lngFKUser and lngFKTeam are plain INT columns that default to 0, with no declared
            ' FOREIGN KEY.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblTeam' and constraint_name = 'lngPKTeam') = 0 " _
                & " ALTER TABLE [dbo].[tblTeam]" _
                & " ADD CONSTRAINT lngPKTeam PRIMARY KEY(lngPKTeam)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblUserTeam' and column_name = 'lngPKUserTeam') = 0 " _
                & " CREATE TABLE [dbo].[tblUserTeam](" _
                & " [lngPKUserTeam][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngFKUser] [INT] NOT NULL DEFAULT 0," _
                & " [lngFKTeam] [INT] NOT NULL DEFAULT 0," _
                & ") ON [PRIMARY]"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblUserTeam' and constraint_name = 'lngPKUserTeam') = 0 " _
                & " ALTER TABLE [dbo].[tblUserTeam]" _
                & " ADD CONSTRAINT lngPKUserTeam PRIMARY KEY(lngPKUserTeam)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' One-off data change that adds each pay's benefit-in-kind amounts into its taxable
            ' gross. Running it twice would add the benefit a second time, so it must stay guarded
            ' by the '#UpdatetblPayTaxGrsWithBIK' marker, and the marker insert must come straight
            ' after it. It depends on lngFKPay, dblTaxableBenefit and dblBFTaxableBenefit, which
            ' are added to tblPayBenefitInKind earlier in this function. BIK rows still holding
            ' the default lngFKPay of 0 join no pay unless a pay has key 0. When one pay joins
            ' several BIK rows, SQL Server's UPDATE ... FROM applies a single matching row to that
            ' pay rather than their sum.
            strAlterCommands = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#UpdatetblPayTaxGrsWithBIK' ) = 0 " _
                & " UPDATE PAY " _
                & " SET PAY.dblTaxGrs = (PAY.dblTaxGrs + PAYBENEFITINKIND.dblTaxableBenefit), " _
                & " PAY.dblBFTaxGrs = (PAY.dblBFTaxGrs + PAYBENEFITINKIND.dblBFTaxableBenefit) " _
                & " FROM tblPay AS PAY INNER JOIN tblPayBenefitInKind AS PAYBENEFITINKIND ON PAY.lngPKPay = PAYBENEFITINKIND.lngFKPay"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' This insert has no column list, so it depends on tblExecutionLog having exactly
            ' these three non-identity columns in this order: strExecutionCode, dtmCreated,
            ' lngFKUser. An identity key is skipped by a positional insert. Any other marker
            ' insert in this function names its columns.
            strAlterCommands = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#UpdatetblPayTaxGrsWithBIK' ) = 0" _
                  & " INSERT INTO tblExecutionLog VALUES ('#UpdatetblPayTaxGrsWithBIK', GETDATE(), 0)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblActivity' and column_name = 'dtmTimeEstimatedDuration' ) = 0 " _
               & " ALTER TABLE [tblActivity] " & _
                         " ADD [dtmTimeEstimatedDuration] [DATETIME] DEFAULT 01/01/1900 NOT NULL"

            ' Both activity duration columns are DATETIME with the unquoted zero default, so
            ' existing activities start at that base value in each column.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblActivity' and column_name = 'dtmTimeActualDuration' ) = 0 " _
               & " ALTER TABLE [tblActivity] " & _
                         " ADD [dtmTimeActualDuration] [DATETIME] DEFAULT 01/01/1900 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Not guarded. Report type and category are reapplied on each run, so manual changes
            ' to these two reports do not survive an upgrade.
            strAlterCommands = "UPDATE tblReport SET lngEnumReportType = 2, lngenmReportCategory = 2 WHERE strReportName = 'NI YTD' OR strReportName = 'Tax YTD'"
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Report 44 is matched by number rather than by name, so this update reaches the
            ' report whatever its name is. It is not guarded and is reapplied on every run.
            strAlterCommands = "UPDATE tblReport SET lngenmReportCategory = 2, lngEnumReportType = 2, blnAutomatedReport = 1, blnPayslipReport = 0 WHERE lngReportNumber = 44"
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from tblLUBACSFileFormat where strBACSFileFormat = 'Lloyds Online Commercial Banking') = 0" _
           & "  INSERT INTO [dbo].[tblLUBACSFileFormat] (lngSortOrder, blnModifiable, strBACSFileFormat)" _
           & " VALUES     (27,0,'Lloyds Online Commercial Banking') "
            ' lngSortOrder 27 is one above the format inserted near the start of this function.
            ' The guard is again the format name, so an existing row with this name keeps its own
            ' sort order.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblEmailMessage' and column_name = 'lngPKEmailMessage') = 0 " _
               & " CREATE TABLE [dbo].[tblEmailMessage](" _
               & " [lngPKEmailMessage][INT] IDENTITY(1,1) NOT NULL, " _
               & " [strSubject] [NVARCHAR](100) NOT NULL DEFAULT ''," _
               & " [strMessage] [VARCHAR](MAX) NOT NULL DEFAULT ''," _
               & ") ON [PRIMARY]"

            ' strSubject is NVARCHAR(100) while strMessage is VARCHAR(MAX). Subjects hold Unicode
            ' text, and message bodies are stored in the code page of the column's collation.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblEmailMessage' and constraint_name = 'lngPKEmailMessage') = 0 " _
               & " ALTER TABLE [dbo].[tblEmailMessage]" _
               & " ADD CONSTRAINT lngPKEmailMessage PRIMARY KEY(lngPKEmailMessage)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblCompanyEmailMessage' and column_name = 'lngPKCompanyEmailMessage') = 0 " _
               & " CREATE TABLE [dbo].[tblCompanyEmailMessage](" _
               & " [lngPKCompanyEmailMessage][INT] IDENTITY(1,1) NOT NULL, " _
               & " [lngFKCompany] [INT] NOT NULL DEFAULT 0," _
               & " [lngFKEmailMessage] [INT] NOT NULL DEFAULT 0," _
               & " [lngenmRecipient] [INT] NOT NULL DEFAULT 0," _
               & " [lngenmFeatureAction] [INT] NOT NULL DEFAULT 0," _
               & ") ON [PRIMARY]"

            ' tblCompanyEmailMessage holds a company key and a message key.
            ' tblDatabaseEmailMessage, created next, has the same columns except lngFKCompany.
            ' Neither declares a FOREIGN KEY.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblCompanyEmailMessage' and constraint_name = 'lngPKCompanyEmailMessage') = 0 " _
             & " ALTER TABLE [dbo].[tblCompanyEmailMessage]" _
             & " ADD CONSTRAINT lngPKCompanyEmailMessage PRIMARY KEY(lngPKCompanyEmailMessage)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblDatabaseEmailMessage' and column_name = 'lngPKDatabaseEmailMessage') = 0 " _
           & " CREATE TABLE [dbo].[tblDatabaseEmailMessage](" _
           & " [lngPKDatabaseEmailMessage][INT] IDENTITY(1,1) NOT NULL, " _
           & " [lngFKEmailMessage] [INT] NOT NULL DEFAULT 0," _
           & " [lngenmRecipient] [INT] NOT NULL DEFAULT 0," _
           & " [lngenmFeatureAction] [INT] NOT NULL DEFAULT 0," _
           & ") ON [PRIMARY]"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblDatabaseEmailMessage' and constraint_name = 'lngPKDatabaseEmailMessage') = 0 " _
               & " ALTER TABLE [dbo].[tblDatabaseEmailMessage]" _
               & " ADD CONSTRAINT lngPKDatabaseEmailMessage PRIMARY KEY(lngPKDatabaseEmailMessage)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmailMessage' and column_name = 'strName' ) = 0 " _
                & " ALTER TABLE [tblEmailMessage] " _
                & " ADD [strName] [NVARCHAR](100) DEFAULT '' NOT NULL"

            ' strName is added after the table's CREATE step. A database on which this run created
            ' tblEmailMessage still gains the column in the same pass.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayBenefitInKind' and column_name = 'lngFKEmployeeBenefitInKind' ) = 0 " _
                & " ALTER TABLE [tblPayBenefitInKind] " _
                & " ADD [lngFKEmployeeBenefitInKind] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            ' Only records the marker. No change is made under '#TaxCheck' in this function.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#TaxCheck') = 0 " _
                        & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#TaxCheck', GETDATE(), '0')"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()



            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblConfiguration' and column_name = 'lngenmPortalActivationStatus' ) = 0 " _
               & " ALTER TABLE [tblConfiguration] " _
               & " ADD [lngenmPortalActivationStatus] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' The default on tblRTILog.strPKsOfCompaniesWithSameTaxRef is dropped only while the
            ' column is 250 long. The widening below is guarded by the execution log rather than
            ' by the length, and no default is restored.
            strDefaultName = GetDefaultFieldConstraint(rcnn, "tblRTILog", "strPKsOfCompaniesWithSameTaxRef")

            If strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "if (select character_maximum_length from information_schema.columns where table_name = 'tblRTILog' AND column_name = 'strPKsOfCompaniesWithSameTaxRef') = 250" _
                   & " ALTER TABLE tblRTILog DROP CONSTRAINT " & strDefaultName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()
            End If

            ' Must stay after the constraint drop above, because ALTER COLUMN fails while the
            ' default is still bound.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#strPKsOfCompaniesWithSameTaxRef') = 0 " _
                             & " ALTER TABLE tblRTILog ALTER COLUMN strPKsOfCompaniesWithSameTaxRef nvarchar(MAX)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#strPKsOfCompaniesWithSameTaxRef') = 0 " _
                       & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#strPKsOfCompaniesWithSameTaxRef', GETDATE(), '0')"

            ' If the ALTER above throws, the run ends before this insert and the marker stays
            ' absent, so the widening is attempted again on the next run.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Created only when the key column is missing. Columns added to this table later in
            ' the function are added by their own guarded steps, so both old and new databases end
            ' up with the same shape.
            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblTempWPKUpdate' and column_name = 'lngPKTempWPKUpdate') = 0 " _
              & " CREATE TABLE [dbo].[tblTempWPKUpdate](" _
              & " [lngPKTempWPKUpdate][INT] IDENTITY(1,1) NOT NULL, " _
              & " [lngLocalPrimaryKey] [INT] NOT NULL DEFAULT 0," _
              & " [lngWebPrimaryKey] [INT] NOT NULL DEFAULT 0," _
              & " [lngenmProcessState] [INT] NOT NULL DEFAULT 0," _
              & ") ON [PRIMARY]"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblTempWPKUpdate' and constraint_name = 'lngPKTempWPKUpdate') = 0 " _
             & " ALTER TABLE [dbo].[tblTempWPKUpdate]" _
             & " ADD CONSTRAINT lngPKTempWPKUpdate PRIMARY KEY(lngPKTempWPKUpdate)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblTempWPKUpdate' and column_name = 'strEntityName' ) = 0 " _
                                                & " ALTER TABLE [tblTempWPKUpdate] " _
                                                & " ADD [strEntityName] [VARCHAR](50) DEFAULT '' NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmPortalSynchronisation' ) = 0 " _
                & " ALTER TABLE [tblCompany] " _
                & " ADD [lngenmPortalSynchronisation] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Blank names become '(None)' on every run. NULL names fail the = '' test and are left
            ' as they are.
            strAlterCommands = "UPDATE tblDepartment SET strDepartmentName = '(None)' WHERE strDepartmentName = ''"
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "UPDATE tblDivision SET strDivisionName = '(None)' WHERE strDivisionName = ''"
            ' Trailing spaces are ignored in the = comparison, so names made only of spaces also
            ' match '' and become '(None)'. This applies to divisions here and locations next, as
            ' it did to departments above.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "UPDATE tblLocation SET strLocationName = '(None)' WHERE strLocationName = ''"
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDefaultCompany' and column_name = 'lngenmMonthlyPayslipDateSetting' ) = 0 " _
                & " ALTER TABLE [tblDefaultCompany] " _
                & " ADD [lngenmMonthlyPayslipDateSetting] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeePensionFund' and column_name = 'lngenmAERateUpliftState' ) = 0 " _
                & " ALTER TABLE [tblEmployeePensionFund] " _
                & " ADD [lngenmAERateUpliftState] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            ' Widens tblTempSync.lngWebPrimaryKey from int to bigint. These steps come before
            ' tblTempSync is created further down. On a database without that table, the lookup
            ' returns "", the data_type test is false, and nothing happens. The table is then
            ' created with an INT column, and it is widened on the next run.
            strTable = "tblTempSync"
            strColumnName = "lngWebPrimaryKey"
            strDefaultName = GetDefaultFieldConstraint(rcnn, strTable, strColumnName)

            ' The default has to be dropped before the type change, because SQL Server refuses
            ' ALTER COLUMN while a default constraint depends on the column. The data_type guard
            ' stops the drop once the column is already bigint.
            If strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "if (select data_type from information_schema.columns where table_name = '" & strTable & "' AND column_name = '" & strColumnName & "') = 'int'" _
                    & " ALTER TABLE " & strTable & " DROP CONSTRAINT " & strDefaultName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()
            End If

            ' information_schema reports data_type in lowercase, so the test compares with 'int'.
            ' After the ALTER it reads 'bigint', and the test fails on every later run.
            strAlterCommands = "if (select data_type from information_schema.columns where table_name = '" & strTable & "' AND column_name = '" & strColumnName & "') = 'int'" _
                & " ALTER TABLE " & strTable & " ALTER COLUMN " & strColumnName & " bigint"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' '' converts to 0 for a bigint column, so the restored default still supplies 0.
            If GetDefaultFieldConstraint(rcnn, strTable, strColumnName).Trim.Length = 0 And strDefaultName.Trim.Length > 0 Then
                strAlterCommands = "ALTER TABLE " & strTable & " ADD CONSTRAINT " & strDefaultName & " DEFAULT ('') FOR " & strColumnName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()
            End If

            ' Only the value 1 is reset to 0. Rows with higher values are counted by the guard but
            ' not changed.
            strAlterCommands = "if (select count(*) from TBLCOMPANYEXTENSION WHERE LNGCOSTINGS >= 1) > 0 " _
             & " UPDATE TBLCOMPANYEXTENSION SET LNGCOSTINGS = 0 WHERE LNGCOSTINGS = 1"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeAbsence' and column_name = 'dblERPensionContributionBeforeStatutoryLeave' ) = 0 " _
                & " ALTER TABLE [tblEmployeeAbsence] " _
                & " ADD [dblERPensionContributionBeforeStatutoryLeave] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeAbsence' and column_name = 'blnERPensionPercentageBeforeStatutoryLeave' ) = 0 " _
                & " ALTER TABLE [tblEmployeeAbsence] " _
                & " ADD [blnERPensionPercentageBeforeStatutoryLeave] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblAdditionDeduction' and column_name = 'lngenmPaymentType' ) = 0 " _
                & " ALTER TABLE [tblAdditionDeduction] " _
                & " ADD [lngenmPaymentType] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Created with lngWebPrimaryKey as INT. The widening to bigint earlier in this
            ' function picks it up on the next run.
            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblTempSync' and column_name = 'lngPKTempSync') = 0 " _
                & " CREATE TABLE [dbo].[tblTempSync](" _
                & " [lngPKTempSync][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngWebPrimaryKey] [INT] NOT NULL DEFAULT 0," _
                & " [lngLocalPrimaryKey] [INT] NOT NULL DEFAULT 0," _
                & " [lngenmOperation] [INT] NOT NULL DEFAULT 0," _
                & " [lngenmPortalRowStatus] [INT] NOT NULL DEFAULT 0," _
                & ") ON [PRIMARY]"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblTempSync' and constraint_name = 'lngPKTempSync') = 0 " _
                 & " ALTER TABLE [dbo].[tblTempSync]" _
                 & " ADD CONSTRAINT lngPKTempSync PRIMARY KEY(lngPKTempSync)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblTempNewRecord' and column_name = 'lngPKTempNewRecord') = 0 " _
                & " CREATE TABLE [dbo].[tblTempNewRecord](" _
                & " [lngPKTempNewRecord][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngWebPrimaryKey] [BIGINT] NOT NULL DEFAULT 0," _
                & " [lngLocalPrimaryKey] [INT] NOT NULL DEFAULT 0," _
                & " [strEntityName] [VARCHAR](50) NOT NULL DEFAULT ''," _
                & " [strEntityDescription] [VARCHAR](100) NOT NULL DEFAULT ''," _
                & " [strRelatedEntityDescription] [VARCHAR](100) NOT NULL DEFAULT ''," _
                & " [strXMLData] [VARCHAR](MAX) NOT NULL DEFAULT ''," _
                & " [strDownloadedByUser] [VARCHAR](100) NOT NULL DEFAULT ''," _
                & " [dtmDownloaded] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [lngenmUpdateState] [INT] NOT NULL DEFAULT 0," _
                & " [lngenmProcessState] [INT] NOT NULL DEFAULT 0," _
                & ") ON [PRIMARY]"

            ' tblTempNewRecord is created with lngWebPrimaryKey already BIGINT, unlike
            ' tblTempSync, so it needs no widening step.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblTempNewRecord' and constraint_name = 'lngPKTempNewRecord') = 0 " _
                & " ALTER TABLE [dbo].[tblTempNewRecord]" _
                & " ADD CONSTRAINT lngPKTempNewRecord PRIMARY KEY(lngPKTempNewRecord)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblTempUpdate' and column_name = 'lngPKTempUpdate') = 0 " _
                & " CREATE TABLE [dbo].[tblTempUpdate](" _
                & " [lngPKTempUpdate][INT] IDENTITY(1,1) NOT NULL, " _
                & " [lngWFKTempUpdate] [BIGINT] NOT NULL DEFAULT 0," _
                & " [lngWebPrimaryKey] [INT] NOT NULL DEFAULT 0," _
                & " [strTableName] [VARCHAR](100) NOT NULL DEFAULT ''," _
                & " [strFieldName] [VARCHAR](100) NOT NULL DEFAULT ''," _
                & " [strNewValue] [VARCHAR](MAX) NOT NULL DEFAULT ''," _
                & " [strOldValue] [VARCHAR](MAX) NOT NULL DEFAULT ''," _
                & " [strCreatedByUser] [VARCHAR](255) NOT NULL DEFAULT ''," _
                & " [dtmCreated] [DATETIME] NOT NULL DEFAULT 01/01/1900," _
                & " [lngenmRowState] [INT] NOT NULL DEFAULT 0," _
                & " [strDataType] [VARCHAR](50) NOT NULL DEFAULT ''," _
                & " [lngenmUpdateState] [INT] NOT NULL DEFAULT 0," _
                & " [lngenmProcessState] [INT] NOT NULL DEFAULT 0," _
                & ") ON [PRIMARY]"

            ' In tblTempUpdate the BIGINT column is lngWFKTempUpdate, while lngWebPrimaryKey is
            ' INT. The rename at the end of the function acts only where the column still has its
            ' older name, so a table created here is left alone.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblTempUpdate' and constraint_name = 'lngPKTempUpdate') = 0 " _
                & " ALTER TABLE [dbo].[tblTempUpdate]" _
                & " ADD CONSTRAINT lngPKTempUpdate PRIMARY KEY(lngPKTempUpdate)"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' One-off overwrite of that beneficiary's address lines. Because the marker follows,
            ' later edits to the address survive reruns.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#UpdateNowAddress') = 0 " _
                & " UPDATE tblBeneficiary SET strAddress1 = '2nd Floor',strAddress2 = '25 Christopher Street',strAddress3 = 'London',strPostcode ='EC2A 2BS' WHERE strBeneficiary = 'NOW:Pensions'"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#UpdateNowAddress') = 0 " _
            & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#UpdateNowAddress', GETDATE(), '0')"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblLastYearPay' and column_name = 'lngenmStatutoryAbsenceInFinalPeriod' ) = 0 " _
                & " ALTER TABLE [tblLastYearPay] " _
                & " ADD [lngenmStatutoryAbsenceInFinalPeriod] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPayAdditionDeduction' and column_name = 'dblOriginalRateForVar' ) = 0 " _
                & " ALTER TABLE [tblPayAdditionDeduction] " _
                & " ADD [dblOriginalRateForVar] [FLOAT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Looked up first because DROP COLUMN fails while a default constraint is still bound
            ' to the column.
            strConstraintName = GetDefaultFieldConstraint(rcnn, "tblDepartment", "lngWPKPortalDepartment")

            ' A column already dropped by an earlier run gives an empty name. The constraint drop
            ' is then skipped, and the column guards below also find nothing to do.
            If strConstraintName.Length > 0 Then

                ' The column guard is repeated inside the batch, so even with a name in hand, DROP
                ' CONSTRAINT runs only while the old column still exists.
                strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDepartment' and column_name = 'lngWPKPortalDepartment' ) = 1 " _
                & " ALTER TABLE tblDepartment DROP CONSTRAINT " & strConstraintName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()

            End If

            ' Values in the old column are not copied. The replacement column added next starts at
            ' 0 for every row.
            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDepartment' and column_name = 'lngWPKPortalDepartment' ) = 1 " _
                                & " ALTER TABLE [tblDepartment] " _
                                & " DROP COLUMN [lngWPKPortalDepartment] "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDepartment' and column_name = 'lngWPKDepartment' ) = 0 " _
                                & " ALTER TABLE [tblDepartment] " _
                                & " ADD [lngWPKDepartment] [INT] DEFAULT 0 NOT NULL"

            ' The replacement is INT, whereas the column it replaces was BIGINT. Its guard is its
            ' own name, so it is added even on a database that never had the old column.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Division and location repeat the department sequence: look up the default name, drop
            ' it while the old column exists, drop the column, then add the INT replacement.
            strConstraintName = GetDefaultFieldConstraint(rcnn, "tblDivision", "lngWPKPortalDivision")

            If strConstraintName.Length > 0 Then

                strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDivision' and column_name = 'lngWPKPortalDivision' ) = 1 " _
                & " ALTER TABLE tblDivision DROP CONSTRAINT " & strConstraintName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()

            End If

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDivision' and column_name = 'lngWPKPortalDivision' ) = 1 " _
                                & " ALTER TABLE [tblDivision] " _
                                & " DROP COLUMN [lngWPKPortalDivision] "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDivision' and column_name = 'lngWPKDivision' ) = 0 " _
                                & " ALTER TABLE [tblDivision] " _
                                & " ADD [lngWPKDivision] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strConstraintName = GetDefaultFieldConstraint(rcnn, "tblLocation", "lngWPKPortalLocation")

            If strConstraintName.Length > 0 Then

                strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblLocation' and column_name = 'lngWPKPortalLocation' ) = 1 " _
                & " ALTER TABLE tblLocation DROP CONSTRAINT " & strConstraintName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()

            End If

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblLocation' and column_name = 'lngWPKPortalLocation' ) = 1 " _
                                & " ALTER TABLE [tblLocation] " _
                                & " DROP COLUMN [lngWPKPortalLocation] "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblLocation' and column_name = 'lngWPKLocation' ) = 0 " _
                                & " ALTER TABLE [tblLocation] " _
                                & " ADD [lngWPKLocation] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' The old tblAEGroup and tblPaymentSource portal key columns are never added in this
            ' function. They are removed only if an earlier schema has them.
            strConstraintName = GetDefaultFieldConstraint(rcnn, "tblAEGroup", "lngWPKPortalAEGroup")

            If strConstraintName.Length > 0 Then

                strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblAEGroup' and column_name = 'lngWPKPortalAEGroup' ) = 1 " _
                & " ALTER TABLE tblAEGroup DROP CONSTRAINT " & strConstraintName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()

            End If

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblAEGroup' and column_name = 'lngWPKPortalAEGroup' ) = 1 " _
                                & " ALTER TABLE [tblAEGroup] " _
                                & " DROP COLUMN [lngWPKPortalAEGroup] "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblAEGroup' and column_name = 'lngWPKAEGroup' ) = 0 " _
                                & " ALTER TABLE [tblAEGroup] " _
                                & " ADD [lngWPKAEGroup] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' If the old tblPaymentSource column has no default, the lookup returns "" and the
            ' constraint drop is skipped. DROP COLUMN still runs under its own guard.
            strConstraintName = GetDefaultFieldConstraint(rcnn, "tblPaymentSource", "lngWPKPortalPaymentSource")

            If strConstraintName.Length > 0 Then

                strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPaymentSource' and column_name = 'lngWPKPortalPaymentSource' ) = 1 " _
                & " ALTER TABLE tblPaymentSource DROP CONSTRAINT " & strConstraintName

                rcmd.CommandText = strAlterCommands
                rcmd.ExecuteNonQuery()

            End If

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPaymentSource' and column_name = 'lngWPKPortalPaymentSource' ) = 1 " _
                                & " ALTER TABLE [tblPaymentSource] " _
                                & " DROP COLUMN [lngWPKPortalPaymentSource] "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblPaymentSource' and column_name = 'lngWPKPaymentSource' ) = 0 " _
                                & " ALTER TABLE [tblPaymentSource] " _
                                & " ADD [lngWPKPaymentSource] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' The stored procedures are dropped only if present, so the step is a no-op once they
            ' are gone.
            strAlterCommands = "if (select count(*) from sys.procedures where name = 'spSelectByWPKForAEGroupByPortalAEGroup' ) = 1 " _
          & " DROP PROCEDURE spSelectByWPKForAEGroupByPortalAEGroup"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from sys.procedures where name = 'spSelectByWPKForAEGroupByPortalAEGroup' ) = 1 " _
          & " DROP PROCEDURE spSelectByWPKForAEGroupByPortalAEGroup"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from sys.procedures where name = 'spSelectByWPKForDepartmentByPortalDepartment' ) = 1 " _
         & " DROP PROCEDURE spSelectByWPKForDepartmentByPortalDepartment"

            ' sys.procedures is searched by name alone, across every schema. DROP PROCEDURE then
            ' resolves the unqualified name against the connection's default schema.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from sys.procedures where name = 'spSelectByWPKForLocationByPortalLocation' ) = 1 " _
     & " DROP PROCEDURE spSelectByWPKForLocationByPortalLocation"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from sys.procedures where name = 'spSelectByWPKForPaymentSourceByPortalPaymentSource' ) = 1 " _
     & " DROP PROCEDURE spSelectByWPKForPaymentSourceByPortalPaymentSource"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            ' Sets every company to RTI on-boarded once. Companies added or changed later are not
            ' touched, because the marker is written straight after.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#SetRTIOnBoardedToTrue') = 0" _
                 & " Update tblcompany set blnRTIOnBoarded = 1"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#SetRTIOnBoardedToTrue') = 0 " _
            & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#SetRTIOnBoardedToTrue', GETDATE(), '0')"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' One-off remap from 2 to 4, guarded by its marker. The two unguarded updates further
            ' down run after it on every upgrade.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#SetNetToGrossPension') = 0" _
              & " Update tblcompany set lngenmNetToGrossPensionOperation = 4 where lngenmNetToGrossPensionOperation =2 "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Traced through a first run: a company at 2 becomes 4 in the step above, then the
            ' unguarded update further down sets it back to 2. A company already at 4 also ends at
            ' 2, and one at 3 ends at 1.
            strAlterCommands = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#SetNetToGrossPension') = 0 " _
            & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#SetNetToGrossPension', GETDATE(), '0')"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeBenefitInKind' and column_name = 'blnStopPayrollingBenefit' ) = 0 " _
               & " ALTER TABLE [tblEmployeeBenefitInKind] " & _
                         " ADD [blnStopPayrollingBenefit] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblUser' and column_name = 'blnProcessPortalUpdates' ) = 0 " _
               & " ALTER TABLE [tblUser] " & _
                         " ADD [blnProcessPortalUpdates] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' tblUser gained the same column in the step before. Both columns start at 0 for
            ' existing rows and have separate guards.
            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblDefaultUserManagement' and column_name = 'blnProcessPortalUpdates' ) = 0 " _
               & " ALTER TABLE [tblDefaultUserManagement] " & _
                         " ADD [blnProcessPortalUpdates] [BIT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Not guarded. After any run, no company holds 3 or 4 in this column: 3 becomes 1 here
            ' and 4 becomes 2 next.
            strAlterCommands = " UPDATE tblCompany SET lngenmNetToGrossPensionOperation = 1 WHERE lngenmNetToGrossPensionOperation = 3"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = " UPDATE tblCompany SET lngenmNetToGrossPensionOperation = 2 WHERE lngenmNetToGrossPensionOperation = 4"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblTempUpdate' and column_name = 'strParentName' ) = 0 " _
                                                 & " ALTER TABLE [tblTempUpdate] " _
                                                 & " ADD [strParentName] [VARCHAR](100) DEFAULT '' NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblTempUpdate' and column_name = 'lngParentWebPrimaryKey' ) = 0 " _
                                                 & " ALTER TABLE [tblTempUpdate] " _
                                                 & " ADD [lngParentWebPrimaryKey] [BIGINT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblTempSync' and column_name = 'strEntityName' ) = 0 " _
                                                & " ALTER TABLE [tblTempSync] " _
                                                & " ADD [strEntityName] [VARCHAR](100) DEFAULT '' NOT NULL"

            ' strEntityName is VARCHAR(100) here but VARCHAR(50) in tblTempWPKUpdate, so the same
            ' entity name may fit one table and not the other.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblTempUpdate' and column_name = 'lngWFKCompany' ) = 0 " _
                                                 & " ALTER TABLE [tblTempUpdate] " _
                                                 & " ADD [lngWFKCompany] [INT] DEFAULT 0 NOT NULL"

            ' lngWFKCompany on tblTempUpdate and tblTempSync, and lngWPKCompany on
            ' tblTempNewRecord, are INT, while lngParentWebPrimaryKey just above is BIGINT.
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblTempNewRecord' and column_name = 'lngWPKCompany' ) = 0 " _
                                                 & " ALTER TABLE [tblTempNewRecord] " _
                                                 & " ADD [lngWPKCompany] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = " if (select count(*) from tblReport where tblReport.lngReportNumber = '221') = 0" _
                & " INSERT INTO [dbo].[tblReport] " _
                & "([lngReportNumber] " _
                & " ,[strReportName] " _
                & " ,[blnUserDefinableOffsets] " _
                & " ,[blnPayslipReport]" _
                & " ,[strPrinterName] " _
                & " ,[lngPaperSize] " _
                & " ,[lngPaperBin] " _
                & " ,[lngDuplex])" _
                & " VALUES     (221, 'AE Uplift Exception Report', 0, 0, '', 0,0,0) "

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblTempSync' and column_name = 'lngWFKCompany' ) = 0 " _
                                                & " ALTER TABLE [tblTempSync] " _
                                                & " ADD [lngWFKCompany] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            ' Seven INT settings columns are added to tblCompany from here on. Each is guarded on
            ' its own name and defaults to 0 for every existing company.
            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmEmployeePortalAccess' ) = 0 " _
                & " ALTER TABLE [tblCompany] " _
                & " ADD [lngenmEmployeePortalAccess] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmEmployeePayslipReleaseTiming' ) = 0 " _
                & " ALTER TABLE [tblCompany] " _
                & " ADD [lngenmEmployeePayslipReleaseTiming] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmEmployeeP60ReleaseTiming' ) = 0 " _
               & " ALTER TABLE [tblCompany] " _
               & " ADD [lngenmEmployeeP60ReleaseTiming] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmEmployeeP45ReleaseTiming' ) = 0 " _
           & " ALTER TABLE [tblCompany] " _
           & " ADD [lngenmEmployeeP45ReleaseTiming] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmPayslipType' ) = 0 " _
            & " ALTER TABLE [tblCompany] " _
            & " ADD [lngenmPayslipType] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmCompanyPortalAccess' ) = 0 " _
         & " ALTER TABLE [tblCompany] " _
         & " ADD [lngenmCompanyPortalAccess] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmAllowCompanyToSetRemittancePaid' ) = 0 " _
             & " ALTER TABLE [tblCompany] " _
             & " ADD [lngenmAllowCompanyToSetRemittancePaid] [INT] DEFAULT 0 NOT NULL"

            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()


            ' Renames the column only when the old name still exists. If lngWebPrimaryKey is also
            ' present on that table, sp_rename fails and the SqlException ends the upgrade with
            ' False.
            strAlterCommands = "if (select count(*) from information_schema.columns where table_name = 'tblTempUpdate' and column_name = 'lngWPKWebPrimaryKey' ) = 1 EXEC sp_rename '[tblTempUpdate].lngWPKWebPrimaryKey', 'lngWebPrimaryKey', 'COLUMN'"
            rcmd.CommandText = strAlterCommands
            rcmd.ExecuteNonQuery()

        Catch SQLex As SqlException
            ' Only a SqlException sets the result to False. Any other exception is shown through
            ' DisplayError, and the function still returns True.
            MsgBox(If(SQLex.InnerException IsNot Nothing, SQLex.InnerException.ToString, SQLex.Message))
            blnResult = False

        Catch ex As Exception

            ' The procedure name is read by reflection, so the message names UpdateTables rather
            ' than the step that failed. DisplayError's Boolean result is not used.
            DisplayError(ex, System.Reflection.MethodBase.GetCurrentMethod.Name)

        Finally

            ' Set in Finally, so the caller gets a result even after an error has been shown.
            ' Steps that ran before the failure stay applied.
            UpdateTables = blnResult

        End Try

    End Function
    ''' <summary>
    ''' Called from UpdateTables only when exactly one tblConfiguration row has lngFKVariant 3 and
    ''' '#FixPeriodWeeks' has not been logged. It moves the default-company first payslip and
    ''' period-end dates into 2017 and can rebuild the weekly calendar for lngFKLuTaxYear 16.
    ''' </summary>
    Public Sub FixMigrationDates(ByRef rcnn As SqlConnection)
        Dim strSQL As String = ""
        Dim rcmd As SqlCommand

        ' A separate command on the same connection as UpdateTables. The IDENTITY_INSERT setting
        ' below therefore belongs to the session that UpdateTables keeps using after this returns.
        rcmd = rcnn.CreateCommand
        rcmd.CommandType = CommandType.Text

        Try
            ' Only dates whose year is not 2017 are overwritten. 2016-04-28 becomes 2017-04-28,
            ' but 2017-05-26 is kept as it is. A NULL date fails the <> test and is also left
            ' alone.
            strSQL = "update tbldefaultcompany " _
                    & " set dtmFirstFourWeeklyPayslipDate = '2017-04-28 00:00:00.000'" _
                    & " where year(dtmFirstFourWeeklyPayslipDate) <> 2017 "

            rcmd.CommandText = strSQL
            rcmd.ExecuteNonQuery()

            strSQL = "update tbldefaultcompany " _
                    & " set dtmFirstFourWeeklyPayPeriodEndDate = '2017-04-28 00:00:00.000'" _
                    & " where year(dtmFirstFourWeeklyPayPeriodEndDate) <> 2017 "

            ' Each of the four date updates runs on its own with its own year test, and each
            ' touches every tbldefaultcompany row. A row whose four-weekly dates are already in
            ' the target year can still have its monthly dates moved.
            rcmd.CommandText = strSQL
            rcmd.ExecuteNonQuery()

            strSQL = "update tbldefaultcompany " _
                    & " set dtmFirstMonthlyPayslipDate = '2017-04-30 00:00:00.000'" _
                    & " where year(dtmFirstMonthlyPayslipDate) <> 2017 " _
                    & " "
            rcmd.CommandText = strSQL
            rcmd.ExecuteNonQuery()

            strSQL = "update tbldefaultcompany " _
                    & " set dtmFirstMonthlyPayPeriodEndDate = '2017-04-30 00:00:00.000'" _
                    & " where year(dtmFirstMonthlyPayPeriodEndDate) <> 2017 "

            rcmd.CommandText = strSQL
            rcmd.ExecuteNonQuery()

            ' The parentheses make the batch a bare SELECT of one value, and ExecuteScalar returns
            ' that count.
            strSQL = "(select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =1 and Year(dtmWeekStartDate) = 2016)"
            ' ExecuteScalar returns an Object holding the count. The test below compares it with 1
            ' through VB's late-bound comparison, whereas UpdateTables wraps the same kind of
            ' result in Convert.ToInt32.
            rcmd.CommandText = strSQL

            ' The whole calendar rebuild runs only when exactly one week-1 row for lngFKLuTaxYear
            ' 16 still starts in 2016. If there are none or there are two, nothing below changes.
            ' After a rebuild, week 1 starts on 2017-04-01, so this test is false on later runs.
            If rcmd.ExecuteScalar = 1 Then

                ' Clears every week row for lngFKLuTaxYear 16, not just week 1, so the 53 inserts
                ' below rebuild the full set. Rows for other tax years are left alone.
                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =1 and Year(dtmWeekStartDate) = 2016) > 0 " _
                    & " delete from tblperiodweek where lngFKLuTaxYear = 16 "

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                ' IDENTITY_INSERT applies to this session only. It works because every statement
                ' here goes through the same rcnn. Only one table per session can have it ON. If
                ' an insert below throws, the OFF statement is skipped and the setting stays on
                ' for this connection.
                strSQL = "SET IDENTITY_INSERT [dbo].[tblPeriodWeek] ON "
                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                ' Keys 1353 to 1405 are given explicitly, one per week: key = 1352 + week number,
                ' so week 1 is 1353 and week 53 is 1405. None of those keys may already be used by
                ' a row of another tax year, because the delete above only frees tax year 16. Week
                ' n starts on 2017-04-01 + 7 × (n − 1) and ends six days later. The pay date
                ' equals the end date, so week 53 runs from 2018-03-31 to 2018-04-06. If a run
                ' stops part way through these inserts, week 1 already starts in 2017, so the test
                ' above skips the block on every later run and the missing weeks are not filled
                ' in.
                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =1 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1353, 16, 1, CAST(N'2017-04-01 00:00:00.000' AS DateTime), CAST(N'2017-04-07 00:00:00.000' AS DateTime), CAST(N'2017-04-07 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblPeriodweek where lngFKLuTaxYear = 16 and lngWeekNumber =2 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1354, 16, 2, CAST(N'2017-04-08 00:00:00.000' AS DateTime), CAST(N'2017-04-14 00:00:00.000' AS DateTime), CAST(N'2017-04-14 00:00:00.000' AS DateTime))"

                ' Week 2: key 1352 + 2 = 1354, and it starts seven days after week 1's start. Each
                ' insert below moves the key on by 1 and all three dates on by seven days.
                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =3 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1355, 16, 3, CAST(N'2017-04-15 00:00:00.000' AS DateTime), CAST(N'2017-04-21 00:00:00.000' AS DateTime), CAST(N'2017-04-21 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =4 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1356, 16, 4, CAST(N'2017-04-22 00:00:00.000' AS DateTime), CAST(N'2017-04-28 00:00:00.000' AS DateTime), CAST(N'2017-04-28 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =5 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1357, 16, 5, CAST(N'2017-04-29 00:00:00.000' AS DateTime), CAST(N'2017-05-05 00:00:00.000' AS DateTime), CAST(N'2017-05-05 00:00:00.000' AS DateTime))"

                ' Each insert tests lngWeekNumber, not the key. An existing row for that week
                ' skips the insert even if it holds a different key.
                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =6 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1358, 16, 6, CAST(N'2017-05-06 00:00:00.000' AS DateTime), CAST(N'2017-05-12 00:00:00.000' AS DateTime), CAST(N'2017-05-12 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =7 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1359, 16, 7, CAST(N'2017-05-13 00:00:00.000' AS DateTime), CAST(N'2017-05-19 00:00:00.000' AS DateTime), CAST(N'2017-05-19 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =8 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1360, 16, 8, CAST(N'2017-05-20 00:00:00.000' AS DateTime), CAST(N'2017-05-26 00:00:00.000' AS DateTime), CAST(N'2017-05-26 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =9 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1361, 16, 9, CAST(N'2017-05-27 00:00:00.000' AS DateTime), CAST(N'2017-06-02 00:00:00.000' AS DateTime), CAST(N'2017-06-02 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =10 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1362, 16, 10, CAST(N'2017-06-03 00:00:00.000' AS DateTime), CAST(N'2017-06-09 00:00:00.000' AS DateTime), CAST(N'2017-06-09 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =11 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1363, 16, 11, CAST(N'2017-06-10 00:00:00.000' AS DateTime), CAST(N'2017-06-16 00:00:00.000' AS DateTime), CAST(N'2017-06-16 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =12 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1364, 16, 12, CAST(N'2017-06-17 00:00:00.000' AS DateTime), CAST(N'2017-06-23 00:00:00.000' AS DateTime), CAST(N'2017-06-23 00:00:00.000' AS DateTime))"

                ' Week 12 as a check of the pattern: key 1352 + 12 = 1364, start at week 1's start
                ' plus 11 × 7 = 77 days, end six days after that.
                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =13 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1365, 16, 13, CAST(N'2017-06-24 00:00:00.000' AS DateTime), CAST(N'2017-06-30 00:00:00.000' AS DateTime), CAST(N'2017-06-30 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =14 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1366, 16, 14, CAST(N'2017-07-01 00:00:00.000' AS DateTime), CAST(N'2017-07-07 00:00:00.000' AS DateTime), CAST(N'2017-07-07 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =15 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1367, 16, 15, CAST(N'2017-07-08 00:00:00.000' AS DateTime), CAST(N'2017-07-14 00:00:00.000' AS DateTime), CAST(N'2017-07-14 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =16 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1368, 16, 16, CAST(N'2017-07-15 00:00:00.000' AS DateTime), CAST(N'2017-07-21 00:00:00.000' AS DateTime), CAST(N'2017-07-21 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =17 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1369, 16, 17, CAST(N'2017-07-22 00:00:00.000' AS DateTime), CAST(N'2017-07-28 00:00:00.000' AS DateTime), CAST(N'2017-07-28 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =18 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1370, 16, 18, CAST(N'2017-07-29 00:00:00.000' AS DateTime), CAST(N'2017-08-04 00:00:00.000' AS DateTime), CAST(N'2017-08-04 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =19 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1371, 16, 19, CAST(N'2017-08-05 00:00:00.000' AS DateTime), CAST(N'2017-08-11 00:00:00.000' AS DateTime), CAST(N'2017-08-11 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =20 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1372, 16, 20, CAST(N'2017-08-12 00:00:00.000' AS DateTime), CAST(N'2017-08-18 00:00:00.000' AS DateTime), CAST(N'2017-08-18 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =21 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1373, 16, 21, CAST(N'2017-08-19 00:00:00.000' AS DateTime), CAST(N'2017-08-25 00:00:00.000' AS DateTime), CAST(N'2017-08-25 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =22 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1374, 16, 22, CAST(N'2017-08-26 00:00:00.000' AS DateTime), CAST(N'2017-09-01 00:00:00.000' AS DateTime), CAST(N'2017-09-01 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =23 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1375, 16, 23, CAST(N'2017-09-02 00:00:00.000' AS DateTime), CAST(N'2017-09-08 00:00:00.000' AS DateTime), CAST(N'2017-09-08 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =24 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1376, 16, 24, CAST(N'2017-09-09 00:00:00.000' AS DateTime), CAST(N'2017-09-15 00:00:00.000' AS DateTime), CAST(N'2017-09-15 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =25) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1377, 16, 25, CAST(N'2017-09-16 00:00:00.000' AS DateTime), CAST(N'2017-09-22 00:00:00.000' AS DateTime), CAST(N'2017-09-22 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =26 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1378, 16, 26, CAST(N'2017-09-23 00:00:00.000' AS DateTime), CAST(N'2017-09-29 00:00:00.000' AS DateTime), CAST(N'2017-09-29 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =27 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1379, 16, 27, CAST(N'2017-09-30 00:00:00.000' AS DateTime), CAST(N'2017-10-06 00:00:00.000' AS DateTime), CAST(N'2017-10-06 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =28) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1380, 16, 28, CAST(N'2017-10-07 00:00:00.000' AS DateTime), CAST(N'2017-10-13 00:00:00.000' AS DateTime), CAST(N'2017-10-13 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =29) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1381, 16, 29, CAST(N'2017-10-14 00:00:00.000' AS DateTime), CAST(N'2017-10-20 00:00:00.000' AS DateTime), CAST(N'2017-10-20 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =30) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1382, 16, 30, CAST(N'2017-10-21 00:00:00.000' AS DateTime), CAST(N'2017-10-27 00:00:00.000' AS DateTime), CAST(N'2017-10-27 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =31 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1383, 16, 31, CAST(N'2017-10-28 00:00:00.000' AS DateTime), CAST(N'2017-11-03 00:00:00.000' AS DateTime), CAST(N'2017-11-03 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =32 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1384, 16, 32, CAST(N'2017-11-04 00:00:00.000' AS DateTime), CAST(N'2017-11-10 00:00:00.000' AS DateTime), CAST(N'2017-11-10 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =33 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1385, 16, 33, CAST(N'2017-11-11 00:00:00.000' AS DateTime), CAST(N'2017-11-17 00:00:00.000' AS DateTime), CAST(N'2017-11-17 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =34 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1386, 16, 34, CAST(N'2017-11-18 00:00:00.000' AS DateTime), CAST(N'2017-11-24 00:00:00.000' AS DateTime), CAST(N'2017-11-24 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =35 ) = 0" _
                    & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                    & " VALUES (1387, 16, 35, CAST(N'2017-11-25 00:00:00.000' AS DateTime), CAST(N'2017-12-01 00:00:00.000' AS DateTime), CAST(N'2017-12-01 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =36 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1388, 16, 36, CAST(N'2017-12-02 00:00:00.000' AS DateTime), CAST(N'2017-12-08 00:00:00.000' AS DateTime), CAST(N'2017-12-08 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =37 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1389, 16, 37, CAST(N'2017-12-09 00:00:00.000' AS DateTime), CAST(N'2017-12-15 00:00:00.000' AS DateTime), CAST(N'2017-12-15 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =38 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1390, 16, 38, CAST(N'2017-12-16 00:00:00.000' AS DateTime), CAST(N'2017-12-22 00:00:00.000' AS DateTime), CAST(N'2017-12-22 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =39 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1391, 16, 39, CAST(N'2017-12-23 00:00:00.000' AS DateTime), CAST(N'2017-12-29 00:00:00.000' AS DateTime), CAST(N'2017-12-29 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =40 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1392, 16, 40, CAST(N'2017-12-30 00:00:00.000' AS DateTime), CAST(N'2018-01-05 00:00:00.000' AS DateTime), CAST(N'2018-01-05 00:00:00.000' AS DateTime))"

                ' Week 40 is the first whose end and pay date fall in the next calendar year while
                ' its start is still in the earlier one. The weeks after it lie wholly in the
                ' later year.
                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =41 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1393, 16, 41, CAST(N'2018-01-06 00:00:00.000' AS DateTime), CAST(N'2018-01-12 00:00:00.000' AS DateTime), CAST(N'2018-01-12 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =42 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1394, 16, 42, CAST(N'2018-01-13 00:00:00.000' AS DateTime), CAST(N'2018-01-19 00:00:00.000' AS DateTime), CAST(N'2018-01-19 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =43 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1395, 16, 43, CAST(N'2018-01-20 00:00:00.000' AS DateTime), CAST(N'2018-01-26 00:00:00.000' AS DateTime), CAST(N'2018-01-26 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =44 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1396, 16, 44, CAST(N'2018-01-27 00:00:00.000' AS DateTime), CAST(N'2018-02-02 00:00:00.000' AS DateTime), CAST(N'2018-02-02 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =45 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1397, 16, 45, CAST(N'2018-02-03 00:00:00.000' AS DateTime), CAST(N'2018-02-09 00:00:00.000' AS DateTime), CAST(N'2018-02-09 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =46 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1398, 16, 46, CAST(N'2018-02-10 00:00:00.000' AS DateTime), CAST(N'2018-02-16 00:00:00.000' AS DateTime), CAST(N'2018-02-16 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =47 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1399, 16, 47, CAST(N'2018-02-17 00:00:00.000' AS DateTime), CAST(N'2018-02-23 00:00:00.000' AS DateTime), CAST(N'2018-02-23 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =48 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1400, 16, 48, CAST(N'2018-02-24 00:00:00.000' AS DateTime), CAST(N'2018-03-02 00:00:00.000' AS DateTime), CAST(N'2018-03-02 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =49 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1401, 16, 49, CAST(N'2018-03-03 00:00:00.000' AS DateTime), CAST(N'2018-03-09 00:00:00.000' AS DateTime), CAST(N'2018-03-09 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =50 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1402, 16, 50, CAST(N'2018-03-10 00:00:00.000' AS DateTime), CAST(N'2018-03-16 00:00:00.000' AS DateTime), CAST(N'2018-03-16 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =51 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1403, 16, 51, CAST(N'2018-03-17 00:00:00.000' AS DateTime), CAST(N'2018-03-23 00:00:00.000' AS DateTime), CAST(N'2018-03-23 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =52 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1404, 16, 52, CAST(N'2018-03-24 00:00:00.000' AS DateTime), CAST(N'2018-03-30 00:00:00.000' AS DateTime), CAST(N'2018-03-30 00:00:00.000' AS DateTime))"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                strSQL = "if (select count(*) from tblperiodweek where lngFKLuTaxYear = 16 and lngWeekNumber =53 ) = 0" _
                  & " INSERT [dbo].[tblPeriodWeek] ([lngPKPeriodWeek], [lngFKLUTaxYear], [lngWeekNumber], [dtmWeekStartDate], [dtmWeekEndDate], [dtmPayDate])" _
                  & " VALUES (1405, 16, 53, CAST(N'2018-03-31 00:00:00.000' AS DateTime), CAST(N'2018-04-06 00:00:00.000' AS DateTime), CAST(N'2018-04-06 00:00:00.000' AS DateTime))"

                ' Week 53 closes the set: key 1352 + 53 = 1405, and it starts at week 1's start
                ' plus 52 × 7 = 364 days. It therefore ends 370 days after week 1 began.
                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                ' Must run before any other table in this session needs IDENTITY_INSERT.
                strSQL = "SET IDENTITY_INSERT [dbo].[tblPeriodWeek] OFF "
                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

                ' The marker is written only when the calendar was rebuilt. When the test above
                ' was false, '#FixPeriodWeeks' stays absent, and UpdateTables calls this routine
                ' again, including the default-company date updates, on every run.
                strSQL = "if (SELECT count(*) FROM tblExecutionLog WHERE strExecutionCode = '#FixPeriodWeeks') = 0 " _
               & " INSERT INTO tblExecutionLog([strExecutionCode], [dtmCreated], [lngFKUser]) VALUES ('#FixPeriodWeeks', GETDATE(), '0')"

                rcmd.CommandText = strSQL
                rcmd.ExecuteNonQuery()

            End If
        Catch ex As Exception

            ' Rethrown so that UpdateTables' own handlers report it. A SqlException therefore
            ' makes UpdateTables return False, and '#FixPeriodWeeks' is not written, so the next
            ' run tries again.
            Throw ex

        Finally


        End Try

    End Sub
    ''' <summary>
    ''' Shows the error in a critical message box, adding the inner exception when there is one. It
    ''' always returns True.
    ''' </summary>
    Public Function DisplayError(exError As Exception, vstrProcedure As String) As Boolean

        Dim strError As String = ""

        ' Set before the Try, so True is returned whether the first message box or the fallback
        ' one is shown.
        DisplayError = True

        Try

            ' The title uses the file name of the module that contains this code, not the failing
            ' procedure's name.
            MsgBox("The following error occured in the procedure :- " & vstrProcedure & vbNewLine & vbNewLine _
                                                & exError.Message.ToString & vbNewLine & vbNewLine _
                                                & If(exError.InnerException IsNot Nothing, exError.InnerException.ToString, "") _
                                                , MsgBoxStyle.Critical _
                                                , System.Reflection.MethodBase.GetCurrentMethod.Module.Name & " Error")

        Catch ex As Exception
            ' If the first message box throws, this one is shown instead. It names DisplayError as
            ' the procedure rather than vstrProcedure.
            MsgBox("The following error occured in the procedure :- " & System.Reflection.MethodBase.GetCurrentMethod.Name & vbNewLine & vbNewLine _
                                                & exError.Message.ToString & vbNewLine & vbNewLine _
                                                & If(exError.InnerException IsNot Nothing, exError.InnerException.ToString, "") _
                                                , MsgBoxStyle.Critical _
                                                , System.Reflection.MethodBase.GetCurrentMethod.Module.Name & " Error")


        End Try

    End Function
End Module
