' Builds bank payment files from report recordsets. BuildSantanderConnect writes a comma-separated
' file with one header line, one payment line per recordset row and one trailer line. Across calls
' it shares the open file through the module field mlngFreefile and carries running totals in its
' ByRef count and hash total. So a call that creates the header must come before any detail-only
' call, and the call that creates the footer closes the file. BuildIRFile walks the companies,
' turns each stored format name into a format value through ReturnBacsTypeFromName, writes one tax
' payment line per company, then flags that company's year-end totals as sent by BACS.
Option Strict Off
Option Explicit On

Imports NORSAVEL.clsReportValues
Imports VELRERIX.modEnums.qgBACSFormatEnum
Imports VELRERIX
Imports NORMEVEX.clsCertificateValues

Partial Module modReports


    ''' <summary>
    ''' Returns True once a recordset that is not Nothing has been processed; for Nothing it returns
    ''' the default False, yet a requested footer is still written. The ByRef count and hash total
    ''' are only ever added to, never reset, so the caller seeds them and the trailer reports the
    ''' totals of every call that shared those variables.
    ''' </summary>
    Private Function BuildSantanderConnect(ByVal vlngBacsFileType As modEnums.qgBACSFormatEnum, _
                                 ByVal vrstReportData As ADODB.Recordset, _
                                 ByVal vblnCreateHeader As Boolean, ByVal vblnCreateFooter As Boolean, _
                                 ByVal vblnBACSDeduction As Boolean, ByRef rintTotalNumberOfPayments As Integer, _
                                 ByRef rdblHashTotal As Double) As Boolean

        Dim vstrDetailLine As String = ""
        Dim vstrCustomerAccountNumber As String = ""
        Dim vstrServiceUserNumber As String = ""
        Dim vstrSortCodeAccNumber As String = ""
        Dim vstrSortCode As String = ""
        Dim vstrIDNumber As String = ""
        Dim dblAmount As Double = 0
        Dim vstrForenames As String = ""
        Dim vstrSurname As String = ""
        Dim vstrAccountNumber As String = ""
        Dim vstrBankAccountNumber As String = ""
        Dim vstrIDRefNumber As String = ""
        Dim vstrFinalAmount As String = ""
        Dim vdatPaymentDate As String = ""
        Dim vstrSUN As String = ""
        Dim vstrDueDate As String = ""
        Dim vstrContraCode As String = ""
        Dim vstrContraSortCode = ""
        Dim vstrContraAccountNo As String = ""
        Dim vstrJulianNo As String = ""
        Dim vstrPayMethodCode As String = ""
        Dim vstrReturnCode As String = ""
        Dim vstrAuddisFilePath As String = ""
        Dim vstrTemp As String = ""
        Dim vstrHashTotalString As String = ""
        Dim vstrHashTotal As String = ""
        Dim vdatTodaysDate As Date
        Dim vstrFormattedDate As String = ""
        Dim vblnFirstPass As Boolean
        Dim vintPaye As Integer
        Dim vdblNetpay As Double
        Dim vstrNetpay As String
        Dim vstrCustomerRef As String = ""
        Dim vstrCustomerName As String = ""

        Dim vstrServiceUserName As String = ""
        Dim vstrDestinationAccountNumber As String = ""
        Dim vstrDestinationAccountName As String = ""
        Dim vstrDestinationSortCode As String = ""
        Dim vstrDueProcessingDate As String = ""
        Dim vstrStatusCode As String = ""
        Dim vstrActualProcessingDate As String = ""
        Dim vblnRecalculateParent As Boolean
        Dim vblnProceedWithRecalc As Boolean
        Dim vrstData As ADODB.Recordset
        Dim vblnSortOnSortCode As Boolean
        Dim vblnHSBCPaymentReportingRequired As Boolean
        Dim vblnSortAscending As Boolean
        Dim vblnSortAllByBankSortCode As Boolean
        Dim vblnGroupByEffectiveDate As Boolean

        Dim vintTax As Integer
        Dim varrPayments(,) As Object
        Dim vlngEOYFileType As modEnums.qgBACSFormatEnum
        Dim vlngFile As Integer
        Dim vstrFileName As String
        Dim vstrSantanderDetailLine As String
        Dim vstrSortCodeAccount As String
        Dim vdblAlreadyProcessedTotalCredits As Double
        Dim vlngAlreadyProcessedTotalNoOfCredits As Integer
        Dim vstrFileLine As String
        Dim vstrCompanyName As String
        Dim vstrBankSortCode As String
        Dim vstrBankAccountNo As String
        Dim vstrUserID As String
        Dim vstrNextCodeToUse As String
        Dim vdatRunDate As Date
        Dim vstrRunDate As String
        Dim vstrPaySchedule As String
        Dim vstrBacsPassword As String
        Dim vdatDueDate As Date
        Dim vstrDueDate2 As String
        Dim vstrServiceUserReference As String
        Dim vstrServiceUserReference2 As String
        Dim vstrServiceUserName2 As String
        Dim vblnIsCredit As Boolean
        Dim vlngBacsPaymentTypeCode As Integer
        Dim vblnSalaryOptIn As Boolean
        Dim vblnFinalEmployment As Boolean
        Dim vstrFileNumber As String
        Dim vdatDueDate3 As Date
        Dim vstrDueDate3 As String
        Dim v_rstEmployeeDetail As ADODB.Recordset
        Dim vintCounter As Integer
        Dim vblnNeeds2ndLine As Boolean
        Dim vstrForenames2 As String
        Dim vstrForenames1 As String
        Dim vstrSurname1 As String
        Dim vstrSurname2 As String
        Dim vstrCashDueTransactionCode As String = ""
        Dim vstrService As String
        Dim vstrCashDueCode As String
        Dim vstrOwnerCode As String
        Dim vstrOwnerSortCode As String
        Dim vstrOwnerAccountNumber As String
        Dim vdblHashTotal As Double
        Dim vstrHashTotalLine As String
        Dim vstrTotalNoOfCredits As String


