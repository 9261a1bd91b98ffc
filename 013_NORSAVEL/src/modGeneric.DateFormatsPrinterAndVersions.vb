' Shared helpers on the modGeneric module for number and date text, address and name splitting,
' e-mail and file-name checks, tax-year and pay-period lookups, and database and executable
' version strings. Most procedures trap errors and either raise them again with the Source renamed
' from the project name to "modGeneric.<procedure>", or pass them to DisplayErrorMessage. When
' DisplayErrorMessage handles the error, the Boolean result stays False. The date helpers build
' their patterns from DateSeparator, so the masks, formats and sentinel dates all share one
' separator. The version helpers read either the configured database version in gobjGlobalData or
' the running assembly.
Imports System.Globalization

Partial Module modGeneric
#Region "Formatting"
	''' <summary>
	''' Only the first digit after the point is read, so the cases compare against tenths.
	''' </summary>
	Public Function FormatTemperature(intThisTemperature As Double) As Object
26550:		intThisTemperature = FormatNumber(intThisTemperature, 3)
		' The three-decimal rounding is stored back into the Double, which Split turns back into
		' text. For 12.34 this gives "12" and "34", and the tenth digit 3 selects ".5", giving
		' "12.5". A whole number such as 12 has no point, so UBound is 0 and the result stays the
		' FormatNumber text.
		Dim strArray() As String
26555:		strArray = Split(intThisTemperature, ".")
26560:		FormatTemperature = FormatNumber(intThisTemperature, 3)
26570:		If UBound(strArray) > 0 Then
26575:			Select Case CInt(Left$(strArray(1), 1))
				' Tenths of 1 or 2 round down to ".0". A tenth of 0, as in 12.04, matches no case
				' and leaves the three-decimal text "12.040" as the result.
				Case 1, 2
26580:				FormatTemperature = strArray(0) & ".0"
				Case 3 To 7
26585:						FormatTemperature = strArray(0) & ".5"
				Case Is >= 8
					' Carries into the whole part, so 12 with a fraction of .8 or more becomes "13.0".
					FormatTemperature = CInt(strArray(0)) + 1 & ".0"
			End Select
		End If
	END_FUNC:
		Exit Function
	End Function
	''' <summary>
	''' Builds a format mask with one leading zero and vlngDecimalPlaces trailing zeros, then passes
	''' the Double value of vstrToRound and the mask to FormatString. For 2 places the mask is
	''' "#############0.00". For 0 places the loop never runs and no point is added.
	''' </summary>
	Public Function RoundDecimalPlaces(ByVal vstrToRound As String, ByVal vlngDecimalPlaces As Integer) As String
		Dim lngDecimalPosition As Integer
		Dim strMask As String
		Dim iLoop As Integer
		Dim fSeperator As Boolean
		Const PROCEDURE_NAME = "RoundDecimalPlaces"
12555:		On Error GoTo ErrHandler

12560:		lngDecimalPosition = InStr(1, vstrToRound, ".")

12565:		strMask = "#############0"
		' The flag lets the point go in only before the first zero, not once per place.
		fSeperator = True
12570:		For iLoop = 1 To vlngDecimalPlaces
12575:			If fSeperator = True Then
12580:				strMask = strMask & "."
			End If
12585:			fSeperator = False
12590:			strMask = strMask & "0"
12595:		Next iLoop

12600:		RoundDecimalPlaces = FormatString(CDbl(vstrToRound), strMask)

	FuncExit:
		Exit Function
