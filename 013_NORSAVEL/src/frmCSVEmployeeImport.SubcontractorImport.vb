Imports VELRERIX.clsEmployees

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

#Region " Local Variable Declarations "

#End Region

#Region " Code to perform the export "

    ''' <summary>
    ''' Updates existing employees from a CSV file whose first line is a header and whose rows
    ''' hold up to nine comma-separated fields. Returns False without raising when the file does
    ''' not exist. Otherwise it returns blnOK, which holds only the result of the last call that
    ''' assigned it, so an earlier failure is not carried through.
    ''' </summary>
    Private Function SubcontractorImport(ByVal vstrFilePath As String) As Boolean

        'Populates the database tables with the records from the CSV file specified in the path passed in

        On Error GoTo Err_Handler

        'Standard Variables

        Dim blnOK As Boolean
        Dim blnFlaggedAnErrorField As Boolean
        Dim blnEmployeeRecordRetrieved As Boolean
        Dim blnNewCompanyAddedToTheDatabase As Boolean
        Dim blnSearchAllcompaniesForEmployeeNumber As Boolean
        Dim blnStaffNoFound As Boolean
        Dim blnDoneFirstRecord As Boolean
        Dim lngNewSubcontractorNumber As Integer 'cumulative number of new subcontractors, during this upload
        Dim lngAmendedSubcontractorNumber As Integer 'cumulative number of amended subcontractors, during this upload
        Dim InvalidEmployeeCount As Integer 'cumulative number of invalid employees in the file
        Dim lngFileRowNumber As Long 'refers to the actual row being processed in the file (which should be the same as the record number)

        'Object Variables

        Dim colCompanysObj As VELRERIX.clsCompanys 'Company object
        Dim colEmployeesObj As VELRERIX.clsEmployees
        Dim colEmployeesForCompanysObj As VELRERIX.clsEmployeesForCompanys
        Dim colLUNICodesObj As VELRERIX.clsLUNICodes
        Dim dtmRecordDateTime As Date = Today
        Dim lngEmployeeLUNICode As Integer
        Dim lngRecord As Integer
        Dim lngCurrentRecord As Integer
        Dim objCurrentCompanyObj As VELRERIX.clsCompany
        Dim objCurrentEmployeeObj As VELRERIX.clsEmployee = New VELRERIX.clsEmployee
        Dim objOpenReader As System.IO.StreamReader = Nothing

        'Boolean variables

        Dim blnFileHasAnError As Boolean

        'Initialise processing status

        blnOK = True
        blnFileHasAnError = False
        Dim objReportValues As clsReportValues
        Dim strReportMessage As String
        Dim strEmployeeName As String
        Dim strInvalidFieldMessage As String = ""
        Dim strReportStaffNo As String = ""


        strInvalidFieldMessage = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'Does the file exist?

        If Len(Dir$(vstrFilePath)) = 0 Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Function
        End If

        'Are we searching for and amending all companies when looking for Employees with the same
        'NI number?

        blnSearchAllcompaniesForEmployeeNumber = gobjglobaldata.CurrentConfiguration.SearchAllCompaniesForEmployee

        colCompanysObj = New VELRERIX.clsCompanys

        ' The whole file is read once for every company in colCompanysObj. With all companies
        ' selected, a staff number found in several companies updates each of them. A row
        ' whose staff number is missing from a company gets an anomaly entry for that company.
        If blnSearchAllcompaniesForEmployeeNumber Then
            'YES - search all the companies
            blnOK = modDeclarations.gobjVELRERIX.TorteTecSelectCompanies(colCompanysObj)
        Else
            'NO - restrict the search for this Employee to the Current Company ONLY!
            objCurrentCompanyObj = colCompanysObj.Add("")
            ' Only the current company is searched, by copying its values into a single new
            ' entry of the collection.
            blnOK = modDeclarations.gobjVELRERIX.CopyTableObjectValues("Company", _
            modDeclarations.gobjglobaldata.CurrentCompany, objCurrentCompanyObj)
        End If


        'Go through each company
        For Each objCurrentCompanyObj In colCompanysObj.CollectionObj

            'Get all the Employees for this company

            colEmployeesForCompanysObj = New VELRERIX.clsEmployeesForCompanys
            blnOK = modDeclarations.gobjVELRERIX.TorteTecSelectEmployeesForCompany( _
            objCurrentCompanyObj.PKCompany, True, colEmployeesForCompanysObj)

            'Get the number of records in the file

            Dim objStreamReader As System.IO.StreamReader
            Dim strLine As String
            Dim strFieldContents As String
            Dim strMessage As String
            Dim lngSearchStart As Integer
            Dim intCurrentFieldNumber As Integer
            Dim lngNumberRecords As Long

            'First get the number of lines in the file

            objStreamReader = System.IO.File.OpenText(vstrFilePath)
            ' The count includes the header line, so the progress bar maximum is one more than
            ' the number of data rows.
            While Not objStreamReader.EndOfStream
                strLine = objStreamReader.ReadLine()
                lngRecord = lngRecord + 1
            End While
            With prgEmployeeImport
                .Minimum = 0
                .Maximum = lngRecord
                .Value = 0
                .Visible = True
            End With

            objStreamReader.Close()
            objStreamReader.Dispose()
            objStreamReader = Nothing

            ' The file is reopened so that reading starts again at the header after the
            ' counting pass.
            objStreamReader = System.IO.File.OpenText(vstrFilePath)
            objOpenReader = objStreamReader

            'Now process each record

            With objStreamReader
                Dim blnFirstRecordWritten As Boolean
                blnFirstRecordWritten = True

                While Not objStreamReader.EndOfStream
                    blnFileHasAnError = False
                    ' The first read of each pass discards the header. A file holding only a
                    ' header ends the pass with no rows processed.
                    If blnFirstRecordWritten Then
                        blnFirstRecordWritten = False
                        strLine = objStreamReader.ReadLine()
                        If Not objStreamReader.EndOfStream Then
                            strLine = objStreamReader.ReadLine()
                        Else
                            Exit While
                        End If
                    Else
                        strLine = objStreamReader.ReadLine()
                    End If

                    'we have an employee record from the file in strLine
                    'Extract the values into an employee object


                    ''''''''''''''''
                    'Process the Row
                    ''''''''''''''''

                    'Get all the fields on this row

                    For intCurrentFieldNumber = 1 To 9

                        blnFlaggedAnErrorField = False
                        'we need to find the start and the end point of the string
                        'Are we dealing with the 1st field ?

                        strFieldContents = ""

                        ' A field starting with a quote runs to the next quote, so commas
                        ' inside it are kept. For "Smith, J",C the closing quote is at 10,
                        ' lngSearchStart becomes 11 (the comma) and the next field starts at
                        ' 12.
                        Dim strFirstChar = LeftString(strLine, 1)
                        ' An unquoted field ends at the first comma. A row with fewer than
                        ' nine fields leaves the later fields empty.
                        lngSearchStart = InStr(1, strLine, ",")

                        If lngSearchStart > 0 Then
                            'look for the first occurrence of a comma
                            strFieldContents = LeftString(strLine, lngSearchStart - 1)
                        Else
                            'There is only 1 field in the whole row
                            strFieldContents = strLine
                        End If


                        If strFirstChar = Chr(34) Then
                            'Is the next character a '"' (i.e. char 34)?
                            If lngSearchStart = 0 Then
                                'There are no other fields - so take all the contents of strline)
                            Else
                                'there are other contents

                                'char 34 was the first char in the string so 
                                'search for the next occurrence of char 34 in the string from poision 2
                                lngSearchStart = InStr(2, strLine, Chr(34))


                                If lngSearchStart > 0 Then
                                    'the next occurrence marks the start of the next field
                                    'there is another character string
                                    strFieldContents = LeftString(strLine, lngSearchStart)

                                    'advance the point at which to continue the search afterwards
                                    lngSearchStart = lngSearchStart + 1

                                End If
                            End If
                            'remove any quotes (char34's) from the contents
                            strFieldContents = Replace(strFieldContents, Chr(34), "")
                        End If

                        'Can Trim all fields
                        strFieldContents = Trim(strFieldContents)

                        'Get the correct employee record (only process once!)

                        'we need to check that an employee record exists with the current company/staff number combination

                        If intCurrentFieldNumber = 1 Then
                            blnEmployeeRecordRetrieved = False
                            ' The staff number must already exist in this company's employees.
                            ' If it does not, blnFileHasAnError stays True for the rest of the
                            ' row, so no other field is read into the employee.
                            If IdentifyEmployeeRecordByStaffNo(strFieldContents, colEmployeesForCompanysObj, lngCurrentRecord, blnStaffNoFound) Then
                                blnNewCompanyAddedToTheDatabase = False
                                colEmployeesObj = New VELRERIX.clsEmployees
                                If modDeclarations.gobjVELRERIX.TorteTecSelectEntity("Employee", lngCurrentRecord, colEmployeesObj) Then
                                    objCurrentEmployeeObj = colEmployeesObj.Item(1)
                                End If
                                blnFileHasAnError = False
                            Else
                                blnFlaggedAnErrorField = True
                                blnFileHasAnError = True
                                strInvalidFieldMessage = "Employee doesn't exist" + " for staff number " + strFieldContents
                                objCurrentEmployeeObj = New VELRERIX.clsEmployee
                                objCurrentEmployeeObj.StaffNo = strFieldContents
                            End If
                        End If


                        ' After the first bad field nothing else on the row is validated or
                        ' applied, so only one field error per row reaches the anomaly report.
                        If Not blnFileHasAnError Then

                            'Populate employee object with values passed in 

                            With objCurrentEmployeeObj
                                Select Case intCurrentFieldNumber

                                    Case 1 'Staff Number

                                        ' The message is set before the checks so that an
                                        ' anomaly names the field being processed.
                                        strInvalidFieldMessage = "Staff No."

                                        If Len(strFieldContents) > 0 Then 'must have a value
                                            .StaffNo = strFieldContents
                                            ' When system dates are used, the email password is
                                            ' set to the staff number.
                                            If gobjglobaldata.CurrentConfiguration.UseSystemDate Then
                                                'an initial password must be set if we are using system dates
                                                .EmailPassword = .StaffNo
                                            End If
                                            'Mark Employee as a subcontractor
                                            .Subcontractor = True
                                            colLUNICodesObj = New VELRERIX.clsLUNICodes
                                            SelectLUNICodeRecords(colLUNICodesObj)
                                            ' FKLUNICode changes only when code "X" is found.
                                            ' Otherwise the employee's existing value is kept.
                                            ' The codes are reloaded for every row.
                                            If IdentifyLUNICodeRecord("X", colLUNICodesObj, lngEmployeeLUNICode) Then
                                                .FKLUNICode = lngEmployeeLUNICode
                                            End If
                                        End If

                                    Case 2 'Business Type

                                        strInvalidFieldMessage = "Business Type"
                                        ' A blank business type is an error only when
                                        ' blnNewCompanyAddedToTheDatabase is set. Otherwise
                                        ' the stored value is left unchanged.
                                        If Trim(strFieldContents) = "" And blnNewCompanyAddedToTheDatabase Then
                                            'must have a value
                                            blnFlaggedAnErrorField = True
                                            blnFileHasAnError = True
                                            strInvalidFieldMessage = "Business Type must be entered"
                                        End If
                                        If Len(Trim(strFieldContents)) > 0 Then 'BusinessType must be 'S' or 'C' or 'P' or 'T'
                                            ' Letters are matched case-insensitively. The stored
                                            ' codes are S=0, P=1, T=2, C=3, not in the order the
                                            ' letters are listed.
                                            Select Case Trim(UCase(strFieldContents))
                                                Case "S" 'Self Employed
                                                    .BusinessType = 0
                                                Case "C" 'Company
                                                    .BusinessType = 3
                                                Case "P" 'Partnership
                                                    .BusinessType = 1
                                                Case "T" 'Trust
                                                    .BusinessType = 2
                                                Case Else
                                                    blnFlaggedAnErrorField = True
                                                    blnFileHasAnError = True
                                                    strInvalidFieldMessage = "Invalid Business Type for employee"
                                            End Select
                                        End If

                                    Case 3 'Trading Name

                                        ' A blank trading name leaves the stored one unchanged
                                        ' unless blnNewCompanyAddedToTheDatabase is set.
                                        ' Values are cut to 56 characters.
                                        If Len(Trim(strFieldContents)) > 0 Or blnNewCompanyAddedToTheDatabase Then
                                            .TradingName = Trim(LeftString(strFieldContents, 56))
                                            strInvalidFieldMessage = "Trading Name"
                                        End If

                                    Case 4 'Subcontractor UTR

                                        strInvalidFieldMessage = "Subcontractor UTR"
                                        ' Values of up to 10 characters pass this length
                                        ' check. 11 or more characters is an error.
                                        If Len(Trim(strFieldContents)) > 10 Then
                                            'UTR must be one to 10 numbers only
                                            blnFlaggedAnErrorField = True
                                            blnFileHasAnError = True
                                            strInvalidFieldMessage = "Subcontractor UTR must be less than 10 numerics."
                                        Else
                                            ' A blank UTR keeps the stored value and clears the
                                            ' message.
                                            If blnNewCompanyAddedToTheDatabase Or Len(Trim(strFieldContents)) > 0 Then
                                                If IsNumericNet(Trim(strFieldContents)) Then
                                                    .SubContractorUTR = strFieldContents
                                                Else
                                                    blnFlaggedAnErrorField = True
                                                    blnFileHasAnError = True
                                                    strInvalidFieldMessage = "Subcontractor UTR is in an invalid format"
                                                End If
                                            Else
                                                strInvalidFieldMessage = ""
                                            End If
                                        End If
                                        ' This runs once per row, because field 4 is always
                                        ' reached on a valid row. DoEvents lets the label and
                                        ' progress bar repaint during a long import.
                                        lblInfo.Text = vbNewLine + "Processing Subcontractor " + .TradingName + " " + .Surname + " " & .SubContractorUTR


                                        Application.DoEvents()

                                    Case 5 'Company Registration Number

                                        strInvalidFieldMessage = "Company Registration Number"
                                        ' A value is accepted if it is numeric, or if it has
                                        ' two letters followed by six characters that are
                                        ' numeric, as in SC123456. Length is not checked: only
                                        ' the first two and the last six characters are
                                        ' tested. A blank value is not an error.
                                        If IsNumericNet(Trim(strFieldContents)) Then
                                            .CompanyRegistrationNumber = Trim(strFieldContents)
                                        Else
                                            'for example SC123456, AB123456 or 12345678
                                            If (InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", LeftString(UCase(Trim(strFieldContents)), 1)) > 0 And _
                                            InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(UCase(Trim(strFieldContents)), 2, 1)) > 0 And _
                                            IsNumericNet(RightString(Trim(strFieldContents), 6))) Then
                                                .CompanyRegistrationNumber = Trim(strFieldContents)

                                            Else
                                                If Len(Trim(strFieldContents)) = 0 Then

                                                    strInvalidFieldMessage = ""

                                                Else

                                                    blnFlaggedAnErrorField = True
                                                    blnFileHasAnError = True
                                                    strInvalidFieldMessage = "Company Registration Number is in an invalid format"
                                                End If
                                            End If

                                        End If

                                    ' The partnership UTR goes into its own PartnershipUTR
                                    ' property, apart from the subcontractor UTR of field 4.
                                    Case 6 'PartnershipUTR

                                        If Len(Trim(strFieldContents)) > 10 Then
                                            'UTR must be one to 10 numbers only
                                            blnFlaggedAnErrorField = True
                                            blnFileHasAnError = True
                                            strInvalidFieldMessage = "Partnership UTR must be less than 10 numerics."
                                        Else
                                            If blnNewCompanyAddedToTheDatabase Or Len(Trim(strFieldContents)) > 0 Then
                                                If IsNumericNet(Trim(strFieldContents)) Then
                                                    .PartnershipUTR = strFieldContents
                                                Else
                                                    blnFlaggedAnErrorField = True
                                                    blnFileHasAnError = True
                                                    strInvalidFieldMessage = "Partnership UTR is in an invalid format"
                                                End If
                                            End If
                                        End If

                                    Case 7 'Partnership Name

                                        ' A blank partnership name leaves the stored one
                                        ' unchanged. Values are cut to 56 characters.
                                        If Len(Trim(strFieldContents)) > 0 Then
                                            strInvalidFieldMessage = "Partnership Name"
                                            .PartnershipName = LeftString(Trim(strFieldContents), 56)
                                        End If


                                    Case 8 'Tax Basis

                                        strInvalidFieldMessage = "Tax Basis"
                                        If Trim(strFieldContents) = "" And blnNewCompanyAddedToTheDatabase Then
                                            'must have a value
                                            blnFlaggedAnErrorField = True
                                            blnFileHasAnError = True
                                            strInvalidFieldMessage = "Tax Basis must be entered"
                                        End If
                                        If Len(Trim(strFieldContents)) > 0 Then
                                            ' G, N and H map to CT0, CT and CTI. Field 9 reads
                                            ' CurTaxCode, so it depends on this field being
                                            ' processed first. If this field is blank, field 9
                                            ' sees the employee's existing code.
                                            Select Case Trim(UCase(strFieldContents))
                                                Case "G" 'Gross
                                                    .CurTaxCode = "CT0"
                                                Case "N" 'Net
                                                    .CurTaxCode = "CT"
                                                Case "H" 'Higher
                                                    .CurTaxCode = "CTI"
                                                Case Else
                                                    blnFlaggedAnErrorField = True
                                                    blnFileHasAnError = True
                                                    strInvalidFieldMessage = "Invalid Tax Basis for employee"
                                            End Select
                                        End If

                                    Case 9 'Verification Number

                                        strInvalidFieldMessage = "Verification Number"
                                        ' For example, V1234567890 (11 characters),
                                        ' V1234567890A (12) and V1234567890AB (13) are
                                        ' accepted.
                                        If Len(Trim(strFieldContents)) = 0 And _
                                        .CurTaxCode = "CTI" Then
                                            ' If there is no VerificationNumber the the tax code must not be CTI
                                            ' if it is then we should return an error
                                            blnFlaggedAnErrorField = True
                                            blnFileHasAnError = True
                                            strInvalidFieldMessage = "Subcontractor on higher rate MUST have a verfication number"""
                                        Else
                                            ' Characters 2 to 11 must be numeric after the
                                            ' leading V.
                                            If Len(Trim(strFieldContents)) > 0 Then
                                                'Must start with V and be followed by 10 numbers
                                                'Then followed by number/byte user identifier
                                                If (LeftString(Trim(strFieldContents), 1) <> "V") Then
                                                    blnFlaggedAnErrorField = True
                                                    blnFileHasAnError = True
                                                    strInvalidFieldMessage = "Invalid Verification Number for employee"
                                                Else
                                                    If Not IsNumericNet(Mid(Trim(strFieldContents), 2, 10)) Then
                                                        blnFlaggedAnErrorField = True
                                                        blnFileHasAnError = True
                                                        strInvalidFieldMessage = "Invalid Verification Number for employee"
                                                    Else
                                                        ' A 12-character value whose last character is not a
                                                        ' letter is neither stored nor reported as an error.
                                                        If Len(Trim(strFieldContents)) = 12 Then
                                                            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(RightString(Trim(strFieldContents), 1))) > 0 Then
                                                                .SubcontractorVerificationNumber = Trim(strFieldContents)
                                                            End If
                                                        Else
                                                            If Len(Trim(strFieldContents)) = 13 Then
                                                                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(RightString(Trim(strFieldContents), 1))) > 0 Then
                                                                    If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(Mid(Trim(strFieldContents), Len(Trim(strFieldContents)) - 1, 1))) > 0 Then
                                                                        .SubcontractorVerificationNumber = Trim(strFieldContents)
                                                                    Else
                                                                        blnFlaggedAnErrorField = True
                                                                        blnFileHasAnError = True
                                                                        strInvalidFieldMessage = "Invalid Verification Number for employee"
                                                                    End If
                                                                Else
                                                                    blnFlaggedAnErrorField = True
                                                                    blnFileHasAnError = True
                                                                    strInvalidFieldMessage = "Invalid Verification Number for employee"
                                                                End If
                                                            Else
                                                                If Len(Trim(strFieldContents)) = 11 Then
                                                                    .SubcontractorVerificationNumber = Trim(strFieldContents)
                                                                Else
                                                                    ' A value of any length other than 11, 12 or 13 is
                                                                    ' an error only for CTI. For any other tax code it
                                                                    ' is ignored without an error.
                                                                    If .CurTaxCode = "CTI" Then
                                                                        blnFlaggedAnErrorField = True
                                                                        blnFileHasAnError = True
                                                                        strInvalidFieldMessage = "Invalid Verification Number for employee"
                                                                    Else
                                                                        If Len(Trim(strFieldContents)) = 0 Then
                                                                            strInvalidFieldMessage = ""
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If

                                End Select
                            End With
                        End If

                        'Get next field
                        If lngSearchStart > 0 Then
                            ' lngSearchStart points at the comma after the field, or just past
                            ' the closing quote, so the field and its separator are removed
                            ' together.
                            strLine = (Mid(strLine, lngSearchStart + 1))
                        Else
                            strLine = ""
                        End If

                        ' An anomaly entry is written for each flagged field, under the
                        ' company being scanned.
                        If blnFlaggedAnErrorField Then
                            If Not blnEmployeeRecordRetrieved Then
                                If (objCurrentEmployeeObj Is Nothing) Then
                                    strReportStaffNo = ""
                                    strEmployeeName = ""
                                Else
                                    strEmployeeName = objCurrentEmployeeObj.Surname + " " + objCurrentEmployeeObj.Forenames
                                    strReportStaffNo = objCurrentEmployeeObj.StaffNo
                                End If
                                blnOK = modMain.InsertReportPayAnomalyRecord(strEmployeeName, strReportStaffNo, strInvalidFieldMessage, objCurrentCompanyObj.CompanyName, objCurrentCompanyObj.ClientNumber, "")
                            End If
                        End If

                    Next   'intCurrentFieldNumber

                    'OK - we have been through each field on a row from the file (1 line)
                    'Add (if necessary) and Update the Employee record
                    If Not blnFileHasAnError Then
                        ' A valid row is either inserted, when blnNewCompanyAddedToTheDatabase
                        ' is set, or used to update the existing employee.
                        If blnNewCompanyAddedToTheDatabase Then

                            If Not blnSearchAllcompaniesForEmployeeNumber Then
                                With objCurrentEmployeeObj
                                    .StudentLoanStartDate = #1/1/1800#
                                    .SSPStartDate = #1/1/1800#
                                    .LastPIWDate = #1/1/1800#
                                    .SSPQualifyingDays = 62
                                    .SSPAllowed = True
                                End With

                                ' LastPayStatus is reset only when no pay or tax week/month
                                ' has been recorded.
                                If objCurrentEmployeeObj.LastPayWM = 0 And objCurrentEmployeeObj.LastTaxWM = 0 Then
                                    objCurrentEmployeeObj.LastPayStatus = 0
                                End If
                                ' A row already sent to the portal is marked to be sent as
                                ' an update before saving. Invalid rows are not saved, so
                                ' they keep their status.
                                If objCurrentEmployeeObj.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then objCurrentEmployeeObj.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate

                                ' The created counter counts only successful inserts.
                                If modDeclarations.gobjVELRERIX.TorteTecInsertEntity("employee", objCurrentEmployeeObj) Then
                                    lngNewSubcontractorNumber = lngNewSubcontractorNumber + 1
                                End If
                                'need to get latest employee record after adding the Employee
                                colEmployeesObj = New VELRERIX.clsEmployees
                                If modDeclarations.gobjVELRERIX.TorteTecSelectEntityLatest("Employee", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, colEmployeesObj) Then
                                End If

                            Else

                                If Not blnEmployeeRecordRetrieved Then
                                    InvalidEmployeeCount = InvalidEmployeeCount + 1
                                End If

                            End If

                        Else

                            'Existing employee - update the record
                            If objCurrentEmployeeObj.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then objCurrentEmployeeObj.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate

                            ' The updated counter counts only successful updates, so a failed
                            ' update leaves no count and no anomaly entry.
                            If modDeclarations.gobjVELRERIX.TorteTecUpdateEntity("employee", objCurrentEmployeeObj) Then
                                lngAmendedSubcontractorNumber = lngAmendedSubcontractorNumber + 1
                            End If
                        End If

                    Else 'Employee record is invalid

                        'Don't mark record as ready as will not be syncing

                        If Not blnEmployeeRecordRetrieved Then

                            ' Invalid rows are counted once per row, not once per bad field.
                            ' With several companies searched, the same row can be counted
                            ' once for each company.
                            InvalidEmployeeCount = InvalidEmployeeCount + 1
                            If blnNewCompanyAddedToTheDatabase Then
                                'Employee record is invalid - create a Report record
                                If (objCurrentEmployeeObj Is Nothing) Then
                                    strEmployeeName = ""
                                    strReportStaffNo = ""
                                Else
                                    strEmployeeName = objCurrentEmployeeObj.Surname + " " + objCurrentEmployeeObj.Forenames
                                    strReportStaffNo = objCurrentEmployeeObj.StaffNo
                                End If
                                blnOK = modMain.InsertReportPayAnomalyRecord(strEmployeeName, strReportStaffNo, "***** EMPLOYEE " + objCurrentEmployeeObj.StaffNo + " NOT ADDED *****", objCurrentCompanyObj.CompanyName, objCurrentCompanyObj.ClientNumber, "")

                            End If

                        End If
                    End If

                    ' The bar advances once per data row. The header was included in Maximum,
                    ' so the bar stops one step short.
                    prgEmployeeImport.Value = prgEmployeeImport.Value + 1

                End While
            End With

            objStreamReader.Close()
            objStreamReader.Dispose()
            objStreamReader = Nothing

        Next 'Next company


        lblInfo.Text = lngNewSubcontractorNumber & " Subcontractors Created. " & vbNewLine & _
                       lngAmendedSubcontractorNumber & " Subcontractors Updated. " & vbNewLine & _
                       InvalidEmployeeCount & " Subcontractors in Invalid format."

        'Delete the CSV file as it won't be used again, but keep a copy of it, time stamped

        objCurrentCompanyObj = colCompanysObj.Item(colCompanysObj.Count)
        ' The file is archived once, after all companies have been processed. It is copied and
        ' then deleted.
        If System.IO.File.Exists(vstrFilePath) Then
            'Keep a time stamped copy of the file and remove the original
            Dim strInputFilePath As String
            Dim strOutputFilePath As String = ""
            Dim strFileName As String

            strInputFilePath = vstrFilePath
            strFileName = modGeneric.GetFileNameFromFileSpec(strInputFilePath)

            Dim lngPos As Integer
            lngPos = InStr(1, strInputFilePath, strFileName)
            Dim objMailObj As Microsoft.Office.Interop.Outlook.MailItem
            Dim strEmailBody As String
            ' This is the folder part of the path, including the trailing separator, taken
            ' from the text before the file name.
            Dim strPathFileName As String = LeftString(strInputFilePath, (lngPos - 1))

            'if the amendments were not the result of a notification through the mail
            'then a continuous report will suffice

            If Not blnSearchAllcompaniesForEmployeeNumber Then
                ' The archive name includes the current company's name, because only that
                ' company was searched.
                strOutputFilePath = strPathFileName + gobjglobaldata.CurrentCompany.CompanyName + " Subcontractor Update " + FormatString(Now(), "dd-mm-yyyy mm-hh") + ".csv"
                ' Copy overwrites an existing file, so a second import that produces the same
                ' time-stamped name replaces the earlier archive.
                System.IO.File.Copy(strInputFilePath, strOutputFilePath, True)
                System.IO.File.Delete(strInputFilePath)
            Else
                'The update was from a notification. All the Employees will be in one file, but may have several companies.
                strOutputFilePath = strPathFileName + "Subcontractor Update " + FormatString(Now(), "dd-mm-yyyy mm-hh") + ".csv"


                System.IO.File.Copy(strInputFilePath, strOutputFilePath, True)
                System.IO.File.Delete(strInputFilePath)
            End If
        End If

        ' The report is produced only when at least one row was invalid.
        If InvalidEmployeeCount > 0 Then

            objReportValues = New clsReportValues
            objReportValues.ReportId = glng_R62_IMPORT_ANOMALY
            'need to load detail for report from Report Value object

            modReports.InitReport(objReportValues, Nothing)
            objReportValues = Nothing
        End If

        prgEmployeeImport.Visible = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        SubcontractorImport = blnOK

        Exit Function

Err_Handler:

        ' Errors are re-raised to the caller with the source renamed when it was "NORSAVEL".
        ' On this path the progress bar and cursor are not reset.
        If objOpenReader IsNot Nothing Then objOpenReader.Close()
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCSVEmployeeImport.SubcontractorImport"
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function


    End Function


#End Region

End Class
