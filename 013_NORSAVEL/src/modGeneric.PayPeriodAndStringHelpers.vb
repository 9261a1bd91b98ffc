Imports VELRERIX
Imports GalneRen

Partial Module modGeneric

    Public Function ReturnIEVersion(ByRef rstrIEVersion As String) As Boolean

        Dim vblnReturn As Boolean
        Dim vstrSection As String
        Dim vstrSettingName As String
        Dim vobjSetting As Object

        ' The value is preset to "", so rstrIEVersion gets "" if QueryRegSetting leaves the
        ' setting untouched.
        vobjSetting = ""

        On Error GoTo ErrLabel

        vstrSection = "Software\Microsoft\Internet Explorer"
        vstrSettingName = "Version"

        vblnReturn = QueryRegSetting(vstrSection, vstrSettingName, vobjSetting)
        rstrIEVersion = vobjSetting

        ReturnIEVersion = vblnReturn

ExitFunction:
        Exit Function
ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.ReturnIEVersion"
            End If
            ' Errors here are displayed, not raised, so the caller sees False and must check the
            ' return value.
            DisplayErrorMessage(Err)
        End With
        Resume ExitFunction

    End Function

    Public Function ReturnMonthNumberFromPayPeriod(ByRef rintMonth As Integer, ByVal vlngPayPeriod As Integer) As Boolean

        On Error GoTo ErrLabel

        ' Tax year runs from April.  May is the 1st period.
        Select Case vlngPayPeriod
            Case 1
                rintMonth = 5
            Case 2
                rintMonth = 6
            Case 3
                rintMonth = 7
            Case 4
                rintMonth = 8
            Case 5
                rintMonth = 9
            Case 6
                rintMonth = 10
            Case 7
                rintMonth = 11
            Case 8
                rintMonth = 12
            Case 9
                rintMonth = 1
            Case 10
                rintMonth = 2
            Case 11
                rintMonth = 3
            Case 12
                rintMonth = 4
        End Select

        ' Execution point for Succesful exit of function
        ReturnMonthNumberFromPayPeriod = True

ExitFunction:
        Exit Function
ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.ReturnMonthNumberFromPayPeriod"
            End If
            DisplayErrorMessage(Err)
        End With
        Resume ExitFunction

    End Function

    Public Function ReturnPayPeriodStartAndEnd(ByVal vlngPayPeriod As Integer, ByVal vlngFKEmployee As Integer, ByRef rdtmStartDate As Date, ByRef rdtmEndDate As Date, Optional ByVal vlngFKPayFrequency As Long = 0, Optional ByVal vlngPayPeriodPRPType As AutoEnrolment.Enums.PayPeriodPRPType = AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod) As Boolean
        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyMonths As clsCompanyMonths
        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim objClsCompanyFourWeek As clsCompanyFourWeek
        Dim objCompanyMonth As clsCompanyMonth
        Dim objCompanyTwoWeek As clsCompanyTwoWeek
        Dim objCompanyWeek As clsCompanyWeek
        Dim blnReturn As Boolean
        Dim vstrExtendedInfo As String

        ' Get pay frequency if not provided
        If vlngFKPayFrequency = 0 Then
            vstrExtendedInfo = ""
            vlngFKPayFrequency = modMain.ReturnPayFrequency(vlngFKEmployee, vstrExtendedInfo)
        End If

        Select Case vlngFKPayFrequency
            Case 2 'weekly
                objCompanyWeeks = New clsCompanyWeeks
                blnOK = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyWeeks)
                ' If no row matches vlngPayPeriod, the ByRef dates keep whatever the caller passed
                ' in. If several rows match, the last one wins.
                For Each objCompanyWeek In objCompanyWeeks.CollectionObj
                    With objCompanyWeek
                        If vlngPayPeriod = .WeekNumber Then
                            If vlngPayPeriodPRPType = AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod Then
                                rdtmStartDate = .WeekStartDate
                                rdtmEndDate = .WeekEndDate
                            Else
                                ' For PRP dates the period ends on the pay date and starts one
                                ' week earlier. The two-weekly and four-weekly branches go back 2
                                ' and 4 weeks.
                                rdtmStartDate = DateAdd(DateInterval.WeekOfYear, -1, .PayDate)
                                rdtmEndDate = .PayDate
                            End If
                        End If
                    End With
                Next
            Case 3  'two weekly
                objCompanyTwoWeeks = New clsCompanyTwoWeeks
                blnOK = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyTwoWeeks)
                For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj
                    With objCompanyTwoWeek
                        If vlngPayPeriod = .WeekNumber Then
                            If vlngPayPeriodPRPType = AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod Then
                                rdtmStartDate = .WeekStartDate
                                rdtmEndDate = .WeekEndDate
                            Else
                                rdtmStartDate = DateAdd(DateInterval.WeekOfYear, -2, .PayDate)
                                rdtmEndDate = .PayDate
                            End If
                        End If
                    End With
                Next
            Case 4  'four weekly
                objCompanyFourWeeks = New clsCompanyFourWeeks
                blnOK = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyFourWeeks)
                For Each objClsCompanyFourWeek In objCompanyFourWeeks.CollectionObj
                    With objClsCompanyFourWeek
                        If vlngPayPeriod = .WeekNumber Then
                            If vlngPayPeriodPRPType = AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod Then
                                rdtmStartDate = .WeekStartDate
                                rdtmEndDate = .WeekEndDate
                            Else
                                rdtmStartDate = DateAdd(DateInterval.WeekOfYear, -4, .PayDate)
                                rdtmEndDate = .PayDate
                            End If
                        End If
                    End With
                Next
            Case Else 'monthly
                objCompanyMonths = New clsCompanyMonths
                blnOK = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonths)
                For Each objCompanyMonth In objCompanyMonths.CollectionObj
                    With objCompanyMonth
                        If vlngPayPeriod = .MonthNumber Then
                            If vlngPayPeriodPRPType = AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod Then
                                rdtmStartDate = .MonthStartDate
                                rdtmEndDate = .MonthEndDate
                            Else
                                ' The start date is the pay date less the number of days in the
                                ' pay date's month. For example, 28/02/2018 less 28 days gives
                                ' 31/01/2018, and 31/03/2018 less 31 days gives 28/02/2018.
                                rdtmStartDate = DateAdd(DateInterval.Day, (DateTime.DaysInMonth(Year(.PayDate), Month(.PayDate))) * -1, .PayDate)
                                rdtmEndDate = .PayDate
                            End If

                        End If
                    End With
                Next
        End Select

        ' The result reflects only whether the company period rows were read. It does not show
        ' whether a matching period was found.
        ReturnPayPeriodStartAndEnd = blnOK

