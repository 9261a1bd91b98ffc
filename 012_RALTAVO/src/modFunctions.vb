Imports System.Globalization
Imports System.Text

Module modFunctions
	Private Const gstr_PROJECT_NAME As String = "QTAC1314BL" ' Change for each project
	Private Const mstr_MODULE_NAME As String = "modConstants"

	Private gobjQTAC1314BL As New clsQTACBL

	Public Function ValidateEmailAddress(ByVal vstrEmailAddress As String) As Boolean

		On Error GoTo ErrorHandler

		' An empty address returns True; only a non-empty one is checked.
		ValidateEmailAddress = True
		If Len(vstrEmailAddress) > 0 Then
			'Is there an "@" in the e-mail address
			Dim intPos As Integer = InStr(1, vstrEmailAddress, "@")

			If intPos = 0 Then
				ValidateEmailAddress = False
				' Is the string too short
			ElseIf Len(vstrEmailAddress) < 5 Then
				ValidateEmailAddress = False
				' Is the first "." seen after the "@"
			ElseIf InStr(intPos, vstrEmailAddress, ".") < intPos Then
				ValidateEmailAddress = False
			ElseIf Right(vstrEmailAddress, 1) = "." Then
				ValidateEmailAddress = False
			ElseIf InStr(vstrEmailAddress, "@") < 2 Then
				ValidateEmailAddress = False
			ElseIf vstrEmailAddress.Substring(intPos, 1) = "." Then
				ValidateEmailAddress = False
			End If
		End If
		Exit Function

ErrorHandler:
		' Source is replaced only when it equals the project name, so an error raised further down
		' keeps its own origin. The error is then raised again to the caller.
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = mstr_MODULE_NAME & ".ValidateEmailAddress"
			.Raise(Err.Number, .Source, Err.Description) ' Ensure we define the error SOURCE otherwise we will display this module as the source.
		End With

	End Function

	''' <summary>
	''' Counts days from 31/12/1951, so 01/01/1952 gives 1 and 01/02/1952 gives 32. Format pads the
	''' count to at least three digits before the text converts back to Integer.
	''' </summary>
	Public Function CDate2Julian(ByRef MyDate As Date) As Integer
		Dim LastDayPreviousYear As Date

		On Error GoTo ErrorHandler

		' Return day number relative to 31/12 of previous year
		LastDayPreviousYear = DateSerial(1951, 12, 31)
		CDate2Julian = Format(MyDate.ToOADate - LastDayPreviousYear.ToOADate, "000")

		Exit Function

ErrorHandler:
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = mstr_MODULE_NAME & ".CDate2Julian"
			.Raise(Err.Number, .Source, Err.Description) ' Ensure we define the error SOURCE otherwise we will display this module as the source.
		End With

	End Function

	Public Function GenerateRandomString(ByVal vintStringLength As Integer, ByVal vblnUpper As Boolean) As String
		Dim objRandom As New System.Security.Cryptography.RNGCryptoServiceProvider()
		Dim arrAllowedChars() As Char = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789".ToCharArray
		Dim arrRandomBytes(3) As Byte
		Dim intNext As Integer

		GenerateRandomString = String.Empty
		' A length of zero or less skips the loop and returns an empty string.
		For intNext = 0 To vintStringLength - 1
			objRandom.GetBytes(arrRandomBytes)
			' Four random bytes make an unsigned 32-bit value. Mod by the array length keeps the
			' index inside arrAllowedChars.
			GenerateRandomString &= arrAllowedChars(CInt(BitConverter.ToUInt32(arrRandomBytes, 0) Mod CUInt(arrAllowedChars.Length)))
		Next

		GenerateRandomString = IIf(vblnUpper = True, GenerateRandomString.ToUpper, GenerateRandomString)

	End Function

	Public Function IsValidTaxCode(ByVal strTaxCode As String) As Boolean

		On Error GoTo ErrorHandler

		IsValidTaxCode = True

		' Get rid of the proceeding "S"
		If Left(strTaxCode, 1) = "S" Then strTaxCode = Mid(strTaxCode, 2)

		If Len(strTaxCode) >= 2 And Len(strTaxCode) <= 7 Then        ' length is checked
			Select Case (Len(strTaxCode) = 2)
				' ------------------------------------------------------------- 2 CHAR
				Case True
					Select Case (InStr(1, "NT|BR|D0|0T|CT|D1", strTaxCode))
						' -----------------------------------------------------------------------------   TCs without K
						Case 0
							Select Case True
								Case Left(strTaxCode, 1) = "K"
									If Not IsNumeric(Right(strTaxCode, 1)) Then
										IsValidTaxCode = False
									End If
								Case InStr(1, "LTPVJY", Right(strTaxCode, 1)) > 0
									If Not IsNumeric(Left(strTaxCode, 1)) Then
										IsValidTaxCode = False
									End If
								Case Else
									IsValidTaxCode = False
							End Select
						Case Else  ' D1 is invalid before 2011 - 2012
							' The year comes from the last four characters of dtmDateCeased, so
							' whether D1 passes depends on that value.
							If Val(Right(dtmDateCeased, 4)) < 2011 And strTaxCode = "D1" Then
								IsValidTaxCode = False
							End If
					End Select
				Case Else  ' --------------------------------------------------- More than 2 CHAR
					Select Case True
						Case Left(strTaxCode, 1) = "K"
							If Not IsNumeric(Mid(strTaxCode, 2)) Then
								IsValidTaxCode = False
							End If
						Case InStr(1, "LTPVJY", Right(strTaxCode, 1)) > 0
							If Not IsNumeric(Left(strTaxCode, Len(strTaxCode) - 1)) Then
								IsValidTaxCode = False
							End If
						Case strTaxCode = "CTI", strTaxCode = "CT0"
						Case Else
							IsValidTaxCode = False
					End Select
			End Select
		Else
			IsValidTaxCode = False
		End If

		Exit Function