' Errors whose Source is still the project name get the module and procedure name before being
' raised again, so the caller's handler sees where the failure happened. Errors already tagged by
' a deeper call keep their Source.
ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	''' <summary>
	''' Counts days since 31 December 1951 as the difference of OLE Automation dates, so 1 January
	''' 1952 gives 1. CDate parses the base date string in the current culture. The "000" result is
	''' converted to the Integer return value, so leading zeros do not reach the caller.
	''' </summary>
	Public Function CDate2Julian(ByRef MyDate As Date) As Integer
		Dim dtmDate As Date
		Const PROCEDURE_NAME = "CDate2Julian"
12605:		On Error GoTo ErrHandler

12610:		dtmDate = CDate("31/12/1951")

12615:		CDate2Julian = FormatString(CStr(MyDate.ToOADate - dtmDate.ToOADate), "000")

	FuncExit:
		Exit Function
ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	''' <summary>
	''' Counts days from 1 January of the year of Today, not of MyDate's year. So 1 January gives 0,
	''' 2 January gives 1, and a date in an earlier year gives a negative count.
	''' </summary>
	Public Function CDate2JulianThisYear(ByRef MyDate As Date) As Integer
		Dim dtmDate As Date
		Const PROCEDURE_NAME = "CDate2JulianThisYear"
12620:		On Error GoTo ErrHandler

12625:		dtmDate = CDate("01/01/" & Year(Today))

12630:		CDate2JulianThisYear = FormatString(CStr(MyDate.ToOADate - dtmDate.ToOADate), "000")

	FuncExit:
		Exit Function
ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	Public Function SplitAddressLine(vstrAgentAddressLine As String, ByRef rstrAddressLine1 As String, ByRef rstrAddressLine2 As String, ByRef rstrAddressLine3 As String, ByRef rstrAddressLine4 As String, ByVal vlngLenofString As Integer) As Boolean
		Dim lngPosition As Integer
		Dim lngNewPos1 As Integer
		Dim lngNewPos2 As Integer
		Dim lngNewPos3 As Integer
		Const PROCEDURE_NAME = "SplitAddressLine"
12635:		On Error GoTo ErrHandler

		'Get position of space nearest to vlngLenofString then split.
12640:		lngPosition = vlngLenofString
12645:		If Len(vstrAgentAddressLine) > lngPosition Then
			For lngPosition = lngPosition To 1 Step -1
				' InStrRev searches back from lngPosition, so the first pass takes the last space
				' at or before vlngLenofString. Later passes only repeat that search from an
				' earlier point.
				lngNewPos1 = InStrRev(vstrAgentAddressLine, " ", lngPosition)
				If lngNewPos1 > 0 Then
					rstrAddressLine1 = Left$(vstrAgentAddressLine, lngNewPos1)
					Exit For
				End If
			Next 
12650:		Else
12655:			rstrAddressLine1 = vstrAgentAddressLine
12660:			GoTo END_FUNC
		End If

12665:		lngPosition = vlngLenofString + lngNewPos1
12670:		If Len(vstrAgentAddressLine) > lngPosition Then
			' Each later window ends one line length past the previous break, and only a space
			' beyond that break counts. Mid$ starts at the previous break, so Trim$ drops its
			' leading space.
			For lngPosition = lngPosition To lngNewPos1 + 1 Step -1
				lngNewPos2 = InStrRev(vstrAgentAddressLine, " ", lngPosition)
				If lngNewPos2 > lngNewPos1 Then
12675:					rstrAddressLine2 = Trim$(Mid$(vstrAgentAddressLine, lngNewPos1, lngNewPos2 - lngNewPos1))
					Exit For
				End If
			Next 
12680:		Else
12685:			rstrAddressLine2 = Trim$(Mid$(vstrAgentAddressLine, lngNewPos1 + 1))
12690:			GoTo END_FUNC
		End If

12695:		lngPosition = vlngLenofString + lngNewPos2
12700:		If Len(vstrAgentAddressLine) > lngPosition Then
			For lngPosition = lngPosition To lngNewPos2 + 1 Step -1
				lngNewPos3 = InStrRev(vstrAgentAddressLine, " ", lngPosition)
				If lngNewPos3 > lngNewPos2 Then
12705:					rstrAddressLine3 = Trim$(Mid$(vstrAgentAddressLine, lngNewPos2, lngNewPos3 - lngNewPos2))
					Exit For
				End If
			Next 
12710:		Else
12715:			rstrAddressLine3 = Trim$(Mid$(vstrAgentAddressLine, lngNewPos2 + 1))
12720:			GoTo END_FUNC
		End If

12725:		rstrAddressLine4 = Trim$(Mid$(vstrAgentAddressLine, lngNewPos3 + 1))

		SplitAddressLine = True
	END_FUNC:
		Exit Function
ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	''' <summary>
	''' Takes the first space-separated token from GetNextStr as forename 1. Forename 2 comes from a
	''' second GetNextStr call, but only when vstrForename still holds text after the first call.
	''' Because vstrForename is ByVal, any change GetNextStr makes to it stays within this call.
	''' </summary>
	Public Function GetForenames(ByVal vstrForename As String, ByRef rstrForename1 As String, ByRef rstrForename2 As String) As Boolean
		Const PROCEDURE_NAME = "GetForenames"
