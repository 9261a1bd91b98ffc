Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports NORSAVEL.modRoutines
Imports NORSAVEL.modDeclarations
Partial Module modGeneric

	''' <summary>
	''' Predefined Win32 root key handle. Every lookup in QueryRegSetting is made beneath
	''' HKEY_LOCAL_MACHINE.
	''' </summary>
	Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'
	'CODE TO HANDLE REGISTRY ACCESS
	'
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function QueryRegSetting(ByVal vstrRegPath As String, ByVal vstrKeyName As String, ByRef rvarReturnValue As Object) As Boolean

		'***************************************************************************************
		'**
		'** Routine Name   :  QueryRegSetting
		'**
		'** Parameters Passed  :  (1) String containing the registry path to the required key
		'**                       (2) Name of the key to be queried
		'**
		'** Parameters Returned  :  (1) reference to variant to contain the value returned by
		'**                            the registry
		'**
		'** Returns    :  True  ... Successfully acquired the required value
		'**            :  False ... Failed to acquire the required value
		'**
		'** Actions    :  This routine will query the MS Windows registry for the required key
		'**               within the given path, it will pass back the value held by that key
		'**               in a variant data type.  Should there be any problems in acquiring
		'**               the value, then a False is passed back otherwise True is returned
		'**
		'** Revision History
		'** ================
		'**
		'** Date Written :  21/07/1998
		'** Date Revised :
		'**  /  /199  -  Reason:
		'** Modified       :  (Who & When)  /  /2000
		'** Date Last Checked :  /  /2000
		'** Notes             :
		'**                    :
		'***************************************************************************************

		Dim lngKeyHandle As Integer
		Dim lngResult As Integer
		Dim varType As Object

		' Set the default return value to an empty string

		varType = ""

		On Error GoTo QueryRegSettingError

		' Open the required key in the TALMEVIK Registry Path and query the required key
		' using the VB Query routine - it will determine the returned variable's data
		' type so this has to be a variant

		lngResult = RegOpenKeyEx(HKEY_LOCAL_MACHINE, vstrRegPath, 0, 63, lngKeyHandle)
		If lngResult = 0 Then lngResult = QueryValueEx(lngKeyHandle, vstrKeyName, varType)
		' If the value could not be read, the caller receives the "" default set above, or Nothing
		' after a failed string read.
		rvarReturnValue = varType
		RegCloseKey(lngKeyHandle)
		QueryRegSetting = (lngResult = 0)

		Exit Function

QueryRegSettingError:

		' Errors 438 and 387 are skipped and execution resumes at the following statement. Every
		' other error is re-raised to the caller.
		If Err.Number = 438 Or Err.Number = 387 Then
			Resume Next
		End If
		With Err
			' Only a source still equal to the project default is replaced. The innermost routine
			' that raised therefore keeps its name as the error passes outward through the other
			' handlers.
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.QueryRegSetting"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function QueryValueEx(ByVal vlngKey As Integer, ByVal vstrValueName As String, ByRef rvarValue As Object) As Integer

		'*************************************************************************************************
		'**
		'** Routine Name  :  QueryValueEx
		'**
		'** Parameters Passed  :  (1) Key in which the query is required within the Registry
		'**                       (2) The name of the value to be returned
		'**                       (3) Reference to the variant that is to contain the returned value
		'**
		'** Parameters Returned  :  (1) The function returns zero should the call succeed otherwise
		'**                            a non zero number is returned which indicated the error that
		'**                            has occurred
		'**
		'** Returns    :  Non zero result should there be an error in performing the requested action
		'**            :  otherwise zero
		'**
		'** Actions    :  This function will query the value of a given key and returns the result in
		'**               a variant data type - its type is determined by the call to the API call
		'**
		'** Revision History
		'** ================
		'**
		'** Date Written :  21/07/1998
		'** Date Revised :
		'**  /  /199  -  Reason:
		'** Modified    :  (Who & When)  /  /2000
		'** Date Last Checked  :  /  /2000
		'** Notes              :
		'**                     :
		'**************************************************************************************************

		Dim lngResult As Integer
		Dim lngDataType As Integer
		Dim lngBuffer As Integer
		Dim lngMaxLength As Integer
		Dim strTempBuffer As String

		On Error GoTo QueryValueExError

		' Determine the maximum size of the value to be returned, to do this then
		' execute the API call, passing in a NULL value pointer and zero for the size - the
		' call will return the maximum size of the data to be returned

		lngMaxLength = 0
		' A null data pointer and zero size make the API report only the value's type and the byte
		' size it needs. A missing value or unreadable key gives a non-zero result here.
		lngResult = RegQueryValueExNULL(vlngKey, vstrValueName, 0, lngDataType, 0, lngMaxLength)

		' If the attempt to determine the size of the buffer failed then call in the
		' the error processing...

		If lngResult <> 0 Then Err.Raise(5)

		' Use a case statement to determine the action based upon the data type

		Select Case lngDataType

			' 1 is REG_SZ, a plain string value.
			Case 1

				' If the value to be returned is a string then assign sufficient
				' space for the value to be returned.

				strTempBuffer = New String(Chr(0), lngMaxLength)

				' Attempt to return the required value.  If an error occurred then
				' the variable's value is set to a NULL value (Empty) otherwise the
				' value is taken from the buffer
				'
				lngResult = RegQueryValueExString(vlngKey, vstrValueName, 0, lngDataType, strTempBuffer, lngMaxLength)
				If lngResult = 0 Then
					' The size returned by the API includes the terminating null character, which
					' is dropped here. A reported size of zero makes the length negative, Left
					' raises, and the error handler returns with the value unset.
					rvarValue = Left(strTempBuffer, lngMaxLength - 1)
				Else
					' A failed string read sets Nothing, while the number branch leaves the value
					' untouched.
					rvarValue = Nothing
				End If

			' 4 is REG_DWORD, a 32-bit number. On failure the caller's value is left as it was.
			Case 4

				' If the value to be returned is a double word then assign sufficient
				' space for the value to be returned and convert to a numeric value

				' Attempt to return the required value

				lngResult = RegQueryValueExLong(vlngKey, vstrValueName, 0, lngDataType, lngBuffer, lngMaxLength)
				If lngResult = 0 Then
					rvarValue = lngBuffer
				End If

			' Any other registry type, such as REG_EXPAND_SZ or REG_BINARY, is not read. -1 is
			' returned and the value is left unset.
			Case Else

				' Indicate that the result failed due to an unknown data type being encountered
				lngResult = -1

		End Select

