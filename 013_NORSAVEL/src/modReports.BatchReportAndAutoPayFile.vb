' Launches two fixed report ids, finds Crystal field definitions in the current report's first
' table, pads bank reference numbers, and writes a comma-separated autopay file from a recordset.
' BuildAutoPayFile walks the recordset. On the first record it creates the file and writes the
' header. It then hands each row's cleaned values to SetAutoPayLineofFile, which reopens the same
' file to append one line. The two autopay procedures share the module-level file number
' mlngFreefile and the path built from gobjGlobalData.FilePath and FileName. SetReportFields reads
' the module-level mobjReport, which must already hold a loaded report.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SolviDex

Partial Module modReports

    '-----------Page 35 Procedures

    Public Function RunImportAnomalyReport(ByRef rfrmImportAnomlay As frmImport, _
                                   ByVal vobjInitialRptVal As clsReportValues)

        ' Every error jumps to ErrLabel and is raised again, so the caller gets an error rather
        ' than a False result; True is set only after InitReport returns.
        On Error GoTo ErrLabel

        ' The import form is closed before the report starts, so it is already gone if InitReport
        ' then fails.
        rfrmImportAnomlay.Close()

        ' Report id 62 is written into the values object that InitReport receives.
        vobjInitialRptVal.ReportId = 62

        modReports.InitReport(vobjInitialRptVal, Nothing)

        ' The parameter is ByVal, so this clears only the local reference; the caller's
        ' clsReportValues object is untouched.
        vobjInitialRptVal = Nothing

        RunImportAnomalyReport = True

        Exit Function

