' Validation rules for company-level entities: additions and deductions, the company itself,
' divisions, departments, locations, bank lookups, P38A records and general ledger codes. Each
' public function inspects one entity and appends a filled-in clsTALMEVIKError to the caller's
' rcolErrors for each rule broken. Almost all of these errors are critical; the company address
' check adds a warning instead. Each function returns False when the collection holds any entry
' once its checks finish. Name uniqueness is delegated to TorteTecIsUniqueEntityDescription with
' an entity-type string, and the company check first loads its tax district through
' TorteTecSelectEntity. A runtime error is re-raised with the same number, after its source is
' relabelled with the method name when it came from this application.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports System

Partial Public Class clsQTACBL


    ''' <summary>
    ''' Checks an addition or deduction: description presence and uniqueness within its own kind,
    ''' gross-up needing both Tax and NIC, a rate factor for rated additions, a payslip priority,
    ''' and the reserved holiday description. The Addition flag picks the entity name and the
    ''' property names used in the errors. rcolErrors must already exist, since no collection is
    ''' created here, and the result reflects every entry it holds, including any added before the
    ''' call.
    ''' </summary>
    Public Function TorteTecValidateAdditionDeduction(ByVal vobjAdditionDeduction As clsAdditionDeduction, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean

        '---------------------------------------------------------------------------------
        ' Procedure : TorteTecValidateAdditionDeduction
        ' Parameters: vobjAdditionDeduction    The object to be validated;
        '             rcolErrors          A collection to be added to with any
        '                                 error description returned from this
        '                                 function;
        '---------------------------------------------------------------------------------

        Dim objError As clsTALMEVIKError
        ' From here on, any runtime error, including one raised by the uniqueness lookup or by the
        ' error collection, jumps to the handler at the end, which re-raises it to the caller
        ' instead of returning False.
        On Error GoTo TorteTecValidateAdditionDeduction_Error

        Dim strErrorDescription As String

        With vobjAdditionDeduction

            ' Only an exactly empty description counts as missing; a description made of spaces
            ' goes on to the uniqueness check. The three branches are exclusive, so at most one
            ' description error is added.
            If .Description = "" Then

                ' The collection's Add returns the new error entry, which the With block then
                ' fills in with a property name, text and importance; the same pattern is used for
                ' every error in this file.
                objError = rcolErrors.Add("")
                With objError
                    If vobjAdditionDeduction.Addition Then
                        strErrorDescription = "Addition Description must be entered"
                        .ErrorPropertyName = "AdditionDescription"
                    Else
                        strErrorDescription = "Deduction Description must be entered"
                        .ErrorPropertyName = "DeductionDescription"
                    End If
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            ' The entity name passed to TorteTecIsUniqueEntityDescription follows the Addition
            ' flag, so additions are checked under "Addition" and deductions under "Deduction".
            ElseIf .Addition Then

                If Not TorteTecIsUniqueEntityDescription("Addition", vobjAdditionDeduction) Then

                    strErrorDescription = "Addition Description must be unique"

                    objError = rcolErrors.Add("")
                    With objError
                        .ErrorPropertyName = "AdditionDescription"
                        .ErrorDescription = strErrorDescription
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    End With
                End If
            Else

                If Not TorteTecIsUniqueEntityDescription("Deduction", vobjAdditionDeduction) Then

                    strErrorDescription = "Deduction Description must be unique"

                    objError = rcolErrors.Add("")
                    With objError
                        .ErrorPropertyName = "DeductionDescription"
                        .ErrorDescription = strErrorDescription
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    End With
                End If
            End If

            'Addition and deduction validation checks
            If (.GrossUp = True) AndAlso ((.Tax = False) Or (.NIC = False)) Then
                ' Reached when GrossUp is set and Tax or NIC is clear. Only one error is added
                ' even when both are clear, and in that case it names Tax. For example, GrossUp
                ' on, Tax on and NIC off gives a single error on NIC.
                objError = rcolErrors.Add("")
                With objError
                    If vobjAdditionDeduction.Tax = False Then
                        .ErrorPropertyName = "Tax"
                    Else
                        .ErrorPropertyName = "NIC"
                    End If

                    strErrorDescription = "If Gross up has been selected then both Tax and NI must also be selected"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

            ' Applies to additions only. A non-zero OptionalRate with a zero Multiplier is
            ' rejected, so OptionalRate 5 with Multiplier 0 fails, while OptionalRate 0 passes
            ' whatever the Multiplier is. All three operands are evaluated because And does not
            ' short-circuit.
            If (.OptionalRate <> 0) And (.Multiplier = 0) And .Addition Then
                objError = rcolErrors.Add("")
                With objError
                    strErrorDescription = "A Rate Factor must be entered when a Rate has been specified"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    .ErrorPropertyName = "AdditionDescription"
                End With
            End If

            ' -1 is the value that marks the priority as not entered; 0 and every other value
            ' pass.
            If .PayslipPriority = -1 Then

                objError = rcolErrors.Add("")
                With objError

                    .ErrorPropertyName = "PayslipPriority"
                    strErrorDescription = "Payslip Priority must be entered"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

            ' Both sides are upper-cased, so any casing of the holiday description is caught for
            ' an addition whose Holiday flag is off. Deductions, and additions flagged as Holiday,
            ' may use it. This check runs regardless of the earlier description checks, so one
            ' addition can collect both a uniqueness error and this one.
            If (UCase(.Description) = UCase(mstr_BUREAU_DESC_HOLIDAY_PAY)) And .Holiday = False And .Addition Then
                objError = rcolErrors.Add("")
                With objError
                    .ErrorPropertyName = "Addition Description"
                    strErrorDescription = "Holiday is a reserved word for additions"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            End If


        End With


        ' The outcome is decided by the count alone, so any entry in rcolErrors, whatever its
        ' importance or where it came from, makes the function return False.
        If rcolErrors.Count() > 0 Then
            TorteTecValidateAdditionDeduction = False

        Else
            TorteTecValidateAdditionDeduction = True

        End If

        ' Exit Function keeps the normal path from falling through into the error handler below.
        Exit Function

TorteTecValidateAdditionDeduction_Error:
        With VB.Information.Err
            ' Errors raised inside this application carry its title as Source; those are
            ' relabelled with the class and method name so the caller can see where they arose.
            ' Errors from other components keep their own Source. The comparison ignores case.
            If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecValidateAdditionDeduction"
            End If
            ' Re-raising with the original number and description passes the failure on to the
            ' caller. Entries already added to rcolErrors before the failure stay in the
            ' collection.
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Checks a company record: name, tax reference when a tax district is set, staff number
    ''' length, cash rounding, the ECON number and suffix pair, the account office reference and the
    ''' address lines. Unlike the other validators here, it creates rcolErrors when the caller
    ''' passes Nothing. Because the parameter is ByRef, the caller then receives that new
    ''' collection.
    ''' </summary>
    Public Function TorteTecValidateCompany(ByVal vobjCompany As clsCompany, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean

        '---------------------------------------------------------------------------------
        ' Purpose   : Validates the incoming company object for
        '                       1) refrences - name/tax refrence
        '                       2) staff no length
        '                       3) rounding
        '                       4) ECON
        '                       5) ECON suffix
        '             against a company object.
        ' Parameters: vobjCompany The incoming company object to be validated.
        ' Returns   : True if valid.
        ' Errors    : All errors generated will be returned through the
        '             rcolErrors.   It is expected that this will contain
        '             a NEW (empty) instance of clsTALMEVIKErrors.
        '---------------------------------------------------------------------------------
        Dim objError As clsTALMEVIKError
        ' Holds the tax district text looked up from FKTaxDistrict. It stays empty when the lookup
        ' returns False, and an empty district switches off the tax reference check below.
        Dim strTaxDistrict As String

        Dim strErrorDescription As String
        Dim objTaxDistricts As clsTaxDistricts

        ' BUG1330 - use local string to store tax district
        '           as release inconsistencies
        '           mean that populating the tax district
        '           isn't always populated...
        strTaxDistrict = ""

        On Error GoTo TorteTecValidateCompany_Error

        ' Every later Add relies on this collection existing.
        If rcolErrors Is Nothing Then
            rcolErrors = New clsTALMEVIKErrors
        End If

        With vobjCompany

            ' A fresh collection is filled by TorteTecSelectEntity for the tax district key. When
            ' that call returns True only the first item is read, so the code relies on the
            ' collection then holding at least one item.
            objTaxDistricts = New clsTaxDistricts
            If TorteTecSelectEntity("TaxDistrict", .FKTaxDistrict, objTaxDistricts) Then
                With objTaxDistricts.Item(1)
                    strTaxDistrict = .TaxDistrict
                End With

            End If

            ' The name is trimmed first, so a name made of spaces counts as missing.
            If Trim(.CompanyName) = vbNullString Then

                strErrorDescription = "Company Name must be provided"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "CompanyName"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

            ' Bug 1018 - Tax District Reference must be completed
            If Trim(.TaxRef) = vbNullString And Trim(strTaxDistrict) <> VB.vbNullString Then

                ' Reached only when the tax reference is blank and a tax district was found; a
                ' company without a district may leave the reference empty. The error is reported
                ' against TaxDistrictRef, not TaxRef.
                strErrorDescription = "Tax Reference must be provided"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "TaxDistrictRef"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If


            ' -1 marks the staff number length as not entered.
            If (.StaffNoLength = -1) Then  ' length of zero allowed

                strErrorDescription = "Number of characters in staff number must be provided"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "StaffNoLength"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

            ' Rounding is converted to text and trimmed, so this only fires when that text is
            ' blank; any value that converts to non-blank text passes.
            If VB.Trim(CStr(.Rounding)) = vbNullString Then

                strErrorDescription = "Cash Net Pay Rounding must be provided"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "Rounding"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical

                End With

            End If

            ' True when exactly one of ECON and ECONSuffix is blank after trimming. The inner test
            ' then names the missing side: a suffix with no number reports ECON, and a number with
            ' no suffix reports ECONSuffix. When both are blank neither branch runs and no ECON
            ' check is made.
            If (VB.Trim(.ECON) = vbNullString And Trim(.ECONSuffix) <> vbNullString) _
                Or (VB.Trim(.ECON) <> vbNullString And Trim(.ECONSuffix) = vbNullString) Then
                objError = rcolErrors.Add("")
                With objError
                    If Trim(vobjCompany.ECON) = vbNullString Then
                        .ErrorPropertyName = "ECON"
                        strErrorDescription = "An ECON suffix has been defined without an ECON Number"
                    Else
                        .ErrorPropertyName = "ECONSuffix"
                        strErrorDescription = "An ECON number has been defined without an ECON suffix"
                    End If
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            ElseIf VB.Trim(.ECON) <> vbNullString Then
                ' Only reached when both parts are present. The suffix is trimmed before the call
                ' but the number is passed as entered. The result of ValidateECONSCON alone
                ' decides the error, which is reported as ECONNumber.
                If Not (ValidateECONSCON(.ECON, VB.Trim(.ECONSuffix), True)) Then
                    objError = rcolErrors.Add("")
                    With objError
                        .ErrorPropertyName = "ECONNumber"
                        strErrorDescription = "The ECON number or ECON suffix is invalid"
                        .ErrorDescription = strErrorDescription
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    End With
                End If
            End If

            ' Len does not trim, so a reference made of spaces is still passed to
            ' ValidateAccountOfficeRef; an empty reference skips the check.
            If Len(.AccountOfficeRef) > 0 Then
                If Not ValidateAccountOfficeRef(vobjCompany.AccountOfficeRef) Then

                    objError = rcolErrors.Add("")
                    With objError
                        .ErrorPropertyName = "AccountOfficeRef"
                        strErrorDescription = "The Account Office Reference is invalid"
                        .ErrorDescription = strErrorDescription
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    End With

                End If
            End If

            ' If there is an address then check that there is also a line 1

            If (Trim(.Address1) + Trim(.Address2) + Trim(.Address3) + Trim(.Address4)) <> vbNullString Then

                If Trim(.Address1) = vbNullString Then

                    strErrorDescription = "Company address Line 1 must be entered if there is an address"

                    objError = rcolErrors.Add("")

                    With objError
                        .ErrorPropertyName = "Address1"
                        .ErrorDescription = strErrorDescription
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    End With
                End If
            End If


            ' If the address is missing - produce a warning

            If (IO.Directory.Exists("C:\QTAC Developer")) Then
                ' This warning is added only on a machine where the directory tested above exists,
                ' and only when all four address lines are blank. It uses warning importance, but
                ' the Count test below counts it like any other entry, so a company whose only
                ' entry is this warning returns False.
                If (Trim(.Address1) + Trim(.Address2) + Trim(.Address3) + Trim(.Address4)) = vbNullString Then

                    strErrorDescription = "Company address must be entered before printing any company reports"

                    objError = rcolErrors.Add("")

                    With objError
                        .ErrorPropertyName = "Address1"
                        .ErrorDescription = strErrorDescription
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceWarning
                    End With
                End If
            End If


        End With

        ' As in the other validators, any entry, a warning included, gives False.
        If (rcolErrors.Count > 0) Then
            TorteTecValidateCompany = False
        Else
            TorteTecValidateCompany = True
        End If

        Exit Function

TorteTecValidateCompany_Error:

        With VB.Information.Err
            If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
                ' Source is relabelled and the error re-raised as in the addition and deduction
                ' validator.
                .Source = "clsQTACBL.TorteTecValidateCompany"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Checks a division name in three exclusive steps: blank, equal to mstr_NONE_EXPLICIT, then
    ''' uniqueness under the entity name "Division". Because the steps are exclusive, at most one
    ''' error is added. rcolErrors must already exist, because it is not created here.
    ''' </summary>
    Public Function TorteTecValidateDivision(ByVal vobjDivision As clsDivision, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean

        '---------------------------------------------------------------------------------
        ' Purpose   : Validates the incoming Division object for
        '                       1) compulsory elements
        '                       2) uniqueness
        '                       3) maintenance of associated objects (in limited cases)
        '                       4) check association is valid (cases where not set automatically)
        ' Parameters: vobjDivision The incoming Division object to be validated.
        '             rcolErrors   collection where errors details are returned
        ' Returns   : Boolean - True if valid.
        ' Errors    : All errors generated will be returned through the
        '             rcolErrors.   It is expected that this will contain
        '             a NEW (empty) instance of clsTALMEVIKErrors.
        '---------------------------------------------------------------------------------

        Dim objError As clsTALMEVIKError

        Dim strErrorDescription As String


        On Error GoTo TorteTecValidateDivision_Error

        With vobjDivision

            ' Trimming makes a name of spaces count as blank. The trimmed name is also what is
            ' compared with mstr_NONE_EXPLICIT in the next branch.
            If Trim(.DivisionName) = vbNullString Then

                objError = rcolErrors.Add("")

                strErrorDescription = "A Division name must be entered"

                With objError
                    .ErrorPropertyName = "DivisionName"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            ElseIf Trim(.DivisionName) = mstr_NONE_EXPLICIT Then

                strErrorDescription = "Division name (None) is already in use"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "DivisionName"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            Else

                ' The uniqueness lookup is only made for a non-blank name that is not the reserved
                ' value, so input already rejected does not reach it.
                If Not TorteTecIsUniqueEntityDescription("Division", vobjDivision) Then

                    strErrorDescription = "Division name must be unique"

                    objError = rcolErrors.Add("")

                    With objError
                        .ErrorPropertyName = "DivisionName"
                        .ErrorDescription = strErrorDescription
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    End With
                End If

            End If

        End With

        ' Any entry in rcolErrors, including one present before the call, gives False.
        If (rcolErrors.Count > 0) Then
            TorteTecValidateDivision = False
        Else
            TorteTecValidateDivision = True
        End If

        Exit Function

TorteTecValidateDivision_Error:

        With VB.Information.Err
            If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecValidateDivision"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Checks a bank lookup entry for uniqueness only. There is no presence check, so every entry,
    ''' blank or not, goes straight to TorteTecIsUniqueEntityDescription under the entity name
    ''' "LUBank". rcolErrors must already exist.
    ''' </summary>
    Public Function TorteTecValidateLUBank(ByVal vobjLUBank As clsLUBank, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean

        '---------------------------------------------------------------------------------
        ' Purpose   : Validates the incoming LUBank object for
        '                       1) compulsory elements
        '                       2) uniqueness
        ' Parameters: vobjLUBank  The incoming LUBank object to be validated.
        '             rcolErrors  collection where errors details are returned
        ' Returns   : Boolean - True if valid.
        ' Errors    : All errors generated will be returned through the
        '             rcolErrors.   It is expected that this will contain
        '             a NEW (empty) instance of clsTALMEVIKErrors.
        '---------------------------------------------------------------------------------
        Dim objError As clsTALMEVIKError
        Dim strErrorDescription As String

        On Error GoTo TorteTecValidateLUBank_Error

        With vobjLUBank

            ' BankName is not in the checklist validation, just the sort code
            If Not TorteTecIsUniqueEntityDescription("LUBank", vobjLUBank) Then
                strErrorDescription = "Bank Sort Code already exists."
                objError = rcolErrors.Add("")
                With objError
                    .ErrorPropertyName = ".BankSortCode"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            End If
        End With

        ' The result follows the collection's count, not just the error added above.
        If (rcolErrors.Count > 0) Then
            TorteTecValidateLUBank = False
        Else
            TorteTecValidateLUBank = True
        End If
        Exit Function

TorteTecValidateLUBank_Error:
        With VB.Information.Err
            If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecValidateLUBank"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function
    Public Function TorteTecValidateP38A(ByVal vobjP38A As clsP38A, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean

        '---------------------------------------------------------------------------------
        ' Procedure : TorteTecValidateP38A
        ' Purpose   : Only the employee name, address, worktype and total pay are mandatory.
        '             All other fields are optional.
        '---------------------------------------------------------------------------------
        Dim objError As clsTALMEVIKError
        Dim strErrorDescription As String

        On Error GoTo TorteTecValidateP38A_Error

        With vobjP38A

            ' Each text field is trimmed, so a value made of spaces counts as missing.
            If Trim(.Surname) = vbNullString Then

                strErrorDescription = "A Surname must be entered"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "Surname"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            End If


            If Trim(.Forenames) = vbNullString Then

                strErrorDescription = "A Forename must be entered"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "Forename"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            End If

            ' remember that min address is one line, so Address1 is mandatory
            If Trim(.Address1) = vbNullString Then

                strErrorDescription = "A value in Address line 1 must be entered"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "EmployeeAddress"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            End If

            If Trim(.WorkType) = vbNullString Then

                strErrorDescription = "A Worktype must be entered"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "Worktype"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            End If

            ' Zero is treated as not entered, so a record with no pay fails. A negative TotalPay
            ' is not zero and passes this test.
            If .TotalPay = 0 Then

                strErrorDescription = "A value for Total Pay must be entered"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "TotalPay"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            End If

        End With

        ' Every failed test above has added an entry, so False here can stand for one to five
        ' errors from this call, plus any entries already present.
        If (rcolErrors.Count > 0) Then
            TorteTecValidateP38A = False
        Else
            TorteTecValidateP38A = True
        End If


        Exit Function

TorteTecValidateP38A_Error:

        With VB.Information.Err
            If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecValidateP38A"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Follows the same three-step pattern as the division validator, with the entity name
    ''' "Department": blank, reserved value, then uniqueness. This gives at most one error, and
    ''' rcolErrors must already exist.
    ''' </summary>
    Public Function TorteTecValidateDepartment(ByVal vobjDepartment As clsDepartment, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean

        '---------------------------------------------------------------------------------
        ' Purpose   : Validates the incoming Department object for
        '                       1) compulsory elements
        '                       2) uniqueness
        ' Parameters: vobjDepartment The incoming Department object to be validated.
        '             rcolErrors     collection where errors details are returned
        ' Returns   : Boolean - True if valid.
        ' Errors    : All errors generated will be returned through the
        '             rcolErrors.   It is expected that this will contain
        '             a NEW (empty) instance of clsTALMEVIKErrors.
        '---------------------------------------------------------------------------------
        Dim objError As clsTALMEVIKError


        Dim strErrorDescription As String

        On Error GoTo TorteTecValidateDepartment_Error


        With vobjDepartment

            ' Null name
            If Trim(.DepartmentName) = vbNullString Then

                ' A name made of spaces lands here because it is trimmed first.
                objError = rcolErrors.Add("")

                strErrorDescription = "A Department name must be entered"

                With objError
                    .ErrorPropertyName = "DepartmentName"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

                ' Bad Name
            ElseIf Trim(.DepartmentName) = mstr_NONE_EXPLICIT Then

                strErrorDescription = "Department name (None) is already in use"

                objError = rcolErrors.Add("")

                With objError
                    .ErrorPropertyName = "DepartmentName"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            Else

                ' Only a name that is neither blank nor the reserved value is looked up.
                If Not TorteTecIsUniqueEntityDescription("Department", vobjDepartment) Then

                    strErrorDescription = "Department name must be unique"

                    objError = rcolErrors.Add("")

                    With objError
                        .ErrorPropertyName = "DepartmentName"
                        .ErrorDescription = strErrorDescription
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    End With

                End If
            End If

        End With

        ' Any entry in rcolErrors gives False.
        If (rcolErrors.Count > 0) Then
            TorteTecValidateDepartment = False
        Else
            TorteTecValidateDepartment = True
        End If

        Exit Function

TorteTecValidateDepartment_Error:

        With VB.Information.Err
            If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecValidateDepartment"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Follows the same three-step pattern with the entity name "Location": blank name, name equal
    ''' to mstr_NONE_EXPLICIT, then uniqueness. At most one error is added, and rcolErrors must
    ''' already exist.
    ''' </summary>
    Public Function TorteTecValidateLocation(ByVal vobjLocation As clsLocation, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean

        '---------------------------------------------------------------------------------
        ' Purpose   : Validates the incoming location object for
        '                       1) compulsory elements
        '                       2) uniqueness
        '             against a location object
        ' Parameters: vobjLocation  The incoming location object to be validated.
        ' Returns   : True if valid.
        ' Errors    : All errors generated will be returned through the
        '             rcolErrors.   It is expected that this will contain
        '             a NEW (empty) instance of clsTALMEVIKErrors.
        '---------------------------------------------------------------------------------


        Dim objError As clsTALMEVIKError
        Dim strErrorDescription As String

        On Error GoTo TorteTecValidateLocation_Error


        With vobjLocation


            ' Null name
            If Trim(.LocationName) = vbNullString Then

                objError = rcolErrors.Add("")


                strErrorDescription = "A Location name must be entered"

                With objError
                    .ErrorPropertyName = "LocationName"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

                ' Bad Name
            ElseIf Trim(.LocationName) = mstr_NONE_EXPLICIT Then

                strErrorDescription = "Location name (None) is already in use"

                objError = rcolErrors.Add("")


                With objError
                    .ErrorPropertyName = "LocationName"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With

            Else


                ' Reached only for a trimmed, non-blank name that differs from the reserved value.
                If Not TorteTecIsUniqueEntityDescription("Location", vobjLocation) Then

                    strErrorDescription = "Location name must be unique"

                    objError = rcolErrors.Add("")


                    With objError
                        .ErrorPropertyName = "LocationName"
                        .ErrorDescription = strErrorDescription
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    End With

                End If

            End If

        End With


        ' Any entry in rcolErrors gives False.
        If (rcolErrors.Count > 0) Then
            TorteTecValidateLocation = False
        Else
            TorteTecValidateLocation = True
        End If

        Exit Function

TorteTecValidateLocation_Error:
        With VB.Information.Err
            If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecValidateLocation"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Checks a general ledger entry. Both code and description must be present, the code must not
    ''' equal mstr_NONE_EXPLICIT, and it must be unique under the entity name "GeneralLedger". The
    ''' branches are exclusive, so at most one error is added. rcolErrors must already exist.
    ''' </summary>
    Public Function TorteTecValidateGeneralLedger(ByVal vobjGeneralLedger As clsGeneralLedger, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean

        '---------------------------------------------------------------------------------
        ' Purpose   : Validates the incoming General Ledger object for
        '                       1) compulsory elements
        '                       2) uniqueness
        ' Parameters: vobjGeneralLedger The incoming General Ledger object to be validated.
        '             rcolErrors        collection where errors details are returned
        ' Returns   : Boolean - True if valid.
        ' Errors    : All errors generated will be returned through the
        '             rcolErrors.   It is expected that this will contain
        '             a NEW (empty) instance of clsTALMEVIKErrors.
        '---------------------------------------------------------------------------------

        Dim objError As clsTALMEVIKError
        Dim strErrorDescription As String

        On Error GoTo TorteTecValidateGeneralLedger_Error

        With vobjGeneralLedger

            ' Both GL Code and Description must be entered
            ' Invalid  a GL Code has been defined without a GL Code description
            ' Invalid  a GL Code description has been defined without a GL Code
            If ((Trim(.GLCode) = vbNullString) And (Trim(.GLDescription) = vbNullString)) Then
                ' When both are blank, one error reported on GLCode is added rather than two
                ' separate errors.
                objError = rcolErrors.Add("")


                strErrorDescription = "Both GL Code and GL Description must be entered"

                With objError
                    .ErrorPropertyName = "GLCode"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With


            ElseIf ((Not (Trim(.GLCode) = vbNullString) And (Trim(.GLDescription) = vbNullString))) Then
                ' Not binds tighter than And, so this branch means code present and description
                ' blank. For example, code 4000 with an empty description lands here and reports
                ' GLDescription.
                objError = rcolErrors.Add("")


                strErrorDescription = "A GL Code has been defined without a GL Code description"

                With objError
                    .ErrorPropertyName = "GLDescription"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With


            ElseIf ((Trim(.GLCode) = vbNullString) And Not (Trim(.GLDescription) = vbNullString)) Then
                ' Description present with code blank; the error is reported on GLCode.
                objError = rcolErrors.Add("")


                strErrorDescription = "A GL Code description has been defined without a GL Code"

                With objError
                    .ErrorPropertyName = "GLCode"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With


            ElseIf Trim(.GLCode) = mstr_NONE_EXPLICIT Then
                ' Reached only when both code and description are present. The trimmed code is
                ' compared with the reserved value before any uniqueness lookup.
                objError = rcolErrors.Add("")


                strErrorDescription = "GL Code (None) is already in use"

                With objError
                    .ErrorPropertyName = "GLCode"
                    .ErrorDescription = strErrorDescription
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With


            Else

                ' Uniqueness is checked for the whole entity, while the error text and property
                ' point at the code.
                If Not TorteTecIsUniqueEntityDescription("GeneralLedger", vobjGeneralLedger) Then

                    strErrorDescription = "General Ledger Code must be unique"

                    objError = rcolErrors.Add("")


                    With objError
                        .ErrorPropertyName = "GLCode"
                        .ErrorDescription = strErrorDescription
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    End With

                End If


            End If

        End With


        ' Any entry in rcolErrors gives False.
        If (rcolErrors.Count > 0) Then
            TorteTecValidateGeneralLedger = False
        Else
            TorteTecValidateGeneralLedger = True
        End If


        Exit Function

TorteTecValidateGeneralLedger_Error:
        With VB.Information.Err
            If VB.UCase(.Source) = VB.UCase(My.Application.Info.Title) Then
                ' Only errors whose Source is this application's title are relabelled with this
                ' method's name before the re-raise.
                .Source = "clsQTACBL.TorteTecValidateGeneralLedger"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
