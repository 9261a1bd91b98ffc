Option Strict Off
Option Explicit On

Imports VELRERIX.clsGenVarsBL
Imports System.IO
Imports ADODB
Imports VELRERIX
Imports TelreNia1718.clsLogFileErrorBLL
Imports NORMEVEX
Imports BRASAVEL
Imports VELRERIX.clsDepartmentBL
Imports VELRERIX.clsToolTipBL
Imports VELRERIX.clsJobBL

Partial Module modGeneric

    Private Const PRINTER_ENUM_NETWORK As Integer = &H40

    Public Function RTIRandomString() As String

        '   ***************************************************************
        '   Description:       FUNCTION PROCEDURE - Creates a random string
        '                      using digits and capital letters. (Prefixed with '/')
        '
        '   Parameters:        None.
        '   ***************************************************************

        Dim lintloopCounter As Integer
        Dim lintMoCounter As Integer
        Dim lintBirdCounter As Integer
        Dim lstrTemplate(39) As String
        Dim lstrRandomString As String

        lstrRandomString = ""

        Try

            For lintloopCounter = 1 To 13
                ' Slots 1 to 13 hold Chr(45) to Chr(57), the characters "-", "." and "/" and then
                ' the digits 0 to 9. Slot 0 is never filled or picked.
                lstrTemplate(lintloopCounter) = Chr(44 + lintloopCounter)
            Next lintloopCounter

            For lintMoCounter = 1 To 26
                ' Slots 14 to 39 hold "A" to "Z".
                lstrTemplate(13 + lintMoCounter) = Chr(64 + lintMoCounter)
            Next lintMoCounter

            ' Seeds Rnd from the system timer so each run gives a different sequence.
            Randomize()

            lstrRandomString = "/"

            For lintBirdCounter = 1 To 3
                ' Rnd is in [0, 1), so Int(39 * Rnd + 1) is always 1 to 39. The result is "/" plus
                ' three characters, four characters in all.
                lstrRandomString = lstrRandomString & lstrTemplate(Int((39 * Rnd()) + 1))
            Next lintBirdCounter

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' Runs even after an error, so a failed build returns whatever was built up to that
            ' point.
            RTIRandomString = lstrRandomString
        End Try

    End Function
    Public Function AnySingleCharInForenames(ByVal vstrForenames As String) As Boolean

        '   ***************************************************************
        '   Description:        FUNCTION PROCEDURE - Checks whether or not
        '                       there are one of more initials in a forename.
        '                       If the forename is "David P M", this function
        '                       will return TRUE otherwise it will return FALSE
        '   Parameters:         Forename
        '
        '   Returns:            Boolean
        '   ***************************************************************

        Dim lintNoOfChars As Integer
        Dim lintNoOfSpaces As Integer
        Dim lstrTempString As String
        Dim lstrSingleCharInForenames As String
        Dim lstrIsolatedInitialTest As String

        lstrSingleCharInForenames = ""
        lstrIsolatedInitialTest = ""
        lstrTempString = ""

        '   ***************************************************************
        '   Default return value is NO (FALSE) - no single characters in
        '   parameter.
        '   ***************************************************************

        AnySingleCharInForenames = False
        lstrTempString = vstrForenames

        ' An empty or Nothing argument never enters the loop and returns False.
        While Len(lstrTempString) <> 0

            lstrTempString = LTrim(RTrim(lstrTempString))
            lintNoOfSpaces = InStr(lstrTempString, " ")

            ' A space in position 2 means the current first word is one character long, for
            ' example "P M".
            If Mid(lstrTempString, 2, 1) = " " Then
                AnySingleCharInForenames = True
            ElseIf Len(lstrTempString) = lintNoOfSpaces + 1 Then
                AnySingleCharInForenames = True
            ElseIf Mid(lstrTempString, lintNoOfSpaces + 2, 1) = " " Then
                AnySingleCharInForenames = True
            End If

            ' Cuts off everything up to and including the first space, so each pass tests the next
            ' word. For "David P M" the passes see "David P M", then "P M", then "M".
            lstrTempString = Right(lstrTempString, Len(lstrTempString) - lintNoOfSpaces)

            ' With no space left, Right keeps the whole string, so without this clear the loop
            ' would never end.
            If lintNoOfSpaces = 0 Then
                lstrTempString = ""
            End If

        End While

    End Function
    Public Function ReturnTaxWeekNoFromDate(ByVal vdtmDate As Date,
                                        ByVal vlngPKCompany As Integer) As Integer

        '   **********************************************************
        '   Description:    FUNCTION PROCEDURE - Returns the Week No
        '                   corresponding to a particular date for a
        '                   specified company.
        '
        '   Parameters:     vdtmDate - the date of interest
        '                   vlngPKCompany - the PK of the company
        '
        '   Returns:        Integer - the Week No
        '   **********************************************************

        Dim lobjCompanyWeeks As New clsCompanyWeeks
        Dim lobjCompanyWeek As New VELRERIX.clsCompanyWeek
        Dim llngWeekNo As Integer

        On Error GoTo RaiseError

        ReturnTaxWeekNoFromDate = 0

        If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(vlngPKCompany, lobjCompanyWeeks) Then
            For Each lobjCompanyWeek In lobjCompanyWeeks.CollectionObj
                ' Both ends are inclusive and the first matching week wins. No match, or a False
                ' result from the select, leaves 0.
                If vdtmDate >= lobjCompanyWeek.WeekStartDate And
                    vdtmDate <= lobjCompanyWeek.WeekEndDate Then
                    ReturnTaxWeekNoFromDate = lobjCompanyWeek.WeekNumber
                    Exit For
                End If
            Next
        End If

        Exit Function