ErrLabel:
        With Err
            ' Only errors whose source is "NORSAVEL" are relabelled with this procedure's name.
            ' All others are re-raised with their own source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports.RunImportAnomalyReport"
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Follows the same steps as RunImportAnomalyReport but uses report id 63 and has no form to
    ''' close; with no declared return type, the result is an Object holding True.
    ''' </summary>
    Public Function RunBatchReport(ByVal vobjInitialRptVal As clsReportValues)

        On Error GoTo ErrLabel

        vobjInitialRptVal.ReportId = 63

        modReports.InitReport(vobjInitialRptVal, Nothing)

        vobjInitialRptVal = Nothing

        RunBatchReport = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports.RunBatchReport"
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Scans every field of the report's first table and assigns each ByRef output whose field name
    ''' matches, ignoring case; an output that finds no match keeps whatever the caller passed in.
    ''' </summary>
    Public Function SetReportFields(ByRef rcrxdbfieldDepartment As FieldDefinition, _
                 ByRef rcrxdbfieldLocation As FieldDefinition, _
                 ByRef rcrxdbfieldDivision As FieldDefinition, _
                 ByRef crxdbfieldStaffNo As FieldDefinition, _
                 ByRef crxdbfieldName As FieldDefinition, _
                 ByRef rcrxdbfieldCompany As FieldDefinition, _
                 ByVal vblnByKey As Boolean, _
                 ByVal vstrTempQueryName As String, _
         ByRef rcrxdbFieldClientNumber As FieldDefinition, _
         ByVal vblnJustField As Boolean) As Boolean

        'thid "Field" procedure does what the modGeneric.SetReportObject does but for Cryastal Fields

        Dim intCount As Integer

        On Error GoTo ErrLabel

        ' If mobjReport has no tables, or is not set, this access fails and the error is raised
        ' through ErrLabel.
        With mobjReport.Database.Tables(0)

            For intCount = 0 To .Fields.Count - 1

                ' vblnJustField takes priority over vblnByKey; in this mode the bare key column
                ' names are matched.
                If vblnJustField Then

                    'get just the department, .....so can be passed as an argument
                    If UCase(.Fields(intCount).Name) = UCase("lngFKDepartment") Then rcrxdbfieldDepartment = .Fields(intCount)
                    If UCase(.Fields(intCount).Name) = UCase("lngFKLocation") Then rcrxdbfieldLocation = .Fields(intCount)
                    If UCase(.Fields(intCount).Name) = UCase("lngFKDivision") Then rcrxdbfieldDivision = .Fields(intCount)
                    If UCase(.Fields(intCount).Name) = UCase("lngPKCompany") Then rcrxdbfieldCompany = .Fields(intCount)

                Else

                    If vblnByKey = True Then

                        ' In key mode names are matched in brace form built from the query name;
                        ' for example, vstrTempQueryName "qryTemp" matches a field named
                        ' "{QRYTEMP.LNGFKDEPARTMENT}" in any letter case.
                        If UCase(.Fields(intCount).Name) = UCase("{" & vstrTempQueryName & ".lngFKDepartment}") Then rcrxdbfieldDepartment = .Fields(intCount)
                        If UCase(.Fields(intCount).Name) = UCase("{" & vstrTempQueryName & ".lngFKLocation}") Then rcrxdbfieldLocation = .Fields(intCount)
                        If UCase(.Fields(intCount).Name) = UCase("{" & vstrTempQueryName & ".lngFKDivision}") Then rcrxdbfieldDivision = .Fields(intCount)
                        If UCase(.Fields(intCount).Name) = UCase("{" & vstrTempQueryName & ".lngPKCompany}") Then rcrxdbfieldCompany = .Fields(intCount)

                    Else

                        'get by name (for NONE GENERAL APPs)
                        If UCase(.Fields(intCount).Name) = UCase("strCompanyName") Then rcrxdbfieldCompany = .Fields(intCount)
                        ' In name mode the display-name columns are bound instead of the key
                        ' columns, and the same ByRef outputs receive them.
                        If UCase(.Fields(intCount).Name) = UCase("strDepartmentName") Then rcrxdbfieldDepartment = .Fields(intCount)
                        If UCase(.Fields(intCount).Name) = UCase("strLocationName") Then rcrxdbfieldLocation = .Fields(intCount)
                        If UCase(.Fields(intCount).Name) = UCase("strDivisionName") Then rcrxdbfieldDivision = .Fields(intCount)

                    End If

                End If

                ' Staff number, name and client number are matched whatever the mode; if two
                ' fields match, the later one in the table overwrites the earlier.
                If UCase(.Fields(intCount).Name) = UCase("strEmpStaffNo") Then crxdbfieldStaffNo = .Fields(intCount)
                If UCase(.Fields(intCount).Name) = UCase("strEmpName") Then crxdbfieldName = .Fields(intCount)

                If UCase(.Fields(intCount).Name) = UCase("strClientNumber") Then rcrxdbFieldClientNumber = .Fields(intCount)

            Next intCount

        End With

        SetReportFields = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports.SetReportFields"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    '-----------end of P35 procedures

    Public Function ValidateRefNumber(ByRef rstrBuildSocNo As String) As Boolean

        Dim intCount As Integer
        Dim strReturn As String
        Dim strThisChar As String
        Dim lngCount As Integer

        On Error GoTo ErrLabel

        'check for invalid chars

        For intCount = 1 To Len(rstrBuildSocNo)

            strThisChar = Mid(rstrBuildSocNo, intCount, 1)

            If Len(strThisChar) > 0 Then

                ' Only the letters A–Z and the digits 0–9 are counted, in either case; spaces and
                ' punctuation do not count toward the six needed.
                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789", UCase(strThisChar)) > 0 Then
                    lngCount = lngCount + 1
                End If

            End If

        Next intCount

        ' With fewer than six alphanumerics, "REFERENCE" is put in front and the result is cut to
        ' 18. For example, "AB-12" counts 4 and becomes "REFERENCEAB-12" (14 chars), and an empty
        ' input becomes "REFERENCE".
        If lngCount < 6 Then 'force the "well-known" NONE value
            strReturn = Left("REFERENCE" & rstrBuildSocNo, 18)
        Else
            ' A value that passes is kept as is; one longer than 18 characters is not shortened.
            strReturn = rstrBuildSocNo
        End If

        ' Short results are padded on the right with spaces to exactly 18. "REFERENCEAB-12" gains
        ' 4 spaces, and "ABC123XYZ" gains 9.
        If Len(strReturn) < 18 Then
            strReturn = strReturn & Space(18 - Len(strReturn))
        End If

        ' The result goes back to the caller through the ByRef argument.
        rstrBuildSocNo = strReturn

        ValidateRefNumber = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports.ValidateRefNumber"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Returns True unless an error is raised; an empty recordset creates no file and writes
    ''' nothing.
    ''' </summary>
    Private Function BuildAutoPayFile(ByVal vlngBacsFileType As qgBACSFormatEnum, _
                     ByVal vrstReportData As ADODB.Recordset, _
                     ByVal vblnBACSDeduction As Boolean) As Boolean

        On Error GoTo ErrLabel

        Dim strBankAccountBro As String
        Dim strPayChequeValue As String
        Dim strPerAutoPayRefNo As String
        Dim strBankAccountCo As String
        Dim strBankAccountName As String
        Dim strPayDate As String
        Dim strSortCodeCo As String
        Dim strSortCodeEmp As String

        BuildAutoPayFile = True

        With vrstReportData

            Do While Not .EOF

                ' The file is created only while on record 1, so the recordset must start at its
                ' first record and support AbsolutePosition; OpenMode.Output replaces any existing
                ' file at that path.
                If .AbsolutePosition = 1 Then
                    mlngFreefile = FreeFile()

                    '-----------------------------------
                    ' Create a new text file.
                    '-----------------------------------
                    Dim strFileOut As String
                    strFileOut = gobjGlobalData.FilePath & gobjGlobalData.FileName
                    FileOpen(mlngFreefile, strFileOut, OpenMode.Output)

                    '-----------------------------------
                    ' Write out header of file
                    '-----------------------------------
                    PrintLine(mlngFreefile, "DebitDate,BankRef,DBAcNo,DBAcType,DBSC,BenName,BenAcNo,BenAcType,BenSC,BenRef,Amount,RemAdvReq")
                    ' The file is closed right after the header because SetAutoPayLineofFile
                    ' reopens it by the same number in Append mode for every row.
                    FileClose(mlngFreefile)

                End If

                'on emp
                If (IsDBNull(.Fields("strBankSortCodeCompany").Value)) Then
                    ' A null company sort code leaves that column empty in the output line.
                    strSortCodeCo = ""
                Else
                    strSortCodeCo = RTrim(.Fields("strBankSortCodeCompany").Value)
                End If
                'on emp
                If (IsDBNull(.Fields("strBankAccountNoCompany").Value)) Then
                    strBankAccountCo = ""
                Else
                    strBankAccountCo = RTrim(.Fields("strBankAccountNoCompany").Value)
                End If

                'pad out client account to 8 chars with leading zeros
                strBankAccountCo = Right("00000000" & strBankAccountCo, 8)

                If (IsDBNull(.Fields("strBankSortCode").Value)) Then
                    strSortCodeEmp = ""
                Else
                    strSortCodeEmp = RTrim(.Fields("strBankSortCode").Value)
                End If

                strPayDate = FormatString(.Fields("dtmPayDate").Value, "dd/mm/yy")
                'on emp
                strBankAccountBro = RTrim(.Fields("strBankAccountNo").Value)

                'pad out emp account to 8 chars with leading zeros
                strBankAccountBro = Right("00000000" & strBankAccountBro, 8)
                'check field length on client! must be 8 e.g.

                If vblnBACSDeduction = False Then
                    ' When vblnBACSDeduction is set, the amount column comes from dblAmount
                    ' instead of dblNetPay; both go through the same currency format.
                    strPayChequeValue = FormatString(RTrim(.Fields("dblNetPay").Value), mstr_CURRENCY_FORMAT)
                Else
                    strPayChequeValue = FormatString(RTrim(.Fields("dblAmount").Value), mstr_CURRENCY_FORMAT)
                End If

                strPerAutoPayRefNo = RTrim(.Fields("strBOBSAutopayNo").Value)
                strBankAccountName = RTrim(.Fields("strBankAccountName").Value)

                ' Each record yields exactly one call, so the file ends up with one line per
                ' record after the header.
                Call SetAutoPayLineofFile(vlngBacsFileType, _
                          strPayDate, _
                          strBankAccountCo, _
                          strSortCodeCo, _
                          strBankAccountName, _
                          strBankAccountBro, _
                          strSortCodeEmp, _
                          strPerAutoPayRefNo, _
                          strPayChequeValue)

                ' The loop advances only after the line is written; if an earlier step raises an
                ' error, the current record is not written.
                .MoveNext()
            Loop

        End With

        Exit Function