QueryValueExExit:

		QueryValueEx = lngResult

		Exit Function

QueryValueExError:

		' Any error, including the deliberate Err.Raise(5), ends here and returns lngResult. A
		' failed size query therefore returns the API's own code instead of raising.
		Resume QueryValueExExit

	End Function

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'
	'CODE TO HANDLE PAYE ERRORS
	'
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Sub DisplayPAYEDLLErrorMessage(ByVal vlngPAYEErrorNumber As Integer)

		'***************************************************************************************
		'**
		'** Routine Name   :  DisplayPAYEDLLErrorMessage
		'**
		'** Parameters Passed  :  Long containing the error number returned by the PAYE Licence
		'**
		'** Parameters Returned  :  None
		'**
		'** Returns    :  Nothing
		'**
		'** Actions    :  This routine will display the text assocated with the PAYE error number
		'**               that was passed
		'**
		'** Revision History
		'** ================
		'**
		'** Date Written :  22/07/1998
		'** Date Revised :
		'**  /  /199  -  Reason:
		'** Modified      : (Who & When)  /  /2000
		'** Date Last Checked  :  /  /2000
		'** Notes              :
		'**                     :
		'*****************************************************************************************

		Dim vstrErrorMessage As String
		Dim vstrErrorDescription As String

		On Error GoTo DisplayPAYEDLLErrorMessageError

		vstrErrorMessage = "Error: " & CStr(vlngPAYEErrorNumber) & " - "

		vstrErrorDescription = GetPAYEDLLErrorDescription(vlngPAYEErrorNumber)

		vstrErrorMessage = vstrErrorMessage & vstrErrorDescription
		' The error number and its description are shown.
		MsgBox("Calculation could not be performed" & vbNewLine & vbNewLine & vstrErrorMessage, MsgBoxStyle.Exclamation, gobjGlobalData.ApplicationTitle)

DisplayPAYEDLLErrorMessageExit:

		Exit Sub

