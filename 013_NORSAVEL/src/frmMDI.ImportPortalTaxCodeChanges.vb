' Imports a comma-separated file of tax code changes, applying each record to a matching employee
' and logging any record it cannot apply. The file has header rows and can repeat a header after
' any blank line. Each record holds up to 16 columns, and one record can span several physical
' lines. For each record the PAYE reference is matched to one or more open companies, and the
' employee is found by payroll number and then by NI number. Problems become anomaly rows; good
' P9, P6 and P6B records update the employee and previous employment, with audit rows. A progress
' form runs throughout, and a summary and a report follow when any record was invalid.
Imports System.Windows.Forms
Imports VELRERIX
Imports System.IO
Imports Microsoft.VisualBasic
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modOffice
Imports BackupAndRestore1718
Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the file at vstrFilePath one record at a time until the stream is exhausted, with
    ''' lngEmployees used only to size the progress bar. For each record it finds the company from
    ''' the PAYE reference, then the employee, then either writes anomaly rows or saves the new tax
    ''' code and P45 figures. On any runtime error the reader and progress form are closed and the
    ''' error is raised again to the caller.
    ''' </summary>
    Private Function ImportPortalTaxCodeChanges(ByVal vstrFilePath As String, ByVal lngEmployees As Long) As Boolean

        Dim FileStreamReader As StreamReader
        Dim strData As String
        Dim blnFirstLine As Boolean
        Dim strErrorList As String
        Dim strFullName As String
        Dim strSurname As String
        Dim strForenames As String
        Dim strNINo As String
        Dim strIRPRNumber As String
        Dim strFormType As String
        Dim strEmployer As String
        Dim blnValid As Boolean
        Dim blnCompanyExists As Boolean
        Dim blnEmployeeFound As Boolean
        Dim strCurAccount As String
        Dim frmProgress As frmProgress
        Dim strCompany As String
        Dim blnOK As Boolean
        Dim lngCurrentEmployee As Long
        Dim lngInvalidEmployeeCount As Long
        Dim lngEmployeesUpdated As Long
        Dim datDateofBirth As Date
        Dim strClientNumber As String
        Dim objReportValues As clsReportValues
        Dim blnTaxCodeError As Boolean
        Dim strTaxBasisErrors As String
        Dim strTaxCodePayError As String
        Dim strTaxCodeError As String
        Dim strTaxDistricts As String
        Dim objWorkTaxDistrict As clsTaxDistrict
        Dim objTaxDistricts As clsTaxDistricts
        ' objTaxDistrict is a collection reused for every single-district lookup, and only Item(1)
        ' is read after each select.
        Dim objTaxDistrict As clsTaxDistricts
        ' strEmployeeFullName holds the value of whichever column is being parsed, not only a
        ' name, and each Case below copies it into its own variable.
        Dim strEmployeeFullName As String = ""
        Dim strTaxBasis As String = ""
        Dim datTaxCodeEffectiveDate As Date
        Dim datPreviousTaxCodeEffectiveDate As Date
        Dim strTaxDistrictRef As String
        Dim lngTaxDistrictID As Long
        Dim objPreviousEmployments As clsPreviousEmployments
        Dim objPreviousEmployment As clsPreviousEmployment
        Dim strTaxRef As String
        Dim strTaxCodePrefix As String
        Dim strNewPortalTaxCode As String
        Dim strWorkerTaxCode As String
        Dim strAuditPreviousEmploymentText As String
        Dim blnNewPreviousEmployment As Boolean
        Dim blnReleasedAudit As Boolean
        Dim blnLeaver As Boolean
        Dim strLeaverInfo As String
        Dim curP45GP As Double
        Dim curP45Tax As Double
        Dim lngCurrentColumn As Integer
        Dim lngEmployee As Long
        Dim lngCompanyID As Long
        Dim lngpos As Integer
        Dim objSelectedCompanys As clsCompanys
        Dim objCompanys As clsCompanys
        Dim objEmployees As clsEmployees
        Dim objEmployeesForCompanys As clsEmployeesForCompanys
        Dim objPayrollStatuss As clsLUPayrollStatuss
        ' objMatchingCompany outlives each record, so the company matched for one row is tried
        ' first for the next. When consecutive rows share a PAYE reference, this skips the
        ' fallback lookup. It starts as an empty clsCompany, not Nothing.
        Dim objMatchingCompany As clsCompany
        Dim objCurrentCompany As clsCompany
        Dim objEmployee As clsEmployee
        ' Set when the end of a record had to read the following line; the outer loop then parses
        ' strData as it stands instead of reading again.
        Dim blnReadAhead As Boolean

        strCompany = ""
        strTaxDistrictRef = ""
        strSurname = ""
        strNINo = ""
        strIRPRNumber = ""
        strFormType = ""
        strNewPortalTaxCode = ""
        strErrorList = ""
        objEmployeesForCompanys = New clsEmployeesForCompanys
        objEmployee = New clsEmployee
        objSelectedCompanys = New clsCompanys
        objMatchingCompany = New clsCompany
        objCurrentCompany = New clsCompany
        strLeaverInfo = ""
        strFullName = ""
        strClientNumber = ""
        blnNewPreviousEmployment = False
        strTaxBasisErrors = ""
        strTaxCodeError = ""
        strTaxCodePayError = ""
        objTaxDistricts = New clsTaxDistricts
        objPreviousEmployment = New clsPreviousEmployment
        objPreviousEmployments = New clsPreviousEmployments
        objTaxDistrict = New clsTaxDistricts
        strTaxRef = ""
        strCurAccount = ""
        strTaxDistricts = ""
        strTaxCodePrefix = ""
        strForenames = ""
        ' The handler is armed after the setup above, so any runtime error from here on, including
        ' failure to open the file, goes to ErrHandler.
        On Error GoTo ErrHandler

        ' This function imports a comma delimited text file.
        FileStreamReader = File.OpenText(vstrFilePath)
        ' Makes the first pass through the loop check the header line before any data is parsed.
        blnFirstLine = True

        objCompanys = New clsCompanys
        ' Every company is loaded once up front; in the column 4 handling this list supplies other
        ' companies that share the matched PAYE reference.
        blnOK = gobjVELRERIX.TorteTecSelectEntities("Company", clsQTACBL.TorteTecFieldSelectionEnum.Most, objCompanys, Nothing, clsQTACBL.TorteTecSortOrderEnum.None)


        ' Instantiate the progress bar
        frmProgress = New frmProgress
        ' The bar runs from 0 to the expected employee count. The update at the bottom of the loop
        ' caps Value at Maximum, so a file with more records than expected leaves the bar full
        ' instead of raising an error.
        With frmProgress.prgProgress
            .Minimum = 0
            .Maximum = lngEmployees
            .Value = 0
            .Visible = True
        End With
        frmProgress.lblInfo.Text = "Tax Code update"
        frmProgress.Show()


        ' Get integer value for none district
        If gobjVELRERIX.TorteTecSelectEntities("taxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.Minimum, objTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.None) Then
            ' The first row is checked by Description; otherwise every row is checked by its
            ' TaxDistrict value, and the last match wins.
            If objTaxDistricts.Item(1).Description = "(None)" Then
                lngTaxDistrictID = objTaxDistricts.Item(1).PKTaxDistrict
            Else
                For Each objWorkTaxDistrict In objTaxDistricts.CollectionObj
                    If objWorkTaxDistrict.TaxDistrict = "(None)" Then
                        lngTaxDistrictID = objWorkTaxDistrict.PKTaxDistrict
                    End If
                Next
            End If
        End If

        ' Each pass handles one record, and the loop runs until the file is exhausted and no
        ' read-ahead line is still waiting to be parsed.
        Do Until FileStreamReader.EndOfStream = True And Not blnReadAhead
            ' A line read by the previous record's end handling is already in strData.
            If blnReadAhead Then
                blnReadAhead = False
            Else
                strData = FileStreamReader.ReadLine
            End If
            ' Get the headers
            If blnFirstLine = True Then
                blnFirstLine = False
                ' The header test only runs when more lines follow, so ReadLine is not called past
                ' the end here.
                If FileStreamReader.EndOfStream = False Then
                    ' The test fails only when neither "Tax code" nor "Effective date" appears, so
                    ' a line with either phrase is accepted as the header and replaced by the
                    ' first data row.
                    If Not strData.Contains("Tax code") And Not strData.Contains("Effective date") Then
                        DisplayValidationMessage("Invalid file format")
                        Exit Do
                    End If
                    strData = FileStreamReader.ReadLine
                End If
            End If


            ' If the line is empty then the next line is meant to be a page header.
            If strData.Length = 0 Then
                ' A blank line at the very end of the file ends the import without an error
                ' message.
                If FileStreamReader.EndOfStream Then Exit Do
                strData = FileStreamReader.ReadLine
                ' Uses the same header test as the first line; after a valid header, the line
                ' following it becomes the record.
                If Not strData.Contains("Tax code") And Not strData.Contains("Effective date") Then
                    DisplayValidationMessage("Invalid file format")
                    Exit Do
                Else
                    strData = FileStreamReader.ReadLine
                End If
            End If
            ' Get the next line of data
            If strData.Length = 0 Then
                strData = FileStreamReader.ReadLine
                If Not strData.Contains("Tax code") And Not strData.Contains("Effective date") Then
                    DisplayValidationMessage("Invalid file format")
                    Exit Do
                Else
                    strData = FileStreamReader.ReadLine
                End If
            End If
            If blnFirstLine = True Then
                strData = FileStreamReader.ReadLine
            End If


            ' Per-record error texts are cleared here, while blnLeaver and blnTaxCodeError are
            ' cleared at the bottom of the loop instead.
            strTaxBasisErrors = ""
            strTaxCodeError = ""
            strTaxCodePayError = ""

            ' objEmployee is set again only by a payroll or NI number match in column 8.
            objEmployee = Nothing

            strNewPortalTaxCode = ""
            curP45GP = 0
            curP45Tax = 0
            strIRPRNumber = ""
            strNINo = ""
            strClientNumber = ""
            ' Walks the columns in file order, and each pass takes the next value off the front of
            ' strData for the Select below to store. Column 16 leaves through Exit For, and a line
            ' holding a lone double quote ends the record early.
            For lngCurrentColumn = 1 To 16
                If strData.Length > 0 Then
                    ' When the remainder is exactly a comma and a double quote, the value is taken
                    ' from the next physical line up to a quote-comma-quote separator. The bar's
                    ' maximum is also raised to lngEmployees plus 10.
                    If strData = ",""" Then
                        strData = FileStreamReader.ReadLine
                        strEmployeeFullName = GetNextStr(strData, """,""")
                        frmProgress.prgProgress.Maximum = lngEmployees + 10
                    ElseIf strData = """" Then
                        strData = FileStreamReader.ReadLine
                        blnReadAhead = Not strData Is Nothing
                        Exit For
                    Else
                        ' The Length > 1 test keeps Substring(0, 2) from failing on a
                        ' one-character remainder. A remainder starting with two commas, or with a
                        ' comma and two apostrophes, keeps the value exactly as GetNextStr returns
                        ' it. Any other value has its double quotes turned into spaces and is
                        ' trimmed, so "Smith" in quotes becomes Smith.
                        If strData.Length > 1 AndAlso strData.Substring(0, 2) = ",," Then
                            strEmployeeFullName = GetNextStr(strData, ",")
                        ElseIf strData.StartsWith(",''") Then
                            strEmployeeFullName = GetNextStr(strData, ",")
                        Else
                            strEmployeeFullName = GetNextStr(strData, ",")
                            strEmployeeFullName = Trim(strEmployeeFullName.Replace("""", " "))
                        End If
                    End If
                Else
                    ' On an empty remainder this column is blank.
                    If lngCurrentColumn = 16 Then
                    End If
                    strEmployeeFullName = ""
                End If

                ' The columns in order are: 1 ignored, 2 employer, 3 company, 4 PAYE reference, 5
                ' surname, 6 forenames, 7 NI number, 8 payroll number, 9 date of birth, 10 form
                ' type, 11 tax code, 12 tax basis, 13 tax code prefix, 14 P45 pay, 15 P45 tax and
                ' 16 effective date.
                Select Case lngCurrentColumn
                    ' Ignore company name
                    Case 1
                        Exit Select

                    Case 2
                        strEmployer = strEmployeeFullName
                        Exit Select

                    Case 3
                        ' blnValid is reset before column 4 so the previous record's company match
                        ' cannot reach this record's employee search in column 8.
                        blnValid = False
                        strCompany = ""
                        strCompany = strEmployeeFullName
                        ' strFormType here still holds the previous record's value, since column
                        ' 10 has not yet been read for this record.
                        frmProgress.lblInfo.Text = "Tax Code update " & strFormType & " " & strCompany
                        Exit Select

                    Case 4
                        strTaxDistrictRef = strEmployeeFullName
                        frmProgress.lblInfo.Text = frmProgress.lblInfo.Text & " " & strTaxDistrictRef
                        strTaxDistricts = ""
                        ' A non-blank reference must start with three digits. "123/AB456" passes,
                        ' while "12" or "ABC/456" set the format error; blank references are
                        ' reported separately below.
                        If strTaxDistrictRef.Length > 0 AndAlso (strTaxDistrictRef.Length < 3 OrElse Not IsNumeric(strTaxDistrictRef.Substring(0, 3))) Then
                            blnTaxCodeError = True
                            strTaxCodeError = "PAYE reference is in invalid format."
                        End If
                        ' Check that tax reference is valid
                        blnValid = False
                        ' A blank reference sets only strTaxCodePayError, which the report block
                        ' after the column loop writes only when no other tax code error text is
                        ' present.
                        If strEmployeeFullName.Length = 0 Then
                            blnValid = False
                            blnTaxCodeError = True
                            strTaxCodePayError = "PAYE reference is blank."
                        Else
                            ' First tries the company matched for an earlier record, which must be
                            ' open and have a TaxRef. The reference matches when it equals the
                            ' district name, a slash and the company TaxRef, with the file value
                            ' and TaxRef upper-cased. For example, district 123 with TaxRef ab456
                            ' matches "123/AB456".
                            If Not objMatchingCompany Is Nothing Then
                                If Not objMatchingCompany.TaxRef Is Nothing And objMatchingCompany.Closed = False Then
                                    ' Check that the company tax reference matches
                                    strTaxRef = ""
                                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objMatchingCompany.FKTaxDistrict, objTaxDistrict) Then
                                        strTaxRef = objTaxDistrict.Item(1).TaxDistrict
                                    End If
                                    If strTaxDistrictRef.ToUpper = strTaxRef & "/" & objMatchingCompany.TaxRef.ToUpper Then
                                        blnValid = True
                                        strCompany = objMatchingCompany.CompanyName
                                        frmProgress.lblInfo.Text = "Tax Code update " & strFormType & " " & strCompany
                                        ' strTaxDistricts collects the keys of every company with
                                        ' this reference as a comma-terminated list, such as
                                        ' "12,40,", which column 8 searches in order. Wrapping
                                        ' both sides in commas in the test below stops key 2
                                        ' matching inside ",12,40,".
                                        strTaxDistricts = strTaxDistricts & objMatchingCompany.PKCompany & ","
                                        objCurrentCompany = New clsCompany
                                        ' The rest of the loaded companies are scanned only when
                                        ' more than one is held, and the matched company itself is
                                        ' kept out by the duplicate test.
                                        If objCompanys.Count > 1 Then
                                            For Each objCurrentCompany In objCompanys.CollectionObj
                                                strTaxRef = ""
                                                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objCurrentCompany.FKTaxDistrict, objTaxDistrict) Then
                                                    strTaxRef = objTaxDistrict.Item(1).TaxDistrict
                                                End If
                                                If strTaxDistrictRef.ToUpper = strTaxRef & "/" & objCurrentCompany.TaxRef.ToUpper And Not ("," & strTaxDistricts).Contains("," & objCurrentCompany.PKCompany & ",") Then
                                                    strTaxDistricts = strTaxDistricts & objCurrentCompany.PKCompany & ","
                                                End If

                                            Next
                                        End If

                                    End If
                                End If
                            End If

                            ' Fallback when the cached company did not match: the text after the
                            ' first slash is used as the company TaxRef, so "123/AB456" gives
                            ' "AB456". With no slash, IndexOf returns -1 and the whole reference
                            ' is used.
                            If blnValid = False Then
                                lngpos = strEmployeeFullName.IndexOf("/")
                                strTaxRef = strEmployeeFullName.Substring(lngpos + 1)
                                ' objCompanys is handed to this lookup, and the loop below checks
                                ' every company it then holds against the full district and
                                ' reference form.
                                If gobjVELRERIX.TorteTecSelectCompanyByTaxRef(strTaxRef, objCompanys) = True Then

                                End If

                                ' Loop around all companies found
                                For Each objCand As clsCompany In objCompanys.CollectionObj
                                    strTaxRef = ""
                                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objCand.FKTaxDistrict, objTaxDistrict) Then
                                        strTaxRef = objTaxDistrict.Item(1).TaxDistrict
                                    End If
                                    ' Every matching candidate is added to strTaxDistricts, and
                                    ' the last one becomes objMatchingCompany for the next record.
                                    ' Closed companies are not excluded here; column 8 skips them.
                                    If strTaxDistrictRef.ToUpper = strTaxRef & "/" & objCand.TaxRef.ToUpper Then
                                        blnValid = True
                                        objMatchingCompany = objCand
                                        strCompany = objCand.CompanyName
                                        frmProgress.lblInfo.Text = "Tax Code update " & strFormType & " " & strCompany
                                        strTaxDistricts = strTaxDistricts & objCand.PKCompany & ","
                                    End If
                                Next
                            End If

                            ' With no match, the cached company is cleared so the next record goes
                            ' straight to the fallback lookup, and the not-found text replaces any
                            ' format error set above.
                            If blnValid = False Then
                                ' Unable to locate company
                                objMatchingCompany = Nothing
                                blnTaxCodeError = True
                                strTaxCodeError = "Tax District reference " & strTaxDistrictRef & " can not be found."
                            End If
                        End If
                        Exit Select

                    Case 5
                        strSurname = strEmployeeFullName
                        Exit Select

                    Case 6
                        strForenames = strEmployeeFullName
                        ' strFullName is the surname, a spaced comma and the forenames, such as
                        ' "Smith , Jane", and it names the employee in every anomaly row.
                        strFullName = strSurname & " , " & strEmployeeFullName
                        Exit Select

                    Case 7
                        strNINo = strEmployeeFullName
                        Exit Select

                    Case 8
                        If IsNumeric(strEmployeeFullName) Then
                            strIRPRNumber = strEmployeeFullName
                        Else
                            strIRPRNumber = strEmployeeFullName
                        End If
                        blnEmployeeFound = False
                        blnCompanyExists = False
                        ' The employee search runs only when column 4 found a company; otherwise
                        ' objEmployee stays Nothing for this record.
                        If blnValid Then
                            objEmployees = New clsEmployees
                            ' Company keys are taken off the front of strTaxDistricts until it is
                            ' empty or an employee is found. Exit Do leaves any remaining keys
                            ' unread, and column 4 rebuilds the list for the next record.
                            Do While strTaxDistricts.Length <> 0
                                lngCompanyID = CLng(GetNextStr(strTaxDistricts, ","))
                                ' strClientNumber is taken from each company read, so after the
                                ' loop it belongs to the last company tried, which is the one that
                                ' matched when an employee was found.
                                If gobjVELRERIX.TorteTecSelectEntity("Company", lngCompanyID, objSelectedCompanys) Then
                                    strClientNumber = objSelectedCompanys.Item(1).ClientNumber
                                End If
                                ' Closed companies are skipped for the search, though their client
                                ' number has already been taken above.
                                If Not objSelectedCompanys.Item(1).Closed Then
                                    If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", lngCompanyID, objEmployees, "") Then
                                        ' Find employee by payroll number
                                        For lngEmployee = 1 To objEmployees.Count
                                            blnEmployeeFound = False
                                            If strIRPRNumber = objEmployees.Item(lngEmployee).IRPRNumber And Not strIRPRNumber = "" Then
                                                objEmployee = objEmployees.Item(lngEmployee)
                                                blnEmployeeFound = True
                                                objPayrollStatuss = New clsLUPayrollStatuss
                                                ' A matched employee whose payroll status is Leaver
                                                ' is flagged and so is not updated; the message is
                                                ' logged by the check after the Select.
                                                If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", objEmployee.FKLUPayrollStatus, objPayrollStatuss) Then
                                                    If objPayrollStatuss.Item(1).PayrollStatus = "Leaver" Then
                                                        blnLeaver = True
                                                        strLeaverInfo = "Employee is a leaver."
                                                    End If
                                                End If
                                                Exit For
                                            End If
                                        Next
                                        ' Find employee by NI number
                                        If Not blnEmployeeFound Then
                                            For lngEmployee = 1 To objEmployees.Count
                                                blnEmployeeFound = False
                                                If strNINo = objEmployees.Item(lngEmployee).NINumber And Not strNINo = "" Then
                                                    objEmployee = objEmployees.Item(lngEmployee)
                                                    blnEmployeeFound = True
                                                    objPayrollStatuss = New clsLUPayrollStatuss
                                                    If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", objEmployee.FKLUPayrollStatus, objPayrollStatuss) Then
                                                        If objPayrollStatuss.Item(1).PayrollStatus = "Leaver" Then
                                                            blnLeaver = True
                                                            strLeaverInfo = "Employee is a leaver."
                                                        End If
                                                    End If
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                        ' Stops at the first company that yields a match, so
                                        ' earlier keys in the list take priority.
                                        If blnEmployeeFound Then
                                            Exit Do
                                        End If
                                    End If
                                End If
                            Loop
                            ' When no open company holds a match, the record is treated like a
                            ' leaver, so it is reported and counted as invalid instead of being
                            ' updated.
                            If Not blnEmployeeFound Then
                                blnLeaver = True
                                strLeaverInfo = "IRPRNumber and NI Number not found."
                            End If
                        End If
                        Exit Select

                    Case 9
                        ' Defaults to 1 January 1800 for a blank or unparseable date; that literal
                        ' reads the same under day-first and month-first settings.
                        datDateofBirth = CDate("01/01/1800")
                        If strEmployeeFullName.Length > 0 Then
                            If IsDate(strEmployeeFullName) Then
                                datDateofBirth = CDate(strEmployeeFullName)
                            End If
                        End If
                        Exit Select

                    Case 10
                        strFormType = strEmployeeFullName
                        ' Only P6, P6B and P9 are accepted at this point, and case is ignored. The
                        ' update branches below ignore case as well.
                        If Not strFormType.ToUpper = "P6" And Not strFormType.ToUpper = "P6B" And Not strFormType.ToUpper = "P9" Then
                            blnLeaver = True
                            strLeaverInfo = "Form type in invalid format."
                        End If
                        Exit Select

                    Case 11
                        ' The code is held without a prefix until column 13 puts one in front.
                        strNewPortalTaxCode = strEmployeeFullName
                        Exit Select

                    Case 12
                        strTaxBasis = strEmployeeFullName
                        Exit Select

                    Case 13
                        ' For example, prefix "S" and code "1257L" give "S1257L"; a blank prefix
                        ' leaves the code unchanged.
                        strTaxCodePrefix = Trim(strEmployeeFullName)
                        strNewPortalTaxCode = strTaxCodePrefix & strNewPortalTaxCode
                        Exit Select

                    Case 14
                        ' P45 pay stays 0 unless the value is numeric, and previous employment
                        ' handling only starts for amounts above 0.
                        curP45GP = 0
                        If IsNumeric(strEmployeeFullName) Then
                            If strEmployeeFullName.Length > 0 Then
                                curP45GP = CDbl(strEmployeeFullName)
                            End If
                        End If
                        Exit Select

                    Case 15
                        curP45Tax = 0
                        ' P45 tax follows the same rule as P45 pay in column 14.
                        If IsNumeric(strEmployeeFullName) And strEmployeeFullName.Length > 0 Then
                            curP45Tax = CDbl(strEmployeeFullName)
                        End If
                        Exit Select

                    Case 16
                        ' The effective date falls back to 1 January 1800 when the value is not a
                        ' date. Exit For ends the column loop here, so anything after column 16 on
                        ' the line is not parsed.
                        datTaxCodeEffectiveDate = CDate("01/01/1800")
                        If IsDate(strEmployeeFullName) Then
                            datTaxCodeEffectiveDate = CDate(strEmployeeFullName)
                        End If
                        Exit For
                End Select
                ' Checked after every column, so each leaver message is logged as soon as it is
                ' set and then cleared, which prevents a second row. blnLeaver itself stays set
                ' until the bottom of the loop and blocks the update.
                If blnLeaver Then

                    If strLeaverInfo.Length <> 0 Then
                        blnReleasedAudit = InsertReportPayAnomalyRecord(strFullName, strIRPRNumber, "PDV:" & strNINo & " " & strLeaverInfo, strCompany, strClientNumber, strClientNumber & " " & strCompany & " " & strTaxDistrictRef)
                        strLeaverInfo = ""
                    End If
                End If


            Next

            ' The client number is taken from the matched company when there is one. At most one
            ' tax code error row is written: format or not-found text first, then tax basis text,
            ' then the blank-reference text. Each such record counts once as invalid.
            If blnTaxCodeError Then
                If Not objMatchingCompany Is Nothing Then
                    strClientNumber = objMatchingCompany.ClientNumber
                End If
                If strLeaverInfo.Length > 0 Then
                    blnReleasedAudit = InsertReportPayAnomalyRecord(strFullName, strIRPRNumber, "PDV:" & strNINo & " " & strLeaverInfo, strCompany, strClientNumber, strClientNumber & " " & strCompany & " " & strTaxDistrictRef)
                End If
                If strTaxCodeError.Length > 0 Then
                    ' This row passes the client number and company together as the company
                    ' argument and ends with the error text. The other rows end with the PAYE
                    ' reference.
                    blnReleasedAudit = InsertReportPayAnomalyRecord(strFullName, strIRPRNumber, "PDV:" & strNINo & " " & strTaxCodeError, strClientNumber & " " & strCompany, strClientNumber, strClientNumber & " " & strCompany & " " & strTaxCodeError)
                Else
                    If strTaxBasisErrors.Length > 0 Then
                        blnReleasedAudit = InsertReportPayAnomalyRecord(strFullName, strIRPRNumber, "PDV:" & strNINo & " " & strTaxBasisErrors, strCompany, strClientNumber, strClientNumber & " " & strCompany & " " & strTaxDistrictRef)
                    Else
                        If strTaxCodePayError.Length > 0 Then
                            blnReleasedAudit = InsertReportPayAnomalyRecord(strFullName, strIRPRNumber, "PDV:" & strNINo & " " & strTaxCodePayError, strCompany, strClientNumber, strClientNumber & " " & strCompany & " " & strTaxDistrictRef)
                        End If
                    End If
                End If

                lngInvalidEmployeeCount = lngInvalidEmployeeCount + 1

            Else
                ' A leaver, an unmatched employee or a bad form type counts as invalid, and its
                ' anomaly row was already written during the column loop.
                If blnLeaver Then
                    lngInvalidEmployeeCount = lngInvalidEmployeeCount + 1
                Else


                    ' Update the tax code
                    If strFormType.ToUpper = "P9" Then
                        ' P9 saves only when a code was supplied, forcing the basis to cumulative
                        ' (True) and replacing the effective date. The audit row has the current
                        ' code as the old value and the new code with its date as the new value.
                        If strNewPortalTaxCode.Length > 0 Then
                            strWorkerTaxCode = objEmployee.CurTaxCode
                            objEmployee.NewTaxCode = strNewPortalTaxCode
                            objEmployee.NewTaxCodeTaxBasis = True
                            datPreviousTaxCodeEffectiveDate = objEmployee.NewTaxCodeEffectiveDate
                            objEmployee.NewTaxCodeEffectiveDate = datTaxCodeEffectiveDate
                            If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee) Then

                                lngEmployeesUpdated = lngEmployeesUpdated + 1
                                blnReleasedAudit = InsertAuditRecord(objEmployee.FKCompany, objEmployee.PKEmployee, "PDV:New Tax Code added", strWorkerTaxCode, strNewPortalTaxCode & " " & datTaxCodeEffectiveDate, gobjGlobalData.CurrentUser.UserName, False)
                            End If
                        End If
                    ElseIf strFormType.ToUpper = "P6" Or strFormType.ToUpper = "P6B" Then
                        ' For P6 and P6B, the effective date and tax basis are applied even with
                        ' no new code, and strWorkerTaxCode then stays blank as the old value.
                        strWorkerTaxCode = ""
                        If strNewPortalTaxCode.Length > 0 Then
                            strWorkerTaxCode = objEmployee.CurTaxCode
                            objEmployee.NewTaxCode = strNewPortalTaxCode
                        End If
                        datPreviousTaxCodeEffectiveDate = objEmployee.NewTaxCodeEffectiveDate
                        objEmployee.NewTaxCodeEffectiveDate = datTaxCodeEffectiveDate
                        ' Basis X sets NewTaxCodeTaxBasis to False, and any other value sets it to
                        ' True. A change is noted in the audit text, so code "1257L" with X on a
                        ' cumulative employee becomes "1257L Tax Basis Changed to W1M1".
                        If strTaxBasis = "X" Then
                            If objEmployee.NewTaxCodeTaxBasis = True Then
                                strNewPortalTaxCode = strNewPortalTaxCode & " Tax Basis Changed to W1M1"
                            End If
                            objEmployee.NewTaxCodeTaxBasis = False
                        Else
                            If objEmployee.NewTaxCodeTaxBasis = False Then
                                strNewPortalTaxCode = strNewPortalTaxCode & " Tax Basis Changed to Cumulative"
                            End If
                            objEmployee.NewTaxCodeTaxBasis = True
                        End If

                        ' Is there P45 pay or tax
                        If curP45GP > 0 Or curP45Tax > 0 Then
                            ' Update current previous employmnt or create a new one
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", objEmployee.PKEmployee, objPreviousEmployments, "") Then

                                ' With no existing previous employment, or when the lookup returns
                                ' False, a new record is inserted below; otherwise only Item(1) is
                                ' updated.
                                If objPreviousEmployments.Count = 0 Then
                                    blnNewPreviousEmployment = True

                                Else
                                    strWorkerTaxCode = ""
                                    strAuditPreviousEmploymentText = ""

                                    ' Update the first one
                                    If curP45GP > 0 Then
                                        ' Old and new amounts become audit text, so an existing
                                        ' pay of 1000 and a file pay of 1500 give "P45GP 1000" and
                                        ' "P45GP 1500". Only amounts above 0 are changed, on both
                                        ' the previous employment and the employee.
                                        strWorkerTaxCode = "P45GP " & objPreviousEmployments.Item(1).P45GP
                                        objPreviousEmployments.Item(1).P45GP = curP45GP
                                        strAuditPreviousEmploymentText = "P45GP " & objPreviousEmployments.Item(1).P45GP
                                        objEmployee.P45GP = curP45GP
                                    End If
                                    If curP45Tax > 0 Then
                                        strWorkerTaxCode = strWorkerTaxCode & " P45Tax " & objPreviousEmployments.Item(1).P45Tax
                                        objPreviousEmployments.Item(1).P45Tax = curP45Tax
                                        strAuditPreviousEmploymentText = strAuditPreviousEmploymentText & " P45Tax " & objPreviousEmployments.Item(1).P45Tax
                                        objEmployee.P45Tax = curP45Tax
                                    End If

                                    ' When both amounts are present the record is also reset. Date
                                    ' left becomes 1 January 1800, last pay period 0, the status
                                    ' fields blank and the district "(None)". The employee's new
                                    ' code and basis are copied across.
                                    If curP45GP > 0 And curP45Tax > 0 Then
                                        ' Update the head record
                                        objEmployee.P6Details = True
                                        objPreviousEmployments.Item(1).DateLeft = CDate("01/01/1800")
                                        objPreviousEmployments.Item(1).EOYP45Part3Error = ""
                                        objPreviousEmployments.Item(1).FKTaxDistrict = lngTaxDistrictID
                                        objPreviousEmployments.Item(1).LastPayPeriod = 0
                                        objPreviousEmployments.Item(1).NoPayUntilApril = False
                                        objPreviousEmployments.Item(1).P11Tax = curP45Tax
                                        objPreviousEmployments.Item(1).P453CorrelationID = ""
                                        objPreviousEmployments.Item(1).P453Status = ""
                                        objPreviousEmployments.Item(1).CumulativeTaxBasis = objEmployee.NewTaxCodeTaxBasis
                                        objPreviousEmployments.Item(1).StudentLoan = False
                                        objPreviousEmployments.Item(1).TaxCode = objEmployee.NewTaxCode
                                        objPreviousEmployments.Item(1).TaxRef = ""
                                    End If
                                    ' Saved and audited even when only one amount was given, in
                                    ' which case the reset above is skipped.
                                    If gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", objPreviousEmployments.Item(1)) = True Then
                                        lngEmployeesUpdated = lngEmployeesUpdated + 1
                                        blnReleasedAudit = InsertAuditRecord(objEmployee.FKCompany, objEmployee.PKEmployee, "Previous Employment value added", strWorkerTaxCode, strAuditPreviousEmploymentText, gobjGlobalData.CurrentUser.UserName, False)
                                    End If
                                End If
                            Else
                                blnNewPreviousEmployment = True
                            End If


                        End If

                        ' The flag is cleared once the insert has been tried.
                        If blnNewPreviousEmployment = True Then
                            strWorkerTaxCode = ""
                            strAuditPreviousEmploymentText = ""
                            ' objPreviousEmployment is created once before the loop and refilled
                            ' here for each insert with the employee's key, the "(None)" district,
                            ' the new code and the basis. Both amounts are stored even when 0, but
                            ' only positive ones reach the audit text.
                            objPreviousEmployment.P45GP = curP45GP
                            If curP45GP > 0 Then
                                strAuditPreviousEmploymentText = strAuditPreviousEmploymentText & " P45GP " & curP45GP
                                objEmployee.P45GP = curP45GP
                            End If

                            objPreviousEmployment.P45Tax = curP45Tax
                            If curP45Tax > 0 Then
                                strAuditPreviousEmploymentText = strAuditPreviousEmploymentText & " P45Tax " & curP45Tax
                                objEmployee.P45Tax = curP45Tax

                            End If
                            ' P6Details is set on every insert, unlike the update path, which sets
                            ' it only when both amounts are present.
                            objEmployee.P6Details = True
                            objPreviousEmployment.CumulativeTaxBasis = objEmployee.NewTaxCodeTaxBasis
                            objPreviousEmployment.P45GP = curP45GP
                            objPreviousEmployment.TaxCode = objEmployee.NewTaxCode
                            objPreviousEmployment.P11Tax = curP45Tax
                            objPreviousEmployment.FKEmployee = objEmployee.PKEmployee
                            objPreviousEmployment.FKTaxDistrict = lngTaxDistrictID
                            If gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", objPreviousEmployment, -1) = True Then
                                lngEmployeesUpdated = lngEmployeesUpdated + 1
                                blnReleasedAudit = InsertAuditRecord(objEmployee.FKCompany, objEmployee.PKEmployee, "PDV:Previous Employment value added", "", strAuditPreviousEmploymentText, gobjGlobalData.CurrentUser.UserName, False)
                            End If
                            blnNewPreviousEmployment = False

                        End If
                        ' Saved after the previous employment work, so the P45 totals and
                        ' P6Details set above are stored with the tax code. The old value in the
                        ' audit row is strWorkerTaxCode as last set, plus the earlier effective
                        ' date. After P45 handling, that value holds the old amounts text or is
                        ' blank.
                        If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee) Then
                            ' lngEmployeesUpdated counts successful saves rather than people, so a
                            ' P6 record with P45 figures can add 2.
                            lngEmployeesUpdated = lngEmployeesUpdated + 1
                            blnReleasedAudit = InsertAuditRecord(objEmployee.FKCompany, objEmployee.PKEmployee, "PDV:New Tax Code added", strWorkerTaxCode & " " & datPreviousTaxCodeEffectiveDate, strNewPortalTaxCode & " " & datTaxCodeEffectiveDate, gobjGlobalData.CurrentUser.UserName, False)

                        End If
                    End If

                End If
            End If

            ' Per-record flags are reset here, while objMatchingCompany carries over to the next
            ' record.
            blnLeaver = False
            blnTaxCodeError = False
            lngCurrentEmployee = lngCurrentEmployee + 1
            If lngCurrentEmployee <= frmProgress.prgProgress.Maximum Then
                frmProgress.prgProgress.Value = lngCurrentEmployee
            End If
            ' DoEvents lets the progress form repaint during the loop, and it also lets other UI
            ' events run mid-import.
            Application.DoEvents()
        Loop


        ' Close file reader object
        FileStreamReader.Close()

        ' Clearing the variable means that an error raised later, such as in the report, leaves
        ' the handler no reader to close.
        FileStreamReader.Dispose()
        FileStreamReader = Nothing

        ' The summary reports saves and invalid records separately, so one employee may add to
        ' both counts.
        DisplayInformationMessage(lngEmployeesUpdated & " Employees Updated. " & lngInvalidEmployeeCount & " Employees with invalid data.")
        ' Report 50 is opened with the employee update and PDV flags only when at least one record
        ' was invalid.
        If lngInvalidEmployeeCount > 0 Then
            objReportValues = New clsReportValues
            objReportValues.EmployeeUpdate = True
            objReportValues.PDV = True
            objReportValues.ReportId = 50
            InitReport(objReportValues, Nothing)
            objReportValues = Nothing
        End If
        frmProgress.Dispose()
        frmProgress = Nothing

' The normal path reaches here and leaves without running the handler.
ExitProc:
        Exit Function

ErrHandler:

        ' Cleans up whatever was opened before the error; the reader is closed but not disposed.
        If Not FileStreamReader Is Nothing Then
            FileStreamReader.Close()
        End If
        If Not frmProgress Is Nothing Then
            frmProgress.Dispose()
        End If

        With Err()

            ' Errors raised under the NORSAVEL source are relabelled with this method's name
            ' before being raised again, so the caller sees where they came from.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.ImportPortalTaxCodeChanges"
            End If

            ' Raises again with the original number and description, so the caller handles the
            ' failure. The import stops at the failing record, and nothing here undoes saves
            ' already made.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
