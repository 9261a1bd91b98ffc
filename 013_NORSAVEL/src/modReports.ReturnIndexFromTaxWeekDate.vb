' Maps a date to a numbered period of the tax year selected in the main MDI form's tax-year combo,
' and returns that number as a string. The combo text supplies two calendar years: its first four
' characters are used for April to December and its last four for January to April. A long ElseIf
' chain tests the date against inclusive day/month ranges built on those years. The ranges run in
' seven-day blocks counted from 06/04 and are also cut at the 6th of each month, so a block that
' crosses the 6th gives two consecutive numbers. From 01/03 onward there are separate non-leap and
' leap-year branches, chosen by whether the later year is a leap year. Any error, including the
' main form not being open, goes to a handler that raises it again to the caller.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Interop
Imports VELRERIX.clsManualCorrectionsBL
Imports VELRERIX.clsHRIntegrationBL
Imports VELRERIX.clsHRIntegrationMappingBL

Partial Module modReports

    ''' <summary>
    ''' Depends on the open form named "frmMDI" for the tax year, so the result can change for the
    ''' same date whenever the user picks another year in cboTaxYear. The returned string is a
    ''' period number, not a week count: several numbers cover only one or two days where a
    ''' seven-day block is split at the 6th of a month.
    ''' </summary>
    Public Function ReturnIndexFromTaxWeekDate(ByVal vdtmDate As Date) As String

        ' Every failure below, from the form lookup, a CDate parse or a Julian conversion, jumps
        ' to ERROR_HANDLER instead of returning a partial result.
        On Error GoTo ERROR_HANDLER

        ' Initialised to "1", which is also the number of the first range. A date that gets
        ' through the whole chain without matching any range keeps this value.
        Dim lstrTaxWeekIndex As String = "1"

        ' OpenForms holds only forms that are currently open. If no form called "frmMDI" is open,
        ' the lookup gives Nothing, and the first use of PForm.cboTaxYear raises an error that the
        ' handler passes on.
        Dim frmWindows As FormCollection = System.Windows.Forms.Application.OpenForms
        Dim PForm As frmMDI = DirectCast(frmWindows("frmMDI"), frmMDI)
        ' The year for the leap-year test comes from the last four characters of the tax-year
        ' text, that is, the year of the January to April part. That text is joined to "01/01/",
        ' run through FormatString and cut back to its last four characters. With Option Strict
        ' Off the resulting string is converted to Integer implicitly, so text that is not numeric
        ' there raises an error.
        Dim lintYear As Integer = Microsoft.VisualBasic.Right(FormatString("01/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4), "dd/MM/yyyy"), 4)

        ' The later year is the one that matters, because a 29 February inside a tax year starting
        ' on 06/04 can only fall in its January to April part. The value is worked out once here.
        ' The first leap-year branch below calls IsLeapYear again with the same year.
        Dim lblnLeapYear As Boolean = IsLeapYear(lintYear)


        ' Each bound is built by joining a day/month literal to a year taken from the combo text,
        ' parsed with CDate, and compared through CDate2Julian. Both ends are inclusive. Because
        ' consecutive ranges meet without gaps or overlaps, only one branch can match, and ElseIf
        ' stops at the first one that does. The literals are written day first, so they are read
        ' according to the current culture's date order.
        If (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("06/04/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("12/04/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "1"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("13/04/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("19/04/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "2"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("20/04/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("26/04/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "3"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("27/04/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("03/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "4"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("04/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "5"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("06/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("10/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "6"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("11/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("17/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "7"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("18/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("24/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "8"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("25/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("31/05/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "9"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("01/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "10"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("06/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("07/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "11"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("08/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("14/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "12"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("15/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("21/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "13"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("22/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("28/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "14"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("29/06/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/07/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "15"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("06/07/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("12/07/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "16"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("13/07/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("19/07/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "17"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("20/07/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("26/07/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "18"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("27/07/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("02/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "19"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("03/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "20"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("06/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("09/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "21"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("10/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("16/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "22"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("17/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("23/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "23"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("24/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("30/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "24"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("31/08/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/09/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "25"
        ElseIf (CDate2Julian(vdtmDate) = CDate2Julian(CDate("06/09/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "26"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("07/09/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("13/09/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "27"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("14/09/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("20/09/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "28"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("21/09/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("27/09/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "29"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("28/09/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("04/10/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "30"
        ElseIf (CDate2Julian(vdtmDate) = CDate2Julian(CDate("05/10/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "31"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("06/10/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("11/10/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "32"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("12/10/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("18/10/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "33"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("19/10/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("25/10/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "34"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("26/10/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("01/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "35"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("02/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "36"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("06/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("08/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "37"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("09/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("15/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "38"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("16/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("22/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "39"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("23/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("29/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "40"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("30/11/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/12/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "41"
        ElseIf (CDate2Julian(vdtmDate) = CDate2Julian(CDate("06/12/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "42"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("07/12/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("13/12/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "43"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("14/12/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("20/12/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "44"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("21/12/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("27/12/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "45"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("28/12/" & Microsoft.VisualBasic.Left(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("03/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "46"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("04/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "47"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("06/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("10/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "48"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("11/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("17/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "49"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("18/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("24/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "50"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("25/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("31/01/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "51"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("01/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "52"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("06/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("07/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "53"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("08/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("14/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "54"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("15/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("21/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "55"
        ElseIf (CDate2Julian(vdtmDate) >= CDate2Julian(CDate("22/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("28/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "56"
        ElseIf (Not IsLeapYear(lintYear) And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("01/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "58"
        ElseIf (Not IsLeapYear(lintYear) And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("06/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("07/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "59"
        ElseIf (Not IsLeapYear(lintYear) And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("08/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("14/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "60"
        ElseIf (Not IsLeapYear(lintYear) And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("15/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("21/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "61"
        ElseIf (Not IsLeapYear(lintYear) And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("22/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("28/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "62"
        ElseIf (Not IsLeapYear(lintYear) And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("29/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("04/04/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "63"
        ElseIf (Not IsLeapYear(lintYear) And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("05/04/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/04/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "64"

            'If it's a leap year
            '-------------------
        ElseIf (IsLeapYear(lintYear) And CDate2Julian(vdtmDate) = CDate2Julian(CDate("29/02/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "58"
        ElseIf (lblnLeapYear And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("01/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            ' This covers the rest of the block that began on 29/02, up to the day before the cut.
            ' It returns the same number as 29/02.
            lstrTaxWeekIndex = "58"
        ElseIf (lblnLeapYear And CDate2Julian(vdtmDate) = CDate2Julian(CDate("06/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            ' In a leap year, 06/03 is the last day of the block that started on 29/02, so only
            ' that one day gets "59".
            lstrTaxWeekIndex = "59"
        ElseIf (lblnLeapYear And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("07/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("13/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            ' Because of the extra day in February, the leap-year blocks run one day earlier than
            ' in non-leap years. For example, 07/03 to 13/03 is "60" here, while in a non-leap
            ' year "60" covers 08/03 to 14/03.
            lstrTaxWeekIndex = "60"
        ElseIf (lblnLeapYear And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("14/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("20/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "61"
        ElseIf (lblnLeapYear And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("21/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("27/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "62"
        ElseIf (lblnLeapYear And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("28/03/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("03/04/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            lstrTaxWeekIndex = "63"
        ElseIf (lblnLeapYear And CDate2Julian(vdtmDate) >= CDate2Julian(CDate("04/04/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4))) And CDate2Julian(vdtmDate) <= CDate2Julian(CDate("05/04/" & Microsoft.VisualBasic.Right(PForm.cboTaxYear.Text, 4)))) Then
            ' The leap-year chain ends with a two-day period, 04/04 to 05/04, as "64". The
            ' non-leap chain instead gives "64" to 05/04 alone.
            lstrTaxWeekIndex = "64"
        End If

        ' The result is always one of the string literals set above, or the initial "1".
        ReturnIndexFromTaxWeekDate = lstrTaxWeekIndex


        ' Without this exit, a successful run would go straight on into ERROR_HANDLER and raise an
        ' error after the result had been set.
        Exit Function

ERROR_HANDLER:
        With Err()
            ' Only errors whose source is "NORSAVEL" (in any case) are relabelled with this
            ' module-qualified name; errors from other sources keep theirs. Number and description
            ' are passed on unchanged.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports.ReturnTaxWeekMonthFromDate"
            ' Raising the error again here ends the function without returning a value. The error
            ' then goes to the caller's own error handling, with its number and description
            ' unchanged.
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

End Module