DisplayPAYEDLLErrorMessageError:

		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.DisplayPAYEDLLErrorMessage"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub

	Public Function GetPAYEDLLErrorDescription(ByVal vlngPAYEErrorNumber As Integer) As String

		'***************************************************************************************
		'**
		'** Routine Name   :  GetPAYEDLLErrorDescription
		'**
		'** Parameters Passed  :  Long containing the error number returned by the PAYE Licence
		'**
		'** Parameters Returned  :  None
		'**
		'** Returns    :  String containing the error message due to the PAYE DLL not doing the
		'**            :  calculation (99) or an error number from the spec (1 to 61)
		'**
		'** Actions    :  This function determines which error message was returned by the
		'**            :  PAYE Calculation DLL.
		'**
		'** Revision History
		'** ================
		'**
		'** Date Written :  22/07/1998
		'** Date Revised :
		'**  /  /199  -  Reason:
		'** Modified      : (Who & When)  /  /2000
		'** Date Last Checked  :  /  /2000
		'** Notes              :
		'**                     :
		'*****************************************************************************************

		On Error GoTo GetPAYEDLLErrorDescriptionError

		Select Case vlngPAYEErrorNumber

			Case 1
				GetPAYEDLLErrorDescription = "Invalid Tax Year"
			Case 2
				GetPAYEDLLErrorDescription = "Invalid Tax Code"
			Case 3
				GetPAYEDLLErrorDescription = "Invalid Tax Basis"
			Case 4
				GetPAYEDLLErrorDescription = "Invalid Pay Frequency"
			Case 5
				GetPAYEDLLErrorDescription = "Invalid Tax Week/Month"
			Case 6
				GetPAYEDLLErrorDescription = "Invalid Basic Pay This Period"
			Case 7
				GetPAYEDLLErrorDescription = "Invalid Other Pay This Period - Tax/NIC"
			Case 8
				GetPAYEDLLErrorDescription = "Invalid Other Pay This Period - Tax/NoNIC"
			Case 9
				GetPAYEDLLErrorDescription = "Invalid Other Pay This Period - NoTax/NIC"
			Case 10
				GetPAYEDLLErrorDescription = "Invalid Other Pay This Period - NoTax/NoNIC"
			Case 11
				GetPAYEDLLErrorDescription = "Invalid Employee Pension Deduction 1"
			Case 12
				GetPAYEDLLErrorDescription = "Invalid Employee Pension Deduction 2"
			Case 13
				GetPAYEDLLErrorDescription = "Invalid Deduction This Period - Tax/NIC"
			Case 14
				GetPAYEDLLErrorDescription = "Invalid Deduction This Period - Tax/NoNIC"
			Case 15
				GetPAYEDLLErrorDescription = "Invalid Deduction This Period - NoTax/NIC"
			Case 16
				GetPAYEDLLErrorDescription = "Invalid Deduction This Period - NoTax/NoNIC"
			Case 17
				GetPAYEDLLErrorDescription = "Invalid B/F Pay TD"
			Case 18
				GetPAYEDLLErrorDescription = "Invalid B/F Tax Paid"
			Case 19
				GetPAYEDLLErrorDescription = "Invalid B/F Tax Due"
			Case 20
				GetPAYEDLLErrorDescription = "Invalid B/F K Code Tax"
			Case 21
				GetPAYEDLLErrorDescription = "Rebate Suppression"
			Case 22
				GetPAYEDLLErrorDescription = "Invalid NI Table letter"
			Case 23
				GetPAYEDLLErrorDescription = "Invalid Main Pension Type"
			Case 24
				GetPAYEDLLErrorDescription = "Invalid Main Pension %age Contribution"
			Case 25
				GetPAYEDLLErrorDescription = "Invalid Main Pension Employee %age or amount"
			Case 26
				GetPAYEDLLErrorDescription = "Invalid Main Pension Employee Limits Flag"
			Case 27
				GetPAYEDLLErrorDescription = "Invalid Main Pension Employee Pays Flag"
			Case 28
				GetPAYEDLLErrorDescription = "Invalid Additional Pension Type"
			Case 29
				GetPAYEDLLErrorDescription = "Invalid Additional Pension %age Contribution"
			Case 30
				GetPAYEDLLErrorDescription = "Invalid Additional Pension Employee %age or amount"
			Case 31
				GetPAYEDLLErrorDescription = "Invalid NI Calculation Method"
			Case 32
				GetPAYEDLLErrorDescription = "Invalid NI Code"
			Case 33
				GetPAYEDLLErrorDescription = "Invalid NI Code for Contracted Out"
			Case 34
				GetPAYEDLLErrorDescription = "Invalid Appropriate Personal Pension"
			Case 35
				GetPAYEDLLErrorDescription = "Invalid Number of Weeks Pay"
			Case 36
				GetPAYEDLLErrorDescription = "Invalid Director details"
			Case 37
				GetPAYEDLLErrorDescription = "Invalid Director's Start Date"
			Case 38
				GetPAYEDLLErrorDescription = "Invalid B/F NI Pay To Date"
			Case 39
				' Codes 39, 40, 42 and 43 map to empty text. Callers then show nothing but their
				' own heading for them.
				GetPAYEDLLErrorDescription = ""
			Case 40
				GetPAYEDLLErrorDescription = ""
			Case 41
				GetPAYEDLLErrorDescription = "Invalid B/F Employee NI"
			Case 42
				GetPAYEDLLErrorDescription = ""
			Case 43
				GetPAYEDLLErrorDescription = ""
			Case 44
				GetPAYEDLLErrorDescription = "[B/F Tax Due] - [B/F K Tax] must be the same as [B/F Tax Paid]"
			Case 49
				GetPAYEDLLErrorDescription = "Invalid Target Net Pay"
			Case 50
				GetPAYEDLLErrorDescription = "Invalid PAYErr value - can be set only to 32767"
			Case 51
				GetPAYEDLLErrorDescription = "Invalid Employer Main Pension Deduction"
			Case 52
				GetPAYEDLLErrorDescription = "Invalid Employer Additional Pension Deduction"
			Case 53
				GetPAYEDLLErrorDescription = "Invalid Main Pension Employer Contribution"
			Case 54
				GetPAYEDLLErrorDescription = "Invalid Main Pension Employer %age or amount"
			Case 55
				GetPAYEDLLErrorDescription = "Invalid Additional Pension Employer Contribution"
			Case 56
				GetPAYEDLLErrorDescription = "Invalid Additional Pension Employer %age or amount"
			Case 57
				GetPAYEDLLErrorDescription = "Invalid Main Pension Employer Limits Flag"
			Case 58
				GetPAYEDLLErrorDescription = "Invalid Number of Pension weeks"
			Case 59
				GetPAYEDLLErrorDescription = "Invalid Pensionable Adjustment Flag"
			Case 60
				GetPAYEDLLErrorDescription = "Invalid Student Loan Indicator"
			Case 61
				GetPAYEDLLErrorDescription = "Invalid Pay Date"
			Case 91
				GetPAYEDLLErrorDescription = "Invalid PAYE DLL registration number"
			Case 92
				GetPAYEDLLErrorDescription = "No PAYE DLL registration number"
			Case 95
				GetPAYEDLLErrorDescription = "More than 100 iterations for Net to Gross"
			Case 99
				GetPAYEDLLErrorDescription = "Unidentified Error in the PAYE DLL"
			' Unlisted codes, for example 45 to 48, 62 to 90, 93, 94 and 96 to 98, all fall
			' through to this generic message.
			Case Else
				GetPAYEDLLErrorDescription = "Non-specific PAYE DLL Error"

		End Select

GetPAYEDLLErrorDescriptionExit:

		Exit Function

