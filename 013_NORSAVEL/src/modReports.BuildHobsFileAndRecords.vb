Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports NORSAVEL.modDeclarations
Partial Module modReports

    '-----------------------------------------------------------------------
    ' Build the HOBS records used for payslip analysis record
    '-----------------------------------------------------------------------
    Private Function BuildHobsFile(ByVal vlngBacsFileType As qgBACSFormatEnum, ByVal vrstReportData As ADODB.Recordset, ByRef rblnTitleCreated As Boolean, ByVal vblnBACSDeduction As Boolean, ByVal vblnCreateFooters As Boolean, ByRef rdblDebitAmountTemp As Double, ByRef rlngNumberOfDebits As Integer, ByRef rstrBankAccountCo As String, ByRef rstrSortCodeCo As String) As Boolean

        ' *************************************************************************************
        ' Purpose   : This function will extract the BACS analysis data from the recordset passed to it and
        '             will then call sub procedures to assemble a BACS file in the hobs format to be used for
        '             import of the BACS file into BACS EAZI-PAY
        '
        ' Inputs    : Recordset holding all the payee data.
        '             Boolean to indicate whether the title line has been printed.
        '             Boolean to indicate whether it is BACS (FALSE) or BACS Deduction (TRUE).
        '             Boolean to indicate whether to create headers and footers or not.
        ' Outputs   : Successful (True/False)
        ' *************************************************************************************
        Const PROCEDURE_NAME As String = "BuildHobsFile"
        On Error GoTo ErrLabel

        Dim rstrFilePath As String 'Holds the filepath of the company.
        Dim rstrHobsFile As String 'Holds the filepath of the hobs file.
        Dim rstrHobsDate As String 'Holds the date portion for the hobs title record.
        Dim vintDay As Integer 'Holds the day of the year for the hobs title record.
        Dim rstrHobsTitle As String 'Holds the hobs title record.
        Dim rstrTodaysDate As String
        Dim rstrNetPay As String
        Dim rstrBankAccountName As String 'Holds the name of the persons bank account.
        Dim rstrCompanyName As String 'Holds the company name.
        Dim rstrBankAccountNo As String 'Holds the persons bank account no.
        Dim rstrSortCode As String 'Holds the sortcode without the dash
        Dim rstrRemittanceNo As String 'Holds the remittance narrative for each payee.
        Dim rblnComplete As Boolean 'Returns the success of the function.
        Dim vstrDebitAmountTemp As String
        Dim rblnTempReturn As Boolean

        rblnComplete = False

        ' A missing recordset returns False with nothing written. Any other failure is raised, not
        ' returned.
        If vrstReportData Is Nothing Then Exit Function
        rblnComplete = True

        ' The title is opened with OpenMode.Output, which empties the file, so it has to be the
        ' first write of a run. Every other writer here opens in Append. When rblnTitleCreated
        ' comes in True, no title is written and these records go after whatever the file already
        ' holds.
        With vrstReportData
            'Empty the record pointer.
            .MoveFirst()
            'Loop through the recordset and output the payee details.
            While Not .EOF
                'If it is the first record in the recordset then output the title record if not already done so.
                If .AbsolutePosition = 1 And rblnTitleCreated = False Then
                    'Get the next free file number.
                    mlngFreefile = FreeFile()
                    'Concatenate the file path and the file name.
                    rstrFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName
                    'Open the pcs file for output.
                    FileOpen(mlngFreefile, rstrFilePath, OpenMode.Output)
                    'Concatenate 'UHL2B and the process date in the form yy followed by ddd to print the title record.
                    rstrHobsDate = DateDiff(DateInterval.Day, CDate("01/01/" & Year(gObjReportValues.ProcessingDate)), CDate(gObjReportValues.ProcessingDate), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
                    ' CDate on "01/01/" gives 1 January whichever order the culture reads day and
                    ' month. The day count is 1-based and padded to three digits, so the 36th day
                    ' of the year becomes "036".
                    rstrHobsDate = Right("000" & rstrHobsDate, 3)
                    rstrTodaysDate = FormatString(gObjReportValues.ProcessingDate, "yy")
                    rstrHobsDate = rstrTodaysDate & rstrHobsDate
                    ' The title is "UHL2B", the two-digit year and the day number, ten characters
                    ' such as "UHL2Byy036".
                    rstrHobsTitle = "UHL2B" & rstrHobsDate
                    'Output the hobs title record.
                    PrintLine(mlngFreefile, rstrHobsTitle)
                    'Close the pcs file.
                    FileClose(mlngFreefile)
                    'Set the flag to show that the title record has been created.
                    rblnTitleCreated = True
                End If

                'Output the bacs information.
                If IsDBNull(.Fields("strBankSortCodeCompany").Value) Then
                    ' The company sort code and account are overwritten on every row and returned
                    ' ByRef. The contra below and the caller therefore get the values from the
                    ' last row read.
                    rstrSortCodeCo = ""
                Else
                    rstrSortCodeCo = RTrim(CStr(.Fields("strBankSortCodeCompany").Value))
                End If

                If IsDBNull(.Fields("strBankAccountNoCompany").Value) Then
                    rstrBankAccountCo = ""
                Else
                    rstrBankAccountCo = RTrim(CStr(.Fields("strBankAccountNoCompany").Value))
                End If

                'make sure that there is an eight digit account number
                rstrBankAccountCo = Right("00000000" & rstrBankAccountCo, 8)

                'Get the persons sortcode with no dash.
                If IsDBNull(.Fields("strBankSortCode").Value) Then
                    rstrSortCode = ""
                Else
                    ' The payee sort code is only right-trimmed, never padded or checked. Whatever
                    ' width it is stored with shifts every later column of the line.
                    rstrSortCode = RTrim(CStr(.Fields("strBankSortCode").Value))
                End If

                'Get the persons bank account no padded to eight characters.
                rstrBankAccountNo = RTrim(CStr(.Fields("strBankAccountNo").Value))
                ' The payee account is cut to its first eight characters and, like the company
                ' account, zero-filled on the left. A payee "123456" becomes "00123456", as a
                ' company "123456" does.
                rstrBankAccountNo = Right("00000000" & Left(rstrBankAccountNo, 8), 8)

                If vblnBACSDeduction = False Then
                    ' The amount is padded to 11 characters including the point, so 1234.5 gives
                    ' "00001234.50". Right keeps only the last 11 characters, so a formatted
                    ' amount longer than that loses its leading digits.
                    rstrNetPay = Right("00000000000" & FormatString(CStr(.Fields("dblNetpay").Value), mstr_CURRENCY_FORMAT), 11)
                Else
                    rstrNetPay = Right("00000000000" & FormatString(CStr(.Fields("dblAmount").Value), mstr_CURRENCY_FORMAT), 11)
                End If
                vstrDebitAmountTemp = ""
                ' The leading zero is added only when RemoveDecimalPoint reports success.
                ' Otherwise the line gets whatever that call left in vstrDebitAmountTemp, which is
                ' emptied for each row.
                If RemoveDecimalPoint(rstrNetPay, vstrDebitAmountTemp) Then
                    vstrDebitAmountTemp = "0" & vstrDebitAmountTemp
                End If

                ' Names are left-justified and cut or space-filled to exactly 18 characters, so
                ' the columns after them stay in place.
                rstrBankAccountName = Left(.Fields("strBankAccountName").Value & Space(18), 18)
                rstrCompanyName = Left(.Fields("strCompanyName").Value & Space(18), 18)

                ' key procedure to set data
                rblnTempReturn = SetHOBSLineofFile(rstrBankAccountCo, rstrSortCodeCo, rstrBankAccountName, rstrBankAccountNo, rstrSortCode, vstrDebitAmountTemp, rstrCompanyName)

                If vblnBACSDeduction = False Then
                    ' The running total adds the raw Double from the recordset, not the padded
                    ' string written on the line. Both accumulators are ByRef and are never reset
                    ' here, so the caller has to start them at zero, and repeated calls keep
                    ' adding to them.
                    rdblDebitAmountTemp = rdblDebitAmountTemp + .Fields("dblNetpay").Value
                Else
                    rdblDebitAmountTemp = rdblDebitAmountTemp + .Fields("dblAmount").Value
                End If
                rlngNumberOfDebits = rlngNumberOfDebits + 1
                .MoveNext()
            End While

            ' Without footers the file ends on the last payee line, but the totals and company
            ' details are still returned ByRef.
            If vblnCreateFooters = True Then
                'Left justify and pad with spaces so that the remittance narrative is 18 characters.
                rstrRemittanceNo = Left(gobjGlobalData.CurrentCompany.RemittersNarrative & Space(18), 18)

                'Concatenate the PCS forenote.
                rstrHobsTitle = FormatString(CStr(rdblDebitAmountTemp), mstr_CURRENCY_FORMAT)
                ' The return of RemoveDecimalPoint is ignored here and no leading zero is added,
                ' unlike for the payee lines. The result is zero-filled to 11 characters for the
                ' contra.
                Call RemoveDecimalPoint(rstrHobsTitle, vstrDebitAmountTemp)
                vstrDebitAmountTemp = Right("00000000000" & vstrDebitAmountTemp, 11)
                rblnTempReturn = BuildContraRecord(rstrBankAccountCo, rstrSortCodeCo, rstrRemittanceNo, vstrDebitAmountTemp)

                ' The trailer takes the same value widened to 13 characters, so "00000250075" for
                ' the contra becomes "0000000250075" for the trailer.
                vstrDebitAmountTemp = Right("0000000000000" & vstrDebitAmountTemp, 13)
                rblnTempReturn = BuildTrailerRecord(rlngNumberOfDebits, vstrDebitAmountTemp)

            End If
        End With

        BuildHobsFile = rblnComplete
        Exit Function

ErrLabel:
        With Err()
            ' Only errors whose source is this assembly are tagged with the module and procedure.
            ' Errors from ADODB or other components keep their own source. The error is then
            ' raised again, so the caller sees it and the file keeps whatever was written up to
            ' that point.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & PROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' The company sort code and account appear twice, and the amount is zero-filled on the left in
    ''' a 15-character field. The narrative and company name are upper-cased, and the name is cut or
    ''' space-filled to 18. The sort code, account and narrative are used as passed, so they must
    ''' arrive at their final width.
    ''' </summary>
    Private Function BuildAPACs18ContraRecord(ByVal vstrBankAccountCo As String, ByVal vstrSortCodeCo As String, ByVal vstrRemNarrative As String, ByVal vstrDebitAmount As String, ByVal vstrCompanyName As String) As Boolean

        Const PROCEDURE_NAME As String = "BuildAPACs18ContraRecord"
        On Error GoTo ErrLabel

        Dim rstrFilePath As String 'Holds the file path of the data file.
        Dim rstrAPACData As String 'Holds the whole BACS contra record

        'Get the file path and name.
        'Get the next free file number.
        mlngFreefile = FreeFile()
        'Concatenate the file path and the file name.
        rstrFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName
        'Open the pcs file for append.
        FileOpen(mlngFreefile, rstrFilePath, OpenMode.Append)

        'BACS Account and sort code
        rstrAPACData = vstrSortCodeCo & vstrBankAccountCo

        'BACS Instruction code
        rstrAPACData = rstrAPACData & "017"

        'Account details to debit with apacs payee ID
        rstrAPACData = rstrAPACData & vstrSortCodeCo & vstrBankAccountCo

        'Amount in pence
        rstrAPACData = rstrAPACData & Right("00000000000000" & vstrDebitAmount, 15)

        'Payees name.
        rstrAPACData = rstrAPACData & UCase(vstrRemNarrative)

        'Account to be reference for payee advice
        rstrAPACData = rstrAPACData & "CONTRA            "

        'building society account name.
        rstrAPACData = rstrAPACData & UCase(Left(vstrCompanyName & Space(18), 18))

        PrintLine(mlngFreefile, rstrAPACData)

        'Close the pcs file.
        FileClose(mlngFreefile)
        BuildAPACs18ContraRecord = True
        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & PROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' This contra uses instruction "099" and "0000" between the accounts and the amount. Nothing
    ''' is padded here, so the amount must come in at 11 characters and the narrative at 18, as
    ''' BuildHobsFile passes them.
    ''' </summary>
    Private Function BuildContraRecord(ByVal vstrBankAccountCo As String, ByVal vstrSortCodeCo As String, ByVal vstrRemNarrative As String, ByVal vstrDebitAmount As String) As Boolean

        Const PROCEDURE_NAME As String = "BuildContraRecord"
        On Error GoTo ErrLabel

        Dim rstrFilePath As String 'Holds the file path of the data file.
        Dim rstrAPACData As String 'Holds the whole BACS contra record

        'Get the file path and name.
        'Get the next free file number.
        mlngFreefile = FreeFile()
        'Concatenate the file path and the file name.
        rstrFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName
        'Open the pcs file for append.
        FileOpen(mlngFreefile, rstrFilePath, OpenMode.Append)

        'BACS Account and sort code
        rstrAPACData = vstrSortCodeCo & vstrBankAccountCo

        'BACS Instruction code
        rstrAPACData = rstrAPACData & "099"

        'Account details to debit with BACS payee ID
        rstrAPACData = rstrAPACData & vstrSortCodeCo & vstrBankAccountCo

        'Weeks holiday
        rstrAPACData = rstrAPACData & "0000"

        'Amount in pence
        rstrAPACData = rstrAPACData & vstrDebitAmount

        'Remittance narrative.
        rstrAPACData = rstrAPACData & vstrRemNarrative

        'Account to be reference for payee advice
        rstrAPACData = rstrAPACData & "CONTRA            "

        'BACS User ID
        rstrAPACData = rstrAPACData & Space(18)

        PrintLine(mlngFreefile, rstrAPACData)

        'Close the pcs file.
        FileClose(mlngFreefile)
        BuildContraRecord = True
        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & PROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' EOF1, EOF2 and UTL1 are built as one string with embedded line breaks. An END line follows
    ''' only when the company uses BankOfAmericaFormat. The single PrintLine ends the last of them.
    ''' </summary>
    Private Function BuildAPacs18TrailerRecord(ByVal vlngNumberOfDebits As Integer, ByVal vstrDebitAmount As String, ByVal vstrBureauNumber As String) As Boolean

        Const PROCEDURE_NAME As String = "BuildAPacs18TrailerRecord"
        On Error GoTo ErrLabel

        Dim rstrFilePath As String 'Holds the file path of the data file.
        Dim rstrPCSForenote As String 'Holds the final part of the file trailer.
        Dim rstrTempString As String ' Holds date, used to create hashtotals.
        Dim vlngCounter As Integer ' loop through the file adding up the denarys of the bacsdays
        Dim rstrAPACSFileTotalCVSValue As String
        Dim rstrAPACSFileTotalpays As String
        Dim rstrAPACSFileTotaldebits As String
        Dim rstrAPACFileTotaldays As String

        'Get the next free file number.
        mlngFreefile = FreeFile()
        'Concatenate the file path and the file name.
        rstrFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName
        'Open the pcs file for append.
        FileOpen(mlngFreefile, rstrFilePath, OpenMode.Append)

        'Added to out put first part of eof record
        rstrPCSForenote = "EOF1A" 'EOF.1
        rstrPCSForenote = rstrPCSForenote & gobjGlobalData.CurrentCompany.APACSBACSNumber

        'Added six spaces instead of five as per apacs latest version.2005
        rstrPCSForenote = rstrPCSForenote & "S  1"
        ' The bureau number is upper-cased and right-justified in six characters. A longer value
        ' keeps only its last six.
        rstrPCSForenote = rstrPCSForenote & Right(Space(6) & UCase(vstrBureauNumber), 6)
        ' The submission number is written as it stands, unlike the section and sequence numbers,
        ' which are zero-filled to four.
        rstrPCSForenote = rstrPCSForenote & gObjReportValues.SubmissionNo
        rstrPCSForenote = rstrPCSForenote & Right("0000" & gObjReportValues.SectionNumber, 4)
        rstrPCSForenote = rstrPCSForenote & Right("0000" & gObjReportValues.SequenceNumber, 4)

        'Add spaces in place of Submission First Processing Date
        rstrPCSForenote = rstrPCSForenote & Space(7)

        ' Both processing dates come from the clock at the time of writing, not from
        ' ProcessingDate. Each is yy followed by a three-digit day of the year, and the second
        ' date is three days after the first, in the next year when it passes the year end.
        rstrPCSForenote = rstrPCSForenote & Right(CStr(Year(Now())), 2) & Right("000" & Yearday(Now()), 3) & " "

        ' Second Processing Date
        rstrPCSForenote = rstrPCSForenote & Right(CStr(Year(DateAdd(DateInterval.Day, 3, Now()))), 2) & Right("000" & Yearday(DateAdd(DateInterval.Day, 3, Now())), 3)

        'Added Settlement Days hardcode to 0.
        rstrPCSForenote = rstrPCSForenote & "0000000"

        'Added space to compensate for reallocation
        rstrPCSForenote = rstrPCSForenote & Space(20)

        'Add Eof2
        rstrPCSForenote = rstrPCSForenote & vbNewLine
        rstrPCSForenote = rstrPCSForenote & "EOF2F0040000100"

        'Add Dest Country Code
        rstrPCSForenote = rstrPCSForenote & Space(35)

        'Add SDD Scheme Amendment
        rstrPCSForenote = rstrPCSForenote & "00"

        rstrPCSForenote = rstrPCSForenote & Space(28)
        rstrPCSForenote = rstrPCSForenote & vbNewLine

        ' UTL1 carries the amount twice, then a fixed "0000001", then the debit count zero-filled
        ' to seven: 42 debits give "0000042". Right keeps only seven digits, so a larger count
        ' loses its leading digits.
        rstrTempString = "0000001"

        rstrAPACSFileTotaldebits = Right("0000000" & vlngNumberOfDebits, 7)

        ' Add UTL record
        rstrPCSForenote = rstrPCSForenote & "UTL1" & vstrDebitAmount & vstrDebitAmount & rstrTempString & rstrAPACSFileTotaldebits & Space(8) & "0000000" & Space(21)
        If gobjGlobalData.CurrentCompany.BankOfAmericaFormat Then
            rstrPCSForenote = rstrPCSForenote & vbNewLine & "END"
        End If

        PrintLine(mlngFreefile, rstrPCSForenote)

        'Close the file.
        FileClose(mlngFreefile)

        BuildAPacs18TrailerRecord = True
        Exit Function
ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & PROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' This writes "UTL1", the amount twice, "0000001" and the debit count zero-filled to seven, so
    ''' 3 debits give "0000003". The amount is used as passed, which is why BuildHobsFile widens it
    ''' to 13 characters first.
    ''' </summary>
    Private Function BuildTrailerRecord(ByVal vlngNumberOfDebits As Integer, ByVal vstrDebitAmount As String) As Boolean

        Const PROCEDURE_NAME As String = "BuildTrailerRecord"
        On Error GoTo ErrLabel

        Dim rstrFilePath As String 'Holds the file path of the data file.
        Dim rstrPCSForenote As String 'Holds the final part of the file trailer.
        Dim rstrTempString As String ' Holds date, used to create hashtotals.
        Dim vlngCounter As Integer ' loop through the file adding up the denarys of the bacsdays
        Dim rstrAPACSFileTotalCVSValue As String
        Dim rstrAPACSFileTotalpays As String
        Dim rstrAPACSFileTotaldebits As String
        Dim rstrAPACFileTotaldays As String

        'Get the next free file number.
        mlngFreefile = FreeFile()
        'Concatenate the file path and the file name.
        rstrFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName
        'Open the pcs file for append.
        FileOpen(mlngFreefile, rstrFilePath, OpenMode.Append)

        rstrTempString = "0000001"

        rstrAPACSFileTotaldebits = Right("0000000" & vlngNumberOfDebits, 7)

        ' Add UTL record
        rstrPCSForenote = "UTL1" & vstrDebitAmount & vstrDebitAmount & rstrTempString & rstrAPACSFileTotaldebits

        PrintLine(mlngFreefile, rstrPCSForenote)

        'Close the file.
        FileClose(mlngFreefile)

        BuildTrailerRecord = True
        Exit Function
ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & PROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    '-----------------------------------------------------------------------
    'Add a line to the BACS file.
    '-----------------------------------------------------------------------
    Private Function SetAPACLineofFile(ByVal vstrBankAccountCo As String, ByVal vstrSortCodeCo As String, ByVal vstrBankAccountName As String, ByVal vstrAccountNumber As String, ByVal vstrSortCode As String, ByVal vstrAmount As String, ByVal vstrCompanyName As String, ByVal vstrBuildSoc As String, ByVal vstrBACSRef As String) As Boolean

        Const PROCEDURE_NAME As String = "SetAPACLineofFile"
        On Error GoTo ErrLabel

        Dim vstrFilePath As String ' Holds the file path of the data file.
        'Holds the BACS line to be printed after being padded with spaces.
        Dim vstrAPACLine As String

        'Get the file path and name.
        'Get the next free file number.
        mlngFreefile = FreeFile()
        'Concatenate the file path and the file name.
        vstrFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName
        'Open the pcs file for append.
        FileOpen(mlngFreefile, vstrFilePath, OpenMode.Append)

        'Concatenate the BACS line with the required format.
        vstrAPACLine = vstrSortCode
        vstrAPACLine = vstrAPACLine & vstrAccountNumber
        vstrAPACLine = vstrAPACLine & "099"
        vstrAPACLine = vstrAPACLine & vstrSortCodeCo
        vstrAPACLine = vstrAPACLine & vstrBankAccountCo
        vstrAPACLine = vstrAPACLine & vstrBACSRef
        vstrAPACLine = vstrAPACLine & vstrAmount
        vstrAPACLine = vstrAPACLine & vstrCompanyName
        vstrAPACLine = vstrAPACLine & vstrBuildSoc
        vstrAPACLine = vstrAPACLine & vstrBankAccountName

        'Print out the designed line to the APACS file.
        PrintLine(mlngFreefile, vstrAPACLine)

        'Close the pcs file.
        FileClose(mlngFreefile)

        SetAPACLineofFile = True
        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & PROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' This line has "000" after the payee account and "0000" before the amount, with a literal
    ''' "SALARY" reference filled to 18 characters. BuildHobsFile calls this for deduction runs too,
    ''' so those lines also carry "SALARY".
    ''' </summary>
    Private Function SetHOBSLineofFile(ByVal vstrBankAccountCo As String, ByVal vstrSortCodeCo As String, ByVal vstrBankAccountName As String, ByVal vstrAccountNumber As String, ByVal vstrSortCode As String, ByVal vstrAmount As String, ByVal vstrCompanyName As String) As Boolean

        Const PROCEDURE_NAME As String = "SetHOBSLineofFile"
        On Error GoTo ErrLabel

        Dim vstrFilePath As String ' Holds the file path of the data file.
        'Holds the BACS line to be printed after being padded with spaces.
        Dim vstrHOBSLine As String

        'Get the file path and name.
        'Get the next free file number.
        mlngFreefile = FreeFile()
        'Concatenate the file path and the file name.
        vstrFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName
        'Open the pcs file for append.
        FileOpen(mlngFreefile, vstrFilePath, OpenMode.Append)

        'Concatenate the BACS line with the required format.
        vstrHOBSLine = vstrSortCode
        vstrHOBSLine = vstrHOBSLine & vstrAccountNumber
        vstrHOBSLine = vstrHOBSLine & "000"
        vstrHOBSLine = vstrHOBSLine & vstrSortCodeCo
        vstrHOBSLine = vstrHOBSLine & vstrBankAccountCo
        vstrHOBSLine = vstrHOBSLine & "0000"
        vstrHOBSLine = vstrHOBSLine & vstrAmount
        vstrHOBSLine = vstrHOBSLine & vstrCompanyName
        vstrHOBSLine = vstrHOBSLine & "SALARY            "
        vstrHOBSLine = vstrHOBSLine & vstrBankAccountName

        'Print out the designed line to the HOBS file.
        PrintLine(mlngFreefile, vstrHOBSLine)

        'Close the pcs file.
        FileClose(mlngFreefile)

        SetHOBSLineofFile = True
        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & PROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' The fields are joined in the given order with no padding or separators, so widths are set by
    ''' the caller. The company account precedes the payee account.
    ''' </summary>
    Private Function SetCHAPSLineofFile(ByVal vstrRecordTypePay As String, ByVal vstrSortCodeCo As String, ByVal vstrBankAccountCo As String, ByVal vstrSortCode As String, ByVal vstrAccountNumber As String, ByVal vstrAmount As String, ByVal vstrDebitDate As String, ByVal vstrBankAccountName As String, ByVal vstrERRef As String, ByVal vstrEERef As String, ByVal vstrPayMethod As String, ByVal vstrCHAPSRef As String, ByVal vstrCHAPSIndicator As String) As Boolean

        Const PROCEDURE_NAME As String = "SetCHAPSLineofFile"
        On Error GoTo ErrLabel

        Dim vstrFilePath As String ' Holds the file path of the data file.
        'Holds the BACS line to be printed after being padded with spaces.
        Dim vstrCHAPSLine As String

        'Get the file path and name.
        'Get the next free file number.
        mlngFreefile = FreeFile()
        'Concatenate the file path and the file name.
        vstrFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName
        'Open the pcs file for append.
        FileOpen(mlngFreefile, vstrFilePath, OpenMode.Append)

        'Concatenate the BACS line with the required format.
        vstrCHAPSLine = vstrRecordTypePay
        vstrCHAPSLine = vstrCHAPSLine & vstrSortCodeCo
        vstrCHAPSLine = vstrCHAPSLine & vstrBankAccountCo
        vstrCHAPSLine = vstrCHAPSLine & vstrSortCode
        vstrCHAPSLine = vstrCHAPSLine & vstrAccountNumber
        vstrCHAPSLine = vstrCHAPSLine & vstrAmount
        vstrCHAPSLine = vstrCHAPSLine & vstrDebitDate
        vstrCHAPSLine = vstrCHAPSLine & vstrBankAccountName
        vstrCHAPSLine = vstrCHAPSLine & vstrERRef
        vstrCHAPSLine = vstrCHAPSLine & vstrEERef
        vstrCHAPSLine = vstrCHAPSLine & vstrPayMethod
        vstrCHAPSLine = vstrCHAPSLine & vstrCHAPSRef
        vstrCHAPSLine = vstrCHAPSLine & vstrCHAPSIndicator

        'Print out the designed line to the CHAPS file.
        PrintLine(mlngFreefile, vstrCHAPSLine)

        'Close the pcs file.
        FileClose(mlngFreefile)

        SetCHAPSLineofFile = True
        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & PROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    '-----------------------------------------------------------------------
    'Create a line of file in the Hexagon ATVB report format.
    '-----------------------------------------------------------------------
    Private Function SetHexagonLineofFile(ByVal vstrBankAccountName As String, ByVal vstrAccountNumber As String, ByVal vstrSortCode As String, ByVal vstrAmount As String, ByVal strBSocRollNo As String) As Boolean

        '*************************************************************************************
        'Purpose    : To add a new line to the BACS file.
        'Inputs     : The line to be added.
        'Outputs    :
        '*************************************************************************************
        Const PROCEDURE_NAME As String = "SetHexagonLineofFile"
        On Error GoTo ErrLabel

        Dim vstrFilePath As String 'Holds the file path of the data file.
        'Holds the Hexagon line to be printed after being padded with spaces.
        Dim vstrHexagonLine As String

        'Get the file path and name.
        'Get the next free file number.
        mlngFreefile = FreeFile()
        'Concatenate the file path and the file name.
        vstrFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName
        'Open the pcs file for append.
        FileOpen(mlngFreefile, vstrFilePath, OpenMode.Append)

        ' Each payee is written as a block of lines from "$LS" to "$LE" tagged S01 to S05, not as
        ' one fixed-width line.
        PrintLine(mlngFreefile, "$LS")
        PrintLine(mlngFreefile, "S01:" & vstrAccountNumber)
        PrintLine(mlngFreefile, "S02:" & vstrSortCode)
        PrintLine(mlngFreefile, "S03:" & vstrBankAccountName)
        PrintLine(mlngFreefile, "S04:" & vstrAmount)
        ' An empty or Nothing roll number has length zero, so S05 then falls back to the company's
        ' beneficiary narrative.
        If Len(strBSocRollNo) > 0 Then
            PrintLine(mlngFreefile, "S05:" & strBSocRollNo)
        Else
            PrintLine(mlngFreefile, "S05:" & gobjGlobalData.CurrentCompany.BeneficiaryNarrative)
        End If
        PrintLine(mlngFreefile, "$LE")

        'Close the pcs file.
        FileClose(mlngFreefile)

        SetHexagonLineofFile = True
        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & PROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Net pay from the main recordset and dblAmount from the sub-recordset are added into the
    ''' caller's ByRef totals without resetting them.
    ''' </summary>
    Private Function TotalDebitsForHexagon(ByVal vrstReportData As ADODB.Recordset, ByVal vrstSubReportData As ADODB.Recordset, ByRef rdblDebitAmountTemp As Double, ByRef rlngNumberOfDebits As Integer) As Boolean

        Const PROCEDURE_NAME As String = "TotalDebitsForHexagon"
        On Error GoTo ErrLabel

        TotalDebitsForHexagon = True
        ' A closed main recordset returns True at once, so the sub-recordset is not totalled
        ' either.
        If vrstReportData.State = ADODB.ObjectStateEnum.adStateClosed Then Exit Function

        'Empty the record pointer.
        With vrstReportData
            .MoveFirst()
            'Loop through the recordset and calculate the total debits.
            While Not .EOF
                rdblDebitAmountTemp = rdblDebitAmountTemp + .Fields("dblNetpay").Value
                rlngNumberOfDebits = rlngNumberOfDebits + 1
                .MoveNext()
            End While
        End With

        ' A missing sub-recordset skips only its own part and still returns True.
        If vrstSubReportData Is Nothing Then Exit Function

        'Empty the record pointer
        With vrstSubReportData
            'Empty the record pointer.
            .MoveFirst()
            'Loop through the recordset and calculate the total debits.
            While Not .EOF
                rdblDebitAmountTemp = rdblDebitAmountTemp + .Fields("dblAmount").Value
                rlngNumberOfDebits = rlngNumberOfDebits + 1

                .MoveNext()
            End While
        End With

        TotalDebitsForHexagon = True
        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & PROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With
    End Function

End Module
