' Converts a calendar date into a weekly tax period, a monthly tax period and a collection index,
' all measured within the tax year currently shown in the cboTaxYear combo box of the open frmMDI
' form. The start year is read from the first four characters of that combo text and the end year
' from its last four. April to December boundaries are built with the start year, and January to
' April boundaries with the end year. Every boundary is a dd/MM/yyyy string turned into a number
' by CDate2Julian, and the date is tested against one chain of inclusive ranges, so the chain must
' stay contiguous and in date order. Results go back through ByRef parameters, and errors are
' re-raised to the caller.
Option Strict Off
Option Explicit On

Imports GalneRen1718
Imports NORMEVEX
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports DORVAVO
Imports BRASAVEL

Partial Module modReports

    ''' <summary>
    ''' Returns True on every path that returns normally. The three ByRef outputs are written only
    ''' when vdtmDate falls inside one of the ranges. For a date before 06/04 of the start year or
    ''' after 05/04 of the end year, the caller gets back whatever values it passed in.
    ''' rstrCollectionIndex numbers each week-and-month segment in order, so a week that straddles
    ''' the 6th of a month gets two indices, one for each tax month.
    ''' </summary>
    Public Function ReturnTaxWeekMonthFromDate(ByVal vdtmDate As Date, ByRef rlngTaxWeek As Integer, ByRef rlngTaxMonth As Integer, _
                                                ByRef rstrCollectionIndex As String) As Boolean
        ' Any runtime error, such as no open frmMDI or combo text whose pieces do not form valid
        ' dates, jumps to PROC_ERR, which re-raises it rather than returning False.
        On Error GoTo PROC_ERR

        Dim lblnLeapYear As Boolean
        ' Set before any work so that the result is True whenever control reaches PROC_EXIT; no
        ' path below ever sets it to False.
        ReturnTaxWeekMonthFromDate = True

        Dim frmMF As frmMDI
        ' OpenForms.Item looks the form up by name and yields Nothing when no open form has that
        ' name; the first use of frmMF below would then fail and go to PROC_ERR. The tax year
        ' therefore comes from the user interface state at call time, not from a parameter.
        frmMF = Application.OpenForms.Item("frmMDI")

        ' Builds 01/01 of the end year (the last four characters of the combo text), passes it
        ' through FormatString with dd/MM/yyyy, and keeps the last four characters of the result
        ' as the year number. Only the end year is needed here, because the only February in the
        ' tax year falls in its second calendar year.
        Dim lintTmpYear As Integer = CInt(Right(FormatString("01/01/" & Right(frmMF.cboTaxYear.Text, 4), "dd/MM/yyyy"), 4))
        ' The flag is consulted only after every range up to 28/02 has failed, where it chooses
        ' between the table with a 29/02 branch and the table without one.
        lblnLeapYear = IsLeapYear(lintTmpYear)

        ''' tax year starting April of the year left in the tax year and ending March of the year right in the tax year
        If CDate2Julian(vdtmDate) >= CDate2Julian("06/04/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("12/04/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            ' Week 1 covers 06/04 to 12/04 of the start year inclusive. Each later week is the
            ' next seven-day block, so week n starts 7*(n-1) days after 06/04; for example, week 4
            ' starts on 27/04 and ends on 03/05.
            rlngTaxWeek = 1
            rlngTaxMonth = 1
            ' Indices rise by one per branch down the chain, so inserting or removing a segment
            ' renumbers every later index that callers see.
            rstrCollectionIndex = "1"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("13/04/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("19/04/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 2
            rlngTaxMonth = 1
            rstrCollectionIndex = "2"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("20/04/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("26/04/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 3
            rlngTaxMonth = 1
            rstrCollectionIndex = "3"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("27/04/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("03/05/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 4
            rlngTaxMonth = 1
            rstrCollectionIndex = "4"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("04/05/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/05/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            ' Tax months change on the 6th of each calendar month, so the seven-day week 5 block
            ' from 04/05 to 10/05 is cut in two. 04/05-05/05 stays in month 1 with index 5, and
            ' 06/05-10/05 below moves to month 2 with index 6 while keeping week 5.
            rlngTaxWeek = 5
            rlngTaxMonth = 1
            rstrCollectionIndex = "5"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("06/05/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("10/05/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 5
            rlngTaxMonth = 2
            rstrCollectionIndex = "6"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("11/05/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("17/05/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 6
            rlngTaxMonth = 2
            rstrCollectionIndex = "7"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("18/05/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("24/05/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 7
            rlngTaxMonth = 2
            rstrCollectionIndex = "8"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("25/05/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("31/05/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 8
            rlngTaxMonth = 2
            rstrCollectionIndex = "9"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("01/06/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/06/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 9
            rlngTaxMonth = 2
            rstrCollectionIndex = "10"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("06/06/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("07/06/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 9
            rlngTaxMonth = 3
            rstrCollectionIndex = "11"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("08/06/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("14/06/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 10
            rlngTaxMonth = 3
            rstrCollectionIndex = "12"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("15/06/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("21/06/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 11
            rlngTaxMonth = 3
            rstrCollectionIndex = "13"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("22/06/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("28/06/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 12
            rlngTaxMonth = 3
            rstrCollectionIndex = "14"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("29/06/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/07/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 13
            rlngTaxMonth = 3
            rstrCollectionIndex = "15"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("06/07/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("12/07/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            ' Week 14 starts exactly on 06/07, so here the month changes at a week boundary and
            ' the whole week gets a single index, 16.
            rlngTaxWeek = 14
            rlngTaxMonth = 4
            rstrCollectionIndex = "16"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("13/07/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("19/07/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 15
            rlngTaxMonth = 4
            rstrCollectionIndex = "17"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("20/07/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("26/07/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 16
            rlngTaxMonth = 4
            rstrCollectionIndex = "18"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("27/07/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("02/08/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 17
            rlngTaxMonth = 4
            rstrCollectionIndex = "19"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("03/08/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/08/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 18
            rlngTaxMonth = 4
            rstrCollectionIndex = "20"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("06/08/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("09/08/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 18
            rlngTaxMonth = 5
            rstrCollectionIndex = "21"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("10/08/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("16/08/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 19
            rlngTaxMonth = 5
            rstrCollectionIndex = "22"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("17/08/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("23/08/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 20
            rlngTaxMonth = 5
            rstrCollectionIndex = "23"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("24/08/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("30/08/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 21
            rlngTaxMonth = 5
            rstrCollectionIndex = "24"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("31/08/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/09/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 22
            rlngTaxMonth = 5
            rstrCollectionIndex = "25"
        ElseIf CDate2Julian(vdtmDate) = CDate2Julian("06/09/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            ' Week 22 runs from 31/08 to 06/09, and only its last day falls in month 6, so this
            ' segment is one date tested by equality rather than a range.
            rlngTaxWeek = 22
            rlngTaxMonth = 6
            rstrCollectionIndex = "26"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("07/09/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("13/09/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 23
            rlngTaxMonth = 6
            rstrCollectionIndex = "27"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("14/09/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("20/09/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 24
            rlngTaxMonth = 6
            rstrCollectionIndex = "28"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("21/09/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("27/09/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 25
            rlngTaxMonth = 6
            rstrCollectionIndex = "29"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("28/09/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("04/10/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 26
            rlngTaxMonth = 6
            rstrCollectionIndex = "30"
        ElseIf CDate2Julian(vdtmDate) = CDate2Julian("05/10/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            ' Week 27 runs from 05/10 to 11/10; its first day still belongs to month 6, which
            ' gives the one-day segment with index 31.
            rlngTaxWeek = 27
            rlngTaxMonth = 6
            rstrCollectionIndex = "31"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("06/10/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("11/10/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 27
            rlngTaxMonth = 7
            rstrCollectionIndex = "32"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("12/10/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("18/10/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 28
            rlngTaxMonth = 7
            rstrCollectionIndex = "33"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("19/10/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("25/10/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 29
            rlngTaxMonth = 7
            rstrCollectionIndex = "34"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("26/10/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("01/11/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 30
            rlngTaxMonth = 7
            rstrCollectionIndex = "35"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("02/11/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/11/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 31
            rlngTaxMonth = 7
            rstrCollectionIndex = "36"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("06/11/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("08/11/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 31
            rlngTaxMonth = 8
            rstrCollectionIndex = "37"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("09/11/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("15/11/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 32
            rlngTaxMonth = 8
            rstrCollectionIndex = "38"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("16/11/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("22/11/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 33
            rlngTaxMonth = 8
            rstrCollectionIndex = "39"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("23/11/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("29/11/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 34
            rlngTaxMonth = 8
            rstrCollectionIndex = "40"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("30/11/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/12/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 35
            rlngTaxMonth = 8
            rstrCollectionIndex = "41"
        ElseIf CDate2Julian(vdtmDate) = CDate2Julian("06/12/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            ' 06/12 is the only day of week 35 that falls in month 9, handled by equality in the
            ' same way as 06/09 and 05/10.
            rlngTaxWeek = 35
            rlngTaxMonth = 9
            rstrCollectionIndex = "42"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("07/12/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("13/12/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 36
            rlngTaxMonth = 9
            rstrCollectionIndex = "43"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("14/12/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("20/12/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 37
            rlngTaxMonth = 9
            rstrCollectionIndex = "44"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("21/12/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("27/12/" & Left(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 38
            rlngTaxMonth = 9
            rstrCollectionIndex = "45"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("28/12/" & Left(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("03/01/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            ' Week 39 runs from 28/12 to 03/01. It is the one range whose lower bound uses the
            ' start year and whose upper bound uses the end year; every boundary after this one
            ' uses the end year.
            rlngTaxWeek = 39
            rlngTaxMonth = 9
            rstrCollectionIndex = "46"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("04/01/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/01/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 40
            rlngTaxMonth = 9
            rstrCollectionIndex = "47"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("06/01/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("10/01/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            ' Week 40 (04/01 to 10/01) splits at 06/01, so a date of 08/01 gives week 40, month 10
            ' and index 48.
            rlngTaxWeek = 40
            rlngTaxMonth = 10
            rstrCollectionIndex = "48"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("11/01/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("17/01/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 41
            rlngTaxMonth = 10
            rstrCollectionIndex = "49"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("18/01/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("24/01/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 42
            rlngTaxMonth = 10
            rstrCollectionIndex = "50"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("25/01/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("31/01/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 43
            rlngTaxMonth = 10
            rstrCollectionIndex = "51"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("01/02/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/02/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 44
            rlngTaxMonth = 10
            rstrCollectionIndex = "52"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("06/02/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("07/02/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 44
            rlngTaxMonth = 11
            rstrCollectionIndex = "53"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("08/02/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("14/02/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 45
            rlngTaxMonth = 11
            rstrCollectionIndex = "54"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("15/02/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("21/02/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            rlngTaxWeek = 46
            rlngTaxMonth = 11
            rstrCollectionIndex = "55"
        ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("22/02/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("28/02/" & Right(frmMF.cboTaxYear.Text, 4)) Then
            ' The common chain ends on 28/02 with index 56; both March tables continue at index
            ' 58, and no branch in this method assigns 57.
            rlngTaxWeek = 47
            rlngTaxMonth = 11
            rstrCollectionIndex = "56"
        ElseIf lblnLeapYear = True Then
            If CDate2Julian(vdtmDate) = CDate2Julian("29/02/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                ' 29/02 and 01/03-05/03 are separate branches with identical outputs; together
                ' they form the month 11 part of week 48, which runs from 29/02 to 06/03.
                rlngTaxWeek = 48
                rlngTaxMonth = 11
                rstrCollectionIndex = "58"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("01/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/03/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 48
                rlngTaxMonth = 11
                rstrCollectionIndex = "58"
            ElseIf CDate2Julian(vdtmDate) = CDate2Julian("06/03/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                ' In a leap year, 06/03 alone is the month 12 part of week 48; a date of 06/03
                ' gives week 48, month 12 and index 59.
                rlngTaxWeek = 48
                rlngTaxMonth = 12
                rstrCollectionIndex = "59"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("07/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("13/03/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 49
                rlngTaxMonth = 12
                rstrCollectionIndex = "60"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("14/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("20/03/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 50
                rlngTaxMonth = 12
                rstrCollectionIndex = "61"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("21/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("27/03/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 51
                rlngTaxMonth = 12
                rstrCollectionIndex = "62"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("28/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("03/04/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 52
                rlngTaxMonth = 12
                rstrCollectionIndex = "63"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("04/04/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/04/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                ' In a leap year, week 53 is the two days 04/04 and 05/04, the last days of the
                ' tax year.
                rlngTaxWeek = 53
                rlngTaxMonth = 12
                rstrCollectionIndex = "64"
            End If
        Else
            ' Without 29/02, week 48 runs from 01/03 to 07/03. 01/03-05/03 is month 11 with index
            ' 58 and 06/03-07/03 is month 12 with index 59, so weeks 49 to 52 each start one day
            ' later than in the leap table.
            If CDate2Julian(vdtmDate) >= CDate2Julian("01/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/03/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 48
                rlngTaxMonth = 11
                rstrCollectionIndex = "58"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("06/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("07/03/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 48
                rlngTaxMonth = 12
                rstrCollectionIndex = "59"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("08/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("14/03/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 49
                rlngTaxMonth = 12
                rstrCollectionIndex = "60"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("15/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("21/03/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 50
                rlngTaxMonth = 12
                rstrCollectionIndex = "61"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("22/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("28/03/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 51
                rlngTaxMonth = 12
                rstrCollectionIndex = "62"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("29/03/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("04/04/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                rlngTaxWeek = 52
                rlngTaxMonth = 12
                rstrCollectionIndex = "63"
            ElseIf CDate2Julian(vdtmDate) >= CDate2Julian("05/04/" & Right(frmMF.cboTaxYear.Text, 4)) And CDate2Julian(vdtmDate) <= CDate2Julian("05/04/" & Right(frmMF.cboTaxYear.Text, 4)) Then
                ' Here week 53 is the single day 05/04, written as a range with equal bounds. It
                ' gives the same outputs as the leap table's 04/04-05/04 range.
                rlngTaxWeek = 53
                rlngTaxMonth = 12
                rstrCollectionIndex = "64"
            End If
        End If


PROC_EXIT:
        ' Normal exit; the caller receives the ByRef values set above and the True result assigned
        ' at the start.
        Exit Function

PROC_ERR:
        ' Only a source of NORSAVEL, compared case-insensitively, is replaced with this method's
        ' qualified name, so errors raised in other components keep their own source.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modReports.ReturnTaxWeekMonthFromDate"
        ' Re-raising passes the error to the caller's handler with its original number and
        ' description.
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT

    End Function
End Module
