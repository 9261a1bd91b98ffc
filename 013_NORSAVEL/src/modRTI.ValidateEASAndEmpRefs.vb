' Checks an employer's references and each relevant employee's record before an EAS-type RTI
' submission, counting problems and storing a report entry for each. Validate_RTI_EAS checks the
' company's office number, PAYE reference and Accounts Office reference, then passes each employee
' through Validate_RTI_EAS_Employee, which splits into personal-detail checks and employment
' checks. The ByRef rintValidationCount is threaded through every call so one running total covers
' the whole run, and gobjGlobalData supplies the tax year and current company. Checks keep going
' after a failure so all problems are reported in one pass. Each method reports its own exceptions
' and sets its return value in Finally.
Option Strict Off
Option Explicit On

Imports VELRERIX
Partial Module modRTI

#Region "PAYE - EAS Validation"

    ''' <summary>
    ''' Returns False if the employer references or any included employee fail; rintValidationCount
    ''' carries the running total back to the caller.
    ''' </summary>
    Public Function Validate_RTI_EAS(ByVal vlngPKCompany As Long, ByRef rintValidationCount As Integer) As Boolean

        ' Starts False but is overwritten by the employer-reference result, so a run whose
        ' employee lookup fails still returns that result.
        Dim lblnDataValid As Boolean
        Dim lobjEmployees As clsEmployees

        Try
            Dim lintRecordCount As Integer

            ' Runs first so company-level errors are recorded before any employee errors, and its
            ' result becomes the starting value that employee failures can only clear.
            lblnDataValid = Validate_RTI_EmpRefs(vlngPKCompany, rintValidationCount)

            'Get All Employees of a Company
            lobjEmployees = New clsEmployees
            ' Loads the company's employees; if the lookup fails, no progress form is shown and no
            ' employee is checked.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", CInt(vlngPKCompany), lobjEmployees, "") Then

                'Start progress bar
                Dim lfrmProgress As New frmProgress
                With lfrmProgress.prgProgress
                    .Minimum = 0
                    .Maximum = lobjEmployees.Count
                    .Value = 0
                    .Visible = True
                End With
                lfrmProgress.lblInfo.Text = "Validating EAS"
                lfrmProgress.Show()

                'Get date for leave date comparison
                Dim ldatLeaveDate As Date = New Date(CInt(gobjGlobalData.TaxYear.Substring(0, 4)) - 6, 4, 6)

                'Loop through Employees
                For Each lobjEmployee As clsEmployee In lobjEmployees.CollectionObj
                    ' Includes non-subcontractors who either have the 1/1/1800 leave date or left
                    ' on or after a cutoff of 6 April, six years before the selected tax year's
                    ' start year; if the first four characters of TaxYear are year Y, the cutoff
                    ' is 6 April of Y minus 6, and anyone who left earlier is skipped but still
                    ' counted on the progress bar.
                    If (lobjEmployee.LeaveDate >= ldatLeaveDate Or lobjEmployee.LeaveDate = #1/1/1800#) And lobjEmployee.Subcontractor = False Then
                        If Not Validate_RTI_EAS_Employee(lobjEmployee, rintValidationCount) Then lblnDataValid = False
                    End If

                    'Increment progress bar value
                    lintRecordCount += 1
                    ' Counts every employee, including skipped ones, so the bar ends at Maximum,
                    ' which was set to the collection's Count.
                    lfrmProgress.prgProgress.Value = lintRecordCount
                    ' Lets the form repaint and handle messages during the loop, which runs on the
                    ' UI thread.
                    System.Windows.Forms.Application.DoEvents()
                Next

                ' The form is disposed here only after the loop completes.
                lfrmProgress.Dispose()
                lfrmProgress = Nothing
            End If

        Catch objException As Exception
            ' When the error source is NORSAVEL, in any letter case, it is replaced with the
            ' module and method name so the displayed message shows where the failure happened;
            ' the function still returns through Finally.
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)

            End With
        Finally
            lobjEmployees = Nothing
            ' Whatever lblnDataValid held when an exception occurred is what gets returned.
            Validate_RTI_EAS = lblnDataValid
        End Try

    End Function

    ''' <summary>
    ''' Checks all three employer references, even after one fails, so each problem gets its own
    ''' report entry and count increment.
    ''' </summary>
    Public Function Validate_RTI_EmpRefs(ByVal vlngPKCompany As Long, ByRef rintValidationCount As Integer) As Boolean

        ' Starts True, so if the company record cannot be loaded no check runs and the method
        ' returns True.
        Dim lblnDataValid_EmpRefs As Boolean = True
        Dim lblnDataValid As Boolean

        Try

            Dim lobjRTI_Companys As clsCompanys
            Dim lobjRTI_TaxDistricts As clsTaxDistricts
            Dim lobjCompany As clsCompany
            Dim lobjTaxDistrict As clsTaxDistrict

            lobjRTI_Companys = New clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", CInt(vlngPKCompany), lobjRTI_Companys) Then
                ' Only the first record returned is used.
                lobjCompany = lobjRTI_Companys(1)

                lobjRTI_TaxDistricts = New clsTaxDistricts
                ' Looks up the tax district through the company's foreign key; the district's
                ' TaxDistrict value is what is checked as the office number.
                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", CInt(lobjCompany.FKTaxDistrict), lobjRTI_TaxDistricts) Then
                    lobjTaxDistrict = lobjRTI_TaxDistricts(1)

                    ' If the tax district is not found, the office number is checked as blank.
                    ' The employer references are then marked invalid, a report entry is
                    ' written and the count is raised.
                    lblnDataValid = Validate_RTI_Field_EmpRefs_OfficeNo(lobjTaxDistrict.TaxDistrict, "", rintValidationCount, True)
                Else
                    ' An empty string always fails the three-character rule, so a missing tax
                    ' district yields the office number error.
                    lblnDataValid = Validate_RTI_Field_EmpRefs_OfficeNo("", "", rintValidationCount, True)
                End If
                ' Each check is folded into lblnDataValid_EmpRefs this way, so one failure makes
                ' the overall result False without stopping the later checks.
                If Not lblnDataValid Then
                    lblnDataValid_EmpRefs = False
                End If

                ' The empty string passed for the message means the text is used only in the
                ' report entry, not returned to this method.
                lblnDataValid = Validate_RTI_Field_EmpRefs_PayeRef(lobjCompany.TaxRef, "", rintValidationCount, True)
                If Not lblnDataValid Then
                    lblnDataValid_EmpRefs = False
                End If

                ' Validity of the Accounts Office reference is judged by
                ' gobjVELRERIX.ValidateAccountOfficeRef once the value is non-blank.
                lblnDataValid = Validate_RTI_Field_EmpRefs_AORef(lobjCompany.AccountOfficeRef, "", rintValidationCount, True)
                If Not lblnDataValid Then
                    lblnDataValid_EmpRefs = False
                End If
            End If

        Catch objException As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)

            End With
        Finally
            ' Returns the combined result, not just the result of the last check.
            Validate_RTI_EmpRefs = lblnDataValid_EmpRefs
        End Try

    End Function

    ''' <summary>
    ''' Performs no checks: it returns True and leaves rintValidationCount unchanged.
    ''' </summary>
    Public Function Validate_RTI_FinalSubmission(ByVal vlngPKCompany As Long, ByRef rintValidationCount As Integer) As Boolean

        Dim lblnDataValid As Boolean = True

        Try
            lblnDataValid = True


        Catch objException As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_FinalSubmission = lblnDataValid
        End Try

    End Function

    ''' <summary>
    ''' Both parts are always run, so errors from personal details and from employment are all
    ''' recorded for the same employee.
    ''' </summary>
    Public Function Validate_RTI_EAS_Employee(ByVal vobjEmployee As clsEmployee, ByRef rintValidationCount As Integer) As Boolean

        Dim lblnDataValid_Employee As Boolean = True
        Dim lblnDataValid_EmployeeDetails As Boolean = True
        Dim lblnDataValid_Employment As Boolean = True

        Try
            'Employee Details (Name, Address, etc)
            lblnDataValid_EmployeeDetails = Validate_RTI_EmployeeDetails(vobjEmployee, rintValidationCount)

            'Employment (Start date, End date, etc)
            lblnDataValid_Employment = Validate_RTI_EAS_Employment(vobjEmployee, rintValidationCount)

            ' The employee fails if either part fails.
            If Not lblnDataValid_EmployeeDetails Or Not lblnDataValid_Employment Then
                lblnDataValid_Employee = False
            End If

        Catch objException As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_EAS_Employee = lblnDataValid_Employee
        End Try

    End Function

    ''' <summary>
    ''' Runs each personal-detail field check in turn, every one adding to the shared count and none
    ''' stopping the others; a stricter address rule is then applied to employees who joined in the
    ''' selected tax year.
    ''' </summary>
    Public Function Validate_RTI_EmployeeDetails(ByVal vobjEmployee As clsEmployee, ByRef rintValidationCount As Integer) As Boolean

        Dim lblnDataValid_EmployeeDetails As Boolean = True
        Dim lblnDataValid As Boolean = True
        Dim lstrTitle As String
        Dim lblnSubmissionYear As Boolean
        Dim lsrtErrorMessage As String = ""
        Dim lobjTitle As New clsLUTitles
        Dim lintAddlineCount As Integer

        Try
            'Get submission year
            If vobjEmployee.JoinDate <> #1/1/1800# Then
                ' The 1/1/1800 join date is excluded first, so such employees never get the
                ' two-address-line rule below.
                If IsDateWithinTaxYear(gobjGlobalData.TaxYear.Substring(0, 4), vobjEmployee.JoinDate) Then lblnSubmissionYear = True
            End If

            'NINO
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_NINO(vobjEmployee.NINumber, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'NICode
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_NICode(vobjEmployee.FKLUNICode, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Title
            lobjTitle = New clsLUTitles
            ' The title is found from the employee's title foreign key; if the lookup fails, the
            ' title is not checked at all.
            If gobjVELRERIX.TorteTecSelectEntity("LUTitle", CInt(vobjEmployee.FKLUTitle), lobjTitle) Then
                lstrTitle = lobjTitle(1).Title
                'Validate Title
                If lstrTitle <> "(None)" Then
                    ' A title of "(None)" is skipped, so having no title never counts as an error.
                    lblnDataValid = Validate_RTI_Field_EmployeeDetails_Title(lstrTitle, "", rintValidationCount, True, vobjEmployee)
                    If Not lblnDataValid Then
                        lblnDataValid_EmployeeDetails = False
                    End If
                End If
            End If

            'Surname
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_Surname(vobjEmployee.Surname, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Forename
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_Forename(vobjEmployee.Forenames, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Address 1
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_Address(vobjEmployee.Address1, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Address 2
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_Address(vobjEmployee.Address2, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Address 3
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_Address(vobjEmployee.Address3, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Address 4
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_Address(vobjEmployee.Address4, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Validate post code or foreign country
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_PostCodeOrForeignCountry("", "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Postcode
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_PostCode(vobjEmployee.Postcode, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Foreign Country
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_ForeignCountry(vobjEmployee.ForeignCountry, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Birth date
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_BirthDate(vobjEmployee.DOB, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Gender
            lblnDataValid = Validate_RTI_Field_EmployeeDetails_Gender(vobjEmployee.Gender, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_EmployeeDetails = False
            End If

            'Passport number (FPS validated)
            If gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS Then
                ' The passport number is checked only when the global FBI type is the FPS one, so
                ' a run with any other type skips it.
                lblnDataValid = Validate_RTI_Field_EmployeeDetails_PassportNumber(vobjEmployee.PassportNo, "", rintValidationCount, True, vobjEmployee)
                If Not lblnDataValid Then
                    lblnDataValid_EmployeeDetails = False
                End If
            End If

            ' New starters must have at least two non-blank address lines; the field checks above
            ' judge each line on its own, while this rule counts them.
            If lblnSubmissionYear Then
                'Are there at least 2 address lines?
                If vobjEmployee.Address1.Trim.Length > 0 Then
                    lintAddlineCount += 1
                End If
                ' Trim makes a line of only spaces count as blank; for example Address1 and
                ' Address3 filled with Address2 and Address4 blank gives a count of 2 and passes,
                ' while Address1 alone gives 1 and fails.
                If vobjEmployee.Address2.Trim.Length > 0 Then
                    lintAddlineCount += 1
                End If
                If vobjEmployee.Address3.Trim.Length > 0 Then
                    lintAddlineCount += 1
                End If
                If vobjEmployee.Address4.Trim.Length > 0 Then
                    lintAddlineCount += 1
                End If

                ' This failure is counted and recorded here directly, against the real employee,
                ' rather than through a field validator.
                If lintAddlineCount < 2 Then
                    lblnDataValid_EmployeeDetails = False
                    lsrtErrorMessage = "There must be 2 address lines entered for a new employee."
                    rintValidationCount += 1
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, lsrtErrorMessage)
                End If

            End If

        Catch objException As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)

            End With
        Finally
            lobjTitle = Nothing
            ' Returns False if any field check or the address-line rule failed.
            Validate_RTI_EmployeeDetails = lblnDataValid_EmployeeDetails
        End Try

    End Function

    ''' <summary>
    ''' Checks employment data for the EAS: start date for employees who joined this tax year, then
    ''' pay ID, irregular payment flag, leaving date and current tax code, combining them so one
    ''' failure gives False.
    ''' </summary>
    Public Function Validate_RTI_EAS_Employment(ByVal vobjEmployee As clsEmployee, ByRef rintValidationCount As Integer) As Boolean

        Dim lblnDataValid_Employment As Boolean = True
        Dim lblnDataValid As Boolean = True

        Dim lstrTaxYear_Start As String = ""
        Dim lstrTaxYear_End As String = ""

        Dim lblnSubmissionYear As Boolean

        Try
            ' TaxYear must hold the start year in its first four characters and the end year at
            ' characters 5 to 8; the join date is then compared with 6 April of the start year
            ' through 5 April of the end year, the built strings being converted to dates under
            ' Option Strict Off.
            lstrTaxYear_Start = gobjGlobalData.TaxYear.Substring(0, 4)
            lstrTaxYear_End = gobjGlobalData.TaxYear.Substring(5, 4)

            'Get submission year
            If vobjEmployee.JoinDate >= "06/04/" & lstrTaxYear_Start And vobjEmployee.JoinDate <= "05/04/" & lstrTaxYear_End Then
                ' If TaxYear is too short, Substring throws before this point, the error is shown,
                ' and the method returns its initial True.
                lblnSubmissionYear = True
            End If

            'Start Date
            If lblnSubmissionYear Then
                ' The EAS submission type is passed and vblnFirstFPS is False, since this path is
                ' not an FPS.
                lblnDataValid = Validate_RTI_Employment_Starter(vobjEmployee, rintValidationCount, qgRTISubmissionTypeEnum.qgRTI_EAS, False)
                If Not lblnDataValid Then
                    lblnDataValid_Employment = False
                End If
            End If

            'PAYID (IRPR Number)
            lblnDataValid = Validate_RTI_Field_Employment_PayID(vobjEmployee.IRPRNumber, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_Employment = False
            End If

            'Irregular Payment
            lblnDataValid = Validate_RTI_Field_Employment_IrregularPayment(vobjEmployee.IrregularPayment, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_Employment = False
            End If

            'Leaving Date
            lblnDataValid = Validate_RTI_Field_Employment_LeavingDate(vobjEmployee.LeaveDate, "", rintValidationCount, True, vobjEmployee)
            If Not lblnDataValid Then
                lblnDataValid_Employment = False
            End If

            'Validate EAS only fields
            'Payment (Tax Code)
            lblnDataValid = Validate_RTI_EAS_Employment_Payment(vobjEmployee, rintValidationCount)
            If Not lblnDataValid Then
                lblnDataValid_Employment = False
            End If

        Catch objException As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_EAS_Employment = lblnDataValid_Employment
        End Try

    End Function

    ''' <summary>
    ''' The result is the start-date validator's return value, with vblnFirstFPS passed through to
    ''' that validator.
    ''' </summary>
    Public Function Validate_RTI_Employment_Starter(ByVal vobjEmployee As clsEmployee, ByRef rintValidationCount As Integer, ByVal vlngRTISubmissionType As qgRTISubmissionTypeEnum, ByVal vblnFirstFPS As Boolean) As Boolean

        Dim lblnDataValid_Employment As Boolean = True
        Dim lblnDataValid As Boolean = True

        Try
            'Start Date - 'Started in tax year' must be the same as the year selected
            lblnDataValid_Employment = Validate_RTI_Field_Employment_Starter_StartDate(vobjEmployee.JoinDate, "", rintValidationCount, True, vobjEmployee, vblnFirstFPS)
            If Not lblnDataValid Then
                lblnDataValid_Employment = False
            End If

            If vlngRTISubmissionType = qgRTISubmissionTypeEnum.qgRTI_FPS Then
                'Start Declaration (Not collected or declared)

            End If

        Catch objException As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_Employment_Starter = lblnDataValid_Employment
        End Try

    End Function

    ''' <summary>
    ''' The only payment field checked for the EAS is the current tax code; its validator's result
    ''' is returned as is.
    ''' </summary>
    Public Function Validate_RTI_EAS_Employment_Payment(ByVal vobjEmployee As clsEmployee, ByRef rintValidationCount As Integer) As Boolean

        Dim lblnDataValid_Payment As Boolean = True

        Try
            ' Reports and counts through the shared rintValidationCount like the other field
            ' checks.
            lblnDataValid_Payment = Validate_RTI_Field_Employment_Payment_TaxCode(vobjEmployee.CurTaxCode, "", rintValidationCount, True, vobjEmployee)

        Catch objException As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)

            End With
        Finally
            Validate_RTI_EAS_Employment_Payment = lblnDataValid_Payment
        End Try

    End Function

#End Region


#Region "XML Validation (RTI)"

    'EmpRefs
    Public Function Validate_RTI_Field_EmpRefs_OfficeNo(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True) As Boolean
        'Returns TRUE if value is valid, else FALSE AND ErrorMessage is updated
        Dim lobjEmployee As clsEmployee
        ' The value is trimmed for the length test, but IsNumeric is applied to the untrimmed
        ' value.
        Dim lblnNumeric As Boolean = False
        Dim lblnDataValid As Boolean = True

        Try

            'Length must be 3 
            If vstrValue.Trim.Length = 3 Then
                ' Reached only when the trimmed value is exactly three characters long.
                lblnNumeric = IsNumeric(vstrValue)

                'Must be numeric
                If Not lblnNumeric Then
                    lblnDataValid = False
                    rstrErrorMessage = "HMRC Office Number must be 3 digits in length."
                    rintValidationCount += 1
                End If

            Else
                ' Covers empty, shorter and longer values, including the empty string passed when
                ' no tax district was found; both failures use the same message and each adds one
                ' to the count.
                lblnDataValid = False
                rstrErrorMessage = "HMRC Office Number must be 3 digits in length."
                rintValidationCount += 1
            End If

            ' rstrErrorMessage is ByRef, so a caller that passes a variable gets the message back
            ' even when no report entry is written.
            If Not lblnDataValid Then
                'Error found so add an entry to the error file
                If vblnAddToErrorFile Then
                    ' Company-level errors have no employee, so a placeholder record with surname
                    ' "Company Error" and blank staff number and forenames is passed to
                    ' InsertEOYValidation, filed under the current company's key.
                    lobjEmployee = New clsEmployee
                    With lobjEmployee
                        .StaffNo = ""
                        .Surname = "Company Error"
                        .Forenames = ""
                    End With
                    InsertEOYValidation(lobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If


        Catch objException As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            ' If vstrValue is Nothing, Trim throws, the error is shown, and the initial True is
            ' returned.
            Validate_RTI_Field_EmpRefs_OfficeNo = lblnDataValid
        End Try

    End Function

    ''' <summary>
    ''' At most one error is counted per call because the three checks are exclusive branches,
    ''' tested in order: blank, then length, then characters.
    ''' </summary>
    Public Function Validate_RTI_Field_EmpRefs_PayeRef(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True) As Boolean
        'Returns TRUE if value is valid, else FALSE AND ErrorMessage is updated
        Dim lobjEmployee As clsEmployee
        Dim lblnDataValid As Boolean = True

        Try

            ' Blank or whitespace-only values give the "does not exist" message rather than the
            ' length message.
            If vstrValue.Trim.Length = 0 Then
                lblnDataValid = False
                rstrErrorMessage = "Employer PAYE Ref does not exist."
                rintValidationCount += 1
            ElseIf vstrValue.Trim.Length < 1 Or vstrValue.Trim.Length > 10 Then
                lblnDataValid = False
                rstrErrorMessage = "Employer PAYE Ref must be between 1 and 10 characters."
                rintValidationCount += 1
            Else
                'Alphanumeric: Can’t use special character or extended letter (‘£,/.&+;*^%), but can use symbols (:-_@)
                If Not CharacterSetG(vstrValue) Then
                    ' CharacterSetG is given the untrimmed value, so any spaces around it are also
                    ' tested against the allowed set.
                    lblnDataValid = False
                    rstrErrorMessage = "Employer PAYE Ref contains invalid characters."
                    rintValidationCount += 1
                End If
            End If

            ' Failures are reported under the same "Company Error" placeholder used for the office
            ' number.
            If Not lblnDataValid Then
                'Error found so add an entry to the error file
                If vblnAddToErrorFile Then
                    lobjEmployee = New clsEmployee
                    With lobjEmployee
                        .StaffNo = ""
                        .Surname = "Company Error"
                        .Forenames = ""
                    End With
                    InsertEOYValidation(lobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch objException As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            Validate_RTI_Field_EmpRefs_PayeRef = lblnDataValid
        End Try

    End Function

    ''' <summary>
    ''' Checks that the Accounts Office reference is present and then passes it to
    ''' gobjVELRERIX.ValidateAccountOfficeRef; each call counts at most one error.
    ''' </summary>
    Public Function Validate_RTI_Field_EmpRefs_AORef(ByVal vstrValue As String, ByRef rstrErrorMessage As String, Optional ByRef rintValidationCount As Integer = 0, Optional ByVal vblnAddToErrorFile As Boolean = True) As Boolean
        'Returns TRUE if value is valid, else FALSE AND ErrorMessage is updated
        Dim lobjEmployee As clsEmployee
        Dim lblnNumeric As Boolean = False
        Dim lblnDataValid As Boolean = True

        Try

            'Must exist
            If vstrValue.Trim.Length = 0 Then
                ' A value of only spaces counts as missing.
                lblnDataValid = False
                rstrErrorMessage = "Accounts Office Reference must exist."
                rintValidationCount += 1
            Else
                'Must be Valid!
                If Not gobjVELRERIX.ValidateAccountOfficeRef(vstrValue) Then
                    ' The untrimmed value is what gets passed to the external check.
                    lblnDataValid = False
                    rstrErrorMessage = "Accounts Office Reference is invalid."
                    rintValidationCount += 1
                End If
            End If

            If Not lblnDataValid Then
                'Error found so add an entry to the error file
                If vblnAddToErrorFile Then
                    lobjEmployee = New clsEmployee
                    With lobjEmployee
                        .StaffNo = ""
                        .Surname = "Company Error"
                        .Forenames = ""
                    End With
                    InsertEOYValidation(lobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch objException As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            Validate_RTI_Field_EmpRefs_AORef = lblnDataValid
        End Try

    End Function

#End Region


End Module
