' Supports payroll work in three ways: it snaps a gross pay figure onto an NI table value, turns
' numeric error codes from the tax calculation into messages, and raises tax codes by a per-letter
' uplift. BuildTaxCodeGroupList and BuildTaxCodeUpliftList fill two lists that must stay parallel.
' UpliftTaxCodes uses IsTaxCodeinList to find a letter's position in the group list, then reads
' the uplift at that same position. The first uplift is worked out by ReturnTaxCodeUplift, which
' runs a separate PAYEX calculation for this tax year and last year and compares their emergency
' codes. Each error handler here raises the caught error again to the caller rather than returning
' a failure value.
Partial Public Class PAYEX

#Region "Additional Correlation Methods"
    ''' <summary>
    ''' Returns the NI gross pay for the table method. The return type is not declared, so the
    ''' Double comes back as Object. The band arrays are read only at indexes 0 to 3 and 7, so each
    ''' must have at least eight entries whenever a frequency branch runs.
    ''' </summary>
    Public Function SetNIGrossPayForTableMethod(ByVal vdblGrossPay As Double, _
                                                ByVal vstrPayFrequency As String, _
                                                ByVal vintNIBandW() As Integer, _
                                                ByVal vintNIBandM() As Integer)
        Dim lblnTableMatched As Boolean
        Dim lintLoopThis As Integer
        Dim ldblNIGrossThisIteration As Double
        Dim ldblNIGrossPay As Double

        ' This stays 0 when pay is not positive or the frequency is not W, 2, 4, M or A, so 0 is
        ' returned in those cases.
        ldblNIGrossPay = 0

        lblnTableMatched = False
        ldblNIGrossThisIteration = 0
        ' Sets the step size for the monthly search below, where candidates rise from band 0 in
        ' steps of 4.
        lintLoopThis = 4


        If vdblGrossPay > 0 Then

            Select Case vstrPayFrequency

                Case "W", "2", "4"

                    ' Two-weekly and four-weekly pay is reduced to one week's worth before it is
                    ' compared with the weekly bands. The parameter is ByVal, so the caller's
                    ' figure is unchanged.
                    If vstrPayFrequency = "2" Then vdblGrossPay = vdblGrossPay / 2
                    If vstrPayFrequency = "4" Then vdblGrossPay = vdblGrossPay / 4

                    ' Pay lying exactly on band 0, 1, 2, 3 or 7 is kept as it stands, pence
                    ' included.
                    If vdblGrossPay = vintNIBandW(0) _
                    Or vdblGrossPay = vintNIBandW(1) _
                    Or vdblGrossPay = vintNIBandW(2) _
                    Or vdblGrossPay = vintNIBandW(3) _
                    Or vdblGrossPay = vintNIBandW(7) Then

                        ldblNIGrossPay = vdblGrossPay

                    Else

                        ' Both branches below give the same result: pay is floored with Int, so
                        ' 250.75 becomes 250. The whole-number test only skips Int for values that
                        ' Int would leave unchanged anyway.
                        If vdblGrossPay > vintNIBandW(7) Then 'Not TOP BAND
                            ldblNIGrossPay = Int(vdblGrossPay)
                        Else

                            If vdblGrossPay = Int(vdblGrossPay) Then
                                ldblNIGrossPay = vdblGrossPay
                            Else
                                ldblNIGrossPay = Int(vdblGrossPay)
                            End If

                        End If

                    End If

                ' Pay for frequencies M and A is used without being divided.
                Case "M", "A"

                    If vdblGrossPay = vintNIBandM(0) _
                    Or vdblGrossPay = vintNIBandM(1) _
                    Or vdblGrossPay = vintNIBandM(2) _
                    Or vdblGrossPay = vintNIBandM(3) _
                    Or vdblGrossPay = vintNIBandM(7) Then

                        ldblNIGrossPay = vdblGrossPay

                    Else

                        ' Above band 7 the monthly value is simply floored, the same as in the
                        ' weekly case.
                        If vdblGrossPay > vintNIBandM(7) Then 'Not TOP BAND
                            ldblNIGrossPay = Int(vdblGrossPay)
                        Else ''BANDS 0 to 3


                            ' Check to see which monthly band is breached (BANDS 0-3 monthly)
                            ldblNIGrossThisIteration = vintNIBandM(0)

                            ' The For variable is the result itself. If a step lands exactly on
                            ' the pay, the loop exits with that value; otherwise VB leaves it one
                            ' step past the last value in range. Example: with band 0 at 100 and
                            ' pay at 113.5, the loop visits 100, 104, 108 and 112, then finishes
                            ' at 116.
                            For ldblNIGrossPay = ldblNIGrossThisIteration To vdblGrossPay Step lintLoopThis
                                If ldblNIGrossPay = vdblGrossPay Then Exit For
                            Next

                            ' Steps back from the overshoot to the last stepped point not above
                            ' pay, so 116 becomes 112 in the example.
                            If ldblNIGrossPay > vdblGrossPay Then

                                ldblNIGrossPay = ldblNIGrossPay - lintLoopThis
                            End If

                            ' The value is still above pay only when pay is more than 4 below band
                            ' 0. For example, band 0 at 100 and pay at 50.6 give 100, then 96,
                            ' which is still too high, so the result becomes 50.
                            If ldblNIGrossPay > vdblGrossPay Then ldblNIGrossPay = Int(vdblGrossPay)

                            ''''''''''''''''BAND CHECK '''''''''''''''''
                            Select Case True

                                ' Case True takes the first band, in the order 0, 1, 2, 3, 7, that
                                ' lies between the stepped value and pay inclusive, and raises the
                                ' result to that band. In the example, a band 1 of 113 passes
                                ' because 113 >= 112 and 113 <= 113.5, giving 113. If no band
                                ' falls in that range, the stepped value stands.
                                Case vintNIBandM(0) >= ldblNIGrossPay And vintNIBandM(0) <= vdblGrossPay

                                    ldblNIGrossPay = vintNIBandM(0)

                                Case vintNIBandM(1) >= ldblNIGrossPay And vintNIBandM(1) <= vdblGrossPay

                                    ldblNIGrossPay = vintNIBandM(1)

                                Case vintNIBandM(2) >= ldblNIGrossPay And vintNIBandM(2) <= vdblGrossPay

                                    ldblNIGrossPay = vintNIBandM(2)

                                Case vintNIBandM(3) >= ldblNIGrossPay And vintNIBandM(3) <= vdblGrossPay

                                    ldblNIGrossPay = vintNIBandM(3)

                                Case vintNIBandM(7) >= ldblNIGrossPay And vintNIBandM(7) <= vdblGrossPay

                                    ldblNIGrossPay = vintNIBandM(7)

                            End Select


                        End If


                    End If

            End Select

        End If

        Return ldblNIGrossPay


    End Function
#End Region


    ''====================================================================================================================================================================
    '' Returns Verbal Description of a PAYE DLL Error Number
    ''
    '' "PAYError" will be populated with the DLL Error Number if PAYErr <> 0
    ''
    Public Function GetPAYEDLLErrorDescription(ByVal vlngPAYEErrorNumber As Integer) As String

        Dim lstrErrorMessage As String

        On Error GoTo PAYEDLL_RoutineError

        ' Maps each code to a fixed message. Codes 0, 39, 40, 42 and 43 all give an empty string,
        ' so an empty result does not by itself mean there was no error. Codes with no Case, such
        ' as 45 to 48 or 63 to 90, fall through to the generic message.
        Select Case vlngPAYEErrorNumber

            Case 0  'No Errors
                lstrErrorMessage = ""
            Case 1
                lstrErrorMessage = "Invalid Tax Year"
            Case 2
                lstrErrorMessage = "Invalid Tax Code"
            Case 3
                lstrErrorMessage = "Invalid Tax Basis"
            Case 4
                lstrErrorMessage = "Invalid Pay Frequency"
            Case 5
                lstrErrorMessage = "Invalid Tax Week/Month"
            Case 6
                lstrErrorMessage = "Invalid Basic Pay This Period"
            Case 7
                lstrErrorMessage = "Invalid Other Pay This Period - Tax/NIC"
            Case 8
                lstrErrorMessage = "Invalid Other Pay This Period - Tax/NoNIC"
            Case 9
                lstrErrorMessage = "Invalid Other Pay This Period - NoTax/NIC"
            Case 10
                lstrErrorMessage = "Invalid Other Pay This Period - NoTax/NoNIC"
            Case 11
                lstrErrorMessage = "Invalid Employee Pension Deduction 1"
            Case 12
                lstrErrorMessage = "Invalid Employee Pension Deduction 2"
            Case 13
                lstrErrorMessage = "Invalid Deduction This Period - Tax/NIC"
            Case 14
                lstrErrorMessage = "Invalid Deduction This Period - Tax/NoNIC"
            Case 15
                lstrErrorMessage = "Invalid Deduction This Period - NoTax/NIC"
            Case 16
                lstrErrorMessage = "Invalid Deduction This Period - NoTax/NoNIC"
            Case 17
                lstrErrorMessage = "Invalid B/F Pay TD"
            Case 18
                lstrErrorMessage = "Invalid B/F Tax Paid"
            Case 19
                lstrErrorMessage = "Invalid B/F Tax Due"
            Case 20
                lstrErrorMessage = "Invalid B/F K Code Tax"
            Case 21
                lstrErrorMessage = "Rebate Suppression"
            Case 22
                lstrErrorMessage = "Invalid NI Table letter"
            Case 23
                lstrErrorMessage = "Invalid Main Pension Type"
            Case 24
                lstrErrorMessage = "Invalid Main Pension %age Contribution"
            Case 25
                lstrErrorMessage = "Invalid Main Pension Employee %age or amount"
            Case 26
                lstrErrorMessage = "Invalid Main Pension Employee Limits Flag"
            Case 27
                lstrErrorMessage = "Invalid Main Pension Employee Pays Flag"
            Case 28
                lstrErrorMessage = "Invalid Additional Pension Type"
            Case 29
                lstrErrorMessage = "Invalid Additional Pension %age Contribution"
            Case 30
                lstrErrorMessage = "Invalid Additional Pension Employee %age or amount"
            Case 31
                lstrErrorMessage = "Invalid NI Calculation Method"
            Case 32
                lstrErrorMessage = "Invalid NI Code"
            Case 33
                lstrErrorMessage = "Invalid NI Code for Contracted Out"
            Case 34
                lstrErrorMessage = "Invalid Appropriate Personal Pension"
            Case 35
                lstrErrorMessage = "Invalid Number of Weeks Pay"
            Case 36
                lstrErrorMessage = "Invalid Director details"
            Case 37
                lstrErrorMessage = "Invalid Director's Start Date"
            Case 38
                lstrErrorMessage = "Invalid B/F NI Pay To Date"
            Case 39
                lstrErrorMessage = ""
            Case 40
                lstrErrorMessage = ""
            Case 41
                lstrErrorMessage = "Invalid B/F Employee NI"
            Case 42
                lstrErrorMessage = ""
            Case 43
                lstrErrorMessage = ""
            Case 44
                lstrErrorMessage = "[B/F Tax Due] - [B/F K Tax] must be the same as [B/F Tax Paid]"
            Case 49
                lstrErrorMessage = "Invalid Target Net Pay"
            Case 50
                lstrErrorMessage = "Invalid PAYErr value - can be set only to 32767"
            Case 51
                lstrErrorMessage = "Invalid Employer Main Pension Deduction"
            Case 52
                lstrErrorMessage = "Invalid Employer Additional Pension Deduction"
            Case 53
                lstrErrorMessage = "Invalid Main Pension Employer Contribution"
            Case 54
                lstrErrorMessage = "Invalid Main Pension Employer %age or amount"
            Case 55
                lstrErrorMessage = "Invalid Additional Pension Employer Contribution"
            Case 56
                lstrErrorMessage = "Invalid Additional Pension Employer %age or amount"
            Case 57
                lstrErrorMessage = "Invalid Main Pension Employer Limits Flag"
            Case 58
                lstrErrorMessage = "Invalid Number of Pension weeks"
            Case 59
                lstrErrorMessage = "Invalid Pensionable Adjustment Flag"
            Case 60
                lstrErrorMessage = "Invalid Student Loan Indicator"
            Case 61
                lstrErrorMessage = "Invalid Pay Date"
            Case 62
                lstrErrorMessage = "Taxable Benefits cannot be applied when the 50% regulatory limit is breached."
            Case 91
                lstrErrorMessage = "Invalid PAYE DLL registration number"
            Case 92
                lstrErrorMessage = "No PAYE DLL registration number"
            Case 95
                lstrErrorMessage = "More than 100 iterations for Net to Gross"
            Case 99
                lstrErrorMessage = "Unidentified Error in the PAYE DLL"
            Case Else
                lstrErrorMessage = "Non-specific PAYE DLL Error"

        End Select

        Return lstrErrorMessage

PAYEDLL_RoutineExit:
        Exit Function

' Raises the caught error again with its own number, source and description, so the caller
' receives it and the exit label is not reached by this path; the other handlers in this class
' work the same way.
PAYEDLL_RoutineError:
        With Err
            .Raise(.Number, .Source, .Description)  'THIS RAISES THE ERROR BACK UP THE CHAIN
        End With
        GoTo PAYEDLL_RoutineExit

    End Function

    ''' <summary>
    ''' Returns True and writes the raised code to rstrUpliftedTaxCode and the amount added to
    ''' rlngUplift. A blank code returns False with an empty result. A code that does not end in a
    ''' letter, or whose letter is in no group, comes back unchanged with True, and rlngUplift is
    ''' left untouched.
    ''' </summary>
    Public Function UpliftTaxCodes(ByVal vstrTaxCode As String, _
                             ByRef rstrUpliftedTaxCode As String, _
                             ByRef rlngUplift As Integer, _
                             ByVal vlstTaxCodeGroups As List(Of String), _
                             ByVal vlstTaxCodeUplifts As List(Of String), _
                             ByRef strMessage As String) As Boolean
        ' Starts at 0 and is passed ByRef to IsTaxCodeinList, which leaves it at the index of the
        ' matching group.
        Dim lintCount As Integer
        Dim lintUpliftIt As Integer
        Dim computeSucces As Boolean = True
        Dim blnHasS As Boolean
        Dim strLetter As String

        On Error GoTo UpliftTaxCodes_Error

        Dim strWorkingTaxCode As String = Trim(vstrTaxCode)

        If strWorkingTaxCode <> "" Then

            Const strTestS As String = "S"
            'STRIP AND STORE S FROM TAX CODE
            If Left(strWorkingTaxCode, Len(strTestS)) = strTestS Then
                ' A leading S is removed before the letter test and added back at the end, so
                ' "S1000M" is processed as "1000M".
                strWorkingTaxCode = Mid$(strWorkingTaxCode, Len(strTestS) + 1)
                blnHasS = True
            Else
                blnHasS = False
            End If


            ' Only codes ending in a letter can be raised. The last character is taken as the
            ' letter and everything before it as the number part.
            If Char.IsLetter(strWorkingTaxCode.Substring(strWorkingTaxCode.Length - 1)) Then

                Dim lintLen As Integer = Len(strWorkingTaxCode)

                Dim strNumeric As String = Left(strWorkingTaxCode, lintLen - 1)
                strLetter = Mid$(strWorkingTaxCode, lintLen, 1)

                Dim lblnRecordsExist As Boolean = False
                ' The letter's position in the group list selects the uplift from the parallel
                ' uplift list.
                If IsTaxCodeinList(vlstTaxCodeGroups, strLetter, lintCount) Then
                    lblnRecordsExist = True
                End If

                If lblnRecordsExist Then

                    ' The uplift list holds strings, so this converts implicitly to Integer. A
                    ' non-numeric entry raises an error, which the handler passes up.
                    rlngUplift = vlstTaxCodeUplifts.Item(lintCount)

                    ' Example: "1000M" with an M uplift of 10 gives 1000 + 10 = 1010, so the
                    ' result is "1010M".
                    If IsNumeric(strNumeric) Then
                        lintUpliftIt = CInt(strNumeric)
                        lintUpliftIt += rlngUplift

                        strNumeric = lintUpliftIt

                        computeSucces = True
                    Else
                        ' When the number part is not numeric, the whole code is searched for
                        ' instead. On a match, the number part becomes just the uplift, because
                        ' lintUpliftIt is still 0. With no match, the original number part is kept
                        ' and False is returned.
                        If IsTaxCodeinList(vlstTaxCodeGroups, strWorkingTaxCode, lintCount) Then

                            strNumeric = lintUpliftIt + rlngUplift

                            computeSucces = True
                        Else
                            computeSucces = False
                        End If
                    End If
                    ' The code is rebuilt as the number part followed by the letter; the S, if
                    ' there was one, is added after this.
                    rstrUpliftedTaxCode = CStr(strNumeric & strLetter)
                Else
                    rstrUpliftedTaxCode = strWorkingTaxCode
                End If
            Else
                rstrUpliftedTaxCode = strWorkingTaxCode
            End If

            If blnHasS Then
                rstrUpliftedTaxCode = "S" & rstrUpliftedTaxCode
            End If

        Else
            rstrUpliftedTaxCode = ""
            computeSucces = False
        End If

        Return computeSucces

UpliftTaxCodes_QuitFunction:
        Exit Function

UpliftTaxCodes_Error:
        With Err
            .Raise(.Number, .Source, .Description)  'THIS RAISES THE ERROR BACK UP THE CHAIN
        End With
        GoTo UpliftTaxCodes_QuitFunction
    End Function

    ''' <summary>
    ''' Returns True when the given text contains any group string. Groups are tested in list order
    ''' and the search stops at the first match. rintCount goes up once for each group passed over
    ''' and is never reset, so a caller passing 0 gets the match's index. With no match, rintCount
    ''' ends at its start value plus the list length. Contains is case-sensitive and matches
    ''' substrings, so a group of several characters matches only where it appears whole.
    ''' </summary>
    Public Function IsTaxCodeinList(ByVal vlstTaxCodeGroups As List(Of String), _
                                    ByVal vstrTaxCodeLetter As String, _
                                    ByRef rintCount As Integer) As Boolean

        Dim blnTaxCodeFound As Boolean = False

        On Error GoTo TaxCodeCheck_Error


        For Each strCodeGroup As String In vlstTaxCodeGroups
            If vstrTaxCodeLetter.Contains(strCodeGroup) Then
                blnTaxCodeFound = True
                Exit For
            Else
                rintCount += 1
            End If
        Next

        Return blnTaxCodeFound

