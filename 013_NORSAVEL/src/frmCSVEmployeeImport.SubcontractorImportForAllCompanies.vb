' Reads a CSV of subcontractor details, matches each data row by staff number against all
' employees, copies the accepted fields onto the stored employee record, saves it, and records
' audit rows for the fields it reports on. SubcontractorImportForAllCompanies drives the work: it
' counts lines for the progress bar, reopens the file, drops the first line, splits up to nine
' comma-separated fields per row, and calls SelectEmployeeRecordByStaffNo on the first field to
' decide whether the rest of the row is applied. Audit rows collect in colAudit for one row and
' are inserted before the next row is read. A successful audit insert triggers an anomaly report
' at the end. Once processed, the source file is copied to a new name in the same folder and then
' deleted.
Imports VELRERIX

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matches the trimmed staff number against each employee's StaffNo, ignoring case, and the
    ''' first match wins. rlngFKEmployee is -1 and the result False when nothing matches or the
    ''' collection is empty. Errors are raised again, with the source renamed when it was
    ''' "NORSAVEL".
    ''' </summary>
    Public Function SelectEmployeeRecordByStaffNo(ByVal vstrStaffNO As String, ByVal vcolEmployees As VELRERIX.clsEmployees, ByRef rlngFKEmployee As Integer) As Boolean
        'Currently only to see if employee Staffno exists on Database

        On Error GoTo ErrorHandler

        Dim objEmployee As VELRERIX.clsEmployee
        Dim lngCount As Integer
        Dim blnFound As Boolean = False

        rlngFKEmployee = -1

        Dim strStaffNo As String = Trim(vstrStaffNO)


        For lngCount = 1 To vcolEmployees.Count

            objEmployee = vcolEmployees.Item(lngCount)

            ' Both sides are upper-cased, so an input of " ab12 ", trimmed to "ab12", matches a
            ' stored StaffNo of "AB12"; the stored value is not trimmed, so "AB12 " in the
            ' collection would not match.
            If UCase(objEmployee.StaffNo) = UCase(strStaffNo) Then

                rlngFKEmployee = objEmployee.PKEmployee
                blnFound = True
                Exit For

            End If
            objEmployee = Nothing
        Next lngCount


        ' blnFound already follows rlngFKEmployee here, so an employee whose PKEmployee is -1 is
        ' reported as not found even though it matched.
        If rlngFKEmployee = -1 Then
            blnFound = False
        End If

        Return blnFound