ExitFunction:
        Exit Function
ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.ReturnPayPeriodStartAndEnd"
            End If
            DisplayErrorMessage(Err)
        End With
        Resume ExitFunction

    End Function

    '---------------------------------------------------------------------------
    'From VB6 Cookbook O'Reilly
    'Bizarre.  But it works.
    'Returns the number of days employee was paid for from passed input.
    '---------------------------------------------------------------------------
    Public Function NumberOfQualifyingDays(ByVal vlngInput As Integer) As Integer
        On Error GoTo ErrLabel

        Dim vintCount As Integer
        Dim vintIndex As Integer

        vintIndex = 6
        Do While vintIndex >= 0
            ' Only bits 0 to 6 are counted, one per day. For example 31 (binary 0011111) gives 5.
            ' Input above 127 still gives at most 7, and negative input gives 0.
            If 2 ^ vintIndex <= vlngInput Then
                vintCount = vintCount + 1
                vlngInput = vlngInput - 2 ^ vintIndex
            End If
            vintIndex = vintIndex - 1
        Loop
        NumberOfQualifyingDays = vintCount

ExitFunction:
        Exit Function
ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.NumberOfQualifyingDays"
            End If
            DisplayErrorMessage(Err)
        End With
        Resume ExitFunction

    End Function

    Public Function Pad(ByVal vstrToPad As String, ByVal vstrPadCharacter As String, ByVal vlngTotalStringLength As Integer, ByVal vlngPadLeftorRight As qgPadDirectionEnum) As String
        ' purpose: pad a passed string with leading or trailing charactors ie.
        '  for a VVV field, left pad an integer field with zeros
        ' inputs: vstrToPad -> the string to be padded
        '         vstrPadCharacter -> the charactor to be used to pad with
        '         vlngTotalStringLength -> the total length which the string has to be
        '                                  after the padding
        '         vlngPadLeftOrRight -> padding on left or right of the string
        ' outputs: padded string
        ' revision history: 30-Aug-1999
        '                   06-Sep-1999 - modified routine using Right command instead of Len to pad string
        ' Tax Months 03 05 06 07 08 09 10 11 12 01 02 will not pad correctly with Mid command

        On Error GoTo ErrLabel

        If vlngPadLeftorRight = qgPadDirectionEnum.qgPadDirectionleft Then
            ' Prefixing a full run of pad characters and taking the rightmost
            ' vlngTotalStringLength characters always gives exactly that length. For example
            ' Pad("7", "0", 2, left) gives "07". A longer input is cut, keeping its rightmost
            ' characters.
            Pad = Strings.Right(New String(CType(vstrPadCharacter, Char), vlngTotalStringLength) & vstrToPad, vlngTotalStringLength)
        Else
            ' Right padding keeps the leftmost characters, so an input longer than
            ' vlngTotalStringLength is cut from the right.
            Pad = Strings.Left(vstrToPad & New String(CType(vstrPadCharacter, Char), vlngTotalStringLength), vlngTotalStringLength)
        End If

