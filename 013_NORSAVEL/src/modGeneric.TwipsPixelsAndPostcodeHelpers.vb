Option Strict Off
Option Explicit On

Imports System
Imports System.Collections
Imports System.Security
Imports System.Text.RegularExpressions
Imports System.Reflection
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Printing
Imports VELRERIX
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module modGeneric

    '**************************************************
    'Generic module to bring together generic functions and
    'subroutines
    '**************************************************

    Public Function ReturnMonthFromPayslipDate(ByVal vdatPayslipDate As Date, ByRef rlngTaxMonth As Integer) As Boolean
        '**************************************************
        'This function works out what month the pay month start date falls
        'in, and what the month number is.
        'It should ONLY be used for MONTHLY pay frequency
        '**************************************************
        On Error GoTo ErrLabel

        'default
        rlngTaxMonth = 1

        'April
        If CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/04/20" & "1718".Substring(0, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/05/20" & "1718".Substring(0, 2))) Then
            ' Bands run from the 6th of one month to the 5th of the next, with years taken from
            ' "1718": "17" up to the December band's start, "18" after it. For example, 20 January
            ' 2018 gives month 10. A date before 6 April 2017 matches no band and keeps the
            ' default of 1.
            rlngTaxMonth = 1
            'May
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/05/20" & "1718".Substring(0, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/06/20" & "1718".Substring(0, 2))) Then
            rlngTaxMonth = 2
            'June
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/06/20" & "1718".Substring(0, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/07/20" & "1718".Substring(0, 2))) Then
            rlngTaxMonth = 3
            'July
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/07/20" & "1718".Substring(0, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/08/20" & "1718".Substring(0, 2))) Then
            rlngTaxMonth = 4
            'August
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/08/20" & "1718".Substring(0, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/09/20" & "1718".Substring(0, 2))) Then
            rlngTaxMonth = 5
            'September
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/09/20" & "1718".Substring(0, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/10/20" & "1718".Substring(0, 2))) Then
            rlngTaxMonth = 6
            'October
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/10/20" & "1718".Substring(0, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/11/20" & "1718".Substring(0, 2))) Then
            rlngTaxMonth = 7
            'November
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/11/20" & "1718".Substring(0, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/12/20" & "1718".Substring(0, 2))) Then
            rlngTaxMonth = 8
            'December
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/12/20" & "1718".Substring(0, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/1/20" & "1718".Substring(2, 2))) Then
            ' This upper bound is the first band to switch to the second year ("18"), so the band
            ' spans the year end.
            rlngTaxMonth = 9
            'January
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/01/20" & "1718".Substring(2, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/02/20" & "1718".Substring(2, 2))) Then
            rlngTaxMonth = 10
            'February
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/02/20" & "1718".Substring(2, 2))) And _
        CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("05/03/20" & "1718".Substring(2, 2))) Then
            rlngTaxMonth = 11
            'March
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/03/20" & "1718".Substring(2, 2))) Then
            ' March has no upper bound, so every later date, even in a following year, gives 12.
            rlngTaxMonth = 12
        End If

        ReturnMonthFromPayslipDate = True

        Exit Function

