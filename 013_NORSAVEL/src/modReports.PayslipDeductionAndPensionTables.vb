' Builds per-user temporary tables of payslip deduction and pension rows for reporting, and looks
' up a user's saved report printer settings. ReturnSavedPrinterValues reads one saved
' user-report-printer record and returns its values through ByRef outputs. If no record is found,
' it falls back to the global Crystal printer. The two Populate functions follow the same steps:
' they fetch stored-procedure SQL text over mcnnTorteTec and rewrite it with BuildSubReportSQL.
' They then delete the current user's rows from the temp table, make sure mcnnSQLQGold is
' connected, and load the rows into a DataTable. Consecutive rows that share a pay key are folded
' into one record with numbered slots, which is inserted when the key changes and once more after
' the loop. Each function closes mcnnSQLQGold on both success and error, and re-raises errors with
' the module and function name as Source.
Imports System.Data.SqlClient
Imports VELRERIX

Partial Module modReports

#Region " Global Variables "

#End Region 'Global Variables ----------------------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Only fills the ByRef outputs it can resolve. When the saved record is found, non-numeric
    ''' fields come back as -1. When it is not found, paper size, bin and duplex keep whatever the
    ''' caller passed in. rstrPrinterName stays unchanged unless a printer key other than -1
    ''' resolves to a Printer record.
    ''' </summary>
    Public Function ReturnSavedPrinterValues(ByVal vlngPKUser As Long, _
                                            ByVal vlngKReport As Long, _
                                            ByRef rstrPrinterName As String, _
                                            ByRef rlngDuplex As Long, _
                                            ByRef rlngPaperBin As Long, _
                                            ByRef rlngPaperSize As Long) _
                                            As Boolean

        'PURPOSE: Returns the saved User Report Printer Information

        'Outputs:   rstrPrinterName As String - Printer Name
        '           rlngDuplex As Long - Duplex
        '           rlngPaperBin As Long - Paper Bin
        '           rlngPaperSize As Long - Paper Size

        On Error GoTo ReturnSavedPrinterValues_Error

        ' -1 is the sentinel for no usable printer and makes the name lookup below be skipped.
        Dim lngFKPrinter As Long
        Dim cllUserReportPrinter As clsUserReportPrinters
        Dim objUserReportPrinter As clsUserReportPrinter
        Dim cllPrinters As clsPrinters
        Dim lngPKPrinter As Integer

        'Retrieve the User Report Values
        lngPKPrinter = gobjVELRERIX.TorteTecReturnUserReportPrinterPK(vlngPKUser, vlngKReport)

        ' The collection is filled by TorteTecSelectEntity, and only its first item, Item(1), is
        ' read below.
        cllUserReportPrinter = New clsUserReportPrinters

        If gobjVELRERIX.TorteTecSelectEntity("UserReportPrinter", lngPKPrinter, cllUserReportPrinter) Then
            
            'determine if the printer is numeric
            If IsNumeric(cllUserReportPrinter.Item(1).FKPrinter) Then
                ' A numeric FKPrinter such as "12" becomes 12. An empty or text value falls to -1,
                ' so no printer name is returned.
                lngFKPrinter = cllUserReportPrinter.Item(1).FKPrinter
            Else
                lngFKPrinter = -1
            End If

            ' Each setting gets the same IsNumeric guard, so a blank stored value gives -1 rather
            ' than a conversion error.
            If IsNumeric(cllUserReportPrinter.Item(1).PaperSize) Then
                rlngPaperSize = cllUserReportPrinter.Item(1).PaperSize
            Else
                rlngPaperSize = -1
            End If

            If IsNumeric(cllUserReportPrinter.Item(1).PaperBin) Then
                rlngPaperBin = cllUserReportPrinter.Item(1).PaperBin
            Else
                rlngPaperBin = -1
            End If

            If IsNumeric(cllUserReportPrinter.Item(1).Duplex) Then
                rlngDuplex = cllUserReportPrinter.Item(1).Duplex
            Else
                rlngDuplex = -1
            End If
            'end printer numeric assignments

        Else

            ' Without a saved record, the printer key is looked up from the name of the globally
            ' configured Crystal printer. The other outputs are left as they came in.
            lngFKPrinter = gobjVELRERIX.TorteTecReturnPrinterPK(gobjGlobalData.CrystalPrinter)

        End If ' gobjVELRERIX.TorteTecSelectEntity("UserReportPrinter", lngPKPrinter, cllUserReportPrinter)

        'Return the printer name ......................................
        If lngFKPrinter <> -1 Then
            'Printer PK

            cllPrinters = New clsPrinters

            'do we have a valid printer to check against ?
            If gobjVELRERIX.TorteTecSelectEntity("Printer", lngFKPrinter, cllPrinters) Then
                ' The device name of the first matching Printer record becomes the returned
                ' printer name.
                rstrPrinterName = cllPrinters.Item(1).DeviceName
            End If

        End If

        objUserReportPrinter = Nothing
        cllUserReportPrinter = Nothing
        cllPrinters = Nothing

        Exit Function