#If DEBUG Then
#Else
    ' In release builds a runtime error jumps to PROC_ERR, which closes the file and re-raises it;
    ' debug builds set no handler, so errors propagate straight from the failing statement.
    On Error GoTo PROC_ERR
#End If

        vrstData = vrstReportData

        If Not vrstReportData Is Nothing Then

            'Add Header
            If vblnCreateHeader Then
                ' The number is kept in the module field so later calls with vblnCreateHeader
                ' False can write to the same file and a footer call can close it. OpenMode.Output
                ' replaces any existing file of that name.
                mlngFreefile = FreeFile()
                vstrFileName = gobjGlobalData.FilePath & gobjGlobalData.FileName
                FileOpen(mlngFreefile, vstrFileName, OpenMode.Output, OpenAccess.Default, OpenShare.Default)

                vstrService = "PAYMENT"
                vstrCashDueCode = "HEADER"
                vstrOwnerCode = Today.ToString("ddMMyyyy")
                vstrOwnerSortCode = "Payment Files"
                vstrOwnerAccountNumber = "0001"

                ' Gives "PAYMENT,HEADER,<today as ddMMyyyy>,Payment Files,0001", so the date is
                ' written day first.
                vstrFileLine = vstrService & "," & vstrCashDueCode & "," & vstrOwnerCode & "," & vstrOwnerSortCode & "," & vstrOwnerAccountNumber

                PrintLine(mlngFreefile, vstrFileLine)
            End If

            BuildSantanderConnect = True

            'Add detail lines
            If Not (vrstData.BOF And vrstData.EOF) Then vrstData.MoveFirst()

            ' MoveFirst above runs only when the set has rows, because ADO raises an error when
            ' moving on an empty recordset; an empty set skips this loop and writes no payment
            ' lines.
            Do While Not vrstData.EOF

                vstrDetailLine = ""
                vstrService = "PAYMENT"
                vstrCashDueCode = "BACS"

                'Employer Bank Details
                If IsDBNull(vrstData.Fields("strBankSortCodeCompany").Value) Then
                    vstrSortCode = ""
                Else
                    vstrSortCode = RTrim(vrstData.Fields("strBankSortCodeCompany").Value)
                End If

                If IsDBNull(vrstData.Fields("strBankAccountNoCompany").Value) Then
                    vstrBankAccountNumber = ""
                Else
                    vstrBankAccountNumber = RTrim(vrstData.Fields("strBankAccountNoCompany").Value)
                End If

                ' Pads to eight characters with leading zeros, so "1234" becomes "00001234"; a
                ' longer value keeps only its last eight characters.
                vstrBankAccountNumber = Right("00000000" & vstrBankAccountNumber, 8)

                ' Joins sort code and padded account with no separator, so sort code "112233" and
                ' account "00001234" give "11223300001234".
                vstrSortCodeAccNumber = vstrSortCode & vstrBankAccountNumber

                'Employee Details
                If IsDBNull(vrstData.Fields("strSurname").Value) Then
                    vstrSurname = ""
                Else
                    vstrSurname = RTrim(vrstData.Fields("strSurname").Value)
                End If

                If IsDBNull(vrstData.Fields("strForenames").Value) Then
                    vstrForenames = ""
                Else
                    vstrForenames = RTrim(vrstData.Fields("strForenames").Value)
                End If

                ' Surname comes first, then a single space, then forenames; a missing part leaves
                ' a leading or trailing space in the field.
                vstrIDNumber = vstrSurname & " " & vstrForenames


                'Employee Bank Details
                If IsDBNull(vrstData.Fields("strBankSortCode").Value) Then
                    vstrSortCode = ""
                Else
                    vstrSortCode = RTrim(vrstData.Fields("strBankSortCode").Value)
                End If

                ' The employee's sort code fills the fifth field. vstrSortCode is reused here, so
                ' the company sort code read above survives only inside vstrSortCodeAccNumber.
                vstrBacsPassword = vstrSortCode

                If IsDBNull(vrstData.Fields("strBankAccountNo").Value) Then
                    vstrBankAccountNumber = ""
                Else
                    vstrBankAccountNumber = RTrim(vrstData.Fields("strBankAccountNo").Value)
                End If
                vstrBankAccountNumber = Right("00000000" & vstrBankAccountNumber, 8)

                'Do calcs or return existing data
                If vblnBACSDeduction Then
                    ' With vblnBACSDeduction the row's deduction amount is paid, otherwise its net
                    ' pay. The chosen field must not be null, because it is assigned straight to a
                    ' Double and a conversion error would go to PROC_ERR.
                    dblAmount = vrstData.Fields("dblAmount").Value
                Else
                    dblAmount = vrstData.Fields("dblNetpay").Value
                End If


                vstrFinalAmount = FormatString(dblAmount, mstr_CURRENCY_FORMAT)

                'Total up Hash total
                rdblHashTotal = rdblHashTotal + dblAmount
                ' The hash total above adds the unformatted amount, and the trailer formats the
                ' sum once. vrstReportData and vrstData are the same object, so this reads the
                ' current row's pay date, written day first.
                vdatPaymentDate = FormatString(vrstReportData.Fields("dtmPayDate").Value, "ddMMyyyy")

                vstrSUN = ""

                vstrJulianNo = ""

                ' Field order is PAYMENT, BACS, company sort code plus account, name, employee
                ' sort code, employee account, amount, pay date.
                vstrDetailLine = vstrService & "," & vstrCashDueCode & "," & vstrSortCodeAccNumber & "," & vstrIDNumber & "," & vstrBacsPassword & "," & _
                                    vstrBankAccountNumber & "," & vstrFinalAmount & "," & vdatPaymentDate

                'Send this line off and update the file
                PrintLine(mlngFreefile, vstrDetailLine)
                ' Counts only lines actually written, so the trailer count matches the number of
                ' payment lines across all calls.
                rintTotalNumberOfPayments = rintTotalNumberOfPayments + 1
                vrstData.MoveNext()
            Loop
        End If

        'Add footer
        If vblnCreateFooter Then
            vstrDetailLine = ""
            vstrService = "PAYMENT"
            vstrCashDueCode = "TRAILER"
            ' The trailer reports the accumulated totals, so payments of 100.00, 250.50 and 49.50
            ' give a hash total of 400 in the currency format and a count of 3.
            vstrOwnerCode = FormatString(rdblHashTotal, mstr_CURRENCY_FORMAT)
            vstrOwnerSortCode = rintTotalNumberOfPayments.ToString

            vstrDetailLine = vstrService & "," & vstrCashDueCode & "," & vstrOwnerCode & "," & vstrOwnerSortCode


            'Send this line off and update the file
            PrintLine(mlngFreefile, vstrDetailLine)

            ' Closing here finishes the file shared across calls; a call with vblnCreateFooter
            ' False leaves it open for the next call.
            FileClose(mlngFreefile)
        End If

