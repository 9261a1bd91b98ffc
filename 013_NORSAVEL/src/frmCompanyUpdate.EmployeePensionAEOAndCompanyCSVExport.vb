' Exports the current company's employee pensions, employee AEO records and company details as
' comma-separated text, with one method for each export. Each method fills a new ADODB recordset
' through its Build routine for the company held in gobjGlobalData, then walks it row by row and
' joins each row's values under a fixed header row. The employee exports turn flags into YES or
' NO, and the AEO export also turns blank dates into empty fields. The finished text goes to
' PrintVPRecord with the given file path, and its Boolean result is returned. Errors are raised
' again to the caller, with this form's method named as their source.
Partial Friend Class frmCompanyUpdate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one CSV line for each pension row of the current company to vstrFilePath. When the
    ''' recordset is empty nothing is written and True comes back; otherwise the result is what
    ''' PrintVPRecord reports.
    ''' </summary>
    Private Function EmployeePensionCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean
        On Error GoTo Err_Handler

        Dim rstEmployeePension As ADODB.Recordset
        Dim lngCount As Integer
        Dim strCSVString As String

        ' Preset to True, so an empty recordset, which skips the write below, still reports
        ' success.
        EmployeePensionCSVExport = True
        strCSVString = vbNullString
        ' The wait cursor stays until the normal exit below sets it back to Default.
        Cursor.Current = Cursors.WaitCursor

        rstEmployeePension = New ADODB.Recordset
        ' Rows come from the company held in gobjGlobalData, and BuildrstEmployeePension fills the
        ' new recordset before it is read.
        Call BuildrstEmployeePension(rstEmployeePension, gobjGlobalData.CurrentCompany.PKCompany)

        ' Thirteen column names, matched by position with the thirteen values built for each row
        ' below. The closing vbNewLine lets the first row follow the header directly.
        Dim strHeader As String = "StaffNo,lngFKPension Fund,strPensionSchemeType,strEmployeeSchemeRef,dblMPEE," & _
                                 "dblMPER,blnMainPension,blnEmployeePercentage,blnEmployerPercentage,dblEePercent," & _
                                 "dblErPercent,blnLimits,blnEmployerPaysEeNIRebate" & vbNewLine
        Dim strRecord As String
        Dim str1 As String, str2 As String, str3 As String, str4 As String, str5 As String
        ' With no rows, both the loop and the write below are skipped.
        If rstEmployeePension.RecordCount > 0 Then
            Do Until rstEmployeePension.EOF

                ' Each flag becomes YES when its value is True and NO otherwise; for example,
                ' blnMainPension True gives YES in the seventh column.
                If rstEmployeePension.Fields("blnMainPension").Value = True Then
                    str2 = "YES"
                Else
                    str2 = "NO"
                End If
                If rstEmployeePension.Fields("blnEmployeePercentage").Value = True Then
                    str3 = "YES"
                Else
                    str3 = "NO"
                End If

                If rstEmployeePension.Fields("blnEmployerPercentage").Value = True Then
                    str4 = "YES"
                Else
                    str4 = "NO"
                End If

                If rstEmployeePension.Fields("blnLimits").Value = True Then
                    str5 = "YES"
                Else
                    str5 = "NO"
                End If

                ' str1 holds this flag and is written last, after str5 for blnLimits, so the
                ' variable numbers do not follow column order.
                If rstEmployeePension.Fields("blnEmployerPaysEeNIRebate").Value = True Then
                    str1 = "YES"
                Else
                    str1 = "NO"
                End If

                ' The break goes before every row but the first, so the text ends with no trailing
                ' line break; two rows give header, row one, break, row two.
                If lngCount > 0 Then  'Not first line so put a carriage return on before next line
                    strCSVString = strCSVString & vbNewLine
                End If

                ' Values are joined as they stand, with no quoting; strDescription fills the
                ' strPensionSchemeType column and lngFKPensionFund the second column.
                strCSVString = strCSVString & _
                                rstEmployeePension("strStaffNo").Value & "," & _
                                rstEmployeePension("lngFKPensionFund").Value & "," & _
                                rstEmployeePension("strDescription").Value & "," & _
                                rstEmployeePension("strEmployeeSchemeRef").Value & "," & _
                                rstEmployeePension("dblMPEE").Value & "," & _
                                rstEmployeePension("dblMPER").Value & "," & _
                                str2 & "," & _
                                str3 & "," & _
                                str4 & "," & _
                                rstEmployeePension("dblEePercent").Value & "," & _
                                rstEmployeePension("dblErPercent").Value & "," & _
                                str5 & "," & _
                                str1

                rstEmployeePension.MoveNext()
                ' The counter only decides whether a line break comes before the next row.
                lngCount = lngCount + 1
            Loop
        End If

        ' This second RecordCount check guards the write in the same way as the loop.
        If rstEmployeePension.RecordCount > 0 Then
            strRecord = strHeader & strCSVString

            ' The function result now becomes PrintVPRecord's result, replacing the preset True.
            EmployeePensionCSVExport = PrintVPRecord(strRecord, vstrFilePath)
        End If

        Cursor.Current = Cursors.Default
Exit Function

Err_Handler:
        With Err()
            ' The source is replaced only while it still reads NORSAVEL, so the error names this
            ' method. An error already tagged by a deeper routine keeps its own source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompanyUpdate.EmployeePensionCSVExport"
            End If
            ' Raising again passes the error to the caller, so a failure shows up as an error
            ' rather than as a False result.
            .Raise(Err.Number, .Source, Err.Description)
        End With
End Function


    ''' <summary>
    ''' Writes one CSV line for each AEO row of the current company to vstrFilePath, with blank
    ''' dates written as empty fields and the AEO type taken from the description. As in the pension
    ''' export, an empty recordset writes nothing and returns True.
    ''' </summary>
    Private Function EmployeeAEOCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean
        On Error GoTo Err_Handler

        Dim rstEmployeeAEO As ADODB.Recordset
        Dim lngCount As Integer
        Dim strCSVString As String

        EmployeeAEOCSVExport = True
        strCSVString = vbNullString
        Cursor.Current = Cursors.WaitCursor

        rstEmployeeAEO = New ADODB.Recordset
        ' Rows come from the company held in gobjGlobalData, and BuildrstEmployeeAEO fills the
        ' recordset before the loop reads it.
        Call BuildrstEmployeeAEO(rstEmployeeAEO, gobjGlobalData.CurrentCompany.PKCompany)

        ' Sixteen column names that match the sixteen values of each row; str1 to str7 are placed
        ' by column, not by their number.
        Dim strHeader As String = "StaffNo,AEOType,LoanAmount,BFLoanAmount,LoanDeduction,BFLoanDeduction,RBStartDate," & _
                                    "AEOReferenceNumber,AEODateOfIssue,AEODateReceived,FinishDate,AEOIssuingBodyReference," & _
                                    "AEOApplyAdminCharge,ProtectedEarnings,PaymentsFinished,CAOEARequired" & vbNewLine
        Dim strRecord As String
        Dim str1 As String, str2 As String, str3 As String, str4 As String, str5 As String, str6 As String, str7 As String
        Dim nextInput As String
        Dim field As ADODB.Field
        Dim strTemp_Name As String
        If rstEmployeeAEO.RecordCount > 0 Then
            Do Until rstEmployeeAEO.EOF

                ' A date equal to DateNotDefined() becomes an empty field; any other value is
                ' turned into text by the implicit string conversion.
                If rstEmployeeAEO.Fields("dtmRBStartDate").Value = DateNotDefined() Then
                    str2 = ""
                Else
                    str2 = rstEmployeeAEO.Fields("dtmRBStartDate").Value
                End If
                If rstEmployeeAEO.Fields("dtmAEODateOfIssue").Value = DateNotDefined() Then
                    str3 = ""
                Else
                    str3 = rstEmployeeAEO.Fields("dtmAEODateOfIssue").Value
                End If
                If rstEmployeeAEO.Fields("dtmAEODateReceived").Value = DateNotDefined() Then
                    str4 = ""
                Else
                    str4 = rstEmployeeAEO.Fields("dtmAEODateReceived").Value
                End If
                ' FinishDate also treats the literal 30/12/1899 and a bare 00:00:00 as blank,
                ' which the other three date checks do not do.
                If rstEmployeeAEO.Fields("dtmFinishDate").Value = DateNotDefined Or _
                            rstEmployeeAEO.Fields("dtmFinishDate").Value = "30/12/1899" Or _
                            rstEmployeeAEO.Fields("dtmFinishDate").Value = "00:00:00" Then
                    str1 = ""
                Else
                    str1 = rstEmployeeAEO.Fields("dtmFinishDate").Value
                End If
                ' YES only when the flag is True, and NO otherwise; the same holds for the two
                ' flags below.
                If rstEmployeeAEO.Fields("blnAEOApplyAdminCharge").Value = True Then
                    str5 = "YES"
                Else
                    str5 = "NO"
                End If
                If rstEmployeeAEO.Fields("blnPaymentsFinished").Value = True Then
                    str6 = "YES"
                Else
                    str6 = "NO"
                End If
                If rstEmployeeAEO.Fields("blnCAOEARequired").Value = True Then
                    str7 = "YES"
                Else
                    str7 = "NO"
                End If

                ' GetNextStr's result becomes the AEOType column, and nextInput, as it stands
                ' after the call, is written back into strDescription on the current recordset
                ' row.
                field = rstEmployeeAEO.Fields("strDescription")
                nextInput = field.Value
                strTemp_Name = GetNextStr(nextInput, " ")
                field.Value = nextInput
                Dim aeoType As String = strTemp_Name


                ' A line break goes before every row but the first, matching the pension export.
                If lngCount <> 0 Then
                    strCSVString = strCSVString & vbNewLine
                End If

                ' Values are joined unquoted; strAEOIssuingBody fills the AEOIssuingBodyReference
                ' column, and the four dates come from str2, str3, str4 and str1 in that order.
                strCSVString = strCSVString & _
                                rstEmployeeAEO.Fields("strStaffNo").Value & "," & _
                                aeoType & "," & _
                                rstEmployeeAEO.Fields("dblLoanAmount").Value & "," & _
                                rstEmployeeAEO.Fields("dblBFLoanAmount").Value & "," & _
                                rstEmployeeAEO.Fields("dblLoanDeduction").Value & "," & _
                                rstEmployeeAEO.Fields("dblBFLoanDeduction").Value & "," & _
                                str2 & "," & _
                                rstEmployeeAEO.Fields("strAEOReferenceNumber").Value & "," & _
                                str3 & "," & _
                                str4 & "," & _
                                str1 & "," & _
                                rstEmployeeAEO.Fields("strAEOIssuingBody").Value & "," & _
                                str5 & "," & _
                                rstEmployeeAEO.Fields("dblProtectedEarnings").Value & "," & _
                                str6 & "," & _
                                str7

                rstEmployeeAEO.MoveNext()
                lngCount = lngCount + 1
            Loop

            ' This sits inside the RecordCount block, so an empty recordset writes no file, unlike
            ' the company export.
            strRecord = strHeader & strCSVString

            ' The function result becomes PrintVPRecord's result, replacing the preset True.
            EmployeeAEOCSVExport = PrintVPRecord(strRecord, vstrFilePath)
        End If

        Cursor.Current = Cursors.Default
