' Builds this user's rows in the TempPayslipAdditions table from the payslip payments query, with
' one row per pay. The query text is fetched and passed through BuildSubReportSQL. The user's
' earlier rows are deleted, and the result is loaded into a DataSet over mcnnSQLQGold. Rows are
' then walked in order and grouped by consecutive lngFKPay values. Each payment goes into the next
' numbered slot of a clsTempPayslipAdditions object, and payments past the slots the current
' report allows are summed into RemainingAdditions. Each finished object is inserted when the pay
' key changes and once more after the loop.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Imports System.Reflection

Imports ADODB
Partial Module modReports


#Region "Payslips"

#Region "Populate table"

    ''' <summary>
    ''' Returns True when every row has been processed. On any error the handler closes the form and
    ''' the connection and raises the error again, so the caller never sees False.
    ''' </summary>
    Public Function PopulatePayslipAdditionTable() As Boolean
        ' Used as Err.Source in the handler when the error was raised inside this assembly.
        Const PROCEDURE_NAME As String = "modReports.PopulatePayslipTable"
        ' --------------------------------------------------------------------
        'purpose:   This function populates the tempPayslipAdditions table
        'scope:     global

        'initial version: 22/01/09
        ' -------------------------------------------------------------------
        Dim strSql As String
        ' Starts empty, so the query result becomes its first and only table, which dtPayments
        ' then points at.
        Dim dsPayments As New DataSet
        Dim drPayments As DataRow
        Dim dtPayments As DataTable


        Dim adapt As SqlDataAdapter
        ' Running total of dblAmount for this pay's payments that get no slot. It is reset for
        ' each pay and uses dblAmount even when the row is grossed up.
        Dim dblTotalAdditions As Double


        Dim frmProg As frmProgress

        ' lngFKPay of the previous row. Zero means no row has been read yet, so the first row
        ' never triggers an insert.
        Dim intLastCode As Long

        ' Slot number for the next payment of the current pay. It is 0 only before the first row
        ' and restarts at 1 for each new pay.
        Dim intRowNo As Long
        Dim intProgress As Integer
        Dim blnOK As Boolean

        ' The record being filled for the current pay. It is inserted and then replaced whenever
        ' the pay key changes.
        Dim objtempPayslipAdditions As VELRERIX.clsTempPayslipAdditions

        Dim blnDelete As Boolean

        ' Any failure below jumps to PROC_ERR, which closes the progress form and connection and
        ' re-raises the error.
        On Error GoTo PROC_ERR

        strSql = modMain.GetSQL("qryReportPayslipPayments", mcnnTorteTec, modEnums.qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        'The misc addition in the payment is replaced with the individual 
        'mics entries it is made up of
        BuildSubReportSQL(strSql, "qryReportPayslipPayments")

        ' Clears the rows keyed to the current user before new ones are added. This stops earlier
        ' runs from mixing with this one; each new row gets the same user key through FKUser
        ' below.
        blnDelete = gobjVELRERIX.TorteTecDeleteEntityByFK("TempPayslipAdditions", "User", gobjGlobalData.CurrentUser.PKUser)

        ' If the first setup reports failure, the code connects to the database and sets up again
        ' before the adapter uses mcnnSQLQGold.
        If SetUpSQLConnection() = False Then
            SQLConnectToDB()
            SetUpSQLConnection()
        End If

        adapt = New SqlDataAdapter(strSql, mcnnSQLQGold)

        'Fill the schema
        adapt.FillSchema(dsPayments, SchemaType.Source, "qryReportPayslipPayments")

        'Fill the data
        adapt.Fill(dsPayments, "qryReportPayslipPayments")

        dtPayments = dsPayments.Tables(0)

        frmProg = New frmProgress
        ' The bar's maximum equals the row count and it moves one step per row, so it reaches the
        ' end on the last row.
        With frmProg.prgProgress
            .Minimum = 0
            .Maximum = dtPayments.Rows.Count
            .Value = 0
            .Visible = True
        End With

        With frmProg
            .lblInfo.Text = "Populate Payslip Addition table"
            .Show()
        End With

        objtempPayslipAdditions = New VELRERIX.clsTempPayslipAdditions

        ' Rows for one pay must come one after another. If the same lngFKPay appears again after a
        ' different key, that pay is split into separate records.
        For Each drPayments In dtPayments.Rows
            ' A new pay key closes the previous pay. Its overflow total is stored, the record is
            ' inserted, and a fresh record starts at slot 1. Example: three rows for pay 10 fill
            ' slots 1 to 3; a fourth row for pay 20 inserts pay 10 with RemainingAdditions 0 and
            ' puts its own payment in slot 1.
            If drPayments.Item("lngFKPay") <> intLastCode And intLastCode <> 0 Then
                objtempPayslipAdditions.RemainingAdditions = dblTotalAdditions
                blnOK = gobjVELRERIX.TorteTecInsertEntity("TempPayslipAdditions", objtempPayslipAdditions, -1)
                objtempPayslipAdditions = New VELRERIX.clsTempPayslipAdditions
                dblTotalAdditions = 0
                intRowNo = 1
            End If

            ' True only on the first row, because every later pay change sets intRowNo to 1.
            If intRowNo = 0 Then
                objtempPayslipAdditions = New VELRERIX.clsTempPayslipAdditions
                intRowNo = 1

            End If

            With objtempPayslipAdditions
                .FKEmployee = drPayments.Item("lngPKEmployee")
                ' Stored for the pay-change test on the next row.
                intLastCode = drPayments.Item("LNGFKPAY")

                .FKUser = gobjGlobalData.CurrentUser.PKUser
                .FKPay = drPayments.Item("LNGFKPAY")
                .PayWM = drPayments.Item("LNGPAYWM")

                ' Each slot takes hours, rate and amount from one payment row. The amount is
                ' dblGrossedUpAmount when blnGrossUp is 1 and dblAmount otherwise. The description
                ' is kept only when that amount is above zero, so zero or negative amounts leave
                ' the description as it was.
                If intRowNo = 1 Then
                    .NoHours1 = drPayments.Item("dblNumberOfHours")
                    .Rate1 = drPayments.Item("dblRate")

                    If drPayments.Item("blnGrossUp") = 1 Then
                        .Amount1 = drPayments.Item("dblGrossedUpAmount")
                    Else
                        .Amount1 = drPayments.Item("dblAmount")
                    End If

                    If .Amount1 > 0 Then
                        .Description1 = drPayments.Item("strDescription")
                    End If

                ElseIf intRowNo = 2 Then
                    .NoHours2 = drPayments.Item("dblNumberOfHours")
                    .Rate2 = drPayments.Item("dblRate")

                    If drPayments.Item("blnGrossUp") = 1 Then
                        .Amount2 = drPayments.Item("dblGrossedUpAmount")
                    Else
                        .Amount2 = drPayments.Item("dblAmount")
                    End If

                    If .Amount2 > 0 Then
                        .Description2 = drPayments.Item("strDescription")
                    End If

                ElseIf intRowNo = 3 Then
                    .NoHours3 = drPayments.Item("dblNumberOfHours")
                    .Rate3 = drPayments.Item("dblRate")

                    If drPayments.Item("blnGrossUp") = 1 Then
                        .Amount3 = drPayments.Item("dblGrossedUpAmount")
                    Else
                        .Amount3 = drPayments.Item("dblAmount")
                    End If

                    If .Amount3 > 0 Then
                        .Description3 = drPayments.Item("strDescription")
                    End If

                ElseIf intRowNo = 4 Then
                    .NoHours4 = drPayments.Item("dblNumberOfHours")
                    .Rate4 = drPayments.Item("dblRate")

                    If drPayments.Item("blnGrossUp") = 1 Then
                        .Amount4 = drPayments.Item("dblGrossedUpAmount")
                    Else
                        .Amount4 = drPayments.Item("dblAmount")
                    End If

                    If .Amount4 > 0 Then
                        .Description4 = drPayments.Item("strDescription")
                    End If

                ElseIf intRowNo = 5 Then
                    .NoHours5 = drPayments.Item("dblNumberOfHours")
                    .Rate5 = drPayments.Item("dblRate")

                    If drPayments.Item("blnGrossUp") = 1 Then
                        .Amount5 = drPayments.Item("dblGrossedUpAmount")
                    Else
                        .Amount5 = drPayments.Item("dblAmount")
                    End If

                    If .Amount5 > 0 Then
                        .Description5 = drPayments.Item("strDescription")
                    End If

                ElseIf intRowNo = 6 Then
                    .NoHours6 = drPayments.Item("dblNumberOfHours")
                    .Rate6 = drPayments.Item("dblRate")

                    If drPayments.Item("blnGrossUp") = 1 Then
                        .Amount6 = drPayments.Item("dblGrossedUpAmount")
                    Else
                        .Amount6 = drPayments.Item("dblAmount")
                    End If

                    If .Amount6 > 0 Then
                        .Description6 = drPayments.Item("strDescription")
                    End If
                ElseIf intRowNo = 7 Then
                    ' For report 176 only six slots are filled, so the seventh payment's dblAmount
                    ' is added to the overflow total. Example: a pay with nine payments fills
                    ' slots 1 to 6, and payments 7 to 9 are summed into RemainingAdditions.
                    If gObjReportValues.ReportId = 176 Then
                        dblTotalAdditions = dblTotalAdditions + drPayments.Item("dblAmount")
                    Else
                        .NoHours7 = drPayments.Item("dblNumberOfHours")
                        .Rate7 = drPayments.Item("dblRate")

                        If drPayments.Item("blnGrossUp") = 1 Then
                            .Amount7 = drPayments.Item("dblGrossedUpAmount")
                        Else
                            .Amount7 = drPayments.Item("dblAmount")
                        End If

                        If .Amount7 > 0 Then
                            .Description7 = drPayments.Item("strDescription")
                        End If
                    End If

                ElseIf intRowNo = 8 Then
                    ' Report 83 uses slots 8 to 15. For every other report, payments from the
                    ' eighth onward are summed into the overflow total. Example: with report 83, a
                    ' pay with 17 payments fills slots 1 to 15 and sums payments 16 and 17.
                    If gObjReportValues.ReportId = 83 Then

                        .NoHours8 = drPayments.Item("dblNumberOfHours")
                        .Rate8 = drPayments.Item("dblRate")

                        If drPayments.Item("blnGrossUp") = 1 Then
                            .Amount8 = drPayments.Item("dblGrossedUpAmount")
                        Else
                            .Amount8 = drPayments.Item("dblAmount")
                        End If

                        If .Amount8 > 0 Then
                            .Description8 = drPayments.Item("strDescription")
                        End If
                    Else
                        dblTotalAdditions = dblTotalAdditions + drPayments.Item("dblAmount")
                    End If
                ElseIf intRowNo = 9 Then
                    If gObjReportValues.ReportId = 83 Then
                        .NoHours9 = drPayments.Item("dblNumberOfHours")
                        .Rate9 = drPayments.Item("dblRate")

                        If drPayments.Item("blnGrossUp") = 1 Then
                            .Amount9 = drPayments.Item("dblGrossedUpAmount")
                        Else
                            .Amount9 = drPayments.Item("dblAmount")
                        End If

                        If .Amount9 > 0 Then
                            .Description9 = drPayments.Item("strDescription")
                        End If
                    Else
                        dblTotalAdditions = dblTotalAdditions + drPayments.Item("dblAmount")
                    End If

                ElseIf intRowNo = 10 Then
                    If gObjReportValues.ReportId = 83 Then
                        .NoHours10 = drPayments.Item("dblNumberOfHours")
                        .Rate10 = drPayments.Item("dblRate")

                        If drPayments.Item("blnGrossUp") = 1 Then
                            .Amount10 = drPayments.Item("dblGrossedUpAmount")
                        Else
                            .Amount10 = drPayments.Item("dblAmount")
                        End If

                        If .Amount10 > 0 Then
                            .Description10 = drPayments.Item("strDescription")
                        End If
                    Else
                        dblTotalAdditions = dblTotalAdditions + drPayments.Item("dblAmount")
                    End If
                ElseIf intRowNo = 11 Then
                    If gObjReportValues.ReportId = 83 Then
                        .NoHours11 = drPayments.Item("dblNumberOfHours")
                        .Rate11 = drPayments.Item("dblRate")

                        If drPayments.Item("blnGrossUp") = 1 Then
                            .Amount11 = drPayments.Item("dblGrossedUpAmount")
                        Else
                            .Amount11 = drPayments.Item("dblAmount")
                        End If

                        If .Amount11 > 0 Then
                            .Description11 = drPayments.Item("strDescription")
                        End If
                    Else
                        dblTotalAdditions = dblTotalAdditions + drPayments.Item("dblAmount")
                    End If
                ElseIf intRowNo = 12 Then
                    If gObjReportValues.ReportId = 83 Then
                        .NoHours12 = drPayments.Item("dblNumberOfHours")
                        .Rate12 = drPayments.Item("dblRate")

                        If drPayments.Item("blnGrossUp") = 1 Then
                            .Amount12 = drPayments.Item("dblGrossedUpAmount")
                        Else
                            .Amount12 = drPayments.Item("dblAmount")
                        End If

                        If .Amount12 > 0 Then
                            .Description12 = drPayments.Item("strDescription")
                        End If
                    Else
                        dblTotalAdditions = dblTotalAdditions + drPayments.Item("dblAmount")
                    End If
                ElseIf intRowNo = 13 Then
                    If gObjReportValues.ReportId = 83 Then
                        .NoHours13 = drPayments.Item("dblNumberOfHours")
                        .Rate13 = drPayments.Item("dblRate")

                        If drPayments.Item("blnGrossUp") = 1 Then
                            .Amount13 = drPayments.Item("dblGrossedUpAmount")
                        Else
                            .Amount13 = drPayments.Item("dblAmount")
                        End If

                        If .Amount13 > 0 Then
                            .Description13 = drPayments.Item("strDescription")
                        End If
                    Else
                        dblTotalAdditions = dblTotalAdditions + drPayments.Item("dblAmount")
                    End If
                ElseIf intRowNo = 14 Then
                    If gObjReportValues.ReportId = 83 Then
                        .NoHours14 = drPayments.Item("dblNumberOfHours")
                        .Rate14 = drPayments.Item("dblRate")

                        If drPayments.Item("blnGrossUp") = 1 Then
                            .Amount14 = drPayments.Item("dblGrossedUpAmount")
                        Else
                            .Amount14 = drPayments.Item("dblAmount")
                        End If

                        If .Amount14 > 0 Then
                            .Description14 = drPayments.Item("strDescription")
                        End If
                    Else
                        dblTotalAdditions = dblTotalAdditions + drPayments.Item("dblAmount")
                    End If
                ElseIf intRowNo = 15 Then
                    If gObjReportValues.ReportId = 83 Then
                        .NoHours15 = drPayments.Item("dblNumberOfHours")
                        .Rate15 = drPayments.Item("dblRate")

                        If drPayments.Item("blnGrossUp") = 1 Then
                            .Amount15 = drPayments.Item("dblGrossedUpAmount")
                        Else
                            .Amount15 = drPayments.Item("dblAmount")
                        End If

                        If .Amount15 > 0 Then
                            .Description15 = drPayments.Item("strDescription")
                        End If
                    Else
                        dblTotalAdditions = dblTotalAdditions + drPayments.Item("dblAmount")
                    End If
                Else
                    ' Payments past slot 15 always go to the overflow total, whatever the report.
                    dblTotalAdditions = dblTotalAdditions + drPayments.Item("dblAmount")
                End If

            End With

            ' Advances to the next slot even when the payment was only added to the total, so
            ' later rows of the same pay stay in the overflow branches.
            intRowNo = intRowNo + 1

            intProgress = intProgress + 1
            frmProg.prgProgress.Value = intProgress
            ' Lets the progress form repaint while the loop holds the thread.
            Application.DoEvents()
        Next

        ' The last pay has no following key change to insert it, so it is inserted here. With no
        ' rows, nothing is inserted and the table keeps only what was left after the delete.
        If dtPayments.Rows.Count > 0 Then
            objtempPayslipAdditions.RemainingAdditions = dblTotalAdditions
            blnOK = gobjVELRERIX.TorteTecInsertEntity("TempPayslipAdditions", objtempPayslipAdditions, -1)
        End If

        ' Closes the connection opened for the adapter once all rows have been inserted.
        mcnnSQLQGold.Close()

        dsPayments.Dispose()

        ' Releases the progress form before the function reports success.
        frmProg.Dispose()
        frmProg.Close()
        frmProg = Nothing

        PopulatePayslipAdditionTable = True
        Exit Function

' Cleanup is limited to the form and connection; the dataset is left for collection.
PROC_ERR:
        If Not frmProg Is Nothing Then frmProg.Close()
        If Not mcnnSQLQGold Is Nothing Then mcnnSQLQGold.Close()
        With Err()
            ' An error raised with this assembly's name as its source is relabelled with
            ' PROCEDURE_NAME, so the caller can tell where it came from. Errors from other sources
            ' keep their own source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = PROCEDURE_NAME
            End If
            ' Raises the error again with the same number and description, so the caller always
            ' receives the failure and this function never returns False.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

#End Region

End Module
