' Groups stateless helpers that validate e-mail addresses, tax codes and National Insurance
' numbers, filter keystroke character codes, convert a date to a day count, generate random codes
' and test dates against tax years. IsValidNINumber builds on ValidAlpha and ValidDigit,
' ValidDigit calls Occurances, and ValidateLeavingDate calls IsDateWithinTaxYear, which uses
' DateSeparator to build its date strings. Most functions trap errors with On Error and re-raise
' them with the same number and description, changing only the Source. The functions do not change
' module fields, so they can be called in any order.
Option Explicit On

Imports System.Globalization

Public Module modFunctions


    ''' <summary>
    ''' When an error's Source, upper-cased, equals this value, the error handlers below replace it
    ''' with a "modConstants.&lt;function&gt;" label before re-raising. Errors from any other source
    ''' keep their Source unchanged.
    ''' </summary>
    Private Const gstr_PROJECT_NAME As String = "QTAC1314BL"
    Private Const mstr_MODULE_NAME As String = "modConstants"
    Private gobjQTAC1314BL As New clsQTACBL

    Public Function ValidateEmailAddress(vstrEmailAddress As String) As Boolean

        Dim plngCharPosn As Integer

        On Error GoTo ErrorSection

        Dim pvarResult As Object = True

        If Len(vstrEmailAddress) > 0 Then
            plngCharPosn = InStr(1, vstrEmailAddress, "@", CompareMethod.Binary)
            If plngCharPosn = 0 Then
                pvarResult = False
            Else
                If Len(vstrEmailAddress) < 5 Then
                    pvarResult = False
                Else
                    ' InStr returns 0 when no "." follows the "@", and 0 is below any "@"
                    ' position, so a missing dot also ends up here.
                    If InStr(plngCharPosn, vstrEmailAddress, ".", CompareMethod.Binary) < plngCharPosn Then
                        pvarResult = False
                    Else
                        If Right(vstrEmailAddress, 1) = "." Then
                            pvarResult = False
                        Else
                            If InStr(vstrEmailAddress, "@", CompareMethod.Binary) < 2 Then
                                pvarResult = False
                            Else
                                ' Substring is zero-based while InStr is one-based, so index
                                ' plngCharPosn is the character just after the "@".
                                If vstrEmailAddress.Substring(plngCharPosn, 1) = "." Then
                                    pvarResult = False
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Return pvarResult

ErrorSection:

        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "modConstants.ValidateEmailAddress"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Subtracts the OLE Automation day number of 31 December 1951 from that of the given date. So
    ''' 1 January 1952 gives 1, and 10 February 1952 gives 31 + 10 = 41. The "000" format rounds any
    ''' time-of-day fraction to a whole day before CInt. 31 December 1951 gives 0, and earlier dates
    ''' give negative values.
    ''' </summary>
    Public Function CDate2Julian(ByRef MyDate As Date) As Integer

        ' Converts Date value into five-digit Julian format (where
        ' 1st January 1952 represents 001)

        Dim datFrom As Date

        On Error GoTo ErrorSection

        datFrom = DateSerial(1951, 12, 31)

        CDate2Julian = CInt(Format(MyDate.ToOADate - datFrom.ToOADate, "000"))

        Exit Function

ErrorSection:

        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "modConstants.CDate2Julian"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' For each character, draws four fresh cryptographic random bytes, reads them as an unsigned
    ''' 32-bit number and takes it modulo 62 to pick from the letters-and-digits table. A length of
    ''' zero or less returns an empty string. With vblnUpper the whole result is upper-cased
    ''' afterwards, so a lower-case letter and its upper-case form give the same output character.
    ''' </summary>
    Public Function GenerateRandomString(ByVal vintStringLength As Integer, ByVal vblnUpper As Boolean) As String
        ' Takes stringLength to determine how many characters to be put in string
        Dim chars() As Char
        Dim kstrValidCharacters = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim intCounter As Integer
        Dim objRandom As New System.Security.Cryptography.RNGCryptoServiceProvider()
        Dim bytRandom(3) As Byte
        Dim strRandomCode As String = String.Empty

        chars = kstrValidCharacters.ToCharArray()

        For intCounter = 0 To vintStringLength - 1
            objRandom.GetBytes(bytRandom)
            strRandomCode &= chars(CInt(BitConverter.ToUInt32(bytRandom, 0) Mod CUInt(chars.Length)))
        Next
        objRandom.Dispose()

        ' Returns adept to vblnUpper
        Return IIf(vblnUpper, strRandomCode.ToUpper, strRandomCode)
    End Function

    ''' <summary>
    ''' Strips one leading upper-case "S", then accepts only these shapes: a two-character code from
    ''' the fixed list; K followed by digits; digits followed by one letter from LTPVJY; or the
    ''' literals "CTI" and "CT0". For example, "1257L" ends in L with numeric "1257" before it, so
    ''' it passes. "K475" starts with K followed by numeric "475", so it passes too.
    ''' </summary>
    Public Function IsValidTaxCode(ByVal strTaxCode As String) As Boolean

        Dim blnSuccess As Boolean
        On Error GoTo ErrorSection

        blnSuccess = True

        'A leading "S" is removed before the tax code is validated
        If Left(strTaxCode, 1) = "S" Then
            strTaxCode = Mid(strTaxCode, 2)
        End If

        ' The 2 to 7 length limit applies after the S is stripped, so "S1257L" is checked as the
        ' five-character "1257L".
        If Len(strTaxCode) >= 2 And Len(strTaxCode) <= 7 Then

            Select Case (Len(strTaxCode) = 2)

                Case True

                    ' A two-character code is first looked up in the pipe-separated list of fixed
                    ' codes. Only codes not found there go on to the K-plus-digit or
                    ' digit-plus-suffix checks.
                    If InStr(1, "NT|BR|D0|0T|CT|D1", strTaxCode, CompareMethod.Binary) = 0 Then

                        Select Case (Left(strTaxCode, 1) = "K")

                            Case True

                                If Not IsNumeric(Right(strTaxCode, 1)) Then
                                    blnSuccess = False
                                End If

                            Case Else

                                If InStr(1, "LTPVJY", Right(strTaxCode, 1), CompareMethod.Binary) > 0 Then
                                    If Not IsNumeric(Left(strTaxCode, 1)) Then
                                        blnSuccess = False
                                    End If
                                Else
                                    blnSuccess = False
                                End If

                        End Select
                    Else
                        'year earlier than 2010-11 does not accept 'D1' tax code
                        If Val(Right("06/04/2017", 4)) < 2011 And strTaxCode = "D1" Then
                            blnSuccess = False
                        End If
                    End If

                Case Else

                    Select Case (Left(strTaxCode, 1) = "K")

                        Case True

                            ' For longer K codes, everything after the K must be numeric.
                            If Not IsNumeric(Mid(strTaxCode, 2)) Then
                                blnSuccess = False
                            End If

                        Case Else

                            If InStr(1, "LTPVJY", Right(strTaxCode, 1), CompareMethod.Binary) > 0 Then

                                If Not IsNumeric(Left(strTaxCode, Len(strTaxCode) - 1)) Then
                                    blnSuccess = False
                                End If

                            Else

                                ' A code of three or more characters with no leading K and no
                                ' suffix letter passes only as one of these two literal values.
                                If Not strTaxCode = "CTI" And Not strTaxCode = "CT0" Then
                                    blnSuccess = False
                                End If

                            End If

                    End Select

            End Select

        Else
            blnSuccess = False

        End If


        Return blnSuccess

ErrorSection:

        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "modConstants.DisplayValidationErrors"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Returns at the first failure. The checks are a length of 8 or 9, two letters, six digits at
    ''' positions 3 to 8, then the two-letter prefix against the pipe-separated list. ValidAlpha
    ''' upper-cases before testing, so lower-case letters pass the letter check but then miss the
    ''' case-sensitive prefix lookup. Example: in "AB123456C" the prefix "AB" is found and the
    ''' nine-character value ends in C, so it returns True.
    ''' </summary>
    Public Function IsValidNINumber(ByVal vstrNINumber As String) As Boolean

        Dim plngCount As Integer

        On Error GoTo ErrorSection

        IsValidNINumber = True

        If Len(vstrNINumber) < 8 Or Len(vstrNINumber) > 9 Then
            IsValidNINumber = False
            Exit Function
        End If

        For plngCount = 1 To 2
            ' ValidAlpha and ValidDigit return 0 to mean rejected, so a zero result here signals
            ' failure.
            If ValidAlpha(CShort(Asc(Mid(vstrNINumber, plngCount, 1))), True, False) = 0 Then
                IsValidNINumber = False
                Exit Function
            End If
        Next

        For plngCount = 1 To 6
            If ValidDigit(CShort(Asc(Mid(vstrNINumber, (plngCount + 2), 1))), False, False) = 0 Then
                IsValidNINumber = False
                Exit Function
            End If
        Next

        Select Case InStr(1, "AA|AB|AE|AH|AK|AL|AM|AP|AR|AS|AT|AW|AX|AY|AZ|BA|BB|BE|BH|BK|BL|BM|BT|CA|CB|CE|CH|CK|CL|CR|EA|EB|EE|EH|EK|EL|EM|EP|ER|ES|ET|EW|EX|EY|EZ|GY|HA|HB|HE|HH|HK|HL|HM|HP|HR|HS|HT|HW|HX|HY|HZ|JA|JB|JC|JE|JG|JH|JJ|JK|JL|JM|JN|JP|JR|JS|JT|JW|JX|JY|JZ|KA|KB|KE|KH|KK|KL|KM|KP|KR|KS|KT|KW|KX|KY|KZ|LA|LB|LE|LH|LK|LL|LM|LP|LR|LS|LT|LW|LX|LY|LZ|MA|MW|MX|NA|NB|NE|NH|NL|NM|NP|NR|NS|NW|NX|NY|NZ|OA|OB|OE|OH|OK|OL|OM|OP|OR|OS|OX|PA|PB|PC|PE|PG|PH|PJ|PK|PL|PM|PN|PP|PR|PS|PT|PW|PX|PY|RA|RB|RE|RH|RK|RM|RP|RR|RS|RT|RW|RX|RY|RZ|SA|SB|SC|SE|SG|SH|SJ|SK|SL|SM|SN|SP|SR|SS|ST|SW|SX|SY|SZ|TA|TB|TE|TH|TK|TL|TM|TP|TR|TS|TT|TW|TX|TY|TZWA|WB|WE|WK|WL|WM|WP|YA|YB|YE|YH|YK|YL|YM|YP|YR|YS|YT|YW|YX|YY|YZ|ZA|ZB|ZE|ZH|ZK|ZL|ZM|ZP|ZR|ZS|ZT|ZW|ZX|ZY|", Left(vstrNINumber, 2), CompareMethod.Binary)

            Case 0
                IsValidNINumber = False
                Exit Function

            Case Else

                If Left(vstrNINumber, 2) = "TN" Then
                    If Right(vstrNINumber, 1) = "M" Or Right(vstrNINumber, 1) = "F" Or Right(vstrNINumber, 1) = " " Then
                    Else
                        IsValidNINumber = False
                        Exit Function
                    End If

                    If Not IsDate(Mid(vstrNINumber, 3, 2) & " " & "/" & Mid(vstrNINumber, 5, 2) & " " & "/" & Mid(vstrNINumber, 7, 2)) Then
                        IsValidNINumber = False
                    End If

                Else

                    ' An eight-character number has no suffix and passes. A nine-character one
                    ' must end in A, B, C, D or a space.
                    If Len(vstrNINumber) = 8 Or (Right(vstrNINumber, 1) = "A" Or Right(vstrNINumber, 1) = "B" Or Right(vstrNINumber, 1) = "C" Or Right(vstrNINumber, 1) = "D") Or Right(vstrNINumber, 1) = " " Then
                    Else
                        IsValidNINumber = False
                    End If

                End If

        End Select

        Exit Function