Exit Function

Err_Handler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompanyUpdate.EmployeeAEOCSVExport"
            End If
            ' The error goes on to the caller, so the Boolean result only ever reports the write.
            .Raise(Err.Number, .Source, Err.Description)
        End With
End Function

    ''' <summary>
    ''' Writes the company details to vstrFilePath, header first. Unlike the employee exports, the
    ''' write happens even with no rows, which gives a file holding only the header, and the result
    ''' is always PrintVPRecord's.
    ''' </summary>
    Private Function CompanyCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean
        On Error GoTo Err_Handler

        Dim rstCompany As ADODB.Recordset
        Dim lngCount As Integer
        Dim strCSVString As String

        CompanyCSVExport = True
        strCSVString = vbNullString
        Cursor.Current = Cursors.WaitCursor

        rstCompany = New ADODB.Recordset
        Call BuildrstCompany(rstCompany, gobjGlobalData.CurrentCompany.PKCompany)

        ' Twenty-seven fixed column names; the five user defined labels are added next, each
        ' followed by a comma.
        Dim strHeader As String = "CompanyName,Address1,Address2,Address3,Address4,Postcode,Country,PhoneNumber," & _
                                    "TaxDistrict,TaxRef,TaxDistName,lngNICMethod,lngCalculationType,BankName,BankSortCode," & _
                                    "BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,PayFrequency," & _
                                    "ClientNumber,Section,EmailAddress,AccountOfficeRef,AccountOffice,EmailPassword,"

        'Add user defined labels
        strHeader = strHeader & "UserDefinedLabel1," & _
                                           "UserDefinedLabel2," & _
                                           "UserDefinedLabel3," & _
                                           "UserDefinedLabel4," & _
                                           "UserDefinedLabel5,"

        ' Removes the comma after UserDefinedLabel5, so the header holds 32 names and ends at that
        ' label.
        If RightString(strHeader, 1) = "," Then
            strHeader = LeftString(strHeader, Len(strHeader) - 1)
        End If

        ' This break separates the header from the first data row.
        strHeader = strHeader & vbNewLine

        Dim strRecord As String
        Dim strCompanyName As String, strAddress1 As String, strAddress2 As String, strAddress3 As String, strAddress4 As String
        Dim strPostcode As String, strCountry As String
        If rstCompany.RecordCount > 0 Then
            Do Until rstCompany.EOF

                'Replace commas in address fields with spaces.

                If InStr(rstCompany.Fields("strCompanyName").Value, ",") > 0 Then
                    strCompanyName = Replace(rstCompany.Fields("strCompanyName").Value, ",", " ")
                Else
                    strCompanyName = rstCompany.Fields("strCompanyName").Value
                End If

                If InStr(rstCompany.Fields("strAddress1").Value, ",") > 0 Then
                    strAddress1 = Replace(rstCompany.Fields("strAddress1").Value, ",", " ")
                Else
                    strAddress1 = rstCompany.Fields("strAddress1").Value
                End If
                If InStr(rstCompany.Fields("strAddress2").Value, ",") > 0 Then
                    strAddress2 = Replace(rstCompany.Fields("strAddress2").Value, ",", " ")
                Else
                    strAddress2 = rstCompany.Fields("strAddress2").Value
                End If
                If InStr(rstCompany.Fields("strAddress3").Value, ",") > 0 Then
                    strAddress3 = Replace(rstCompany.Fields("strAddress3").Value, ",", " ")
                Else
                    strAddress3 = rstCompany.Fields("strAddress3").Value
                End If
                If InStr(rstCompany.Fields("strAddress4").Value, ",") > 0 Then
                    strAddress4 = Replace(rstCompany.Fields("strAddress4").Value, ",", " ")
                Else
                    strAddress4 = rstCompany.Fields("strAddress4").Value
                End If
                If InStr(rstCompany.Fields("strPostcode").Value, ",") > 0 Then
                    strPostcode = Replace(rstCompany.Fields("strPostcode").Value, ",", " ")
                Else
                    strPostcode = rstCompany.Fields("strPostcode").Value
                End If
                If InStr(rstCompany.Fields("strCountry").Value, ",") > 0 Then
                    strCountry = Replace(rstCompany.Fields("strCountry").Value, ",", " ")
                Else
                    strCountry = rstCompany.Fields("strCountry").Value
                End If

                ' A line break goes before every row but the first, so the text ends with no
                ' trailing break.
                If lngCount > 0 Then  'Not first line so put a carriage return on before next line
                    strCSVString = strCSVString & vbNewLine
                End If

                ' Twenty-seven values in header order; strDescription fills the TaxDistName
                ' column, and the closing comma leads into the label values.
                strCSVString = strCSVString & _
                                strCompanyName & "," & _
                                strAddress1 & "," & _
                                strAddress2 & "," & _
                                strAddress3 & "," & _
                                strAddress4 & "," & _
                                strPostcode & "," & _
                                strCountry & "," & _
                                rstCompany.Fields("strPhoneNumber").Value & "," & _
                                rstCompany.Fields("strTaxDistrict").Value & "," & _
                                rstCompany.Fields("strTaxRef").Value & "," & _
                                rstCompany.Fields("strDescription").Value & "," & _
                                rstCompany.Fields("lngNICMethod").Value & "," & _
                                rstCompany.Fields("lngCalculationType").Value & "," & _
                                rstCompany.Fields("strBankName").Value & "," & _
                                rstCompany.Fields("strBankSortCode").Value & "," & _
                                rstCompany.Fields("strBankBranch").Value & "," & _
                                rstCompany.Fields("strBankAccountNo").Value & "," & _
                                rstCompany.Fields("strBankAccountName").Value & "," & _
                                rstCompany.Fields("strBSocRollNo").Value & "," & _
                                rstCompany.Fields("strBOBSAutopayNo").Value & "," & _
                                rstCompany.Fields("strPayFrequency").Value & "," & _
                                rstCompany.Fields("strClientNumber").Value & "," & _
                                rstCompany.Fields("strSection").Value & "," & _
                                rstCompany.Fields("strEmailAddress").Value & "," & _
                                rstCompany.Fields("strAccountOfficeRef").Value & "," & _
                                rstCompany.Fields("strAccountOffice").Value & "," & _
                                rstCompany.Fields("strEmailPassword").Value & ","

                'Add user defined labels
                strCSVString = strCSVString & _
                                rstCompany.Fields("strUserDefinedLabel1").Value & "," & _
                                rstCompany.Fields("strUserDefinedLabel2").Value & "," & _
                                rstCompany.Fields("strUserDefinedLabel3").Value & "," & _
                                rstCompany.Fields("strUserDefinedLabel4").Value & "," & _
                                rstCompany.Fields("strUserDefinedLabel5").Value & ","

                ' Strips only the last character of the whole text, which is the comma after label
                ' five of the row just added. When label five is empty the row ends with two
                ' commas, and one stays as the separator before that empty field, which keeps 32
                ' fields.
                If RightString(strCSVString, 1) = "," Then
                    strCSVString = LeftString(strCSVString, Len(strCSVString) - 1)
                End If

                rstCompany.MoveNext()
                lngCount = lngCount + 1
            Loop
        End If

        ' This sits outside any RecordCount check, so zero rows still give the header line alone,
        ' ending in its line break.
        strRecord = strHeader & strCSVString

        ' The result is PrintVPRecord's, which replaces the preset True on every normal path.
        CompanyCSVExport = PrintVPRecord(strRecord, vstrFilePath)

        Cursor.Current = Cursors.Default
Exit Function

Err_Handler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompanyUpdate.CompanyCSVExport"
            End If
            ' Raising again hands the tagged error to the caller instead of returning False.
            .Raise(Err.Number, .Source, Err.Description)
        End With
End Function

End Class
