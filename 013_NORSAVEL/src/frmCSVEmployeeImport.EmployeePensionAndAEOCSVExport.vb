' Exports two CSV files for the current company, one of employee pension settings and one of
' employee AEO records, each read from an ADO recordset. Both functions follow the same path: fill
' the recordset through a Buildrst… helper, build a header line, turn each row into one
' comma-separated line with flags written as YES/NO, then pass header plus rows to PrintVPRecord.
' Rows are only written when the recordset has records. Each function closes its recordset and
' re-raises any error to the caller.
Imports ADODB
Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

#Region "Pension CSV Export Functions"

    ''' <summary>
    ''' Returns the result of PrintVPRecord when rows exist, otherwise True with no file written.
    ''' The recordset is filled for gobjGlobalData.CurrentCompany.PKCompany rather than from
    ''' vlngPKCompany.
    ''' </summary>
    Private Function EmployeePensionCSVExport(vlngPKCompany As Integer, vstrFilePath As String) As Boolean

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim rst As Recordset
        Dim strvalues As String
        Dim lngCount As Integer
        Dim strLine As String
        Dim strMainPension As String
        Dim strEEPercentage As String
        Dim strERPercentage As String
        Dim strEeAVCboolean As String
        Dim strLimits As String
        Dim strEmployerPaysNIRebate As String
        Dim strDBTransitionalPeriod As String
        Dim strErNICReinvestment As String
        Dim strPensionEndDate As String
        Dim strAE As String
        Dim strDescription As String
        Dim strStaffNo As String
        Dim strEmployeeSchemeRef As String

        blnOK = True

        Cursor.Current = Cursors.WaitCursor

        rst = New Recordset

        ' The recordset must be opened here before RecordCount, EOF or Fields are read below.
        BuildrstEmployeePension(rst, gobjGlobalData.CurrentCompany.PKCompany)

        ' The header ends in vbCrLf so that strLine, which has no leading line break, can be
        ' appended straight after it.
        strvalues = "StaffNo," &
                    "lngFKPension Fund," &
                    "strPensionSchemeType," &
                    "strEmployeeSchemeRef," &
                    "dblMPEE," &
                    "dblMPER," &
                    "blnMainPension," &
                    "blnEmployeePercentage," &
                    "blnEmployerPercentage," &
                    "dblEePercent," &
                    "dblErPercent," &
                    "blnLimits," &
                    "blnEmployerPaysEeNIRebate," &
                    "blnEmployeeAEAVCPercentage," &
                    "dblEmployeeAEAVCValue," &
                    "dblEmployeePerAVCValue," &
                    "dtmPensionEndDate," &
                    "blnSalaryExchange," &
                    "dblErNICReinvestment," &
                    "blnDBTransitionalPeriod," &
                    "blnAEPension," &
                    "AEGroup," &
                    "PaymentSource" &
                    vbCrLf

        If rst.RecordCount > 0 Then
            While Not rst.EOF

                ' Commas in these free-text fields become spaces so they cannot split a value
                ' across columns. The numeric fields, strAEGroup and strPaymentSource are written
                ' as read.
                strStaffNo = Replace(rst.Fields("strStaffNo").Value, ",", " ")
                strDescription = Replace(rst.Fields("strDescription").Value, ",", " ")
                strEmployeeSchemeRef = Replace(rst.Fields("strEmployeeSchemeRef").Value, ",", " ")

                ' Each boolean field becomes the text YES when True and NO otherwise, so a False
                ' or any non-True value exports as NO.
                If rst.Fields("blnMainPension").Value = True Then
                    strMainPension = "YES"
                Else
                    strMainPension = "NO"
                End If

                If rst.Fields("blnEmployeePercentage").Value = True Then
                    strEEPercentage = "YES"
                Else
                    strEEPercentage = "NO"
                End If

                If rst.Fields("blnEmployerPercentage").Value = True Then
                    strERPercentage = "YES"
                Else
                    strERPercentage = "NO"
                End If

                If rst.Fields("blnLimits").Value = True Then
                    strLimits = "YES"
                Else
                    strLimits = "NO"
                End If

                If rst.Fields("blnEmployerPaysEeNIRebate").Value = True Then
                    strEmployerPaysNIRebate = "YES"
                Else
                    strEmployerPaysNIRebate = "NO"
                End If

                If rst.Fields("blnEeAVCPercentage").Value = True Then
                    strEeAVCboolean = "YES"
                Else
                    strEeAVCboolean = "NO"
                End If

                ' This YES/NO column is taken from blnSalaryExchange. The numeric
                ' dblErNICReinvestment value is written separately after it.
                If rst.Fields("blnSalaryExchange").Value = True Then
                    strErNICReinvestment = "YES"
                Else
                    strErNICReinvestment = "NO"
                End If

                If rst.Fields("blnDBTransitionalPeriod").Value = True Then
                    strDBTransitionalPeriod = "YES"
                Else
                    strDBTransitionalPeriod = "NO"
                End If

                ' Any end date earlier than 1 Jan 1901 is written as "01/01/1800". Later dates are
                ' formatted explicitly as dd/MM/yyyy, so the output does not depend on the
                ' machine's date settings.
                If rst.Fields("dtmPensionEndDate").Value < #1/1/1901# Then
                    strPensionEndDate = FormatString(#1/1/1800#, "dd/MM/yyyy") 'So that it can be filtered in excel.
                Else
                    Dim workingDate As Date = rst.Fields("dtmPensionEndDate").Value
                    strPensionEndDate = workingDate.ToString("dd/MM/yyyy")
                End If

                If rst.Fields("blnAEPension").Value = True Then
                    strAE = "YES"
                Else
                    strAE = "NO"
                End If

                ' A line break goes in front of every row after the first, so the last row has no
                ' trailing break. With two rows the text becomes header, CRLF, row1, CRLF, row2.
                If lngCount > 0 Then
                    strLine = strLine & vbCrLf
                End If
                ' Column order must match the header built above. Changing one without the other
                ' would shift every value into the wrong column.
                strLine = strLine & strStaffNo & "," &
                                    rst.Fields("lngFKPensionFund").Value & "," &
                                    strDescription & "," &
                                    strEmployeeSchemeRef & "," &
                                    rst.Fields("dblMPEE").Value & "," &
                                    rst.Fields("dblMPER").Value & "," &
                                    strMainPension & "," &
                                    strEEPercentage & "," &
                                    strERPercentage & "," &
                                    rst.Fields("dblEePercent").Value & "," &
                                    rst.Fields("dblErPercent").Value & "," &
                                    strLimits & "," &
                                    strEmployerPaysNIRebate & "," &
                                    strEeAVCboolean & "," &
                                    rst.Fields("dblEmpAVCValue").Value & "," &
                                    rst.Fields("dblEEPerAVCValue").Value & "," &
                                    strPensionEndDate & "," &
                                    strErNICReinvestment & "," &
                                    rst.Fields("dblErNICReinvestment").Value & "," &
                                    strDBTransitionalPeriod & "," &
                                    strAE & "," &
                                    rst.Fields("strAEGroup").Value & "," &
                                    rst.Fields("strPaymentSource").Value

                rst.MoveNext()
                lngCount = lngCount + 1
            End While
        End If

        ' The header alone is never written. When there are no rows the function returns True
        ' without calling PrintVPRecord.
        If rst.RecordCount > 0 Then

            Dim strTextToPrint As String
            'First create the header record to be sent to the csv file
            strTextToPrint = strvalues & strLine

            ' lngCount counts rows appended in the loop, so it equals the number of lines written
            ' after the header.
            lblInfo.Text = lngCount & " Employees Pensions Created." & vbCrLf

            blnOK = PrintVPRecord(strTextToPrint, vstrFilePath)

        End If

        ' On the normal path the recordset is closed here, and Return exits before the PROC_ERR
        ' block is reached.
        rst.Close()

        Cursor.Current = Cursors.Default

        Return blnOK

PROC_ERR:
        ' The handler captures Err before closing the recordset, because the Close call could
        ' otherwise alter the error details.
        Dim objError As ErrObject

        'capture the error information
        objError = Err

        ' The state check avoids closing a recordset that was never opened or is already closed.
        If Not rst Is Nothing AndAlso rst.State <> ObjectStateEnum.adStateClosed Then rst.Close()

        With objError
            'pass source if first time through
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCSVEmployeeImport.EmployeePensionCSVExport"
            ' Raise passes the error on with its original number and description, so on failure
            ' the caller gets an error rather than a False result.
            .Raise(Err.Number, .Source, Err.Description, vbNullString, vbNullString)
        End With
        objError = Nothing
    End Function

#End Region

#Region "Employee AEO CSV Exports"

    ''' <summary>
    ''' Works like the pension export but writes AEO rows. It does not update lblInfo, and its dates
    ''' use the default Date-to-String conversion instead of a fixed format.
    ''' </summary>
    Private Function EmployeeAEOCSVExport(vlngPKCompany As Integer, vstrFilePath As String) As Boolean

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim rst As Recordset
        Dim strvalues As String
        Dim lngCount As Integer
        Dim strLine As String
        Dim strApplyAdminCharge As String
        Dim strPaymentsFinished As String
        Dim strCAOEARequired As String
        Dim strRBStartDate As String
        Dim strAEODateOfIssue As String
        Dim strAEODateReceived As String
        Dim strpFinishDate As String
        Dim strEmployerBody As String
        Dim strDescription As String
        Dim strStaffNo As String
        Dim strOrderNumber As String

        blnOK = True

        Cursor.Current = Cursors.WaitCursor

        rst = New Recordset

        ' Like the pension export, this uses the current company's key, not vlngPKCompany.
        BuildrstEmployeeAEO(rst, gobjGlobalData.CurrentCompany.PKCompany)

        ' This header has 16 columns. Each row built below must supply exactly that many values in
        ' the same order.
        strvalues = "StaffNo," &
                    "AEOType," &
                    "LoanAmount," &
                    "BFLoanAmount," &
                    "LoanDeduction," &
                    "BFLoanDeduction," &
                    "RBStartDate," &
                    "AEOReferenceNumber," &
                    "AEODateOfIssue," &
                    "AEODateReceived," &
                    "FinishDate," &
                    "AEOIssuingBodyReference," &
                    "AEOApplyAdminCharge," &
                    "ProtectedEarnings," &
                    "PaymentsFinished," &
                    "CAOEARequired" &
                    vbCrLf

        If rst.RecordCount > 0 Then
            While Not rst.EOF

                ' Only these three text fields have commas replaced with spaces.
                strStaffNo = Replace(rst.Fields("strStaffNo").Value, ",", " ")
                strOrderNumber = Replace(rst.Fields("strAEOReferenceNumber").Value, ",", " ")
                strEmployerBody = Replace(rst.Fields("strAEOIssuingBody").Value, ",", " ")

                ' A date equal to DateNotDefined() is exported as an empty cell. Any other date is
                ' converted implicitly, so its text follows the current culture's date format.
                If rst.Fields("dtmRBStartDate").Value = DateNotDefined() Then
                    strRBStartDate = ""
                Else
                    strRBStartDate = rst.Fields("dtmRBStartDate").Value
                End If

                If rst.Fields("dtmAEODateOfIssue").Value = DateNotDefined() Then
                    strAEODateOfIssue = ""
                Else
                    strAEODateOfIssue = rst.Fields("dtmAEODateOfIssue").Value
                End If

                If rst.Fields("dtmAEODateReceived").Value = DateNotDefined() Then
                    strAEODateReceived = ""
                Else
                    strAEODateReceived = rst.Fields("dtmAEODateReceived").Value
                End If

                ' Besides DateNotDefined(), a finish date that matches "30/12/1899" or "00:00:00"
                ' is also exported blank. This catches zero-valued dates that were stored in place
                ' of an undefined marker.
                If rst.Fields("dtmFinishDate").Value = DateNotDefined() Or rst.Fields("dtmFinishDate").Value = "30/12/1899" Or rst.Fields("dtmFinishDate").Value = "00:00:00" Then
                    strpFinishDate = ""
                Else
                    strpFinishDate = rst.Fields("dtmFinishDate").Value
                End If

                If rst.Fields("blnAEOApplyAdminCharge").Value = True Then
                    strApplyAdminCharge = "YES"
                Else
                    strApplyAdminCharge = "NO"
                End If

                If rst.Fields("blnPaymentsFinished").Value = True Then
                    strPaymentsFinished = "YES"
                Else
                    strPaymentsFinished = "NO"
                End If

                If rst.Fields("blnCAOEARequired").Value = True Then
                    strCAOEARequired = "YES"
                Else
                    strCAOEARequired = "NO"
                End If

                ' The AEOType column holds only what GetNextStr returns for the description with a
                ' space delimiter, not the full description text.
                strDescription = rst.Fields("strDescription").Value
                strDescription = GetNextStr(strDescription, " ")

                ' The same rule as the pension rows applies: a break is added before every row
                ' except the first, so the file ends without a trailing line break.
                If lngCount <> 0 Then
                    strLine = strLine & vbCrLf
                End If
                strLine = strLine &
                                strStaffNo & "," &
                                strDescription & "," &
                                rst.Fields("dblLoanAmount").Value & "," &
                                rst.Fields("dblBFLoanAmount").Value & "," &
                                rst.Fields("dblLoanDeduction").Value & "," &
                                rst.Fields("dblBFLoanDeduction").Value & "," &
                                strRBStartDate & "," &
                                strOrderNumber & "," &
                                strAEODateOfIssue & "," &
                                strAEODateReceived & "," &
                                strpFinishDate & "," &
                                strEmployerBody & "," &
                                strApplyAdminCharge & "," &
                                rst.Fields("dblProtectedEarnings").Value & "," &
                                strPaymentsFinished & "," &
                                strCAOEARequired
                rst.MoveNext()
                lngCount = lngCount + 1
            End While
            ' The write sits inside the RecordCount check, so an empty recordset leaves blnOK True
            ' and writes nothing.
            Dim strTextToPrint As String
            strTextToPrint = strvalues & strLine

            blnOK = PrintVPRecord(strTextToPrint, vstrFilePath)

        End If

        rst.Close()

        Cursor.Current = Cursors.Default

        Return blnOK

PROC_ERR:
        Dim objError As ErrObject

        'capture the error information
        objError = Err

        ' The recordset is closed here only if it was opened, and this happens before the error is
        ' passed on.
        If Not rst Is Nothing AndAlso rst.State <> ObjectStateEnum.adStateClosed Then rst.Close()

        With objError
            'pass source if first time through
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCSVEmployeeImport.EmployeeAEOCSVExport"
            ' The source is replaced with this procedure's qualified name only when it is the bare
            ' project name, so a source already set by a deeper call is kept.
            .Raise(Err.Number, .Source, Err.Description, vbNullString, vbNullString)
        End With
        objError = Nothing
    End Function

#End Region

End Class
