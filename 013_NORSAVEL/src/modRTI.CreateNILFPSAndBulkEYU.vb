' Two CSV importers turn spreadsheet rows into RTI submissions, and a third routine opens the FPS
' resubmission dialog. CreateNILFPS groups lines into employer blocks. It submits a nil FPS per
' block, with the listed employees given the block's date as their leave date. CreateBulkEYU
' batches employees by the company reference in column 1. It fills each employee's IRPR number,
' tax code and taxable pay, submits an EYU batch whenever the company changes, and writes
' unmatched employees to a text report. Each routine sets a mode flag and the test-or-live
' submission address on the shared gobjGlobalData before working, and clears its flag when it
' finishes.
Imports NORSAVEL.modEnums

Partial Module modRTI
    Public Function CreateNILFPS(ByVal vstrImportFile As String, ByVal vblnVSIPS As Boolean) As Boolean
        Dim mblnAdded As Boolean = False
        Dim mlngAORef As Integer
        Dim mobjTALMEVIKCompanies As VELRERIX.clsCompanys
        Dim mobjTALMEVIKCompany As VELRERIX.clsCompany
        Dim mobjTALMEVIKEmployees As VELRERIX.clsEmployees
        Dim mobjTALMEVIKEmployee As VELRERIX.clsEmployee
        Dim mobjTALMEVIKEmployeeNew As VELRERIX.clsEmployee
        Dim mobjTALMEVIKEmployeeAll As VELRERIX.clsEmployees
        Dim vstrIRPRNumber As String = ""
        Dim vstrLineData() As String
        Dim vintLineCount As Integer
        Dim vintColumnNum As Integer
        Dim vstrColumnData As String
        Dim mobjQTACLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim vstrLUPayFrequencyName As String
        Dim vlngLUPayFrequencyID As Integer
        Dim strSQL As String
        Dim vintEmployeeID As Integer
        Dim recAllChangedEmployees As ADODB.Recordset

        Try

            ' vblnVSIPS selects a fixed test submission address and sets FBITest; otherwise the
            ' configured live address is used. CreateBulkEYU makes the same switch.
            If vblnVSIPS Then
                gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
                gobjGlobalData.FBITest = True
            Else
                gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
                gobjGlobalData.FBITest = False
            End If

            ' The nil-return flag stays True for the whole import and is cleared both after
            ' success and in the error handler. The other fields are reset so that a first group
            ' whose lookups fail carries -1 as pay frequency and 0 as pay period.
            gobjGlobalData.FPSNilReturn = True
            gobjGlobalData.FPSNilReturnSubmissionDate = CDate("01/01/1800")
            gobjGlobalData.FPSNilReturnPKLUPayFrequency = -1
            gobjGlobalData.FPSNilReturnTaxDistrict = ""
            gobjGlobalData.FPSNilReturnTaxRef = ""
            gobjGlobalData.FPSNilReturnPayPeriod = 0

            ' Using disposes the parser and closes the file, even when an exception leaves through
            ' the outer Catch.
            Using mobjCSVFile As New Microsoft.VisualBasic.FileIO.TextFieldParser(vstrImportFile)

            With mobjCSVFile
                .TextFieldType = FileIO.FieldType.Delimited
                .SetDelimiters(",")

                vintLineCount = 0
                vintColumnNum = 0

                Do While Not .EndOfData
                    Try
                        ' The counter rises before ReadFields, so a malformed line still counts
                        ' towards the header test below.
                        vintLineCount = vintLineCount + 1
                        vstrLineData = .ReadFields()
                        If vintLineCount > 1 Then
                            vintColumnNum = 0
                            For Each vstrColumnData In vstrLineData
                                vintColumnNum = vintColumnNum + 1
                                ' Columns are handled strictly left to right. The previous group
                                ' is therefore submitted in column 1 before columns 2 to 5
                                ' overwrite the shared nil-return fields with the new group's
                                ' values.
                                Select Case vintColumnNum
                                    Case 1

                                        ' An empty column 1 marks a continuation line. mblnAdded
                                        ' goes False so columns 2 to 5 are ignored, but column 6
                                        ' still adds its employees to the group opened by the last
                                        ' non-empty line. This relies on an earlier line with
                                        ' column 1 filled having created mobjTALMEVIKEmployees.
                                        If vstrColumnData <> "" Then

                                            If vintLineCount >= 2 Then

                                                ' A previous group is submitted only if its tax
                                                ' reference found a company. Otherwise its employees
                                                ' are discarded when the collection is replaced
                                                ' below.
                                                mlngAORef = -1

                                                If Not mobjTALMEVIKCompany Is Nothing Then
                                                    ' The pay period is passed as both the first and the
                                                    ' last period.
                                                    If SubmitRTIDocument(qgRTISubmissionTypeEnum.qgTALMEVIKTypeNilFPS, mobjTALMEVIKCompany, gobjGlobalData.FPSNilReturnPKLUPayFrequency, gobjGlobalData.FPSNilReturnPayPeriod, gobjGlobalData.FPSNilReturnPayPeriod, , , mobjTALMEVIKEmployees, mlngAORef) Then

                                                    End If
                                                Else

                                                End If
                                            End If

                                            mblnAdded = True

                                            gobjGlobalData.FPSNilReturnTaxDistrict = vstrColumnData

                                            ' A fresh collection per group, so employees never
                                            ' carry over into the next submission.
                                            mobjTALMEVIKEmployees = New VELRERIX.clsEmployees

                                        Else
                                            mblnAdded = False
                                        End If


                                    Case 2

                                        If mblnAdded Then
                                            gobjGlobalData.FPSNilReturnTaxRef = vstrColumnData


                                            mobjTALMEVIKCompanies = New VELRERIX.clsCompanys
                                            ' The first company matching the tax reference is
                                            ' used, and its account office reference is stored
                                            ' globally. If none matches, the company is cleared
                                            ' and this group is not submitted.
                                            If gobjVELRERIX.TorteTecSelectCompanyByTaxRef(gobjGlobalData.FPSNilReturnTaxRef, mobjTALMEVIKCompanies) Then
                                                mobjTALMEVIKCompany = mobjTALMEVIKCompanies.Item(1)
                                                gobjGlobalData.FPSNilReturnAORef = mobjTALMEVIKCompany.AccountOfficeRef
                                            Else
                                                mobjTALMEVIKCompany = Nothing
                                            End If
                                        End If

                                    Case 3

                                        If mblnAdded Then
                                            ' CDate follows the current culture's date format.
                                            ' Text it cannot parse raises an exception that ends
                                            ' the whole import through the outer Catch, since only
                                            ' malformed-line errors are caught per line.
                                            gobjGlobalData.FPSNilReturnSubmissionDate = CDate(vstrColumnData)
                                        End If

                                    Case 4
                                        If mblnAdded Then
                                            vstrLUPayFrequencyName = ""

                                            mobjQTACLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
                                            gobjGlobalData.FPSNilReturnPKLUPayFrequency = -1
                                            ' Pay frequency is resolved in three steps: load all
                                            ' pay-frequency lookup rows, map the column 4 letter
                                            ' to a frequency name, then find that name's record
                                            ' ID. A failure at any step leaves -1.
                                            If gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, mobjQTACLUPayFrequencys) Then
                                                If ReturnPayFreqFromLetter(vstrLUPayFrequencyName, vstrColumnData) Then
                                                    If IdentifyLUPayFrequencyRecord(vstrLUPayFrequencyName, mobjQTACLUPayFrequencys, vlngLUPayFrequencyID) Then
                                                        gobjGlobalData.FPSNilReturnPKLUPayFrequency = vlngLUPayFrequencyID
                                                    End If
                                                End If
                                            End If
                                        End If

                                    Case 5
                                        If mblnAdded Then
                                            ' CInt rounds a decimal value to an integer.
                                            ' Non-numeric text raises an error that, as with the
                                            ' date, aborts the import.
                                            gobjGlobalData.FPSNilReturnPayPeriod = CInt(vstrColumnData)
                                        End If

                                    ' This column is handled whether or not mblnAdded is set, so
                                    ' continuation lines contribute employees.
                                    Case 6

                                        strSQL = ""

                                        vstrIRPRNumber = vstrColumnData

                                        recAllChangedEmployees = New ADODB.Recordset

                                        ' Single quotes in the IRPR number are doubled so the
                                        ' value stays inside the SQL string literal. Every
                                        ' employee row with that number is added, so one IRPR
                                        ' number can bring several employees into the group.
                                        strSQL = "select lngpkemployee from tblemployee where strirprnumber = '" & Replace(vstrIRPRNumber, "'", "''") & "'"

                                        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, recAllChangedEmployees, 1) Then

                                            ' When more than one employee shares the number,
                                            ' DoEvents lets the UI process pending messages before
                                            ' the rows are copied.
                                            If recAllChangedEmployees.RecordCount > 1 Then
                                                System.Windows.Forms.Application.DoEvents()
                                            End If

                                            ' BOF and EOF both True means an empty result, so
                                            ' MoveFirst runs only when a row exists.
                                            If Not (recAllChangedEmployees.BOF And recAllChangedEmployees.EOF) Then

                                                recAllChangedEmployees.MoveFirst()

                                                Do While Not recAllChangedEmployees.EOF

                                                    ' Rows with a null key are skipped.
                                                    If Not IsDBNull(recAllChangedEmployees.Fields("lngPKEmployee").Value) Then
                                                        vintEmployeeID = CInt(recAllChangedEmployees.Fields("lngPKEmployee").Value)

                                                        mobjTALMEVIKEmployeeAll = New VELRERIX.clsEmployees

                                                        If gobjVELRERIX.TorteTecSelectEntity("Employee", vintEmployeeID, mobjTALMEVIKEmployeeAll) Then

                                                            mobjTALMEVIKEmployee = mobjTALMEVIKEmployeeAll.Item(1)

                                                            ' Add creates a new entry in the group's collection,
                                                            ' and CopyTableObjectValues fills it from the loaded
                                                            ' employee. The edits below are therefore made on
                                                            ' that new entry.
                                                            mobjTALMEVIKEmployeeNew = mobjTALMEVIKEmployees.Add()

                                                            gobjVELRERIX.CopyTableObjectValues("Employee", mobjTALMEVIKEmployee, mobjTALMEVIKEmployeeNew)

                                                            ' Each entry gets an empty P451 status and the
                                                            ' group's column 3 date as its leave date.
                                                            mobjTALMEVIKEmployeeNew.P451Status = ""

                                                            mobjTALMEVIKEmployeeNew.LeaveDate = gobjGlobalData.FPSNilReturnSubmissionDate

                                                        End If

                                                    End If

                                                    ' Without MoveNext the loop would never reach EOF.
                                                    recAllChangedEmployees.MoveNext()

                                                Loop


                                            End If

                                            recAllChangedEmployees = Nothing


                                        End If

                                End Select

                            Next

                        End If

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' A line the parser cannot split is reported and skipped. Parsing resumes
                        ' at the next line, and the current group stays open.
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                Loop

                ' The last group has no following column 1 line to trigger its submission, so it
                ' is sent here once the file ends, under the same company-found rule.
                If Not mobjTALMEVIKCompany Is Nothing Then
                    If SubmitRTIDocument(qgRTISubmissionTypeEnum.qgTALMEVIKTypeNilFPS, mobjTALMEVIKCompany, gobjGlobalData.FPSNilReturnPKLUPayFrequency, gobjGlobalData.FPSNilReturnPayPeriod, gobjGlobalData.FPSNilReturnPayPeriod, , , mobjTALMEVIKEmployees, mlngAORef) Then

                    End If
                End If

            End With

            End Using

            ' The flag is cleared only after the completion message has been shown.
            DisplayInformationMessage("Import complete.")
            gobjGlobalData.FPSNilReturn = False

            Exit Function

        Catch mobjException As System.Exception

            gobjGlobalData.FPSNilReturn = False

            ' Err is populated from the caught exception. A source of NORSAVEL is replaced by the
            ' module and method name so that the message shows where the error arose.
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call NORSAVEL.modGeneric.DisplayErrorMessage(Err)
            End With

        End Try

    End Function

    ''' <summary>
    ''' Every line, including the first, is treated as data. The columns are: 1 company ref, 2 NI
    ''' number, 4 company tax reference, 5 company name, 7 IRPR number, 8 name, 9 tax code, 10 pay
    ''' period and 11 EYU taxable pay; columns 3 and 6 are ignored. An employee found under the
    ''' matching tax reference is copied into the batch and updated, and anyone else is listed in a
    ''' report. A batch is submitted when column 1 changes and again after the file ends.
    ''' </summary>
    Public Function CreateBulkEYU(ByVal vstrImportFile As String, ByVal vblnVSIPS As Boolean) As Boolean
        Dim mblnAdded As Boolean = False

        Dim mlngAORef As Integer

        Dim mobjTALMEVIKCompany As VELRERIX.clsCompany
        Dim mobjTALMEVIKCompaniesAll As VELRERIX.clsCompanys
        Dim mobjTALMEVIKEmployees As VELRERIX.clsEmployees
        Dim mobjTALMEVIKEmployee As VELRERIX.clsEmployee
        Dim mobjTALMEVIKEmployeeSelected As VELRERIX.clsEmployee
        Dim mobjTALMEVIKEmployeeAll As VELRERIX.clsEmployees
        Dim mcolMissingEmployees As Collection

        Dim vstrIRPRNumber As String = ""
        Dim vstrLineData() As String
        Dim vintLineCount As Integer
        Dim vintColumnNum As Integer
        Dim vstrColumnData As String
        Dim vintEmployeeID As Integer

        Dim vstrCoLaFm As String = ""

        Dim vintCurrentCoLaFm As Integer = 0
        Dim vintCompanyRef As Integer = 0
        Dim vintCurrentCoRef As Integer = 0

        Dim mdfr4NINumber As String = ""
        Dim mstrSQL As String = ""
        Dim mblnSkipLine As Boolean = True

        Dim vstrMissingEmployee As String = ""
        Dim vstrCompanyName As String = ""
        Dim mstrName As String = ""
        Dim vstrEmployeeMessage As String = ""
        Dim mdfr2CoTaxRef As String = ""
        Dim mblnMissingEmployee As Boolean

        Dim recAllEmployee As ADODB.Recordset


        Try

            ' Holds one text line per unmatched employee, to be written to a file after the
            ' import.
            mcolMissingEmployees = New Collection

            If vblnVSIPS Then
                gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
                gobjGlobalData.FBITest = True
            Else
                gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
                gobjGlobalData.FBITest = False
            End If

            ' BulkEYU is cleared in Finally, so it resets on every exit path.
            gobjGlobalData.BulkEYU = True

            Using mobjCSVFile As New Microsoft.VisualBasic.FileIO.TextFieldParser(vstrImportFile)

            With mobjCSVFile
                .TextFieldType = FileIO.FieldType.Delimited
                .SetDelimiters(",")

                vintLineCount = 0
                vintColumnNum = 0

                ' Created before the loop because the first line never triggers a submission in
                ' column 1, which is where later collections are created.
                mobjTALMEVIKEmployees = New VELRERIX.clsEmployees

                Do While Not .EndOfData
                    Try
                        vintLineCount = vintLineCount + 1
                        vstrLineData = .ReadFields()
                        ' The missing flag resets on each line so a miss does not leak into the
                        ' next line.
                        vintColumnNum = 0
                        mblnMissingEmployee = False
                        For Each vstrColumnData In vstrLineData

                            vintColumnNum = vintColumnNum + 1
                            Select Case vintColumnNum

                                Case 1

                                    ' The column text is compared numerically with the stored ref.
                                    ' vintCurrentCoRef is 0 until the first line sets it, so the
                                    ' first line never submits. On a change, the previous batch
                                    ' goes out with values still held from earlier lines: the pay
                                    ' period from the last line's column 10 and the company loaded
                                    ' at its column 4. For example, refs 5, 5, 7 submit both ref-5
                                    ' employees when the third line's column 1 is read.
                                    If vstrColumnData <> vintCurrentCoRef And vintCurrentCoRef <> 0 Then

                                        If Not mobjTALMEVIKCompany Is Nothing Then
                                            SubmitRTIDocument(qgRTISubmissionTypeEnum.qgTALMEVIKTypeBulkEYU, mobjTALMEVIKCompany, mobjTALMEVIKCompany.FKLUPayFrequency, vintCurrentCoLaFm, vintCurrentCoLaFm, , , mobjTALMEVIKEmployees, mlngAORef)
                                        End If

                                        mobjTALMEVIKCompaniesAll = New VELRERIX.clsCompanys
                                        ' vintCompanyRef still holds the previous line's lookup
                                        ' result here. Column 4 of the current line loads the
                                        ' company again from its own lookup.
                                        If gobjVELRERIX.TorteTecSelectEntity("Company", vintCompanyRef, mobjTALMEVIKCompaniesAll) Then
                                            mobjTALMEVIKCompany = mobjTALMEVIKCompaniesAll.Item(1)
                                        End If

                                        mobjTALMEVIKEmployees = New VELRERIX.clsEmployees


                                    End If

                                    ' CInt raises an error on non-numeric text, which ends the
                                    ' import because only malformed lines are caught per line.
                                    vintCurrentCoRef = CInt(vstrColumnData)

                                Case 2

                                    mdfr4NINumber = vstrColumnData

                                Case 3


                                Case 4

                                    mdfr2CoTaxRef = vstrColumnData

                                    recAllEmployee = New ADODB.Recordset

                                    ' Single quotes are doubled, and only the first employee row
                                    ' with this NI number is used.
                                    mstrSQL = "select lngpkemployee, lngfkcompany from tblemployee where strninumber = '" & Replace(mdfr4NINumber, "'", "''") & "'"

                                    If gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, recAllEmployee, 1) Then

                                        If Not (recAllEmployee.BOF And recAllEmployee.EOF) Then

                                            recAllEmployee.MoveFirst()

                                            If Not IsDBNull(recAllEmployee.Fields("lngPKEmployee").Value) Then
                                                vintEmployeeID = CInt(recAllEmployee.Fields("lngPKEmployee").Value)
                                                vintCompanyRef = CInt(recAllEmployee.Fields("lngFKCompany").Value)

                                                mobjTALMEVIKCompaniesAll = New VELRERIX.clsCompanys

                                                If gobjVELRERIX.TorteTecSelectEntity("Company", vintCompanyRef, mobjTALMEVIKCompaniesAll) Then

                                                    ' The employee is accepted only when their company's
                                                    ' tax reference equals column 4 exactly. The
                                                    ' employee record is then loaded, a new batch entry
                                                    ' is added and filled by copying, and
                                                    ' mobjTALMEVIKEmployee refers to that entry so
                                                    ' columns 7, 9 and 11 write into it.
                                                    If mobjTALMEVIKCompaniesAll.Item(1).TaxRef = mdfr2CoTaxRef Then
                                                        mobjTALMEVIKEmployeeAll = New VELRERIX.clsEmployees
                                                        If gobjVELRERIX.TorteTecSelectEntity("Employee", vintEmployeeID, mobjTALMEVIKEmployeeAll) Then

                                                            mobjTALMEVIKEmployeeSelected = mobjTALMEVIKEmployeeAll.Item(1)

                                                            mobjTALMEVIKEmployee = mobjTALMEVIKEmployees.Add()

                                                            gobjVELRERIX.CopyTableObjectValues("Employee", mobjTALMEVIKEmployeeSelected, mobjTALMEVIKEmployee)

                                                        End If
                                                    Else
                                                        ' The company is then taken from the column 4 tax
                                                        ' reference. The employee is reported as missing
                                                        ' either way.
                                                        mobjTALMEVIKCompaniesAll = New VELRERIX.clsCompanys
                                                        If gobjVELRERIX.TorteTecSelectCompanyByTaxRef(mdfr2CoTaxRef, mobjTALMEVIKCompaniesAll) Then
                                                            ' This company's key replaces vintCompanyRef, so the
                                                            ' company loaded below follows the tax reference
                                                            ' rather than the employee's own company.
                                                            vintCompanyRef = mobjTALMEVIKCompaniesAll.Item(1).PKCompany
                                                            mblnMissingEmployee = True
                                                        Else
                                                            mblnMissingEmployee = True
                                                        End If
                                                    End If

                                                End If

                                            End If

                                        Else
                                            ' No employee has this NI number.
                                            mblnMissingEmployee = True
                                        End If

                                    End If

                                    ' Whatever vintCompanyRef now holds becomes the current
                                    ' company: the employee's company, the company found by tax
                                    ' reference, or an earlier line's value when neither lookup
                                    ' set it. A failed load keeps the previous company.
                                    mobjTALMEVIKCompaniesAll = New VELRERIX.clsCompanys

                                    If gobjVELRERIX.TorteTecSelectEntity("Company", vintCompanyRef, mobjTALMEVIKCompaniesAll) Then
                                        mobjTALMEVIKCompany = mobjTALMEVIKCompaniesAll.Item(1)
                                    End If

                                    mblnSkipLine = False


                                Case 5

                                    vstrCompanyName = vstrColumnData

                                Case 6


                                Case 7

                                    ' Columns 7, 9 and 11 write only to the entry added in column
                                    ' 4 of this line. For a missing employee they are skipped, so
                                    ' no earlier entry is touched.
                                    If Not mblnMissingEmployee Then
                                        mobjTALMEVIKEmployee.IRPRNumber = vstrColumnData

                                    End If

                                Case 8

                                    mstrName = vstrColumnData

                                Case 9

                                    If Not mblnMissingEmployee Then
                                        mobjTALMEVIKEmployee.CurTaxCode = vstrColumnData

                                    End If

                                Case 10

                                    ' Because the submission happens at column 1 of a later line,
                                    ' the last line of a batch decides the pay period sent for it.
                                    vintCurrentCoLaFm = CInt(vstrColumnData)

                                Case 11

                                    ' The report line needs the company name and employee name
                                    ' from columns 5 and 8, which is why it is built here at the
                                    ' last column.
                                    If mblnMissingEmployee Then

                                        vstrMissingEmployee = "Company: " & vstrCompanyName & ", Name: " & mstrName & ", NI Number: " & mdfr4NINumber

                                        ' The key is Nothing, so duplicates are allowed and a
                                        ' repeated line is reported twice.
                                        mcolMissingEmployees.Add(vstrMissingEmployee, Nothing, Nothing, Nothing)

                                        mblnMissingEmployee = False

                                    Else

                                        ' CDbl follows the current culture's number format, and
                                        ' invalid text aborts the import.
                                        mobjTALMEVIKEmployee.EYUTaxablePay = CDbl(vstrColumnData)

                                    End If

                            End Select

                        Next

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' As in CreateNILFPS, an unparseable line is reported and skipped, and the
                        ' current batch stays open.
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                Loop

                ' The final batch is submitted here, passing False for the two optional arguments
                ' that the in-loop call leaves out.
                If Not mobjTALMEVIKCompany Is Nothing Then
                    SubmitRTIDocument(qgRTISubmissionTypeEnum.qgTALMEVIKTypeBulkEYU, mobjTALMEVIKCompany, mobjTALMEVIKCompany.FKLUPayFrequency, vintCurrentCoLaFm, vintCurrentCoLaFm, False, False, mobjTALMEVIKEmployees, mlngAORef)
                End If

            End With

            End Using

            ' The report is a heading followed by one line per missing employee, in file order.
            If mcolMissingEmployees.Count >= 1 Then

                Dim vintCount As Integer
                Dim objFS As System.IO.FileStream
                vstrEmployeeMessage = "The following employees could not be found :- " & vbCrLf & vbCrLf
                vstrMissingEmployee = ""
                For vintCount = 1 To mcolMissingEmployees.Count
                    vstrMissingEmployee = vstrMissingEmployee & mcolMissingEmployees.Item(vintCount) & vbCrLf
                Next

                Dim vstrPath As String = ""
                vstrPath = My.Application.Info.DirectoryPath & "\datafiles\BulkEYUMissingEmployees.txt"
                ' File.Create overwrites any report from an earlier import. The datafiles folder
                ' under the application directory must already exist.
                objFS = System.IO.File.Create(vstrPath)
                Dim info As Byte() = (New System.Text.UTF8Encoding(True)).GetBytes(vstrEmployeeMessage & vstrMissingEmployee)
                objFS.Write(info, 0, info.Length)
                objFS.Close()
                vstrPath = "Notepad.exe " & vstrPath
                ' Shell starts Notepad on the report and returns without waiting for it to close.
                Dim refresult As Double = Shell(vstrPath, AppWinStyle.NormalFocus)
            End If

            DisplayInformationMessage("Import complete.")

            gobjGlobalData.BulkEYU = False


        Catch ex As System.Exception

            gobjGlobalData.FPSNilReturn = False

            ' The error is reported in the same way as in CreateNILFPS; the Finally block clears
            ' BulkEYU afterwards.
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call NORSAVEL.modGeneric.DisplayErrorMessage(Err)
            End With


        Finally

            gobjGlobalData.BulkEYU = False

        End Try

    End Function


    ''' <summary>
    ''' Shows the FPS selection dialog in employee mode while the ResubmitFPS flag is set.
    ''' ShowDialog blocks until the form closes, and the flag is cleared afterwards.
    ''' </summary>
    Public Function ResubmitFPS() As Boolean
        Dim mdstResubmits As New DataSet
        Dim frm As frmFPSSelection
        Dim vstrSelection As String = "''"

        ' Any error jumps to ErrorHandler, which clears the flag and reports the error with the
        ' source set to this routine's name.
        On Error GoTo ErrorHandler

        gobjGlobalData.ResubmitFPS = True

        frm = New frmFPSSelection
        frm.EmployeeFPS = True
        frm.ShowDialog()

        frm = Nothing

        gobjGlobalData.ResubmitFPS = False

        Exit Function

ErrorHandler:

        gobjGlobalData.ResubmitFPS = False

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.ResubmitFPS"
            End If

            Call NORSAVEL.modGeneric.DisplayErrorMessage(Err)
        End With

    End Function

End Module