12730:		On Error GoTo ErrHandler
12735:		rstrForename1 = GetNextStr(vstrForename, " ")
12740:		If Len(vstrForename) > 0 Then
12745:			rstrForename2 = GetNextStr(vstrForename, " ")
12750:		Else
12755:			rstrForename2 = ""
		End If
		GetForenames = True
	FuncExit:
		Exit Function
ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
#End Region
#Region "Date mask & Date"
	''' <summary>
	''' A newly constructed DateTimeFormatInfo is culture-independent, so the separator comes from
	''' the invariant culture rather than the user's regional settings.
	''' </summary>
	Public Function DateSeparator() As String
		Dim objDateTimeFormatInfo As DateTimeFormatInfo
		Dim strDateSeparator As String = "/"
		Const PROCEDURE_NAME = "DateSeparator"
		objDateTimeFormatInfo = New DateTimeFormatInfo

12760:		On Error GoTo ErrHandler
12765:		DateSeparator = objDateTimeFormatInfo.DateSeparator

	FuncExit:
		Exit Function
ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	''' <summary>
	''' With a "/" separator this gives "##/##/####": two digits each for day and month and four for
	''' the year.
	''' </summary>
	Public Function DateMask() As String
		Return "##" & DateSeparator() & "##" & DateSeparator() & "####"
	End Function
	Public Function BacsDateFormat() As String
		' Same order as DateFormat but with a two-digit year, such as "dd/MM/yy".
		Return "dd" & DateSeparator() & "MM" & DateSeparator() & "yy"
	End Function
	Public Function DateFormat() As String
		Return "dd" & DateSeparator() & "MM" & DateSeparator() & "yyyy"
	End Function
	''' <summary>
	''' The string is converted to Date on return under the current culture. With day and month both
	''' 01, the result is 1 January 2100 in either day-first or month-first order.
	''' </summary>
	Public Function AEODateNotDefined() As Date
		Return "01" & DateSeparator() & "01" & DateSeparator() & "2100"
	End Function
	''' <summary>
	''' Returns the text of a blank date field as an Object rather than a Date: two spaces each for
	''' day and month and nothing for the year.
	''' </summary>
	Public Function DateEmpty() As Object
		Return "  " & DateSeparator() & "  " & DateSeparator() & ""
	End Function
	''' <summary>
	''' Converted the same way as AEODateNotDefined, giving 1 January 1800.
	''' </summary>
	Public Function DateNotDefined() As Date
		Return "01" & DateSeparator() & "01" & DateSeparator() & "1800"
	End Function
#End Region
	Public Function SetCrystalPrinter(ByRef robjCrystalReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByRef vstrPrinterName As String) As Boolean
		SetCrystalPrinter = True
	End Function
	''' <summary>
	''' Reads a comma-separated buffer: the text before the first comma is the driver, and the text
	''' between the first and second commas is the port, so "drv,LPT1:," gives "drv" and "LPT1:".
	''' Both outputs are cleared first. A buffer with no comma yields two empty strings, and one
	''' with a single comma yields only the driver.
	''' </summary>
	Private Sub GetDriverAndPort(ByVal Buffer As String, ByRef DriverName As String, ByRef PrinterPort As String)

		Dim WhereIsIt As Short
		Dim WhereIsPort As Short
		Const PROCEDURE_NAME As String = "GetDriverAndPort"
		DriverName = ""
		PrinterPort = ""
13260:		On Error GoTo ErrHandler

		WhereIsIt = InStr(Buffer, ",")  ' if we find a coma ...there's the driver name ;)
13265:		If WhereIsIt > 0 Then
			DriverName = Left$(Buffer, (WhereIsIt - 1))
13270:			WhereIsPort = InStr(WhereIsIt + 1, Buffer, ",")  ' if we find a coma ...there's the port
13275:			If WhereIsPort > 0 Then PrinterPort = Mid$(Buffer, WhereIsIt + 1, WhereIsPort - WhereIsIt - 1)
		End If

		Exit Sub

ErrHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric." & PROCEDURE_NAME
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub
	Public Function GetDefaultPrinterName(ByRef rstrPrinterName As String) As Boolean

	End Function
	''' <summary>
	''' An empty address counts as valid. Otherwise the checks run in order, and the first failure
	''' makes the result False. The checks are: an '@' is present, the text is at least five
	''' characters, a '.' comes after the '@', the text does not end in '.', the '@' is not first,
	''' no '.' follows the '@' directly, and there is only one '@'. When no '.' follows the '@',
	''' InStr returns 0, which is below lngAtPosition, so "ab@cd" fails.
	''' </summary>
	Public Function ValidateEmailAddress(ByVal vstrEmailAddress As String) As Boolean
		Dim vReturnValue
		Dim lngAtPosition As Integer
		Dim objGenericClass As GalneRen.Generic.clsString
		Const PROCEDURE_NAME As String = "ValidateEmailAddress"
		objGenericClass = New GalneRen.Generic.clsString
