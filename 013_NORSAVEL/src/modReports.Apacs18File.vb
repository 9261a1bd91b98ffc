' Builds APACS 18 style BACS payment records from an ADODB recordset, one detail record per row,
' through the shared helpers SetAPACLineofFile, BuildAPACs18ContraRecord and
' BuildAPacs18TrailerRecord. BuildApacs18File writes the VOL1, HDR1, HDR2 and UHL1 title block to
' gobjGlobalData.FilePath plus FileName on the first row, then adds detail records and, on
' request, contra and trailer records. IRPaymentApacs18 sets FilePath and FileName itself and pays
' every row to one fixed sort code and account, without writing a title or footers. Both add to
' running totals, counts and the title flag passed ByRef, so a caller can feed several recordsets
' in turn and get one title block and one set of footers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports BRASAVEL
Imports VELRERIX
Partial Module modReports

    ''' <summary>
    ''' Returns True whenever a recordset is supplied; with Nothing it stays False, but the footer
    ''' block below still runs when vblnCreateFooters is set, using whatever totals the caller
    ''' passed in.
    ''' </summary>
    Private Function BuildApacs18File(ByVal vlngBacsFileType As modEnums.qgBACSFormatEnum, ByVal vrstReportData As ADODB.Recordset, ByRef rblnTitleCreated As Boolean, ByVal vblnBACSDeduction As Boolean, ByVal vblnCreateFooters As Boolean, ByRef rdblDebitAmountTemp As Double, ByRef rlngNumberOfDebits As Integer, ByRef rstrBankAccountCo As String, ByRef rstrSortCodeCo As String) As Boolean

        'Description: To create the APACs18 layout output file
        'Parameters:  vrstReportData - data to print Ref rblnTitleCreated -
        'Returns:

        Dim strBankAccountNo As String
        Dim strNetPay As String
        Dim strModNetPay As String
        Dim strBACSUserCode As String
        Dim ados As VELRERIX.clsContacts
        Dim strCreditDays As String
        Dim strContraAmount As String = ""
        Dim strTitleLine As String
        Dim strContraSortCode As String = ""
        Dim strNarrativeCo As String = ""
        Dim strBACSRoll As String = ""
        Dim strBACSReference As String = ""
        Dim strBACSNarrative As String
        Dim strBacsNo As String = ""
        Dim strLine As String = ""

        '----------------------------------------------------------------------------
        '------------------- This part as per Bacs_File_Format_in_apacs18.pdf -------

        'Table 3 is the one to be looking at (p.9 of this particular file)
        'Rules vary depending on if bncl file type is defined
        'as input of APACS 18 (20?) (Annex A) or Bacstel (Annex B)

        'At the time of writing, this code will be used for non ROS BACS
        ' - which currently runs (19th April 2010) alongside ROS files

        ' There are two formats allowed for BACS for HMRC

        'Only the Annex A / APACS 18 (20?) basic credits (detailed section)
        'Will be used for the time being
        'Only in-house as ran normally
        'There will be no requirement to export basic credits to a third party
        'via ROS ever!

        'UK Payment 'BACS' Service
        'INTERIM solution - basic credit (200 form)

        On Error GoTo MyErrorHandler

        Dim strFilePath As String

        With vrstReportData

            ' The With block only dereferences the recordset inside this check, so a Nothing
            ' recordset skips straight to the footers.
            If Not vrstReportData Is Nothing Then

                BuildApacs18File = True

                .MoveFirst()
                Do While Not .EOF
                    'for each EDI ID we will have one title record only...
                    If .AbsolutePosition = 1 And rblnTitleCreated = False Then

                        mlngFreefile = FreeFile()

                        strFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName

                        ' Output mode creates the file or empties an existing one, so this has to
                        ' happen before any detail record is written.
                        FileOpen(mlngFreefile, strFilePath, OpenMode.Output)

                        ados = New VELRERIX.clsContacts

                        If gobjVELRERIX.TorteTecSelectEntityBybln("Contact", "Bureau", -1, ados) Then
                            strBacsNo = UCase(ados(1).BacsNo)
                        End If
                        ' Six spaces keep the later fixed-width fields in their columns when the
                        ' bureau contact has no BACS number.
                        If strBacsNo.Trim.Length = 0 Then strBacsNo = Space(6)

                        ' VOL1 label: submission number, 31 spaces, the bureau BACS number, 32
                        ' spaces, then "1".
                        strTitleLine = "VOL1" & UCase(gObjReportValues.SubmissionNo) & Space(31) & strBacsNo & Space(32) & "1" & vbNewLine

                        ' HDR1 pads the company APACS BACS number to six digits ("1234" becomes
                        ' "001234") and the section and sequence numbers to four; dates are a
                        ' two-digit year plus a three-digit day of year (day 45 becomes "045"),
                        ' first for now and then for three days later.
                        strTitleLine = strTitleLine & "HDR1A" & VB.Right("000000" & gobjGlobalData.CurrentCompany.APACSBACSNumber, 6) & "S  1" & strBacsNo & UCase(gObjReportValues.SubmissionNo) & VB.Right("0000" & gObjReportValues.SectionNumber, 4) & VB.Right("0000" & gObjReportValues.SequenceNumber, 4) & VB.Space(7) & VB.Right(VB.Year(Now), 2) & VB.Right("000" & CInt(Yearday(Now)), 3) & " " & VB.Right(VB.Year(DateAdd(DateInterval.Day, 3, Now)), 2) & VB.Right("000" & CInt(Yearday(DateAdd(DateInterval.Day, 3, Now))), 3) & "0000000" & VB.Space(20) & vbNewLine
                        strTitleLine = strTitleLine & "HDR2F0040000100" & VB.Space(35) & "00" & VB.Space(28) & vbNewLine

                        ' UHL1 uses the processing date in the same year-plus-day form and a
                        ' reference cut or space-padded to exactly 25 characters.
                        strTitleLine = strTitleLine & "UHL1 " & VB.Right(VB.Year(gObjReportValues.ProcessingDate), 2) & VB.Right("000" & CInt(Yearday(gObjReportValues.ProcessingDate)), 3) & "999999    000000001 DAILY  004               " & Left(UCase(gObjReportValues.Reference) & Space(25), 25)

                        PrintLine(mlngFreefile, strTitleLine)

                        ' The file is closed straight after the title block.
                        FileClose(mlngFreefile)

                        rblnTitleCreated = True

                    End If

                    If IsDBNull(.Fields("strBankSortCodeCompany").Value) Then
                        rstrSortCodeCo = ""
                    Else
                        rstrSortCodeCo = RTrim(.Fields("strBankSortCodeCompany").Value)
                    End If

                    If IsDBNull(.Fields("strBankAccountNoCompany").Value) Then
                        rstrBankAccountCo = ""
                    Else
                        rstrBankAccountCo = RTrim(.Fields("strBankAccountNoCompany").Value)
                    End If

                    ' Keeps the rightmost eight characters after left-padding with zeros: "123456"
                    ' becomes "00123456", and "123456789" becomes "23456789".
                    rstrBankAccountCo = VB.Right("00000000" & rstrBankAccountCo, 8)

                    ' The payee's sort code comes from strBankSortCode; a null becomes an empty
                    ' string.
                    If IsDBNull(.Fields("strBankSortCode").Value) Then
                        strBACSUserCode = ""
                    Else
                        strBACSUserCode = RTrim(.Fields("strBankSortCode").Value)
                    End If

                    strBankAccountNo = RTrim(.Fields("strBankAccountNo").Value)
                    ' The employee account is cut to eight characters and padded with zeros on
                    ' the left, as the company account is: "123456" becomes "00123456".
                    strBankAccountNo = VB.Right("00000000" & Left(strBankAccountNo, 8), 8)

                    ' The roll number is space-padded or cut to exactly 18 characters and
                    ' upper-cased.
                    strBACSRoll = UCase(Left(RTrim(.Fields("strBSocRollNo").Value) & Space(18), 18))

                    ' Deduction runs pay dblAmount and normal runs pay dblNetpay; the same choice
                    ' is made again when the total is added up below.
                    If Not vblnBACSDeduction Then
                        ' Left-pads the formatted amount with zeros to 11 characters: if the
                        ' format gives "1234.50", this yields "00001234.50".
                        strNetPay = VB.Right("00000000000" & FormatString(.Fields("dblNetpay").Value, mstr_CURRENCY_FORMAT), 11)
                    Else
                        strNetPay = VB.Right("00000000000" & FormatString(.Fields("dblAmount").Value, mstr_CURRENCY_FORMAT), 11)
                    End If
                    strModNetPay = ""
                    'if there is a decimal point then you will have 12 characters to remove it from
                    If RemoveDecimalPoint(strNetPay, strModNetPay) Then
                        ' A "0" is put in front of the digits RemoveDecimalPoint returns whenever
                        ' it reports True.
                        strModNetPay = "0" & strModNetPay
                    End If

                    'Bacs user code name (txt for)

                    strBACSNarrative = UCase(Left(.Fields("strBankAccountName").Value & Space(18), 18))
                    ' The company name is cut or space-padded to 18 characters; the last row's
                    ' value is also reused by the contra record.
                    strNarrativeCo = UCase(Left(.Fields("strCompanyName").Value & Space(18), 18))

                    If Not IsDBNull(.Fields("strBACSReference").Value) Then strBACSReference = .Fields("strBACSReference").Value Else strBACSReference = ""

                    ' For RTI-enabled companies on a deduction run, any stored reference is
                    ' replaced by four spaces.
                    If gobjGlobalData.CurrentCompany.RTIEnabled And vblnBACSDeduction = True Then
                        strBACSReference = Space(4)
                    End If

                    SetAPACLineofFile(rstrBankAccountCo, rstrSortCodeCo, strBACSNarrative, strBankAccountNo, strBACSUserCode, strModNetPay, strNarrativeCo, strBACSRoll, strBACSReference)

                    ' The running total adds the raw field values, not the formatted string, and
                    ' builds on the value the caller passed in.
                    If Not vblnBACSDeduction Then
                        rdblDebitAmountTemp = rdblDebitAmountTemp + .Fields("dblNetpay").Value
                    Else
                        rdblDebitAmountTemp = rdblDebitAmountTemp + .Fields("dblAmount").Value
                    End If

                    rlngNumberOfDebits = rlngNumberOfDebits + 1

                    .MoveNext()

                Loop

            End If

            If vblnCreateFooters Then

                ' The remitter's narrative, padded or cut to 18 characters, is passed to the
                ' contra record in the third position.
                strCreditDays = Left(gobjGlobalData.CurrentCompany.RemittersNarrative & Space(18), 18)

                strContraAmount = FormatString(rdblDebitAmountTemp, mstr_CURRENCY_FORMAT)

                ' The total is formatted like each detail amount; its digits, without the decimal
                ' point, go into strContraSortCode, which from here on holds the contra amount.
                RemoveDecimalPoint(strContraAmount, strContraSortCode)

                strContraSortCode = strContraSortCode

                BuildAPACs18ContraRecord(rstrBankAccountCo, rstrSortCodeCo, strCreditDays, strContraSortCode, strNarrativeCo)

                ' The contra record gets the unpadded digits, while the trailer gets them
                ' left-padded to 13: "12345" becomes "0000000012345".
                strContraSortCode = VB.Right("0000000000000" & strContraSortCode, 13)

                ' The bureau number is looked up again because strBacsNo is only set in a call
                ' that also wrote the title block.
                ados = New VELRERIX.clsContacts
                If gobjVELRERIX.TorteTecSelectEntityBybln("Contact", "Bureau", -1, ados) Then
                    strBacsNo = UCase(ados(1).BacsNo)
                End If

                BuildAPacs18TrailerRecord(rlngNumberOfDebits, strContraSortCode, strBacsNo)

            End If
            Exit Function

        End With


' The source is renamed only when the error came from this assembly; number and description are
' raised again unchanged to the caller.
MyErrorHandler:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.BuildApacs18File" 'RaiseError
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Returns True when a recordset is supplied; each row's amount is dblCalculatedIRReturns minus
    ''' dblIncentive, and totals and counts build on the ByRef values passed in.
    ''' </summary>
    Private Function IRPaymentApacs18(ByVal vrstReportData As ADODB.Recordset, ByRef rblnTitleCreated As Boolean, ByVal vblnBACSDeduction As Boolean, ByVal vblnCreateFooters As Boolean, ByRef rdblDebitAmountTemp As Double, ByRef rlngNumberOfDebits As Integer, ByRef rstrBankAccountCo As String, ByRef rstrSortCodeCo As String) As Boolean

        'Description: To create the Iris 18 layout output file
        'Parameters:  vrstReportData - data to print Ref rblnTitleCreated -
        'Returns:

        Dim strBankAccountNo As String
        Dim strNetPay As String = ""
        Dim strModNetPay As String
        Dim strBACSUserCode As String
        Dim strCreditDays As String = ""
        Dim strContraAmount As String = ""
        Dim strContraSortCode As String = ""
        Dim strNarrativeCo As String = ""
        Dim strUserCodeCo As String = ""
        Dim strBACSRoll As String = ""
        Dim strBACSReference As String = ""
        Dim strBACSNarrative As String
        Dim strContraNarrative As String = ""
        Dim strLine As String = ""
        Dim strTitleLine As String

        On Error GoTo MyErrorHandler

        Dim strTitleLineDate As Date

        With vrstReportData

            If Not vrstReportData Is Nothing Then

                IRPaymentApacs18 = True

                .MoveFirst()
                Do While Not .EOF
                    'for each EDI ID we will have one title record only...
                    If .AbsolutePosition = 1 And rblnTitleCreated = False Then

                        mlngFreefile = FreeFile()

                        strTitleLineDate = Today

                        ' The company's BACS default path is used when set; otherwise a Bacs
                        ' folder under the application directory.
                        If Len(gobjGlobalData.CurrentCompany.BACSDefaultPath) > 0 Then
                            gobjGlobalData.FilePath = gobjGlobalData.CurrentCompany.BACSDefaultPath
                        Else
                            gobjGlobalData.FilePath = My.Application.Info.DirectoryPath & "\Bacs\"
                        End If

                        'NAME OF THE FILE WITH DAY AND MONTH NUMBER ATTACHED.....
                        strTitleLine = gobjGlobalData.CurrentCompany.CompanyName

                        RemoveIllegalFileNameCharacters(strTitleLine)

                        ' Names of 16 to 30 characters stay whole, and only names longer than 30
                        ' are cut to 15.
                        If Len(strTitleLine) > 30 Then
                            strTitleLine = LeftString(strTitleLine, 15)
                        End If

                        ' A frequency not listed here adds no letter to the name.
                        Select Case gObjReportValues.PayFrequency

                            Case "Weekly"

                                strTitleLine = strTitleLine & "W"

                            Case "Monthly", "Quarterly", "Half-Yearly", "Annual"

                                strTitleLine = strTitleLine & "M"

                            Case "2-weekly"

                                strTitleLine = strTitleLine & "2"

                            Case "4-weekly"

                                strTitleLine = strTitleLine & "4"

                        End Select

                        ' The tax period start is zero-padded to two digits, so for a monthly run
                        ' of "ACME LTD" in period 3 the name so far is "ACME LTDM03", followed by
                        ' the date and ".txt".
                        strTitleLine = strTitleLine & Format(gObjReportValues.TaxPeriodStart, "00")

                        gobjGlobalData.FileName = strTitleLine & FormatString(strTitleLineDate, "ddmmyy") & ".txt"

                        ' Report 108 replaces the whole name with one built from the tax period
                        ' end.
                        If gObjReportValues.ReportId = 108 Then
                            gobjGlobalData.FileName = "IRBACSMNTH " & gObjReportValues.TaxPeriodEnd & ".txt"
                        End If

                    End If

                    ' The company side of each record comes from the row's STRBANKSORTCODE and
                    ' STRBANKACCOUNTNO fields, with nulls becoming empty strings.
                    If IsDBNull(.Fields("STRBANKSORTCODE").Value) Then
                        rstrSortCodeCo = ""
                    Else
                        rstrSortCodeCo = RTrim(.Fields("STRBANKSORTCODE").Value)
                    End If

                    If IsDBNull(.Fields("STRBANKACCOUNTNO").Value) Then
                        rstrBankAccountCo = ""
                    Else
                        rstrBankAccountCo = RTrim(.Fields("STRBANKACCOUNTNO").Value)
                    End If

                    rstrBankAccountCo = VB.Right("00000000" & rstrBankAccountCo, 8)

                    strBankAccountNo = RTrim(.Fields("strBankAccountNo").Value)

                    ' Every record is paid to this fixed sort code and account, and the account
                    ' read from the row is overwritten.
                    strBACSUserCode = "083210" 'Bank of England sort code

                    strBankAccountNo = "12001039"

                    ' Right-pads with zeros to eight characters; the fixed account is already
                    ' eight digits, so it passes through unchanged.
                    strBankAccountNo = Left(strBankAccountNo & "00000000", 8)

                    strBACSRoll = UCase(Left(RTrim(.Fields("strBSocRollNo").Value) & Space(18), 18))

                    ' Each field is formatted and parsed back before subtracting, so both are
                    ' rounded to the currency format first: 1500.00 minus 250.00 gives
                    ' "00001250.00".
                    strNetPay = VB.Right("00000000000" & FormatString(CDbl(FormatString(RTrim(.Fields("dblCalculatedIRReturns").Value), mstr_CURRENCY_FORMAT)) - CDbl(FormatString(RTrim(.Fields("dblIncentive").Value), mstr_CURRENCY_FORMAT)), mstr_CURRENCY_FORMAT), 11)

                    strModNetPay = ""

                    'if there is a decimal point then you will have 12 characters to remove it from
                    If RemoveDecimalPoint(strNetPay, strModNetPay) Then strModNetPay = "0" & strModNetPay

                    'Bacs user code name (txt for)
                    strBACSNarrative = UCase(Left(.Fields("strBankAccountName").Value & Space(18), 18))
                    strNarrativeCo = UCase(Left(.Fields("strCompanyName").Value & Space(18), 18))

                    ' An empty reference leaves the narrative to identify the payment.
                    strBACSReference = "" 'So the narrative is used on our Final Reconcilliation

                    SetAPACLineofFile(rstrBankAccountCo, rstrSortCodeCo, strBACSNarrative, strBankAccountNo, strBACSUserCode, strModNetPay, strNarrativeCo, strBACSRoll, strBACSReference)

                    ' The total uses the unrounded field values, while the detail line uses the
                    ' rounded ones.
                    rdblDebitAmountTemp = rdblDebitAmountTemp + .Fields("dblCalculatedIRReturns").Value - .Fields("dblIncentive").Value

                    rlngNumberOfDebits = rlngNumberOfDebits + 1

                    .MoveNext()

                Loop

            End If

            ' No contra or trailer records are built here, whatever vblnCreateFooters says.
            Exit Function

        End With

' Same rule as the handler above: only errors from this assembly are given this method's name as
' source before being raised again.
MyErrorHandler:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.IRPaymentApacs18" 'RaiseError
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function


End Module