RaiseError:

        With Err()
            ' Only an error whose source is still "NORSAVEL" (compared in upper case) gets this
            ' routine's name. A source already set deeper down is passed on unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric." & "ReturnTaxWeekNoFromDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function GetMonthForMonthlyVariations(ByVal vstrFrequency As String,
                                             ByVal vlngPayWM As Integer) As Integer

        '   **********************************************************
        '   Description:    FUNCTION PROCEDURE - This function will return the tax month (for the selected
        '                                      payroll frequency and period) for the monthly input of variable earnings and deductions.
        '
        '   Parameters:     vstrFrequency - Payroll Frequency - type String
        '   ByVal vlngPayWM - Payroll Frequency Period (ex: if 2nd Week of current, this value will be 2) - type Integer
        '
        '   Returns:        Integer
        '   **********************************************************

        'DECLARE THE LOCAL VARIABLES
        Dim llngTaxMonth As Integer

        On Error GoTo RaiseError

        ' Frequency names are compared case-sensitively. Any other frequency, such as a weekly
        ' one, returns 0.
        Select Case vstrFrequency
            Case "Quarterly"
                ' A period is mapped to the last month of its quarter. For example, period 5 gives
                ' 6 and period 11 gives 12. A period of 0 or less, or 13 or more, returns 0.
                If vlngPayWM > 0 Then
                    If vlngPayWM < 4 Then
                        llngTaxMonth = 3
                    Else
                        If vlngPayWM < 7 Then
                            llngTaxMonth = 6
                        Else
                            If vlngPayWM < 10 Then
                                llngTaxMonth = 9
                            Else
                                If vlngPayWM < 13 Then
                                    llngTaxMonth = 12
                                End If
                            End If
                        End If
                    End If
                End If
            Case "Half-Yearly"
                If vlngPayWM > 0 Then
                    ' Periods 1 to 6 give 6 and periods 7 to 12 give 12. Anything else returns 0.
                    If vlngPayWM < 7 Then
                        llngTaxMonth = 6
                    Else
                        If vlngPayWM < 13 Then
                            llngTaxMonth = 12
                        End If
                    End If
                End If
            Case "Annual"
                If vlngPayWM > 0 Then
                    ' Any positive period gives 12, with no upper limit.
                    llngTaxMonth = 12
                End If
            Case "Monthly"
                ' The period is returned as given, with no range check.
                llngTaxMonth = vlngPayWM
        End Select

        GetMonthForMonthlyVariations = llngTaxMonth

        Exit Function

