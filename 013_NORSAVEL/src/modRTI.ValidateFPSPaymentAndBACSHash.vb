' Validates the FPS payment and National Insurance figures for one employee's pay, and builds the
' hash sent with a BACS payment. The two FPS routines read amounts from the pay record and its NI
' rows. They add brought-forward and current-period parts into year-to-date figures, then pass
' each value with a field name to a typed checker. The checkers choose their range by that field
' name, add one to the shared ByRef validation count for each failure and, when asked, log the
' message through InsertEOYValidation against the current company. The hash routine joins the
' reference, sort code, account number and padded pence amount, and returns the lowercase SHA-256
' hex digest of that string.
Imports VELRERIX
Partial Module modRTI

#Region "Validation Routines"

    ''' <summary>
    ''' Each field is checked on its own, so one call records every failing field rather than
    ''' stopping at the first. blnOK ends False if any check failed, and rintValidationCount rises
    ''' once per failure. If an exception is raised, the handler displays it and the Finally block
    ''' still returns blnOK as it stood at that point.
    ''' </summary>
    Public Function Validate_RTI_FPS_Employment_Payment(ByVal vobjEmployee As clsEmployee, ByRef rintValidationCount As Integer, ByVal vobjPay As clsPay) As Boolean
        Dim blnOK As Boolean = True
        Dim dblPensionableAmountNotPaid As Double, dblPenContrib As Double, dblNIPaid As Double, dblPensionableAmount As Double
        Dim intNumWksOrMths As Integer
        Dim blnFourWeekly As Boolean

        Try
            Dim strErrorMessage As String

            ' Besides returning a message, this lookup leaves blnFourWeekly and intNumWksOrMths
            ' set for the pay frequency. Each check below starts from an empty message instead.
            strErrorMessage = GetRTIPayFrequency(vobjPay.FKLUPayFrequency, blnFourWeekly, intNumWksOrMths)
            ' Four-weekly pay treats TaxWM as a week number, accepted from 1 to 56. Every other
            ' frequency treats it as a month number, accepted from 1 to 12.
            If blnFourWeekly Then
                strErrorMessage = ""
                If Not Validate_RTI_Field_Integer(CInt(vobjPay.TaxWM), strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - WeekNo") Then blnOK = False
            Else
                strErrorMessage = ""
                If Not Validate_RTI_Field_Integer(CInt(vobjPay.TaxWM), strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - MonthNo") Then blnOK = False
            End If
            ' For four-weekly pay, the periods covered come from the pay record's week count. For
            ' example, NoWksPay 4 gives PeriodsCovered 4, which is inside 1–99. Other frequencies
            ' keep the count set by the frequency lookup.
            If blnFourWeekly Then
                intNumWksOrMths = CInt(vobjPay.NoWksPay)
            End If
            strErrorMessage = ""
            If Not Validate_RTI_Field_Integer(intNumWksOrMths, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - PeriodsCovered") Then blnOK = False

            strErrorMessage = ""
            If Not Validate_RTI_Field_Employment_Payment_TaxCode(vobjEmployee.CurTaxCode, strErrorMessage, rintValidationCount, True, vobjEmployee) Then blnOK = False

            strErrorMessage = ""
            If Not Validate_RTI_Field_MonetoryType(vobjPay.GrossPay, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - TaxablePay") Then blnOK = False

            '****************************************************************************************************
            GetRTIPayAdditionDeductionDetails(CInt(vobjPay.PKPay), dblPensionableAmount, dblNIPaid, Nothing, Nothing)
            ' These two lookups fill the NI-able amount and the employee pension contributions
            ' paid and not paid for this pay record. The locals start at zero, so the lookups must
            ' run before the checks below that read them.
            GetRTIPayPensionFundDetails(vobjEmployee, CInt(vobjPay.PKPay), dblPenContrib, dblPensionableAmountNotPaid, 0, 0)
            '****************************************************************************************************

            strErrorMessage = ""
            If Not Validate_RTI_Field_MonetoryType(vobjPay.OtherDeductions, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - DednsFromNetPay") Then blnOK = False

            strErrorMessage = ""
            If Not Validate_RTI_Field_MonetoryType(vobjPay.NetPay, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - PayAfterStatDedns") Then blnOK = False

            strErrorMessage = ""
            If Not Validate_RTI_Field_MonetoryType(dblPenContrib, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - EmpeePenContribnsPaid") Then blnOK = False

            strErrorMessage = ""
            If Not Validate_RTI_Field_MonetoryType(dblNIPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - ItemsSubjectToClass1NIC") Then blnOK = False

            strErrorMessage = ""
            If Not Validate_RTI_Field_MonetoryType(dblPensionableAmountNotPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - EmpeePenContribnsNotPaid") Then blnOK = False

            strErrorMessage = ""
            ' Student loan goes through the whole-units checker, so pence fail. For example, 45.60
            ' is rejected and 46 passes.
            If Not Validate_RTI_Field_WholeUnits_MonetoryType(vobjPay.SLoanDedn, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - StudentLoanRecovered") Then blnOK = False

            strErrorMessage = ""
            If Not Validate_RTI_Field_MonetoryType(vobjPay.Tax, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - TaxDeductedOrRefunded") Then blnOK = False

            strErrorMessage = ""
            ' The statutory payment fields are year-to-date: the brought-forward total plus this
            ' period. For example, BFSSP 200 and SSP 100 are checked as 300.
            If Not Validate_RTI_Field_MonetoryType(vobjPay.BFSSP + vobjPay.SSP, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - SSPYTD") Then blnOK = False

            strErrorMessage = ""
            If Not Validate_RTI_Field_MonetoryType(vobjPay.BFSMP + vobjPay.SMP, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - SMPYTD") Then blnOK = False

            strErrorMessage = ""
            If Not Validate_RTI_Field_MonetoryType(vobjPay.BFOSPP + vobjPay.OSPP, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - OSPPYTD") Then blnOK = False

            strErrorMessage = ""
            If Not Validate_RTI_Field_MonetoryType(vobjPay.BFSAP + vobjPay.SAP, strErrorMessage, rintValidationCount, True, vobjEmployee, "Payment - SAPYTD") Then blnOK = False

        Catch ex As Exception
            With Err()
                If UCase$(.Source) = "NORSAVEL" Then .Source = "modRTI." & Reflection.MethodBase.GetCurrentMethod().Name
                DisplayErrorMessage(Err)
            End With

        Finally
            Validate_RTI_FPS_Employment_Payment = blnOK
        End Try
    End Function

    ''' <summary>
    ''' Every NI row of the pay gets the same set of checks, so a pay with two NI rows can add two
    ''' failures for one field name. An empty collection runs no checks and returns True.
    ''' </summary>
    Public Function Validate_RTI_FPS_Employment_NILettersAndValues(ByVal vobjEmployee As clsEmployee, ByRef rintValidationCount As Integer, ByVal vcolPayNIs As clsPayNIs) As Boolean
        Dim blnOK As Boolean = True

        Try
            Dim strErrorMessage As String, objPayNI As clsPayNI, dblNIPaid As Double

            For Each objPayNI In vcolPayNIs.CollectionObj
                '65 Pay subject to NIC and thresholds letter E (see Note 4 on the RTI Payroll Specification Document)
                '    Only need to display the value in LEL, PT and UEL (where the employee is liable for employers NIC, i.e. there is a non-zero value in A, B, C or D).
                '    Pay for the current tax period.
                '    Zero or a positive amount for each earnings period.
                '    YTD Element can be omitted if value is zero.

                dblNIPaid = objPayNI.NIEarnings
                strErrorMessage = ""
                If Not Validate_RTI_Field_MonetoryType(dblNIPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "NILettersAndValues - PaySubjectToNIC") Then blnOK = False

                'YTD  = all previous months YTDs + the current month's figure  
                dblNIPaid = objPayNI.BFUP2LELEarn + objPayNI.UP2LELEarn
                ' Flooring drops the pence before the whole-units check, so the pence are
                ' discarded rather than reported. For example, 120.40 + 5.75 = 126.15 is checked
                ' as 126.
                dblNIPaid = Int(dblNIPaid)
                strErrorMessage = ""
                If Not Validate_RTI_Field_WholeUnits_MonetoryType(dblNIPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "NILettersAndValues - AtLEL") Then blnOK = False

                ' LELtoPT combines two bands, LEL to secondary threshold and secondary threshold
                ' to primary threshold, each as brought-forward plus current.
                dblNIPaid = objPayNI.BFLELToSecTEarn + objPayNI.BFSecTToPriTEarn + objPayNI.LELToSecTEarn + objPayNI.SecTToPriTEarn
                strErrorMessage = ""
                If Not Validate_RTI_Field_MonetoryType(dblNIPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "NILettersAndValues - LELtoPT") Then blnOK = False

                dblNIPaid = objPayNI.BFPriTToUAPEarn + objPayNI.PriTToUAPEarn
                strErrorMessage = ""
                If Not Validate_RTI_Field_MonetoryType(dblNIPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "NILettersAndValues - PTtoUAP") Then blnOK = False

                dblNIPaid = objPayNI.BFUAP2UEL + objPayNI.UAP2UEL
                strErrorMessage = ""
                If Not Validate_RTI_Field_MonetoryType(dblNIPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "NILettersAndValues - UAPtoUEL") Then blnOK = False

                ' TotalEmpNIC is the current period only. The next check adds BFNIER to give the
                ' year-to-date value.
                dblNIPaid = objPayNI.NIER
                strErrorMessage = ""
                If Not Validate_RTI_Field_MonetoryType(dblNIPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "NILettersAndValues - TotalEmpNIC") Then blnOK = False

                dblNIPaid = objPayNI.BFNIER + objPayNI.NIER
                strErrorMessage = ""
                If Not Validate_RTI_Field_MonetoryType(dblNIPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "NILettersAndValues - TotalEmpNICYTD") Then blnOK = False

                '61 Employee’s National Insurance contributions
                '    With the “NI Cat Letter” from the previous iteration of the XSD.
                dblNIPaid = objPayNI.NIEE
                strErrorMessage = ""
                If Not Validate_RTI_Field_MonetoryType(dblNIPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "NILettersAndValues - EmpeeContribns") Then blnOK = False

                'YTD  = all previous months YTDs + the current month's figure  
                dblNIPaid = objPayNI.BFNIEE + objPayNI.NIEE
                strErrorMessage = ""
                If Not Validate_RTI_Field_MonetoryType(dblNIPaid, strErrorMessage, rintValidationCount, True, vobjEmployee, "NILettersAndValues - EmpeeContribnsYTD") Then blnOK = False
            Next

        Catch ex As Exception
            With Err()
                If UCase$(.Source) = "NORSAVEL" Then .Source = "modRTI." & Reflection.MethodBase.GetCurrentMethod().Name
                DisplayErrorMessage(Err)
            End With

        Finally
            Validate_RTI_FPS_Employment_NILettersAndValues = blnOK
        End Try
    End Function

    Public Function Validate_RTI_FPS_Employment_NILiability(ByVal vobjEmployee As clsEmployee, ByRef rintValidationCount As Integer) As Boolean
        Dim blnOK As Boolean = True

        Try

        Catch ex As Exception
            With Err()
                If UCase$(.Source) = "NORSAVEL" Then .Source = "modRTI." & Reflection.MethodBase.GetCurrentMethod().Name
                DisplayErrorMessage(Err)
            End With

        Finally
            Validate_RTI_FPS_Employment_NILiability = blnOK
        End Try
    End Function

    ''' <summary>
    ''' A non-zero value must first be whole. Range limits then apply only to the two field names
    ''' handled below, and any other name passes once it is whole. A failure sets rstrErrorMessage,
    ''' adds one to rintValidationCount and, if vblnAddToErrorFile is True, logs the message for
    ''' vobjEmployee.
    ''' </summary>
    Public Function Validate_RTI_Field_WholeUnits_MonetoryType(ByVal vdblValue As Double, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As clsEmployee = Nothing, Optional ByVal vstrFieldName As String = "") As Boolean
        Dim blnOK As Boolean = True
        Dim strFieldRegEx As String = ""

        Try
            ' Zero skips the test, so the ratio never divides by zero. A whole value gives
            ' Int(v)/v = 1. For 12.5 the ratio is 12/12.5 = 0.96, which fails. For -3.5, Int
            ' rounds down to -4, and -4/-3.5 also fails.
            If Int(vdblValue) <> 0 Then
                If Int(vdblValue) / vdblValue <> 1 Then
                    blnOK = False
                    rstrErrorMessage = vstrFieldName & " must be a whole number"
                    rintValidationCount += 1
                End If
            End If
            ' Range checks run only after the whole-number test has passed, so a value is never
            ' reported twice.
            If blnOK Then
                Select Case vstrFieldName
                    Case "FiguresToDate - StudentLoansTD"
                        ' A zero or negative student loan total skips the range check and passes.
                        If vdblValue > 0 Then
                            If vdblValue >= 1 And vdblValue <= 99999 Then
                                blnOK = True
                            Else
                                blnOK = False
                                rstrErrorMessage = vstrFieldName & " must be between 1.00 and 99999.00"
                                rintValidationCount += 1
                            End If
                        End If

                    Case "Payment - StudentLoanRecovered"
                        ' A negative value is a refund, which the FPS reports, so only the upper
                        ' bound is checked.
                        If vdblValue <= 9999 Then
                            blnOK = True
                        Else
                            blnOK = False
                            rstrErrorMessage = vstrFieldName & " must be between 0.00 and 9999.00"
                            rintValidationCount += 1
                        End If
                End Select
            End If

            ' Logging happens once, after all checks, using the last message set.
            If Not blnOK Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), rstrErrorMessage)
                End If
            End If

        Catch ex As Exception
            With Err()
                If UCase$(.Source) = "NORSAVEL" Then .Source = "modRTI." & Reflection.MethodBase.GetCurrentMethod().Name
                DisplayErrorMessage(Err)
            End With

        Finally
            Validate_RTI_Field_WholeUnits_MonetoryType = blnOK
        End Try
    End Function

    ''' <summary>
    ''' Only three field names have ranges; any other name returns True. Callers convert with CInt,
    ''' which rounds, so a fractional week or month is never seen here.
    ''' </summary>
    Public Function Validate_RTI_Field_Integer(ByVal vintValue As Integer, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As clsEmployee = Nothing, Optional ByVal vstrFieldName As String = "") As Boolean
        Dim blnOK As Boolean = True
        Dim strFieldRegEx As String = ""

        Try
            If blnOK Then
                Select Case vstrFieldName
                    Case "Payment - WeekNo"
                        ' Week numbers run up to 56, not 52, so a pay frequency numbered in weeks
                        ' fits within the same limit.
                        If vintValue >= 1 And vintValue <= 56 Then
                            blnOK = True
                        Else
                            blnOK = False
                            rstrErrorMessage = vstrFieldName & " must be between 1 and 56"
                            rintValidationCount += 1
                        End If

                    Case "Payment - MonthNo"
                        If vintValue >= 1 And vintValue <= 12 Then
                            blnOK = True
                        Else
                            blnOK = False
                            rstrErrorMessage = vstrFieldName & " must be between 1 and 12"
                            rintValidationCount += 1
                        End If

                    Case "Payment - PeriodsCovered"
                        If vintValue >= 1 And vintValue <= 99 Then
                            blnOK = True
                        Else
                            blnOK = False
                            rstrErrorMessage = vstrFieldName & " must be between 1 and 99"
                            rintValidationCount += 1
                        End If

                End Select
            End If

            ' Same logging rule as the monetary checker: the message is written only when
            ' vblnAddToErrorFile is True.
            If Not blnOK Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), rstrErrorMessage)
                End If
            End If

        Catch ex As Exception
            With Err()
                If UCase$(.Source) = "NORSAVEL" Then .Source = "modRTI." & Reflection.MethodBase.GetCurrentMethod().Name
                DisplayErrorMessage(Err)
            End With

        Finally
            Validate_RTI_Field_Integer = blnOK
        End Try
    End Function

#End Region

#Region "BACS Hash Code"

    ''' <summary>
    ''' Hash code is ‘BACS Reference’ + ‘EMPREGOPAY’ + ‘Payee bank sort code’ + ‘Payee bank account number’ + ‘Payment amount’
    ''' </summary>
    ''' <param name="vstrBACSRef"></param>
    ''' <param name="vlngFKCompanyBankAccount"></param>
    ''' <param name="vlngFKEmployeeBankAccount"></param>
    ''' <param name="vdblAmount"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GenerateBACSHashCode(ByVal vstrBACSRef As String, ByVal vlngFKCompanyBankAccount As Long, ByVal vlngFKEmployeeBankAccount As Long, ByVal vdblAmount As Double) As String
        ' The four parts are built separately and joined at the end. A lookup that fails leaves
        ' its part empty, and the hash is still produced from whatever parts remain.
        Dim strBACSRefOrPayeeDetails As String = ""
        Dim strRecipientSortCode As String = ""
        Dim strPayeeBankAccountNumber As String = ""
        Dim strAmount As String = ""
        Dim strPaddedAmount As String = ""
        Dim blnOK As Boolean = True

        Try
            Dim objCompanyBank As clsBankAccounts
            objCompanyBank = New clsBankAccounts
            ' The sort code comes from the bank lookup row referenced by the first record of the
            ' account loaded for vlngFKEmployeeBankAccount.
            If gobjVELRERIX.TorteTecSelectEntity("BankAccount", CInt(vlngFKEmployeeBankAccount), objCompanyBank) Then
                Dim objLUBank As clsLUBanks
                objLUBank = New clsLUBanks()
                Dim lngFKLUBank As Long = objCompanyBank(1).FKLUBank
                If gobjVELRERIX.TorteTecSelectEntity("LUBank", CInt(lngFKLUBank), objLUBank) Then
                    strRecipientSortCode = objLUBank(1).BankSortCode
                    ' Dashes are stripped, so a code written as 12-34-56 contributes only its six
                    ' digits.
                    strRecipientSortCode = strRecipientSortCode.Replace("-", "")
                End If
            End If

            objCompanyBank = New clsBankAccounts
            ' The account number is taken from the account record, and only if the linked bank
            ' lookup also succeeds.
            If gobjVELRERIX.TorteTecSelectEntity("BankAccount", CInt(vlngFKEmployeeBankAccount), objCompanyBank) Then
                Dim objLUBank As clsLUBanks
                objLUBank = New clsLUBanks()
                Dim lngFKLUBank As Long = objCompanyBank(1).FKLUBank
                If gobjVELRERIX.TorteTecSelectEntity("LUBank", CInt(lngFKLUBank), objLUBank) Then
                    strPayeeBankAccountNumber = objCompanyBank(1).BankAccountNo
                    strPayeeBankAccountNumber = strPayeeBankAccountNumber.Replace("-", "")
                End If
            End If

            ' ToString on the amount produces text such as "1234.5", which is then turned into
            ' whole pence with exactly two decimal digits.
            strAmount = vdblAmount.ToString
            ' InStr is 1-based, so it equals Length-1 exactly when one digit follows the point.
            ' For "1234.5", InStr gives 5 and the length is 6, so a "0" is appended. A value with
            ' no point, such as "100", gets "00" appended.
            If InStr(strAmount, ".") = strAmount.Trim.Length - 1 Then
                strAmount += "0"
            ElseIf InStr(strAmount, ".") = 0 Then
                strAmount += "00"
            End If
            ' Once the point is removed, the amount is in pence. For example, "1234.50" becomes
            ' "123450" and "10000" stays as it is.
            strAmount = Replace(strAmount, ".", "")
            strPaddedAmount = "00000000000" & strAmount
            ' Eleven zeros are prefixed and the rightmost 11 characters are kept. For example,
            ' "123450" becomes "00000123450". An amount longer than 11 digits loses its leftmost
            ' digits.
            strPaddedAmount = strPaddedAmount.Substring(strPaddedAmount.Length - 11)

            strBACSRefOrPayeeDetails = vstrBACSRef & strRecipientSortCode & strPayeeBankAccountNumber & strPaddedAmount

            strBACSRefOrPayeeDetails = SHA256_Encrypt(strBACSRefOrPayeeDetails)
            ' The digest comes back as uppercase hex, so lowercasing here gives the final hash its
            ' lowercase form.
            strBACSRefOrPayeeDetails = strBACSRefOrPayeeDetails.ToLower

        Catch ex As Exception
            With Err()
                If UCase$(.Source) = "NORSAVEL" Then .Source = "modRTI." & Reflection.MethodBase.GetCurrentMethod().Name
                DisplayErrorMessage(Err)
            End With

        Finally
            GenerateBACSHashCode = strBACSRefOrPayeeDetails

        End Try

    End Function

    ''' <summary>
    ''' Returns the SHA-256 digest of the text as 64 uppercase hex characters. This is a one-way
    ''' hash, not reversible encryption.
    ''' </summary>
    Public Function SHA256_Encrypt(ByVal strToEncrypt As String) As String
        Dim sha As New System.Security.Cryptography.SHA256Managed()
        ' ASCIIEncoding replaces each non-ASCII character with "?" before hashing, so text
        ' differing only in such characters gives the same digest.
        Dim ae As New System.Text.ASCIIEncoding()
        Dim hash As Byte() = sha.ComputeHash(ae.GetBytes(strToEncrypt))

        Dim hashString As New System.Text.StringBuilder(hash.Length * 2)
        Dim i As Integer

        Try
            For i = 0 To hash.Length - 1
                ' Hex returns uppercase digits with no leading zero, so byte 10 gives "A".
                ' Prefixing "0" and taking the right two characters gives "0A". The 32 digest
                ' bytes yield 64 characters.
                hashString.Append(Right("0" & Hex(hash(i)), 2))
            Next
        Catch ex As Exception
            With Err()
                If UCase$(.Source) = "NORSAVEL" Then .Source = "modRTI." & Reflection.MethodBase.GetCurrentMethod().Name
                DisplayErrorMessage(Err)
            End With

        Finally
            ' The result is assigned in Finally, so even after an error it returns whatever hex
            ' digits were appended so far.
            SHA256_Encrypt = hashString.ToString

        End Try

    End Function

#End Region


End Module
