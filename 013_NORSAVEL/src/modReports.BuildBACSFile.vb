' Writes bank payment files for a payroll run, one line per recordset row, in a layout chosen by a
' BACS format value. BuildBACSFile walks the recordset. At the start of each output file it calls
' CreateBACSFileTitle, which creates the file and writes any header lines. It then hands each
' payment row to SetLineofFile, and for some formats it appends a trailer or returns running debit
' totals. The file handle in mlngFreefile and the path built from gobjGlobalData.FilePath and
' FileName are module-wide state, so the title routine has to create a file before rows are
' written under that name. CreateRoyLineFileTitle separately creates a file holding one header
' line made of a record type, a padded file name, a date and a time.
Imports System.IO
Imports System.Xml.XPath
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.CallType
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports CrystalDecisions.ReportSource

Partial Module modReports

#Region " Diclarations "

#End Region

#Region " BACS File Creation "

    ''' <summary>
    ''' Returns True when every row was accepted and False when SetLineofFile rejected a row, in
    ''' which case the file has been deleted. If the recordset is Nothing, it returns the function's
    ''' default value of False. When rblnTitleCreated is already True on entry, the header block is
    ''' skipped for the first row. The debit total and count passed in are added to rather than
    ''' replaced.
    ''' </summary>
    Private Function BuildBACSFile(ByVal vlngBacsFileType As qgBACSFormatEnum, _
                                    ByVal vrstReportData As ADODB.Recordset, _
                                    ByRef rblnTitleCreated As Boolean, _
                                    ByVal vblnBACSDeduction As Boolean, _
                                    ByRef rstrValidationMessage As String, _
                                    Optional ByRef rdblDebitAmountTemp As Double = 0, _
                                    Optional ByRef rintNumberOfDebits As Integer = 0, _
                                    Optional ByRef rstrSortCodeCo As String = "", _
                                    Optional ByRef rstrBankAccountCo As String = "") _
                                    As Boolean

        ' Any runtime error jumps to ErrLabel, which re-raises it to the caller.
        On Error GoTo ErrLabel

        Dim strBankSortCode As String = ""
        Dim strBankAccountNo As String = ""
        Dim strNetPay As String
        Dim strBSocRollNo As String = ""
        Dim strCoAccountNo As String = ""
        Dim strCoSortCode As String = ""
        Dim strBankAccountName As String = ""
        Dim strCompanyNo As String = ""
        Dim strCompanyName As String = ""
        Dim strStaffNumber As String = ""
        Dim strTitle As String = ""
        Dim strBacsRef As String = ""

        Dim strCoNameAct As String
        Dim strCoNameAcct As String = ""
        Dim strSubReference1 As String = ""
        Dim strFormattedTodayDate As String
        Dim strWeekMonth As String
        Dim strBacsFilename As String = ""
        Dim strTaxWithheldDate As String

        ' Counts how many times output has rolled over to a new numbered file name in this call.
        Dim intFileTooBig As Integer = 0
        Dim intNumDebits As Integer = 0
        ' Position of the current row within the current output file; 1 means the file's first
        ' row.
        Dim intCounter As Integer = 0

        Dim lngCompanyPK As String
        ' Sum of payment amounts in this call, kept only for the Bank of Scotland and Lloyds COL
        ' formats.
        Dim dblFileDebit As Double = 0

        ' Starts True so that the PT2000 trailer is written unless a row is rejected.
        Dim blnValid As Boolean = True

        Dim dteToday As Date
        ' Read once, so every header written during this call carries the same date.
        dteToday = Today

        'If we get to here, the user wants a file created
        If vrstReportData Is Nothing Then
            Return BuildBACSFile
        End If

        With vrstReportData
            .MoveFirst()
            intCounter = 1

            Do While Not .EOF

                ' CrownLine output is split into files of 98 rows. intCounter reaches 99 after 98
                ' rows have been written, so the current file is closed and the name is changed.
                ' Resetting the counter to 1 with the title flag cleared makes the next row start
                ' a new file with a header.
                If vlngBacsFileType = qgBACSFormatEnum.qgCrownLine And intCounter = 99 Then

                    FileClose(mlngFreefile)

                    rblnTitleCreated = False

                    FileClose(mlngFreefile)

                    intFileTooBig += 1

                    If intFileTooBig > 1 Then
                        ' Worked example: "pay.txt" becomes "pay (1).txt" on the first rollover;
                        ' on the second, " (1).txt" is replaced by " (2).txt".
                        gobjGlobalData.FileName = Replace(gobjGlobalData.FileName, " (" & (intFileTooBig - 1) & ").txt", " (" & intFileTooBig & ").txt")
                    Else
                        gobjGlobalData.FileName = Replace(gobjGlobalData.FileName, ".txt", " (" & intFileTooBig & ").txt")
                    End If
                    gobjGlobalData.FileName = gobjGlobalData.FileName
                    intCounter = 1

                End If

                'Get the next company name if its a BACS global report
                If intCounter = 1 And Not rblnTitleCreated Then
                    ' Runs only for a file's first row when no title exists yet; the company
                    ' details on this row feed the header.
                    strCompanyName = Rtrim(.Fields("strCompanyName").Value)

                    If IsDBNull(.Fields("strBankSortCodeCompany").Value) Then
                        strCoSortCode = ""
                    Else
                        strCoSortCode = Rtrim(.Fields("strBankSortCodeCompany").Value)
                    End If

                    If IsDBNull(.Fields("strBankAccountNoCompany").Value) Then
                        strCoAccountNo = ""
                    Else
                        strCoAccountNo = Rtrim(.Fields("strBankAccountNoCompany").Value)
                    End If

                    ' Left-pads to 8 digits: "1234567" becomes "01234567", an empty value becomes
                    ' "00000000", and a longer value keeps only its last 8 characters.
                    strCoAccountNo = Microsoft.VisualBasic.Right("00000000" & strCoAccountNo, 8)

                    strTaxWithheldDate = gObjReportValues.TaxPeriodStart

                    lngCompanyPK = Rtrim(.Fields("lngPKCompany").Value)

                    ' The header timestamp is today's date in BacsDateFormat followed by the
                    ' current time of day.
                    strFormattedTodayDate = FormatString(dteToday, BacsDateFormat) & " " & TimeOfDay

                    ' A frequency not listed here leaves strWeekMonth as Nothing for the header.
                    Select Case gObjReportValues.PayFrequency
                        Case "Weekly"
                            strWeekMonth = "W"
                        Case "4-weekly"
                            strWeekMonth = "4"
                        Case "2-weekly"
                            strWeekMonth = "2"
                        Case "Monthly"
                            strWeekMonth = "M"
                    End Select

                    ' Builds the period text that the title and line routines receive. For
                    ' example, Weekly with TaxPeriodStart 12 gives "week12". Any frequency other
                    ' than the three weekly values gives "month" plus the period.
                    Select Case gObjReportValues.PayFrequency
                        Case "Weekly", "2-weekly", "4-weekly"
                            strBacsFilename = "week" & gObjReportValues.TaxPeriodStart
                        Case Else
                            strBacsFilename = "month" & gObjReportValues.TaxPeriodStart
                    End Select

                    'For the beginning of each file we need to create the header lines
                    Call CreateBACSFileTitle(strCompanyName, lngCompanyPK, strBacsFilename, strTaxWithheldDate, strFormattedTodayDate, strCoSortCode, strCoAccountNo, vlngBacsFileType, strWeekMonth)

                    ' Prevents a second header for later rows of this file and tells the caller
                    ' that a title exists.
                    rblnTitleCreated = True
                Else
                    ' The period text is still needed for each row's line when the header block
                    ' was skipped, such as when the title already existed on entry.
                    Select Case gObjReportValues.PayFrequency
                        Case "Weekly", "2-weekly", "4-weekly"
                            strBacsFilename = "week" & gObjReportValues.TaxPeriodStart
                        Case Else
                            strBacsFilename = "month" & gObjReportValues.TaxPeriodStart
                    End Select

                End If

                ' The per-row employee fields below turn database nulls into empty strings before
                ' formatting.
                If IsDBNull(.Fields("strBankSortCode").Value) Then
                    strBankSortCode = ""
                Else
                    strBankSortCode = Rtrim(.Fields("strBankSortCode").Value)
                End If

                strBankAccountNo = Rtrim(.Fields("strBankAccountNo").Value)
                ' Padded to 8 digits in the same way as the company account number above.
                strBankAccountNo = Microsoft.VisualBasic.Right("00000000" & strBankAccountNo, 8)

                ' Salary files pay net pay and deduction files pay dblAmount; either value is
                ' formatted with the module currency format.
                If Not vblnBACSDeduction Then
                    strNetPay = FormatString(Rtrim(.Fields("dblNetPay").Value), mstr_CURRENCY_FORMAT)
                Else
                    strNetPay = FormatString(Rtrim(.Fields("dblAmount").Value), mstr_CURRENCY_FORMAT)
                End If

                ' Company bank details are re-read on every row and are not zero-padded here. The
                ' values passed back out through rstrSortCodeCo and rstrBankAccountCo are
                ' therefore the last processed row's trimmed values.
                If IsDBNull(.Fields("strBankSortCodeCompany").Value) Then
                    strCoSortCode = ""
                Else
                    strCoSortCode = Rtrim(.Fields("strBankSortCodeCompany").Value)
                End If

                If IsDBNull(.Fields("strBankAccountNoCompany").Value) Then
                    strCoAccountNo = ""
                Else
                    strCoAccountNo = Rtrim(.Fields("strBankAccountNoCompany").Value)
                End If

                If Not IsDBNull(.Fields("strBSocRollNo").Value) Then
                    strBSocRollNo = Rtrim(.Fields("strBSocRollNo").Value)
                Else
                    strBSocRollNo = ""
                End If

                If Not IsDBNull(.Fields("strTitle").Value) Then
                    strTitle = Rtrim(.Fields("strTitle").Value)
                Else
                    strTitle = ""
                End If

                If Not IsDBNull(.Fields("strBankAccountName").Value) Then
                    strBankAccountName = Rtrim(.Fields("strBankAccountName").Value)
                Else
                    strBankAccountName = ""
                End If

                ' For TALMEVIK global reports a title that is not blank goes in front of the name,
                ' so "Mr" and "J Smith" give "Mr J Smith".
                If gObjReportValues.GlobalReport And (vlngBacsFileType = qgBACSFormatEnum.qgTALMEVIK) Then
                    If strTitle.Trim.Length > 0 Then
                        strBankAccountName = strTitle & " " & strBankAccountName
                    End If
                End If

                ' The BOBS autopay number is passed to the line writer as the first sub-reference.
                If Not IsDBNull(.Fields("strBOBSAutopayNo").Value) Then
                    strSubReference1 = Rtrim(.Fields("strBOBSAutopayNo").Value)
                Else
                    strSubReference1 = ""
                End If

                If Not IsDBNull(.Fields("strStaffNo").Value) Then
                    ' Unlike the other text fields, the staff number and BACS reference are not
                    ' right-trimmed.
                    strStaffNumber = .Fields("strStaffNo").Value
                Else
                    strStaffNumber = ""
                End If

                If Not IsDBNull(.Fields("strBACSReference").Value) Then
                    strBacsRef = .Fields("strBACSReference").Value
                Else
                    strBacsRef = ""
                End If

                ' For deduction files of an RTI-enabled company, the row's BACS reference is
                ' replaced by four spaces.
                If vblnBACSDeduction And gobjGlobalData.CurrentCompany.RTIEnabled Then

                    strBacsRef = Space(4)

                End If

                ' There is no else branch, so a null company account name keeps the value read
                ' from an earlier row.
                If Not IsDBNull(.Fields("strBankAccountNameCompany").Value) Then
                    strCoNameAcct = .Fields("strBankAccountNameCompany").Value
                End If

                ' Both branches pass the same arguments to SetLineofFile and handle a rejected
                ' line the same way; the TALMEVIK distinction only affects the name built above.
                If gObjReportValues.GlobalReport And (vlngBacsFileType = qgBACSFormatEnum.qgTALMEVIK) Then

                    blnValid = SetLineofFile(strBankSortCode, _
                                            strBankAccountNo, _
                                            strNetPay, _
                                            strBSocRollNo, _
                                            vlngBacsFileType, _
                                            strBankAccountName, _
                                            strCoSortCode, _
                                            strCoAccountNo, _
                                            strSubReference1, _
                                            strBacsFilename, _
                                            strStaffNumber, _
                                            strBacsRef, _
                                            strCoNameAcct, _
                                            strCompanyName)

                    If Not blnValid Then

                        ' On a rejected line, the message identifies the employee by sort code and
                        ' account. The partial file is closed and deleted, and the loop ends.
                        ' Because blnValid stays False, the PT2000 trailer is skipped and the
                        ' function returns False.
                        rstrValidationMessage = "Invalid data in bank account name for employee bank account " & strBankSortCode & " " & strBankAccountNo

                        blnValid = False

                        FileClose(mlngFreefile)

                        ' The "/" is stripped so that this path matches the one
                        ' CreateBACSFileTitle used to create the file.
                        File.Delete(gobjGlobalData.FilePath & gobjGlobalData.FileName.Replace("/", ""))

                        Exit Do

                    Else

                        blnValid = True

                    End If

                Else

                    blnValid = SetLineofFile(strBankSortCode, _
                                            strBankAccountNo, _
                                            strNetPay, _
                                            strBSocRollNo, _
                                            vlngBacsFileType, _
                                            strBankAccountName, _
                                            strCoSortCode, _
                                            strCoAccountNo, _
                                            strSubReference1, _
                                            strBacsFilename, _
                                            strStaffNumber, _
                                            strBacsRef, _
                                            strCoNameAcct, _
                                            strCompanyName)

                    If Not blnValid Then

                        rstrValidationMessage = "Invalid data in bank account name for employee bank account " & strBankSortCode & " " & strBankAccountNo

                        blnValid = False

                        FileClose(mlngFreefile)

                        File.Delete(gobjGlobalData.FilePath & gobjGlobalData.FileName.Replace("/", ""))

                        Exit Do

                    Else

                        blnValid = True

                    End If

                End If

                ' Control totals use the raw numeric field rather than the formatted amount
                ' string, and they count only rows that were written.
                If vlngBacsFileType = qgBACSFormatEnum.qgBankOfScotland Or vlngBacsFileType = qgBACSFormatEnum.qgLloydsCOL Then

                    If Not vblnBACSDeduction Then

                        dblFileDebit = dblFileDebit + .Fields("dblNetpay").Value

                        intNumDebits += 1

                    Else

                        dblFileDebit = dblFileDebit + .Fields("dblAmount").Value

                        intNumDebits += 1

                    End If

                End If

                ' The counter advances with the cursor, so it keeps tracking the row position
                ' within the current file.
                .MoveNext()
                intCounter += 1

            Loop

            ' if bank of scotland or Lloyds COL bacs file then we need to work out the control totals
            If vlngBacsFileType = qgBACSFormatEnum.qgBankOfScotland Or vlngBacsFileType = qgBACSFormatEnum.qgLloydsCOL Then
                ' if there are more than one company then the debit amounts need to be totalled up
                rdblDebitAmountTemp = rdblDebitAmountTemp + dblFileDebit
                rintNumberOfDebits = rintNumberOfDebits + intNumDebits

                'These outputs are only for BOS and Lloyds COL
                rstrSortCodeCo = strCoSortCode
                ' Returned so the caller can write control records using the company account of
                ' the last processed row.
                rstrBankAccountCo = strCoAccountNo

            End If

            'Write the end of file record for PT200 BACS
            If vlngBacsFileType = qgBACSFormatEnum.qgPT2000 And blnValid Then

                ' The PT2000 trailer reopens the same file in Append mode so the literal ADATAEND
                ' follows the last data row; this happens only when every row was accepted.
                mlngFreefile = FreeFile()
                strBacsFilename = gobjGlobalData.FilePath & gobjGlobalData.FileName.Replace("/", "")

                FileOpen(mlngFreefile, strBacsFilename, OpenMode.Append)

                strCoNameAct = "ADATAEND"

                PrintLine(mlngFreefile, strCoNameAct)

                FileClose(mlngFreefile)

            End If

        End With

        Return blnValid

' The source is replaced only when the error came from this assembly, so errors from other
' components keep their origin; the number and description are passed on unchanged.
ErrLabel:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.BuildBACSFile"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Creates or overwrites the file at FilePath plus FileName and writes a single line with no
    ''' separators between its four parts, then closes the file. Returns True, or re-raises any
    ''' error.
    ''' </summary>
    Private Function CreateRoyLineFileTitle(ByVal vstrRecordTypeHeader As String, ByVal vstrDate As String, ByVal vstrTime As String) As Boolean

        On Error GoTo ErrLabel

        Dim strRoyFilename As String
        Dim strTruncFileTitle As String
        Dim strWriteline As String

        mlngFreefile = FreeFile()
        ' Unlike the BACS routines, this path keeps any "/" in the file name.
        strRoyFilename = gobjGlobalData.FilePath & gobjGlobalData.FileName

        ' The target folder is created if it is missing, so FileOpen does not fail on a new path.
        Dim dirInfo As New DirectoryInfo(gobjGlobalData.FilePath)

        If Not dirInfo.Exists Then
            dirInfo.Create()
        End If

        FileOpen(mlngFreefile, strRoyFilename, OpenMode.Output)

        ' The title field is exactly 12 characters: "payroll.txt" (11) gains one trailing space,
        ' and longer names are cut to their first 12 characters.
        strTruncFileTitle = Left(gobjGlobalData.FileName, 12)

        If Len(strTruncFileTitle) < 12 Then
            strTruncFileTitle = strTruncFileTitle & Space(12 - Len(strTruncFileTitle))
        End If

        strWriteline = vstrRecordTypeHeader & strTruncFileTitle & vstrDate & vstrTime
        PrintLine(mlngFreefile, strWriteline)
        'Close the title file
        FileClose(mlngFreefile)

        Return True

