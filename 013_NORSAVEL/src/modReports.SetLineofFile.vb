' Appends one payment record to the BACS export file on each call, laying out the payee's sort
' code, account, name, amount and reference in the bank format chosen by the file-type argument.
' Each call opens the file in append mode under the module's file number mlngFreefile, builds the
' line in one Select Case branch, writes it only if that branch returned True, and closes the file
' again, so a whole file is written by calling once per payee. Company details come from
' gobjGlobalData and run-wide values such as the processing date and reference come from
' gObjReportValues, so both must be set before the first call. Any runtime error closes the file
' and is raised again to the caller.
Option Strict Off
Option Explicit On

Imports System.IO
Imports QuataFen


Partial Module modReports
    ''' <summary>
    ''' Returns True when a line was built and written. It returns False when CharacterSetBacs
    ''' rejects a BacsTelIP line, or when the file type matches no case, because the return value is
    ''' never set. vlngBacsFileType is an Object that is compared late bound against the enum, which
    ''' relies on Option Strict Off.
    ''' </summary>
    Private Function SetLineofFile(ByVal vstrSortCode As String, ByVal vstrAccountNumber As String, ByVal vstrAmount As String, ByVal vstrBuildSoc As String, ByVal vlngBacsFileType As Object, ByVal vstrBankAccountName As String, ByVal vstrSortCodeCo As String, ByVal vstrBankAccountCo As String, ByVal vstrBobsNo As String, vstrPayFreqPeriod As String, ByVal vstrStaffNo As String, ByVal vstrBACSRef As String, ByVal vstrBankAccountNameCompany As String, Optional ByVal vstrCompanyName As String = "") As Boolean
        'PURPOSE: Records formatted data for Bacs file using BACS format
        '         > Returns boolean 

        Dim intLenCounter As Integer
        Dim i, intCounter As Integer
        Dim strLineToWrite As String = ""
        ' Reused by several branches as a general formatting buffer, not only for a building
        ' society value. It starts as Nothing, which VB string concatenation treats as an empty
        ' string.
        Dim strFormattedBuildSoc As String
        Dim strNumericBuildSoc As String = ""
        ' The Northern Bank record's version field. It stays "2" unless the company's BACS payment
        ' type is 3, 4 or 5.
        Dim strVersion As String = "2"
        Dim strBacsType As String
        Dim strApacsNo As String = ""

        On Error GoTo ErrorHandler
        ' Append mode means each call adds exactly one line after the earlier ones, and the file
        ' is created on the first call. Any "/" is removed from the stored file name before it is
        ' joined to the path.
        Microsoft.VisualBasic.FileOpen(mlngFreefile, modDeclarations.gobjGlobalData.FilePath & modDeclarations.gobjGlobalData.FileName.Replace("/", ""), OpenMode.Append)

        Select Case vlngBacsFileType
            Case qgBACSFormatEnum.qgNone
                SetLineofFile = True
            Case qgBACSFormatEnum.qgStandard, qgBACSFormatEnum.qgBACSGENIE, qgBACSFormatEnum.qgPT2000
                ' For BACSGENIE, an empty sort code becomes a zero placeholder. In every other
                ' case the code expects six plain digits and inserts dashes, so 123456 becomes
                ' 12-34-56.
                If vlngBacsFileType = qgBACSFormatEnum.qgBACSGENIE And vstrSortCode = "" Then
                    vstrSortCode = "00-00-00"
                Else
                    vstrSortCode = Left(vstrSortCode, 2) & "-" & Mid(vstrSortCode, 3, 2) & "-" & Right(vstrSortCode, 2)
                End If

                strFormattedBuildSoc = vstrBankAccountName

                ' Pads or cuts the account name to exactly 18 characters. For example, "J SMITH"
                ' (7 characters) gets 11 trailing spaces.
                If Len(strFormattedBuildSoc) < 18 Then                                                                                                                    'Formats string to 18 characters padding out with spaces if necessary
                    intLenCounter = Len(strFormattedBuildSoc)
                    For i = 1 To (18 - intLenCounter)
                        strFormattedBuildSoc = strFormattedBuildSoc & " "
                    Next
                End If
                If Len(strFormattedBuildSoc) > 18 Then
                    strFormattedBuildSoc = Left(strFormattedBuildSoc, 18)
                End If
                ' Only the Standard format upper-cases the name. BACSGENIE and PT2000 keep the
                ' case as given.
                If vlngBacsFileType = qgBACSFormatEnum.qgStandard Then
                    strFormattedBuildSoc = strFormattedBuildSoc.ToUpper
                End If
                ' Right-aligns the amount in 11 characters with leading spaces. An amount longer
                ' than 11 is left as it is, so it widens the record.
                intLenCounter = Len(vstrAmount)
                If intLenCounter < 11 Then
                    For i = 1 To (11 - intLenCounter)
                        vstrAmount = " " & vstrAmount
                    Next
                End If
                ' The fixed-width fields are joined with no separators, so every width above must
                ' hold for later columns to line up.
                strLineToWrite = vstrSortCode & vstrAccountNumber & strFormattedBuildSoc & vstrAmount & vstrBuildSoc
                SetLineofFile = True
            Case qgBACSFormatEnum.qgWebBACS
                '"Sort code""Account Number""Account Name""Amount""User Reference"  "Destination Account Email Address"
                strLineToWrite = """" & vstrSortCode & """,""" & vstrAccountNumber & """,""" & vstrBankAccountName & """,""" & vstrAmount & """,""" & vstrBuildSoc & """  """
                SetLineofFile = True
            Case qgBACSFormatEnum.qgTALMEVIK
                vstrAmount = FormatString(vstrAmount, mstr_CURRENCY_FORMAT)
                If gObjReportValues.GlobalReport Then
                    strLineToWrite = vstrSortCode & "," & vstrAccountNumber & "," & Replace(vstrBankAccountName, ",", " ") & "," & vstrAmount & "," & vstrBuildSoc & "," & vstrBACSRef
                Else
                    strLineToWrite = vstrSortCode & "," & vstrAccountNumber & "," & Replace(vstrBankAccountName, ",", " ") & "," & vstrAmount & "," & vstrBuildSoc & "," & vstrBACSRef
                End If

                SetLineofFile = True
            Case qgBACSFormatEnum.qgAIB

                vstrSortCode = Left(vstrSortCode, 2) & "-" & Mid(vstrSortCode, 3, 2) & "-" & Right(vstrSortCode, 2)
                ' Quoted CSV in which the name and reference are padded or cut to exactly 18
                ' characters inside the quotes. The amount is the only field left unquoted.
                strLineToWrite = """" & vstrSortCode & """,""" & vstrAccountNumber & """,""" & Left(vstrBankAccountName & "                   ", 18) & """," & vstrAmount & ",""" & Left(vstrBuildSoc & "                   ", 18) & """,""  """
                SetLineofFile = True
            Case qgBACSFormatEnum.qgBarclays

                ' Right-aligns the amount (11), account number (8) and account name (18) with
                ' leading spaces. Values already at or above those widths are not padded.
                intLenCounter = Len(vstrAmount)
                If intLenCounter < 11 Then
                    For i = 1 To (11 - intLenCounter)
                        vstrAmount = " " & vstrAmount                                        '      pads the amount out to the required length
                    Next
                End If
                intLenCounter = Len(vstrAccountNumber)
                If intLenCounter < 8 Then
                    For i = 1 To (8 - intLenCounter)
                        vstrAccountNumber = " " & vstrAccountNumber                          'Pads out the account number to the required length
                    Next
                End If
                intLenCounter = Len(vstrBankAccountName)
                If intLenCounter < 18 Then
                    For i = 1 To (18 - intLenCounter)                                        'Pads out the account name to the required length
                        vstrBankAccountName = " " & vstrBankAccountName
                    Next
                End If

                intLenCounter = Len(vstrBuildSoc)
                ' Right-aligns the reference in a 36-character field: "REF1" gets 32 leading
                ' spaces. An empty reference, or one of 36 characters or more, becomes 36 spaces,
                ' so a reference that long is not written.
                If intLenCounter < 36 And intLenCounter <> 0 Then
                    For i = 1 To 36 - intLenCounter                                          'pads the end of the building society name with spaces then the reference number is added
                        strFormattedBuildSoc = strFormattedBuildSoc & " "
                    Next
                    strFormattedBuildSoc = strFormattedBuildSoc & vstrBuildSoc
                Else
                    strFormattedBuildSoc = Space(36)
                End If

                ' The last six characters of the space-prefixed sort code give a six-wide,
                ' right-aligned field. "A99" and 18 spaces are fixed filler between the account
                ' number and the amount.
                strLineToWrite = Right("      " & vstrSortCode, 6) & vstrAccountNumber & "A99" & Space(18) & vstrAmount & strFormattedBuildSoc & Left(vstrBankAccountName, 18)
                SetLineofFile = True
            Case qgBACSFormatEnum.qgHSBC
                'FIFTEEN Character Reference field only
                intLenCounter = Len(vstrAmount)

                ' HSBC pads numbers with zeros instead of spaces: amount 1250 becomes 00000001250,
                ' and account 1234567 becomes 01234567.
                If intLenCounter < 11 Then
                    For i = 1 To (11 - intLenCounter)
                        vstrAmount = "0" & vstrAmount                                        'Pads the Amount with zero
                    Next
                End If
                intLenCounter = Len(vstrAccountNumber)

                If intLenCounter < 8 Then
                    For i = 1 To (8 - intLenCounter)
                        vstrAccountNumber = "0" & vstrAccountNumber                          'pads account number with zeros
                    Next
                End If
                intLenCounter = Len(vstrBankAccountName)

                ' The name is upper-cased before padding. The length measured above is still
                ' correct because UCase does not change the length.
                vstrBankAccountName = UCase(vstrBankAccountName)
                If intLenCounter < 18 Then
                    For i = 1 To (18 - intLenCounter)                                        'pads the name and converts it to upper case
                        vstrBankAccountName = " " & vstrBankAccountName
                    Next
                End If

                strFormattedBuildSoc = vstrBuildSoc                                          'vstrBACSRef sent as vstrBuildSoc as this field has a 15 character limit on the report

                ' The reference is passed through ValidateRefNumber before it is placed between
                ' the name and the amount.
                ValidateRefNumber(strFormattedBuildSoc)

                ' The record ends with the fixed trailer "99" after the zero-padded amount.
                strLineToWrite = Right("      " & vstrSortCode, 6) & vstrAccountNumber & Left(vstrBankAccountName, 18) & strFormattedBuildSoc & vstrAmount & "99"

                SetLineofFile = True
            Case qgBACSFormatEnum.qgLloyds
                ' Removes the decimal point to give pence: "12.50" becomes "1250". An amount with
                ' no point is treated as whole pounds, so "12" becomes "1200".
                intCounter = InStr(vstrAmount, ".")
                If intCounter > 0 Then
                    vstrAmount = Left(vstrAmount, intCounter - 1) & Right(vstrAmount, Len(vstrAmount) - intCounter)
                Else
                    vstrAmount = vstrAmount & "00"
                End If

                ' The company name is used as the originator name only when a company sort code
                ' was supplied. Otherwise that field is 18 spaces.
                If vstrSortCodeCo = "" Then
                    strNumericBuildSoc = ""
                Else
                    strNumericBuildSoc = gobjGlobalData.CurrentCompany.CompanyName
                End If
                ' Fixed 100-character record: sort code 6, account 8, "099", company sort code 6,
                ' company account 8, 4 spaces, zero-padded amount 11, then three 18-character name
                ' fields (company, reference, payee).
                strLineToWrite = Right(Space(6) & vstrSortCode, 6) & Right(Space(8) & vstrAccountNumber, 8) & "099" & Right(Space(6) & vstrSortCodeCo, 6) & Right(Space(8) & vstrBankAccountCo, 8) & Space(4) & Right("00000000000" & vstrAmount, 11) & Left(strNumericBuildSoc & Space(18), 18) & Left(vstrBuildSoc & Space(18), 18) & Left(vstrBankAccountName & Space(18), 18)

                SetLineofFile = True
            Case qgBACSFormatEnum.qgBarclaysInternetBanking

                ' This format expects the amount to contain a decimal point. Without one, Left is
                ' given a negative length, and the resulting error goes through the error handler
                ' to the caller.
                intCounter = InStr(vstrAmount, ".")
                vstrAmount = Left(vstrAmount, intCounter - 1) & Right(vstrAmount, Len(vstrAmount) - intCounter)

                If vstrSortCodeCo = "" Then
                    strNumericBuildSoc = ""
                Else
                    strNumericBuildSoc = gobjGlobalData.CurrentCompany.CompanyName
                End If

                ' Same 100-character layout as the Lloyds branch, except that the middle name
                ' field holds the run-wide reference from gObjReportValues instead of the
                ' per-payee reference.
                strLineToWrite = Right(Space(6) & vstrSortCode, 6) & Right(Space(8) & vstrAccountNumber, 8) & "099" & Right(Space(6) & vstrSortCodeCo, 6) & Right(Space(8) & vstrBankAccountCo, 8) & Space(4) & Right("00000000000" & vstrAmount, 11) & Left(strNumericBuildSoc & Space(18), 18) & Left(gObjReportValues.Reference & Space(18), 18) & Left(vstrBankAccountName & Space(18), 18)

                SetLineofFile = True
            Case qgBACSFormatEnum.qgNatWestBankLine
                ' Dashes are stripped so both sort codes are written as six plain digits.
                vstrSortCodeCo = Replace(vstrSortCodeCo, "-", "")
                vstrSortCode = Replace(vstrSortCode, "-", "")
                ' Chr(34) is a double quote, so every field after the processing date is quoted.
                ' The fixed "00" fields sit between each account and its sort code, and the record
                ' ends with "N".
                strLineToWrite = FormatString(gObjReportValues.ProcessingDate, "dd/mm/yy") & "," & Chr(CInt("34")) & vstrBobsNo & Chr(CInt("34")) & "," & Chr(CInt("34")) & vstrBankAccountCo & Chr(CInt("34")) & "," & Chr(CInt("34")) & "00" & Chr(CInt("34")) & "," & Chr(CInt("34")) & vstrSortCodeCo & Chr(CInt("34")) & "," & Chr(CInt("34")) & vstrBankAccountName & Chr(CInt("34")) & "," & Chr(CInt("34")) & vstrAccountNumber & Chr(CInt("34")) & "," & Chr(CInt("34")) & "00" & Chr(CInt("34")) & "," & Chr(CInt("34")) & vstrSortCode & Chr(CInt("34")) & "," & Chr(CInt("34")) & " " & Chr(CInt("34")) & "," & Chr(CInt("34")) & vstrAmount & Chr(CInt("34")) & "," & Chr(CInt("34")) & "N" & Chr(CInt("34"))
                SetLineofFile = True

            Case qgBACSFormatEnum.qgCrownLine
                vstrSortCode = Replace(vstrSortCode, "-", "")
                ' Semicolon-separated. The pay frequency period comes first, followed by ".;". The
                ' name is cut to 18, the sort code and account are left-aligned to 6 and 8, the
                ' amount is zero-padded to 12, and the reference is padded to 16.
                strLineToWrite = vstrPayFreqPeriod & ".;" & Left(vstrBankAccountName, 18) & ";" & Left(vstrSortCode & Space(6), 6) & ";" & Left(vstrAccountNumber & Space(8), 8) & ";" & Right("000000000000" & vstrAmount, 12) & ";" & Left(vstrBuildSoc & Space(16), 16)
                SetLineofFile = True
            Case qgBACSFormatEnum.qgNatwestBankLineInternet

                ' Maps the NatWest payment type to a record code: Standard gives 01, Urgent gives
                ' 02 and Bulk gives 06. Any other type leaves strBacsType empty in the line below.
                If gObjReportValues.NatwestPaymentType = qgNatwestPaymentType.qgNatwestStandard Then
                    strBacsType = "01"
                ElseIf gObjReportValues.NatwestPaymentType = qgNatwestPaymentType.qgNatwestUrgent Then
                    strBacsType = "02"
                ElseIf gObjReportValues.NatwestPaymentType = qgNatwestPaymentType.qgNatwestBulk Then
                    strBacsType = "06"
                End If
                ' Bulk payments use their own layout with record code 07, the staff number and a
                ' GBP currency field. The other types carry the company sort code and account
                ' joined together, plus the processing date as ddmmyyyy. Commas in the payee name
                ' are replaced with spaces so the field count stays fixed.
                If gObjReportValues.NatwestPaymentType = qgNatwestPaymentType.qgNatwestBulk Then
                    strLineToWrite = ",,,07,,,," & vstrStaffNo & ",,,,,,,,GBP," & vstrAmount & ",,,,,,,," & vstrSortCode & ",,,,,," & vstrAccountNumber & ",," & Replace(vstrBankAccountName, ",", " ") & ",,,," & Trim(Left(vstrBuildSoc & Space(18), 18)) & ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
                Else
                    strLineToWrite = ",,," & strBacsType & ",,,,,,,,," & vstrSortCodeCo & vstrBankAccountCo & ",,,," & vstrAmount & ",," & FormatString(gObjReportValues.ProcessingDate, "ddmmyyyy") & ",,,,,," & vstrSortCode & ",,,,,," & vstrAccountNumber & ",," & Replace(vstrBankAccountName, ",", " ") & ",,,," & Trim(Left(vstrBuildSoc & Space(18), 18)) & ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
                End If
                SetLineofFile = True
            Case qgBACSFormatEnum.qgNab
                vstrSortCode = Replace(vstrSortCode, "-", "")
                ' Converting through CDbl and back drops trailing fractional zeros, so a formatted
                ' 12.50 is written as 12.5.
                vstrAmount = CStr(CDbl(FormatString(vstrAmount, mstr_CURRENCY_FORMAT)))
                vstrBankAccountName = Trim(Left(Replace(vstrBankAccountName, ",", " ") & Space(18), 18))
                ' A name that is blank after trimming is written as a single space so the first
                ' field is not empty.
                If vstrBankAccountName.Length = 0 Then vstrBankAccountName = " "
                strLineToWrite = vstrBankAccountName & "," & Trim(Left(vstrBuildSoc & Space(18), 18)) & "," & vstrSortCode & "," & Right(Space(8) & vstrAccountNumber, 8) & "," & vstrAmount & ",0,99"
                SetLineofFile = True
            Case qgBACSFormatEnum.qgBankOfScotland
                ' Formats the amount, removes the point and zero-pads it to 11 digits: 12.50
                ' becomes 1250, which becomes 00000001250.
                vstrAmount = FormatString(vstrAmount, mstr_CURRENCY_FORMAT)
                vstrAmount = Replace(vstrAmount, ".", "")
                vstrAmount = Right("00000000000" & vstrAmount, 11)
                ' Fixed-width layout with "000" and "0000" filler. The originator name and
                ' narrative are taken from the current company, not from the parameters.
                strLineToWrite = vstrSortCode & vstrAccountNumber & "000" & vstrSortCodeCo & vstrBankAccountCo & "0000" & vstrAmount & Left(gobjGlobalData.CurrentCompany.CompanyName & Space(18), 18) & Left(gobjGlobalData.CurrentCompany.RemittersNarrative & Space(18), 18) & Left(vstrBankAccountName & Space(18), 18)
                SetLineofFile = True
            Case qgBACSFormatEnum.qgClydesdaleBank

                ' Both the payee and company account numbers are zero-padded to 8 digits. Commas
                ' are removed from the name because the line is comma-separated, and the name is
                ' kept to 35 characters.
                intLenCounter = Len(vstrAccountNumber)

                If intLenCounter < 8 Then
                    For i = 1 To (8 - intLenCounter)
                        vstrAccountNumber = "0" & vstrAccountNumber                          'pads account number with zeros
                    Next
                End If
                intLenCounter = Len(vstrBankAccountCo)

                If intLenCounter < 8 Then
                    For i = 1 To 8 - intLenCounter
                        vstrBankAccountCo = "0" & vstrBankAccountCo
                    Next
                End If
                vstrAmount = FormatString(vstrAmount, mstr_CURRENCY_FORMAT)
                vstrBankAccountName = Trim(Left(Replace(vstrBankAccountName, ",", " ") & Space(35), 35))
                vstrBuildSoc = Trim(Left(vstrBuildSoc & Space(18), 18))

                ' Company details come first here, then the payee's name, reference, sort code,
                ' account and amount.
                strLineToWrite = vstrSortCodeCo & "," & vstrBankAccountCo & "," & vstrBankAccountName & "," & vstrBuildSoc & "," & vstrSortCode & "," & vstrAccountNumber & "," & vstrAmount
                SetLineofFile = True
            Case qgBACSFormatEnum.qgBacsTelIP
                intLenCounter = Len(vstrAccountNumber)

                If intLenCounter < 8 Then
                    For i = 1 To (8 - intLenCounter)
                        vstrAccountNumber = "0" & vstrAccountNumber                          'pads account number with zeros
                    Next
                End If
                intLenCounter = Len(vstrBankAccountCo)

                If intLenCounter < 8 Then
                    For i = 1 To 8 - intLenCounter
                        vstrBankAccountCo = "0" & vstrBankAccountCo
                    Next
                End If
                ' The amount is written in pence with the decimal point removed, then
                ' right-aligned in 11 with spaces.
                vstrAmount = FormatString(vstrAmount, mstr_CURRENCY_FORMAT)
                vstrAmount = vstrAmount.Replace(".", "")


                vstrBankAccountName = Trim(Left(vstrBankAccountName & Space(35), 35))
                vstrBuildSoc = Trim(Left(vstrBuildSoc.ToUpper & Space(18), 18))
                vstrBankAccountNameCompany = vstrBankAccountNameCompany.Replace(",", "")
                ' An empty BACS reference becomes four spaces so the following fields keep their
                ' positions.
                If vstrBACSRef = "" Then vstrBACSRef = Space(4)

                ' Company name, payee reference and payee name are upper-cased. The reference is
                ' right-aligned in its 18-character field, while the names are left-aligned.
                strLineToWrite = vstrSortCode & vstrAccountNumber & "099" & vstrSortCodeCo & vstrBankAccountCo & vstrBACSRef.ToUpper & Right(Space(11) & vstrAmount, 11) & Left(vstrBankAccountNameCompany.ToUpper & Space(18), 18) & Right(Space(18) & vstrBuildSoc, 18) & Left(vstrBankAccountName.ToUpper & Space(18), 18)
                ' The finished line is written only if CharacterSetBacs accepts it. Otherwise the
                ' function returns False, nothing is appended, and the file is still closed below.
                If CharacterSetBacs(strLineToWrite) = False Then
                    SetLineofFile = False
                Else
                    SetLineofFile = True
                End If
            Case qgBACSFormatEnum.qgNone
                vstrAmount = FormatString(vstrAmount, mstr_CURRENCY_FORMAT)
                strLineToWrite = vstrBankAccountName & "," & gObjReportValues.Reference & "," & vstrSortCode & "," & vstrAccountNumber & "," & vstrAmount & ",0,99"
                SetLineofFile = True
            Case qgBACSFormatEnum.qgNorthernBank
                'Check that the Name, Build Soc and Reference fields are the correct length
                If vstrBankAccountName.Length > 18 Then vstrBankAccountName = vstrBankAccountName.Substring(0, 18)
                If vstrBuildSoc.Length > 18 Then vstrBuildSoc = vstrBuildSoc.Substring(0, 18)
                If vstrCompanyName.Length > 18 Then vstrCompanyName = vstrCompanyName.Substring(0, 18)

                ' Removes up to two trailing digits from the pay period and capitalises it. For
                ' example, "weekly12" becomes "Weekly1" and then "Weekly". The period must be
                ' non-empty, or Substring raises an error.
                If IsNumeric(vstrPayFreqPeriod.Substring(vstrPayFreqPeriod.Length - 1)) Then vstrPayFreqPeriod = vstrPayFreqPeriod.Substring(0, 1).ToUpper & vstrPayFreqPeriod.Substring(1, vstrPayFreqPeriod.Length - 2)
                If IsNumeric(vstrPayFreqPeriod.Substring(vstrPayFreqPeriod.Length - 1)) Then vstrPayFreqPeriod = vstrPayFreqPeriod.Substring(0, 1).ToUpper & vstrPayFreqPeriod.Substring(1, vstrPayFreqPeriod.Length - 2)
                vstrPayFreqPeriod = vstrPayFreqPeriod.Substring(0, 1).ToUpper() & vstrPayFreqPeriod.Substring(1, vstrPayFreqPeriod.Length - 1)

                ' BACS payment types 3, 4 and 5 set the version to B, F and C. Only type 3
                ' supplies an APACS number, cut to six characters; otherwise that field is empty.
                If gobjGlobalData.CurrentCompany.BacsPaymentType = 3 Then
                    strVersion = "B"
                    strApacsNo = gobjGlobalData.CurrentCompany.APACSBACSNumber
                    If strApacsNo.Length > 6 Then strApacsNo = strApacsNo.Substring(0, 6)
                ElseIf gobjGlobalData.CurrentCompany.BacsPaymentType = 4 Then
                    strVersion = "F"
                ElseIf gobjGlobalData.CurrentCompany.BacsPaymentType = 5 Then
                    strVersion = "C"
                End If
                ' A quoted CSV record starting "CMGB","1.0". The narrative combines the pay period
                ' with the tax period start and the word Salaries, and the company name is the
                ' last field.
                strLineToWrite = """CMGB"",""1.0"",""" & vstrSortCodeCo & vstrBankAccountCo & """,""" & strApacsNo & """,""" & vstrSortCode & vstrAccountNumber & """,""" & vstrAmount & ""","""",""GBP"",""" & strVersion & """,""" & vstrBankAccountName & """,""" & vstrPayFreqPeriod & " " & gObjReportValues.TaxPeriodStart & " Salaries"",""" & vstrBuildSoc & ""","""","""","""","""",""" & vstrCompanyName & """"

                SetLineofFile = True
            Case qgBACSFormatEnum.qgLloydsCOL
                ' Both account numbers are zero-padded to 8. The amount is written in pence with
                ' the point removed.
                intLenCounter = Len(vstrAccountNumber)
                If intLenCounter < 8 Then
                    For i = 1 To (8 - intLenCounter)
                        vstrAccountNumber = "0" & vstrAccountNumber                          'pads account number with zeros
                    Next
                End If
                intLenCounter = Len(vstrBankAccountCo)
                If intLenCounter < 8 Then
                    For i = 1 To 8 - intLenCounter
                        vstrBankAccountCo = "0" & vstrBankAccountCo
                    Next
                End If
                vstrAmount = FormatString(vstrAmount, mstr_CURRENCY_FORMAT)
                vstrAmount = vstrAmount.Replace(".", "")

                If vstrBankAccountName.Length > 18 Then vstrBankAccountName = vstrBankAccountName.Substring(0, 18)


                ' Same fixed layout as the Bank of Scotland record, but the current company's name
                ' fills both 18-character originator fields.
                strLineToWrite = vstrSortCode & vstrAccountNumber & "000" & vstrSortCodeCo & vstrBankAccountCo & "0000" & Right("00000000000" & vstrAmount, 11) & Left(gobjGlobalData.CurrentCompany.CompanyName & Space(18), 18) & Left(gobjGlobalData.CurrentCompany.CompanyName & Space(18), 18) & Left(vstrBankAccountName & Space(18), 18)

                SetLineofFile = True
            Case qgBACSFormatEnum.qgLloydsCommercialBankingOnline
                ' Short comma-separated record with a "C" prefix. Name, account and sort code are
                ' cut to 18, 8 and 6 characters, and commas in the name are replaced with spaces.
                vstrAmount = FormatString(vstrAmount, mstr_CURRENCY_FORMAT)
                If vstrBankAccountName.Length > 18 Then vstrBankAccountName = vstrBankAccountName.Substring(0, 18)
                If vstrAccountNumber.Length > 8 Then vstrAccountNumber = vstrAccountNumber.Substring(0, 8)
                If vstrSortCode.Length > 6 Then vstrSortCode = vstrSortCode.Substring(0, 6)

                strLineToWrite = "C," & vstrAmount & "," & Replace(vstrBankAccountName, ",", " ") & "," & vstrAccountNumber & "," & vstrSortCode

                SetLineofFile = True
        End Select

        ' Any branch that returned True prints strLineToWrite exactly as built. PrintLine ends it
        ' with a newline, so one call gives one record.
        If SetLineofFile = True Then
            PrintLine(mlngFreefile, strLineToWrite)                                         'records the formatted information in the Bacs file
        End If
        ' The file is closed after every call, so the file number is free again and the next call
        ' reopens it in append mode.
        FileClose(mlngFreefile)

        Exit Function

ErrorHandler:
        ' Closes the file first so a failed call does not leave it open for the next call.
        FileClose(mlngFreefile)
        With Err
            ' Errors raised inside this assembly are relabelled with this method's name, while
            ' errors from other sources keep their source. The original number and description are
            ' passed to the caller unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.SetLineofFile"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

End Module