13280:		On Error GoTo ErrHandler

13285:		vReturnValue = True

13290:		If Len(vstrEmailAddress) > 0 Then
			'first check there is an '@' symbol
13295:			lngAtPosition = InStr(1, vstrEmailAddress, "@")
13300:			If lngAtPosition = 0 Then
13305:				vReturnValue = False
13310:			ElseIf Len(vstrEmailAddress) < 5 Then
				vReturnValue = False
13315:			ElseIf InStr(lngAtPosition, vstrEmailAddress, ".") < lngAtPosition Then
				vReturnValue = False
			ElseIf Right$(vstrEmailAddress, 1) = "." Then
				vReturnValue = False
			ElseIf InStr(vstrEmailAddress, "@") < 2 Then 'dont allow email address to start with '@'
				vReturnValue = False
13320:			ElseIf vstrEmailAddress.Substring(lngAtPosition, 1) = "." Then
13325:				vReturnValue = False
13326:			ElseIf objGenericClass.GetNumberOfOccurances(vstrEmailAddress, "@") > 1 Then
13327:				vReturnValue = False
			End If

13330:		End If
13335:		ValidateEmailAddress = vReturnValue
	FuncExit:
		Exit Function
ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Strips every listed character from rstrFileName in place and returns True only when at least
	''' one listed character was found. Double quotes are stripped afterwards without changing the
	''' result, so a name whose only bad character is a quote returns False. Characters listed twice
	''' do no harm, as the second pass finds none left.
	''' </summary>
	Public Function RemoveIllegalFileNameCharacters(ByRef rstrFileName As String) As Boolean
		Dim strIllegalCharacters As String
		Dim iLoop As Short
		Dim bIllegalCharactersFound As Boolean
		Const PROCEDURE_NAME As String = "RemoveIllegalFileNameCharacters"

13340:		On Error GoTo ErrHandler

13345:		strIllegalCharacters = "?\/:*<>|^_+={}[]:;~#<>?¬"