ErrorHandler:
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = mstr_MODULE_NAME & ".DisplayValidationErrors"
			.Raise(Err.Number, .Source, Err.Description) ' Ensure we define the error SOURCE otherwise we will display this module as the source.
		End With

	End Function

	Public Function IsValidNINumber(ByVal vstrNINumber As String) As Boolean
		Dim intCounter As Integer

		On Error GoTo ErrorHandler

		IsValidNINumber = True

		' First test if we have the correct number of characters.
		If Len(vstrNINumber) < 8 Or Len(vstrNINumber) > 9 Then
			IsValidNINumber = False
		Else
			' Prefix test 2 letters
			For intCounter = 1 To 2
				' ValidAlpha forces upper case and returns 0 for a non-letter, so lowercase
				' letters pass here. The prefix list match below is case-sensitive.
				If ValidAlpha(Asc(Mid(vstrNINumber, intCounter, 1)), True, False) = 0 Then
					IsValidNINumber = False
					Exit Function
				End If
			Next

			' Suffix test 6 numbers
			For intCounter = 1 To 6
				If ValidDigit(Asc(Mid$(vstrNINumber, (2 + intCounter), 1)), False, False) = 0 Then
					IsValidNINumber = False
					Exit Function
				End If
			Next

			'   Exceptions
			If InStr(1, "AA|AB|AE|AH|AK|AL|AM|AP|AR|AS|AT|AW|AX|AY|AZ|BA|BB|BE|BH|BK|BL|BM|BT|CA|CB|CE|CH|CK|CL|CR|" & _
				"EA|EB|EE|EH|EK|EL|EM|EP|ER|ES|ET|EW|EX|EY|EZ|GY|HA|HB|HE|HH|HK|HL|HM|HP|HR|HS|HT|HW|HX|HY|HZ|" & _
				"JA|JB|JC|JE|JG|JH|JJ|JK|JL|JM|JN|JP|JR|JS|JT|JW|JX|JY|JZ|" & _
				"KA|KB|KE|KH|KK|KL|KM|KP|KR|KS|KT|KW|KX|KY|KZ|LA|LB|LE|LH|LK|LL|LM|LP|LR|LS|LT|LW|LX|LY|LZ|" & _
				"MA|MW|MX|NA|NB|NE|NH|NL|NM|NP|NR|NS|NW|NX|NY|NZ|OA|OB|OE|OH|OK|OL|OM|OP|OR|OS|OX|PA|PB|PC|PE|PG|PH|" & _
				"PJ|PK|PL|PM|PN|PP|PR|PS|PT|PW|PX|PY|RA|RB|RE|RH|RK|RM|RP|RR|RS|RT|RW|RX|RY|RZ|SA|SB|SC|SE|SG|SH|" & _
				"SJ|SK|SL|SM|SN|SP|SR|SS|ST|SW|SX|SY|SZ|TA|TB|TE|TH|TK|TL|TM|TP|TR|TS|TT|TW|TX|TY|TZWA|WB|WE|WK|WL|" & _
				"WM|WP|YA|YB|YE|YH|YK|YL|YM|YP|YR|YS|YT|YW|YX|YY|YZ|ZA|ZB|ZE|ZH|ZK|ZL|ZM|ZP|ZR|ZS|ZT|ZW|ZX|ZY|", Left$(vstrNINumber, 2)) = 0 Then
				IsValidNINumber = False
			Else
				' For a "TN" number the ninth character must be "M", "F" or a space, so an
				' eight-character TN number fails. Characters 3 to 8 are then read as day, month
				' and year.
				If Left(vstrNINumber, 2) = "TN" Then ' Temporary Number. This number should end in "M" or "F" (dates in format ddmmyy)
					If Right(vstrNINumber, 1) = "M" Or Right(vstrNINumber, 1) = "F" Or Right(vstrNINumber, 1) = " " Then
					Else
						IsValidNINumber = False
						Exit Function
					End If
					If Not (IsDate(Mid(vstrNINumber, 3, 2) + " /" + Mid(vstrNINumber, 5, 2) + " /" + Mid(vstrNINumber, 7, 2))) Then
						IsValidNINumber = False
					End If
				Else
					'   1 or 2 characters after the registration number. "f" means that the individual is female (8 characters only) Only allowed for tradesmen.
					If Not (Len(vstrNINumber) = 8 Or Right(vstrNINumber, 1) = "A" Or Right(vstrNINumber, 1) = "B" Or Right(vstrNINumber, 1) = "C" _
						Or Right(vstrNINumber, 1) = "D" Or Right(vstrNINumber, 1) = " ") Then
						IsValidNINumber = False
					End If
				End If
			End If
		End If

		Exit Function

