' Builds a comma-separated pension year-to-date report from a per-employee pay recordset and
' passes it to PrintVPRecord with the chosen file path. CreatePenYTDSS reads the rows in order and
' collects figures for each employee's latest pay period and for the whole year. It writes one
' line whenever the employee key changes, and one more for the last employee. Company-wide totals
' are collected at the same time and become a TOTALS line after the headers and employee lines.
' LeftString is a separate helper that clamps a requested length before taking a leading
' substring.
Imports ADODB
Imports Microsoft.Office.Interop
Imports System.Web.UI
Imports NORSAVEL.modGeneric
Imports VELRERIX
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves rprgEmployeeImport one step per row. Returns the result of the last select or write
    ''' call. If the recordset is empty it returns True, because no call replaces the initial value.
    ''' </summary>
    Private Function CreatePenYTDSS(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String, ByRef rprgEmployeeImport As System.Windows.Forms.ProgressBar, ByRef rlblInfo As System.Windows.Forms.Label) As Boolean
        'Creates a spreadsheet grouped by Staff No. Includes Staff No, Names, Department and Schemes

        On Error GoTo ErrHandler

        Dim blnSuccess As Boolean = True
        Dim adoPays As clsPays
        Dim rsPay As Recordset
        Dim rsTY As Recordset
        ' Holds the PayWM of the current employee's latest pay. Rows whose lngPayWM matches it
        ' feed the Last Pay Period columns.
        Dim plngPayPK As Long
        Dim strExportData As String = ""
        Dim dblQualifyingEarnings As Double = 0
        Dim strEEPercent As String = ""
        Dim strERPercent As String = ""
        Dim strEEPerAVCValue As String = ""
        Dim strStaffNo As String = ""
        Dim strStaffName As String = ""
        Dim lngNoOfRecs As Integer

        Dim strNINumber As String = ""
        Dim strSchemeRef As String = ""
        Dim strShortCode As String = ""
        Dim strHeaders As String = ""
        Dim strNamesAndHeaders As String = ""
        Dim lngSortPayWM As Integer
        Dim strBroughtForward As String = ""
        Dim dblEmpAVCValue As Double
        Dim dblMPEE2 As Double
        Dim dblMPER2 As Double

        Dim dblAvcTotal As Double
        Dim dblPensionGrossTotal As Double = 0
        Dim dblPensionGrossCurrentTotal As Double = 0
        Dim dblPenContTotal As Double = 0
        Dim dblEE1ContTotal As Double = 0
        Dim dblERGarnetTotal As Double = 0
        Dim strERPensionGross As String = ""
        Dim dblEmpAVCTotal As Double = 0
        Dim dblOverallMPEE As Double = 0
        Dim dblOverallMPER As Double = 0
        Dim dblOverallAvc As Double = 0
        Dim dblMPEE1 As Double = 0
        Dim dblCurrentMPEE1 As Double = 0
        Dim dblCurrentMPER2 As Double = 0
        ' Holds the previous row's pay period. Together with the employee key, it detects repeated
        ' rows for the same period.
        Dim lngCurrentSortPayWM As Integer = 0

        Dim strTotals As String = ""
        ' Stays False until the employee's first latest-period row adds its pensionable pay to the
        ' company total. It is reset at each employee break, so that gross is counted once per
        ' employee.
        Dim blnFirstRun As Boolean


        Cursor.Current = Cursors.WaitCursor

        lblInfo.Text = ""

        'Create the ADO recordset
        rsTY = New ADODB.Recordset
        ' The recordset is built for the company held in global data.
        BuildrstPensionYTDSub(rsTY, gobjGlobalData.CurrentCompany.PKCompany)
        If rsTY.RecordCount > 0 Then

            'Set up the progress bar
            With rprgEmployeeImport
                .Minimum = 0
                .Maximum = rsTY.RecordCount
                .Value = 0
                .Visible = True
            End With
            rsTY.MoveFirst()

            'Get Last Pay for Tax Year.
            rsPay = New ADODB.Recordset
            ' Finds the first employee's latest pay before the loop starts. The break block that
            ' refreshes it only runs when a previous, non-empty name differs from the current one.
            blnSuccess = gobjVELRERIX.TorteTecSelectMaxPayPKByEmployee(rsTY.Fields("lngPKEmployee").Value, rsPay)
            If rsPay.RecordCount > 0 Then
                rsPay.MoveFirst()
                plngPayPK = rsPay.Fields("MAXOFLNGPAYWM").Value
                adoPays = New clsPays
                If gobjVELRERIX.TorteTecSelectEntity("Pay", plngPayPK, adoPays) Then
                    lngSortPayWM = adoPays.Item(1).PayWM
                End If
            End If

            Do While Not rsTY.EOF
                rsPay = New ADODB.Recordset
                rprgEmployeeImport.Value = lngNoOfRecs
                ' The employee key is the surname with commas turned into spaces, a space, the
                ' initials, then the staff number. A break fires when the key differs from the
                ' previous row's key and a previous row exists. Because of this, all rows for one
                ' employee must be adjacent, or that employee is written on several lines.
                If strStaffName & strStaffNo <> Replace(rsTY.Fields("strSurname").Value, ",", " ") & " " & modGeneric.GetInitialsFromName(Replace(rsTY.Fields("strForenames").Value, ",", " ")) & rsTY.Fields("strStaffNO").Value And strStaffName <> "" Then
                    If strERPercent = "" Then
                        strERPercent = "0"
                    End If
                    ' Strings compared with 0 are converted to numbers, so "0.00" counts as zero.
                    ' An employee whose percentages and YTD contributions are all zero gets no
                    ' line.
                    If strEEPerAVCValue <> 0 Or strEEPercent <> 0 Or strERPercent <> 0 Or dblMPEE2 <> 0 Or dblMPER2 <> 0 Or dblEmpAVCValue <> 0 Then
                        ' Writes 19 fields in the header's column order. The two totals are
                        ' EE+ER+AVC for the latest period and for the year.
                        strExportData = strExportData & strStaffNo & "," & strStaffName & "," & strShortCode & "," & strNINumber & "," & strSchemeRef & "," & CStr(dblQualifyingEarnings) & "," & strEEPercent & "," & strERPercent & "," & strEEPerAVCValue & "," & CStr(dblEE1ContTotal) & "," & dblPenContTotal & "," & dblERGarnetTotal & "," & dblEmpAVCTotal & "," & CStr(dblPenContTotal + dblERGarnetTotal + dblEmpAVCTotal) & "," & dblMPEE1 & "," & dblMPEE2 & "," & dblMPER2 & "," & dblEmpAVCValue & "," & dblMPEE2 + dblMPER2 + dblEmpAVCValue & ControlChars.CrLf
                    End If
                    ' Clears the per-employee accumulators but keeps the company totals. The
                    ' percentage strings are not cleared, because every row overwrites them.
                    blnFirstRun = False
                    dblQualifyingEarnings = 0
                    strERPensionGross = ""
                    dblMPEE1 = 0
                    dblMPEE2 = 0
                    dblMPER2 = 0
                    dblEmpAVCValue = 0
                    dblEE1ContTotal = 0
                    dblPenContTotal = 0
                    dblERGarnetTotal = 0
                    dblEmpAVCTotal = 0

                    rsPay = New ADODB.Recordset
                    ' Refreshes lngSortPayWM for the new employee. If no pay is found, the
                    ' previous employee's period is kept.
                    blnSuccess = gobjVELRERIX.TorteTecSelectMaxPayPKByEmployee(rsTY.Fields("lngPKEmployee").Value, rsPay)
                    If rsPay.RecordCount > 0 Then
                        rsPay.MoveFirst()
                        plngPayPK = rsPay.Fields("MAXOFLNGPAYWM").Value
                        adoPays = New clsPays
                        If gobjVELRERIX.TorteTecSelectEntity("Pay", plngPayPK, adoPays) Then
                            lngSortPayWM = adoPays.Item(1).PayWM
                        End If
                    End If
                End If
                If rsTY.Fields("dblQualifyingEarnings").Value > 0 Then
                    ' The formatted value is stored in a Double, so CStr later drops trailing
                    ' zeros; for example, 1234.50 is written as 1234.5. Only the last row's value
                    ' for each employee reaches the output.
                    dblQualifyingEarnings = modGeneric.FormatString(rsTY.Fields("dblQualifyingEarnings").Value, "################0.00")
                Else
                    dblQualifyingEarnings = "0.00"
                End If
                ' A non-positive value becomes "0.00". As with qualifying earnings, the employee's
                ' last row decides the value written.
                If rsTY.Fields("dblEePercent").Value > 0 Then
                    strEEPercent = modGeneric.FormatString(rsTY.Fields("dblEePercent").Value, "################0.00")
                Else
                    strEEPercent = "0.00"
                End If
                If rsTY.Fields("dblErPercent").Value > 0 Then
                    strERPercent = modGeneric.FormatString(rsTY.Fields("dblErPercent").Value, "################0.00")
                Else
                    strERPercent = "0.00"
                End If
                If rsTY.Fields("dblEEPerAVCValue").Value > 0 Then
                    strEEPerAVCValue = modGeneric.FormatString(rsTY.Fields("dblEEPerAVCValue").Value, "################0.00")
                Else
                    strEEPerAVCValue = "0.00"
                End If
                ' Pensionable pay is assigned rather than added, so the last matching row wins.
                ' EE, ER and AVC amounts from all matching rows are summed.
                If rsTY.Fields("lngPayWM").Value = lngSortPayWM Then
                    dblEE1ContTotal = rsTY.Fields("dblPensionablePay").Value
                    dblPenContTotal = dblPenContTotal + rsTY.Fields("dblMPEE").Value
                    dblERGarnetTotal = dblERGarnetTotal + rsTY.Fields("dblMPER").Value
                    dblEmpAVCTotal = dblEmpAVCTotal + rsTY.Fields("dblEmpAVCValue").Value

                    If Not blnFirstRun Then
                        ' Adds to the company's latest-period gross once per employee, guarded by
                        ' blnFirstRun.
                        dblPensionGrossTotal = dblPensionGrossTotal + rsTY.Fields("dblPensionablePay").Value
                        blnFirstRun = True
                    End If
                    dblCurrentMPEE1 = dblCurrentMPEE1 + rsTY.Fields("dblMPEE").Value
                    dblCurrentMPER2 = dblCurrentMPER2 + rsTY.Fields("dblMPER").Value
                    dblAvcTotal = dblAvcTotal + rsTY.Fields("dblEmpAVCValue").Value
                    rprgEmployeeImport.Value = lngNoOfRecs
                End If

                ' Pensionable pay is added to YTD gross only when the employee or the pay period
                ' differs from the previous row. For example, two adjacent rows for period 7 with
                ' pay 1500 add 1500 once, while both rows' EE amounts are added. Rows for the same
                ' period must therefore be adjacent.
                If strStaffName & strStaffNo = Replace(rsTY.Fields("strSurname").Value, ",", " ") & " " & modGeneric.GetInitialsFromName(Replace(rsTY.Fields("strForenames").Value, ",", " ")) & rsTY.Fields("strStaffNO").Value And lngCurrentSortPayWM = rsTY.Fields("lngPayWM").Value Then
                    'do nothing
                Else
                    dblMPEE1 = dblMPEE1 + rsTY.Fields("dblPensionablePay").Value
                    dblPensionGrossCurrentTotal = dblPensionGrossCurrentTotal + rsTY.Fields("dblPensionablePay").Value
                End If
                dblMPEE2 = dblMPEE2 + rsTY.Fields("dblMPEE").Value
                dblMPER2 = dblMPER2 + rsTY.Fields("dblMPER").Value
                dblEmpAVCValue = dblEmpAVCValue + rsTY.Fields("dblEmpAVCValue").Value

                ' Grand YTD totals across every employee, used in the TOTALS line.
                dblOverallMPEE = dblOverallMPEE + rsTY.Fields("dblMPEE").Value
                dblOverallMPER = dblOverallMPER + rsTY.Fields("dblMPER").Value
                dblOverallAvc = dblOverallAvc + rsTY.Fields("dblEmpAVCValue").Value

                ' Commas become spaces so that text values cannot split a CSV field.
                strStaffNo = Replace(rsTY.Fields("strStaffNo").Value, ",", " ")
                strStaffName = Replace(rsTY.Fields("strSurname").Value, ",", " ") & " " & modGeneric.GetInitialsFromName(Replace(rsTY.Fields("strForenames").Value, ",", " "))
                strShortCode = Replace(rsTY.Fields("strShortCode").Value, ",", " ")
                strSchemeRef = Replace(rsTY.Fields("strSchemeRef").Value, ",", " ")
                strNINumber = Replace(rsTY.Fields("strNINumber").Value, ",", " ")
                lngCurrentSortPayWM = rsTY.Fields("lngPayWM").Value
                rsTY.MoveNext()
                lngNoOfRecs = lngNoOfRecs + 1

                ' Lets the form repaint the progress bar while the loop runs.
                System.Windows.Forms.Application.DoEvents()
            Loop

            ' The loop writes a line only when the next employee starts, so the last employee is
            ' written here. This test matches the one used in the loop.
            If strEEPerAVCValue <> 0 Or strEEPercent <> 0 Or strERPercent <> 0 Or dblMPEE2 <> 0 Or dblMPER2 <> 0 Or dblEmpAVCValue <> 0 Then
                strExportData = strExportData & strStaffNo & "," & strStaffName & "," & strShortCode & "," & strNINumber & "," & strSchemeRef & "," & CStr(dblQualifyingEarnings) & "," & strEEPercent & "," & strERPercent & "," & strEEPerAVCValue & "," & CStr(dblEE1ContTotal) & "," & dblPenContTotal & "," & dblERGarnetTotal & "," & dblEmpAVCTotal & "," & CStr(dblPenContTotal + dblERGarnetTotal + dblEmpAVCTotal) & "," & dblMPEE1 & "," & dblMPEE2 & "," & dblMPER2 & "," & dblEmpAVCValue & "," & dblMPEE2 + dblMPER2 + dblEmpAVCValue & ControlChars.CrLf
            End If
        End If

        ' The bar is filled even when there were no rows.
        rprgEmployeeImport.Value = rprgEmployeeImport.Maximum

        ' Make a string holding all the data to export.
        strHeaders = strHeaders & "                                     " & gobjGlobalData.CurrentCompany.CompanyName & ControlChars.CrLf
        strHeaders = strHeaders & frmMDI.cboTaxYear.Text & "  Pension Year to Date for " & Format(Now, "dd/MM/yyyy") & ControlChars.CrLf
        ' Nine leading commas put the Last Pay Period label over column 10, and five more put the
        ' YTD label over column 15. These match the column row below.
        strHeaders = strHeaders & ",,,,,,,,,-----------------Last Pay Period---------------,,,,, ---------------YTD------------" & ControlChars.CrLf _
        & "Staff No.,Employee Name,Dept.,NI Number,Scheme,Qualifying Earnings,EE%," _
        & "ER%,AVC%,Pen Gross,EE,ER,AVC,Total,Pen Gross,EE,ER,AVC,Total" & ControlChars.CrLf
        strNamesAndHeaders = strHeaders

        'Add some totals
        If rsTY.RecordCount > 0 Then
            ' Eight commas put TOTALS in the ninth column (AVC%), so the figures line up under Pen
            ' Gross and the columns after it.
            strBroughtForward = ControlChars.CrLf & ",,,,,,,,TOTALS," & CStr(dblPensionGrossTotal) & "," & dblCurrentMPEE1 & "," & dblCurrentMPER2 & "," & dblAvcTotal & "," & dblCurrentMPEE1 + dblCurrentMPER2 + dblAvcTotal & "," & dblPensionGrossCurrentTotal & "," & dblOverallMPEE & "," & dblOverallMPER & "," & dblOverallAvc & "," & dblOverallMPEE + dblOverallMPER + dblOverallAvc
            strTotals = strNamesAndHeaders & strExportData & strBroughtForward
            ' The function's return value now follows the result of this write.
            blnSuccess = PrintVPRecord(strTotals, vstrFilePath)
            lblInfo.Text = lblInfo.Text & " Pension YTD Spreadsheet Created. " & ControlChars.CrLf
            DisplayInformationMessage("Pension YTD Spreadsheet Created.")
        Else
            DisplayInformationMessage("No records Created.")
        End If
        Cursor.Current = Cursors.Default

        Return blnSuccess

' Reached only through On Error, because Return comes before it. The error is raised again, and a
' source of NORSAVEL (in any case) is replaced with this method's name.
ErrHandler:
        Dim objError As ErrObject
        objError = Err

        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCSVEmployeeImport.CreatePenYTDSS"
        End If

        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

    ''' <summary>
    ''' Returns the first vlngLeft characters, with the length clamped to the range 0 to the
    ''' string's length. For example, "ABCDE" with 3 gives "ABC", with 10 gives "ABCDE", and with -2
    ''' gives "". Nothing gives "".
    ''' </summary>
    Public Function LeftString(ByVal vstrFull As String, ByVal vlngLeft As Long) As String

        Dim strLeft As String = ""

        Try

            If vstrFull Is Nothing = False Then
                If vlngLeft > vstrFull.Length Then vlngLeft = vstrFull.Length
                If vlngLeft < 0 Then vlngLeft = 0
                strLeft = vstrFull.Substring(0, vlngLeft)
            End If

        Catch ex As Exception

            MsgBox(Err.Description)

        Finally

            ' Assigned in Finally, so the caller still gets "" after an error that was caught and
            ' shown.
            LeftString = strLeft

        End Try

    End Function

End Class