ExitFunction:
        Exit Function
ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.Pad"
            End If
            ' Unlike the Display-based handlers, this one re-raises, so the caller's own error
            ' handler takes over.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Resume ExitFunction

    End Function

    Public Function RoundUpToNearestPenny(ByVal vstrToRound As String) As String

        On Error GoTo ErrLabel

        'if 3 or more digits after decimal place then round up
        If Strings.Len(vstrToRound) - Strings.InStr(vstrToRound, ".") > 2 Then
            If vstrToRound.Contains(".") Then
                ' Adding 0.005 before rounding to 2 places pushes any third decimal upward. For
                ' example "12.341" becomes 12.346, which rounds to 12.35. Strings with 2 or fewer
                ' decimals are returned as they came.
                RoundUpToNearestPenny = CStr(Math.Round(CDbl(vstrToRound) + 0.005, 2))
            Else
                RoundUpToNearestPenny = vstrToRound
            End If
        Else
            RoundUpToNearestPenny = vstrToRound
        End If

ExitFunction:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.RoundUpToNearestPenny"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Resume ExitFunction

    End Function

    Public Function GetSystemDir() As String

        Dim intlen As Short
        Dim strResult As String

        ' Set your buffer (255 spaces)
        strResult = Strings.Space(255)

        ' Get length.
        intlen = Strings.Len(strResult)

        ' Get the windows system directory
        intlen = CShort(GetSystemDirectory(strResult, intlen))
        ' The trimming depends on the null terminator that GetSystemDirectory writes into the
        ' 255-character buffer. Everything from that character on is dropped.
        GetSystemDir = Strings.Left(strResult, Strings.InStr(1, strResult, vbNullChar) - 1)

    End Function

    Public Function LeftString(ByVal vstrFull As String, ByVal vlngLeft As Long) As String
        ' Purpose: Get Left side of String
        ' Purpose... : Returns specified left most number of characters from full string
        ' Parameters:
        ' Inputs: vstrFull -> Full string
        '         vlngLeft -> number of characters
        ' Revision History: 21/05/2016 - Created

        Dim strReturn As String = ""

        Try
            If vstrFull IsNot Nothing Then
                ' The count is clamped to 0 to Length, so an oversized or negative count never
                ' makes Substring fail. A Nothing string gives "".
                If vlngLeft > vstrFull.Length Then vlngLeft = vstrFull.Length
                If vlngLeft < 0 Then vlngLeft = 0
                strReturn = vstrFull.Substring(0, vlngLeft)
            End If
        Catch ex As Exception
            ' Errors are shown to the user, not raised, and the caller receives "".
            MsgBox(Err.Description)
        Finally
            LeftString = strReturn
        End Try

    End Function

    Public Function RightString(ByVal vstrFull As String, ByVal vlngRight As Long) As String
        ' Purpose: Get Right side of String
        ' Purpose... : Returns specified right most number of characters from full string
        ' Parameters:
        ' Inputs: vstrFull -> Full string
        '         vlngRight -> number of characters
        ' Revision History: 13/02/2019 - Created

        Dim strReturn As String = ""

        Try
            If vstrFull Is Nothing Then
                strReturn = ""
            Else
                ' The count is clamped the same way as in LeftString, so the start index never
                ' goes below 0.
                If vlngRight > vstrFull.Length Then vlngRight = vstrFull.Length
                If vlngRight < 0 Then vlngRight = 0
                strReturn = vstrFull.Substring(vstrFull.Length - vlngRight, vlngRight)
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            RightString = strReturn
        End Try

    End Function

    ' Revision history: 20-May-1999
    '                   14-Nov-2019 BUG 17074 Get Network Drives
    Public Function DriveExists(ByVal vstrPath As String) As Boolean

        On Error GoTo ErrLabel

        'fso.DriveExists returns true even for drives which are not now available
        DriveExists = False
        For Each drv As System.IO.DriveInfo In FileIO.FileSystem.Drives
            ' Drives are matched on the first character of the path only, and the comparison is
            ' case-insensitive. An empty vstrPath makes Substring fail, and that error is raised to
            ' the caller.
            If String.Equals(drv.Name.Substring(0, 1), vstrPath.Substring(0, 1), StringComparison.OrdinalIgnoreCase) Then
                DriveExists = True
            End If
        Next