' Errors are not swallowed. The caller receives the original error number and description, with
' Source renamed only when it still holds this assembly's name, so errors from other components
' keep their own Source.
ReturnSavedPrinterValues_Error:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.ReturnSavedPrinterValues"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Rows are expected in pay-key order, because a change in EXPLNGFKPAY closes the current
    ''' record. Within one pay key, the first seven rows fill slots 1 to 7, and any later rows are
    ''' summed into RemainingDeductions. When the report id is 176, slots 5 to 7 are not filled, and
    ''' rows 5 onward are summed instead.
    ''' </summary>
    Public Function PopulatePayslipDeducionTable() As Boolean

        ' mlngFKPay starts at 0, which marks that no row has been seen yet. mlngUnion is the next
        ' slot number, where 0 means a new record object is needed.
        Dim mintCount As Integer
        Dim mstrSQL As String
        Dim mstrSQL1 As String
        Dim mlngUnion As Long
        Dim mlngFKPay As Long
        Dim mdblRemainingDeductions As Double
        Dim mblnOK As Boolean

        Dim mdaDataAdapater As SqlDataAdapter
        Dim mdrDataRow As DataRow
        Dim mdsDataSet As New DataSet
        Dim mdtDataTable As DataTable
        Dim mfrmProgress As frmProgress
        Dim mobjTempPayslipDeductions As clsTempPayslipDeductions

        ' Two stored-procedure texts are joined with a SQL UNION before loading. Duplicate rows
        ' across the two results are therefore collapsed.
        On Error GoTo PopulatePayslipDeducionTable_Error

        ' get the main SQL
        mstrSQL = GetSQL("qryReportPayslipDeductionsUnion1", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' parse the SQL
        BuildSubReportSQL(mstrSQL, "qryReportPayslipDeductionsUnion1")

        ' get the sub SQL
        mstrSQL1 = GetSQL("qryReportPayslipDeductionsUnion2", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' parse the SQL
        BuildSubReportSQL(mstrSQL1, "qryReportPayslipDeductionsUnion2")

        ' append to the main SQL
        mstrSQL = mstrSQL & " UNION " & mstrSQL1

        ' delete all from TempPayslipDeductions
        mblnOK = gobjVELRERIX.TorteTecDeleteEntityByFK("TempPayslipDeductions", "User", _
                                                        gobjGlobalData.CurrentUser.PKUser)

        ' check the conection - if died reconnect
        If SetUpSQLConnection() = False Then
            ' When the connection check fails, the code reconnects and sets up mcnnSQLQGold again
            ' before the adapter uses it.
            SQLConnectToDB()
            SetUpSQLConnection()
        End If

        'get the data for the temp payslip deductions table
        mdaDataAdapater = New SqlDataAdapter(mstrSQL, mcnnSQLQGold)

        ' FillSchema runs before Fill so the table takes its column types and keys from the
        ' source. Tables(0) is the only table in this new DataSet.
        mdaDataAdapater.FillSchema(mdsDataSet, SchemaType.Source, "qryReportPayslipDeductions")
        mdaDataAdapater.Fill(mdsDataSet, "qryReportPayslipDeductions")

        ' set datatable object to dataset
        mdtDataTable = mdsDataSet.Tables(0)

        'create progress bar
        mfrmProgress = New frmProgress
        ' The maximum equals the row count, so the bar reaches its end on the last row. With zero
        ' rows the maximum is 0 and the loop does nothing.
        With mfrmProgress.prgProgress
            .Minimum = 0
            .Maximum = mdtDataTable.Rows.Count
            .Value = 0
            .Visible = True
        End With

        mfrmProgress.lblInfo.Text = "Populate Payslip Deduction table"
        mfrmProgress.Show()

        ' This instance is replaced on the first row, because mlngUnion is 0 at that point.
        mobjTempPayslipDeductions = New clsTempPayslipDeductions

        ' The pay-change test skips the first row (mlngFKPay = 0), so no empty record is inserted
        ' before any data.
        For Each mdrDataRow In mdtDataTable.Rows

            ' has the employee changed
            If mdrDataRow("EXPLNGFKPAY") <> mlngFKPay _
                And mlngFKPay <> 0 Then


                ' put the last records details into the temp deductions table
                mobjTempPayslipDeductions.RemainingDeductions = mdblRemainingDeductions

                ' Inserts the finished record for the previous pay key, before this row starts a
                ' fresh object in the same iteration.
                mblnOK = gobjVELRERIX.TorteTecInsertEntity("TempPayslipDeductions", mobjTempPayslipDeductions)

                ' Resetting both values makes the block below create a new object and start again
                ' at slot 1.
                mdblRemainingDeductions = 0
                mlngUnion = 0

            End If

            ' create a new instance of the temp deductions object
            If mlngUnion = 0 Then
                mobjTempPayslipDeductions = New clsTempPayslipDeductions
                mlngUnion = 1
            End If

            ' set global vars to current object values
            mobjTempPayslipDeductions.FKEmployee = mdrDataRow("EXPLNGPKEMPLOYEE")
            ' Stored on every row so the next row can be compared against it.
            mlngFKPay = mdrDataRow("EXPLNGFKPAY")

            ' values to be stored in the temp payslip deductions table
            mobjTempPayslipDeductions.FKUser = gobjGlobalData.CurrentUser.PKUser
            ' FKUser, FKPay and PayWM are rewritten on every row, so the inserted record carries
            ' the values of the group's last row.
            mobjTempPayslipDeductions.FKPay = mdrDataRow("EXPLNGFKPAY")
            mobjTempPayslipDeductions.PayWM = mdrDataRow("EXPLNGPAYWM")

            ' place deduction detail information into available deduction tables
            Select Case mlngUnion

                ' The description is copied only for a positive amount, so zero or negative
                ' amounts leave the slot's description unset.
                Case 1
                    mobjTempPayslipDeductions.Amount1 = mdrDataRow("EXPDBLAMOUNT")

                    If mobjTempPayslipDeductions.Amount1 > 0 Then
                        mobjTempPayslipDeductions.Description1 = mdrDataRow("EXPSTRDESCRIPTION")
                    End If

                    ' Any positive EXPADMINCHARGE sets the flag, and zero or less clears it.
                    If mdrDataRow("EXPADMINCHARGE") > 0 Then
                        mobjTempPayslipDeductions.AdminCharge1 = True
                    Else
                        mobjTempPayslipDeductions.AdminCharge1 = False
                    End If

                Case 2
                    mobjTempPayslipDeductions.Amount2 = mdrDataRow("EXPDBLAMOUNT")

                    If mobjTempPayslipDeductions.Amount2 > 0 Then
                        mobjTempPayslipDeductions.Description2 = mdrDataRow("EXPSTRDESCRIPTION")
                    End If

                    If mdrDataRow("EXPADMINCHARGE") > 0 Then
                        mobjTempPayslipDeductions.AdminCharge2 = True
                    Else
                        mobjTempPayslipDeductions.AdminCharge2 = False
                    End If

                Case 3
                    mobjTempPayslipDeductions.Amount3 = mdrDataRow("EXPDBLAMOUNT")

                    If mobjTempPayslipDeductions.Amount3 > 0 Then
                        mobjTempPayslipDeductions.Description3 = mdrDataRow("EXPSTRDESCRIPTION")
                    End If

                    If mdrDataRow("EXPADMINCHARGE") > 0 Then
                        mobjTempPayslipDeductions.AdminCharge3 = True
                    Else
                        mobjTempPayslipDeductions.AdminCharge3 = False
                    End If

                Case 4
                    mobjTempPayslipDeductions.Amount4 = mdrDataRow("EXPDBLAMOUNT")
                    mobjTempPayslipDeductions.Amount4 = mdrDataRow("EXPDBLAMOUNT")


                    If mobjTempPayslipDeductions.Amount4 > 0 Then
                        mobjTempPayslipDeductions.Description4 = mdrDataRow("EXPSTRDESCRIPTION")
                    End If

                    If mdrDataRow("EXPADMINCHARGE") > 0 Then
                        mobjTempPayslipDeductions.AdminCharge4 = True
                    Else
                        mobjTempPayslipDeductions.AdminCharge4 = False
                    End If

                ' Worked example for a pay key with 9 rows. For report 176, rows 1 to 4 fill slots
                ' 1 to 4, and rows 5 to 9 are added to mdblRemainingDeductions. For any other
                ' report, rows 1 to 7 fill slots, and only rows 8 and 9 are summed.
                Case 5
                    If gObjReportValues.ReportId = 176 Then
                        mdblRemainingDeductions = mdblRemainingDeductions + mdrDataRow("EXPDBLAMOUNT")
                    Else
                        mobjTempPayslipDeductions.Amount5 = mdrDataRow("EXPDBLAMOUNT")

                        If mobjTempPayslipDeductions.Amount5 > 0 Then
                            mobjTempPayslipDeductions.Description5 = mdrDataRow("EXPSTRDESCRIPTION")
                        End If

                        If mdrDataRow("EXPADMINCHARGE") > 0 Then
                            mobjTempPayslipDeductions.AdminCharge5 = True
                        Else
                            mobjTempPayslipDeductions.AdminCharge5 = False
                        End If
                    End If

                Case 6
                    If gObjReportValues.ReportId = 176 Then
                        mdblRemainingDeductions = mdblRemainingDeductions + mdrDataRow("EXPDBLAMOUNT")
                    Else
                        mobjTempPayslipDeductions.Amount6 = mdrDataRow("EXPDBLAMOUNT")
                        If mobjTempPayslipDeductions.Amount6 > 0 Then
                            mobjTempPayslipDeductions.Description6 = mdrDataRow("EXPSTRDESCRIPTION")
                        End If

                        If mdrDataRow("EXPADMINCHARGE") > 0 Then
                            mobjTempPayslipDeductions.AdminCharge6 = True
                        Else
                            mobjTempPayslipDeductions.AdminCharge6 = False
                        End If
                    End If

                Case 7
                    If gObjReportValues.ReportId = 176 Then
                        mdblRemainingDeductions = mdblRemainingDeductions + mdrDataRow("EXPDBLAMOUNT")
                    Else
                        mobjTempPayslipDeductions.Amount7 = mdrDataRow("EXPDBLAMOUNT")

                        If mobjTempPayslipDeductions.Amount7 > 0 Then
                            mobjTempPayslipDeductions.Description7 = mdrDataRow("EXPSTRDESCRIPTION")
                        End If

                        If mdrDataRow("EXPADMINCHARGE") > 0 Then
                            mobjTempPayslipDeductions.AdminCharge7 = True
                        Else
                            mobjTempPayslipDeductions.AdminCharge7 = False
                        End If
                    End If

                ' Row 8 onward for every report always lands here, and their amounts accumulate
                ' without descriptions.
                Case Else
                    mdblRemainingDeductions = mdblRemainingDeductions + mdrDataRow("EXPDBLAMOUNT")

            End Select

            ' The slot counter advances on every row, including rows whose amount went into the
            ' remaining total.
            mlngUnion = mlngUnion + 1

            mintCount = mintCount + 1
            mfrmProgress.prgProgress.Value = mintCount
            ' DoEvents lets the progress form repaint and process input while the loop runs on the
            ' UI thread.
            System.Windows.Forms.Application.DoEvents()
        Next

        ' there is always the other records as per the if statement in the loop. this
        ' statement collects the remaining deductions and puts them into the database
        If mdtDataTable.Rows.Count > 0 Then
            ' Inserts the last group, which the pay-change test inside the loop never reaches. The
            ' row-count guard stops the unused initial object from being inserted when the query
            ' returns nothing.
            mobjTempPayslipDeductions.RemainingDeductions = mdblRemainingDeductions

            mblnOK = gobjVELRERIX.TorteTecInsertEntity("TempPayslipDeductions", mobjTempPayslipDeductions)
        End If

        ' The connection is closed here after use, and the next call reopens it through
        ' SetUpSQLConnection.
        mcnnSQLQGold.Close()

        mdsDataSet.Dispose()

        mfrmProgress.Dispose()
        mfrmProgress.Close()
        mfrmProgress = Nothing

        Exit Function

PopulatePayslipDeducionTable_Error:

        ' Cleanup happens only for objects that exist, because an error can occur before the form
        ' or connection is created.
        If Not mfrmProgress Is Nothing Then
            mfrmProgress.Close()
            mfrmProgress.Dispose()
            mfrmProgress = Nothing
        End If
        If Not mcnnSQLQGold Is Nothing Then mcnnSQLQGold.Close()

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.PopulatePayslipDeducionTable"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Uses the same grouping as the deduction table, keyed on LNGFKPAY, but with only two slots. A
    ''' third or later row for the same pay key sets no amounts. It still overwrites FKEmployee,
    ''' FKPay, PayWM and PensionCalculationOperation.
    ''' </summary>
    Public Function PopulatePayslipPensionTable() As Boolean

        Dim mintCount As Integer
        Dim mstrSQL As String
        Dim mlngUnion As Long
        Dim mlngFKPay As Long
        Dim mblnOK As Boolean

        Dim mdaDataAdapater As SqlDataAdapter
        Dim mdrDataRow As DataRow
        Dim mdsDataSet As New DataSet
        Dim mdtDataTable As DataTable
        Dim mfrmProgress As frmProgress
        Dim mobjTempPayslipPensions As clsTempPayslipPensions

        On Error GoTo PopulatePayslipPensionTable_Error

        ' get the main SQL
        mstrSQL = GetSQL("qryReportPayslipPensions", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' parse the SQL
        BuildSubReportSQL(mstrSQL, "qryReportPayslipPensions")

        ' delete all from TempPayslipPensions
        mblnOK = gobjVELRERIX.TorteTecDeleteEntityByFK("TempPayslipPensions", "User", _
                                                        gobjGlobalData.CurrentUser.PKUser)

        ' check the conection - if died reconnect
        If SetUpSQLConnection() = False Then
            SQLConnectToDB()
            SetUpSQLConnection()
        End If

        'get the data for the temp payslip pensions table
        mdaDataAdapater = New SqlDataAdapter(mstrSQL, mcnnSQLQGold)

        mdaDataAdapater.FillSchema(mdsDataSet, SchemaType.Source, "qryReportPayslipPensions")
        mdaDataAdapater.Fill(mdsDataSet, "qryReportPayslipPensions")

        ' set datatable object to dataset
        mdtDataTable = mdsDataSet.Tables(0)

        'create progress bar
        mfrmProgress = New frmProgress
        With mfrmProgress.prgProgress
            .Minimum = 0
            .Maximum = mdtDataTable.Rows.Count
            .Value = 0
            .Visible = True
        End With

        mfrmProgress.lblInfo.Text = "Populate Payslip Pension table"
        mfrmProgress.Show()

        ' This instance is replaced on the first row, because mlngUnion starts at 0.
        mobjTempPayslipPensions = New clsTempPayslipPensions

        For Each mdrDataRow In mdtDataTable.Rows

            ' has the employee changed
            If mdrDataRow("LNGFKPAY") <> mlngFKPay _
                And mlngFKPay <> 0 Then
                ' put the last records details into the temp pensions table
                mblnOK = gobjVELRERIX.TorteTecInsertEntity("TempPayslipPensions", mobjTempPayslipPensions)

                ' There is no remaining total here, so only the slot counter is reset before the
                ' new object is created.
                mlngUnion = 0

            End If

            ' create a new instance of the temp pensions object
            If mlngUnion = 0 Then
                mobjTempPayslipPensions = New clsTempPayslipPensions
                mlngUnion = 1
            End If

            ' set global vars to current object values
            mobjTempPayslipPensions.FKEmployee = mdrDataRow("LNGPKEMPLOYEE")
            ' Kept on every row as the value the next row's pay-change test compares against.
            mlngFKPay = mdrDataRow("LNGFKPAY")

            ' values to be stored in the temp payslip pensions table
            mobjTempPayslipPensions.FKUser = gobjGlobalData.CurrentUser.PKUser
            mobjTempPayslipPensions.FKPay = mdrDataRow("LNGFKPAY")
            mobjTempPayslipPensions.PayWM = mdrDataRow("LNGPAYWM")


            ' place pension detail information into available pension fields
            Select Case mlngUnion

                Case 1
                    ' The fund name is stored only when MPEE1 is positive. A row with only an MPER
                    ' value keeps its amounts but has no fund name.
                    mobjTempPayslipPensions.MPEE1 = mdrDataRow("dblMPEE")
                    mobjTempPayslipPensions.MPER1 = mdrDataRow("dblMPER")

                    If mobjTempPayslipPensions.MPEE1 > 0 Then
                        mobjTempPayslipPensions.PensionFundName1 = mdrDataRow("strPensionFundName")
                    End If

                Case 2
                    mobjTempPayslipPensions.MPEE2 = mdrDataRow("dblMPEE")
                    mobjTempPayslipPensions.MPER2 = mdrDataRow("dblMPER")

                    If mobjTempPayslipPensions.MPEE2 > 0 Then
                        mobjTempPayslipPensions.PensionFundName2 = mdrDataRow("strPensionFundName")
                    End If

            End Select

            ' Salary exchange takes precedence over net pay, and a row with neither flag gets
            ' basic rate tax relief. The value is reassigned on every row, so the group's last row
            ' decides it.
            If mdrDataRow("blnSalaryExchange") = True Then
                mobjTempPayslipPensions.PensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.SalaryExchange

            ElseIf mdrDataRow("blnNetPayArrangement") = True Then
                mobjTempPayslipPensions.PensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.NetPay

            Else
                mobjTempPayslipPensions.PensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.BasicRateTaxRelief
            End If

            ' Advances past slot 2 without limit, and later rows fall outside the Select Case.
            mlngUnion = mlngUnion + 1

            mintCount = mintCount + 1
            mfrmProgress.prgProgress.Value = mintCount
            System.Windows.Forms.Application.DoEvents()
        Next

        ' there is always the other records as per the if statement in the loop. this
        ' statement collects the remaining pensions and puts them into the database
        If mdtDataTable.Rows.Count > 0 Then
            ' Same final insert as the deduction table, guarded so an empty result inserts
            ' nothing.
            mblnOK = gobjVELRERIX.TorteTecInsertEntity("TempPayslipPensions", mobjTempPayslipPensions)
        End If

        ' !!!!!!!!! put a delay in here so the records are inserted in the correct 
        ' order in the SQL base table else the crystal sub reports incorrect data.
        ' if run the report twice in succession you can see the records in the wrong order
        ' in the pension table. this is the only table that causes a prob
        System.Threading.Thread.Sleep(gobjGlobalData.UmbrellaTimeDelay * 1000)
        ' UmbrellaTimeDelay is in seconds, since Sleep takes milliseconds: a value of 2 blocks the
        ' UI thread for 2000 ms, and 0 adds no delay. DoEvents then handles the messages queued
        ' while the thread slept.
        System.Windows.Forms.Application.DoEvents()

        ' Closed only after the delay, so the connection stays open for the whole wait.
        mcnnSQLQGold.Close()

        mdsDataSet.Dispose()

        mfrmProgress.Dispose()
        mfrmProgress.Close()
        mfrmProgress = Nothing

        Exit Function

PopulatePayslipPensionTable_Error:

        ' Mirrors the deduction error path: it closes whatever was created, then re-raises with
        ' this function's name as Source.
        If Not mfrmProgress Is Nothing Then
            mfrmProgress.Close()
            mfrmProgress.Dispose()
            mfrmProgress = Nothing
        End If
        If Not mcnnSQLQGold Is Nothing Then mcnnSQLQGold.Close()

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.PopulatePayslipPensionTable"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
