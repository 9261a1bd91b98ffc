' Checks employee, pay, pension fund and user records against business rules and reports each
' failed rule through a ByRef error collection, which a function creates when the caller passes
' Nothing. The employee check first loads the payroll status, NI code and pension scheme type
' lookups and the employee's deductions, so it can turn stored keys and code letters into
' cross-field rules. Each employee or pension fund entry carries a property name and a critical or
' warning importance, while the pay and user checks add plain message strings and also count a
' comments collection. Each function returns True only when its collections are empty at the end.
' On a runtime error it relabels the error source and raises the error again.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY
Imports ADODB

Partial Public Class clsQTACBL
	
	
	''' <summary>
	''' Allowed characters passed to ValidateName for the trimmed forename: upper-case letters,
	''' apostrophe and hyphen.
	''' </summary>
	Private Const gstr_FORENAME_VALIDATION As String = "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-"
	''' <summary>
	''' Allowed characters for the trimmed surname, which add digits, comma, full stop, parentheses
	''' and ampersand to the forename set.
	''' </summary>
	Private Const gstr_SURNAME_VALIDATION As String = "0123456789ABCDEFGHIJKLMNOQPRSTUVWXYZ'-,.()&"
	
	
	''' <summary>
	''' Checks one employee and appends one entry to rcolErrors for each failed rule;
	''' vlngMainFKLUPensionSchemeType is the pension scheme type key that drives the NI code letter
	''' rules. Rules run independently, so one employee can collect many entries. The result is
	''' False when rcolErrors holds any entry, warnings included, and this also counts entries the
	''' caller put there before the call.
	''' </summary>
	Public Function TorteTecValidateEmployee(ByVal vobjEmployee As clsEmployee, ByRef rcolErrors As clsTALMEVIKErrors, ByVal vlngMainFKLUPensionSchemeType As Integer) As Boolean
		'+ Declarations
		
		Dim blnOK As Boolean
		Dim blnReturnValue As Boolean
        ' Set only when the scheme type's description starts with a listed letter; the NI code
        ' letter rules for the scheme run only when it is set.
        Dim blnEmployeeAutoEnrolCOSR As Boolean
        ' True when any of the employee's deductions still has a brought-forward loan amount above
        ' zero.
        Dim blnDecrementingBalance As Boolean 'Fault 8741
        ' True when the employee's NI code starts with B, E or G.
        Dim blnMarriedWomanReducedRate As Boolean

        ' Leading letter of the employee's NI code; both the scheme check and the under-16 check
        ' use it, so the later check can see the value left by the earlier one.
        Dim strNICode As String
        Dim strError As String = ""
        ' Leading letter of the matched scheme type description; it stays empty when no scheme
        ' type has the given key.
        Dim strLUPensionSchemeType As String = ""
		Dim clsError As clsTALMEVIKError

		Dim colEmployeeAdditionDeductions As clsEmployeeAdditionDeductions
        Dim colLUNICodes As clsLUNICodes 'Fault 8941
		Dim colLUPayrollStatuss As clsLUPayrollStatuss 'Fault 8741
        Dim colLUPensionSchemeTypes As clsLUPensionSchemeTypes
		
		Dim objEmployeeAdditionDeduction As clsEmployeeAdditionDeduction
        Dim objLUNICode As clsLUNICode
		Dim objLUPayrollStatus As clsLUPayrollStatus 'Fault 8741
        Dim objLUPensionSchemeType As clsLUPensionSchemeType

        ' Status keys are found by name in the lookup; each stays 0 when no row has that name, and
        ' the leave-date checks then compare the employee's status against 0.
        Dim lngDECEASEDStatusPK As Integer
        Dim lngDUE_TO_LEAVEStatusPK As Integer
        Dim lngLeftPK As Integer 'Fault 8741
		
		'+ Initialise variables
        strNICode = ""

        ' Any runtime error below jumps to ErrorHandler, which raises it again to the caller.
        On Error GoTo ErrorHandler

        '- Validate

        '+ Does object 'rcolErrors' require initialisation?
        If rcolErrors Is Nothing Then
			' rcolErrors is ByRef, so the caller receives this new collection.
			rcolErrors = New clsTALMEVIKErrors
		End If

		With vobjEmployee
			
			'+ Check <| Business Rules |>

			'+ Is Surname defined?
			If Trim(.Surname) = "" Then
				strError = "Surname must be provided"
                ' Add("") returns the new entry, which is then filled with property name,
                ' description and importance; every rule below follows the same pattern.
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "Surname"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
            End If

			'+ Is Forename defined?
            If Trim(.Forenames) = "" And (.Subcontractor = False) Then
                strError = "Forename must be provided"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "Forenames"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

            ' (SYS2105)
            If (.NewTaxCode.Length > 0) And (.NewTaxCodeEffectiveDate = CDate("01/01/1800")) Then
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "Effective date for new Tax Code"
                    .ErrorDescription = "You must enter an effective date for new tax code."
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

			'+ B0196:
			'+ Validate Forename
            If Not ValidateName(Trim(.Forenames), gstr_FORENAME_VALIDATION) Then
				strError = "Forename contains an invalid character"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "Forenames"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If
			
			'+ B0196:
			'+ Validate Surname
            If Not ValidateName(Trim(.Surname), gstr_SURNAME_VALIDATION) Then
				strError = "Surname contains an invalid character"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "Surname"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

            If Trim(.CurTaxCode) = "" Then
                strError = "Tax Code must be provided"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "CurTaxCode"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

			'+ First character of Address can not be a space
            If Left(.Address1, 1) = " " Then
                strError = "First character of Address can not be a space."
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "EmployeeAddress"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			
			'+ Check address line 1 is entered if address  line 2 or 3 is entered
            If (Trim(.Address1) & Trim(.Address2) & Trim(.Address3) & Trim(.Address4) <> "") AndAlso (Trim(.Address1) = "") Then
                strError = "Employee address Line 1 must be entered if there is an address."
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "EmployeeAddress"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If
			
			'+ Check address line 1 & 2 are not entered if NINumber is blank
            If (Trim(.Address1) = "") And (Trim(.Address2) = "") And (Trim(.NINumber) = "") Then
                strError = "Employee address Line 1 and 2 should be entered."
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "EmployeeAddress"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceWarning
                End With
            End If
			
            '+ Validate Postcode and Address line 1,2,3,4
            If (Trim(.Postcode) <> "") And (Trim(.Address1) = "") Then
                strError = "Employee address Line 1 must be entered if there is a postcode."
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "EmployeeAddress"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
				End With
			End If
			
			'+ Date of birth must be before or today
            If (.DOB >= Now) Then
                strError = "Date of Birth must be today or earlier."
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "dob"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

			'+ Initialise colLUPayrollStatuss if required
            colLUPayrollStatuss = New clsLUPayrollStatuss
            ' Loads every payroll status row into the new collection so the three leaving statuses
            ' can be found by name.
            blnOK = TorteTecSelectEntitiesLookup("LUPayrollStatus", TorteTecFieldSelectionEnum.TorteTecAllFields, colLUPayrollStatuss, False, False)
						
			'+ Get the LUPayrollStatuss to avoid a 'DUE TO LEAVE' record being created after leaving
            For Each objLUPayrollStatus In colLUPayrollStatuss.CollectionObj
                ' Names are compared upper-cased, so stored case does not matter; if two rows
                ' share a name, the later row's key wins.
                If UCase(objLUPayrollStatus.PayrollStatus) = "LEFT" Then
                    lngLeftPK = objLUPayrollStatus.PKLUPayrollStatus
                Else
                    If UCase(objLUPayrollStatus.PayrollStatus) = "DUE TO LEAVE" Then
                        lngDUE_TO_LEAVEStatusPK = objLUPayrollStatus.PKLUPayrollStatus
                    Else
                        If UCase(objLUPayrollStatus.PayrollStatus) = "DECEASED" Then
                            lngDECEASEDStatusPK = objLUPayrollStatus.PKLUPayrollStatus
                        End If
                    End If
                End If
            Next objLUPayrollStatus
			
			'Fault  21130 - ensure that lefdate is entered if the employee is left, deceased or due to leave
            If (.FKLUPayrollStatus = lngLeftPK) And (.LeaveDate = #1/1/1800#) Then
                strError = "If the employee has left then the date left must be entered"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "LeaveDate"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If
			
            If (.FKLUPayrollStatus = lngDUE_TO_LEAVEStatusPK) And (.LeaveDate = #1/1/1800#) Then
                strError = "If the employee is due to leave then the date left must be entered"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "LeaveDate"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If
			
            If (.FKLUPayrollStatus = lngDECEASEDStatusPK) And (.LeaveDate = #1/1/1800#) Then
                strError = "If the employee is Deceased then the date left must be entered"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "LeaveDate"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

            '+ Check for Temporary NI Number (TNXXXXX)
            If Left(Trim(.NINumber), 2) = "TN" Then
                strError = "Temporary NI Numbers are no longer valid." & vbNewLine & "If the NI Number is unknown please leave as blank and complete form CA6855 NI Number Trace to obtain it." & vbNewLine & "Please contact your tax office for further details."
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "NINumber"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

			'+ Is Date of Birth defined?
            If (CDate(Trim(.DOB)) = #1/1/1800#) And (.Subcontractor = False) Then
                strError = "Date of Birth  should be provided"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "DOB"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceWarning
                End With
            End If

			'+ Is Date of Hire defined?
            If (CDate(Trim(.JoinDate)) = #1/1/1800#) And (.Subcontractor = False) Then
                strError = "Date of joining must be entered before printing employee tax and NI reports"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "JoinDate"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceWarning
                End With
            End If

			'Fault 8941
            '+ Initialise colLUNICodes object if required
            colLUNICodes = New clsLUNICodes
            ' Loads every NI code row; the same collection serves the reduced-rate, pension scheme
            ' and under-16 checks.
            blnOK = TorteTecSelectEntitiesLookup("LUNICode", TorteTecFieldSelectionEnum.TorteTecAllFields, colLUNICodes, False, False)
            blnMarriedWomanReducedRate = False

            For Each objLUNICode In colLUNICodes.CollectionObj
                '+ Set Married Woman's Reduced Rate flag if required
                If .FKLUNICode = objLUNICode.PKLUNICode And InStr("B|E|G", Left(objLUNICode.NICode, 1)) > 0 Then
                    blnMarriedWomanReducedRate = True
                    Exit For
                End If
            Next objLUNICode

            ' Raised only when the reduced-rate flag is set and the gender or marital status holds
            ' one of the listed values.
            If (blnMarriedWomanReducedRate = True) And ((.Gender = 0) Or (.MaritalStatus = 0) Or (.MaritalStatus = 3)) Then
                strError = "Gender and/or Marital Status incompatible with Married Woman's Reduced rate NI Contribution letter"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "FKLUNICode"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If

            colLUPensionSchemeTypes = New clsLUPensionSchemeTypes
            ' Loads every pension scheme type row so the key passed in can be matched to its
            ' description.
            blnOK = TorteTecSelectEntitiesLookup("LUPensionSchemeType", TorteTecFieldSelectionEnum.TorteTecAllFields, colLUPensionSchemeTypes, False, False)
            blnEmployeeAutoEnrolCOSR = False
            For Each objLUPensionSchemeType In colLUPensionSchemeTypes.CollectionObj
                If objLUPensionSchemeType.PKLUPensionSchemeType = vlngMainFKLUPensionSchemeType Then
                    strLUPensionSchemeType = Left(objLUPensionSchemeType.Description, 1)
                    Exit For
                End If
            Next

            ' The empty-string guard matters because InStr returns its start position when it
            ' searches for an empty string, so an unmatched scheme would otherwise count as found.
            If strLUPensionSchemeType <> "" AndAlso InStr(1, "A|B|C|D|E|F|G|S", strLUPensionSchemeType) > 0 Then
                blnEmployeeAutoEnrolCOSR = True
            End If

            'Fault 8941
            If blnEmployeeAutoEnrolCOSR = True Then
                ' strNICode stays empty when the employee's NI key is not in the lookup; InStr
                ' then returns 1 for the empty search text, so none of the letter rules below adds
                ' an entry.
                For Each objLUNICode In colLUNICodes.CollectionObj
                    If .FKLUNICode = objLUNICode.PKLUNICode Then
                        strNICode = Left(objLUNICode.NICode, 1)
                        Exit For
                    End If
                Next objLUNICode
                strError = ""
                ' Letters F, G and S set the flag but have no case here, so they never add an
                ' entry. Example: scheme letter "B" with NI letter "D" gives InStr("A|B|C", "D") =
                ' 0, so the warning is added.
                Select Case strLUPensionSchemeType
                    Case "A"
                        If InStr(1, "C|D|E", strNICode) = 0 Then
                            strError = "NI code must be C,D,E in respect of COSR pension contributions"
                        End If
                    Case "B"
                        If InStr(1, "A|B|C", strNICode) = 0 Then
                            strError = "NI code must be A,B,C in respect of COSR pension contributions"
                        End If
                    Case "C", "D", "E"
                        If InStr(1, "F|G|S", strNICode) = 0 Then
                            strError = "NI code must be F,G,S in respect of COMP pension contributions"
                        End If
                End Select
                If strError <> "" Then
                    clsError = rcolErrors.Add("")
                    With clsError
                        .ErrorPropertyName = "FKLUPensionSchemeType"
                        .ErrorDescription = strError
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceWarning
                    End With
                End If
            End If
            'fault 8941 - end of changes


			'+ Check for <| Date of Birth >= DateAdd("yyyy", 16, [DOB]) is defined|>
            If Date.FromOADate(Now.ToOADate - .DOB.ToOADate) < Date.FromOADate(365 * 16) Then
                ' The lookup is repeated because the scheme block may not have run; if no row
                ' matches, strNICode keeps its earlier value or stays empty, and an empty letter
                ' is not "X", so the warning is added.
                For Each objLUNICode In colLUNICodes.CollectionObj
                    If .FKLUNICode = objLUNICode.PKLUNICode Then
                        strNICode = Left(objLUNICode.NICode, 1)
                        Exit For
                    End If
                Next objLUNICode
                If strNICode <> "X" Then
                    strError = "NI Code should be X if the employee is under 16 years old"
                    clsError = rcolErrors.Add("")
                    With clsError
                        .ErrorPropertyName = "FKLUNICode"
                        .ErrorDescription = strError
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceWarning
                    End With
                End If
            End If

			'+ Check that employee deduction amount noes not exceed employee balance
            blnDecrementingBalance = False
            colEmployeeAdditionDeductions = New clsEmployeeAdditionDeductions
            ' Loads the employee's addition and deduction rows by the employee key.
            blnOK = TorteTecSelectEmployeeDeductions(.PKEmployee, colEmployeeAdditionDeductions)
			
            For Each objEmployeeAdditionDeduction In colEmployeeAdditionDeductions.CollectionObj
                ' One row with a positive brought-forward loan amount is enough; zero or negative
                ' amounts leave the flag False.
                If objEmployeeAdditionDeduction.BFLoanAmount > 0 Then
                    blnDecrementingBalance = True
                    Exit For
                End If
            Next objEmployeeAdditionDeduction
			
			'Fault 8741
            If (.FKLUPayrollStatus = lngLeftPK Or .FKLUPayrollStatus = lngDECEASEDStatusPK Or .FKLUPayrollStatus = lngDUE_TO_LEAVEStatusPK) And blnDecrementingBalance Then
                strError = "Employee has an outstanding decrementing balance"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "FKDeduction"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceWarning
                End With
            End If

			'+ Check that employer is not paying for holidays in excess of entitlement
            If (.HolsTaken > .HolsAllowance) Then
                strError = "Holidays taken exceed Holiday allowance"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "HolsTaken"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceWarning
                End With
            End If

            '+ Is NI Number defined?
            If (Trim(.NINumber) = "") And (.Subcontractor = False) Then
                strError = "NI number should be provided"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "NINumber"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceWarning
                End With
            End If
			
		End With
		'-
		
		If rcolErrors.Count > 0 Then
			blnReturnValue = False
		Else
			blnReturnValue = True
		End If
		'+ Clean Up
        Return blnReturnValue

ErrorHandler: 
        ' Relabels the source only when it still names the application, so errors from called
        ' components keep their own source; the raise passes the number and description on
        ' unchanged.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecValidateEmployee"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function
	
	
	
	
	
    ''' <summary>
    ''' Pay check; the error and comment collections hold plain strings and are each created when
    ''' the caller passes Nothing. A BasicPay of -1 counts as not provided. This function adds no
    ''' comments, yet comments left in by the caller still make it return False.
    ''' </summary>
    Public Function TorteTecValidatePay(ByVal vobjPay As clsPay, ByRef rcolErrors As Collection, ByRef rcolComments As Collection) As Boolean
        'Declarations
        Dim blnReturnValue As Boolean
		Dim strError As String 'FAULT 9348
		
		'Initialise variables
		
		'Validate
        On Error GoTo ErrorHandler
		
        If rcolErrors Is Nothing Then
            rcolErrors = New Collection
        End If
		
        If rcolComments Is Nothing Then
            rcolComments = New Collection
        End If

        With vobjPay
            '+ Check <| Business Rules |>

            '+ Is Basic Pay defined?
            If .BasicPay = -1 Then
                strError = "Basic Pay must be provided"

				rcolErrors.Add(strError)
            End If
        End With

        If rcolComments.Count > 0 Or rcolErrors.Count > 0 Then
            blnReturnValue = False
        Else
            blnReturnValue = True
        End If

        'Clean up

        Return blnReturnValue

