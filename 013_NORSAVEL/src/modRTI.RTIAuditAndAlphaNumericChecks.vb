' Provides the helpers for submissions: it writes audit records for FPS, EAS and NVR logs, checks
' strings for ASCII letters and digits, splits forenames, builds and parses batch identifiers,
' validates hours worked and totals EPS amounts for a month. GenerateUniqueID ends its identifier
' with the log key in braces, and GetPKRTILogFromFilename reads that key back from a filename in
' the same form. Several methods read shared state from gobjGlobalData, such as the current
' employee, user, company and FBIType, so callers must set that state first. Most methods catch
' errors, relabel a generic "NORSAVEL" source with the module and method name, show the error and
' return a default. GetPKRTILogFromFilename and PaymentForPeriod re-raise errors to the caller
' instead.
Imports VELRERIX

Partial Module modRTI

    ''' <summary>
    ''' Loads the RTI log, then its pay frequency, builds a description and a detail string for the
    ''' submission type, and writes them through modMain.InsertAuditRecord. The Boolean outcome is
    ''' returned converted to text, so the result is "False" whenever the log cannot be loaded or an
    ''' error occurs.
    ''' </summary>
    Public Function InsertAuditForRTI(ByVal vlngRTIType As modEnums.qgFBIType, ByVal vlngPKRTILog As Long, ByVal vstrCompanyName As String) As String

        Dim vblnOK As Boolean

        Dim vstrDescription As String = ""
        Dim vstrDetail As String = ""
        Dim vstrFrequency As String = ""
        Dim vstrStartPeriod As String = ""

        Dim vintForeignKey As Integer = 0
        
        Try

            Dim vobjPayFreqs As New clsLUPayFrequencys
            ' The period prefix comes from the log's own FKLUPayFrequency. If either lookup
            ' fails, the prefix stays empty and the periods print bare.
            Dim vobjRTILogs As New clsRTILogs
            Dim vblnLogFound As Boolean = gobjVELRERIX.TorteTecSelectEntity("RTILog", vlngPKRTILog, vobjRTILogs)
            ' The frequency lookup runs only when the log was found, so vblnOK keeps its default
            ' of False when it is skipped.
            If vblnLogFound Then vblnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vobjRTILogs(1).FKLUPayFrequency, vobjPayFreqs)
            If vblnOK = True Then

                ' Only the first letter of the frequency name is used as a period prefix, so
                ' "Weekly" with periods 3 and 5 prints "W3 - W5".
                vstrFrequency = vobjPayFreqs(1).PayFrequency.Substring(0, 1)

            End If
            vobjPayFreqs = Nothing

            ' vblnOK is reset to the log lookup result, so the audit row is still written when
            ' only the frequency lookup failed.
            vblnOK = vblnLogFound
            If vblnOK = True Then

                With vobjRTILogs(1)

                    Select Case vlngRTIType

                        Case modEnums.qgFBIType.qgFBI_RTI_FPS

                            ' An FPS for a single employee has FKEmployee above zero. The names
                            ' and staff number come from gobjGlobalData.CurrentEmployee rather
                            ' than from a lookup on FKEmployee, so that global must already hold
                            ' the same employee.
                            If .FKEmployee > 0 Then

                                vintForeignKey = .FKEmployee

                                vstrDescription = "FPS submitted " _
                                & "for Company:" & vstrCompanyName & ", " _
                                & "Employee:" & gobjGlobalData.CurrentEmployee.Surname & ", " _
                                & gobjGlobalData.CurrentEmployee.Forenames & ", " _
                                & "Staff No:" & gobjGlobalData.CurrentEmployee.StaffNo & " " _
                                & "for " & vstrFrequency & .StartPeriod & " - " & vstrFrequency & .EndPeriod

                            Else

                                vstrDescription = "FPS submitted " _
                                & "for Company:" & vstrCompanyName & " " _
                                & "for " & vstrFrequency & .StartPeriod & " - " & vstrFrequency & .EndPeriod

                            End If

                            vstrDetail = "Pay Frequency = " & .FKLUPayFrequency & ", " _
                            & "Start Period " & .StartPeriod & ", " _
                            & "End period = " & .EndPeriod & ", " _
                            & "tblRTILog.lngPKRTILog = " & .PKRTILog & ", " _
                            & "Correlation ID = " & .RTICorrelationID & ", " _
                            & "Status = " & .Status

                        ' EAS and NVR leave vintForeignKey at 0, so their audit rows are tied only
                        ' to the company.
                        Case modEnums.qgFBIType.qgFBI_RTI_EAS


                            vstrDescription = "EAS submitted " _
                                      & "for Company:" & vstrCompanyName & " " _
                                      & "for " & vstrFrequency & .StartPeriod & " - " & vstrFrequency & .EndPeriod

                            vstrDetail = "Pay Frequency = " & .FKLUPayFrequency & ", " _
                            & "Start Period " & .StartPeriod & ", " _
                            & "End period = " & .EndPeriod & ", " _
                            & "tblRTILog.lngPKRTILog = " & .PKRTILog & ", " _
                            & "Correlation ID = " & .RTICorrelationID & ", " _
                            & "Status = " & .Status

                        Case modEnums.qgFBIType.qgFBI_RTI_NVR

                            vstrDescription = "NVR submitted " _
                                      & "for Company:" & vstrCompanyName & " " _
                                      & "for " & vstrFrequency & .StartPeriod & " - " & vstrFrequency & .EndPeriod

                            vstrDetail = "Pay Frequency = " & .FKLUPayFrequency & ", " _
                            & "Start Period " & .StartPeriod & ", " _
                            & "End period = " & .EndPeriod & ", " _
                            & "tblRTILog.lngPKRTILog = " & .PKRTILog & ", " _
                            & "Correlation ID = " & .RTICorrelationID & ", " _
                            & "Status = " & .Status

                    End Select

                    ' For a type other than FPS, EAS or NVR, the description and detail stay
                    ' empty, but a record is still inserted.
                    vblnOK = modMain.InsertAuditRecord(.FKCompany, vintForeignKey, vstrDescription, vstrDetail, "", gobjGlobalData.CurrentUser.UserName, False)

                End With
            End If

        Catch ex As Exception
            ' Only the generic source is replaced, so a more specific source set further down is
            ' kept in the displayed message.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        Finally
            InsertAuditForRTI = vblnOK


        End Try

    End Function

    ''' <summary>
    ''' Checks each character in turn against the three ASCII ranges and stops at the first one that
    ''' fails. For example, "Ab1" gives True and "A-b" gives False at index 1. An empty string never
    ''' enters the loop and returns the default False, which differs from AllCharactersAlphaNumeric.
    ''' </summary>
    Public Function IsValidAlphaNumeric(ByVal vstrToCheck As String) As Boolean

        ' =============================================================================================
        ' Procedure:    IsValidAlphaNumeric
        ' Description:  Check that each character of the submitted argument is alpha or numeric; that is,
        '               Ascii 65 to 90 inclusive (capital letters) or 97-122 lower-case letters or 0-9    
        '               Returns true if it is, false otherwise
        ' Arguments:    vstrToCheck - the string to check
        ' Returns:      True/False
        ' =============================================================================================

        Dim ctr As Integer
        Dim vstrCharacterToCheck As String = ""

        Try

            For ctr = 0 To vstrToCheck.Length - 1

                vstrCharacterToCheck = vstrToCheck.Substring(ctr, 1)

                If (Asc(vstrCharacterToCheck) >= 65 And Asc(vstrCharacterToCheck) <= 90) _
                Or (Asc(vstrCharacterToCheck) >= 97 And Asc(vstrCharacterToCheck) <= 122) _
                Or (Asc(vstrCharacterToCheck) >= 48 And Asc(vstrCharacterToCheck) <= 57) Then
                    ' The result is reassigned on every passing character, so the last assignment
                    ' made decides the return value.
                    IsValidAlphaNumeric = True
                Else
                    IsValidAlphaNumeric = False
                    Exit For
                End If

            Next ctr

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
        End Try
    End Function
    ''' <summary>
    ''' Asc reads only the first character, so "a#" passes. An empty string makes Asc raise an
    ''' error, which is shown, and the function then returns False.
    ''' </summary>
    Public Function IsValidAlpha(ByVal vstrCharacter As String) As Boolean

        ' =============================================================================================
        ' Procedure:    IsValidAlpha
        ' Description:  Check that the submitted argument is alpha; that is, Ascii 65 to 90
        '               inclusive (capital letters) or 97-122 lower-case letters
        '               Returns true if it is, false otherwise
        ' Arguments:    vstrCharacter - the character to check
        ' =============================================================================================

        Try
            If (Asc(vstrCharacter) >= 65 And Asc(vstrCharacter) <= 90) _
             Or (Asc(vstrCharacter) >= 97 And Asc(vstrCharacter) <= 122) Then
                IsValidAlpha = True
            Else
                IsValidAlpha = False
            End If
        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
        End Try
    End Function

    ''' <summary>
    ''' Strips leading characters one at a time until the first character is an ASCII letter or
    ''' digit. Everything after that point is kept unchanged, including later punctuation.
    ''' </summary>
    Public Function RemoveNonAlphaNumericFromStartOfString(ByVal vstrToCheck As String) As String

        ' =============================================================================================
        ' Procedure:    RemoveNonAlphaNumericFromStartOfString
        ' Description:  Removes any non-alphanumeric (A-Z, a-z, 0-9) characters from the start of the
        '               string. Returns an empty string if string is all non alpha characters 
        ' Example      "#someString#" returns "someString#"
        '              "#*#" returns ""
        ' Arguments:    vstrToCheck - the string
        '
        ' Returns:      string 
        ' =============================================================================================

        Dim vblnHaveFirstAlphaNumeric As Boolean
        Dim vstrCharacterToCheck As String = ""
        Dim ctr As Integer
        Dim vstrReturn As String = ""

        Try

            vblnHaveFirstAlphaNumeric = True

            ctr = 0

            ' The loop ends either when a qualifying first character is found or when the string
            ' has been consumed. In the second case vstrReturn keeps its initial empty value,
            ' which gives the documented "#*#" to "" result.
            Do While vblnHaveFirstAlphaNumeric And vstrToCheck.Length > 0

                vstrCharacterToCheck = vstrToCheck.Substring(0, 1)

                If (Asc(vstrCharacterToCheck) >= 65 And Asc(vstrCharacterToCheck) <= 90) _
                Or (Asc(vstrCharacterToCheck) >= 97 And Asc(vstrCharacterToCheck) <= 122) _
                Or (Asc(vstrCharacterToCheck) >= 48 And Asc(vstrCharacterToCheck) <= 57) Then
                    ' The whole remaining string is returned, so characters after the first letter
                    ' or digit are never checked.
                    vstrReturn = vstrToCheck
                    vblnHaveFirstAlphaNumeric = False
                Else
                    'Try the next character
                    ctr = ctr + 1
                    vstrToCheck = vstrToCheck.Substring(1)
                End If

            Loop

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        Finally
            RemoveNonAlphaNumericFromStartOfString = vstrReturn

        End Try
    End Function

    ''' <summary>
    ''' Counts the qualifying characters and compares the count with the length instead of exiting
    ''' early. An empty string gives 0 = 0 and so returns True. If an error is caught, the default
    ''' False is returned.
    ''' </summary>
    Public Function AllCharactersAlphaNumeric(ByVal vstrToCheck As String) As Boolean

        ' =============================================================================================
        ' Procedure:    AllCharactersAlphaNumeric
        ' Description:  Loops through string to check that all characters are alphanumeric only
        '               
        ' Arguments:    vstrToCheck - the string to check
        ' Returns:      True/False
        ' =============================================================================================

        Dim vstrCharacter As String = ""
        Dim ctr, vintValidCount As Integer

        Try

            vintValidCount = 0

            For ctr = 0 To vstrToCheck.Length - 1

                vstrCharacter = vstrToCheck.Substring(ctr, 1)

                If (Asc(vstrCharacter) >= 65 And Asc(vstrCharacter) <= 90) _
                Or (Asc(vstrCharacter) >= 97 And Asc(vstrCharacter) <= 122) _
                Or (Asc(vstrCharacter) >= 48 And Asc(vstrCharacter) <= 57) Then
                    vintValidCount = vintValidCount + 1
                End If
            Next ctr

            ' The example "ab#1" gives a count of 3 against a length of 4, so the result is False.
            AllCharactersAlphaNumeric = (vintValidCount = vstrToCheck.Length)

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        End Try
    End Function

    ''' <summary>
    ''' Uses the same three ASCII ranges as the other checks, so "A-1 b" gives 3.
    ''' </summary>
    Public Function AlphaNumericCharacterCount(ByVal vstrToCheck As String) As Integer

        'This function loops through a string and counts how many characters are alphanumeric only
        '
        ' Arguments:    vstrToCheck - the string to check
        ' Returns:      Integer
        ' =============================================================================================

        Dim ctr, vintAlphaNumericCount As Integer

        Dim vstrCharacter As String = ""

        Try

            ctr = 0
            vintAlphaNumericCount = 0

            Do While ctr <= vstrToCheck.Length - 1

                vstrCharacter = vstrToCheck.Substring(ctr, 1)

                If (Asc(vstrCharacter) >= 65 And Asc(vstrCharacter) <= 90) _
                Or (Asc(vstrCharacter) >= 97 And Asc(vstrCharacter) <= 122) _
                Or (Asc(vstrCharacter) >= 48 And Asc(vstrCharacter) <= 57) Then
                    vintAlphaNumericCount = vintAlphaNumericCount + 1
                End If

                ctr = ctr + 1

            Loop

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        Finally
            ' The assignment sits in Finally, so after an error the count reached so far is still
            ' returned.
            AlphaNumericCharacterCount = vintAlphaNumericCount

        End Try
    End Function

    ''' <summary>
    ''' Fills the two ByRef outputs from the words produced by StringToArray, skipping words that
    ''' are exactly "-". The first word is stored only if rstrForename1 comes in empty. Otherwise
    ''' the first accepted word goes into rstrForename2 and the loop stops, so callers should pass
    ''' empty strings.
    ''' </summary>
    Public Function ReturnForenames(ByVal vstrForenames As String, _
                                    ByRef rstrForename1 As String, _
                                    ByRef rstrForename2 As String) As Boolean


        ' =============================================================================================
        ' Procedure:    ReturnForenames
        ' Description:  Converts forename string to an array and returns the first two words,
        '               ignoring any "-" entries
        ' Arguments:    vstrForenames - the forename string to check
        '               rstrForename1 - The returned forename 1 (if found)
        '               rstrForename2 - The returned forename 2 (if found)
        ' Returns:      True
        ' =============================================================================================

        Dim vstrWord As String
        Dim vstrForenames1() As String

        Try
            vstrForenames1 = StringToArray(vstrForenames)

            For Each vstrWord In vstrForenames1

                ' If StringToArray gives "Anne", "-", "Marie", "Jo", the outputs are "Anne" and
                ' "Marie", and "Jo" is never read.
                If vstrWord <> "-" Then
                    If rstrForename1 = "" Then
                        rstrForename1 = vstrWord
                    Else
                        rstrForename2 = vstrWord
                        Exit For
                    End If
                End If

            Next

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        Finally
            'Return True so that forename error can be inserted
            ReturnForenames = True

        End Try
    End Function

    ''' <summary>
    ''' Builds the batch identifier from a frequency letter, the period range and the RTI log key.
    ''' For example, a weekly frequency with periods 3 to 5 and log 12345 gives "W3 to W5 {12345}",
    ''' and equal periods give "W3 {12345}".
    ''' </summary>
    Public Function GenerateUniqueID(ByVal vlngPKLUPayFrequency As Long, _
                                       ByVal vintPeriodStart As Integer, _
                                       ByVal vintPeriodEnd As Integer, _
                                       ByVal rlngPKRTILog As Long) As String

        'The next part is used to uniquely identify a batch as per RTI spec 8.2 (version 2.4)
        'No Spec says that XXXXXX cannot include punctuation so "Mo1-Mo4" would be acceptable, but for our
        'purposes "Mo1to4 {12345}" is clearer

        Dim vstrFrequency As String = ""
        Dim vobjPayFreqs As clsLUPayFrequencys
        Dim XXXXXX As String = ""

        Try
            ' "M" is the fallback when the frequency lookup fails or returns a name not listed
            ' below.
            vstrFrequency = "M"

            vobjPayFreqs = New clsLUPayFrequencys
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngPKLUPayFrequency, vobjPayFreqs) = True Then
                Select Case vobjPayFreqs(1).PayFrequency
                    Case "Monthly"
                        vstrFrequency = "M"
                    Case "Weekly"
                        vstrFrequency = "W"
                    Case "2-weekly"
                        vstrFrequency = "T"
                    Case "4-weekly"
                        vstrFrequency = "F"
                    Case "Quarterly"
                        vstrFrequency = "Q"
                    Case "Half-Yearly"
                        vstrFrequency = "H"
                    Case "Annual"
                        vstrFrequency = "A"
                    Case Else
                        vstrFrequency = "M"
                End Select
            End If

            ' For EPS the leading letter is always "M", whatever the frequency. The letter after "
            ' to " still comes from vstrFrequency.
            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EPS Then
                XXXXXX = "M"
            Else
                XXXXXX = vstrFrequency
            End If

            If vintPeriodStart = vintPeriodEnd Then
                XXXXXX = XXXXXX & vintPeriodStart
            Else
                XXXXXX = XXXXXX & vintPeriodStart & " to " & vstrFrequency & vintPeriodEnd

            End If

            ' The key must stay inside braces at the end, because GetPKRTILogFromFilename finds it
            ' by the first "{" and the "}" after it.
            XXXXXX = XXXXXX & " {" & rlngPKRTILog & "}"

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        Finally
            ' Because this is in Finally, an error partway through returns whatever part of the
            ' identifier had been built.
            GenerateUniqueID = XXXXXX

        End Try
    End Function

    ''' <summary>
    ''' Accepts only values contained in "ABCDE". String.Contains is a substring test, so single
    ''' letters A to E pass, and runs such as "BC" or "ABCDE" also pass. Lower case fails. Each
    ''' failure sets the message, adds one to the counter and, if vblnAddToErrorFile is True, writes
    ''' an EOY validation row for the current company.
    ''' </summary>
    Public Function Validate_RTI_Field_Employment_HoursWorked(ByVal vstrValue As String, _
                                                              ByRef rstrErrorMessage As String, _
                                                              Optional ByRef rintValidationCount As Integer = 0, _
                                                              Optional ByVal vblnAddToErrorFile As Boolean = True, _
                                                              Optional ByVal vobjEmployee As clsEmployee = Nothing _
                                                              ) As Boolean


        ' =============================================================================================
        ' Procedure:    Validate_RTI_Field_Employment_HoursWorked
        ' Description:  Validates hours worked (Employment)
        '               
        ' =============================================================================================

        Dim vblnReturn As Boolean = True
        Dim vblnHaveFirstAlphaNumeric As Boolean = False



        Try
            'If the hours worked field has no value an error should be inserted
            If vstrValue.Trim.Length = 0 Then
                vblnReturn = False
                rstrErrorMessage = "Employee Normal Hours Worked not set"
                rintValidationCount = rintValidationCount + 1

            ElseIf "ABCDE".Contains(vstrValue) = False Then
                vblnReturn = False
                rstrErrorMessage = "Employee Normal Hours Worked value is not valid"
                rintValidationCount = rintValidationCount + 1
            End If

            If Not vblnReturn Then
                If vblnAddToErrorFile Then
                    ' vobjEmployee defaults to Nothing, and in that case it is passed on as
                    ' Nothing.
                    modReports.InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If


            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        Finally
            Validate_RTI_Field_Employment_HoursWorked = vblnReturn

        End Try
    End Function

    ''' <summary>
    ''' Takes the text between the first "{" and the next "}" and converts it with CLng. For
    ''' "COMPANYNAME-Mo1to12 {12345}.xml", the text after "{" is "12345}.xml", "}" is at index 5,
    ''' and the result is 12345. The result is 0 if either brace is missing.
    ''' </summary>
    Public Function GetPKRTILogFromFilename(ByVal vstrFilename As String) As Long

        'The filename contains the PKRTILog after an "{" character. This is to make the RTI filename
        'unique for SDS, so it can be tracked.
        '
        'When using the filebrowser box, eg in clsRTI and forms, only file pathename is selectable, so we need 
        'to extract the file name with no path but with extension. Once we have this we can extract the PKRTILog
        'The filename is in the form CompanyName-RTIPeriodStart to period end..{PKRTILog}.extension eg:
        '
        '    COMPANYNAME-Mo1to12 {12345}.xml
        '
        Dim lngStart As Integer
        Dim lngEnd As Integer
        Dim vlngPKRTILog As Long = 0
        Dim vstrTemp As String = ""

        On Error GoTo ErrLabel

        vlngPKRTILog = 0

        lngStart = vstrFilename.IndexOf("{")

        If Not lngStart < 0 Then

            vstrTemp = vstrFilename.Substring(lngStart + 1)
            lngEnd = vstrTemp.IndexOf("}")

            If Not lngEnd < 0 Then

                vstrTemp = vstrTemp.Substring(0, lngEnd)

                ' Text that is not numeric, such as "{ab}", makes CLng fail. The error is
                ' re-raised to the caller and 0 is not returned.
                vlngPKRTILog = CLng(vstrTemp)

                GetPKRTILogFromFilename = vlngPKRTILog
            End If
        End If

        ' This explicit Return keeps a successful call from falling through into the error
        ' handler.
        Return vlngPKRTILog

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI.GetPKRTILogFromFilename"
            ' Unlike the Try-based helpers, this handler re-raises the error with the adjusted
            ' source, so callers must handle it.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    '11.0.6.0.15
    Public Function PaymentForPeriod(ByVal vlngPKCompany As Long, _
                                            ByVal vintMonth As Integer, _
                                            ByRef rcolEOYTotals As clsEOYTotals, _
                                            ByRef rdblEPSTotal As Double, _
                                            ByVal vblnHMRCQuarterlyPaid As Boolean) As Boolean

        ' =============================================================================================
        ' Procedure:    PaymentForPeriod
        ' Description:  Returns true if the specified toal contains a value greater than zero
        '
        ' Arguments:    vlngPKCompany - the company id
        '               vintMonth - the month
        '               rcolEOYTotals (ByRef) the EOY totals for the company
        '               rdblEPSTotal (ByRef) the total amount (re-checked in calling method)
        ' Returns:       True/False
        ' =============================================================================================

        Dim vblnReturn As Boolean = False
        Dim dblEPSTotal As Double = 0
        Dim dblEOYTotal As Double

        On Error GoTo ErrLabel

        ' Loads every EOY total row for the company. vintMonth is then used directly as a 1-based
        ' index into that collection.
        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, rcolEOYTotals, "") = True Then

            ' The guard rejects month 0 and months beyond the row count. In those cases, or when
            ' the lookup fails, rdblEPSTotal keeps the value the caller passed in, and that value
            ' alone decides the result.
            If rcolEOYTotals.Count >= vintMonth And vintMonth <> 0 Then

                ' Sums the eleven recovery and compensation fields for the month.
                dblEOYTotal = rcolEOYTotals(vintMonth).SSPRecovery + rcolEOYTotals(vintMonth).SMPRecovery + _
                rcolEOYTotals(vintMonth).OSPPRecovery + rcolEOYTotals(vintMonth).SAPRecovery + rcolEOYTotals(vintMonth).ASPPRecovery + rcolEOYTotals(vintMonth).ShPPRecovery + _
                rcolEOYTotals(vintMonth).SMPNIComp + rcolEOYTotals(vintMonth).OSPPCompensation + rcolEOYTotals(vintMonth).SAPNIComp + rcolEOYTotals(vintMonth).ASPPCompensation + rcolEOYTotals(vintMonth).ShPPCompensation


                ' Adds tax funding, the combined statutory-payment funding, CIS deductions, NIC
                ' holiday and incentive to that sum. For example, recoveries of 100 plus CIS
                ' deductions of 50 give 150.
                rdblEPSTotal = dblEOYTotal + rcolEOYTotals(vintMonth).TaxFunding + rcolEOYTotals(vintMonth).SAPSMPSPPSSPFunding + rcolEOYTotals(vintMonth).CISDeductions + _
                               rcolEOYTotals(vintMonth).NICHoliday + rcolEOYTotals(vintMonth).Incentive

            End If

        End If

        ' Only a strictly positive total returns True. A zero or net-negative total returns False.
        If rdblEPSTotal > 0 Then
            vblnReturn = True
        End If

        Return vblnReturn

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI.PaymentForPeriod"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Passes the company key to TorteTecSelectRTILastMonthEPSwasSubmitted and returns its period
    ''' number unchanged.
    ''' </summary>
    Public Function GetLastMonthEPSWasSubmitted(ByVal vlngPKCompany As Long) As Integer

        ' =============================================================================================
        ' Procedure:    GetLastMonthEPSWasSubmitted
        ' Arguments:    vlngPKCompany ByVal - the company PK
        ' Returns:      An integer - the last period that was submitted
        ' =============================================================================================

        Dim vintReturn As Integer = 0
        Dim vstrTemp As String = ""


        Try

            ' Any error here is shown, and 0 is returned.
            vintReturn = gobjVELRERIX.TorteTecSelectRTILastMonthEPSwasSubmitted(vlngPKCompany)

            GetLastMonthEPSWasSubmitted = vintReturn

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        End Try

    End Function


End Module