RaiseError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.GetMonthForMonthlyVariations"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function ReturnTaxMonthNoFromDate(ByVal vdtmDate As Date,
                                         ByVal vlngPKCompany As Integer) As Integer

        '   **********************************************************
        '   Description:    FUNCTION PROCEDURE - Returns the Month No
        '                   corresponding to a particular date for a
        '                   specified company.
        '
        '   Parameters:     vdtmDate - the date of interest
        '                   vlngPKCompany - the PK of the company
        '
        '   Returns:        Integer - the Month No
        '   **********************************************************

        Dim lobjCompanyMonths As New clsCompanyMonths
        Dim lobjCompanyMonth As New VELRERIX.clsCompanyMonth
        Dim llngMonthNo As Integer

        On Error GoTo RaiseError

        ReturnTaxMonthNoFromDate = 0

        If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(vlngPKCompany, lobjCompanyMonths) Then
            For Each lobjCompanyMonth In lobjCompanyMonths.CollectionObj
                ' Both ends are inclusive and the first matching month wins. No match leaves 0.
                If vdtmDate >= lobjCompanyMonth.MonthStartDate And
                    vdtmDate <= lobjCompanyMonth.MonthEndDate Then
                    ReturnTaxMonthNoFromDate = lobjCompanyMonth.MonthNumber
                    Exit For
                End If
            Next
        End If

        Exit Function

RaiseError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric." & "ReturnTaxMonthNoFromDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function GetPayslipDateMonthNoFromDate(ByVal vdtmDate As Date,
                                              ByVal vlngPKCompany As Integer) As Integer

        '   **********************************************************
        '   Description:    FUNCTION PROCEDURE - Returns the Month No
        '                   corresponding to a particular date for a
        '                   specified company.
        '
        '   Parameters:     vdtmDate - the date of interest
        '                   vlngPKCompany - the PK of the company
        '
        '   Returns:        Integer - the Month No
        '   **********************************************************

        'CREATE THE LOCAL VARIABLES INSTANCES
        'DECLARE THE LOCAL VARIABLES
        Dim llngMonthNo As Integer
        Dim lintPayFreqNo As Integer
        Dim lobjCompanyMonths As New clsCompanyMonths
        Dim lobjCompanyMonth As New VELRERIX.clsCompanyMonth

        On Error GoTo RaiseError
        'RUN THE SQL OR BL CODE

        lintPayFreqNo = 0

        If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(vlngPKCompany, lobjCompanyMonths) Then
            For Each lobjCompanyMonth In lobjCompanyMonths.CollectionObj
                ' The window is from one month before the pay date, exclusive, up to the pay date,
                ' inclusive. For a pay date of 25 June it covers 26 May to 25 June. DateAdd clamps
                ' to month end, so a 31 March pay date gives a window starting after 28 or 29
                ' February. The first record whose window holds the date wins.
                If vdtmDate > DateAdd(DateInterval.Month, -1, lobjCompanyMonth.PayDate) And
                    vdtmDate <= lobjCompanyMonth.PayDate Then
                    '       INSTEAD OF SIMPLE EQUAL TO, WE NEED TO MAKE SURE > HAS A PAY MONTH NO LOWER THAN OURS
                    lintPayFreqNo = lobjCompanyMonth.MonthNumber
                    Exit For
                Else
                    '       IF WE HAVE GONE PAST PAY DATE, AND WE ARE IN PAY MONTH 12 NO PAY MONTH,
                    '        EMPLOYEE PASSES DATE, OR WE WILL FALL OFF THE BOTTOM
                    '       SO JUST USE 12 AS THE HIGHEST NO

                    If lobjCompanyMonth.MonthNumber = 12 And vdtmDate > lobjCompanyMonth.PayDate Then
                        ' The loop carries on after this, so a later record whose window holds the
                        ' date replaces the 12.
                        lintPayFreqNo = lobjCompanyMonth.MonthNumber
                    End If

                End If
            Next
        End If


        ' Stays 0 when the select returns False or the date falls outside every window.
        GetPayslipDateMonthNoFromDate = lintPayFreqNo

        Exit Function

