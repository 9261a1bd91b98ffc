' Writes a year-to-date employee pay CSV to a given file, one row per record returned by a stored
' query. EmployeeYTDExport calls BuildrstEmployeeYTDExport to fill a read-only recordset. It then
' walks the recordset, formatting the amounts and blanking dates outside the tax year selected on
' frmMDI, and advances the form's progress bar as it goes. The finished text goes to PrintVPRecord
' with the target path, and that call's result becomes the return value. Both functions relabel
' errors whose source is "NORSAVEL" and re-raise them to the caller.
Imports ADODB
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modEnums

Partial Friend Class frmCompanyUpdate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns PrintVPRecord's result; failures arrive as raised errors rather than False.
    ''' </summary>
    Private Function EmployeeYTDExport(ByVal vstrFilePath As String) As Boolean

        On Error GoTo PROC_ERR

        Dim lngCount As Integer
        EmployeeYTDExport = True

        Dim strTaxYear As String
        Dim strClientRef As String
        Dim strJoinDate As String
        Dim strLeaveDate As String

        Dim strExportCSV As String

        strExportCSV = ""

        Cursor.Current = Cursors.WaitCursor

        Dim rrstEmployee As Recordset
        rrstEmployee = New Recordset

        ' Build empty recordset
        BuildrstEmployeeYTDExport(rrstEmployee)

        'COLUMN HEADING
        Dim strPayHistory As String
        ' The header has eight columns matching the eight values appended per row, and it is
        ' written even when no rows come back.
        strPayHistory = "Company Ref,Staff Number,Gross Pay,Tax Paid,Date Joined,Date Left,Previous Gross,Previous Tax"
        strPayHistory = strPayHistory & vbNewLine


        ' With no records the loop and progress bar are skipped, so the file holds only the
        ' header.
        If rrstEmployee.RecordCount > 0 Then
            prgEmployeeImport.Visible = True
            prgEmployeeImport.Minimum = 0
            prgEmployeeImport.Maximum = rrstEmployee.RecordCount

            'write down all details.
            Do While Not rrstEmployee.EOF
                ' The tax year is the first four characters of the combo text, e.g. "2023" from a
                ' text starting "2023"; it is re-read for each row.
                strTaxYear = LeftString(frmMDI.cboTaxYear.Text, 4)

                ' A join date is blanked both when it falls outside the selected tax year and when
                ' it equals DateNotDefined().
                If Not IsDateWithinTaxYear(strTaxYear, CDate(rrstEmployee![dtmJoinDate].Value)) Then
                    strJoinDate = ""
                Else
                    If rrstEmployee![dtmJoinDate].Value = DateNotDefined() Then
                        strJoinDate = ""
                    Else
                        strJoinDate = CStr(rrstEmployee![dtmJoinDate].Value)
                    End If
                End If

                ' The leave date follows the same two blanking rules as the join date.
                If Not IsDateWithinTaxYear(strTaxYear, CDate(rrstEmployee![dtmLeaveDate].Value)) Then
                    strLeaveDate = ""
                Else
                    If rrstEmployee![dtmLeaveDate].Value = DateNotDefined() Then
                        strLeaveDate = ""
                    Else
                        strLeaveDate = CStr(rrstEmployee![dtmLeaveDate].Value)
                    End If
                End If

                ' The client number is preferred, and an empty one falls back to the company name;
                ' only this column goes through QuoteCSVField.
                strClientRef = CStr(rrstEmployee!strClientNumber.Value)
                If strClientRef.Length = 0 Then strClientRef = CStr(rrstEmployee![strCompanyName].Value)
                strClientRef = QuoteCSVField(strClientRef)

                strPayHistory = strPayHistory & strClientRef & "," _
                & rrstEmployee!strStaffNo.Value & "," _
                & FormatString(CStr(rrstEmployee!SumofdblGrossPay.Value), "################0.00") & "," _
                & FormatString(CStr(rrstEmployee!SumofdblTax.Value), "################0.00") & "," _
                & strJoinDate & "," _
                & strLeaveDate & "," _
                & FormatString(CStr(rrstEmployee!SumofdblP45GP.Value), "################0.00") & "," _
                & FormatString(CStr(rrstEmployee!SumofdblP45Tax.Value), "################0.00") & vbNewLine

                ' The count rises after MoveNext, so the bar reaches Maximum on the last row;
                ' DoEvents keeps the form responsive.
                rrstEmployee.MoveNext()
                lngCount = lngCount + 1
                prgEmployeeImport.Value = lngCount
                Application.DoEvents()
            Loop

        End If

        strExportCSV = strPayHistory & strExportCSV

        EmployeeYTDExport = modCalnevoPayroll.PrintVPRecord(strExportCSV, vstrFilePath)

        ' Reports zero when the recordset was empty.
        lblInfo.Text = lngCount & " Employees YTD Created." & vbCrLf


PROC_EXIT:
        ' Closes the recordset only if it exists and is still open, then restores the cursor.
        If Not rrstEmployee Is Nothing AndAlso rrstEmployee.State <> CInt(ObjectStateEnum.adStateClosed) Then rrstEmployee.Close()
        Cursor.Current = Cursors.Default
        Exit Function

PROC_ERR:
        ' A source of "NORSAVEL" is replaced with this procedure's name before the error is passed
        ' on to the caller. Other sources are kept.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompanyUpdate.EmployeeYTDExport"
        End If
        ' Closed here because Err.Raise leaves before PROC_EXIT runs.
        If Not rrstEmployee Is Nothing AndAlso rrstEmployee.State <> CInt(ObjectStateEnum.adStateClosed) Then rrstEmployee.Close()
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT

    End Function
    ''' <summary>
    ''' Replaces the caller's recordset through ByRef with qryExportEmployeeYTD's rows and returns
    ''' TorteTecSelectRecordset's result.
    ''' </summary>
    Function BuildrstEmployeeYTDExport(ByRef rrstEmployee As Recordset) As Boolean

        On Error GoTo PROC_ERR

        'Purpose : This function builds an empty recordset so that there are no instances where the recordset is nothing.

        Dim strSQL As String
        Dim strFilter As String
        Dim strSortOrder As String

        strFilter = ""

        BuildrstEmployeeYTDExport = False

        ' Creates gObjReportValues on first use, before GetSQL runs.
        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues
        End If

        strSQL = GetSQL("qryExportEmployeeYTD", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' strFilter is empty, so the ORDER BY follows the query text directly; this sort fixes the
        ' CSV row order.
        strSortOrder = " ORDER BY strClientNumber, strCompanyName, strStaffNo"
        strSQL = strSQL & strFilter & strSortOrder

        rrstEmployee = New Recordset
        rrstEmployee.LockType = LockTypeEnum.adLockReadOnly

        BuildrstEmployeeYTDExport = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstEmployee, LockTypeEnum.adLockReadOnly)

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' Same error relabelling as the export function, naming this procedure instead.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompanyUpdate.BuildrstEmployeeYTDExport"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT

    End Function

    Private Sub lblInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.Click

    End Sub
End Class