ErrorHandler:
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = mstr_MODULE_NAME & ".IsValidNINumber"
			.Raise(Err.Number, .Source, Err.Description) ' Ensure we define the error SOURCE otherwise we will display this module as the source.
		End With

	End Function

	Public Function ValidDigit(ByVal vintKeyAscii As Short, ByVal vblnAllowSigns As Boolean, ByVal vblnAllowDecimals As Boolean) As Short

		Dim strTempField As String
		Dim strValidChars As String

		On Error GoTo ErrorHandler

		' Returns the character code unchanged, or 0 when it is rejected. Codes of 26 and below
		' pass through without checking.
		ValidDigit = vintKeyAscii

		strTempField = ""
		strValidChars = "0123456789" ' Build up the valid characters.

		If vblnAllowSigns Then
			strValidChars = strValidChars & "+-"
		End If
		If vblnAllowDecimals Then
			strValidChars = strValidChars & "."
		End If

		If vintKeyAscii > 26 Then ' If it's a valid character totest
			If InStr(1, strValidChars, Chr(vintKeyAscii)) = 0 Then ' If we have an invalid character
				ValidDigit = 0 ' Store a null so the keypress is ignored.
			End If
		End If

		If vblnAllowDecimals And Chr(vintKeyAscii) = "." Then ' Check we have only one DECIMAL
			If Occurances(strTempField, ".") = 1 Then
				ValidDigit = 0 ' Store a null so the keypress is ignored.
			End If
		End If

		Exit Function

ErrorHandler:
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = mstr_MODULE_NAME & ".ValidDigit"
			.Raise(Err.Number, .Source, Err.Description) ' Ensure we define the error SOURCE otherwise we will display this module as the source.
		End With

	End Function

	Public Function Occurances(ByVal vstrSearched As String, ByVal vstrSought As String) As Integer
		'------
		' Purpose   : Count the number of times we find the sought string within the search string.
		'------
		Dim intcount As Integer
		Dim intpos As Integer
		Dim intsoughtlength As Integer

		On Error GoTo ErrorHandler

		intsoughtlength = Len(Trim(vstrSought))

		' The search restarts one character after each match, so overlapping matches count: "aaa"
		' holds "aa" twice. An empty vstrSought matches at every position, so the result is the
		' length of vstrSearched.
		Do While (Len(vstrSearched) > 0)
			intpos = InStr(1, vstrSearched, vstrSought)

			If intpos <= 0 Then
				Exit Do
			End If

			intcount = intcount + 1
			vstrSearched = Mid(vstrSearched, (intpos + 1))
		Loop
		Occurances = intcount

		Exit Function

ErrorHandler:
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = mstr_MODULE_NAME & ".Occurances"
			.Raise(Err.Number, .Source, Err.Description) ' Ensure we define the error SOURCE otherwise we will display this module as the source.
		End With

	End Function

	''' <summary>
	''' A newly constructed DateTimeFormatInfo is culture-independent, so this returns its "/"
	''' rather than the machine's separator.
	''' </summary>
	Public Function DateSeparator() As String
		Dim dtfinfo As New System.Globalization.DateTimeFormatInfo

		DateSeparator = "/"

		On Error GoTo ErrorHandler

		DateSeparator = dtfinfo.DateSeparator
		Exit Function