RaiseError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric." & "GetPayslipDateMonthNoFromDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function GetPayslipDateWeekNoFromDate(ByVal vdtmDate As Date,
                                             ByVal vlngPKCompany As Integer) As Integer

        '   **********************************************************
        '   Description:    FUNCTION PROCEDURE - Returns the Week No
        '                   corresponding to a particular date for a
        '                   specified company.
        '
        '   Parameters:     vdtmDate - the date of interest
        '                   vlngPKCompany - the PK of the company
        '
        '   Returns:        Integer - the Week No
        '   **********************************************************

        'CREATE THE LOCAL VARIABLES INSTANCES
        'DECLARE THE LOCAL VARIABLES
        Dim llngWeekNo As Integer
        Dim lintPayFreqNo As Integer
        Dim lobjCompanyWeeks As New clsCompanyWeeks
        Dim lobjCompanyWeek As New VELRERIX.clsCompanyWeek

        On Error GoTo RaiseError
        'RUN THE SQL OR BL CODE

        lintPayFreqNo = 0

        If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(vlngPKCompany, lobjCompanyWeeks) Then
            For Each lobjCompanyWeek In lobjCompanyWeeks.CollectionObj
                ' WeekOfYear in DateAdd steps whole weeks, so the window is the 7 days ending on
                ' the pay date, inclusive. For a pay date of Friday 10th it covers Saturday 4th to
                ' Friday 10th.
                If vdtmDate > DateAdd(DateInterval.WeekOfYear, -1, lobjCompanyWeek.PayDate) And
                    vdtmDate <= lobjCompanyWeek.PayDate Then
                    '       INSTEAD OF SIMPLE EQUAL TO, WE NEED TO MAKE SURE > HAS A PAY WEEK NO LOWER THAN OURS
                    lintPayFreqNo = lobjCompanyWeek.WeekNumber
                    Exit For
                Else
                    '       IF WE HAVE GONE PAST PAY DATE, AND WE ARE IN PAY WEEK 53 NO PAY WEEK,
                    '        EMPLOYEE PASSES DATE, OR WE WILL FALL OFF THE BOTTOM
                    '       SO JUST USE 53 AS THE HIGHEST NO

                    If lobjCompanyWeek.WeekNumber = 53 And vdtmDate > lobjCompanyWeek.PayDate Then
                        ' The loop carries on, so a later matching record replaces the 53.
                        lintPayFreqNo = lobjCompanyWeek.WeekNumber
                    End If

                End If
            Next
        End If


        GetPayslipDateWeekNoFromDate = lintPayFreqNo

        Exit Function