ErrLabel:
        With Err
            ' Here the source is compared with the assembly name, not "NORSAVEL".
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.BuildAutoPayFile"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Builds one CSV line and appends it to the autopay file; only the NatWest format fills
    ''' strLine, so any other format reaches PrintLine with an empty string.
    ''' </summary>
    Private Function SetAutoPayLineofFile(ByVal vlngBacsFileType As qgBACSFormatEnum, _
                         ByVal vstrPayDate As String, _
                         ByVal vstrBankAccountCo As String, _
                         ByVal vstrSortCodeCo As String, _
                         ByVal vstrBankAccountName As String, _
                         ByVal vstrAccountNumber As String, _
                         ByVal vstrSortCode As String, _
                         ByVal vstrAutoPayRefEmp As String, _
                         ByVal vstrAmount As String) As Boolean

        Dim i As Integer
        Dim intLenCount As Integer
        Dim strLine As String

        strLine = ""

        On Error GoTo ErrLabel

        ' This assumes BuildAutoPayFile has already created the file and closed mlngFreefile;
        ' Append mode adds to the end of it.
        FileOpen(mlngFreefile, gobjGlobalData.FilePath & gobjGlobalData.FileName, OpenMode.Append)

        Select Case vlngBacsFileType

            ' The NatWest line has the same 12 columns as the header: the autopay reference fills
            ' both BankRef and BenRef, both account types are "00", and RemAdvReq is "N".
            Case qgBACSFormatEnum.qgNatWest

                ' Values coming from BuildAutoPayFile are already 8 characters, so these loops add
                ' zeros only for shorter accounts passed in some other way, for example "1234"
                ' becoming "00001234".
                intLenCount = Len(vstrBankAccountCo)

                'NatWest uses 8 digit Acount numbers with leading zeros
                If intLenCount < 8 Then
                    For i = 1 To 8 - intLenCount
                        ' VARIABLE WIDTH, THEREFORE A LEADING ZERO (COmpany Account)
                        vstrBankAccountCo = "0" & vstrBankAccountCo
                    Next
                End If

                intLenCount = Len(vstrAccountNumber)

                If intLenCount < 8 Then
                    For i = 1 To 8 - intLenCount
                        ' VARIABLE WIDTH, THEREFORE A LEADING ZERO (Employee Account)
                        vstrAccountNumber = "0" & vstrAccountNumber
                    Next
                End If

                'build line of file
                strLine = vstrPayDate & "," & _
                       vstrAutoPayRefEmp & "," & _
                       vstrBankAccountCo & ",00," & _
                       vstrSortCodeCo & "," & _
                       Replace(vstrBankAccountName, ",", " ") & "," & _
                       vstrAccountNumber & ",00," & _
                       vstrSortCode & "," & _
                       vstrAutoPayRefEmp & "," & _
                       vstrAmount & ",N"

        End Select

        'write the line
        PrintLine(mlngFreefile, strLine)
        ' Closing after each line leaves every written row on disk even if a later row fails.
        FileClose(mlngFreefile)

        Exit Function

ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.SetAutoPayLineofFile"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public Function GetEmployeeName(ByVal vcraReportObjects As ReportObjects, _
                   ByVal vblnAddressEmployeeName As Boolean) As String

        Dim strEmployeeName As String
        Dim strFirstName As String
        Dim strMiddleNames As String
        Dim strTitle As String
        Dim strSurname As String
        Dim strGender As String
        Dim strPostNominals As String

        strEmployeeName = ""
        strFirstName = ""
        strMiddleNames = ""
        strTitle = ""
        strSurname = ""
        strGender = ""
        strPostNominals = ""

        On Error GoTo ErrLabel

        Return strEmployeeName

ErrLabel:
        With Err
            ' An error whose source matches the assembly name exactly is relabelled with this
            ' procedure's name; unlike the UCase check in the report launchers, this comparison is
            ' case-sensitive.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.GetEmployeeName"
            .Raise(.Number, .Source, .Description)
        End With

    End Function


End Module
