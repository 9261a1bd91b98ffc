' Validates single employee and employment fields before an RTI submission. Each function takes
' the value, a ByRef error message and a ByRef running failure count, and returns True when the
' value passes. On failure it sets the message, adds one to the count and, unless
' vblnAddToErrorFile is False, records the message through InsertEOYValidation against the
' employee and the current company. Callers can pass one counter through a series of these calls
' to total the failures, but rstrErrorMessage is overwritten each time and left untouched on
' success. Several checks read shared settings from gobjGlobalData: TimeStamp, TaxYear, FBIType
' and CurrentCompany.
Option Explicit On

Imports VELRERIX


Partial Module modRTI

    ''' <summary>
    ''' Accepts only 0 or 1, per the allowed values noted below; every other Long fails with one
    ''' generic message.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_Gender(ByVal vlngValue As Long, _
                                                        ByRef rstrErrorMessage As String, _
                                                        Optional ByRef rintValidationCount As Integer = 0, _
                                                        Optional ByVal vblnAddToErrorFile As Boolean = True, _
                                                        Optional ByVal vobjEmployee As clsEmployee = Nothing) As Boolean
        'Primary Key: None
        'ColumnName: Gender
        'DataType: bigint
        'IsComputed: False
        'IsIdentity: False
        'IsNullable: False
        'max length: 8
        'AllowedValues: 0 = Male, 1 = Female.

        Dim lblnIsInValid As Boolean
        ' Starts True so the result stays True unless a check below clears it, including when an
        ' exception cuts the checks short.
        Dim lblnIsValid As Boolean = True
        lblnIsInValid = False

        Try

            ' For example, 2 differs from both 0 and 1, so it fails and a count of 0 becomes 1; 0
            ' and 1 each fail one comparison and pass.
            If vlngValue <> 0 And vlngValue <> 1 Then
                lblnIsValid = False
                rstrErrorMessage = "Invalid Gender."
                rintValidationCount += 1
            End If

            ' The error file entry is written only when the value failed and the caller did not
            ' turn writing off; vobjEmployee is passed on as given, which may be the Nothing
            ' default.
            If lblnIsValid = False Then
                If vblnAddToErrorFile = True Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)

                End If

            End If

        Catch ex As Exception
            ' Only errors whose source matches the project name, compared case-insensitively, are
            ' relabelled with the module and method name; errors from other sources keep their own
            ' source.
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name

            End If
            Call DisplayErrorMessage(Err)

        Finally
            ' Runs after both success and a caught exception, so the caller always gets the flag
            ' as it stood when the Try block ended.
            Validate_RTI_Field_EmployeeDetails_Gender = lblnIsValid

        End Try

    End Function

    Public Function Validate_RTI_Field_Employment_Starter_StartDate(ByVal vdtmValue As Date, _
                                                            ByRef rstrErrorMessage As String, _
                                                            Optional ByRef rintValidationCount As Integer = 0, _
                                                            Optional ByVal vblnAddToErrorFile As Boolean = True, _
                                                            Optional ByVal vobjEmployee As clsEmployee = Nothing, _
                                                            Optional ByVal vblnFirstFPS As Boolean = False) As Boolean

        'Primary Key: None
        'ColumnName: StartDate
        'DataType: datetime
        'IsComputed: False
        'IsIdentity: False
        'IsNullable: True
        'max length: 8

        Dim lblnIsInValid As Boolean
        Dim lblnIsValid As Boolean = True
        lblnIsInValid = False

        Dim ldtmTimeStamp As Date
        Dim ldtmMaxStartDate As Date

        Dim lintAddressLinesCount As Integer = 0

        Try

            ' #1/1/1800# serves as the "no date entered" value: it skips every check, so the
            ' function returns True.
            If vdtmValue <> #1/1/1800# Then
                ' A non-empty TimeStamp string is parsed with CDate, so its format must suit the
                ' current culture; otherwise today's date is the reference.
                If gobjGlobalData.TimeStamp <> "" Then
                    ldtmTimeStamp = CDate(gobjGlobalData.TimeStamp)
                Else
                    ldtmTimeStamp = Today()
                End If

                ' For example, a reference date of 10 January gives 9 February; a start date of 9
                ' February passes and 10 February fails, since the test is strictly greater.
                ldtmMaxStartDate = DateAdd(DateInterval.Day, 30, ldtmTimeStamp)

                If vdtmValue > ldtmMaxStartDate Then
                    lblnIsValid = False
                    rstrErrorMessage = "Starting date can not be later than  " & ldtmMaxStartDate.ToString() & " (30 days in the future)"
                    rintValidationCount += 1

                Else

                    ' Counts how many of the four address lines are non-blank after trimming. This
                    ' branch needs a real employee object; with the Nothing default the member
                    ' access throws, the handler reports it and the function returns True.
                    If vobjEmployee.Address1.Trim.Length > 0 Then
                        lintAddressLinesCount += 1
                    End If

                    If vobjEmployee.Address2.Trim.Length > 0 Then
                        lintAddressLinesCount += 1
                    End If
                    If vobjEmployee.Address3.Trim.Length > 0 Then
                        lintAddressLinesCount += 1
                    End If

                    If vobjEmployee.Address4.Trim.Length > 0 Then
                        lintAddressLinesCount += 1
                    End If

                    ' The two-address-line rule applies only to FPS submissions that are not the
                    ' first FPS. It is also skipped when an NI number is present or when the start
                    ' date falls outside the tax year named by the first four characters of
                    ' TaxYear.
                    If gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS And vblnFirstFPS = False Then

                        If vobjEmployee.NINumber.Length > 0 Then
                            'Ni number is present, so this validation isn't an issue.

                        ElseIf IsDateWithinTaxYear(gobjGlobalData.TaxYear.Substring(0, 4), vdtmValue) = True Then
                            'if no Ni number, then we only care if we're within the current year
                            'bypasses the emp leaver ranges, we only care if we're not in the first FPS, have no NI 
                            ' & we're doing a leaver in the current year. (all this is due to Covid)
                            If lintAddressLinesCount < 2 Then
                                ' For example, Address1 and Address2 filled gives a count of 2 and
                                ' passes; only Address1 filled gives 1 and fails.
                                lblnIsValid = False
                                rstrErrorMessage = "If a Starting date has been entered then 2 address lines must also exist."
                                rintValidationCount += 1
                            End If

                        End If

                    End If

                End If
            End If

            If lblnIsValid = False Then
                If vblnAddToErrorFile = True Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If

            End If

        Catch ex As Exception

            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name

            End If
            Call DisplayErrorMessage(Err)

        Finally
            Validate_RTI_Field_Employment_Starter_StartDate = lblnIsValid

        End Try

    End Function

    Public Function Validate_RTI_Field_Employment_PayID(ByVal vstrValue As String, _
                                                         ByRef rstrErrorMessage As String, _
                                                         Optional ByRef rintValidationCount As Integer = 0, _
                                                         Optional ByVal vblnAddToErrorFile As Boolean = True, _
                                                         Optional ByVal vobjEmployee As clsEmployee = Nothing) As Boolean

        'Primary Key: None
        'ColumnName: PayID
        'DataType: varchar
        'IsComputed: False
        'IsIdentity: False
        'IsNullable: False
        'max length: 50

        Dim lblnIsInValid As Boolean
        Dim lblnIsValid As Boolean = True
        lblnIsInValid = False

        Try

            ' Empty or whitespace-only IDs pass untouched. The character set test runs first, so
            ' an ID that is both too long and badly formed reports only the character message.
            If vstrValue.Trim.Length > 0 Then
                If CharacterSetG(vstrValue) = False Then
                    lblnIsValid = False
                    rstrErrorMessage = "Payroll ID contains invalid characters."
                    rintValidationCount += 1
                ElseIf vstrValue.Trim.Length > 35 Then
                    lblnIsValid = False
                    rstrErrorMessage = "Payroll ID must be between 1 and 35 characters in length."
                    rintValidationCount += 1
                End If
            End If


            If lblnIsValid = False Then
                If vblnAddToErrorFile = True Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)

                End If

            End If

        Catch ex As Exception

            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name

            End If
            Call DisplayErrorMessage(Err)

        Finally
            Validate_RTI_Field_Employment_PayID = lblnIsValid

        End Try

    End Function

    ''' <summary>
    ''' Follows the same record-and-return pattern as the other validators, with the Boolean value
    ''' as the only input checked.
    ''' </summary>
    Public Function Validate_RTI_Field_Employment_IrregularPayment(ByVal vblnValue As Boolean, _
                                                                   ByRef rstrErrorMessage As String, _
                                                                   Optional ByRef rintValidationCount As Integer = 0, _
                                                                   Optional ByVal vblnAddToErrorFile As Boolean = True, _
                                                                   Optional ByVal vobjEmployee As clsEmployee = Nothing) As Boolean

        Dim lblnIsInValid As Boolean
        Dim lblnIsValid As Boolean = True
        lblnIsInValid = False

        Try

            If Not (vblnValue = True Or vblnValue = False) Then
                lblnIsValid = False
                rstrErrorMessage = "Invalid Irregular payment value."
                rintValidationCount += 1
            End If

            If lblnIsValid = False Then
                If vblnAddToErrorFile = True Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)

                End If

            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name

            End If
            Call DisplayErrorMessage(Err)

        Finally
            Validate_RTI_Field_Employment_IrregularPayment = lblnIsValid

        End Try
    End Function

    Public Function Validate_RTI_Field_Employment_LeavingDate(ByVal vdtmValue As Date, _
                                                  ByRef rstrErrorMessage As String, _
                                                  Optional ByRef rintValidationCount As Integer = 0, _
                                                  Optional ByVal vblnAddToErrorFile As Boolean = True, _
                                                  Optional ByVal vobjEmployee As clsEmployee = Nothing) As Boolean

        Dim lblnIsInValid As Boolean
        Dim lblnIsValid As Boolean = True
        lblnIsInValid = False

        Dim lobjLeaverReason As clsLUPayrollStatuss

        Dim ldtmMaxDateOfBirth As Date
        Dim ldtmLeavingDate3 As Date
        Dim ldtmLeavingDate1 As Date
        Dim ldtmTimeStamp As Date

        Dim lstrEventType As String = ""

        Try

            ' The same #1/1/1800# "no date" value skips the lookup and all range checks.
            If vdtmValue <> #1/1/1800# Then
                lobjLeaverReason = New VELRERIX.clsLUPayrollStatuss

                ' Looks up the employee's payroll status record by FKLUPayrollStatus and reads the
                ' status text from item 1. If the lookup returns False, the event type stays empty
                ' and no range check runs.
                If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", CInt(vobjEmployee.FKLUPayrollStatus), lobjLeaverReason) = True Then
                    lstrEventType = lobjLeaverReason(1).PayrollStatus

                End If

                If gobjGlobalData.TimeStamp <> "" Then
                    ldtmTimeStamp = CDate(gobjGlobalData.TimeStamp)
                Else
                    ldtmTimeStamp = Today()
                End If

                ' Arithmetic binds tighter than &, so the year is reduced before it is joined. For
                ' example, TaxYear "2021..." gives "06/04/2020" and "06/04/2015", which CDate
                ' reads as 6 April only under a day-first culture.
                ldtmLeavingDate1 = CDate("06/04/" & CDbl(gobjGlobalData.TaxYear.Substring(0, 4)) - 1)
                ldtmLeavingDate3 = CDate("06/04/" & CDbl(gobjGlobalData.TaxYear.Substring(0, 4)) - 6)

                ' This is the upper bound for the leaving date: 30 days after the reference date,
                ' worked out the same way as the start-date limit.
                ldtmMaxDateOfBirth = DateAdd(DateInterval.Day, 30, ldtmTimeStamp)

                ' Range checks apply only when the status text is exactly "Left", compared
                ' case-sensitively.
                If lstrEventType = "Left" Then

                    ' With TaxYear "2021...", the lower bound is 6 April 2015, so a leaving date
                    ' of 5 April 2015 fails and 6 April 2015 passes; the later-date check runs
                    ' only if the earlier one passed.
                    If vdtmValue < ldtmLeavingDate3 Then
                        lblnIsValid = False
                        rstrErrorMessage = "Leaving date can not be before " & ldtmLeavingDate3.ToString() & " (First day of tax year, six years ago)"
                        rintValidationCount += 1

                    ElseIf vdtmValue > ldtmMaxDateOfBirth Then
                        lblnIsValid = False
                        rstrErrorMessage = "Leaving date can not be later than  " & ldtmMaxDateOfBirth.ToString() & " (30 days in the future)"
                        rintValidationCount += 1

                    End If


                End If

            End If


            ' Only one message is set per call, so the error file gets at most one entry from this
            ' function.
            If lblnIsValid = False Then
                If vblnAddToErrorFile = True Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)

                End If

            End If


        Catch ex As Exception

            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name

            End If
            Call DisplayErrorMessage(Err)

        Finally
            Validate_RTI_Field_Employment_LeavingDate = lblnIsValid

        End Try
    End Function

    Public Function Validate_RTI_Field_Employment_Payment_TaxCode(ByVal vstrValue As String, _
                                                  ByRef rstrErrorMessage As String, _
                                                  Optional ByRef rintValidationCount As Integer = 0, _
                                                  Optional ByVal vblnAddToErrorFile As Boolean = True, _
                                                  Optional ByVal vobjEmployee As clsEmployee = Nothing) As Boolean

        Dim lblnIsInValid As Boolean
        Dim lblnIsValid As Boolean = True
        lblnIsInValid = False

        Try

            ' The tax code rules live entirely in IsValidTaxCode; any rejection gives the same
            ' single message and adds one to the count.
            If IsValidTaxCode(vstrValue) = False Then
                lblnIsValid = False
                rstrErrorMessage = "Invalid Tax code."
                rintValidationCount += 1
            End If

            ' As in the other validators, recording to the error file depends only on the failure
            ' and the caller's flag.
            If lblnIsValid = False Then
                If vblnAddToErrorFile = True Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)

                End If

            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name

            End If
            Call DisplayErrorMessage(Err)

        Finally
            Validate_RTI_Field_Employment_Payment_TaxCode = lblnIsValid

        End Try


    End Function

End Module