RaiseError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric." & "GetPayslipDateWeekNoFromDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    Public Function GetPayslipDateTwoWeekNoFromDate(ByVal vdtmDate As Date,
                                               ByVal vlngPKCompany As Integer) As Integer

        '   **********************************************************
        '   Description:    FUNCTION PROCEDURE - Returns the two-weekly
        '                   Week No corresponding to a particular date
        '                   for a specified company.
        '
        '   Parameters:     vdtmDate - the date of interest
        '                   vlngPKCompany - the PK of the company
        '
        '   Returns:        Integer - the Week No
        '   **********************************************************

        'CREATE THE LOCAL VARIABLES INSTANCES
        'DECLARE THE LOCAL VARIABLES
        Dim llngWeekNo As Integer
        Dim lintPayFreqNo As Integer
        Dim lobjCompanyTwoWeeks As New clsCompanyTwoWeeks
        Dim lobjCompanyTwoWeek As New VELRERIX.clsCompanyTwoWeek

        On Error GoTo RaiseError
        'RUN THE SQL OR BL CODE

        lintPayFreqNo = 0

        If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(vlngPKCompany, lobjCompanyTwoWeeks) Then
            For Each lobjCompanyTwoWeek In lobjCompanyTwoWeeks.CollectionObj
                ' The window is the 14 days ending on the pay date, inclusive.
                If vdtmDate > DateAdd(DateInterval.WeekOfYear, -2, lobjCompanyTwoWeek.PayDate) And
                    vdtmDate <= lobjCompanyTwoWeek.PayDate Then
                    '       INSTEAD OF SIMPLE EQUAL TO, WE NEED TO MAKE SURE > HAS A PAY WEEK NO LOWER THAN OURS
                    lintPayFreqNo = lobjCompanyTwoWeek.WeekNumber
                    Exit For
                Else
                    '       IF WE HAVE GONE PAST PAY DATE, AND WE ARE IN PAY WEEK 54 NO PAY WEEK,
                    '        EMPLOYEE PASSES DATE, OR WE WILL FALL OFF THE BOTTOM
                    '       SO JUST USE 54 AS THE HIGHEST NO

                    If lobjCompanyTwoWeek.WeekNumber = 54 And vdtmDate > lobjCompanyTwoWeek.PayDate Then
                        ' A later matching record still replaces the 54.
                        lintPayFreqNo = lobjCompanyTwoWeek.WeekNumber
                    End If

                End If
            Next
        End If


        GetPayslipDateTwoWeekNoFromDate = lintPayFreqNo

        Exit Function

RaiseError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric." & "GetPayslipDateTwoWeekNoFromDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function GetPayslipDateFourWeekNoFromDate(ByVal vdtmDate As Date,
                                           ByVal vlngPKCompany As Integer) As Integer

        '   **********************************************************
        '   Description:    FUNCTION PROCEDURE - Returns the four-weekly
        '                   Week No corresponding to a particular date
        '                   for a specified company.
        '
        '   Parameters:     vdtmDate - the date of interest
        '                   vlngPKCompany - the PK of the company
        '
        '   Returns:        Integer - the Week No
        '   **********************************************************

        'CREATE THE LOCAL VARIABLES INSTANCES
        'DECLARE THE LOCAL VARIABLES
        Dim llngWeekNo As Integer
        Dim lintPayFreqNo As Integer
        Dim lobjCompanyFourWeeks As New clsCompanyFourWeeks
        Dim lobjCompanyFourWeek As New VELRERIX.clsCompanyFourWeek

        On Error GoTo RaiseError
        'RUN THE SQL OR BL CODE

        lintPayFreqNo = 0

        If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(vlngPKCompany, lobjCompanyFourWeeks) Then
            For Each lobjCompanyFourWeek In lobjCompanyFourWeeks.CollectionObj
                ' The window is the 28 days ending on the pay date, inclusive.
                If vdtmDate > DateAdd(DateInterval.WeekOfYear, -4, lobjCompanyFourWeek.PayDate) And
                    vdtmDate <= lobjCompanyFourWeek.PayDate Then
                    '       INSTEAD OF SIMPLE EQUAL TO, WE NEED TO MAKE SURE > HAS A PAY WEEK NO LOWER THAN OURS
                    lintPayFreqNo = lobjCompanyFourWeek.WeekNumber
                    Exit For
                Else
                    '       IF WE HAVE GONE PAST PAY DATE, AND WE ARE IN PAY WEEK 56 NO PAY WEEK,
                    '        EMPLOYEE PASSES DATE, OR WE WILL FALL OFF THE BOTTOM
                    '       SO JUST USE 56 AS THE HIGHEST NO

                    If lobjCompanyFourWeek.WeekNumber = 56 And vdtmDate > lobjCompanyFourWeek.PayDate Then
                        ' A later matching record still replaces the 56.
                        lintPayFreqNo = lobjCompanyFourWeek.WeekNumber
                    End If

                End If
            Next
        End If


        GetPayslipDateFourWeekNoFromDate = lintPayFreqNo

        Exit Function