ErrLabel:
        With Err()
            ' Source is replaced only when it still holds the bare project name, so a more
            ' specific source set deeper down is kept. The error is then raised again to the
            ' caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.ReturnMonthFromWeekNo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function GetStartPayWM(ByVal vdtmDateJoined As Date, ByVal vlngPKCompany As Long, ByVal vlngFKPayFrequency As Long) As Long
        '****************************************
        'This subroutine gets the start of the PYT (for monthly, quarterly, 6-monthly or annual pay freq,
        'or PWT for weekkly, 2-weekly or 4-weekly pay freq)
        '****************************************

        Dim lclsLUPayFrequencys As clsLUPayFrequencys

        On Error GoTo ErrLabel

        'initialisation
        lclsLUPayFrequencys = New clsLUPayFrequencys

        'get pay freq
        With gobjVELRERIX
            If .TorteTecSelectEntity("LUPayFrequency", vlngFKPayFrequency, lclsLUPayFrequencys) Then
                ' The name is matched exactly and case-sensitively. A name not listed here, or a
                ' failed lookup, leaves the result at its Long default of 0.
                Select Case lclsLUPayFrequencys(1).PayFrequency
                    Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                        'For these pay frequencies, the pay year technically starts on
                        'the taxyear start date
                        GetStartPayWM = GetPayslipDateMonthNoFromDate(vdtmDateJoined, vlngPKCompany)
                        ' The month number from the join date must be worked out first, because
                        ' this call adjusts it for the given frequency.
                        GetStartPayWM = GetMonthForMonthlyVariations(lclsLUPayFrequencys(1).PayFrequency, GetStartPayWM)
                    Case "Weekly"
                        'For these pay frequencies, the pay year starts on the start
                        'pay week, The 1st April is not the pay_year_start relavant to these pay frequencies
                        GetStartPayWM = GetPayslipDateWeekNoFromDate(vdtmDateJoined, vlngPKCompany)
                    Case "2-weekly"
                        GetStartPayWM = GetPayslipDateTwoWeekNoFromDate(vdtmDateJoined, vlngPKCompany)
                    Case "4-weekly"
                        GetStartPayWM = GetPayslipDateFourWeekNoFromDate(vdtmDateJoined, vlngPKCompany)
                End Select
            End If
        End With
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.GetStartPayWM"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function ReturnMonthFromWeekNo(ByVal vlngTxWeek As Integer, ByRef rlngTaxMonth As Integer) As Boolean
        '**************************************************
        'This function works out what month the tax week falls
        'in, and what the month number is.
        'It should ONLY be used for WEEKLY pay frequency
        '**************************************************
        On Error GoTo ErrLabel
        ' Months 3, 6, 8 and 12 take five weeks or more, as in SetNewTaxWM. For example,
        ' week 13 gives month 3 and week 14 gives month 4.
        Select Case vlngTxWeek
            Case 1 To 4
                rlngTaxMonth = 1
            Case 5 To 8
                rlngTaxMonth = 2
            Case 9 To 13
                rlngTaxMonth = 3
            Case 14 To 17
                rlngTaxMonth = 4
            Case 18 To 21
                rlngTaxMonth = 5
            Case 22 To 26
                rlngTaxMonth = 6
            Case 27 To 30
                rlngTaxMonth = 7
            Case 31 To 35
                rlngTaxMonth = 8
            Case 36 To 39
                rlngTaxMonth = 9
            Case 40 To 43
                rlngTaxMonth = 10
            Case 44 To 47
                rlngTaxMonth = 11
            ' Any week number outside the listed ranges leaves rlngTaxMonth unchanged, yet the
            ' function still returns True.
            Case 48 To 54, 56
                'for a normal year we could just have up to 53 x tax weeks
                'but for 2004 remember we now have 54 tax weeks!
                rlngTaxMonth = 12
        End Select

        ReturnMonthFromWeekNo = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.ReturnMonthFromWeekNo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function Binary2Long(ByVal StrIn As String) As Integer
        Dim StrTemp As String
        Dim Lng_Res As Integer
        Dim Ctr As Integer


        StrTemp = StrIn

        Lng_Res = 0
        For Ctr = 1 To Len(StrTemp)
            ' Each character shifts the total left one binary place. "1011" gives
            ' ((1*2+0)*2+1)*2+1 = 11. An empty string gives 0, and a non-numeric character makes
            ' CInt raise.
            Lng_Res = (Lng_Res * 2) + CInt(Mid(StrTemp, Ctr, 1))
        Next

        Binary2Long = Lng_Res
    End Function

    Public Function LastDayOfMonth(ByVal vstrMonth As String, ByVal vblnIsLeapYear As Boolean) As Integer
        '***********************************************
        'Function to return the numeric last day of a month.
        'The function is passed the numeric month value (April = 4) and
        'returns April = 30
        '************************************************

        vstrMonth = UCase(vstrMonth)

        ' The month is upper-cased first, so text is matched regardless of case. Anything not
        ' listed, including unknown text, returns 31.
        Select Case vstrMonth
            'September
            Case "SEP", "APR", "JUN", "NOV", "SEPTEMBER", "APRIL", "JUNE", "NOVEMBER", "9", "4", "6", "11"
                LastDayOfMonth = 30
                'February
            Case "FEB", "FEBRUARY", "2"
                If vblnIsLeapYear = True Then
                    LastDayOfMonth = 29
                Else
                    LastDayOfMonth = 28
                End If
            Case Else
                LastDayOfMonth = 31
        End Select

    End Function

    Public Function GetPCName() As String
        '*****************************************
        'This function retrieves the windows
        'computer name
        '*****************************************
        Dim lintLenString As Integer
        Dim lstrGetName As String

        lstrGetName = Space(255)
        lintLenString = 255
        apiGetComputerName(lstrGetName, lintLenString)

        'Windows 95/98 returns a "null terminated" string, so
        'strip away terminating "null"
        '(Windows NT4 returns a non-terminated string)
        GetPCName = StripTerminator(lstrGetName)

    End Function

    Private Function StripTerminator(ByRef sString As String) As String
        '******************************************
        'This function gets called by GetPCName() above
        '******************************************
        StripTerminator = Left(sString, InStr(sString, Chr(0)) - 1)
    End Function

    Public Function FormatString(ByVal vstrToFormat As String, ByVal vstrStyle As String) As String
        '**************************************************
        'This function returns a formatted string
        '*************************************************
        Dim lstrToReturn As String
        lstrToReturn = ""
        Try
            ' On any error the message is shown and "" is returned, never a partial result.
            lstrToReturn = VB6.Format(vstrToFormat, vstrStyle)
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            FormatString = lstrToReturn
        End Try

    End Function

    Public Function GetItemStringNET(ByVal ctl As System.Windows.Forms.Control, ByVal vlngCount As Long) As String
        '***************************************
        'This routine gets the string for a control based on the
        'actual index supplied.  The main usage is for combo
        'boxes
        '***************************************
        Dim lstrItemstring As String
        lstrItemstring = ""
        Try
            ' The index is passed through CInt, so a value beyond Integer range raises and is
            ' reported, and "" is returned.
            lstrItemstring = VB6.GetItemString(ctl, CInt(vlngCount))
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            GetItemStringNET = lstrItemstring
        End Try


    End Function
    Public Function TwipsPerPixelXNET(ByVal vlngXNumber As Long) As Long
        Try
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' The value is returned unchanged, with no scaling.
            TwipsPerPixelXNET = vlngXNumber
        End Try
    End Function
    Public Function TwipsPerPixelYNET(ByVal vlngYNumber As Long) As Long
        Try
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            TwipsPerPixelYNET = vlngYNumber
        End Try
    End Function

    Public Function TwipsToPixelsXNET(ByVal vlngXNumber As Long) As Long
        Try
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' Divides by a fixed 15 twips per pixel, which is 1440 twips per inch at 96 DPI. The
            ' actual screen DPI is not read. 1500 twips gives 100 pixels, and CLng rounds halves
            ' to even, so 337 twips (22.47) gives 22.
            TwipsToPixelsXNET = CLng(vlngXNumber / 15)
        End Try
    End Function

    Public Function TwipsToPixelsYNET(ByVal vlngYNumber As Long) As Long
        Try
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            TwipsToPixelsYNET = CLng(vlngYNumber / 15)
        End Try
    End Function

    Public Function PixelsToTwipsXNET(ByVal vlngXNumber As Long) As Long
        Try
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            PixelsToTwipsXNET = vlngXNumber
        End Try
    End Function

    Public Function PixelsToTwipsYNET(ByVal vlngXNumber As Long) As Long
        Try
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            PixelsToTwipsYNET = vlngXNumber
        End Try
    End Function

    Public Function GetTheme() As String
        Dim strTheme As String
        Dim name As String = "no theme"

        strTheme = ""
        Try
            ' GetValue returns "no theme" when the key exists but the value does not, and Nothing
            ' when the key is missing. CStr turns Nothing into "".
            strTheme = CStr(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Themes", "CurrentTheme", name))
        Catch ex As Exception
            ' Only this exception is passed over silently. Any other is shown in a message box,
            ' and "" is returned.
            If ex.Message = "Registry key name must start with a valid base key name." Then
                ' continue
            Else
                MsgBox(ex.Message)
            End If

        Finally
            GetTheme = strTheme
        End Try

        'HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Themes

        'Blue theme: C:\WINDOWS\Resources\Themes\Luna\Luna.msstyles

        'Olive Green theme: C:\WINDOWS\Resources\Themes\Luna\Renew.msstyles

        'Silver theme: C:\WINDOWS\Resources\Themes\Luna\Metallic.msstyles
    End Function
    Public Function IsNumericNet(ByVal sText As String) As Boolean
        Dim ResultValue As Double

        ' TryParse uses the current culture, so the accepted decimal and thousands separators
        ' depend on the machine settings.
        Return Double.TryParse(sText, ResultValue)
    End Function

    ''' <summary>
    ''' The caller's string is changed in place through ByRef. Only capitals, digits, space and . -
    ''' / &amp; " are kept, so lower-case letters are removed. "Smith &amp; co." becomes "S &amp;
    ''' .".
    ''' </summary>
    Public Function CharacterSetBacs(ByRef strToValidate As String) As Boolean
        Dim blnValid As Boolean
        Dim strCharacterSet As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789 .-/&" & ControlChars.Quote
        Dim strResult As String = ""
        Dim intCount As Integer
        Dim strCharToValidate As String
        Dim strSearchString As String = ""

        Try
            blnValid = True
            intCount = 0
            Do While (intCount < strToValidate.Length)
                strCharToValidate = strToValidate.Substring(intCount, 1)
                If strCharacterSet.Contains(strCharToValidate) Then
                    ' as you were
                    intCount = intCount + 1
                Else
                    ' Replace removes every occurrence of this character at once. The index is not
                    ' advanced, because the next character has moved into this position.
                    strToValidate = strToValidate.Replace(strCharToValidate, "")
                End If
            Loop
        Catch EX As Exception
            blnValid = False
            CharacterSetBacs = False
        Finally
            ' The result is set here from blnValid, after any Catch.
            CharacterSetBacs = blnValid
        End Try
    End Function
    Public Function CheckPostcode(ByVal vstrPostcode As String) As Boolean
        Dim lintCounter As Integer
        Dim lregPostcode As Regex
        Dim lstrPostcodeArea As String
        Dim lstrPostcodeDistrict As String
        Dim lstrPostcodeSector As String
        Dim lstrPostCodeUnit As String
        Dim larrPostcodeStructure(6) As Object
        Dim lstrCharacterArray As String
        Dim lstrLCPostcode As String

        On Error GoTo ErrLabel

        ' These character classes are lower case because the postcode is lower-cased before
        ' matching.
        lstrPostcodeArea = "[abcdefghijklmnoprstuwyz]"
        lstrPostcodeDistrict = "[abcdefghklmnopqrstuvwxy]"
        lstrPostcodeSector = "[abcdefghjkpmnrstuvwxy]"
        lstrPostCodeUnit = "[abehmnprvwxy]"

        lstrCharacterArray = "[abdefghjlnpqrstuwxyz]"

        larrPostcodeStructure(0) = "^(" & lstrPostcodeArea & "{1}" & lstrPostcodeDistrict & "{0,1}[0-9]{1,2})([0-9]{1}" & lstrCharacterArray & "{2})$"
        larrPostcodeStructure(1) = "^(" & lstrPostcodeArea & "{1}[0-9]{1}" & lstrPostcodeSector & "{1})([0-9]{1}" & lstrCharacterArray & "{2})$"
        larrPostcodeStructure(2) = "^(" & lstrPostcodeArea & "{1}" & lstrPostcodeDistrict & "{1}[0-9]{1}" & lstrPostCodeUnit & "{1})([0-9]{1}" & lstrCharacterArray & "{2})$"
        larrPostcodeStructure(3) = "^(gir)(0aa)$"
        larrPostcodeStructure(4) = "^(bfpo)([0-9]{1,4})$"
        larrPostcodeStructure(5) = "^(bfpo)(c\/o[0-9]{1,3})$"
        larrPostcodeStructure(6) = "^([a-z]{4})(1zz)$"

        lstrLCPostcode = LCase(vstrPostcode)
        CheckPostcode = False

        'remove spaces
        lstrLCPostcode = Replace(lstrLCPostcode, " ", "")

        CheckPostcode = False

        ' A blank or all-space postcode counts as valid.
        If Trim(lstrLCPostcode).Length = 0 Then
            Return True
        End If

        'evaluate postcode against regex patterns created above
        For lintCounter = 0 To UBound(larrPostcodeStructure)
            lregPostcode = New Regex(larrPostcodeStructure(lintCounter))

            'get OK postcode
            If lregPostcode.IsMatch(lstrLCPostcode) = True Then
                CheckPostcode = True
            End If
        Next

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.CheckPostcode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function ConvertDateToXMLDateString(ByVal dtmDateToConvert As Date) As String
        '****************************************************************
        'This function converts a date to a string according to the following format:
        'YYYY-MM-DD
        'This routine is used to create the date strings within the Company Office XML 
        'Authentication request.  Passing just the integer YYYYMMDD value will give 
        'the error message 'XERR_INVALID_DC_ELEMENT' when the XMl is transmitted.
        '****************************************************************
        Dim lstrDateToReturn As String
        lstrDateToReturn = ""
        Try
            ' When a folder with this name exists beside the executable, the incoming date is also
            ' shown in a message box before formatting.
            If Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then MsgBox(dtmDateToConvert)
            ' For example, 5 April 2018 gives "2018-04-05".
            lstrDateToReturn = Format(dtmDateToConvert, "yyyy-MM-dd")
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ConvertDateToXMLDateString = lstrDateToReturn
        End Try
    End Function
    Public Function ShowHelp(ByVal vfrm As System.Windows.Forms.Form) As Boolean
        Try
            ' 'open' can be replaced with 'explore'
            ShellExecute(vfrm.Handle.ToInt32, "open", "http://www.payroll-help.example/support/onlinehelp/", vbNullString, "", 0)
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

End Module