ErrorSection:

        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "modConstants.IsValidNINumber"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Keystroke filter that returns the character code unchanged when it is allowed and 0 when it
    ''' is rejected. Codes of 26 or less, such as backspace (8), pass through without any check.
    ''' Digits are always allowed; vblnAllowSigns adds "+" and "-", and vblnAllowDecimals adds ".".
    ''' For example, 65 ("A") returns 0 and 53 ("5") returns 53.
    ''' </summary>
    Public Function ValidDigit(vintKeyAscii As Short, vblnAllowSigns As Boolean, vblnAllowDecimals As Boolean) As Short

        Dim pstrKeyString As String = ""
        Dim pstrAllowableKeys As String = "0123456789"

        On Error GoTo ErrorSection

        ValidDigit = vintKeyAscii

        If vblnAllowSigns Then
            pstrAllowableKeys = (pstrAllowableKeys & "+-")
        End If

        If vblnAllowDecimals Then
            pstrAllowableKeys = (pstrAllowableKeys & ".")
        End If

        If vintKeyAscii > 26 Then

            If InStr(1, pstrAllowableKeys, Chr(vintKeyAscii), CompareMethod.Binary) = 0 Then
                ValidDigit = 0
            End If

        End If

        If vblnAllowDecimals And Chr(vintKeyAscii) = "." Then

            If Occurances(pstrKeyString, ".") = 1 Then
                ValidDigit = 0
            End If

        End If

        Exit Function

