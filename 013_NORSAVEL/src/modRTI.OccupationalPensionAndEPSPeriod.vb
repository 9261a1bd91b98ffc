' Holds payroll helper functions that share no state of their own and read only global objects:
' the data-access object, the global tax year, or the open main form. One function works out an
' occupational pension amount from an employee's salary and pay frequency, falling back to the
' latest pay's basic pay. One fetches the employees that match the company and the division,
' department or location picked in the main form's tree view. Two map a month number or a date
' onto tax-year date ranges and EPS period numbers, both built from the first four characters of
' the global tax year. The last returns a 12-character random string; errors are re-raised with
' the source renamed to this module and method, except in the employee lookup, which passes them
' to DisplayErrorMessage and returns False.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports VELRERIX
Imports System.Reflection
Imports System.Xml.Schema
Imports System.Globalization

Partial Module modRTI

    ''' <summary>
    ''' Returns Salary unchanged for Monthly, Quarterly, Half-Yearly and Annual employees and Salary
    ''' times 52 for the three weekly frequencies. The weekly cases also record how many pays fall
    ''' in a year (52, 26 or 13) for the basic-pay fallback below.
    ''' </summary>
    Public Function GetOccupationalPensionAmount(ByVal vobjEmployee As clsEmployee) As Double
        Dim colPayFrequencys As clsLUPayFrequencys
        Dim strPayFrequency As String = ""
        Dim colPays As clsPays
        Dim objPay As clsPay
        Dim dblOccupationalPensionAmount As Double
        ' Stays 1 for the non-weekly frequencies, so for them the fallback returns the latest
        ' basic pay unscaled.
        Dim dblPayFrequency As Double = 1
        On Error GoTo ErrLabel

        colPayFrequencys = New clsLUPayFrequencys
        ' The frequency row is found by the employee's foreign key; if the lookup fails the amount
        ' stays 0, and only the fallback can then set it.
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vobjEmployee.FKLUPayFrequency, colPayFrequencys) = True Then
            strPayFrequency = colPayFrequencys(1).PayFrequency
            ' Matching is on exact text, so a frequency name not listed here leaves the amount at
            ' 0 and dblPayFrequency at 1.
            Select Case strPayFrequency
                Case "Monthly"
                    dblOccupationalPensionAmount = vobjEmployee.Salary
                Case "Weekly"
                    dblOccupationalPensionAmount = vobjEmployee.Salary * 52
                    dblPayFrequency = 52
                Case "2-weekly"
                    dblOccupationalPensionAmount = vobjEmployee.Salary * 52
                    dblPayFrequency = 26
                Case "4-weekly"
                    dblOccupationalPensionAmount = vobjEmployee.Salary * 52
                    dblPayFrequency = 13
                Case "Quarterly"
                    dblOccupationalPensionAmount = vobjEmployee.Salary
                Case "Half-Yearly"
                    dblOccupationalPensionAmount = vobjEmployee.Salary
                Case "Annual"
                    dblOccupationalPensionAmount = vobjEmployee.Salary
            End Select
        End If

        ' Zero here means no salary, an unmatched frequency or a failed lookup. Example: a
        ' 2-weekly employee with Salary 0 whose latest pay has BasicPay 600 gets 600 × 26 = 15600.
        If dblOccupationalPensionAmount = 0 Then
            colPays = New clsPays
            If gobjVELRERIX.TorteTecSelectPayForEmployee(vobjEmployee.PKEmployee, colPays) = True Then
                ' Takes the item at index Count, which is the last pay when the collection is
                ' indexed from 1; if the selection fails, the amount stays 0 and is returned as
                ' is.
                objPay = colPays(colPays.Count)
                dblOccupationalPensionAmount = objPay.BasicPay * dblPayFrequency
            End If
        End If

        ' Returning here keeps the normal path from falling into the error handler below.
        Return dblOccupationalPensionAmount

ErrLabel:
        With Err()
            ' Errors carrying the project's own source name are relabelled with this method's name
            ' and raised again, so the caller sees where the failure happened.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI.GetOccupationalPensionAmount"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Return GetOccupationalPensionAmount
    End Function

    ''' <summary>
    ''' Reads the selected tree-view node of the open main form and picks the data-access call that
    ''' matches it. That call fills rcolEmployees, and its Boolean result becomes this function's
    ''' result, or False when anything throws.
    ''' </summary>
    Public Function GetEmployeesForCompanyOrDivDepLocCombination(ByVal vlngPKCompany As Integer, ByRef rcolEmployees As clsEmployees) As Boolean
        Dim blnReturn As Boolean = True
        Dim objExplorerFrm As frmMain
        Dim colFrmCollection As System.Windows.Forms.FormCollection
        Dim strSelectedTreeViewNode As String = ""
        Dim strLevel As String = ""
        Dim strSelectedOptions As String = ""
        Dim strDice As String = ""
        Dim lngPosition As Integer
        Dim lngPKSelection As Integer
        Dim lngPKDivision As Integer
        Dim lngPKDepartment As Integer
        Dim lngPKLocation As Integer

        Try
            ' The main form is found by name among the open forms; if it is missing or reading it
            ' throws, control goes to the Catch.
            colFrmCollection = System.Windows.Forms.Application.OpenForms()
            objExplorerFrm = colFrmCollection.Item("frmMain")
            strSelectedTreeViewNode = objExplorerFrm.SelectedTreeViewNode
            If strSelectedTreeViewNode.Contains("Level") = True Then
                ' Nodes containing Level are taken to start with a six-character tag such as
                ' Level2, which the Select below matches exactly.
                strLevel = strSelectedTreeViewNode.Substring(0, 6)
                strSelectedOptions = objExplorerFrm.GetSelectedDivDepLoc(strSelectedTreeViewNode)
            Else
                ' Any other node, or a tag not matched below, selects every employee of the
                ' company.
                strLevel = ""
            End If
            ' The form is needed only for the two reads above.
            objExplorerFrm = Nothing
            Select Case strLevel
                Case "Level1"
                    ' The single option is a three-letter prefix followed by the key; Dep45 gives
                    ' 45 through implicit string-to-integer conversion, and a non-numeric
                    ' remainder throws, so the function returns False.
                    lngPKSelection = strSelectedOptions.Substring(3)

                    ' If none of the three prefixes appears, no call is made and blnReturn keeps
                    ' its initial True.
                    If strSelectedOptions.Contains("Div") Then
                        blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyDiv(vlngPKCompany, lngPKSelection, rcolEmployees)
                    ElseIf strSelectedOptions.Contains("Dep") Then
                        blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyDep(vlngPKCompany, lngPKSelection, rcolEmployees)
                    ElseIf strSelectedOptions.Contains("Loc") Then
                        blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyLoc(vlngPKCompany, lngPKSelection, rcolEmployees)
                    End If
                Case "Level2"
                    ' The trailing space makes every token, the last one included, end in a space,
                    ' so the IndexOf(" ") calls below always find an end.
                    strSelectedOptions = strSelectedOptions.Trim() & " "
                    ' Keys start at 0, so a prefix missing from the text counts as not selected in
                    ' the tests below.
                    lngPKDivision = 0
                    lngPKDepartment = 0
                    lngPKLocation = 0

                    ' Each block cuts the text after the prefix up to the next space. Example:
                    ' "Div3 Loc7 " gives Division 3 (cut from "3 Loc7 ") and Location 7 (cut from
                    ' "7 "), while Department stays 0.
                    lngPosition = strSelectedOptions.IndexOf("Div")
                    If lngPosition >= 0 Then
                        strDice = strSelectedOptions.Substring(lngPosition + 3)
                        lngPosition = strDice.IndexOf(" ")
                        strDice = strDice.Substring(0, lngPosition)
                        lngPKDivision = strDice
                    End If

                    lngPosition = strSelectedOptions.IndexOf("Dep")
                    If lngPosition >= 0 Then
                        strDice = strSelectedOptions.Substring(lngPosition + 3)
                        lngPosition = strDice.IndexOf(" ")
                        strDice = strDice.Substring(0, lngPosition)
                        lngPKDepartment = strDice
                    End If

                    lngPosition = strSelectedOptions.IndexOf("Loc")
                    If lngPosition >= 0 Then
                        strDice = strSelectedOptions.Substring(lngPosition + 3)
                        lngPosition = strDice.IndexOf(" ")
                        strDice = strDice.Substring(0, lngPosition)
                        lngPKLocation = strDice
                    End If

                    ' Select Case True runs only the first case whose condition holds. For the
                    ' example above the first test fails and the Division-Location call runs; with
                    ' fewer than two positive keys no call is made and blnReturn stays True.
                    Select Case True
                        Case (lngPKDivision > 0 And lngPKDepartment > 0)
                            blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyDivDep(vlngPKCompany, lngPKDivision, lngPKDepartment, rcolEmployees)
                        Case (lngPKDivision > 0 And lngPKLocation > 0)
                            blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyDivLoc(vlngPKCompany, lngPKDivision, lngPKLocation, rcolEmployees)
                        Case (lngPKDepartment > 0 And lngPKDivision > 0)
                            blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyDepDiv(vlngPKCompany, lngPKDepartment, lngPKDivision, rcolEmployees)
                        Case (lngPKDepartment > 0 And lngPKLocation > 0)
                            blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyDepLoc(vlngPKCompany, lngPKDepartment, lngPKLocation, rcolEmployees)
                        Case (lngPKLocation > 0 And lngPKDivision > 0)
                            blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyLocDiv(vlngPKCompany, lngPKLocation, lngPKDivision, rcolEmployees)
                        Case (lngPKLocation > 0 And lngPKDepartment > 0)
                            blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyLocDep(vlngPKCompany, lngPKLocation, lngPKDepartment, rcolEmployees)
                    End Select

                Case "Level3"
                    ' Parses the same way as Level2 but uses each IndexOf position without a -1
                    ' check, so it relies on Div, Dep and Loc all being present in the text.
                    strSelectedOptions = strSelectedOptions.Trim() & " "
                    lngPosition = strSelectedOptions.IndexOf("Div")
                    strDice = strSelectedOptions.Substring(lngPosition + 3)
                    lngPosition = strDice.IndexOf(" ")
                    strDice = strDice.Substring(0, lngPosition)
                    lngPKDivision = strDice

                    lngPosition = strSelectedOptions.IndexOf("Dep")
                    strDice = strSelectedOptions.Substring(lngPosition + 3)
                    lngPosition = strDice.IndexOf(" ")
                    strDice = strDice.Substring(0, lngPosition)
                    lngPKDepartment = strDice

                    lngPosition = strSelectedOptions.IndexOf("Loc")
                    strDice = strSelectedOptions.Substring(lngPosition + 3)
                    lngPosition = strDice.IndexOf(" ")
                    strDice = strDice.Substring(0, lngPosition)
                    lngPKLocation = strDice
                    blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyDivDepLoc(vlngPKCompany, lngPKDivision, lngPKDepartment, lngPKLocation, rcolEmployees)
                Case Else
                    blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompanyAllFields(vlngPKCompany, True, rcolEmployees)
            End Select

        Catch objException As Exception
            With Err()
                ' The source is renamed from the current method name found by reflection.
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                DisplayErrorMessage(Err)
            End With
            blnReturn = False
        Finally
            ' Finally assigns the result on both paths, so after a caught error the function
            ' returns False.
            GetEmployeesForCompanyOrDivDepLocCombination = blnReturn
        End Try
    End Function

    ''' <summary>
    ''' Fills rdtmFrom and rdtmTo with the 6th-to-5th period for tax month vintMonth, counting from
    ''' 6 April of the tax year's first calendar year; months 13 to 18 continue into the following
    ''' tax year. Any other month value leaves both arguments unchanged, and the function still
    ''' returns True.
    ''' </summary>
    Public Function GetDateRangeFromMonthNumber(ByVal vintMonth As Integer, ByRef rdtmFrom As Date, ByRef rdtmTo As Date, ByVal vblnPaymentQuarterly As Boolean) As Boolean
        ' This function obtains the relevant From Date and To Date for the supplied Month
        ' This ensures that all calculation is based on the correct tax period irrespective of the Pay Ref for a given Pay
        ' (The Pay Ref is not necessarily the same as the Month Number, thus, for a Pay with Month = 1 the Pay Ref could be say 2
        '  as the pay ref could tie in with the period for which it is relevant - as per HMRC - but the Month Number would always be based on the supplied calendar date).
        '-------------------------------------------------------------------------------------------------
        Dim s_TaxYear As String = ""
        Dim str As String = ""
        Dim lintFromYear As Integer = 0
        On Error GoTo ErrLabel

        s_TaxYear = Left(gobjGlobalData.TaxYear, 4)                         ' e.g. "2004"

        ' Each date is a day/month/year string converted implicitly to Date, so it is read
        ' correctly only under a culture that takes the day first.
        Select Case vintMonth
            Case 1
                rdtmFrom = "06/04/" & s_TaxYear                             ' 6th April for TaxYear
                rdtmTo = "05/05/" & s_TaxYear                               ' 5th May for TaxYear
            Case 2
                rdtmFrom = "06/05/" & s_TaxYear                             ' 6th May for TaxYear
                rdtmTo = "05/06/" & s_TaxYear                               ' 5th June for TaxYear
            Case 3
                rdtmFrom = "06/06/" & s_TaxYear                             ' 6th June for TaxYear
                rdtmTo = "05/07/" & s_TaxYear                               ' 5th July for TaxYear
            Case 4
                rdtmFrom = "06/07/" & s_TaxYear                             ' 6th July for TaxYear
                rdtmTo = "05/08/" & s_TaxYear                               ' 5th August for TaxYear
            Case 5
                rdtmFrom = "06/08/" & s_TaxYear                             ' 6th August for TaxYear
                rdtmTo = "05/09/" & s_TaxYear                               ' 5th September for TaxYear
            Case 6
                rdtmFrom = "06/09/" & s_TaxYear                             ' 6th September for TaxYear
                rdtmTo = "05/10/" & s_TaxYear                               ' 5th October for TaxYear
            Case 7
                rdtmFrom = "06/10/" & s_TaxYear                             ' 6th October for TaxYear
                rdtmTo = "05/11/" & s_TaxYear                               ' 5th November for TaxYear
            Case 8
                rdtmFrom = "06/11/" & s_TaxYear                             ' 6th November for TaxYear
                rdtmTo = "05/12/" & s_TaxYear                               ' 5th December for TaxYear
            Case 9
                rdtmFrom = "06/12/" & s_TaxYear                             ' 6th December for TaxYear
                ' & binds more loosely than +, so the year is incremented before concatenation:
                ' for a tax year starting 2004, month 9 runs from 06/12/2004 to 05/01/2005.
                rdtmTo = "05/01/" & CInt(s_TaxYear) + 1                     ' 5th January for TaxYear
            Case 10
                rdtmFrom = "06/01/" & CInt(s_TaxYear) + 1                   ' 6th January for TaxYear
                rdtmTo = "05/02/" & CInt(s_TaxYear) + 1                     ' 5th February for TaxYear
            Case 11
                rdtmFrom = "06/02/" & CInt(s_TaxYear) + 1                   ' 6th February for TaxYear
                rdtmTo = "05/03/" & CInt(s_TaxYear) + 1                     ' 5th March for TaxYear
            Case 12
                rdtmFrom = "06/03/" & CInt(s_TaxYear) + 1                   ' 6th March for TaxYear
                rdtmTo = "05/04/" & CInt(s_TaxYear) + 1                     ' 5th April for TaxYear
            Case 13
                ' Month 13 starts the next tax year; for a tax year starting 2004 it covers
                ' 06/04/2005 to 05/05/2005.
                rdtmFrom = "06/04/" & CInt(s_TaxYear) + 1                   ' 6th April for TaxYear
                rdtmTo = "05/05/" & CInt(s_TaxYear) + 1                     ' 5th May for TaxYear
            Case 14
                rdtmFrom = "06/05/" & CInt(s_TaxYear) + 1                   ' 6th May for TaxYear
                rdtmTo = "05/06/" & CInt(s_TaxYear) + 1                     ' 5th June for TaxYear
            Case 15
                rdtmFrom = "06/06/" & CInt(s_TaxYear) + 1                   ' 6th June for TaxYear
                rdtmTo = "05/07/" & CInt(s_TaxYear) + 1                     ' 5th July for TaxYear
            Case 16
                rdtmFrom = "06/07/" & CInt(s_TaxYear) + 1                   ' 6th July for TaxYear
                rdtmTo = "05/08/" & CInt(s_TaxYear) + 1                     ' 5th August for TaxYear
            Case 17
                rdtmFrom = "06/08/" & CInt(s_TaxYear) + 1                   ' 6th August for TaxYear
                rdtmTo = "05/09/" & CInt(s_TaxYear) + 1                     ' 5th September for TaxYear
            Case 18
                rdtmFrom = "06/09/" & CInt(s_TaxYear) + 1                   ' 6th September for TaxYear
                rdtmTo = "05/10/" & CInt(s_TaxYear) + 1                     ' 5th October for TaxYear
        End Select

        ' No path returns False: an error is raised to the caller rather than returned.
        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI.GetDateRangeFromMonthNumber"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Return GetDateRangeFromMonthNumber
    End Function

    ''' <summary>
    ''' Maps a date to its EPS period number within the current global tax year. A date before 6
    ''' April of the tax year matches no case and returns 0.
    ''' </summary>
    Public Function GetEPSPeriod(ByVal vdtmDate As Date) As Integer
        Dim lintPeriod As Integer
        Dim str_TaxYear As String = ""
        Dim lintYear1 As Integer
        Dim lintYear2 As Integer
        ' This procedure obtains the EPS Period Number for a given date as follows:
        '   1=6/4/yyyy to 19/05/yyyy
        '   2=20/05/yyyy to 19/06/yyyy
        '   3=20/06/yyyy to 19/07/yyyy
        '   4=20/07/yyyy to 19/08/yyyy
        '   5=20/08/yyyy to 19/09/yyyy
        '   6=20/09/yyyy to 19/10/yyyy
        '   7=20/10/yyyy to 19/11/yyyy
        '   8=20/11/yyyy to 19/12/yyyy
        '   9=20/12/yyyy to 19/01/nnnn,
        '   10=20/01/nnnn to 19/02/nnnn,
        '   11=20/02/nnnn to 19/03/nnnn,
        '   12=20/03/nnnn to 19/05/nnnn.
        '   13=after 19/05/nnnn
        '-------------------------------------
        On Error GoTo ErrLabel

        str_TaxYear = Left(gobjGlobalData.TaxYear, 4)
        ' Select Case compares Date values, so each string bound becomes a Date at midnight, read
        ' day first under the current culture, and each range is inclusive at both ends.
        Select Case vdtmDate
            Case "06/04/" & str_TaxYear To "19/05/" & str_TaxYear
                lintPeriod = 1
            Case "20/05/" & str_TaxYear To "19/06/" & str_TaxYear
                lintPeriod = 2
            Case "20/06/" & str_TaxYear To "19/07/" & str_TaxYear
                lintPeriod = 3
            Case "20/07/" & str_TaxYear To "19/08/" & str_TaxYear
                lintPeriod = 4
            Case "20/08/" & str_TaxYear To "19/09/" & str_TaxYear
                lintPeriod = 5
            Case "20/09/" & str_TaxYear To "19/10/" & str_TaxYear
                lintPeriod = 6
            Case "20/10/" & str_TaxYear To "19/11/" & str_TaxYear
                lintPeriod = 7
            Case "20/11/" & str_TaxYear To "19/12/" & str_TaxYear
                lintPeriod = 8
            ' Example: for a tax year starting 2004, 15/01/2005 lies between 20/12/2004 and
            ' 19/01/2005, so the function returns 9.
            Case "20/12/" & str_TaxYear To "19/01/" & CInt(str_TaxYear) + 1
                lintPeriod = 9
            Case "20/01/" & CInt(str_TaxYear) + 1 To "19/02/" & CInt(str_TaxYear) + 1
                lintPeriod = 10
            Case "20/02/" & CInt(str_TaxYear) + 1 To "19/03/" & CInt(str_TaxYear) + 1
                lintPeriod = 11
            ' Period 12 spans two months and ends on 19 May of the next year, so period 13 begins
            ' only after that.
            Case "20/03/" & CInt(str_TaxYear) + 1 To "19/05/" & CInt(str_TaxYear) + 1
                lintPeriod = 12
            ' Every later date, however far ahead, returns 13.
            Case Is > "19/05/" & CInt(str_TaxYear) + 1
                lintPeriod = 13
        End Select

        Return lintPeriod

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI.GetEPSPeriod"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Return GetEPSPeriod
    End Function

    ''' <summary>
    ''' Returns whatever GenerateRandomString gives for length 12 with False as its second argument,
    ''' behind the same source-renaming error handler.
    ''' </summary>
    Public Function GenerateEASUniquePartID() As String
        Dim strEASUniquePartID As String = ""
        On Error GoTo ErrLabel

        strEASUniquePartID = GenerateRandomString(12, False)

        Return strEASUniquePartID

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI.GenerateEASUniquePartID"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Return GenerateEASUniquePartID
    End Function

End Module
