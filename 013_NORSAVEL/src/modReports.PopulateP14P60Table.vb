' Fills a per-user temporary NI table for the P14/P60 report from two stored-procedure queries
' joined with UNION and sorted by employee. Consecutive rows for the same employee are folded into
' one clsTempP14P60NI record that has up to four numbered NI-code slots. The order of work is:
' delete this user's old rows, make sure the SQL connection is ready, fill a DataSet, then walk
' the rows under a progress form. A record is inserted each time the employee changes and once
' more after the loop. On any error the connection and form are closed and the error is raised
' again with this routine's name as its source.
Option Strict Off
Option Explicit On
Imports VELRERIX
Imports NORSAVEL.modMain
Imports NORSAVEL.modEnums
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports NORSAVEL.modDeclarations
Imports ADODB
Imports System.Data.SqlClient


Partial Module modReports

#Region "Module Variables"
#End Region

#Region "P14 P60 NI version"
    ''' <summary>
    ''' Returns True when every step completes; a failure reaches the caller as a re-raised error
    ''' rather than as a False result.
    ''' </summary>
    Public Function PopulateP14P60Table() As Boolean
        On Error GoTo ErrHandler

        Dim dsP14P60 As New DataSet
        Dim daP14P60 As SqlDataAdapter
        Dim strSQL As String
        Dim strUnionSQL1 As String
        Dim strUnionSQL2 As String
        Dim dtP14P60 As DataTable
        Dim drP14P60 As DataRow
        Dim lngNotDeleted As Long
        Dim lngCurrentEmployee As Long
        ' Holds the employee key of the row processed before the current one; 0 means no row has
        ' been processed yet.
        Dim lngPreviousEmployee As Long
        ' Counts every row processed, across all employees, and drives the progress bar value.
        Dim lngLineCount As Integer
        ' Position of the current row within its employee's group, starting at 1; it selects which
        ' numbered slot (1 to 4) receives the row's values.
        Dim lngNINICodeCount As Long
        Dim blnResult As Boolean
        Dim frmProg As frmProgress
        Dim objTempP14P60NI As clsTempP14P60NI

        ' get and build the sub reports' sql
        strUnionSQL1 = GetSQL("qryReportP14P60NIUnion1", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
        ' The SQL text held in strUnionSQL1 after this call is the first half of the UNION built
        ' below.
        BuildSubReportSQL(strUnionSQL1, "qryReportP14P60NIUnion1")

        strUnionSQL2 = GetSQL("qryReportP14P60NIUnion2", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
        BuildSubReportSQL(strUnionSQL2, "qryReportP14P60NIUnion2")

        ' join sqls together
        strSQL = strUnionSQL1 & " UNION " & strUnionSQL2

        'qryforP14p60Rpt sort order
        strSQL = strSQL & " order by lngfkemployee"

        ' delete the p14p60 table entries for this user!
        blnResult = gobjVELRERIX.TorteTecDeleteEntityByFK("TempP14P60NI", "User", gobjGlobalData.CurrentUser.PKUser)

        ' If connection setup fails, connect to the database and run setup once more, so the
        ' adapter below has an open connection to use.
        If Not SetUpSQLConnection() Then
            SQLConnectToDB()
            SetUpSQLConnection()
        End If
        ' do the query and load the result into a dataset
        daP14P60 = New SqlDataAdapter(strSQL, mcnnSQLQGold)
        ' Reuses the connection's timeout (in seconds) as the command timeout, so a long UNION
        ' query gets the same allowance as the connection.
        daP14P60.SelectCommand.CommandTimeout = mcnnSQLQGold.ConnectionTimeout

        ' FillSchema brings in the source column types and keys first, so Fill loads the rows into
        ' a table with matching columns under the same name.
        daP14P60.FillSchema(dsP14P60, SchemaType.Source, "qryReportP14P60NI")
        daP14P60.Fill(dsP14P60, "qryReportP14P60NI")

        ' The DataSet started empty, so index 0 is the table just filled.
        dtP14P60 = dsP14P60.Tables.Item(0)

        ' Initialise progress bar
        frmProg = New frmProgress
        With frmProg.prgProgress
            .Minimum = 0
            ' With Maximum equal to the row count, the per-row increments below end exactly at
            ' Maximum; an empty result gives a bar of 0 to 0.
            .Maximum = dtP14P60.Rows.Count
            .Value = 0
            .Visible = True
        End With
        frmProg.lblInfo.Text = "Populate P60 table"
        frmProg.Show()

        ' loop through the records in the dataset
        objTempP14P60NI = New clsTempP14P60NI
        ' Relies on the ORDER BY lngfkemployee so that all rows for one employee are adjacent. For
        ' example, with rows for employees 7, 7, 9: row 1 starts employee 7 in slot 1; row 2 fills
        ' slot 2; row 3 first inserts employee 7's record, then starts employee 9 in slot 1;
        ' employee 9's record is inserted after the loop.
        For Each drP14P60 In dtP14P60.Rows
            ' if starting a new employee
            If drP14P60("lngFKEmployee") <> lngPreviousEmployee And Not (lngPreviousEmployee = 0) Then
                ' This runs before the object is replaced below, so it writes the record built up
                ' for the previous employee. The check on lngPreviousEmployee = 0 stops an empty
                ' record from being inserted on the first row.
                blnResult = gobjVELRERIX.TorteTecInsertEntity("TempP14P60NI", objTempP14P60NI)

            End If
            ' load the information into the table
            ' count lines for a particular employee
            If lngPreviousEmployee = drP14P60("lngFKEmployee") Then
                ' A further row for the same employee moves to the next numbered slot on the same
                ' object.
                lngNINICodeCount = lngNINICodeCount + 1
            Else ' new employee
                ' A fresh object stops slot values and null-skipped fields from the prior employee
                ' from carrying over into this one.
                objTempP14P60NI = New clsTempP14P60NI
                lngNINICodeCount = 1
            End If

            objTempP14P60NI.FKEmployee = drP14P60("lngFKEmployee")
            ' lngPreviousEmployee is read back from the object just set, so the next row compares
            ' against this row's employee.
            lngPreviousEmployee = objTempP14P60NI.FKEmployee

            ' Stamping the current user matches the delete by User done at the start, so each run
            ' replaces only this user's rows.
            objTempP14P60NI.FKUser = gobjGlobalData.CurrentUser.PKUser
            ' Company and QPayMode are written again on every row of the group, so the record
            ' keeps the values from its last row.
            objTempP14P60NI.FKCompany = drP14P60("lngPKCompany")
            objTempP14P60NI.QPayMode = True

            ' The slot is chosen by the row's position in its employee group. Rows after the
            ' fourth match no branch, so their values are not stored, although the count keeps
            ' rising.
            If lngNINICodeCount = 1 Then
                objTempP14P60NI.NICode1 = drP14P60("strNICode")
                ' A DBNull column is skipped, so the property keeps the value it had on the new
                ' object instead of receiving a null.
                If Not drP14P60("strSCONCOMP") Is DBNull.Value Then
                    objTempP14P60NI.SCONCOMP1 = drP14P60("strSCONCOMP")
                End If
                If Not drP14P60("strSCONCOMPSuffix") Is DBNull.Value Then
                    objTempP14P60NI.SCONCOMPSuffix1 = drP14P60("strSCONCOMPSuffix")
                End If
                ' test the value before loading into the field
                If Not drP14P60("SumOfdblPriTToUAPEarn") Is DBNull.Value Then
                    objTempP14P60NI.PriTtoUAPEarn1 = drP14P60("SumOfdblPriTToUAPEarn")
                End If
                If Not drP14P60("SumOfdblLELToSecTEarn") Is DBNull.Value Then
                    objTempP14P60NI.LELtoSecTearn1 = drP14P60("SumOfdblLELToSecTEarn")
                End If
                If Not drP14P60("SumOfdblSecTToPriTEarn") Is DBNull.Value Then
                    objTempP14P60NI.SecTtoPriTEarn1 = drP14P60("SumOfdblSecTToPriTEarn")
                End If

                If Not drP14P60("SumOfdblNIEE") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEE1 = drP14P60("SumOfdblNIEE")
                End If
                If Not drP14P60("SumOfdblNIEeRebate") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEeRebate1 = drP14P60("SumOfdblNIEeRebate")
                End If
                If Not drP14P60("SumOfdblNIEeRefund") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEeRefund1 = drP14P60("SumOfdblNIEeRefund")
                End If
                If Not drP14P60("SumOfdblNIER") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIER1 = drP14P60("SumOfdblNIER")
                End If
                If Not drP14P60("SumOfdblNIErRebate") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIErRebate1 = drP14P60("SumOfdblNIErRebate")
                End If
                If Not drP14P60("SumOfdblNIErRefund") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIErRefund1 = drP14P60("SumOfdblNIErRefund")
                End If
                If Not drP14P60("SumOfdblUAP2UELEarn") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblUAP2UELEarn1 = drP14P60("SumOfdblUAP2UELEarn")
                End If
                If Not drP14P60("SumOfdblUP2LELEarn") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblUP2LELEarn1 = drP14P60("SumOfdblUP2LELEarn")
                End If
            ElseIf lngNINICodeCount = 2 Then
                objTempP14P60NI.NICode2 = drP14P60("strNICode")
                If Not drP14P60("strSCONCOMP") Is DBNull.Value Then
                    objTempP14P60NI.SCONCOMP2 = drP14P60("strSCONCOMP")
                End If
                If Not drP14P60("strSCONCOMPSuffix") Is DBNull.Value Then
                    objTempP14P60NI.SCONCOMPSuffix2 = drP14P60("strSCONCOMPSuffix")
                End If
                ' test the value before loading into the field
                If Not drP14P60("SumOfdblPriTToUAPEarn") Is DBNull.Value Then
                    objTempP14P60NI.PriTtoUAPEarn2 = drP14P60("SumOfdblPriTToUAPEarn")
                End If
                If Not drP14P60("SumOfdblLELToSecTEarn") Is DBNull.Value Then
                    objTempP14P60NI.LELtoSecTearn2 = drP14P60("SumOfdblLELToSecTEarn")
                End If
                If Not drP14P60("SumOfdblSecTToPriTEarn") Is DBNull.Value Then
                    objTempP14P60NI.SecTtoPriTEarn2 = drP14P60("SumOfdblSecTToPriTEarn")
                End If

                If Not drP14P60("SumOfdblNIEE") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEE2 = drP14P60("SumOfdblNIEE")
                End If
                If Not drP14P60("SumOfdblNIEeRebate") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEeRebate2 = drP14P60("SumOfdblNIEeRebate")
                End If
                If Not drP14P60("SumOfdblNIEeRefund") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEeRefund2 = drP14P60("SumOfdblNIEeRefund")
                End If
                If Not drP14P60("SumOfdblNIER") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIER2 = drP14P60("SumOfdblNIER")
                End If
                If Not drP14P60("SumOfdblNIErRebate") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIErRebate2 = drP14P60("SumOfdblNIErRebate")
                End If
                If Not drP14P60("SumOfdblNIErRefund") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIErRefund2 = drP14P60("SumOfdblNIErRefund")
                End If
                If Not drP14P60("SumOfdblUAP2UELEarn") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblUAP2UELEarn2 = drP14P60("SumOfdblUAP2UELEarn")
                End If
                If Not drP14P60("SumOfdblUP2LELEarn") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblUP2LELEarn2 = drP14P60("SumOfdblUP2LELEarn")
                End If
            ElseIf lngNINICodeCount = 3 Then
                objTempP14P60NI.NICode3 = drP14P60("strNICode")
                If Not drP14P60("strSCONCOMP") Is DBNull.Value Then
                    objTempP14P60NI.SCONCOMP3 = drP14P60("strSCONCOMP")
                End If
                If Not drP14P60("strSCONCOMPSuffix") Is DBNull.Value Then
                    objTempP14P60NI.SCONCOMPSuffix3 = drP14P60("strSCONCOMPSuffix")
                End If
                ' test the value before loading into the field
                If Not drP14P60("SumOfdblPriTToUAPEarn") Is DBNull.Value Then
                    objTempP14P60NI.PriTtoUAPEarn3 = drP14P60("SumOfdblPriTToUAPEarn")
                End If
                If Not drP14P60("SumOfdblLELToSecTEarn") Is DBNull.Value Then
                    objTempP14P60NI.LELtoSecTearn3 = drP14P60("SumOfdblLELToSecTEarn")
                End If
                If Not drP14P60("SumOfdblSecTToPriTEarn") Is DBNull.Value Then
                    objTempP14P60NI.SecTtoPriTEarn3 = drP14P60("SumOfdblSecTToPriTEarn")
                End If

                If Not drP14P60("SumOfdblNIEE") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEE3 = drP14P60("SumOfdblNIEE")
                End If
                If Not drP14P60("SumOfdblNIEeRebate") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEeRebate3 = drP14P60("SumOfdblNIEeRebate")
                End If
                If Not drP14P60("SumOfdblNIEeRefund") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEeRefund3 = drP14P60("SumOfdblNIEeRefund")
                End If
                If Not drP14P60("SumOfdblNIER") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIER3 = drP14P60("SumOfdblNIER")
                End If
                If Not drP14P60("SumOfdblNIErRebate") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIErRebate3 = drP14P60("SumOfdblNIErRebate")
                End If
                If Not drP14P60("SumOfdblNIErRefund") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIErRefund3 = drP14P60("SumOfdblNIErRefund")
                End If
                If Not drP14P60("SumOfdblUAP2UELEarn") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblUAP2UELEarn3 = drP14P60("SumOfdblUAP2UELEarn")
                End If
                If Not drP14P60("SumOfdblUP2LELEarn") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblUP2LELEarn3 = drP14P60("SumOfdblUP2LELEarn")
                End If
            ElseIf lngNINICodeCount = 4 Then
                objTempP14P60NI.NICode4 = drP14P60("strNICode")
                If Not drP14P60("strSCONCOMP") Is DBNull.Value Then
                    objTempP14P60NI.SCONCOMP4 = drP14P60("strSCONCOMP")
                End If
                If Not drP14P60("strSCONCOMPSuffix") Is DBNull.Value Then
                    objTempP14P60NI.SCONCOMPSuffix4 = drP14P60("strSCONCOMPSuffix")
                End If
                ' test the value before loading into the field
                If Not drP14P60("SumOfdblPriTToUAPEarn") Is DBNull.Value Then
                    objTempP14P60NI.PriTtoUAPEarn4 = drP14P60("SumOfdblPriTToUAPEarn")
                End If
                If Not drP14P60("SumOfdblLELToSecTEarn") Is DBNull.Value Then
                    objTempP14P60NI.LELtoSecTearn4 = drP14P60("SumOfdblLELToSecTEarn")
                End If
                If Not drP14P60("SumOfdblSecTToPriTEarn") Is DBNull.Value Then
                    objTempP14P60NI.SecTtoPriTEarn4 = drP14P60("SumOfdblSecTToPriTEarn")
                End If

                If Not drP14P60("SumOfdblNIEE") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEE4 = drP14P60("SumOfdblNIEE")
                End If
                If Not drP14P60("SumOfdblNIEeRebate") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEeRebate4 = drP14P60("SumOfdblNIEeRebate")
                End If
                If Not drP14P60("SumOfdblNIEeRefund") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIEeRefund4 = drP14P60("SumOfdblNIEeRefund")
                End If
                If Not drP14P60("SumOfdblNIER") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIER4 = drP14P60("SumOfdblNIER")
                End If
                If Not drP14P60("SumOfdblNIErRebate") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIErRebate4 = drP14P60("SumOfdblNIErRebate")
                End If
                If Not drP14P60("SumOfdblNIErRefund") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblNIErRefund4 = drP14P60("SumOfdblNIErRefund")
                End If
                If Not drP14P60("SumOfdblUAP2UELEarn") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblUAP2UELEarn4 = drP14P60("SumOfdblUAP2UELEarn")
                End If
                If Not drP14P60("SumOfdblUP2LELEarn") Is DBNull.Value Then
                    objTempP14P60NI.SumOfdblUP2LELEarn4 = drP14P60("SumOfdblUP2LELEarn")
                End If
            End If

            lngLineCount = lngLineCount + 1
            ' update the progress bar
            frmProg.prgProgress.Value = lngLineCount
            ' Lets the progress form repaint and handle window messages while the loop keeps the
            ' UI thread busy.
            Application.DoEvents()
        Next drP14P60
        ' load the last employees information into the table
        If dtP14P60.Rows.Count > 0 Then
            ' Writes the final employee's record, which no later change of employee would trigger.
            ' The row-count guard stops the blank object created before the loop from being
            ' inserted when the query returns nothing.
            blnResult = gobjVELRERIX.TorteTecInsertEntity("TempP14P60NI", objTempP14P60NI)
        End If
        ' Closes the connection used by the adapter once all rows are in memory and every insert
        ' has been issued.
        mcnnSQLQGold.Close()
        dsP14P60.Dispose()
        frmProg.Dispose()
        frmProg.Close()
        frmProg = Nothing
        ' Setting the return value only here means True is reached only after every row has been
        ' processed and the last insert has run.
        PopulateP14P60Table = True
        Exit Function

' Reached from any failing statement after On Error. It closes the connection and the progress
' form if they exist, then passes the error on.
ErrHandler:
        If Not mcnnSQLQGold Is Nothing Then
            mcnnSQLQGold.Close()
        End If
        ' frmProg is still Nothing if the failure came before the form was created, so the guard
        ' avoids touching a form that does not exist.
        If Not frmProg Is Nothing Then
            frmProg.Close()
            frmProg.Dispose()
            frmProg = Nothing
        End If
        With Err()
            ' The source is replaced only when the error came from this assembly, so errors raised
            ' by other components keep their own source while this routine's errors carry its
            ' name.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.PopulateP14P60Table"
            End If
            ' Raising again with the original number and description sends the failure to the
            ' caller unchanged except for the source.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

End Module