ExitFunction:
        Exit Function
ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.StripCharOutOfString"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Resume ExitFunction
    End Function

    Public Function StripCharOutOfString(ByVal vstrToRemove As String, ByVal vstrToModify As String, ByRef rstrModifiedString As String) As Boolean
        ' purpose: remove occurences of a passed charactor from a passed string
        ' parameters: vstrToRemove -> string charactor to be removed
        '             vstrToModify -> string to be modified
        '             rstrModifiedString -> returned string with occurrences of
        '                                    passed charactor removed
        ' returns: boolean indicates succesful exit of function
        '          string of string with offending charactor removed

        On Error GoTo ErrLabel

        StripCharOutOfString = False

        ' Put modified string into return variable
        rstrModifiedString = vstrToModify

        ' The result is True only when at least one occurrence was replaced. When nothing matched,
        ' it is False and the string is unchanged.
        rstrModifiedString = Strings.Replace(vstrToModify, vstrToRemove, "")

        If vstrToModify <> rstrModifiedString Then
            ' Hurray worked, then execute point for succesful exit of function
            StripCharOutOfString = True
        End If

ExitFunction:
        Exit Function
ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.StripCharOutOfString"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Resume ExitFunction

    End Function

    Public Function CheckItemsInListbox(ByRef rlstListbox As System.Windows.Forms.ListBox, ByVal vblnSelected As Boolean) As Boolean
        ' purpose: set all options in a check listbox to a passed condition
        ' parameters: rlstListbox -> listbox to be set
        '             vblnSelected -> condition all items are to be set to
        ' returns: boolean indicating succesful exit of function

        On Error GoTo ErrLabel

        Dim vintCount As Long


        With rlstListbox
            For vintCount = 0 To .Items.Count - 1
                ' SetSelected is called for every item, so vblnSelected applies to the whole list
                ' before the top item is brought into view.
                .SetSelected(CInt(vintCount), vblnSelected)
            Next vintCount
            ' View top item in listbox
            .TopIndex = 0
        End With

        CheckItemsInListbox = True

ExitFunction:
        Exit Function
ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.CheckItemsInListbox"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Resume ExitFunction

    End Function

    Public Function ReturnMonthFromPayslipDateForEA(ByVal vdatPayslipDate As Date, ByRef rlngTaxMonth As Integer) As Boolean

        Dim xlngYear As Integer

        On Error GoTo ErrLabel

        'ensure we have Integer input for year
        xlngYear = 1718

        ' The default is month 1 when no range below matches.
        rlngTaxMonth = 1
        ' Branches are tried in order and the first match wins. A date on a shared boundary such
        ' as 19/05/2017 therefore gets the earlier month. A date before 06/04/2017 keeps month 1.
        If CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/04/20" & xlngYear.ToString.Substring(0, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("19/05/20" & xlngYear.ToString.Substring(0, 2))) Then
            rlngTaxMonth = 1
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("19/05/20" & xlngYear.ToString.Substring(0, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("20/06/20" & xlngYear.ToString.Substring(0, 2))) Then
            rlngTaxMonth = 2
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("19/06/20" & xlngYear.ToString.Substring(0, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("20/07/20" & xlngYear.ToString.Substring(0, 2))) Then
            rlngTaxMonth = 3
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("19/07/20" & xlngYear.ToString.Substring(0, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("20/08/20" & xlngYear.ToString.Substring(0, 2))) Then
            rlngTaxMonth = 4
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("19/08/20" & xlngYear.ToString.Substring(0, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("20/09/20" & xlngYear.ToString.Substring(0, 2))) Then
            rlngTaxMonth = 5
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("19/09/20" & xlngYear.ToString.Substring(0, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("20/10/20" & xlngYear.ToString.Substring(0, 2))) Then
            rlngTaxMonth = 6
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("19/10/20" & xlngYear.ToString.Substring(0, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("20/11/20" & xlngYear.ToString.Substring(0, 2))) Then
            rlngTaxMonth = 7
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("19/11/20" & xlngYear.ToString.Substring(0, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("20/12/20" & xlngYear.ToString.Substring(0, 2))) Then
            rlngTaxMonth = 8
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("19/12/20" & xlngYear.ToString.Substring(0, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("20/1/20" & xlngYear.ToString.Substring(2, 2))) Then
            rlngTaxMonth = 9
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("19/01/20" & xlngYear.ToString.Substring(2, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("20/02/20" & xlngYear.ToString.Substring(2, 2))) Then
            rlngTaxMonth = 10
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("19/02/20" & xlngYear.ToString.Substring(2, 2))) And CDate2Julian(vdatPayslipDate) <= CDate2Julian(CDate("20/03/20" & xlngYear.ToString.Substring(2, 2))) Then
            rlngTaxMonth = 11
        ElseIf CDate2Julian(vdatPayslipDate) >= CDate2Julian(CDate("06/03/20" & xlngYear.ToString.Substring(2, 2))) Then
            rlngTaxMonth = 12
        End If

        ReturnMonthFromPayslipDateForEA = True

ExitFunction:
        Exit Function
ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "modGeneric.ReturnMonthFromWeekNo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Resume ExitFunction


    End Function

End Module