ErrorHandler: 
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecValidatePay"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Pension fund check: the name must be present and unique, and each SCON number must come
    ''' paired with its suffix and pass the format check. Entries go to the typed error collection
    ''' with critical importance.
    ''' </summary>
    Public Function TorteTecValidatePensionFund(ByVal vobjPensionfund As clsPensionFund, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean
        Dim blnReturnValue As Boolean
        Dim clsError As clsTALMEVIKError
        Dim strError As String
        On Error GoTo ErrorHandler
        If rcolErrors Is Nothing Then
            rcolErrors = New clsTALMEVIKErrors
        End If
        With vobjPensionfund
            If Trim(.PensionFundName) = "" Then
                strError = "Pension Fund Name must be provided"
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "PensionFundName"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            Else
                'fault 8157
                If Not TorteTecIsUniqueEntityDescription("PensionFund", vobjPensionfund) Then
                    strError = "Pension Fund Name must be unique"
                    clsError = rcolErrors.Add("")
                    With clsError
                        .ErrorPropertyName = "PensionFundName"
                        .ErrorDescription = strError
                        .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                    End With
                End If
            End If
            ' True when exactly one of the COSR number and suffix is blank after trimming; the
            ' entry names the missing part, so a number with a blank suffix is reported against
            ' SCONCOSRSuffix. Both blank adds nothing.
            If (Trim(.SCONCOSR) = "" And Not Trim(.SCONCOSRSuffix) = "") Or (Not Trim(.SCONCOSR) = "" And Trim(.SCONCOSRSuffix) = "") Then
                clsError = rcolErrors.Add("")
                With clsError
                    If Trim(vobjPensionfund.SCONCOSR) = "" Then
                        .ErrorPropertyName = "SCONCOSR"
                        strError = "An SCON (COSR) suffix has been defined without an SCON (COSR) Number"
                    Else
                        .ErrorPropertyName = "SCONCOSRSuffix"
                        strError = "An SCON (COSR) number has been defined without an SCON (COSR) suffix"
                    End If
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            ElseIf Not Trim(.SCONCOSR) = "" AndAlso ValidateECONSCON(.SCONCOSR, Trim(.SCONCOSRSuffix), False) = False Then
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "SCONCOSR"
                    strError = "The SCON (COSR) number or SCON (COSR) suffix is invalid"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If
            ' The same pairing rule for the COMP number and suffix, applied independently of the
            ' COSR result, so one fund can collect entries from both.
            If (Trim(.SCONCOMP) = "" And Not Trim(.SCONCOMPSuffix) = "") Or (Not Trim(.SCONCOMP) = "" And Trim(.SCONCOMPSuffix) = "") Then
                clsError = rcolErrors.Add("")
                With clsError
                    If Trim(vobjPensionfund.SCONCOMP) = "" Then
                        .ErrorPropertyName = "SCONCOMP"
                        strError = "An SCON (COMP) suffix has been defined without an SCON (COMP) Number"
                    Else
                        .ErrorPropertyName = "SCONCOMPSuffix"
                        strError = "An SCON (COMP) number has been defined without an SCON (COMP) suffix"
                    End If
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            ElseIf Not Trim(.SCONCOMP) = "" AndAlso ValidateECONSCON(.SCONCOMP, Trim(.SCONCOMPSuffix), False) = False Then
                clsError = rcolErrors.Add("")
                With clsError
                    .ErrorPropertyName = "SCONCOMP"
                    strError = "The SCON (COMP) number or SCON (COMP) suffix is invalid"
                    .ErrorDescription = strError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If
        End With
        ' Any entry, including ones already in the caller's collection, makes the result False.
        If rcolErrors.Count > 0 Then
            blnReturnValue = False
        Else
            blnReturnValue = True
        End If
        Return blnReturnValue
ErrorHandler:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecValidatePensionFund"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
	
	''' <summary>
	''' User check with plain string collections, each created when Nothing is passed. It requires a
	''' non-blank user name and password and returns False when either collection has entries,
	''' including comments the caller supplied.
	''' </summary>
	Public Function TorteTecValidateUser(ByVal vobjUser As clsUser, ByRef rcolErrors As Collection, ByRef rcolComments As Collection) As Boolean
		'Declarations
        Dim blnReturnValue As Boolean
		Dim strError As String
		
		'Initialise variables
		
		'Validate
        On Error GoTo ErrorHandler
		
        If rcolErrors Is Nothing Then
            rcolErrors = New Collection
        End If
		
        If rcolComments Is Nothing Then
            rcolComments = New Collection
        End If

        With vobjUser
            '+ Check <| Business Rules |>
            '+ Is UserName defined?
            If Trim(.UserName) = "" Then
                strError = "User Name must be provided"

				rcolErrors.Add(strError)
            End If

            '+ Is Password defined?
            If Trim(.Password) = "" Then
                strError = "Password must be provided"

				rcolErrors.Add(strError)
            End If

        End With

        ' Both collections are counted, so an empty error list still fails when the comments
        ' collection holds anything.
        If rcolComments.Count > 0 Or rcolErrors.Count > 0 Then
            blnReturnValue = False
        Else
            blnReturnValue = True
        End If
        'Clean up

        Return blnReturnValue
ErrorHandler: 
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecValidateUser"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


End Class