13350:		bIllegalCharactersFound = False

		'first loop around removing standard illegal characters
13355:		For iLoop = 1 To Len(strIllegalCharacters)
13360:			If InStr(1, rstrFileName, Mid$(strIllegalCharacters, iLoop, 1)) > 0 Then
13365:				bIllegalCharactersFound = True
13370:				rstrFileName = Replace(rstrFileName, Mid$(strIllegalCharacters, iLoop, 1), "")
			End If
13375:		Next iLoop

13380:		If InStr(rstrFileName, Chr(34)) > 0 Then
13385:			rstrFileName = Replace(rstrFileName, Chr(34), "")
		End If

13390:		RemoveIllegalFileNameCharacters = bIllegalCharactersFound

		Exit Function

ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			' This handler shows the error instead of raising it, so the function returns False
			' and rstrFileName keeps any removals made before the failure.
			Call DisplayErrorMessage(Err)
		End With
	End Function

	''' <summary>
	''' The tax year starts on 6 April. A date before 6 April of its own year belongs to the tax
	''' year that began in the previous calendar year. So 5 April 2024 gives "2023-2024", and 6
	''' April 2024 gives "2024-2025".
	''' </summary>
	Public Function GetTaxYear(ByVal vdtmDate As Date) As String
		Dim lngNextTaxYear As Integer
		Dim strTaxStartDate As String
		' Set to the date text length minus six. For a ten-character date such as "06/04/2024"
		' this is 4, so Right$ below reads the four-digit year.
		Dim lngYear As Integer
		Const PROCEDURE_NAME As String = "GetTaxYear"

13395:		On Error GoTo ErrHandler

13400:		strTaxStartDate = FormatString(vdtmDate, DateFormat)
13405:		lngYear = Len(CStr(vdtmDate)) - 6

13410:		lngNextTaxYear = Val(Right$(strTaxStartDate, 4))

13415:		If vdtmDate < CDate("06" & DateSeparator() & "04" & DateSeparator() & Right$(vdtmDate, lngYear)) Then
13420:			GetTaxYear = CStr(lngNextTaxYear - 1) & "-" & CStr(lngNextTaxYear)
13425:		Else
13430:			GetTaxYear = CStr(lngNextTaxYear) & "-" & CStr(lngNextTaxYear + 1)
		End If

		Exit Function

ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Appends every character except '.' to rstrNumberWithDecimalRemoved, which is not cleared
	''' first, so the caller must pass it empty. "12.50" then gives "1250" and True. Every point is
	''' dropped, not just the first.
	''' </summary>
	Public Function RemoveDecimalPoint(ByVal rstrNumber As String, ByRef rstrNumberWithDecimalRemoved As String) As Boolean
		Dim iLoop As Short
		Dim bDecimalFound As Boolean

		Const PROCEDURE_NAME As String = "RemoveDecimalPoint"

13436:		On Error GoTo ErrHandler

13440:		bDecimalFound = False
13445:		For iLoop = 1 To Len(rstrNumber)
13450:			If Mid$(rstrNumber, iLoop, 1) = "." Then
13455:				bDecimalFound = True
13460:			Else
13465:				rstrNumberWithDecimalRemoved = rstrNumberWithDecimalRemoved & Mid$(rstrNumber, iLoop, 1)
			End If
13475:		Next