PROC_EXIT:
        ' Stops normal flow from falling into the error handler below.
        Exit Function

PROC_ERR:
        ' Closes the shared file before re-raising so the number is not left open. Source is
        ' replaced only when the error came from this assembly, which keeps the source of errors
        ' raised elsewhere.
        FileClose(mlngFreefile)
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.BuildSantanderConnect"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With
    End Function

    ''' <summary>
    ''' Returns False for a closed recordset or a refused format. RoyLine takes its result from
    ''' IRPaymentRoyLine, and Apacs 18 hands the whole recordset to IRPaymentApacs18; every other
    ''' format writes one line per company row here.
    ''' </summary>
    Private Function BuildIRFile(ByVal vrstReportData As ADODB.Recordset) As Boolean

        Dim vblnFirstPass As Boolean
        Dim vblnCreateHeader As Boolean
        Dim vblnCreateFooter As Boolean
        Dim vdblHashTotal As Double
        Dim vlngBacsFormat As modEnums.qgBACSFormatEnum
        Dim vintNumberOfPayments As Integer
        Dim vblnRoyLineBacs As Boolean 'TFS 45489
        Dim objEOYTotals As clsEoytotals
        Dim dtmDateToday As Date
        Dim objMdi As frmMDI
        Dim objForms As FormCollection
        'TFS 129224
        Dim strCustomerName As String = ""
        Dim strCustomerRef As String = ""
        Dim strBacsRunDate As String = ""
        Dim dblIRAmount As Double
        Dim strBankSortCode As String = ""
        Dim strBankAccountNo As String = ""
        Dim strAccountOfficeRef As String = ""
        Dim strAccountsOfficeName As String = ""
        Dim strAddressLine1 As String = ""
        Dim strAddressLine2 As String = ""
        Dim strPostCode As String = ""

        Dim strFileType As String = ""
        Dim strCreateDate As String = ""
        Dim strCreateTime As String = ""
        Dim strOwnerCode As String = ""
        Dim strOwnerSortCode As String = ""
        Dim strOwnerAccountNumber As String = ""
        Dim strTime As String = ""
        Dim strPayFreq As String = ""
        Dim strIRType As String = ""

        Dim strCompany As String = ""
        Dim strNextCodeToUse As String = ""

#If DEBUG Then
#Else
    On Error GoTo PROC_ERR
#End If

        ' The main MDI form must be open, because its selected tax year text is read later; when
        ' no form has that name the collection returns Nothing and those reads fail.
        objForms = System.Windows.Forms.Application.OpenForms
        objMdi = CType(objForms("frmMDI"), frmMDI)

        ' Today is read once, so every company gets the same run date and the same tax year
        ' cut-off comparison.
        dtmDateToday = Today
        ' Starts True so it can be combined with each company's result.
        vblnCreateHeader = True


        ' State 0 is ADO's closed state; the call then ends with the default False and shows no
        ' message.
        If vrstReportData.State = 0 Then
            Exit Function
        End If

        If gObjReportValues.BacsFileType = qgRoyLine Then
            'TFS 45489
            vblnCreateHeader = IRPaymentRoyLine(vrstReportData)
        ElseIf gObjReportValues.BacsFileType = qgApacs18 Then
            'APACS 18 file
            IRPaymentApacs18(vrstReportData, vblnFirstPass, vblnRoyLineBacs, vblnCreateFooter, vdblHashTotal, vintNumberOfPayments, strBankAccountNo, strBankSortCode)
        Else
            With vrstReportData
                ' Rewinds so every company row is processed, however the caller left the recordset
                ' positioned.
                vrstReportData.MoveFirst()
                Do While Not .EOF

                    ' The return value is not checked. A name that is not listed leaves
                    ' vlngBacsFormat as it was for the previous company, or at its starting value
                    ' on the first row.
                    ReturnBacsTypeFromName(vrstReportData.Fields("strBACSFileFormat").Value, vlngBacsFormat)
                    ' ReturnBacsTypeFromName maps "HSBCnet" to qgHexagon, so companies set to
                    ' HSBCnet or HOBS are refused. Exiting returns False, but lines already
                    ' written for earlier companies stay in their files.
                    If vlngBacsFormat = qgHexagon Or vlngBacsFormat = qgHOBS Then
                        DisplayWarningMessage("You can not use Hexagon or hobs as your bacs format.")
                        Exit Function
                    End If

                    'Sort out filename
                    strCompany = (RTrim(vrstReportData.Fields("strCompanyName").Value))
                    strCustomerName = strCompany
                    'TFS TFS125957 ;replace the Illegal chracters from the file name
                    RemoveIllegalFileNameCharacters(strCustomerName)

                    ' Names over 30 characters are cut to 15, so a 32-character name keeps its
                    ' first 15; names of 30 or fewer stay whole.
                    If Len(strCustomerName) > 30 Then
                        strCustomerName = Left(strCustomerName, 15)
                    End If

                    gobjGlobalData.FileName = strCustomerName & " IR Payment " & CStr(gObjReportValues.TaxPeriodEnd) & ".txt"


                    If IsDBNull(vrstReportData.Fields("strBankSortCode").Value) Then
                        strBankSortCode = ""
                    Else
                        strBankSortCode = RTrim(vrstReportData.Fields("strBankSortCode").Value)
                    End If
                    If IsDBNull(vrstReportData.Fields("strBankAccountNo").Value) Then
                        strBankAccountNo = ""
                    Else
                        strBankAccountNo = RTrim(vrstReportData.Fields("strBankAccountNo").Value)
                    End If
                    strBankAccountNo = Right("00000000" & strBankAccountNo, 8)
                    strCustomerRef = CStr(gObjReportValues.TaxPeriodEnd)

                    ' strCustomerName is reused to hold the company key, which goes to
                    ' CreateBACSFileTitle as its second argument; strCustomerRef carries the tax
                    ' period end.
                    strCustomerName = RTrim(vrstReportData.Fields("lngPKCompany").Value)
                    ' The run date is today in the BACS date format, then a space, then the
                    ' current time.
                    strBacsRunDate = FormatString(CStr(dtmDateToday), BacsDateFormat()) & " " & CStr(TimeOfDay)
                    strPayFreq = "M"

                    ' PayFrequency "4-weekly" with TaxPeriodStart 3 gives "week3". Any other text,
                    ' including other spellings of weekly, falls to the month form and gives
                    ' "month3".
                    Select Case gObjReportValues.PayFrequency
                        Case "Weekly", "2-weekly", "4-weekly"
                            strIRType = "week" & gObjReportValues.TaxPeriodStart
                        Case Else
                            strIRType = "month" & gObjReportValues.TaxPeriodStart
                    End Select
                    CreateBACSFileTitle(strCompany, strCustomerName, strIRType, strCustomerRef, strBacsRunDate, strBankSortCode, strBankAccountNo, vlngBacsFormat, strPayFreq)

                    ' The company's own bank details are read again as originating sort code and
                    ' account, because strBankSortCode and strBankAccountNo are overwritten below
                    ' with the destination details.
                    If IsDBNull(vrstReportData.Fields("strBankSortCode").Value) Then
                        strOwnerSortCode = ""
                    Else
                        strOwnerSortCode = RTrim(vrstReportData.Fields("strBankSortCode").Value)
                    End If

                    If IsDBNull(vrstReportData.Fields("strBankAccountNo").Value) Then
                        strOwnerAccountNumber = ""
                    Else
                        strOwnerAccountNumber = RTrim(vrstReportData.Fields("strBankAccountNo").Value)
                    End If
                    strOwnerAccountNumber = Right("00000000" & strOwnerAccountNumber, 8)

                    ' The entered IR payment is used when positive, otherwise the calculated
                    ' return. It keeps two decimals, so 1234.50 stays "1234.50".
                    If .Fields("dblIRPayments").Value > 0 Then
                        ' strAddressLine1 carries the payment amount and is passed as the third
                        ' argument to SetLineofFile.
                        strAddressLine1 = FormatString(RTrim(vrstReportData.Fields("dblIRPayments").Value), mstr_CURRENCY_FORMAT)
                    Else
                        strAddressLine1 = FormatString(RTrim(vrstReportData.Fields("dblCalculatedIRReturns").Value), mstr_CURRENCY_FORMAT)
                    End If
                    'Overriding the sort code and account number to ship to Cumbernauld
                    strBankSortCode = "083210"
                    strBankAccountNo = "12001039"

                    'TFS75692
                    strAddressLine2 = CStr(gObjReportValues.TaxPeriodEnd)
                    ' Compares today with the day built from "19/05/" and the last four characters
                    ' of the selected tax year text. CDate parses that string with the current
                    ' culture, so the comparison relies on day-first parsing; later than that day,
                    ' the period becomes "13" instead of the tax period end.
                    If dtmDateToday > CDate("19/05/" & Right(objMdi.cboTaxYear.Text, 4)) Then
                        'TFS101513 06/09/2014
                        strAddressLine2 = "13"
                    End If

                    ' Builds the reference from the accounts office reference, the last two
                    ' characters of the tax year text and a two-digit period. With reference
                    ' "ABC", year text ending "2014" and period "7" it gives "ABC1407", and
                    ' "ABC1413" after the cut-off.
                    strPostCode = RTrim(vrstReportData.Fields("strAccountOfficeRef").Value) & Right(objMdi.cboTaxYear.Text, 2) & Right("00" & strAddressLine2, 2)
                    strAccountsOfficeName = "AO Cumbernauld"
                    ' And, unlike AndAlso, evaluates both sides, so SetLineofFile still runs for
                    ' later companies after an earlier one has failed; the flag only records that
                    ' failure.
                    vblnCreateHeader = SetLineofFile(strBankSortCode, strBankAccountNo, strAddressLine1, strPostCode, vlngBacsFormat, strAccountsOfficeName, strOwnerSortCode, strOwnerAccountNumber, strCreateDate, strIRType, strCreateTime, "", "", "") And vblnCreateHeader
                    'Bacs changes
                    If vlngBacsFormat = qgPT2000 Then
                        mlngFreefile = FreeFile()
                        strCustomerName = "" & gobjGlobalData.FilePath & gobjGlobalData.FileName & ""
                        FileOpen(mlngFreefile, gobjGlobalData.FilePath & gobjGlobalData.FileName, OpenMode.Append, OpenAccess.Default, OpenShare.Default)
                        strAddressLine2 = "ADATAEND"
                        PrintLine(mlngFreefile, strAddressLine2)
                        FileClose(mlngFreefile)
                    Else
                        FileClose(mlngFreefile)
                        mlngFreefile = FreeFile()
                    End If

                    objEOYTotals = New clsEoytotals
                    ' When the totals cannot be loaded, the company is not flagged as sent and
                    ' nothing is saved.
                    If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(.Fields("lngPKCompany").Value, gObjReportValues.TaxPeriodEnd, objEOYTotals) Then
                        'TFS TFS125957 ;load ntoal ir return total when Calc ir r/n amount is more than Zero and override entry is zero
                        With objEOYTotals(1)
                            ' Matches the amount choice made for the file: a calculated total is
                            ' kept as the entered payment when no payment was entered. Only the
                            ' first entry of the totals collection is changed and saved.
                            If .CalculatedIRReturns > 0 And .IRPayments = 0 Then
                                .IRPayments = .CalculatedIRReturns
                            End If
                            .AlreadySentByBacs = True
                        End With

                        gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                    End If


                    ' Moves to the next company; the loop ends after the last row.
                    .MoveNext()
                Loop
            End With
        End If

        ' vblnCreateHeader stays True only while every company's line succeeds, so the message and
        ' return value reflect all of them. The Apacs 18 branch never changes it, so that path always
        ' reports success.
        If vblnCreateHeader Then
            DisplayInformationMessage("Bacs File Created.")
        End If

        Return vblnCreateHeader

' Return above leaves before this handler, so no PROC_EXIT label is needed. Errors from this
' assembly are re-raised with this function's name as their source.
PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.BuildIRFile"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With
    End Function
    ''' <summary>
    ''' Maps a format's display text to its format value by exact match and always returns True.
    ''' Unmatched text leaves rlngBacsFormat unchanged, so the caller's previous value stands.
    ''' </summary>
    Private Function ReturnBacsTypeFromName(ByVal vstrBacsType As String, ByRef rlngBacsFormat As modEnums.qgBACSFormatEnum) As Boolean

#If DEBUG Then
#Else
    On Error GoTo PROC_ERR
#End If

        ReturnBacsTypeFromName = True

        Select Case vstrBacsType
            Case "(None)"
                rlngBacsFormat = qgNone
            Case "Standard Format"
                rlngBacsFormat = qgStandard
            Case "Barclays Business Master Format"
                rlngBacsFormat = qgBarclays
            Case "Web BACS"
                rlngBacsFormat = qgWebBACS
            Case "BACS Genie"
                rlngBacsFormat = qgBACSGENIE
            Case "HSBC"
                rlngBacsFormat = qgHSBC
            Case "NATWEST"
                rlngBacsFormat = qgNatWest
            Case "PT2000"
                rlngBacsFormat = qgPT2000
            Case "HOBS"
                rlngBacsFormat = qgHOBS
            Case "HSBCnet"
                rlngBacsFormat = qgHexagon
            Case "Lloyds PayLink"
                rlngBacsFormat = qgLloyds
            Case "RoyLine"
                rlngBacsFormat = qgRoyLine
            Case "AIB CSV Std 2"
                rlngBacsFormat = qgAIB
            Case "NatWest BankLine"
                rlngBacsFormat = qgNatWestBankLine
            Case "Coutts Crownline"
                rlngBacsFormat = qgCrownLine
            Case "Apacs 18"
                rlngBacsFormat = qgApacs18
            Case "NAB"
                rlngBacsFormat = qgNab
            Case "Bank of Scotland"
                rlngBacsFormat = qgBankOfScotland
            Case "Clydesdale Bank EFT"
                rlngBacsFormat = qgClydesdaleBank
            Case "BACSTEL-IP RTI"
                rlngBacsFormat = qgBacsTelIP
            Case "NatWest BankLine (internet)"
                rlngBacsFormat = qgNatwestBankLineInternet
            Case "Northern Bank"
                rlngBacsFormat = qgNorthernBank
            Case "Barclays Internet Banking"
                rlngBacsFormat = qgBarclaysInternetBanking
            Case "Santander Connect"
                rlngBacsFormat = qgSantanderConnect
        End Select

PROC_EXIT:
        Exit Function

' Re-raises the error, naming this function as the source only when the source was the assembly
' itself.
PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.ReturnBacsTypeFromName"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With
    End Function

End Module
