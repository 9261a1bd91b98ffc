' Validates single employee fields for an RTI submission, one function per field. Each function
' returns True when the value passes. On a failure it overwrites rstrErrorMessage, so the last
' failure's text wins, and adds one to rintValidationCount for each failure found. When
' vblnAddToErrorFile is True it also records the message against vobjEmployee and the current
' company through InsertEOYValidation. Several checks read vobjEmployee, gobjGlobalData.TimeStamp,
' gobjGlobalData.TaxYear or gobjGlobalData.CurrentCompany rather than the value passed in, so
' callers must set these up before calling. Every function catches exceptions, relabels the error
' source, shows it through DisplayErrorMessage and still returns a result from its Finally block.
Option Explicit On

Imports VELRERIX.QTACBL
Imports VELRERIX.modFunctions
Imports TelreNia1718.modFileConstants
Imports VELRERIX.modEnumerations
Imports DORVAVO
Imports NORMEVEX
Imports TelreNia1718
Imports BRASAVEL
Imports NorteTor
Imports BELDAVO
Imports VELRERIX
Imports SysaVio
Imports Microsoft.Office.Interop

Partial Module modRTI

#Region "Field Validation  Functions"


    ''' <summary>
    ''' Checks the NI number when one is given; a blank one is accepted only when the employee has
    ''' at least one address line. For blank values vobjEmployee must be supplied, because its four
    ''' address lines are read and their lengths summed, so a total of 0 means every line is empty.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_NINO(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim blnHasErrors As Boolean = False

        Try

            If vstrValue.Trim.Length > 0 Then

                ' Only a trimmed length of exactly 8 is padded, so "AB123456" reaches
                ' IsValidNINumber as "AB123456 " (9 characters). Any other length is passed as
                ' given, untrimmed, including its surrounding spaces.
                If vstrValue.Trim.Length = 8 Then
                    vstrValue = vstrValue.Trim & " "
                End If

                If Not IsValidNINumber(vstrValue) Then
                    blnOK = False
                    rstrErrorMessage = "Invalid NI Number."
                    rintValidationCount = rintValidationCount + 1
                End If
            Else
                'If the Ni Number is blank, at least one address line should be completed.
                If vobjEmployee.Address1.Length + vobjEmployee.Address2.Length + vobjEmployee.Address3.Length + vobjEmployee.Address4.Length = 0 Then
                    blnOK = False
                    rstrErrorMessage = "At least one address line should be completed if the National Insurance Number is blank."
                    rintValidationCount = rintValidationCount + 1
                End If
            End If

            ' Logging happens once per call, with the single message set above. A caller can pass
            ' False to validate without writing anything through InsertEOYValidation.
            If blnOK = False Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception

            ' A source of "NORSAVEL" is replaced with the module and method name so the displayed
            ' error shows where it came from; other sources are kept.
            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            ' Assigning the result in Finally returns it on both the normal and the exception
            ' path. After an exception blnOK still holds whatever was set before the throw, so the
            ' function can return True even though the check did not finish.
            Validate_RTI_Field_EmployeeDetails_NINO = blnOK
        End Try

    End Function

    ''' <summary>
    ''' Checks the employee's NI code letter and ignores vstrValue, since the code is looked up from
    ''' vobjEmployee.FKLUNICode. Only the letters D, E, I, K, L, N, O and V trigger further checks:
    ''' first the company ECON, then the pension funds and their SCON. Any other letter, or a failed
    ''' lookup, returns True with nothing logged.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_NICode(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim blnHasErrors As Boolean = False
        Dim objCompany As clsCompanys
        Dim objCompanies As clsCompanys
        Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim objEmployeePensionFunds As clsEmployeePensionFunds
        Dim objNICodes As clsLUNICodes
        Dim objNICode As VELRERIX.clsLUNICode
        Dim strNICodeLetter As String = ""
        Dim objPensionFunds As clsPensionFunds
        Dim objPensionFund As VELRERIX.clsPensionFund
        Dim intPensionFundID As Integer = 0
        Dim blnEmployeeHasIllustrativePensionAmounts As Boolean

        Try
            objCompanies = New clsCompanys
            objNICodes = New clsLUNICodes
            If gobjVELRERIX.TorteTecSelectEntity("LUNICode", vobjEmployee.FKLUNICode, objNICodes) Then
                ' Substring(0, 1) needs a non-empty NICode. The Contains test below is
                ' case-sensitive, so a lowercase letter such as "d" does not match and no checks
                ' run.
                strNICodeLetter = objNICodes.Item(1).NICode.Substring(0, 1)
                'If One of the criteria below check for a valid SCON 
                'NI CODE LETTER is (d, e, i, k, l, n, o, v)
                If "DEIKLNOV".Contains(strNICodeLetter) Then
                    ' The company is read through the employee's FKCompany, while logging uses
                    ' gobjGlobalData.CurrentCompany.PKCompany. If this lookup returns False, the
                    ' ECON check is skipped and treated as passed.
                    If gobjVELRERIX.TorteTecSelectEntity("Company", vobjEmployee.FKCompany, objCompanies) Then
                        If objCompanies.Item(1).ECON.Trim.Length = 0 Then
                            blnOK = False
                            rstrErrorMessage = "When employees have an NI Code Letter of D, E, I, K, L, N, O or V" & " " & "an ECON number must entered for the Company"
                            rintValidationCount = rintValidationCount + 1
                        End If
                    End If

                    ' An ECON failure is logged here, straight away, before blnOK is reset for the
                    ' pension stage. This gives it its own entry separate from any pension
                    ' message.
                    If blnOK = False Then
                        If vblnAddToErrorFile Then
                            InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                        End If
                    End If

                    ' Resetting here lets the pension checks below log on their own. An ECON
                    ' failure has already been logged above and is kept in blnHasErrors so the
                    ' function still returns False, and its message stays in rstrErrorMessage if
                    ' the pension checks pass.
                    blnHasErrors = Not blnOK
                    blnOK = True

                    objEmployeePensionFunds = New clsEmployeePensionFunds

                    ' An employee with no pension fund records fails on that alone, with the "must
                    ' have a pension" message, and the funds are not examined.
                    If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(vobjEmployee.PKEmployee, objEmployeePensionFunds) Then
                        'Okay they have a pension, but just  make sure it has an SCON
                        'Even if the  EE/ER contributions are zero.
                        For Each objEmployeePensionFund In objEmployeePensionFunds.CollectionObj

                            ' Each fund is checked on its own. A failure on any fund leaves blnOK
                            ' False, and a later fund that passes does not clear it. Every failing
                            ' fund adds one to the counter, so two funds without an SCON add 2,
                            ' yet only one log entry is written after the loop.
                            intPensionFundID = objEmployeePensionFund.FKPensionFund

                            objPensionFunds = New clsPensionFunds

                            'Each pension fund will have its own ILLUSTRATIVE amounts . 
                            'These amounts must be checked for the SCON available at the pension fund level
                            blnEmployeeHasIllustrativePensionAmounts = If(objEmployeePensionFund.EEPerAVCValue <> 0 Or objEmployeePensionFund.EmpAVCValue <> 0, True, False)


                            ' If a fund cannot be loaded by its FKPensionFund, that fund is
                            ' skipped and counts as passing.
                            If gobjVELRERIX.TorteTecSelectEntity("PensionFund", intPensionFundID, objPensionFunds) Then
                                ' A fund fails only when all three conditions hold: SCONCOSR is
                                ' empty, the fund is not the default AE pension, and its ECON/SCON
                                ' selection is COSR. A fund with a blank SCONCOSR but any other
                                ' selection passes. SCONCOSR is not trimmed, so a value of spaces
                                ' counts as present.
                                If (objPensionFunds.Item(1).SCONCOSR.Length = 0) And objPensionFunds.Item(1).DefaultAEPension = False And (objPensionFunds.Item(1).ECONSCONSelection = qgPensionSelectionEnum.qgPensionSelectionCOSR) Then
                                    blnOK = False
                                    rstrErrorMessage = "Employees with an NI Code Letter of D, E, I, K, L, N, O or V must supply an SCON."
                                    rintValidationCount = rintValidationCount + 1
                                End If
                            End If
                        Next
                    Else
                        blnOK = False
                        rstrErrorMessage = "Employees with an NI Code Letter of D, E, I, K, L, N, O or V must have a pension with a valid SCON."
                        rintValidationCount = rintValidationCount + 1
                    End If
                    ' The pension stage is logged separately, with the latest pension message, and
                    ' only when that stage failed.
                    If blnOK = False Then
                        If vblnAddToErrorFile Then
                            InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                        End If
                    End If
                    ' Restores an ECON failure saved before the reset. For example, a company with
                    ' no ECON and a valid pension returns False, with the counter raised by 1 and
                    ' one log entry.
                    If blnHasErrors Then blnOK = False
                End If

            End If

        Catch ex As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            ' Returns the combined result of both stages, or the value held when an exception
            ' interrupted them.
            Validate_RTI_Field_EmployeeDetails_NICode = blnOK
        End Try

    End Function

    ''' <summary>
    ''' A title is optional, so a blank one passes. The character set is checked before the length,
    ''' so a 40-character title with invalid characters reports only the character error and adds 1
    ''' to the counter.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_Title(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim blnHasErrors As Boolean = False

        Try

            If vstrValue.Trim.Length > 0 Then

                If Not CharacterSetH(vstrValue) Then
                    blnOK = False
                    rstrErrorMessage = "Title contains invalid characters."
                    rintValidationCount = rintValidationCount + 1
                Else
                    ' Length is measured after trimming, so a title padded with spaces passes as
                    ' long as at most 35 characters remain.
                    If vstrValue.Trim.Length > 35 Then
                        blnOK = False
                        rstrErrorMessage = "Title must be between 1 and 35 characters in length."
                        rintValidationCount = rintValidationCount + 1
                    End If
                End If
            End If

            If blnOK = False Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_Field_EmployeeDetails_Title = blnOK
        End Try

    End Function

    ''' <summary>
    ''' The surname is required. Checks run in order and stop at the first failure: blank after
    ''' trimming, then CharacterSetD, then a trimmed length over 35, then whether the first
    ''' character is a letter per IsValidAlpha. Each call therefore adds at most 1 to the counter.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_Surname(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim blnHasErrors As Boolean = False
        Dim strFirstCharacter As String

        Try

            If vstrValue.Trim.Length = 0 Then
                blnOK = False
                rstrErrorMessage = "Surname does not exist."
                rintValidationCount = rintValidationCount + 1
            Else
                If Not CharacterSetD(vstrValue) Then
                    blnOK = False
                    rstrErrorMessage = "Surname contains invalid characters."
                    rintValidationCount = rintValidationCount + 1
                Else
                    If vstrValue.Trim.Length > 35 Then
                        blnOK = False
                        rstrErrorMessage = "Surname must be between 1 and 35 characters in length."
                        rintValidationCount = rintValidationCount + 1
                    Else
                        ' The first character comes from the untrimmed value, so " Smith" is
                        ' judged on its leading space, not on "S".
                        strFirstCharacter = vstrValue.Substring(0, 1)
                        If Not IsValidAlpha(strFirstCharacter) Then
                            blnOK = False
                            rstrErrorMessage = "Surname must start with a valid letter."
                            rintValidationCount = rintValidationCount + 1
                        End If
                    End If
                End If
            End If

            If blnOK = False Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_Field_EmployeeDetails_Surname = blnOK
        End Try

    End Function

    ''' <summary>
    ''' Runs the same ordered checks as the surname, but a blank forename is accepted without error.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_Forename(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim strFirstCharacter As String = ""

        Try

            If vstrValue.Trim.Length > 0 Then

                If Not CharacterSetD(vstrValue) Then
                    blnOK = False
                    rstrErrorMessage = "Forename contains invalid characters."
                    rintValidationCount = rintValidationCount + 1
                Else
                    If vstrValue.Trim.Length > 35 Then
                        blnOK = False
                        rstrErrorMessage = "Forename must be between 1 and 35 characters in length."
                        rintValidationCount = rintValidationCount + 1
                    Else
                        ' As with the surname, the untrimmed value is used, so a leading space is
                        ' tested as the first character.
                        strFirstCharacter = vstrValue.Substring(0, 1)
                        If Not IsValidAlpha(strFirstCharacter) Then
                            blnOK = False
                            rstrErrorMessage = "Forename must start with a valid letter."
                            rintValidationCount = rintValidationCount + 1
                        End If
                    End If
                End If
            End If

            If blnOK = False Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_Field_EmployeeDetails_Forename = blnOK
        End Try

    End Function

    ''' <summary>
    ''' Checks a single address line. A blank line is accepted; otherwise the line goes through
    ''' CharacterSetG, then the 35-character trimmed limit, then an alphanumeric test.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_Address(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim blnHasErrors As Boolean = False
        Dim strFirstCharacter As String

        Try


            If vstrValue.Trim.Length > 0 Then

                If Not CharacterSetG(vstrValue) Then
                    blnOK = False
                    rstrErrorMessage = "Address contains invalid characters."
                    rintValidationCount = rintValidationCount + 1
                Else
                    If vstrValue.Trim.Length > 35 Then
                        blnOK = False
                        rstrErrorMessage = "Address must be between 1 and 35 characters in length."
                        rintValidationCount = rintValidationCount + 1
                    Else
                        strFirstCharacter = vstrValue.Substring(0, 1)
                        ' Only the number of alphanumeric characters is counted, so a value whose
                        ' first character is neither a letter nor a digit still passes here,
                        ' provided any later character is one. A line made only of punctuation
                        ' gives 0 and fails.
                        If AlphaNumericCharacterCount(vstrValue) = 0 Then
                            blnOK = False
                            rstrErrorMessage = "Address must start with a valid letter or number."
                            rintValidationCount = rintValidationCount + 1
                        End If
                    End If
                End If
            End If

            'Substituting "," for ",," is done at the point where the address is created and returned to create
            'the employee file NOT here as vstrValue is only a copy of the EE address.

            If blnOK = False Then
                ' An address failure is logged against the employee as a whole; the message does
                ' not say which of the address lines failed.
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_Field_EmployeeDetails_Address = blnOK
        End Try

    End Function

    ''' <summary>
    ''' Ignores vstrValue and reads Postcode and ForeignCountry from vobjEmployee. The check fails
    ''' only when both are non-blank after trimming, so having either one, or neither, passes.
    ''' Because And does not short-circuit, both properties are always read.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_PostCodeOrForeignCountry(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim blnHasErrors As Boolean = False

        Try

            If vobjEmployee.Postcode.Trim.Length > 0 And vobjEmployee.ForeignCountry.Trim.Length > 0 Then
                blnOK = False
                rstrErrorMessage = "Only UK PostCode or Foreign Country can exist - not both."
                rintValidationCount = rintValidationCount + 1
            End If

            If blnOK = False Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_Field_EmployeeDetails_PostCodeOrForeignCountry = blnOK
        End Try

    End Function

    ''' <summary>
    ''' A postcode is optional. A non-blank value must pass CharacterSetB and be at most 10
    ''' characters once trimmed; its layout is not checked here.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_PostCode(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim blnHasErrors As Boolean = False
        Dim strFirstCharacter As String


        Try

            If vstrValue.Trim.Length > 0 Then

                If Not CharacterSetB(vstrValue) Then
                    blnOK = False
                    rstrErrorMessage = "Post Code contains invalid characters."
                    rintValidationCount = rintValidationCount + 1
                Else
                    ' Because of trimming, "SW1A 1AA  " counts as 8 characters and passes the
                    ' length limit.
                    If vstrValue.Trim.Length > 10 Then
                        blnOK = False
                        rstrErrorMessage = "Post Code must be between 1 and 10 characters in length."
                        rintValidationCount = rintValidationCount + 1
                    End If
                End If
            End If

            If blnOK = False Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_Field_EmployeeDetails_PostCode = blnOK
        End Try

    End Function

    ''' <summary>
    ''' Runs the same ordered checks as the forename, using CharacterSetG instead, so a blank
    ''' country passes and a non-blank one must start with a letter.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_ForeignCountry(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim blnHasErrors As Boolean = False
        Dim strFirstCharacter As String = ""

        Try

            If vstrValue.Trim.Length > 0 Then
                If Not CharacterSetG(vstrValue) Then
                    blnOK = False
                    rstrErrorMessage = "Foreign Country contains invalid characters."
                    rintValidationCount = rintValidationCount + 1
                Else
                    If vstrValue.Trim.Length > 35 Then
                        blnOK = False
                        rstrErrorMessage = "Foreign Country must be between 1 and 35 characters in length."
                        rintValidationCount = rintValidationCount + 1
                    Else
                        strFirstCharacter = vstrValue.Substring(0, 1)
                        If Not IsValidAlpha(strFirstCharacter) Then
                            blnOK = False
                            rstrErrorMessage = "Foreign Country must start with a valid letter."
                            rintValidationCount = rintValidationCount + 1
                        End If
                    End If
                End If
            End If

            If blnOK = False Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_Field_EmployeeDetails_ForeignCountry = blnOK
        End Try

    End Function

    ''' <summary>
    ''' The fixed placeholder date in the code means no birth date was entered and always fails. Any
    ''' other date is compared against a lower bound of 130 years before a reference day; there is
    ''' no upper bound, so a future date passes.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_BirthDate(ByVal vdtmValue As Date, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim dtm120YearsMax As Date
        Dim dtmToday As Date
        Dim blnHasErrors As Boolean = False

        Try
            If vdtmValue = #1/1/1800# Then
                blnOK = False
                rstrErrorMessage = "Birth Date must be entered."
                rintValidationCount = rintValidationCount + 1
            Else
                If vdtmValue <> #1/1/1800# Then

                    ' A non-empty gobjGlobalData.TimeStamp takes precedence over the system date,
                    ' so runs tied to one TimeStamp judge ages against the same day. CDate
                    ' requires that string to parse as a date.
                    If gobjGlobalData.TimeStamp <> "" Then
                        dtmToday = CDate(gobjGlobalData.TimeStamp)
                    Else
                        dtmToday = Today
                    End If

                    dtm120YearsMax = DateAdd(DateInterval.Year, -130, dtmToday)

                    ' The comparison is strict, so a birth date exactly on the bound passes and
                    ' one a day earlier fails.
                    If vdtmValue < dtm120YearsMax Then
                        blnOK = False
                        ' dtm120YearsMax.ToString follows the current culture's date format, so
                        ' the message text varies between machines.
                        rstrErrorMessage = "Birth date can not be earlier than  " & dtm120YearsMax.ToString & " (130 years in the past)"
                        rintValidationCount = rintValidationCount + 1
                    End If
                End If
            End If

            If blnOK = False Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_Field_EmployeeDetails_BirthDate = blnOK
        End Try

    End Function

    ''' <summary>
    ''' Checks that a date falls inside the tax year in gobjGlobalData.TaxYear. The field label is
    ''' supplied by the caller and placed at the start of the message. The placeholder date is
    ''' skipped entirely, returning True with nothing logged, and logging happens only inside that
    ''' non-placeholder branch.
    ''' </summary>
    Public Function Validate_RTI_Field_DateWithinCurrenTaxYear(ByVal vdtmValue As Date, ByRef rstrErrorMessage As String, ByVal vstrDateFieldDescription As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True, Optional ByVal vobjEmployee As VELRERIX.clsEmployee = Nothing) As Boolean

        Dim blnOK As Boolean = True
        Dim blnHasErrors As Boolean = False
        Dim strStartDate As String = ""
        Dim strEndDate As String = ""

        Try

            If vdtmValue <> #1/1/1800# Then
                ' TaxYear must have at least 9 characters: the first four give the start year
                ' passed to IsDateWithinTaxYear, and characters six to nine give the end year
                ' shown in the message. A value of the form "YYYY/YYYY" fits this layout.
                If Not IsDateWithinTaxYear(gobjGlobalData.TaxYear.Substring(0, 4), vdtmValue) Then
                    strStartDate = "06/04/" & gobjGlobalData.TaxYear.Substring(0, 4)
                    strEndDate = "05/04/" & gobjGlobalData.TaxYear.Substring(5, 4)
                    blnOK = False
                    rstrErrorMessage = vstrDateFieldDescription & " must be between " & strStartDate & " and " & strEndDate
                    rintValidationCount = rintValidationCount + 1
                End If

                If blnOK = False Then
                    If vblnAddToErrorFile Then
                        InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                    End If
                End If
            End If
        Catch ex As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
                End If

                Call DisplayErrorMessage(Err)

            End With
        Finally
            ' Returns True for placeholder dates and for dates inside the tax year, otherwise
            ' False.
            Validate_RTI_Field_DateWithinCurrenTaxYear = blnOK
        End Try

    End Function

#End Region

End Module