RaiseError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric." & "GetPayslipDateFourWeekNoFromDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function StringToArray(ByVal strToSplit As Object) As String()

        'create split values from string using split function and seperator
        Dim strArray As String() = strToSplit.Split(New Char() {" "c})
        For Each strValue As String In strArray
            'display each values in console
            Console.WriteLine(strValue)
        Next
        Return strArray

    End Function
    Public Function GenerateRandomString(ByVal vintStringLength As Integer,
                                     ByVal vblnUpper As Boolean) As String

        '   ***************************************************************
        '   Description:        FUNCTION PROCEDURE - Generates a unique
        '                       string of a specified length and optionally
        '                       in capital letters.
        '
        '   Parameters:         vintStringLength - the length of the string
        '                       vblnUpper - boolean flag, if set, the
        '                       random string wil be in capitals, otherwise
        '                       it will be lower case
        '
        '   Returns:            String
        '   ***************************************************************

        Dim lobjRandomNumberGenerator As New Random()
        Dim lstrChars As Char() =
            "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789".ToCharArray()
        Dim lstrResult As String = String.Empty

        '   ***************************************************************
        '   Build the unique string by randomly selecting a character from
        '   the lstrChars array
        '   ***************************************************************

        For lintCharCount As Integer = 0 To vintStringLength - 1
            lstrResult += lstrChars(lobjRandomNumberGenerator.Next(lstrChars.Length))
        Next

        ' Upper-casing happens after the characters are picked, so lower-case picks become
        ' capitals and digits are unchanged.
        Return IIf(vblnUpper, lstrResult.ToUpper, lstrResult)

    End Function
    Public Function GetLastWordFromString(ByVal vstrToSearch As String) As String

        '   ***************************************************************
        '   Description:        FUNCTION PROCEDURE - Returns the last word
        '                       in the specified string.
        '
        '   Parameters:         vstrToSearch - String
        '
        '   Returns:            String
        '   ***************************************************************

        Dim lstrSuffix As String = ""

        ' With no space, LastIndexOf gives -1 and the whole string is returned. A trailing space
        ' returns an empty string. A Nothing argument throws.
        lstrSuffix = vstrToSearch.Substring(vstrToSearch.LastIndexOf(" ") + 1)

        Return lstrSuffix

    End Function
    Public Function ReturnCollectionFromDelimitedString(ByVal vstrSource As String,
                                                    ByVal vstrDelimiter As String,
                                                    ByRef rcolItems As Collection) As Boolean

        '   ***************************************************************
        '     Description:        FUNCTION PROCEDURE - Returns a collection
        '                         from a string of elements separated by a delimiter.
        '
        '     Parameters:         vstrSource - string with elements separated
        '                         by a delimiter
        '                         vstrDelimiter - delimiter used to separate items
        '                         in string
        '                         rcolItems - [OUTPUT] collection of items found in
        '                         vstrSource
        '
        '     Returns:            Boolean
        '   ***************************************************************

        Dim lintDelimiterPos As Integer
        Dim lstrItem As String
        Dim lblnReturn As Boolean

        lstrItem = ""

        ' Adds a closing delimiter so the last item is also captured. For example, "a,b" becomes
        ' "a,b," and gives "a" and "b". An empty source becomes a lone delimiter and yields one
        ' empty item.
        If Microsoft.VisualBasic.Right(vstrSource, vstrDelimiter.Length) <> vstrDelimiter Then
            vstrSource += vstrDelimiter
        End If

        lintDelimiterPos = vstrSource.IndexOf(vstrDelimiter)

        ' The delimiter must be non-empty. An empty one is found at position 0 on every pass and
        ' never shortens the string.
        While (lintDelimiterPos >= 0)

            lstrItem = vstrSource.Substring(0, lintDelimiterPos)
            ' Items are appended to the caller's collection, which is not cleared first and must
            ' not be Nothing. Consecutive delimiters add empty items, so "a,,b" gives "a", "" and
            ' "b".
            rcolItems.Add(lstrItem)
            vstrSource = vstrSource.Substring(lintDelimiterPos + vstrDelimiter.Length)
            lintDelimiterPos = vstrSource.IndexOf(vstrDelimiter)

        End While

        ' Always True. Failures surface as exceptions, not as False.
        Return True

    End Function
    Public Function IsValidFileNameOrPath(ByVal vstrFileName As String) As Boolean

        '   ***************************************************************
        '    Description:       FUNCTION PROCEDURE - Checks that the file
        '                       name contains none of the invalid characters.
        '
        '    Parameters:        vstrFileName - the file name
        '
        '    Returns:           Boolean
        '   ***************************************************************

        Dim llngLoopCounter As Integer
        Dim lblnIsValid As Boolean
        Dim lstrInvalidChar As String
        Dim lstrInvalidChars As String

        lblnIsValid = True
        lstrInvalidChar = ""
        lstrInvalidChars = ""

        ' Because "\" and ":" are in the list, any name with a drive or folder part is rejected.
        ' Chr(34) is the double quote.
        lstrInvalidChars = "\" & "/" & ":" & "?" & "<" & ">" & "|" & "*" & Chr(34)

        ' Nothing is invalid. An empty string passes, because it contains none of the characters.
        If Not (vstrFileName Is Nothing) Then

            For Each lstrInvalidChar In lstrInvalidChars

                If InStr(vstrFileName, lstrInvalidChar) > 0 Then
                    lblnIsValid = False
                    Exit For
                End If

            Next

        Else

            lblnIsValid = False

        End If

        Return lblnIsValid

    End Function
    Public Function GetMonthNumberFromMonthName(ByVal vstrMonth As String) As Integer

        '   ***************************************************************
        '   Description:        FUNCTION PROCEDURE - Using the supplied
        '                       month name returns the corresponding month number
        '
        '   Parameters:         vstrMonth - the month name
        '
        '   Returns:            Integer - month number
        '   ***************************************************************

        On Error GoTo RaiseError

        Dim lintMonthNo As Integer

        ' Matching ignores case and takes only full names or three-letter forms, so "Sept" is not
        ' matched. A Nothing argument raises an error here, which is passed to RaiseError.
        Select Case vstrMonth.ToUpper()

            Case "JANUARY", "JAN"
                lintMonthNo = 1
            Case "FEBRUARY", "FEB"
                lintMonthNo = 2
            Case "MARCH", "MAR"
                lintMonthNo = 3
            Case "APRIL", "APR"
                lintMonthNo = 4
            Case "MAY", "MAY"
                lintMonthNo = 5
            Case "JUNE", "JUN"
                lintMonthNo = 6
            Case "JULY", "JUL"
                lintMonthNo = 7
            Case "AUGUST", "AUG"
                lintMonthNo = 8
            Case "SEPTEMBER", "SEP"
                lintMonthNo = 9
            Case "OCTOBER", "OCT"
                lintMonthNo = 10
            Case "NOVEMBER", "NOV"
                lintMonthNo = 11
            Case "DECEMBER", "DEC"
                lintMonthNo = 12

        End Select

        ' Any name not matched above returns 0.
        Return lintMonthNo

        Exit Function

RaiseError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.GetMonthNumberFromMonthName"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Sub Delay(ByVal dblSecs As Double)

        Const conSecond = 1.1574074074074074E-05 '1/86400

        Try

            Dim dtStart As Date = Now.AddSeconds(conSecond)
            Dim dtEnd As Date = dtStart.AddSeconds(dblSecs)

            ' A busy wait against the local clock, so a clock change while it runs lengthens or
            ' shortens the pause. Zero or negative seconds return almost at once.
            Do While Now <= dtEnd

                ' Lets other queued window events run during the wait, including ones that call
                ' back into this code. Any exception is swallowed, and the pause ends early.
                Application.DoEvents()

            Loop

        Catch ex As Exception
        End Try

    End Sub

End Module