13480:		RemoveDecimalPoint = bDecimalFound

	FuncExit:
		Exit Function

ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			' Errors are shown rather than raised, so the function returns False with whatever was
			' appended so far.
			Call DisplayErrorMessage(Err)
		End With
	End Function

	''' <summary>
	''' Splits the configured version at its first two dots, so "3.7.12" returns "3.07" and sets
	''' rlngMinor to 7. Without a second dot, rlngMinor keeps the value the caller passed in.
	''' Without any dot, the major part is empty.
	''' </summary>
	Public Function DatabaseMajorMinorVersion(ByRef rlngMinor As Integer) As String
		Dim strDBMajorMinorVersion As String
		Dim lngVPos As Integer
		Dim strDBMajorVersion As String
		strDBMajorMinorVersion = ""
		strDBMajorVersion = ""

		Const PROCEDURE_NAME As String = "DatabaseMajorMinorVersion"

13485:		On Error GoTo ErrHandler

13490:		strDBMajorMinorVersion = gobjGlobalData.CurrentConfiguration.Version
13495:		lngVPos = InStr(1, strDBMajorMinorVersion, ".")
		'Major version
13500:		If lngVPos > 0 Then
13505:			strDBMajorVersion = Left$(strDBMajorMinorVersion, lngVPos - 1)
13510:			strDBMajorMinorVersion = Mid$(strDBMajorMinorVersion, lngVPos + 1)
		End If
		'Minor version
13515:		lngVPos = InStr(1, strDBMajorMinorVersion, ".")
13520:		If lngVPos > 0 Then
13525:			rlngMinor = CInt(Left$(strDBMajorMinorVersion, lngVPos - 1))
		End If
13530:		strDBMajorMinorVersion = strDBMajorVersion & "." & FormatString(rlngMinor, "00")

13535:		DatabaseMajorMinorVersion = strDBMajorMinorVersion

	FuncExit:
		Exit Function

ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Splits the same way as DatabaseMajorMinorVersion but keeps the text after the second dot as
	''' the revision, so "3.7.12" becomes "3.07.12". Missing parts reach FormatString as empty
	''' strings.
	''' </summary>
	Public Function DatabaseVersion() As String
		Dim lngVPos As Integer
		Dim strDBVersion As String
		Dim strDBMajorVersion As String
		Dim strDBMinorVersion As String
		Dim strRevisionNumber As String
		strDBVersion = ""
		strDBMajorVersion = ""
		strDBMinorVersion = ""
		strRevisionNumber = ""

		Const PROCEDURE_NAME As String = "DatabaseVersion"

13540:		On Error GoTo ErrHandler

		'get value from Config
13545:		strDBVersion = gobjGlobalData.CurrentConfiguration.Version
13550:		lngVPos = InStr(1, strDBVersion, ".")
		'if can find major version
13555:		If lngVPos > 0 Then
13560:			strDBMajorVersion = Left$(strDBVersion, lngVPos - 1)
13565:			strDBVersion = Mid$(strDBVersion, lngVPos + 1)
		End If
13570:		lngVPos = InStr(1, strDBVersion, ".")
		'If get past major and can now find minor version
13575:		If lngVPos > 0 Then
13580:			strDBMinorVersion = Left$(strDBVersion, lngVPos - 1)
13585:			strRevisionNumber = Mid$(strDBVersion, lngVPos + 1)
		End If

13590:		strDBVersion = strDBMajorVersion & "." & FormatString(strDBMinorVersion, "00") & "." & FormatString(strRevisionNumber, "00")

13595:		DatabaseVersion = strDBVersion

	FuncExit:
		Exit Function

ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function
	Public Function EXEVersion() As String
		Dim strResult As String
		Const PROCEDURE_NAME As String = "EXEVersion"
13600:		On Error GoTo ErrHandler

		'get value from the assembly
13605:		strResult = My.Application.Info.Version.Major & "." & FormatString(My.Application.Info.Version.Minor, "00") & "." & FormatString(My.Application.Info.Version.Build, "00")

13610:		EXEVersion = strResult

	FuncExit:
		Exit Function

ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	Public Function EXEVersionFull() As String
		Dim strResult As String
		Const PROCEDURE_NAME As String = "EXEVersionFull"
13615:		On Error GoTo ErrHandler

		'get value from the assembly
13620:		strResult = My.Application.Info.Version.Major & "." & FormatString(My.Application.Info.Version.Minor, "00") & "." & FormatString(My.Application.Info.Version.Build, "00") & "." & FormatString(My.Application.Info.Version.Revision, "00")