TaxCodeCheck_QuitFunction:
        Exit Function

TaxCodeCheck_Error:
        With Err
            .Raise(.Number, .Source, .Description)  'THIS RAISES THE ERROR BACK UP THE CHAIN
        End With
        GoTo TaxCodeCheck_QuitFunction
    End Function

    ''' <summary>
    ''' Appends to the caller's list without clearing it, so a second call adds a duplicate set and
    ''' lookups stop at the first copy. The order L, M, N, then gstr_AllOtherTaxCodes must match
    ''' BuildTaxCodeUpliftList, because both lists are read at the same index.
    ''' </summary>
    Public Function BuildTaxCodeGroupList(ByRef rlstTaxCodeGroups As List(Of String)) As Boolean

        Dim computeSucces As Boolean = True

        On Error GoTo AddValueToList_Error

        With rlstTaxCodeGroups
            .Add("L")
            .Add("M")
            .Add("N")
            .Add(gstr_AllOtherTaxCodes)
        End With
        Return computeSucces


AddValueToList_QuitFunction:
        Exit Function

AddValueToList_Error:
        With Err
            .Raise(.Number, .Source, .Description)  'THIS RAISES THE ERROR BACK UP THE CHAIN
        End With
        GoTo AddValueToList_QuitFunction
    End Function

    ''' <summary>
    ''' Appends four uplifts in the same order as the groups. Position 0, which pairs with L, is
    ''' computed by ReturnTaxCodeUplift; positions 1 to 3 come from the M, N and None globals.
    ''' </summary>
    Public Function BuildTaxCodeUpliftList(ByRef rlstTaxCodeUplifts As List(Of String)) As Boolean

        Dim computeSucces As Boolean = True

        On Error GoTo AddValueToList_Error


        With rlstTaxCodeUplifts
            ' The empty literals only fill the ByRef parameters, so the year codes and figure
            ' written to them are discarded and only the returned uplift is kept. This call runs
            ' two full Tax() calculations.
            .Add(ReturnTaxCodeUplift("", "", ""))

            .Add(gstr_TaxCodeUpliftM)
            .Add(gstr_TaxCodeUpliftN)
            .Add(gstr_TaxCodeUpliftNone)

        End With
        Return computeSucces


AddValueToList_QuitFunction:
        Exit Function

AddValueToList_Error:
        With Err
            .Raise(.Number, .Source, .Description)  'THIS RAISES THE ERROR BACK UP THE CHAIN
        End With
        GoTo AddValueToList_QuitFunction
    End Function

    ''' <summary>
    ''' Returns the difference between the number parts of this year's and last year's emergency
    ''' codes, as a string. It also writes both codes, and this year's figure as text, to the ByRef
    ''' parameters.
    ''' </summary>
    Public Function ReturnTaxCodeUplift(ByRef rstrTaxCodeThisYear As String, _
                                        ByRef rstrTaxCodeLastYear As String, _
                                        ByRef rdblPersonalAllowanceThisYear As String) As String

        'GET EMERGENCY TAX CODE FOR LAST YEAR AND THIS YEAR

        'Compile a tax code against both previous tax year and this tax year to find difference

        Dim dblPersonalAllowancebaseTax As Double
        Dim palPAYEX As PAYEX
        Dim strUpLiftedTaxCode As String = ""

        On Error GoTo ReturnTaxCodeUplift_Error


        ' A separate instance runs the calculation once for each year in turn, with its properties
        ' set before each Tax() call.
        palPAYEX = New PAYEX

        With palPAYEX

            '''' Set up current tax year tax

            .PAYErr = 32767
            ' PAYErr was just set to 32767, the only value that error code 50's message allows.
            ' EmergencyTaxCode is read after Tax() has run.
            .PayDate = 200
            .TaxYear = mlng_CURRENT_TAX_YEAR
            .Tax()

            rstrTaxCodeThisYear = .EmergencyTaxCode


            '''' Step 2 - Get Emergency tax code for last year

            .PAYErr = 32767
            .PayDate = 200
            .TaxYear = mlng_CURRENT_TAX_YEAR - 1
            .Tax()

            rstrTaxCodeLastYear = .EmergencyTaxCode

            Dim strTemp As String
            ' The first four characters followed by "5" are read as a number, so each code must
            ' begin with four digits or CDbl raises an error. Example: "1100L" gives 11005 and
            ' "1060L" gives 10605.
            strTemp = rstrTaxCodeThisYear.Substring(0, 4) & "5"
            rdblPersonalAllowanceThisYear = CStr(CDbl(strTemp))

            strTemp = rstrTaxCodeLastYear.Substring(0, 4) & "5"
            dblPersonalAllowancebaseTax = CDbl(strTemp)

            '''' Step 3: compile uplifted tax code

            strUpLiftedTaxCode = CDbl(rdblPersonalAllowanceThisYear) - dblPersonalAllowancebaseTax
            ' Both figures end in 5, so their difference is a multiple of ten, and dropping its
            ' last character divides it by ten. In the example, 11005 - 10605 = 400, which leaves
            ' "40". A negative difference keeps its sign, so -400 gives "-40". A zero difference
            ' leaves an empty string, which the next line turns back into "0".
            strUpLiftedTaxCode = strUpLiftedTaxCode.Substring(0, strUpLiftedTaxCode.Length - 1)

            If strUpLiftedTaxCode = "" Then strUpLiftedTaxCode = "0"

        End With

        Return strUpLiftedTaxCode

ReturnTaxCodeUplift_QuitFunction:
        Exit Function

ReturnTaxCodeUplift_Error:
        With Err
            .Raise(.Number, .Source, .Description)  'THIS RAISES THE ERROR BACK UP THE CHAIN
        End With
        GoTo ReturnTaxCodeUplift_QuitFunction

    End Function

End Class