GetPAYEDLLErrorDescriptionError:

		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.GetPAYEDLLErrorDescription"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function RemoveFileNameFromPath(ByVal vstrPath As String) As String

		'***************************************************************************************
		'**
		'** Routine Name  :  RemoveFileNameFromPath
		'**
		'** Parameters Passed  :  (1) Fully qualified path name
		'**
		'** Parameters Returned  :  None
		'**
		'** Returns  :  String containing the fully qualified path minus the file name
		'**
		'** Actions    :  This function will parse through the fully qualified path and remove
		'**               the fila name assuming that it has one.
		'**
		'** Revision History
		'** ================
		'**
		'** Date Written  :  22/07/1998
		'** Date Revised  :
		'**  /  /199  -  Reason:
		'** Modified     :  (Who & When)  /  /2000
		'** Date Last Checked :  /  /2000
		'** Notes             :
		'**                    :
		'************************************************************************************************

		Dim vstrFilename As String

		' Declare the current file name to be blank

		vstrFilename = ""

		' Set the error handler so the any file system errors can be caught

		On Error GoTo RemoveFileNameFromPathError

		' Copy the name of the path name so it can be reduced.  Parse the path
		' name looking for "\" (backslash) characters.  If there aren't any then
		' the file is on the current directory or on the root, furthermore if
		' the file is on the root then it would be passed as "\filename.xxx"

		vstrFilename = vstrPath
		' The loop ends only once GetNextStr has consumed vstrFilename. The last segment it
		' returned stays in the return variable and its length is cut from the end of the path
		' below.
		Do While Len(vstrFilename)
			RemoveFileNameFromPath = GetNextStr(vstrFilename, "\")
		Loop

		' As the relative name of the file is known simply lop the file name from
		' the end of the fully qualified path name
		RemoveFileNameFromPath = Left(vstrPath, Len(vstrPath) - Len(RemoveFileNameFromPath))

		Exit Function

RemoveFileNameFromPathError:

		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.RemoveFileNameFromPath"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'
	'CODE TO HANDLE VALIDATION
	'
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function IsValidNINumber(ByVal vstrNINumber As String) As Boolean

		'***************************************************************************************
		'**
		'** Routine Name  :  IsValidNINumber
		'**
		'** Parameters Passed  :  String containing the candidate NI number
		'**
		'** Parameters Returned  :  None
		'**
		'** Returns    :  True  ... NI number is consistent with the rules in place over NI numbers
		'**               False ... NI number has illegal characters and sequences
		'**
		'** Actions    :  This routine will take the National Insurance Number that is passed as
		'**               the parameter and check that is has legal characters and it follows the
		'**               rules in place administered by the Inland Revenue department
		'**
		'** Revision History
		'** ================
		'**
		'** Date Written  :  29/07/1998
		'** Date Revised  :
		'**  /  /199  -  Reason:
		'** Modified    : (Who & When)  /  /2000
		'** Date Last Checked  :  /  /2000
		'** Notes              :
		'**                     :
		'***************************************************************************************

		Dim objValidationBLL As New BRASAVEL.clsValidate

		On Error GoTo IsValidNINumberError

		' Each call creates a new clsValidate. The NI number rule lives entirely in that class.
		IsValidNINumber = objValidationBLL.IsValidNINumber(vstrNINumber)

		Exit Function

IsValidNINumberError:

		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.IsValidNINumber"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function IsValidHMRCPayrollID(ByVal vstrIRPRNumber As String, ByRef rstrErrorMsg As String) As Boolean

		Try
			' A Nothing input throws on .Length. The Catch below then returns False with
			' rstrErrorMsg unchanged.
			If vstrIRPRNumber.Length = 0 Then
				IsValidHMRCPayrollID = False
				rstrErrorMsg = "You must enter a HMRC Payroll ID."
			Else
				' Char.IsLetter and Char.IsNumber accept any Unicode letter or numeric character,
				' not only A to Z and 0 to 9.
				If Char.IsNumber(vstrIRPRNumber.Substring(0, 1)) Or Char.IsLetter(vstrIRPRNumber.Substring(0, 1)) Then
					If CharacterSetG(vstrIRPRNumber) Then
						' rstrErrorMsg is not cleared on success, so callers must reset it before
						' each call.
						IsValidHMRCPayrollID = True
					Else
						IsValidHMRCPayrollID = False
						rstrErrorMsg = "Invalid character in HMRC Payroll ID."
					End If
				Else
					rstrErrorMsg = "First character of HMRC Payroll ID must be numeric or alpha."
					IsValidHMRCPayrollID = False
				End If
			End If
		Catch ex As Exception
			Return IsValidHMRCPayrollID
		End Try

		Return IsValidHMRCPayrollID

	End Function

	Public Function IsValidEmployersReferenceNumber(ByVal vstrERNumber As String) As Boolean

		'***************************************************************************************
		'**
		'** Routine Name   :  IsValidEmployersReferenceNumber
		'**
		'** Parameters Passed  :  String containing the Employer's Tax Reference to be tested
		'**
		'** Parameters Returned  :  None
		'**
		'** Returns    :  True  ... The string passed is consistent with the rules in place for
		'**                        Employer's Reference Numbers
		'**               False ... The string passed is inconsistent with the rules in place for
		'**                         Employer's Reference Numbers
		'**
		'** Actions    :  This function will check that the tax reference number passed as a
		'**               parameter is in a legal form and holds legal characters, the rules for
		'**               the Tax Reference for an employer are laid down as follows:
		'**
		'**                          1: This tax reference can only be numeric or alpha
		'**                          2: The tax reference must be 14 characters long
		'**                          3: The first character must start with a P or an N
		'**                          4: No characters may be lower case
		'**
		'**                    please note that this function ONLY handles normal employers and
		'**                    does not handle Building Societies other seperate tax references
		'**
		'** Revision History
		'** ================
		'**
		'** Date Written  :  22/07/1998
		'** Date Revised :
		'**  /  /199  -  Reason:
		'** Modified      : (Who & When)  /  /2000
		'** Date Last Checked  :  /  /2000
		'** Notes              :
		'**                     :
		'****************************************************************************************************

		Dim vintLoop As Integer
		Dim vblnIsValidTaxReferenceNumber As Boolean

		' Assume that the Tax Ref number being passed is valid.

		On Error GoTo IsValidEmployersReferenceNumberError

		' Input that is not 14 characters long returns False at once. Otherwise every check
		' below runs even after one fails.
		vblnIsValidTaxReferenceNumber = True

		' Check that there are 14 characters - if not then it can never be valid

		If Len(vstrERNumber) <> 14 Then IsValidEmployersReferenceNumber = False : Exit Function

		' Check that the first character is a valid character.  To check this compare the first character
		' in the Tax Ref Number against the list of valid starting characters for a Tax Ref Number

		If InStr(1, "P|N", Left(vstrERNumber, 1), CompareMethod.Binary) = 0 Then vblnIsValidTaxReferenceNumber = False

		' Check that the 5th character is a "P".

		If Mid$(vstrERNumber, 5, 1) <> "P" Then vblnIsValidTaxReferenceNumber = False

		' Check that the 6th character is alpha.

		If ValidAlpha(Asc(Mid$(vstrERNumber, 6, 1)), False, False) = 0 Then vblnIsValidTaxReferenceNumber = False

		' Check that the characters 2 to 4, these are used as a backup for the employer's
		' reference numbers in the case where their main reference number swaps and
		' they must make a fresh start, once they pass 99999 they must start again in
		' the AAA series - it's also important to note that these characters are only
		' used if the employer pays more than 19 employees...

		For vintLoop = 2 To 4
			If ValidDigit(Asc(Mid$(vstrERNumber, vintLoop, 1)), True, False) = 0 Then vblnIsValidTaxReferenceNumber = False
		Next vintLoop

		' Now the main reference number comes into play, the first three characters will
		' probably not change for most employers, it will be the last five that will...

		For vintLoop = 7 To 14
			If ValidDigit(Asc(Mid$(vstrERNumber, vintLoop, 1)), True, False) = 0 Then vblnIsValidTaxReferenceNumber = False
		Next vintLoop

		' If all checks have been passed then return Tax Ref Number as being valid.

		IsValidEmployersReferenceNumber = vblnIsValidTaxReferenceNumber

		Exit Function

IsValidEmployersReferenceNumberError:

		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.IsValidEmployersReferenceNumber"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function GetOSVersion() As String

		Dim strOSName As String
		Dim majorVer As Integer
		Dim minorVer As Integer

		strOSName = ""

		' Platforms not listed, such as Unix or MacOSX, also leave the empty string.
		Select Case System.Environment.OSVersion.Platform

			Case PlatformID.Win32S
				strOSName = "Win 3.1"

			Case PlatformID.Win32Windows
				minorVer = System.Environment.OSVersion.Version.Minor
				If minorVer = 0 Then
					strOSName = "Win95"
				ElseIf minorVer = 10 Then
					strOSName = "Win98"
				ElseIf minorVer = 90 Then
					strOSName = "WinME"
				Else
					strOSName = "Unknown"
				End If
			Case PlatformID.Win32NT
				majorVer = System.Environment.OSVersion.Version.Major
				Select Case majorVer
					Case 3
						strOSName = "NT 3.51"
					Case 4
						strOSName = "NT 4.0"
					Case 5
						minorVer = System.Environment.OSVersion.Version.Minor
						Select Case minorVer
							Case 0
								strOSName = "Win2000"
							Case 1
								strOSName = "WinXP"
							Case 2
								strOSName = "Win2003"
						End Select
					Case 6

						minorVer = System.Environment.OSVersion.Version.Minor
						' Minor versions not listed here or under major 5 leave the empty string
						' rather than "Unknown". Major 6 with minor 2 or above is one such case.
						Select Case minorVer
							Case 0
								strOSName = "Vista/Win2008Server"
							Case 1
								strOSName = "Windows 7"
						End Select
					Case Else
						strOSName = "Unknown"
				End Select

			Case PlatformID.WinCE
				strOSName = "Win CE"

		End Select

		GetOSVersion = strOSName

	End Function

	Public Function LicenseExpiredMessage() As Boolean
		Dim lngReply As Integer
		' This form is never shown. It only supplies the owner window handle for ShellExecute, and
		' reading Handle creates that window handle.
		Dim objFrmHMRC As New frmHMRC
		Dim objFrmRegistration As frmRegistration

		Try
			Dim strMessageString As String = "Your license has expired." & vbCrLf & vbCrLf & "You will need to renew your license in order to calculate."

			' Bureau and Specialist users get no renewal prompt, only the warning and then the
			' registration dialog.
			If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
				Call DisplayWarningMessage(strMessageString)
				objFrmRegistration = New frmRegistration
				objFrmRegistration.ShowDialog()
			Else
				strMessageString = "If you have not renewed your payroll licence for " & gobjGlobalData.TaxYear & ", please press Yes to renew online." & vbCrLf & "You will receive order confirmation from WorldPay and a separate email with your PIN number for the software." & vbCrLf & "If you have already renewed your licence, please press No to be taken to the registration screen." & vbCrLf & vbCrLf & "Do you wish to renew online?"
				lngReply = MsgBox(strMessageString, MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
				If lngReply = vbYes Then
					' The renewal URL carries the four PIN groups, joined with no separator, as
					' the pin query value.
					Dim msg As String = gobjGlobalData.CurrentVariant.RenewWebsite & "?pin=" & gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup2 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup4
					' The "open" verb on a URL hands it to the default browser.
					ShellExecute(objFrmHMRC.Handle.ToInt32(), "open", msg, vbNullString, "", 0)
				Else
					objFrmRegistration = New frmRegistration
					objFrmRegistration.ShowDialog()
				End If
			End If


		Catch ex As Exception
			' Exceptions are reported in a message box and are not re-raised to the caller.
			MsgBox("LicenseExpiredMessage " & ex.Message)
		Finally
			objFrmRegistration = Nothing
			objFrmHMRC = Nothing
		End Try
	End Function

	Public Function TransferListItems(ByRef rlstRemoveItem As ListBox, ByRef rlstAddItem As ListBox) As Boolean

		Dim vlngLoop1 As Integer
		Dim vlngListCount As Integer
		Dim vobjRemoveList As DataItem
		Dim vcolRemovedItems As Collection
		Dim vintNewIndex As String
		Dim vstrStringData As String
		Dim vstrItemName As String
		Dim vstrItemData As String

		On Error GoTo TransferListItemsError

		' Add the selected items to a collection which will form the data that is
		' displayed in the new list item

		vcolRemovedItems = New Collection

		' Selected items are gathered first and removed afterwards, because removing by index
		' inside this loop would shift the remaining items and skip the one after each removal.
		With rlstRemoveItem

			' Loop through the entire list populating the vcolRemovedItems collection

			For vlngLoop1 = 0 To .Items.Count - 1

				' If the list item is selected then add it to the collection of items
				' to be added to the new list box and delete the item from the old
				' list box

				If .GetSelected(vlngLoop1) Then

					' Use the list item data as the reference number for the added
					' control

					vobjRemoveList = CType(rlstRemoveItem.Items(vlngLoop1), DataItem)

					' As the collection does not carry any data apart from a reference
					' number for the data, form the data concatenating the text of the
					' entry, the index of the added item and the ID of the list item
					' text - the data will be extracted in reverse order when added to
					' the new control

					vcolRemovedItems.Add((GetItemStringNET(rlstRemoveItem, vlngLoop1) & "|" & CStr(vlngLoop1) & "|" & vobjRemoveList.ID))

				End If

			Next vlngLoop1

		End With

		' Add the selected items to the new list box with the same ID number as
		' the removed item

		With rlstAddItem

			' Loop through the items in the collection

			For vlngLoop1 = 1 To vcolRemovedItems.Count

				' Set the string data to be that defined in the collection object

				vstrStringData = CStr(vcolRemovedItems.Item(vlngLoop1))

				' Fields come back in the order they were written: text, original position, then
				' ID. The ID becomes the new item's ID. Item text must not contain "|", or the
				' fields shift.
				vstrItemName = GetNextStr(vstrStringData, "|")
				vstrItemData = GetNextStr(vstrStringData, "|")
				vintNewIndex = GetNextStr(vstrStringData, "|")

				' Add the entry to the RHS control and assign the stored ID as the
				' ID of the added list item.

				.Items.Add(New DataItem(CInt(vintNewIndex), vstrItemName))

			Next vlngLoop1

		End With

		' Delete the dead items from the LHS list box

		For vlngLoop1 = 1 To vcolRemovedItems.Count

			' Extract the name of the item of interest

			vstrStringData = CStr(vcolRemovedItems.Item(vlngLoop1))

			vstrItemName = GetNextStr(vstrStringData, "|")

			' Loop through the items in the LHS list box

			With rlstRemoveItem

				For vlngListCount = 0 To .Items.Count - 1

					' If the list elements text item matches the data in the collection
					' then delete the item from the list

					If GetItemStringNET(rlstRemoveItem, vlngListCount) = vstrItemName AndAlso .GetSelected(vlngListCount) Then

						' Exit after the first match is required: RemoveAt shifts the later items
						' down while the loop bound was fixed at the old count, so carrying on
						' would index past the end. Matching is by text among selected entries, so
						' where texts repeat the earliest selected such entry is the one removed.
						.Items.RemoveAt(vlngListCount)
						Exit For

					End If

				Next vlngListCount

			End With

		Next vlngLoop1

		TransferListItems = True

		Exit Function

TransferListItemsError:

		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.TransferListItems"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	' ------------------------------------------------------------
	' FUNCTION        : DaysInMonth
	' Returns         : The number of days in the month passed to the function
	' Actions         : This function determine the number of days present in a
	'                 : given month by extracting the Calendar Month number from
	'                 : a VBDate TO DETERMINE which calendar month that the date
	'                 : parameter represents - this month number is then used to
	'                 : determine the number of days in the Month
	' Params          : VBDate to be checked
	' Date Written    : 19/07/1998

	Public Function DaysInMonth(ByVal vdtmDate As Date) As Integer

		Dim vintDaysThisMonth As Integer
		Dim vlngCalendarMonth As Integer
		Dim vlngCalendarYear As Integer

		' Set the defualt path on the error handling routine

		On Error GoTo DaysInMonthError

		' Extract the Calendar Month which needs to be returned

		vlngCalendarMonth = CInt(Mid(CStr(vdtmDate), 4, 2))

		' Determine which Calendar Month has been passed so that the
		' correct number of days can be returned

		Select Case vlngCalendarMonth

			' The month was read from characters 4 and 5 of the current culture's date string, so
			' this relies on a dd/MM short date layout; "05/03/2024" gives 3. A month outside 1 to
			' 12 matches no case and 0 is returned.
			Case 1, 3, 5, 7, 8, 10, 12

				vintDaysThisMonth = 31

			Case 4, 6, 9, 11

				vintDaysThisMonth = 30

			Case 2

				' February is a problem month - it's days fluctuate in number
				' so it's important to determine whether it's a leap year or
				' a normal year.  If it's a leap year then the Calendar month
				' should have 29 days
				'
				vlngCalendarYear = CInt(Right(FormatString(CStr(vdtmDate), "dd/MM/yyyy"), 4))

				If IsLeapYear(vlngCalendarYear) Then

					vintDaysThisMonth = 29

				Else

					vintDaysThisMonth = 28

				End If

		End Select

		' Return the days in the Calendar Month resolved above

		DaysInMonth = vintDaysThisMonth

		Exit Function

DaysInMonthError:

		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.DaysInMonth"
			.Raise(Err.Number, .Source, Err.Description)
		End With


	End Function
	' ------------------------------------------------------------
	' FUNCTION        : WorkingDaysInMonth
	' Returns         : The number of working weekdays in the month passed to the function
	' Actions         : This function determine the number of days present in a
	'                 : given month by extracting the Calendar Month number from
	'                 : a VBDate TO DETERMINE which calendar month that the date
	'                 : parameter represents - this month number is then used to
	'                 : determine the number of days in the Month, less the
	'                 : weekend days
	' Params          : VBDate to be checked
	' Date Written    : 19/07/1998
	' Modified to return actual number of working weekdays in month
	' Date modifed    : 31/3/2006
	' ------------------------------------------------------------
	Public Function WorkingDaysInMonth(ByVal vdtmDate As Date) As Integer

		Dim vintDaysThisMonth As Integer
		Dim vlngCalendarMonth As Integer
		Dim vlngCalendarYear As Integer
		Dim vdtmDay As Date
		Dim strDay As String
		Dim intWeekendDays As Integer
		Dim i As Integer

		' Set the defualt path on the error handling routine

		On Error GoTo WorkingDaysInMonthError
		' Extract the Calendar Month which needs to be returned

		vlngCalendarMonth = CInt(Mid(CStr(vdtmDate), 4, 2))

		' Determine which Calendar Month has been passed so that the
		' correct number of days can be returned

		Select Case vlngCalendarMonth

			' Same dd/MM dependency as DaysInMonth. For February the year is the last four
			' characters of the formatted date.
			Case 1, 3, 5, 7, 8, 10, 12

				vintDaysThisMonth = 31

			Case 4, 6, 9, 11

				vintDaysThisMonth = 30

			Case 2

				' February is a problem month - it's days fluctuate in number
				' so it's important to determine whether it's a leap year or
				' a normal year.  If it's a leap year then the Calendar month
				' should have 29 days
				'
				vlngCalendarYear = CInt(Right(FormatString(CStr(vdtmDate), "dd/MM/yyyy"), 4))

				If IsLeapYear(vlngCalendarYear) Then

					vintDaysThisMonth = 29

				Else

					vintDaysThisMonth = 28

				End If

		End Select

		' for each day in the month, if it falls on a weekend then increment a counter
		For i = 1 To vintDaysThisMonth

			' Each day is rebuilt as text and parsed back with CDate, so the day, month, year
			' order here must match the current culture's date order.
			strDay = Right("00" & CStr(i), 2) & DateSeparator() & Right("00" & CStr(vlngCalendarMonth), 2) & DateSeparator() & Right(FormatString(CStr(vdtmDate), "dd/MM/yyyy"), 4)
			vdtmDay = CDate(strDay)

			' Weekday gives 1 for Sunday and 7 for Saturday under the default first day of week.
			' Public holidays are not excluded. February 2024 has 29 days less 8 weekend days,
			' giving 21.
			If Weekday(vdtmDay) = 7 Or Weekday(vdtmDay) = 1 Then intWeekendDays = intWeekendDays + 1

		Next

		' Return the working days in the Calendar Month resolved above

		WorkingDaysInMonth = vintDaysThisMonth - intWeekendDays

		Exit Function


WorkingDaysInMonthError:
		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.WorkingDaysInMonth"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	' ------------------------------------------------------------
	' FUNCTION        : GetTaxMonthFromCalendarMonth
	' Returns         : The Tax month number that corresponds to the Calendar month passed in
	' Actions         : This function performs the conversion of a Calendar month number into
	'                 : the Tax month that corresponds to the month.  In the Tax year the April
	'                 : would be Tax month 1 through to March which would be Tax month 12
	' Params          : Long containing the Calendar month that is to be converted into a Tax Month
	' Date Written    : 19/07/1998

	Public Function GetTaxMonthFromCalendarMonth(ByVal vlngCalendarMonth As Integer) As Integer

		' Set the defualt path on the error handling routine

		On Error GoTo GetTaxMonthFromCalendarMonthError

		' Decide which path is to be used to calculate the Tax month that corresponds
		' to the calendar month passed as the parameter to the function, because JAN
		' to MAR in a calendar year are the last months in the Tax year

		Select Case vlngCalendarMonth

			' The range is not checked: 13 gives 10 and 0 gives -3.
			Case 1, 2, 3

				' April is tax month 1: 4 gives 1, 12 gives 9, 1 gives 10 and 3 gives 12. Only the
				' month is mapped, so 1 to 5 April still give tax month 1.
				GetTaxMonthFromCalendarMonth = vlngCalendarMonth + 9

			Case Else

				GetTaxMonthFromCalendarMonth = vlngCalendarMonth - 3

		End Select

		Exit Function

GetTaxMonthFromCalendarMonthError:

		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.GetTaxMonthFromCalendarMonth"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	' ------------------------------------------------------------
	' FUNCTION        : Occurances
	' Returns         : Integer representing the occurances of the search string
	'                 : can return zero or more occurances
	'                 : in the main string
	' Actions         : Counts the occurances of a sub-string held within the
	'                 : main string which is passed to it
	' Params          : String containing the target string
	'                 : String containing the thing sought
	' Date Written    : 19/07/1998

	Public Function Occurances(ByVal vstrSearched As String, ByVal vstrSought As String) As Integer

		Dim vintLength As Integer
		Dim vintPos As Integer
		Dim vintSum As Integer

		' Set the default error handler

		On Error GoTo OccurancesError

		' Initialise the counters

		vintSum = 0
		vintLength = Len(vstrSought)

		' Loop while there is data in the string being searched

		Do While Len(vstrSearched) > 0 And vintLength > 0

			' Look for a occurance of the string

			vintPos = InStr(1, vstrSearched, vstrSought)

			' Test to make sure that a occurance of the sub-string was found, if
			' is was count the occurance and continue looking, if not exit the
			' function as there is no point in scanning the rest of the string
			' if zero occurances were found

			If vintPos > 0 Then

				' There was a occurance of the sub-string, count the occurance,
				' so add oneto the counter,  Then redefine the string being searched
				' as the rest of the string after the first occurance.
				'
				' At this point the Loop will iterate again, if there was a result
				' then the iteration will occur otherwise it will exit

				vintSum = vintSum + 1
				' Searching resumes just after the end of each match, so matches do not overlap:
				' "aaa" holds "aa" once. An empty search string is not looked for and gives zero.
				vstrSearched = Mid(vstrSearched, vintPos + vintLength)

			Else

				' Exit the Loop as there are no more instances of the sub-string
				' within the main string

				Exit Do

			End If

		Loop

		' Return the number of occurances found

		Occurances = vintSum

OccurancesExit:

		Exit Function

OccurancesError:

		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.Occurances"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	' ------------------------------------------------------------
	' FUNCTION        : TruncateDecimalPlaces
	' Returns         : String containing a number perfectly formatted without rounding
	'                 : to a required number of decimal places
	' Actions         : The sub-routine determines a decimal point and looks through for a
	'                 : certain number of characters to pick up - all others are ignored
	' Params          : String containing the digit to be truncated
	'                 : Long containing the number of decimial places required
	' Date Written    : 19/07/1998

	Public Function TruncateDecimalPlaces(ByVal vstrToTruncate As String, ByVal vlngDecimalPlaces As Integer) As String

		Dim vstrFormatString As String
		Dim vstrTruncatedString As String
		Dim vlngDecimalPos As Integer
		Dim vlngPlace As Integer
		Dim vblnNoDecimal As Boolean

		' Set the default path on the error handling routine

		On Error GoTo TruncateDecimalPlacesError

		' Only "." is recognised as the decimal point. Input without one is passed through whole
		' and only reformatted. Example: "123.4567" with 2 places keeps Left(..., 4 + 2) =
		' "123.45", and "-1.239" keeps "-1.23", so negatives truncate toward zero.
		vlngDecimalPos = InStr(1, vstrToTruncate, ".")

		' Now that the string has been processed then an acceptable format string can
		' now be formed in order to truncate the number passed in.

		' Construct the format string that will be passed to FormatString, this format
		' string will ensure that the integers will be truncated and an N behind the
		' decimal place indicator TD truncate to N numbers after the decimal point only.
		' Zero's are used to indicate that the N decimal digits are padded with zeroes
		' if appropriate.

		' There will always be an integer with a maximum value of 12 digits - this is
		' defined by the length of the string - this is important to note as the longest
		' date integer pay to date value is 8 digits, with the longest integer pay to date
		' value coming from the employee's dob in YYYYMMDD - this however will not be passed
		' to this function.

		vstrFormatString = "#############0"
		' With 2 places the format string becomes "#############0.00". With 0 places no decimal
		' point is appended.
		vblnNoDecimal = True

		' Use a Loop to build up the Decimal part of the Format String TO TRUNCATE to

		For vlngPlace = 1 To vlngDecimalPlaces

			' If this is the first iteration through the loop then make sure
			' that it appends a character so that zero's can be used to force
			' blanks to be padded with zeroes

			If vblnNoDecimal Then vstrFormatString = vstrFormatString & "."
			vblnNoDecimal = False

			' Add a character to the decimal part of the format string so that
			' blanks are converted to zeroes

			vstrFormatString = vstrFormatString & "0"

		Next vlngPlace

		' Need to chop off the end N numbers from the Format String so that the
		' Format String doesn't round-up the digits to be dropped if they are above
		' 5 as this is the normal method used for rounding - this is important as
		' it should be a truncated calculation only.

		If vlngDecimalPos > 0 Then

			' Input in exponent form that also holds a decimal point, such as "1.5E-05", yields 0.
			If InStr(vstrToTruncate, "E") > 0 Then

				vstrTruncatedString = "0"

			Else

				' Truncate the string for the integer portion to the required length determine by
				' the number of integer digits and the number of decimal digits required

				vstrTruncatedString = Left(vstrToTruncate, vlngDecimalPos + vlngDecimalPlaces)
			End If
		Else

			vstrTruncatedString = vstrToTruncate

		End If

		' Now that the format string has been made - then use FormatString to
		' return a numeric value - it is important not to use FormatCurrency
		' as FormatCurrency would include the Thousand separators and the
		' Currency Sign.

		vstrTruncatedString = FormatString(CStr(CDbl(vstrTruncatedString)), vstrFormatString)

		TruncateDecimalPlaces = vstrTruncatedString

TruncateDecimalPlacesExit:

		Exit Function

TruncateDecimalPlacesError:

		With Err
			If VB.UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.TruncateDecimalPlaces"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	' ------------------------------------------------------------
	' FUNCTION        : RoundHalf
	' Returns         : Double precision data value that has been rounded to closest half
	' Actions         : Round a double precision number to the closest 0.5
	' Params          : Double precision number
	' Date Written    : 17/05/2004

	Public Function RoundHalf(ByVal dblToRound As Double) As Object
		' Math.Round defaults to banker's rounding, so exact quarters go to the even half-step.
		' 1.25 doubles to 2.5, rounds to 2 and gives 1.0, while 1.75 doubles to 3.5, rounds to 4
		' and gives 2.0. 2.3 gives 2.5. The result is a String from FormatNumber with one decimal
		' place and regional separators, returned as Object.
		Return FormatNumber(Math.Round(dblToRound * 2) / 2, 1)
	End Function
End Module