13625:		EXEVersionFull = strResult

	FuncExit:
		Exit Function

ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	Public Function EXEMajorMinorVersion(ByRef rlngMinorVersion As Integer, Optional ByRef rlngPrivatePart As Long = 0) As String
		Dim strEXEMajorMinorVersion As String
		Dim objFileVersionInfo As System.Diagnostics.FileVersionInfo
		Dim strFilename As String
		Dim strEXEFileName As String
		Dim strDirectory As String
		Dim strMajor As String
		Dim strMinor As String
		Dim strPrivate As String
		Dim strBuild As String
		Const PROCEDURE_NAME As String = "EXEMajorMinorVersion"

13630:		On Error GoTo ErrHandler

13635:		strDirectory = My.Application.Info.DirectoryPath
13640:		strEXEFileName = My.Application.Info.AssemblyName & ".exe"
13645:		strFilename = strDirectory & "\" & strEXEFileName
13650:		objFileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(strFilename)
13655:		strMajor = objFileVersionInfo.FileMajorPart
13660:		strMinor = objFileVersionInfo.FileMinorPart
13665:		strPrivate = objFileVersionInfo.FilePrivatePart
13670:		strBuild = objFileVersionInfo.FileBuildPart
13675:		rlngPrivatePart = objFileVersionInfo.FilePrivatePart
13680:		rlngMinorVersion = CInt(FormatString(strMinor, "000"))
13685:		strEXEMajorMinorVersion = strMajor & "." & FormatString(strMinor, "00")

13690:		EXEMajorMinorVersion = strEXEMajorMinorVersion

	FuncExit:
		Exit Function

ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Maps a pay period to a two-digit calendar month, with period 1 as April. Periods up to 9 add
	''' three, so 1 gives "04". Later periods subtract nine, so 10 gives "01" and 12 gives "03". It
	''' returns True for any input; 0 gives "03" and 13 gives "04".
	''' </summary>
	Public Function ReturnMonthFromPayPeriodForQuartTaxReport(ByVal vlngPayPeriod As Long, ByRef rstrMonth As String) As Boolean
		If vlngPayPeriod <= 9 Then
			rstrMonth = CStr(vlngPayPeriod + 3)
		ElseIf vlngPayPeriod > 9 Then
			rstrMonth = CStr(vlngPayPeriod - 9)
		End If
		If rstrMonth.Length = 1 Then
			rstrMonth = "0" & rstrMonth
		End If
		Return True
	End Function

	''' <summary>
	''' Names the month with period 1 as May through period 12 as April, one month later than the
	''' two-digit mapping above. A period outside 1 to 12 leaves rstrMonth unchanged and still
	''' returns True.
	''' </summary>
	Public Function ReturnMonthFromPayPeriod(ByRef rstrMonth As String, ByVal vlngPayPeriod As Integer) As Boolean
		Const PROCEDURE_NAME As String = "ReturnMonthFromPayPeriod"
		On Error GoTo ErrHandler

		Select Case vlngPayPeriod
			Case 1
				rstrMonth = "May"
			Case 2
				rstrMonth = "June"
			Case 3
				rstrMonth = "July"
			Case 4
				rstrMonth = "August"
			Case 5
				rstrMonth = "September"
			Case 6
				rstrMonth = "October"
			Case 7
				rstrMonth = "November"
			Case 8
				rstrMonth = "December"
			Case 9
				rstrMonth = "January"
			Case 10
				rstrMonth = "February"
			Case 11
				rstrMonth = "March"
			Case 12
				rstrMonth = "April"
		End Select

		ReturnMonthFromPayPeriod = True
		Exit Function

ErrHandler:
		With Err
			If UCase$(.Source) = "NORSAVEL" Then
				.Source = "modGeneric." & PROCEDURE_NAME
			End If
			' Errors are shown rather than raised, so the function returns False.
			Call DisplayErrorMessage(Err)
		End With

	End Function

End Module