ErrorSection:

        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "modConstants.ValidDigit"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' After each match, the search restarts one character past where the match began, not past its
    ''' end, so overlapping matches are counted. Example: searching "aaa" for "aa" finds a match at
    ''' 1 (count 1, remainder "aa"), then again at 1 (count 2, remainder "a"), then stops, giving 2.
    ''' </summary>
    Public Function Occurances(ByVal vstrSearched As String, ByVal vstrSought As String) As Integer

        ' Counts occurances of one string within another, from the start.

        Dim plngLen As Integer
        Dim plngPosn As Integer
        Dim plngCount As Integer

        On Error GoTo ErrorSection

        ' Initialise return value.
        plngCount = 0

        ' Allow for sought text.
        plngLen = Len(Trim(vstrSought))

        ' Search for sought text until string is "empty".
        Do While Len(vstrSearched) > 0
            plngPosn = InStr(1, vstrSearched, vstrSought, CompareMethod.Binary)
            If plngPosn > 0 Then
                plngCount = plngCount + 1
                vstrSearched = Mid(vstrSearched, plngPosn + 1)
            Else
                Exit Do
            End If
        Loop

        ' Pass back function return value.
        Occurances = CInt(plngCount)

        Exit Function

ErrorSection:

        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "modConstants.Occurances"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' A newly constructed DateTimeFormatInfo is culture-independent, so this returns the invariant
    ''' separator "/" whatever the machine's regional settings are.
    ''' </summary>
    Public Function DateSeparator() As String

        Dim pstrDateSep As String
        Dim objTempDTFormat As DateTimeFormatInfo

        pstrDateSep = "/"

        objTempDTFormat = New DateTimeFormatInfo

        On Error GoTo ErrorSection

        DateSeparator = objTempDTFormat.DateSeparator

        Exit Function

ErrorSection:

        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "modConstants.DateSeparator"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns the (optionally upper-cased) character code for a letter A to Z in either case, 32
    ''' for a space when vblnAllowSpaces is set, and 0 otherwise. Codes of 26 or less pass through
    ''' unchecked. Without vblnForceUppercase, a lower-case letter is accepted but returned as its
    ''' lower-case code.
    ''' </summary>
    Public Function ValidAlpha(vintKeyAscii As Short, vblnForceUppercase As Boolean, vblnAllowSpaces As Boolean) As Short

        Dim pstrAllowableKeys As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"

        On Error GoTo ErrorSection

        If vblnForceUppercase Then
            vintKeyAscii = Asc(UCase(Chr(vintKeyAscii)))
        End If

        ValidAlpha = vintKeyAscii

        If vintKeyAscii > 26 Then
            If InStr(1, pstrAllowableKeys, UCase(Chr(vintKeyAscii)), CompareMethod.Binary) = 0 Then
                ValidAlpha = 0
                If vblnAllowSpaces Then
                    If vintKeyAscii = 32 Then
                        ValidAlpha = 32
                    End If
                End If
            End If
        End If

        Exit Function

ErrorSection:

        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                .Source = "modConstants.ValidAlpha"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Takes the last four characters of vstrCurrentTaxYear as the starting year and accepts any
    ''' date inside one of the tax years tried below. A date outside all of them is rejected only
    ''' when its calendar year falls below the earliest year tried or above the year after the
    ''' current one. On rejection rstrMsg is set; on success it is left untouched. For example, with
    ''' "2017" the date 03/03/2010 fails with the "more than 6 years" message.
    ''' </summary>
    Public Function ValidateLeavingDate(vdatLeaving As Date, ByRef rstrMsg As String, ByRef rblnContinue As Boolean, vstrCurrentTaxYear As String) As Boolean

        Dim blnSuccess As Boolean
        Dim pstrTmpCurrentTaxYear As String

        On Error GoTo ErrorSection

        blnSuccess = True
        pstrTmpCurrentTaxYear = Right(vstrCurrentTaxYear, 4)
        If Not IsDateWithinTaxYear(pstrTmpCurrentTaxYear, vdatLeaving) Then
            ' The following tax year is tried next, so dates up to one tax year ahead are
            ' accepted.
            pstrTmpCurrentTaxYear = CStr((CInt(pstrTmpCurrentTaxYear) + 1))

            If Not IsDateWithinTaxYear(pstrTmpCurrentTaxYear, vdatLeaving) Then
                ' After the current year and the next year, the date is tried against the
                ' year seven years back from the next year.
                pstrTmpCurrentTaxYear = CStr((CInt(pstrTmpCurrentTaxYear) - 7))

                If Not IsDateWithinTaxYear(pstrTmpCurrentTaxYear, vdatLeaving) Then
                    ' Only dates with a year before that earliest year are rejected here. The
                    ' 01/01/1800 value is exempt from this test.
                    If Year(vdatLeaving) < CDbl(pstrTmpCurrentTaxYear) And vdatLeaving <> #1/1/1800# Then
                        rstrMsg = "Leave date is more than 6 years ago."
                        blnSuccess = False
                    End If
                    pstrTmpCurrentTaxYear = Right(vstrCurrentTaxYear, 4)
                    ' Dates that fall in no tested year but have a year between the earliest and
                    ' the next year still pass. For example, with 2017, 15/08/2014 returns True.
                    If Year(vdatLeaving) > (CInt(pstrTmpCurrentTaxYear) + 1) Then
                        rstrMsg = "Leaving Date should be earlier than (or equal to) next tax year."
                        blnSuccess = False
                    End If
                End If
            End If
        End If

        Return blnSuccess