ErrLabel:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.CreateRoyLineFileTitle"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Creates or truncates the output file and writes the header lines that the BACS format needs,
    ''' then closes the file. Because Output mode empties the file, BuildBACSFile calls this before
    ''' writing the first row of each file. vstrPayFreqPeriod receives the "week"/"month" text and
    ''' vstrTaxWM the tax period start. Returns True, or re-raises any error with this routine named
    ''' as the source.
    ''' </summary>
    Private Function CreateBACSFileTitle(ByVal vstrCompanyName As String, ByVal vstrCompanyNo As String, ByVal vstrPayFreqPeriod As String, ByVal vstrTaxWM As String, ByVal vstrDateTime As String, ByVal vstrSortCodeCo As String, ByVal vstrBankAccountCo As String, ByVal vlngBacsFileType As Integer, ByVal vstrPayFreqConst As String) As Boolean

        Dim strBacsFilename As String
        Dim strSafeDate As String = ""
        Dim strHeader1 As String

        Dim dirInfo As DirectoryInfo
        Dim strTemp As String = ""

        Dim lngJul As Long
        Dim strDateTime As String

        On Error GoTo ErrLabel

        mlngFreefile = FreeFile()

        ' The "/" is removed from the file name, matching the paths BuildBACSFile later uses to
        ' delete the file or append to it.
        strBacsFilename = gobjGlobalData.FilePath & gobjGlobalData.FileName.Replace("/", "")

        dirInfo = New DirectoryInfo(gobjGlobalData.FilePath)

        If Not dirInfo.Exists Then
            dirInfo.Create()
        End If

        FileOpen(mlngFreefile, strBacsFilename, OpenMode.Output)

        Select Case vlngBacsFileType
            ' These formats still get an empty file created and truncated here, ready for rows.
            Case qgBACSFormatEnum.qgPCSoftware, qgBACSFormatEnum.qgMoneysoft, qgBACSFormatEnum.qgChapsPayroll
                'For PC Software/Moonysoft/Chaps Payroll Dealine there are no title lines
            Case qgBACSFormatEnum.qgCSV, qgBACSFormatEnum.qgTALMEVIK, qgBACSFormatEnum.qgClarksHamill, qgBACSFormatEnum.qgSWERS_CPL
                'create the header line for this file only if global company setting selected
                If gobjGlobalData.CurrentCompany.ShowBACSHeader Then
                    ' One quoted, comma-separated line: company name, frequency code (W, 2, 4 or
                    ' M), tax period and the date-time stamp.
                    strHeader1 = Chr(34) & vstrCompanyName & Chr(34) & "," & Chr(34) & vstrPayFreqConst & Chr(34) & "," & Chr(34) & vstrTaxWM & Chr(34) & "," & Chr(34) & vstrDateTime & Chr(34)
                    PrintLine(mlngFreefile, strHeader1)
                End If

            Case qgBACSFormatEnum.qgLloydsDetail
                ' Written for every Lloyds Detail file, whatever the company header setting.
                strHeader1 = "SC,A/c,Name,Amount,Ref,#hash"
                PrintLine(mlngFreefile, strHeader1)

            Case qgBACSFormatEnum.qgBankOfScotland
                'create the header line for this file only if global company setting selected
                If gobjGlobalData.CurrentCompany.ShowBACSHeader Then
                    ' Each field is right-justified to a fixed width of 18, 6 and 8 characters.
                    ' Shorter values are left-padded with spaces, and longer ones keep their
                    ' rightmost characters, so a 20-character company name loses its first 2.
                    strHeader1 = Microsoft.VisualBasic.Right(Space(18) & vstrCompanyName, 18) & _
                        Microsoft.VisualBasic.Right(Space(6) & vstrSortCodeCo, 6) & _
                        Microsoft.VisualBasic.Right(Space(8) & vstrBankAccountCo, 8)
                    PrintLine(mlngFreefile, strHeader1)
                End If
            Case qgBACSFormatEnum.qgLloydsCOL

                ' Lloyds COL files always begin with these three fixed lines.
                PrintLine(mlngFreefile, "AUTOABSORBSTART")
                PrintLine(mlngFreefile, "APPLICATION=PAYROLL")
                PrintLine(mlngFreefile, "ADATASTART")

            Case qgBACSFormatEnum.qgHSBCBulk
                ' HSBC bulk files always begin with this column-name row.
                strHeader1 = "DebitDate,BankRef,DBAcNo,DBAcType,DBSC,BenName,BenAcNo,BenAcType,BenSC,BenRef,Amount,RemAdvReq"

                PrintLine(mlngFreefile, strHeader1)

            Case qgBACSFormatEnum.qgClydesdale

                ' Fixed-width, left-justified fields (period text 18, account 8, sort code 6):
                ' shorter values are padded on the right, and longer ones are cut to the width.
                ' The processing date and a closing ";" follow.
                strHeader1 = Left(vstrPayFreqPeriod & Space(18), 18) & _
                                    Left(vstrBankAccountCo & Space(8), 8) & _
                                    Left(vstrSortCodeCo & Space(6), 6) & _
                                    FormatString(gObjReportValues.ProcessingDate, "dd/mm/yyyy") & _
                                    ";"

                PrintLine(mlngFreefile, strHeader1)


            Case qgBACSFormatEnum.qgNatwestBulk
                ' The header is written only for the bulk payment type; other NatWest payment
                ' types get no header line.
                If gObjReportValues.NatwestPaymentType = qgNatwestPaymentType.qgNatwestBulk Then
                    ' Mostly empty comma-separated columns. The company sort code and account
                    ' number are joined with no separator, and the processing date is written as
                    ' ddmmyyyy.
                    strHeader1 = ",,,06,," & _
                            gObjReportValues.TemplateRef & ",,,,,,," & _
                            vstrSortCodeCo & vstrBankAccountCo & ",,,,,," & _
                            FormatString(gObjReportValues.ProcessingDate, "ddmmyyyy") & _
                            ",,,,,,,,,,,,,,,,,," & _
                            gobjGlobalData.CurrentCompany.BeneficiaryNarrative & _
                            ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"

                    PrintLine(mlngFreefile, strHeader1)

                End If

            Case qgBACSFormatEnum.qgUniversity

                ' The header holds the last two digits of the processing date's year, then its day
                ' of the year counted from 1 and padded to 3 digits, so day 7 is written "007" and
                ' day 36 "036".
                Dim dtmToday As Date = gObjReportValues.ProcessingDate
                Dim strYear As String = dtmToday.Year
                strYear = Microsoft.VisualBasic.Right(strYear, 2)
                Dim intDayOfYear As Integer = dtmToday.DayOfYear


                strHeader1 = "UHL2B" & strYear & Microsoft.VisualBasic.Right("000" & intDayOfYear.ToString, 3)

                PrintLine(mlngFreefile, strHeader1)

            Case qgBACSFormatEnum.qgUniversity2

                ' In the header expression, "&" binds looser than "-", so the year minus 2000 is
                ' worked out before it is joined; an unpadded result such as 7 is written as "7".
                Dim dtmToday As Date = gObjReportValues.ProcessingDate

                ' Days since 1 January of the processing date's own year (1 January gives 0).
                lngJul = Yearday(dtmToday) - 1

                ' The year part is the processing date's year minus 2000 and is not padded. The day number
                ' is padded to 3 digits.
                strHeader1 = "UHL1 " & dtmToday.Year - 2000 & Microsoft.VisualBasic.Right("000" & lngJul.ToString, 3)

                PrintLine(mlngFreefile, strHeader1)


            Case qgBACSFormatEnum.qgSalesForce

                ' Uses the machine's current date and time rather than the processing date. The H
                ' line holds the date and a six-digit time, and the D line holds the date, the
                ' company BACS reference and "sortcode-account".
                strDateTime = Microsoft.VisualBasic.Format(Today, "yyyyMMdd")

                Dim dtmNow As Date = Date.Now

                ' "HH" gives a 24-hour clock, so 15:04:05 is written as "150405".
                strTemp = dtmNow.ToString("HHmmss")

                strHeader1 = "H," & strDateTime & "," & strTemp
                PrintLine(mlngFreefile, strHeader1)

                strSafeDate = "D," & strDateTime & "," & gobjGlobalData.CurrentCompany.BACSReference & "," _
                    & vstrSortCodeCo & "-" & vstrBankAccountCo

                PrintLine(mlngFreefile, strSafeDate)

        End Select

        'Close the title file
        FileClose(mlngFreefile)

        ' The file is closed before returning, so any later writes to it have to reopen it.
        Return True

ErrLabel:

        ' The same re-raise pattern as the other routines, naming this routine as the source only
        ' for errors raised within this assembly.
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.CreateBACSFileTitle"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

End Module
