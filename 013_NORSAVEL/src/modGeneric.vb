' Shared helpers for a Windows Forms application. They cover keystroke filters that return the key
' code or 0 to reject it, lookups in list and combo boxes, tax year and tax code checks, INI and
' file-spec string parsing, number formatting, and helpers that enable or clear form controls and
' show message boxes. Most functions use On Error GoTo with a handler that checks Err.Source
' against "NORSAVEL" in any case. On a match it puts in the module and function name and raises
' the error again, so the innermost handler in a call chain fixes the reported location and outer
' handlers pass it on unchanged. The tax checks read the tax year from gobjGlobalData, and the
' message and focus helpers read or write its fields, so that object must be set before they run.
' IsInputInText builds on GetNextStr, the control helpers walk a form's Controls collection, and
' of these only ClearControls descends into nested containers.
Partial Module modGeneric
    ''' <summary>
    ''' Filters one keystroke and returns the key code (uppercased when asked), 32 for a permitted
    ''' space, or 0 to reject it. Example: 'a' (97) with vblnForceUppercase becomes 65; without it
    ''' 97 is returned as typed, because uppercasing is used only for the lookup. '-' (45) returns
    ''' 0, and backspace (8) is returned unchanged.
    ''' </summary>
    Function ValidAlphaNumeric(ByVal vintKeyAscii As Short, ByVal vblnForceUppercase As Boolean, _
        Optional ByVal vblnAllowSpaces As Boolean = False) As Short

        On Error GoTo ErrSection

        Dim strPermittedChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"

        If vblnForceUppercase Then
            vintKeyAscii = Asc(UCase(Chr(vintKeyAscii)))
        End If

        ValidAlphaNumeric = vintKeyAscii

        If vintKeyAscii > 26 Then
            If InStr(1, strPermittedChars, UCase(Chr(vintKeyAscii))) = 0 Then
                ValidAlphaNumeric = 0
                ' A space is rejected by the character list first and is restored only when
                ' vblnAllowSpaces is set.
                If vblnAllowSpaces Then
                    If vintKeyAscii = 32 Then
                        ValidAlphaNumeric = 32
                    End If
                End If
            End If
        End If

        Exit Function

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.ValidAlphaNumeric"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#Region "ListBox and Combo Functions"
    ''' <summary>
    ''' Returns the index of the first item whose DataItem ID equals vItemData, or -1. Example:
    ''' items with IDs 4, 7, 9 and vItemData 7 give 1. Every item is cast to DataItem, so a list
    ''' holding other item types raises a cast error through the handler.
    ''' </summary>
    Function GetListIndexFromItemDataListBox(ByVal vListCtl As ListBox, ByVal vItemData As Integer) As Long
        On Error GoTo ErrSection

        Dim strCurr As DataItem
        GetListIndexFromItemDataListBox = -1

        With vListCtl
            For intIndex As Short = 0 To .Items.Count - 1
                strCurr = .Items.Item(intIndex)
                If strCurr.ID = vItemData Then
                    GetListIndexFromItemDataListBox = intIndex
                    Exit For
                End If
            Next
        End With

        Exit Function

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.GetListIndexFromItemDataListBox"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Items must be DataItem objects, as in the list box version, and the first match in list
    ''' order wins.
    ''' </summary>
    Function GetListIndexFromItemDataCbo(ByVal vComboCtl As ComboBox, ByVal vItemData As Integer) As Long
        ' Function returns -1 if the vItemData is not present; else the list index is returned
        On Error GoTo ErrSection

        Dim strCurr As DataItem

        GetListIndexFromItemDataCbo = -1

        With vComboCtl
            For intIndex As Short = 0 To .Items.Count - 1
                strCurr = .Items.Item(intIndex)
                If strCurr.ID = vItemData Then
                    GetListIndexFromItemDataCbo = intIndex
                    Exit For
                End If
            Next
        End With

        Exit Function

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.GetListIndexFromItemDataCbo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Matches on displayed text by selecting each item in turn and reading .Text, so the selection
    ''' changes as a side effect. It stays on the matching item, or on the last item when none
    ''' matches, and SelectedIndexChanged fires at each step. An empty combo returns -1 and its
    ''' selection is left untouched.
    ''' </summary>
    Function GetListIndexFromValuecbo(ByVal vComboCtl As ComboBox, ByVal vstrValue As String) As Short
        On Error GoTo ErrSection

        Dim iItem As Short

        GetListIndexFromValuecbo = -1

        With vComboCtl
            For iItem = 0 To .Items.Count - 1
                .SelectedIndex = iItem
                If .Text = vstrValue Then
                    GetListIndexFromValuecbo = iItem
                    Exit For
                End If
            Next iItem
        End With

        Exit Function

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.GetListIndexFromValue"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region
    ''' <summary>
    ''' DateSerial rolls 29 February over to 1 March when the year has no such day, so the month
    ''' stays 2 only in leap years. Example: 2024 gives 29 Feb (True), while 2023 gives 1 Mar
    ''' (False).
    ''' </summary>
    Function IsLeapYear(ByVal lngYear As Integer) As Boolean
        'function returns TRUE or FALSE
        With DateSerial(lngYear, 2, 29)
            IsLeapYear = .Month = 2
        End With
    End Function

    Function Yearday(ByVal vdatDate As Date) As Integer
        ' The day of the year, 1 for 1 January.
        Yearday = DatePart(DateInterval.DayOfYear, vdatDate)
    End Function

    ''' <summary>
    ''' Builds a start of 06/04 of vstrTaxYear and an end of 05/04 of the next year as day, month,
    ''' year strings joined with DateSeparator, which CDate parses under the current culture. The
    ''' check is inclusive, so "2020" covers 6 Apr 2020 to 5 Apr 2021. The end is at midnight, so a
    ''' 5 April value with a time of day compares greater and gives False. A non-numeric year fails
    ''' in CInt and raises, since there is no handler.
    ''' </summary>
    Function IsDateWithinTaxYear(ByVal vstrTaxYear As String, ByVal vdtmDateToCheck As Date) As Boolean
        Dim dtmTYStart As Date
        Dim dtmTYEnd As Date

        Dim strNextTaxYear As String

        strNextTaxYear = CStr(CInt(vstrTaxYear) + 1)
        dtmTYStart = CDate("06" & DateSeparator() & "04" & DateSeparator() & vstrTaxYear)
        dtmTYEnd = CDate("05" & DateSeparator() & "04" & DateSeparator() & strNextTaxYear)

        If vdtmDateToCheck < dtmTYStart Or vdtmDateToCheck > dtmTYEnd Then
            IsDateWithinTaxYear = False
        Else
            IsDateWithinTaxYear = True
        End If
    End Function
    ''' <summary>
    ''' Same test as IsDateWithinTaxYear, but the window opens on 1 January of vstrTaxYear. Example:
    ''' "2020" covers 1 Jan 2020 to 5 Apr 2021.
    ''' </summary>
    Function IsDateWithinTaxCreditsYear(ByVal vstrTaxYear As String, ByVal vdtmDateToCheck As Date) As Boolean
        Dim dtmTYStart As Date
        Dim dtmTYEnd As Date

        Dim strNextTaxYear As String

        strNextTaxYear = CStr(CInt(vstrTaxYear) + 1)
        dtmTYStart = CDate("01" & DateSeparator() & "01" & DateSeparator() & vstrTaxYear)
        dtmTYEnd = CDate("05" & DateSeparator() & "04" & DateSeparator() & strNextTaxYear)

        If vdtmDateToCheck < dtmTYStart Or vdtmDateToCheck > dtmTYEnd Then
            IsDateWithinTaxCreditsYear = False
        Else
            IsDateWithinTaxCreditsYear = True
        End If
    End Function
    ''' <summary>
    ''' Reads the file line by line and puts in rstrReturn the text after "KeyName=" from the first
    ''' line starting with it, compared case-insensitively. The section name is not used, so the
    ''' first matching key anywhere in the file wins, and a space before the equals sign stops a
    ''' match. Example: key "Path" and line "PATH=C:\Data" give "C:\Data". When the file does not
    ''' exist it returns False and leaves rstrReturn untouched.
    ''' </summary>
    Function GetINIFileString(ByVal vstrFileName As String, ByVal vstrSectionName As String, ByVal vstrKeyName As String, ByRef rstrReturn As String) As Boolean
        'Function returns TRUE or FALSE
        'rstrReturn will contain return value if applicable

        Dim strIn As String = ""
        Dim lngKeyLength As Long
        Dim objRead As System.IO.StreamReader
        Dim strLine As String

        lngKeyLength = 0

        'Next open the file for input.

        If Not System.IO.File.Exists(vstrFileName) Then Return False

        objRead = New System.IO.StreamReader(vstrFileName)

        'out parameter rstrReturn will contain the return value. N.B. value must
        'be of the format KeyName=KeyValue or comparison will fail.

        vstrKeyName = vstrKeyName & "="
        lngKeyLength = vstrKeyName.Length

        Try
            If System.IO.File.Exists(vstrFileName) Then
                Do Until objRead.Peek = -1
                    strLine = objRead.ReadLine()
                    ' Shorter lines are skipped so that Substring cannot run past the end of the
                    ' line.
                    If strLine.Length >= lngKeyLength Then
                        If UCase(strLine.Substring(0, lngKeyLength)) = UCase(vstrKeyName) Then
                            rstrReturn = strLine.Substring(lngKeyLength)
                            Exit Do
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            Throw
        Finally
            objRead.Dispose()
            objRead.Close()
            objRead = Nothing
            ' The result comes from rstrReturn after the search, so it is True whenever rstrReturn
            ' is non-empty at that point. This includes a value the caller passed in when no key
            ' line matched.
            GetINIFileString = If(rstrReturn.ToString.Length > 0, True, False)
        End Try
    End Function

    Function WriteINIFileString(ByVal vstrFileName As String, ByVal vstrSectionName As String, ByVal vstrKeyName As String, ByRef vstrValue As String) As Boolean

    End Function
    ''' <summary>
    ''' Writes "Name , Tag" to the debug output for each direct child of the form that has a
    ''' non-empty Tag. Controls inside containers are not visited, and the result is always True.
    ''' </summary>
    Public Function DisplayTagContents(ByRef frmCurrent As Form) As Boolean

        For Each ctlCurrent As Control In frmCurrent.Controls
            If ctlCurrent.Tag <> "" Then
                Debug.Print(ctlCurrent.Name & " , " & ctlCurrent.Tag)
            End If
        Next

        Return True
    End Function
    ''' <summary>
    ''' Returns in rctlCurrent the first direct child of the form whose trimmed Tag contains
    ''' vstrPropertyName. The tab page is taken from the text after the first "|", or from what
    ''' remains once the property name is removed, and is set only if numeric. Example: Tag
    ''' "Surname|2" with "Surname" gives page 2, while Tag "Surname" leaves -1. The match is a
    ''' substring test, so "Name" also matches "Surname".
    ''' </summary>
    Function GetControlFromTagProperty(ByVal vstrPropertyName As String, ByRef rfrmCurrent As Form, ByRef rctlCurrent As Control, ByRef rlngTabPage As Integer) As Boolean
        'Function returns TRUE or FALSE
        'rctlCurrent contains control with Tag property value of "<vstrPropertyName>" if applicable
        ''This function is made for use with tabstrip controls
        'rlngTabPage contains TabPage to bring to front containing rctlCurrent

        Dim strValue As String = ""
        Dim ctlCurrent As Control
        Dim blnGotControl As Boolean
        Dim intPtr As Integer

        On Error GoTo ErrSection

        'set initial values
        rlngTabPage = -1
        blnGotControl = False

        For Each ctlCurrent In rfrmCurrent.Controls
            If ctlCurrent.Tag <> "" Then
                If InStr(1, Trim(ctlCurrent.Tag), vstrPropertyName) > 0 Then
                    strValue = CStr(ctlCurrent.Tag)
                    intPtr = InStr(1, strValue, "|")
                    If intPtr > 0 Then
                        strValue = Mid(strValue, intPtr + 1)
                    Else
                        strValue = Replace(strValue, vstrPropertyName, "")
                    End If
                    rctlCurrent = CType(ctlCurrent, Windows.Forms.Control)
                    blnGotControl = True
                    Exit For
                End If
            End If
        Next

        ' When nothing matched, rctlCurrent keeps whatever the caller passed in and rlngTabPage
        ' stays at -1.
        If blnGotControl Then
            If strValue <> "" Then
                If IsNumericNet(strValue) Then
                    rlngTabPage = CInt(strValue)
                End If
            End If
        End If

        Return blnGotControl

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.GetControlFromTagProperty"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Takes the first letter of each space-separated word, joined by single spaces. Example: "
    ''' John  Paul Smith " gives "J P S", because the Trim at the top of each pass absorbs repeated
    ''' spaces. An empty name returns "".
    ''' </summary>
    Function GetInitialsFromName(ByVal vstrName As String) As String
        Dim strInitials As String = ""
        Dim intPtr As Integer

        On Error GoTo ErrSection

        'Note: if <vstrName> contains only one name, only the first letter will be returned

        Do While Len(vstrName) <> 0
            vstrName = Trim(vstrName)
            intPtr = InStr(vstrName, " ")
            strInitials = strInitials & " " & Left(vstrName, 1)
            If intPtr > 0 Then
                ' Mid from intPtr keeps the space itself, and the next pass's Trim removes it.
                vstrName = Mid(vstrName, intPtr)
            Else
                vstrName = ""
            End If
        Loop

        strInitials = LTrim(strInitials)

        Return strInitials

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.GetInitialsFromName"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Rewrites the text box contents right-aligned with vlngDecimalPlaces decimals, using a format
    ''' sized from MaxLength. Example: MaxLength 10 with 2 places gives six "#" followed by "0.00",
    ''' that is "######0.00". When MaxLength is below places plus 2, the places drop to 0 and the
    ''' format stays empty.
    ''' </summary>
    Function FormatNumber_Renamed(ByRef ctlCurrent As TextBox, ByVal vlngDecimalPlaces As Integer) As Boolean

        Dim strFormat As String = ""

        On Error GoTo ErrSection

        'pad out the left of the format string so that the number is always right justified

        If ctlCurrent.MaxLength - (vlngDecimalPlaces + 2) < 0 Then
            vlngDecimalPlaces = 0
        Else
            strFormat = New String("#", (ctlCurrent.MaxLength - (vlngDecimalPlaces + 2)))
        End If

        'after the decimal point

        If vlngDecimalPlaces > 0 Then
            strFormat = strFormat & "0."
            strFormat = strFormat & New String("0", vlngDecimalPlaces)
        ElseIf strFormat <> "" Then
            strFormat = strFormat & "0"
        End If

        Dim strValue As String = ctlCurrent.Text

        ' Text starting with a point gets a leading zero, so ".5" becomes "0.5". A lone "." or
        ' empty text becomes "0", as does a prefixed value that is still not numeric.
        If Left(strValue, 1) = "." Or strValue = "" Then
            If Left(strValue, 1) = "." And Len(strValue) > 1 Then
                strValue = "0" & strValue
                If Not IsNumericNet(strValue) Then strValue = 0
            Else
                strValue = "0"
            End If
        End If

        Dim blnNotDone As Boolean = False
        ' Strips leading zeros one at a time, but keeps one before a decimal point and keeps a
        ' single-character value. Example: "007" becomes "7", "00.5" becomes "0.5", and "0" stays.
        ' blnNotDone turns True when stripping is finished.
        Do While Not blnNotDone
            If Left(strValue, 1) = "0" And Mid(strValue, 2, 1) <> "." And Len(strValue) > 1 Then
                strValue = Right(strValue, Len(strValue) - 1)
            Else
                blnNotDone = True
            End If
        Loop

        With ctlCurrent
            .TextAlign = HorizontalAlignment.Right
            .Text = FormatString(strValue, strFormat)
        End With

        Return True

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.FormatNumber"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Drops everything up to each backslash in turn, leaving the text after the last one. Example:
    ''' "C:\Data\a.txt" gives "a.txt". A spec with no backslash comes back whole, one ending in a
    ''' backslash gives "", and only "\" counts as a separator.
    ''' </summary>
    Function GetFileNameFromFileSpec(ByVal vstrFileSpec As String) As String
        On Error GoTo ErrSection

        Dim strFileName As String = vstrFileSpec
        Dim intPosn As Integer = 1
        Do While intPosn > 0
            intPosn = InStr(1, strFileName, "\")
            If intPosn > 0 Then
                strFileName = Mid(strFileName, intPosn + 1)
            End If
        Loop

        Return strFileName

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.GetFileNameFromFileSpec"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Collects every segment up to and including each backslash, giving the folder with its
    ''' trailing backslash. Example: "C:\Data\a.txt" gives "C:\Data\", and a spec with no backslash
    ''' gives "".
    ''' </summary>
    Function GetPathFromFileSpec(ByVal vstrFileSpec As String) As String
        On Error GoTo ErrSection

        Dim strPath As String = ""
        Dim intPosn As Integer = 1
        Do While intPosn > 0
            intPosn = InStr(1, vstrFileSpec, "\")
            If intPosn > 0 Then
                strPath = strPath & Left(vstrFileSpec, intPosn)
                vstrFileSpec = Mid(vstrFileSpec, intPosn + 1)
            End If
        Loop

        Return strPath

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.GetPathFromFileSpec"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Checks a tax code's shape for the tax year in the first four characters of
    ''' gobjGlobalData.TaxYear. A leading "S" is removed and remembered, and the rest must be 2 to 7
    ''' characters long. Example for 2020: "S1250L" becomes "1250L", which ends in a suffix letter
    ''' after the numeric "1250", so it is valid. "K475" passes as K plus digits, while "1250Q"
    ''' fails.
    ''' </summary>
    Function IsValidTaxCode(ByVal strTaxCode As String) As Boolean
        Dim blnScotTaxCode As Boolean = False

        On Error GoTo ErrSection

        IsValidTaxCode = True

        'first allow for S prefix (S is a code indicating the Scottish Parliament is responsible for tax payment)
        'and common non-basic rate tax codes
        Dim intTaxYear As Integer = Val(Left(gobjGlobalData.TaxYear, 4))

        ' The accepted suffix letters depend on the tax year range. Val on a non-numeric TaxYear
        ' gives 0, which selects the first set.
        Dim basicRateTaxCodes As String
        If intTaxYear < 2004 Then
            basicRateTaxCodes = "HLTPVJAY"
        Else
            If intTaxYear >= 2004 And intTaxYear <= 2014 Then
                basicRateTaxCodes = "LTPVJY"
            Else
                If intTaxYear = 2015 Then
                    basicRateTaxCodes = "LMNTY"
                Else
                    basicRateTaxCodes = "LMNT"
                End If
            End If
        End If

        If Left(strTaxCode, 1) = "S" Then
            strTaxCode = Mid(strTaxCode, 2)
            blnScotTaxCode = True
        End If

        If Len(strTaxCode) >= 2 And Len(strTaxCode) <= 7 Then
                Select Case Len(strTaxCode)
                    Case 2
                        ' Two-character codes are first looked up in the fixed list. Those found
                        ' are accepted, except D1 before 2011 and a Scottish NT from 2016 onward.
                        If InStr(1, "NT|BR|D0|0T|CT|D1", strTaxCode) = 0 Then
                            ' Outside the list, a two-character code must be K plus a digit, or a
                            ' digit plus a suffix letter, so "5L" passes.
                            Select Case Left(strTaxCode, 1)
                                Case "K"
                                    If Not IsNumericNet(Right(strTaxCode, 1)) Then
                                        IsValidTaxCode = False
                                    End If
                                Case Else
                                    If InStr(1, basicRateTaxCodes, Right(strTaxCode, 1)) > 0 Then
                                        If Not IsNumericNet(Left(strTaxCode, 1)) Then
                                            IsValidTaxCode = False
                                        End If
                                    Else
                                        IsValidTaxCode = False
                                    End If
                            End Select
                        Else
                            If Val(Left(gobjGlobalData.TaxYear, 4)) < 2011 And strTaxCode = "D1" Then
                                IsValidTaxCode = False
                            End If
                            If blnScotTaxCode = True And strTaxCode = "NT" And Val(Left(gobjGlobalData.TaxYear, 4)) >= 2016 Then
                                IsValidTaxCode = False
                            End If
                        End If
                    Case Else
                        ' Longer codes must be K plus a numeric remainder, a numeric prefix plus a
                        ' suffix letter, or exactly one of three fixed codes. The empty Then
                        ' branch accepts those fixed codes by leaving the result True.
                        Select Case Left(strTaxCode, 1)
                            Case "K"
                                If Not IsNumericNet(Mid(strTaxCode, 2)) Then
                                    IsValidTaxCode = False
                                End If
                            Case Else
                                If InStr(1, basicRateTaxCodes, Right(strTaxCode, 1)) > 0 Then
                                    If Not IsNumericNet(Left(strTaxCode, Len(strTaxCode) - 1)) Then
                                        IsValidTaxCode = False
                                    End If
                                Else
                                    If strTaxCode = "CTI" Or strTaxCode = "CT0" Or strTaxCode = "LTD" Then
                                    Else
                                        IsValidTaxCode = False
                                    End If
                                End If
                        End Select
                End Select
        Else
            IsValidTaxCode = False
        End If

        Exit Function

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.DisplayValidationErrors"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Splits off the trimmed text before the first occurrence of the delimiter's first character,
    ''' removing it and the delimiter from rstrInput. Example: "1, 2,3" with "," returns "1" and
    ''' leaves " 2,3". When no delimiter is left, the remainder is returned and rstrInput becomes
    ''' "", which ends callers' loops.
    ''' </summary>
    Function GetNextStr(ByRef rstrInput As String, ByVal vstrDelimiter As String) As String
        On Error GoTo ErrSection

        'expects a string of characters separated by vstrDelimiter and returns the next 'element'
        'rstrInput is modified to remove returned element from original string

        Dim intPosition As Integer = InStr(rstrInput, Left(vstrDelimiter, 1))
        Dim strReturn As String
        If intPosition <> 0 Then
            strReturn = Left(rstrInput, intPosition - 1)
            rstrInput = Mid(rstrInput, intPosition + 1)
        Else
            strReturn = rstrInput
            rstrInput = ""
        End If

        Return Trim(strReturn)

ErrSection:

        With Err
            ' Unlike the other handlers, this one compares the source with the assembly name,
            ' case-sensitively.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modGeneric.GetNextStr"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Returns True when vlngInput equals any numeric entry of a comma-separated list, skipping
    ''' entries that fail IsNumericNet. Example: 3 against "1, x,3" is True after three GetNextStr
    ''' calls. An empty list gives False.
    ''' </summary>
    Function IsInputInText(ByVal vlngInput As Integer, ByVal vstrText As String) As Boolean
        Dim strData As String

        On Error GoTo ErrSection
        On Error GoTo ErrSection

        Do While Len(vstrText) <> 0
            strData = GetNextStr(vstrText, ",")
            If IsNumericNet(strData) Then
                If vlngInput = CInt(strData) Then
                    Return True
                End If
            End If
        Loop

        Return False

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.IsInputInText"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Sets Enabled on the form's direct TextBox, CheckBox and RadioButton controls, and on Labels
    ''' only when vblLabels is True. Other controls, and anything nested inside containers, are left
    ''' alone.
    ''' </summary>
    Public Function EnableDisableControls(ByVal vblnEnableFields As Boolean, ByRef robjForm As Form, ByVal vblLabels As Boolean) As Boolean
        On Error GoTo ErrSection

        Dim ctlTest As Control

        For Each ctlTest In robjForm.Controls
            If TypeOf ctlTest Is TextBox Then
                ctlTest.Enabled = vblnEnableFields
            ElseIf TypeOf ctlTest Is CheckBox Then
                ctlTest.Enabled = vblnEnableFields
            ElseIf TypeOf ctlTest Is RadioButton Then
                ctlTest.Enabled = vblnEnableFields
            ElseIf TypeOf ctlTest Is Label Then
                If vblLabels Then ctlTest.Enabled = vblnEnableFields
            End If
        Next

        Return True

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.EnableDisableControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Formats the current time with a fixed date-and-time pattern through FormatString.
    ''' </summary>
    Function MakeStringFromDateTime() As String

        Dim strReturn As String

        On Error GoTo ErrSection

        strReturn = FormatString(Now, "yyyy-mm-dd@hhmmss")

        Return strReturn

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.MakeStringFromDateTime"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Sets Enabled on each direct control of the form whose Parent has the same Name as
    ''' rContainer, then on the container's buttons when it is a ToolStrip, then on the container
    ''' itself. Matching is by name, not by reference.
    ''' </summary>
    Public Function EnableContainerControls(ByVal vblnEnabledState As Boolean, ByRef robjForm As Form, ByRef rContainer As Control) As Boolean
        On Error GoTo ErrSection

        Dim blnSameContainer As Boolean
        Dim btnControl As ToolStripButton
        Dim ctlTest As Control

        For Each ctlTest In robjForm.Controls
            If ctlTest.Parent.Name <> rContainer.Name Then
                blnSameContainer = False
            Else
                ctlTest.Enabled = vblnEnabledState
            End If
        Next

        If TypeOf rContainer Is ToolStrip Then
            For Each btnControl In rContainer.Controls
                btnControl.Enabled = vblnEnabledState
            Next
        End If

        rContainer.Enabled = vblnEnabledState

        Return True

ErrSection:
        With Err
            ' Errors 438 and 387 resume at the next statement, so a control that rejects the
            ' operation is passed over and the loop goes on. Any other error is raised.
            If Err.Number = 438 Or Err.Number = 387 Then Resume Next
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.EnableContainerControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

#Region "Messages and control helpers"
    Public Function DisplayErrorMessage(ByVal vobjErr As ErrObject) As MsgBoxResult
        ' Shows the standard error message for the error in vobjErr and appends it to the error log.

        Dim strError As String

        With vobjErr
            strError = "Problem description: " & .Description & vbNewLine & "Problem occurred in: " & .Source & vbNewLine & vbNewLine & "Please note this information then contact the help desk."
        End With

        ' The message is timestamped and written to the error log before the box is shown.
        strError = " *** An error occurred at " & Now() & " *** " & vbNewLine & strError

        WriteErrorLog(strError, vobjErr.Source)

        ' The title falls back to the assembly title when gobjGlobalData is not set, so an error
        ' raised before the global data exists can still be shown.
        If gobjGlobalData Is Nothing Then
            Return MsgBox(strError, MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            Return MsgBox(strError, MsgBoxStyle.Critical, gobjGlobalData.ApplicationTitle)
        End If

    End Function

    ''' <summary>
    ''' This helper and the two that follow read the title from gobjGlobalData with no Nothing
    ''' check, unlike DisplayErrorMessage, so it must exist before they are called.
    ''' </summary>
    Public Function DisplayValidationMessage(ByVal vstrValidationMessage As String) As MsgBoxResult

        Return MsgBox(vstrValidationMessage, MsgBoxStyle.Exclamation, gobjGlobalData.ApplicationTitle)

    End Function

    Public Function DisplayInformationMessage(ByVal vstrInformationMessage As String) As MsgBoxResult

        Return MsgBox(vstrInformationMessage, MsgBoxStyle.Information, gobjGlobalData.ApplicationTitle)

    End Function

    Public Function DisplayWarningMessage(ByVal vstrWarningMessage As String) As MsgBoxResult

        Return MsgBox(vstrWarningMessage, MsgBoxStyle.Exclamation, gobjGlobalData.ApplicationTitle)

    End Function

    Public Sub SelectText(ByRef robjTextBox As TextBox, Optional ByVal vlngCurrentTabNumber As Integer = 0)
        ' Selects all the text in a text box and records the control name and tab page number.

        robjTextBox.SelectAll()

        ' A tab control receiving focus is not recorded as the last control.
        If Left(UCase(robjTextBox.Name), 3) = "TAB" Then Exit Sub

        gobjGlobalData.LastControlName = robjTextBox.Name
        gobjGlobalData.LastTab = vlngCurrentTabNumber

    End Sub

    ''' <summary>
    ''' Letters-only form of ValidAlphaNumeric, returning the key code, 32 for an allowed space, or
    ''' 0. Example: '5' (53) returns 0, and 'b' (98) with vblnForceUppercase returns 66.
    ''' </summary>
    Public Function ValidAlpha(ByVal vintKeyAscii As Short, Optional ByVal vblnForceUppercase As Boolean = False, Optional ByVal vblnAllowSpaces As Boolean = False) As Short

        On Error GoTo ErrSection

        If vblnForceUppercase Then
            vintKeyAscii = Asc(UCase(Chr(vintKeyAscii)))
        End If

        ValidAlpha = vintKeyAscii

        ' Codes up to 26 are control keys and pass through unchanged.
        If vintKeyAscii > 26 Then
            If InStr(1, "ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(Chr(vintKeyAscii))) = 0 Then
                ValidAlpha = 0
                If vblnAllowSpaces And vintKeyAscii = 32 Then ValidAlpha = 32
            End If
        End If

        Exit Function

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.ValidAlpha"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Accepts digits, plus "+" and "-" when vblnAllowSigns is set and "." when vblnAllowDecimals
    ''' is set. Any other key above 26 returns 0. Signs are checked only as characters, so their
    ''' position in the text is not controlled.
    ''' </summary>
    Public Function ValidDigit(ByVal vintKeyAscii As Short, Optional ByVal vblnAllowSigns As Boolean = False, Optional ByVal vblnAllowDecimals As Boolean = False) As Short

        On Error GoTo ErrSection

        Dim strValidChars As String = "0123456789"
        Dim ctlActive As Control

        If vblnAllowSigns Then strValidChars = strValidChars & "+-"
        If vblnAllowDecimals Then strValidChars = strValidChars & "."

        ValidDigit = vintKeyAscii

        ' Codes up to 26 are control keys and pass through unchanged.
        If vintKeyAscii > 26 Then
            If InStr(1, strValidChars, Chr(vintKeyAscii)) = 0 Then ValidDigit = 0
        End If

        ' Only one decimal point in the control being typed into.
        If vblnAllowDecimals And Chr(vintKeyAscii) = "." Then
            ' Walks ActiveControl down through nested containers to the control that has focus,
            ' which is the one receiving the key. With no active form the walk ends on Nothing and
            ' the check is skipped.
            ctlActive = Form.ActiveForm
            Do While TypeOf ctlActive Is ContainerControl
                If CType(ctlActive, ContainerControl).ActiveControl Is Nothing Then Exit Do
                ctlActive = CType(ctlActive, ContainerControl).ActiveControl
            Loop
            If Not ctlActive Is Nothing Then
                ' Example: "12.5" with no selection rejects a second point. With "2.5" selected,
                ' the typed point replaces the selected one and is kept.
                If Occurances(ctlActive.Text, ".") = 1 Then ValidDigit = 0
                ' A point typed over selected text that holds the point replaces it.
                If TypeOf ctlActive Is TextBoxBase AndAlso CType(ctlActive, TextBoxBase).SelectedText.IndexOf(".") >= 0 Then ValidDigit = vintKeyAscii
            End If
        End If

        Exit Function

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.ValidDigit"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function ClearControls(ByRef rctlContainer As Control) As Boolean
        ' Clears the entry controls of a form (or container) and of every container on it.

        On Error GoTo ErrSection

        Dim ctlCurrent As Control

        ' Text and masked boxes are emptied, combos lose their selection and check boxes are
        ' unchecked. Any other control with children, such as a panel, is cleared by a recursive
        ' call, so nested containers at any depth are reached.
        For Each ctlCurrent In rctlContainer.Controls
            If TypeOf ctlCurrent Is TextBox Or TypeOf ctlCurrent Is MaskedTextBox Then
                ctlCurrent.Text = ""
            ElseIf TypeOf ctlCurrent Is ComboBox Then
                CType(ctlCurrent, ComboBox).SelectedIndex = -1
            ElseIf TypeOf ctlCurrent Is CheckBox Then
                CType(ctlCurrent, CheckBox).CheckState = CheckState.Unchecked
            ElseIf ctlCurrent.HasChildren Then
                ClearControls(ctlCurrent)
            End If
        Next

        Return True

ErrSection:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.ClearControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Sub SetCursor()
        ' Switches between the wait cursor and the default cursor: called before and after a long task.

        If Cursor.Current Is Cursors.WaitCursor Then
            Cursor.Current = Cursors.Default
        Else
            Cursor.Current = Cursors.WaitCursor
        End If

    End Sub

    ''' <summary>
    ''' Wraps a CSV field in double quotes when it holds a comma, doubling any quotes inside it, so
    ''' the field stays in its column. A null value gives an empty field.
    ''' </summary>
    Public Function QuoteCSVField(ByVal vobjValue As Object) As String
        ' Example: a,"b" becomes "a,""b""". A value holding quotes but no comma is returned as it
        ' is.
        Dim strValue As String = ""
        If vobjValue IsNot Nothing AndAlso Not IsDBNull(vobjValue) Then strValue = CStr(vobjValue)
        If strValue.IndexOf(","c) >= 0 Then
            strValue = """" & strValue.Replace("""", """""") & """"
        End If
        Return strValue
    End Function
#End Region

End Module