ErrorHandler:

        Dim tmpex As ErrObject = Err()
        If UCase(tmpex.Source) = "NORSAVEL" Then
            tmpex.Source = "frmCSVEmployeeImport.IdentifyEmployeeRecordByStaffNo"
        End If

        tmpex.Raise(Err.Number, tmpex.Source, Err.Description)

        tmpex = Nothing

    End Function

    ''' <summary>
    ''' Returns False without reading anything when the path does not exist; otherwise the result is
    ''' the last value given to blnSuccess, from the company employee select.
    ''' </summary>
    Private Function SubcontractorImportForAllCompanies(ByVal vstrFilePath As String) As Boolean
        On Error GoTo ErrorHandler

        Dim sOnebyte As String
        Dim blnFieldError As Boolean
        Dim blnUpdateChange As Boolean
        Dim blnError As Boolean
        Dim blnReportOnly As Boolean
        Dim strComparison As String
        Dim blnRecordOK As Boolean
        Dim lngCountOflineRead As Integer
        ' Captured once so every audit row and the report date range use the same day, even if the
        ' run crosses midnight.
        Dim dtmToday As Date = Today
        Dim blnTExist As Boolean
        Dim iaoedit As String
        Dim lngCounter As Integer
        Dim lngUpdateCounter As Integer
        Dim lngErrorCount As Integer
        Dim lngAuditInsertCounter As Integer
        Dim colLunicodes As clsLUNICodes

        Dim lngFKEmployee As Integer

        Dim colAudit As clsAudits
        Dim colEmployees As clsEmployees
        Dim colSelectedEmployees As clsEmployees
        Dim objEmployee As clsEmployee = New clsEmployee
        Dim colAllCompanyEmployees As clsEmployeesForCompanys
        Dim blnAllCompanies As Boolean

        Dim objAudit As clsAudit
        Dim strText As String

        Dim blnDataOK As Boolean
        Dim blnSuccess As Boolean
        Dim lineOnRead As String
        Dim lngCurrentEmployeeCount As Integer
        Dim strTitle As String
        Dim strBackupfileName As String
        Dim strPath As String
        Dim strFirstBit As String
        Dim lngPathPosition As Integer

        Dim acctSoftInFile As System.IO.StreamReader


        blnSuccess = True
        blnError = False
        strText = ""

        Cursor.Current = Cursors.WaitCursor

        ' Dir returns an empty string when nothing matches the path, so a missing file ends the
        ' function with its default False result before any data is loaded.
        If Len(Dir(vstrFilePath)) = 0 Then
            Cursor.Current = Cursors.Default

            Exit Function
        End If

        ' Within this function the setting held here only chooses the backup file name.
        blnAllCompanies = gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee

        'First select all employees.
        colEmployees = New clsEmployees

        ' colEmployees holds every employee and is the list that staff numbers from the file are
        ' matched against.
        blnSuccess = gobjVELRERIX.TorteTecSelectEntities("Employee", clsQTACBL.TorteTecFieldSelectionEnum.NoParent, colEmployees, Nothing, clsQTACBL.TorteTecSortOrderEnum.Unsorted)

        'Need to do select emplyees for company also to compare data
        colAllCompanyEmployees = New clsEmployeesForCompanys

        ' blnSuccess is not assigned after this call, so its result becomes the function's return
        ' value.
        blnSuccess = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, True, colAllCompanyEmployees, 0, clsQTACBL.TorteTecSortEmployeeField.Surname, False, clsQTACBL.TorteTecSearchField.NoSearch, clsQTACBL.TorteTecSearchComparison.NoComparison, "", clsQTACBL.qgDisplayLevelsEnum.qgAllLevels, -1, clsQTACBL.qgDisplayLevelsEnum.qgAllLevels, -1, clsQTACBL.qgDisplayLevelsEnum.qgAllLevels, -1, clsQTACBL.qgDisplayLevelsEnum.qgAllLevels, 0, clsQTACBL.enmEmployeeTypeSelection.AllEmployees)

        colAudit = New clsAudits

        'Open file and check number of lines
        acctSoftInFile = System.IO.File.OpenText(vstrFilePath)

        ' The first pass only counts lines, header included. Example: a header plus 20 rows sets
        ' Maximum to 21, while Value is advanced 20 times.
        While acctSoftInFile.EndOfStream <> True
            lineOnRead = acctSoftInFile.ReadLine
            lngCountOflineRead = lngCountOflineRead + 1
        End While


        With prgEmployeeImport
            .Minimum = 0
            .Maximum = lngCountOflineRead
            .Value = 0
            .Visible = True
        End With

        'Close and Dispose of current instance of acct soft reader
        acctSoftInFile.Close()
        acctSoftInFile.Dispose()
        acctSoftInFile = Nothing

        ' Reopened so the second pass starts again from the first line.
        acctSoftInFile = System.IO.File.OpenText(vstrFilePath)


        With acctSoftInFile


            ' blnRecordOK is True only for the first iteration, which uses it to drop the header
            ' line.
            blnRecordOK = True

            While .EndOfStream <> True

                blnError = False

                If blnRecordOK = True Then
                    blnRecordOK = False
                    ' The first line is read and dropped, then the first data row is read; a file
                    ' holding only one line leaves the loop with nothing updated.
                    lineOnRead = .ReadLine
                    If .EndOfStream <> True Then
                        lineOnRead = .ReadLine
                    Else
                        Exit While
                    End If
                Else
                    lineOnRead = .ReadLine
                End If


                ' Each pass takes one field off the front of lineOnRead; columns past the ninth
                ' are never read, and a row with fewer columns gives empty strings for the missing
                ' ones.
                For lngCurrentEmployeeCount = 1 To 9 Step 1
                    'Do field by field

                    blnFieldError = False

                    strComparison = ""

                    sOnebyte = LeftString(lineOnRead, 1)

                    ' lngPathPosition marks the end of the current field, the comma position or 0
                    ' for the last field, and decides how lineOnRead is shortened once the field
                    ' is handled.
                    lngPathPosition = InStr(1, lineOnRead, ",")
                    If lngPathPosition > 0 Then

                        strComparison = LeftString(lineOnRead, lngPathPosition - 1)

                    Else

                        strComparison = lineOnRead

                    End If

                    If sOnebyte = """" Then ' current position starts with a "

                        If lngPathPosition = 0 Then


                        Else

                            ' For a quoted field the end moves to the character after the closing
                            ' quote. Example: for "Smith, J",S the comma is at 7 and the closing
                            ' quote at 10, so strComparison takes the first 10 characters and
                            ' lngPathPosition becomes 11, the comma after the quote.
                            lngPathPosition = InStr(2, lineOnRead, """")
                            ' With no closing quote lngPathPosition stays 0, so strComparison
                            ' keeps the text up to the first comma and the rest of the line is
                            ' dropped.
                            If lngPathPosition > 0 Then
                                strComparison = LeftString(lineOnRead, lngPathPosition)
                                lngPathPosition = lngPathPosition + 1
                            End If

                        End If
                        ' Every double quote in the value is removed, including doubled quotes
                        ' inside it; an unquoted field keeps any quotes it contains.
                        strComparison = Replace(strComparison, """", "")

                    End If

                    strComparison = Trim(strComparison)

                    ' blnTExist and blnDataOK are set only here, so field 1 decides for the whole
                    ' row whether fields 2 to 9 are applied.
                    If lngCurrentEmployeeCount = 1 Then
                        'Find who we are melting about

                        If SelectEmployeeRecordByStaffNo(strComparison, colEmployees, lngFKEmployee) Then


                            blnTExist = True
                            ' blnDataOK is True only when no employee matched, and then the Select
                            ' below does not run, so each blnDataOK test inside it is False:
                            ' "empty And blnDataOK" never fires and "non-empty Or blnDataOK"
                            ' reduces to non-empty.
                            blnDataOK = False


                            colSelectedEmployees = New clsEmployees

                            ' Loads the record by primary key into a fresh collection; the edits
                            ' below go to its first item.
                            blnUpdateChange = gobjVELRERIX.TorteTecSelectEntity("Employee", lngFKEmployee, colSelectedEmployees)

                            If blnUpdateChange Then

                                objEmployee = colSelectedEmployees.Item(1)

                            End If

                        Else


                            ' This message never reaches an audit row, since audits need blnTExist
                            ' and strText is cleared after each field; the row is just counted in
                            ' lngErrorCount.
                            blnTExist = False
                            blnDataOK = True
                            blnFieldError = True

                            strText = "Staff Number " & strComparison & " does not exist"

                        End If

                    End If

                    If blnTExist = True Then

                        ' strText doubles as the audit description: a field label for an accepted
                        ' value, an error message for a rejected one, or empty for no audit row.
                        strText = ""

                        With objEmployee

                            Select Case lngCurrentEmployeeCount


                                Case 1

                                    strText = "Staff No."

                                    If Len(strComparison) > 0 Then

                                        ' The match ignores case, so the file's casing replaces
                                        ' the stored staff number.
                                        .StaffNo = strComparison

                                        If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                                            ' With UseSystemDate set, the email password is set to
                                            ' the staff number as well.
                                            .EmailPassword = .StaffNo
                                        End If

                                        .Subcontractor = True

                                        colLunicodes = New clsLUNICodes

                                        ' The code list is reloaded for each matched row; when the
                                        ' lookup of "X" returns True, the value it leaves in
                                        ' lngCounter becomes FKLUNICode, otherwise FKLUNICode is
                                        ' unchanged.
                                        SelectLUNICodeRecords(colLunicodes)
                                        If IdentifyLUNICodeRecord("X", colLunicodes, lngCounter) Then
                                            .FKLUNICode = lngCounter
                                        End If

                                    End If

                                Case 2 'Business type
                                    strText = "Business Type"

                                    If Trim(strComparison) = "" And blnDataOK Then

                                        blnError = True
                                        blnFieldError = True
                                        strText = "Business Type must be entered"
                                    End If

                                    If Len(Trim(strComparison)) > 0 Then

                                        iaoedit = Trim(UCase(strComparison))


                                        ' Input is upper-cased, so "s" works too; S stores 0, P
                                        ' stores 1, T stores 2 and C stores 3. An empty value
                                        ' leaves BusinessType unchanged and writes the label audit
                                        ' row with an empty value.
                                        Select Case iaoedit


                                            Case "S"
                                                .BusinessType = 0


                                            Case "C"
                                                .BusinessType = 3


                                            Case "P"
                                                .BusinessType = 1

                                            Case "T"
                                                .BusinessType = 2


                                            Case Else
                                                blnError = True
                                                blnFieldError = True
                                                strText = "Invalid Business Type for employee"

                                        End Select

                                    End If


                                Case 3

                                    If (Len(Trim(strComparison)) > 0) Or (blnDataOK = True) Then
                                        ' The name is cut to 56 characters before trimming; an
                                        ' empty value sets no label, so no audit row and the
                                        ' stored name stays.
                                        .TradingName = Trim(LeftString(strComparison, 56))
                                        strText = "Trading Name"
                                    End If

                                Case 4 ' subcontractor utr
                                    strText = "Subcontractor UTR"
                                    ' Up to 10 characters after trimming are accepted, and 11 or
                                    ' more is rejected before the numeric check. Example:
                                    ' 0123456789 passes and, through CDbl, is stored as 123456789
                                    ' without its leading zero.
                                    If Len(Trim(strComparison)) > 10 Then

                                        blnError = True
                                        blnFieldError = True
                                        strText = "Subcontractor UTR must be less than 10 numerics."

                                    Else

                                        If (blnDataOK = True) Or (Len(Trim(strComparison)) > 0) Then

                                            If IsNumericNet(Trim(strComparison)) Then

                                                .SubContractorUTR = CDbl(strComparison)

                                            Else

                                                blnError = True
                                                blnFieldError = True
                                                strText = "Subcontractor UTR is in an invalid format"
                                            End If

                                        Else
                                            ' An empty UTR writes no audit row and keeps the
                                            ' stored value.
                                            strText = ""
                                        End If

                                    End If

                                    ' Refreshed once per matched row at this field; DoEvents lets
                                    ' the form repaint during the loop.
                                    lblInfo.Text = vbCrLf & "Processing Subcontractor " & .TradingName & " " & .Surname & " " & .SubContractorUTR
                                    Application.DoEvents()

                                Case 5
                                    strText = "Company Registration Number"

                                    If IsNumericNet(Trim(strComparison)) Then
                                        .CompanyRegistrationNumber = Trim(strComparison)

                                    Else

                                        ' A value that is not numeric must have letters in its
                                        ' first two characters and digits in its last six.
                                        ' Example: SC123456 passes; S1234567 fails on the second
                                        ' character. Only those positions are checked.
                                        If (InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", LeftString(UCase(Trim(strComparison)), 1)) > 0) And (InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(UCase(Trim(strComparison)), 2, 1)) > 0) And (IsNumericNet(RightString(Trim(strComparison), 6))) Then
                                            .CompanyRegistrationNumber = Trim(strComparison)

                                        ElseIf Len(Trim(strComparison)) = 0 Then

                                            ' An empty number keeps the stored value and writes no
                                            ' audit row.
                                            strText = ""

                                        Else

                                            blnError = True
                                            blnFieldError = True
                                            strText = "Company Registration Number is in an invalid format"

                                        End If

                                    End If


                                ' Same length and numeric rules as the subcontractor UTR, but no
                                ' label is set, so a valid value writes no audit row; only errors
                                ' are audited.
                                Case 6
                                    If Len(Trim(strComparison)) > 10 Then

                                        blnError = True
                                        blnFieldError = True
                                        strText = "Partnership UTR must be less than 10 numerics."

                                    Else

                                        If (blnDataOK = True) Or (Len(Trim(strComparison)) > 0) Then

                                            If IsNumericNet(Trim(strComparison)) Then

                                                .PartnershipUTR = CDbl(strComparison)

                                            Else

                                                blnError = True
                                                blnFieldError = True
                                                strText = "Partnership UTR is in an invalid format"
                                            End If

                                        End If

                                    End If

                                Case 7
                                    ' Only a non-empty name is applied and audited, cut to 56
                                    ' characters after trimming.
                                    If Len(Trim(strComparison)) > 0 Then
                                        strText = "Partnership Name"
                                        .PartnershipName = LeftString(Trim(strComparison), 56)
                                    End If

                                Case 8 ' tax basis
                                    ' The label stays set when the value is empty, so each matched
                                    ' row gets a Tax Basis audit row with either the label or an
                                    ' error.
                                    strText = "Tax Basis"

                                    If Trim(strComparison) = "" And blnDataOK Then

                                        blnError = True
                                        blnFieldError = True
                                        strText = "Tax Basis must be entered"
                                    End If


                                    If Len(Trim(strComparison)) > 0 Then

                                        iaoedit = Trim(UCase(strComparison))


                                        ' G sets CT0, N sets CT and H sets CTI; field 9 reads
                                        ' CurTaxCode next, so this field has to be handled before
                                        ' it.
                                        Select Case iaoedit

                                            Case "G"

                                                .CurTaxCode = "CT0"

                                            Case "N"

                                                .CurTaxCode = "CT"

                                            Case "H"

                                                .CurTaxCode = "CTI"

                                            Case Else
                                                blnError = True
                                                blnFieldError = True
                                                strText = "Invalid Tax Basis for employee"
                                        End Select
                                    End If


                                Case 9
                                    strText = "Verification Number"


                                    ' CurTaxCode is the value just set by field 8, or the stored
                                    ' one when field 8 was empty or rejected.
                                    If Len(Trim(strComparison)) = 0 And (.CurTaxCode = "CTI") Then

                                        blnError = True
                                        blnFieldError = True
                                        strText = "Subcontractor on higher rate MUST have a verfication number"""

                                    ElseIf Len(Trim(strComparison)) > 0 Then


                                        ' A value must start with V and have numeric characters in
                                        ' positions 2 to 11 before its length is looked at.
                                        If (LeftString(Trim(strComparison), 1) <> "V") Then


                                            blnError = True
                                            blnFieldError = True
                                            strText = "Invalid Verification Number for employee"

                                        ElseIf Not IsNumericNet(Mid(Trim(strComparison), 2, 10)) Then


                                            blnError = True
                                            blnFieldError = True
                                            strText = "Invalid Verification Number for employee"

                                        ElseIf (Len(Trim(strComparison)) = 12) Then

                                            ' Example: V1234567890A, 12 characters ending in a
                                            ' letter, is stored; a 12-character value ending in a
                                            ' digit is neither stored nor flagged, and its label
                                            ' audit row is still written.
                                            If (InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(RightString(Trim(strComparison), 1))) > 0) Then
                                                .SubcontractorVerificationNumber = Trim(strComparison)

                                            End If
                                        ElseIf (Len(Trim(strComparison)) = 13) Then

                                            ' A 13-character value needs letters in both of its
                                            ' last two positions. Example: V1234567890AB is
                                            ' stored, V1234567890A1 is rejected.
                                            If (InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(RightString(Trim(strComparison), 1)))) > 0 Then

                                                If (InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(Mid(Trim(strComparison), Len(Trim(strComparison)) - 1, 1)))) > 0 Then

                                                    .SubcontractorVerificationNumber = Trim(strComparison)

                                                Else

                                                    blnError = True
                                                    blnFieldError = True
                                                    strText = "Invalid Verification Number for employee"

                                                End If
                                            Else

                                                blnError = True
                                                blnFieldError = True
                                                strText = "Invalid Verification Number for employee"

                                            End If


                                        ElseIf Len(Trim(strComparison)) = 11 Then

                                            ' An 11-character value such as V1234567890 is stored
                                            ' as it is.
                                            .SubcontractorVerificationNumber = Trim(strComparison)


                                        ' Any other length is an error only for the CTI tax code;
                                        ' otherwise nothing is stored and the label audit row is
                                        ' written.
                                        ElseIf .CurTaxCode = "CTI" Then

                                            blnError = True
                                            blnFieldError = True
                                            strText = "Invalid Verification Number for employee"

                                        ElseIf (Len(Trim(strComparison)) = 0) Then

                                            ' This branch sits inside the non-empty case and is
                                            ' not reached, so an empty value without CTI keeps the
                                            ' label and writes an audit row with an empty value.
                                            strText = ""

                                        End If

                                    End If


                            End Select

                        End With


                    End If


                    ' NewValue is the field text from the file, not necessarily what was stored on
                    ' the record.
                    If blnTExist = True And Len(strText) > 0 Then

                        objAudit = New clsAudit

                        objAudit = colAudit.Add("")


                        With objAudit

                            ' Zero keys are written to the audit as -1.
                            If objEmployee.PKEmployee = 0 Or objEmployee Is Nothing Then
                                .FKEmployee = -1
                            Else
                                .FKEmployee = objEmployee.PKEmployee
                            End If

                            If objEmployee.FKCompany = 0 Then
                                .FKCompany = -1
                            Else
                                .FKCompany = objEmployee.FKCompany
                            End If

                            .DateChanged = FormatString(CStr(dtmToday), "dd/MM/yyyy")
                            .ChangeDescription = strText
                            .NewValue = strComparison
                        End With

                    End If

                    ' Drops the handled field and its comma. Example: after the quoted field
                    ' above, position 11 makes lineOnRead start at S; with no comma the line
                    ' becomes empty and later fields of this row are empty.
                    If lngPathPosition > 0 Then
                        lineOnRead = Mid(lineOnRead, lngPathPosition + 1)
                    Else
                        lineOnRead = ""
                    End If


                    strText = ""

                Next lngCurrentEmployeeCount

                ' The record is saved even when some of its fields were rejected; rejected input
                ' is never assigned, so those fields keep their previous values.
                If blnTExist = True Then

                    Dim blnResult As Boolean

                    ' A record marked Sent moves to SendAndUpdate; other statuses are left as they
                    ' are.
                    If objEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        objEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End If
                    blnResult = gobjVELRERIX.TorteTecUpdateEntity("employee", objEmployee)

                    If blnResult Then


                        lngUpdateCounter = lngUpdateCounter + 1
                    End If
                Else
                    ' Counts rows whose staff number matched nobody; a matched row whose save
                    ' fails is counted in neither total.
                    lngErrorCount = lngErrorCount + 1
                End If


                prgEmployeeImport.Value = prgEmployeeImport.Value + 1

                ' The row's audits are inserted right after its save, and blnReportOnly turns True
                ' on the first successful insert; colAudit is then replaced so each row's audits
                ' go in once.
                For lngAuditInsertCounter = 1 To colAudit.Count Step 1

                    If gobjVELRERIX.TorteTecInsertEntity("Audit", colAudit.Item(lngAuditInsertCounter), -1) Then
                        blnReportOnly = True
                    End If
                Next lngAuditInsertCounter

                colAudit = New clsAudits

            End While

        End With


        lblInfo.Text = lblInfo.Text & vbCrLf & lngUpdateCounter & " Subcontractors Updated. " & vbCrLf & lngErrorCount & " Subcontractors not found."


        ' Closed before the copy and delete below, since Windows will not delete a file that is
        ' still open.
        acctSoftInFile.Close()
        acctSoftInFile.Dispose()
        acctSoftInFile = Nothing

        'Get path of file then take the first section of the file - we are coping in the main talmevik folder
        If System.IO.File.Exists(vstrFilePath) Then

            strPath = vstrFilePath

            'Get File name and find position

            strTitle = GetFileNameFromFileSpec(strPath)

            ' The folder part is everything before the first occurrence of the file name in the
            ' path. Example: if strTitle is subs.csv in C:\Imports\subs.csv, InStr gives 12 and
            ' strFirstBit is C:\Imports\.
            lngPathPosition = InStr(1, strPath, strTitle)

            'Now things have a position we can get all the path bit

            strFirstBit = LeftString(strPath, (lngPathPosition - 1))

            ' Copy overwrites a file that already has the backup name; the original is then
            ' deleted, so a later run will not find it at the same path.
            If blnAllCompanies = False Then
                strBackupfileName = strFirstBit & gobjGlobalData.CurrentCompany.CompanyName & " Subcontractor Update " & FormatString(CStr(Now), "dd-mm-yyyy mm-hh") & ".csv"
                System.IO.File.Copy(strPath, strBackupfileName, True)
                System.IO.File.Delete(strPath)
            Else
                strBackupfileName = strFirstBit & "Subcontractor Update " & FormatString(CStr(Now), "dd-mm-yyyy mm-hh") & ".csv"
                System.IO.File.Copy(strPath, strBackupfileName, True)
                System.IO.File.Delete(strPath)
            End If

        End If

        ' The anomaly report runs only when at least one audit row was inserted during the run.
        If blnReportOnly Then

            'Printout fields that have changed since the update.
            'First, define what we going to print out
            gObjReportValues = New clsReportValues

            With gObjReportValues

                .ReportId = 121

                .CompanyId = -1

                ' Reads the configuration again rather than blnAllCompanies; both come from the
                ' same setting.
                If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee = True Then
                    .CompanyName = "All Companies anomalies"
                Else
                    .CompanyName = "Subcontractor Update anomalies"
                End If

                .PrintPreview = True

                .CSVEmpImport = True

                ' The report covers today alone, matching the date written on each audit row.
                .DateFrom = FormatString(CStr(dtmToday), "dd/mm/yyyy")

                .DateTo = FormatString(CStr(dtmToday), "dd/mm/yyyy")

                'Build Full Selection Code
                .SelectionCode = BuildReportSelectionCode()


            End With
            'Second, initialize report
            InitReport(gObjReportValues, Nothing)


            ' The global report values are cleared once InitReport returns.
            gObjReportValues = Nothing

            colAudit = Nothing

        End If

        prgEmployeeImport.Visible = False

        Cursor.Current = Cursors.Default

        Return blnSuccess

ErrorHandler:

        ' Errors are raised again to the caller, with the source renamed when it was "NORSAVEL".
        Dim tmpex As ErrObject = Err()
        If UCase(tmpex.Source) = "NORSAVEL" Then
            tmpex.Source = "frmCSVEmployeeImport.SubcontractorImportForAllCompanies"
        End If

        ' Closes the reader if the error came while the file was open, so it is not left locked;
        ' in that case the file is neither copied nor deleted.
        If acctSoftInFile IsNot Nothing Then
            acctSoftInFile.Close()
            acctSoftInFile.Dispose()
            acctSoftInFile = Nothing
        End If

        tmpex.Raise(Err.Number, tmpex.Source, Err.Description)

        tmpex = Nothing

    End Function

End Class