ErrorHandler:
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = mstr_MODULE_NAME & ".DateSeparator"
			.Raise(Err.Number, .Source, Err.Description) ' Ensure we define the error SOURCE otherwise we will display this module as the source.
		End With

	End Function

	Public Function ValidAlpha(ByVal vintKeyAscii As Short, ByVal vblnForceUppercase As Boolean, ByVal vblnAllowSpaces As Boolean) As Short

		Dim strValidChars As String

		On Error GoTo ErrorHandler

		strValidChars = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"

		If vblnForceUppercase Then
			vintKeyAscii = Asc(UCase(Chr(vintKeyAscii)))
		End If
		' Codes of 26 and below pass unchanged. Any other non-letter returns 0, except a space
		' (32) when vblnAllowSpaces is set.
		ValidAlpha = vintKeyAscii

		If vintKeyAscii > 26 Then
			If InStr(1, strValidChars, UCase(Chr(vintKeyAscii))) = 0 Then
				ValidAlpha = 0
				If vblnAllowSpaces Then ' Check for a SPACE as the next character.
					If vintKeyAscii = 32 Then ValidAlpha = 32
				End If
			End If
		End If

		Exit Function

ErrorHandler:
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = mstr_MODULE_NAME & ".ValidAlpha"
			.Raise(Err.Number, .Source, Err.Description) ' Ensure we define the error SOURCE otherwise we will display this module as the source.
		End With

	End Function

	''' <summary>
	''' Checks the leaving date against the tax year from the last four characters of dtmDateCeased,
	''' then the year after it, then the year six before that. Only a date in none of these three
	''' reaches the range checks below.
	''' </summary>
	Public Function ValidateLeavingDate(ByVal vdatLeaving As Date, ByRef rstrMsg As String, ByRef rblnContinue As Boolean, vstrCurrentTaxYear As String) As Boolean
		On Error GoTo ErrorHandler

		ValidateLeavingDate = True

		Dim strTaxYear As String = Right(dtmDateCeased, 4)
		If Not IsDateWithinTaxYear(strTaxYear, vdatLeaving) Then ' Test the leaving date IS within the LAST Tax Year.
			strTaxYear = CInt(strTaxYear) + 1
			If Not IsDateWithinTaxYear(strTaxYear, vdatLeaving) Then ' Test the leaving date IS within the CURRENT Tax Year.
				strTaxYear = CInt(strTaxYear) - 7
				If Not IsDateWithinTaxYear(strTaxYear, vdatLeaving) Then ' Test the leaving date IS within the last 6 YEARS.
					' With dtmDateCeased ending 2016 the tax year here is 2010, so a leaving year
					' of 2009 or earlier is rejected. #1/1/1800# is exempt from this check.
					If Year(vdatLeaving) < strTaxYear And vdatLeaving <> #1/1/1800# Then
						rstrMsg = "Leave date is more than 6 years ago."
						ValidateLeavingDate = False
					End If

					strTaxYear = Right(dtmDateCeased, 4)

					'  Leaving Date shouldn't be greater than the next tax year. 
					'  TAKING CARE OF BOTH CONDITIONS THAT IS AFTER NEW TAX YEAR RUNS
					If Year(vdatLeaving) > CInt(strTaxYear) + 1 Then
						rstrMsg = "Leaving Date should be earlier than (or equal to) next tax year."
						ValidateLeavingDate = False
					End If
				End If
			End If
		End If

		Exit Function

ErrorHandler:
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".ValidateLeavingDate"
			.Raise(Err.Number, .Source, Err.Description) ' Ensure we define the error SOURCE otherwise we will display this module as the source.
		End With

	End Function

	''' <summary>
	''' The tax year runs from 6 April of vstrTaxYear to 5 April of the next year, both inclusive.
	''' For example "2016" gives 06/04/2016 to 05/04/2017. A non-numeric year makes CInt throw, and
	''' with no handler here the error reaches the caller.
	''' </summary>
	Public Function IsDateWithinTaxYear(ByVal vstrTaxYear As String, ByVal vdtmDateToCheck As Date) As Boolean
		Dim blnWithin As Boolean
		Dim dtmTaxYearStart As Date
		Dim dtmTaxYearEnd As Date
		Dim strNextYear As String
		Dim strThisYear As String = vstrTaxYear

		strNextYear = CStr(CInt(strThisYear) + 1)
		' The text is built day first, so CDate must parse it in a day-month-year culture.
		dtmTaxYearStart = CDate("06" & DateSeparator() & "04" & DateSeparator() & strThisYear)
		' The end is midnight at the start of 5 April, so a value with a later time on that day
		' falls outside.
		dtmTaxYearEnd = CDate("05" & DateSeparator() & "04" & DateSeparator() & strNextYear)

		If vdtmDateToCheck < dtmTaxYearStart Or vdtmDateToCheck > dtmTaxYearEnd Then
			blnWithin = False
		Else
			blnWithin = True
		End If

		IsDateWithinTaxYear = blnWithin
	End Function

End Module