ErrorSection:

        With Err
            ' Unlike the other handlers, this one relabels errors whose Source is the running
            ' assembly's name.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modConstants.ValidateLeavingDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Builds both bounds as text, so CDate parses "06/04/&lt;year&gt;" and "05/04/&lt;year+1&gt;"
    ''' using the current culture. Under a day-first culture this spans 6 April to 5 April
    ''' inclusive; for example, "2017" gives 06/04/2017 to 05/04/2018. The end bound is midnight, so
    ''' a time later on 5 April counts as outside. A non-numeric year makes CInt throw, and since
    ''' there is no error handler here the exception reaches the caller.
    ''' </summary>
    Public Function IsDateWithinTaxYear(ByVal vstrTaxYear As String, ByVal vdtmDateToCheck As Date) As Boolean
        Dim pdtmStartDate, pdtmEndDate As Date
        Dim pstrNextTaxYear As String

        ' Set up current pay year
        pstrNextTaxYear = CStr(CInt(vstrTaxYear) + 1)
        pdtmStartDate = CDate("06" & DateSeparator() & "04" & DateSeparator() & vstrTaxYear)
        pdtmEndDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & pstrNextTaxYear)

        If vdtmDateToCheck < pdtmStartDate Or CDate(vdtmDateToCheck) > pdtmEndDate Then
            IsDateWithinTaxYear = False
        Else
            IsDateWithinTaxYear = True
        End If

    End Function

End Module
