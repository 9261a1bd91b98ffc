' Drives the dialog for an Employer Payment Summary that reports a month with no employees paid, a
' future period of inactivity, or an earlier period of inactivity, and hands the chosen tax-month
' range to SubmitRTIDocument. On load, Initialise calls PopulateForm, which fills the no-employees
' month combo, the future month combos and the earlier month and year combos. Each of these works
' from Timestamp, or today when it is blank, and most map that date through GetEPSMonth to a tax
' month 1 to 12 whose months begin on the 6th. The Populated flag stays False while the combos are
' filled, so the SelectedIndexChanged handlers do nothing until loading ends. On Submit, the EPS
' flags and dates in gobjGlobalData are reset, the ones for the checked option are set and
' validated, and SubmitEPS is called; SubmitEPS closes the form once the submission call returns.
Option Strict Off
Option Explicit On
Imports NORSAVEL.modEnums
Imports VELRERIX
Public Class frmRTIPeriodOfInactivity
    ''' <summary>
    ''' Used as the prefix of Err.Source when a handler here reports an error; the handler appends
    ''' the name of the current method.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmEPSSelection"
    ''' <summary>
    ''' Reference date as text for every populate method and for Submit. An empty string or the
    ''' blank mask "  /  /" means today. It is read during Load, so a value set after the form has
    ''' loaded does not change the lists.
    ''' </summary>
    Private mstrTimestamp As String
    ''' <summary>
    ''' False while combos are being filled, so that selection-change handlers skip the item lookups
    ''' and list rebuilds that would otherwise run on every programmatic SelectedIndex change.
    ''' </summary>
    Private mblnPopulated As Boolean

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' SubmitEPS writes back through this property, replacing a blank value with today's date
    ''' converted to text.
    ''' </summary>
    Public Property Timestamp() As String
        Get
            Timestamp = mstrTimestamp
        End Get
        Set(ByVal Value As String)
            mstrTimestamp = Value
        End Set
    End Property

    ''' <summary>
    ''' Called once from the Load handler. It returns True whatever happens, because the result is
    ''' set in Finally, so the result carries no success information.
    ''' </summary>
    Private Function Initialise() As Boolean

        'perform initialisation

        Try
            Populated = False

            ' Cleared every time this form loads, before any list is filled.
            gobjGlobalData.OverrideFinalSubmission = False

            DisplayFormIcon(Me)
            PopulateForm()

            ' PopulateForm catches its own errors, so this line is still reached after a populate
            ' failure and turns Populated on even if the lists are incomplete.
            Populated = True

        Catch ex As Exception
            ' Only an error whose source is still the bare project name gets this module and
            ' method name; errors already qualified by deeper code keep their source.
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)
        Finally
            Initialise = True
        End Try
    End Function

    ''' <summary>
    ''' The order matters: PopulateNoEmployeesMonth must run first because its selected month text
    ''' is read below, and the future list must exist before its item count is tested.
    ''' </summary>
    Private Sub PopulateForm()

        Dim Month As String
        Dim Msg As String

        Try
            Msg = ""
            Month = ""

            ' Keeps the combo handlers inactive while the three populate calls change selections.
            Populated = False
            PopulateNoEmployeesMonth()
            PopulateFutureMonths()
            PopulateEarlierMonths()

            ' This is the tax month text set by PopulateNoEmployeesMonth, which raises any value
            ' below 1 to 1 before writing it.
            Month = cboMonth.Text.Trim

            'Set No employees check box
            If Month = "0" Then
                optNoEmployees.Enabled = False
                cboMonth.Enabled = False
            Else
                optNoEmployees.Enabled = True
                cboMonth.Enabled = True
            End If

            'Set future monmth checkbox
            If cboFutureFrom.Items.Count = 0 Then
                optFutureInactivity.Enabled = False
            End If

            Populated = True

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Lists tax month numbers in cboMonth and selects the one for the reference date. Example with
    ''' TaxYear "2017-2018" and a reference date of 15 Jun 2017: GetEPSMonth gives 3, so the items
    ''' are 2 and 3 and the text is "3". It returns True in every case because the result is set in
    ''' Finally.
    ''' </summary>
    Private Function PopulateNoEmployeesMonth() As Boolean

        Dim dtmDate As Date
        Dim intEPSMonth As Integer

        Dim tmpFromdate As Date
        Dim tmpToDate As Date

        Dim lngCurrentMonth As Integer
        Dim intEndMonth As Integer

        Try
            'Use timestamp to report on what period we are looking at
            If (Timestamp <> "") And (Timestamp <> "  /  /") Then
                ' With Option Strict Off the string is converted to a Date by the current culture;
                ' text that cannot be parsed throws and is reported by the Catch below.
                dtmDate = Timestamp
            Else
                dtmDate = Today
            End If

            'Returns the tax month number for example April = 1
            intEPSMonth = GetEPSMonth(dtmDate)
            ' GetEPSMonth returns 0 for a date outside the current tax year, because no Case
            ' matches. That value, and any other below 1, becomes month 1.
            If intEPSMonth <= 0 Then
                intEPSMonth = 1
            End If

            cboMonth.Items.Clear()

            'For testing only
            If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
                For lngCurrentMonth = 1 To 12

                    Me.cboMonth.Items.Add(New DataItem(lngCurrentMonth.ToString.Trim, lngCurrentMonth.ToString))
                Next lngCurrentMonth
            Else
                'Populate cboMonth with the previous and the current month
                intEndMonth = intEPSMonth - 1
                ' In tax month 1 there is no previous month in the year, so the list holds only
                ' month 1.
                If intEndMonth <= 0 Then
                    intEndMonth = 1
                End If
                For lngCurrentMonth = intEndMonth To intEPSMonth
                    Me.cboMonth.Items.Add(New DataItem(lngCurrentMonth.ToString.Trim, lngCurrentMonth.ToString))
                Next lngCurrentMonth
            End If
            cboMonth.Text = intEPSMonth.ToString
            ' The Tag holds the same month text; cboMonth_SelectedIndexChanged keeps it in step
            ' afterwards.
            cboMonth.Tag = intEPSMonth.ToString
            ' The quarterly-payment setting of the current company is passed with the month, and
            ' the resulting range is shown in the two date boxes.
            GetDateRangeFromMonthNumber(intEPSMonth, tmpFromdate, tmpToDate, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)
            txtFromDate.Text = tmpFromdate
            txtToDate.Text = tmpToDate

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)
        Finally
            PopulateNoEmployeesMonth = True
        End Try

    End Function

    ''' <summary>
    ''' Maps a date to its tax month for the tax year whose start year is the first four characters
    ''' of gobjGlobalData.TaxYear: month 1 runs from 6 Apr to 5 May, and so on to month 12, which
    ''' runs from 6 Mar to 5 Apr of the next year. Example with TaxYear "2017-2018": 15 Jun 2017
    ''' falls in 06/06/2017 to 05/07/2017 and gives 3. Any date outside the year matches no Case and
    ''' gives 0.
    ''' </summary>
    Public Function GetEPSMonth(ByVal vdtmDate As Date) As Integer

        'returns the number of the EPS month these range from 1 to 12 rather than Jan-Dec 

        On Error GoTo PROC_ERR

        Dim strTaxYear As String

        strTaxYear = ""

        ' The "dd/MM/yyyy" strings below are built from this year, and CDate reads them with the
        ' current culture.
        strTaxYear = gobjGlobalData.TaxYear.Substring(0, 4)

        With vdtmDate
            Select Case vdtmDate
                Case CDate("06/04/" & strTaxYear) To CDate("05/05/" & strTaxYear)
                    GetEPSMonth = 1
                Case CDate("06/05/" & strTaxYear) To CDate("05/06/" & strTaxYear)
                    GetEPSMonth = 2
                Case CDate("06/06/" & strTaxYear) To CDate("05/07/" & strTaxYear)
                    GetEPSMonth = 3
                Case CDate("06/07/" & strTaxYear) To CDate("05/08/" & strTaxYear)
                    GetEPSMonth = 4
                Case CDate("06/08/" & strTaxYear) To CDate("05/09/" & strTaxYear)
                    GetEPSMonth = 5
                Case CDate("06/09/" & strTaxYear) To CDate("05/10/" & strTaxYear)
                    GetEPSMonth = 6
                Case CDate("06/10/" & strTaxYear) To CDate("05/11/" & strTaxYear)
                    GetEPSMonth = 7
                Case CDate("06/11/" & strTaxYear) To CDate("05/12/" & strTaxYear)
                    GetEPSMonth = 8
                Case CDate("06/12/" & strTaxYear) To CDate("05/01/" & (CInt(strTaxYear) + 1).ToString())
                    GetEPSMonth = 9
                Case CDate("06/01/" & (CInt(strTaxYear) + 1).ToString()) To CDate("05/02/" & (CInt(strTaxYear) + 1).ToString())
                    GetEPSMonth = 10
                Case CDate("06/02/" & (CInt(strTaxYear) + 1).ToString()) To CDate("05/03/" & (CInt(strTaxYear) + 1).ToString())
                    GetEPSMonth = 11
                Case CDate("06/03/" & (CInt(strTaxYear) + 1).ToString()) To CDate("05/04/" & (CInt(strTaxYear) + 1).ToString())
                    GetEPSMonth = 12
            End Select

        End With

PROC_EXIT:
        Exit Function

' Errors are raised again to the caller with a qualified source, so each calling method's Catch
' reports them.
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmEPSSelection.GetEPSMonth"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function


#Region "Future months"

    ''' <summary>
    ''' Fills cboFutureFrom with tax months after the reference month up to index 18, and
    ''' cboFutureTo with only the first six of them. Example: from month 3, From gets 4 to 18 and To
    ''' gets 4 to 9. Indexes above 12 match no Case in GetShortTaxMonthAndTaxYear, so their text is
    ''' empty.
    ''' </summary>
    Private Function PopulateFutureMonthsOld() As Boolean

        Dim index As Integer
        Dim dtmDate As Date
        Dim intEPSMonth As Integer
        Dim Lim As Integer
        Dim Month As String = ""

        Try
            'Use timestamp to report on what period we are looking at
            If (Timestamp <> "") And (Timestamp <> "  /  /") Then
                dtmDate = Timestamp
            Else
                dtmDate = Today
            End If

            intEPSMonth = GetEPSMonth(dtmDate)

            cboFutureFrom.Items.Clear()
            cboFutureTo.Items.Clear()

            For index = intEPSMonth + 1 To 18
                Month = GetShortTaxMonthAndTaxYear(index)
                cboFutureFrom.Items.Add(New DataItem(index.ToString.Trim, Month))
                ' Lim counts the items added so far and limits the To list to six entries.
                Lim = Lim + 1
                If Lim <= 6 Then
                    'only show the next 6 months to enable the user to select a period of inactivity that falls within a maximum of 6 months
                    Month = GetShortTaxMonthAndTaxYear(index)
                    cboFutureTo.Items.Add(New DataItem(index.ToString.Trim, Month))
                End If
            Next index

            If cboFutureFrom.Items.Count > 0 Then
                cboFutureFrom.SelectedIndex = 0
            End If
            If cboFutureTo.Items.Count > 0 Then
                cboFutureTo.SelectedIndex = 0
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)
        Finally
            PopulateFutureMonthsOld = True
        End Try

    End Function

    ''' <summary>
    ''' Lists calendar months starting from the month after today, not after Timestamp. It keeps
    ''' those dated from 6 April to 5 April of TaxYear and stops at the first later one. Item IDs are
    ''' the offset in months from today, and the text is "Mon yyyy". Example: on 15 Jun 2017 the
    ''' first item has ID 1 and the text "Jul 2017".
    ''' </summary>
    Private Function PopulateFutureMonths() As Boolean

        Dim newdate As Date
        Dim dtmDate As Date
        Dim index As Integer
        Dim Lim As Integer
        Dim intEPSMonth As Integer
        Dim Month As String = ""
        Dim ShortMonth As String = ""
        Dim Year As String = ""

        Try
            'Use timestamp to report on what period we are looking at
            If (Timestamp <> "") And (Timestamp <> "  /  /") Then
                dtmDate = Timestamp
            Else
                dtmDate = Today
            End If

            ' The month list below is built from Date.Today, not from this value.
            intEPSMonth = GetEPSMonth(dtmDate)

            cboFutureFrom.Items.Clear()
            cboFutureTo.Items.Clear()

            ' Looks up to 24 months ahead, which is more than enough to cross the end of any tax
            ' year.
            For index = 1 To 24
                newdate = Date.Today.AddMonths(index)
                ' The first three letters of the full month name in the current culture, for
                ' example "Jul".
                ShortMonth = newdate.ToString("MMMM").Substring(0, 3)
                Year = Microsoft.VisualBasic.Year(newdate)
                Month = ShortMonth & " " & Year

                ' The first four characters of TaxYear give the start year and the last four give
                ' the end year. Example with TaxYear "2017-2018" and today 15 Jun 2017: offsets 1
                ' to 9 give 15 Jul 2017 to 15 Mar 2018 and are kept. Offset 10 gives 15 Apr 2018,
                ' which is past 5 Apr 2018 and ends the loop.
                If newdate >= CDate(gobjGlobalData.TaxYear.Substring(0, 4) & "-04-06") And newdate <= CDate(Microsoft.VisualBasic.Right(gobjGlobalData.TaxYear, 4) & "-04-05") Then
                    cboFutureFrom.Items.Add(New DataItem(index.ToString.Trim, Month))
                    cboFutureTo.Items.Add(New DataItem(index.ToString.Trim, Month))
                ElseIf newdate > CDate(Microsoft.VisualBasic.Right(gobjGlobalData.TaxYear, 4) & "-04-05") Then
                    Exit For
                End If
            Next index

            ' Populated is False while this runs from PopulateForm, so selecting the first item
            ' does not fire the rebuild in cboFutureFrom_SelectedIndexChanged.
            If cboFutureFrom.Items.Count > 0 Then
                cboFutureFrom.SelectedIndex = 0
            End If
            If cboFutureTo.Items.Count > 0 Then
                cboFutureTo.SelectedIndex = 0
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)
        Finally
            PopulateFutureMonths = True
        End Try

    End Function

#End Region

#Region "Earlier months"
    ''' <summary>
    ''' Works out the reference date and one less than its tax month, but changes no control. Errors
    ''' are reported, and the result is True in every case.
    ''' </summary>
    Private Function PopulateEarlierMonthsOld() As Boolean

        Dim dtmDate As Date
        Dim intEPSMonth As Integer
        Dim index As Integer

        Try
            'Use timestamp to report on what period we are looking at
            If (Timestamp <> "") And (Timestamp <> "  /  /") Then
                dtmDate = Timestamp
            Else
                dtmDate = Today
            End If

            index = GetEPSMonth(dtmDate) - 1

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)
        Finally
            PopulateEarlierMonthsOld = True
        End Try

    End Function

    ''' <summary>
    ''' Fills both month combos with Jan to Dec, using IDs 1 to 12, and both year combos with every
    ''' year from 2013 to the end year of TaxYear. It then shows today's month and year. Example
    ''' with TaxYear "2017-2018": the year combos hold 2013 to 2018. The result is True in every
    ''' case.
    ''' </summary>
    Private Function PopulateEarlierMonths() As Boolean

        Dim dtmCurrentMonth As Date
        Dim dtmDate As Date
        Dim index As Integer
        Dim intEPSMonth As Integer
        Dim tmpYear As Integer
        Dim endYear As Integer
        Dim tmpMonth As String = ""
        Dim Year As String = ""

        Try
            'Use timestamp to report on what period we are looking at
            If (Timestamp <> "") And (Timestamp <> "  /  /") Then
                dtmDate = Timestamp
            Else
                dtmDate = Today
            End If

            intEPSMonth = GetEPSMonth(dtmDate) - 1

            cboFromEarlierMonth.Items.Clear()
            cboFromEarlierYear.Items.Clear()
            cboToEarlierMonth.Items.Clear()
            cboToEarlierYear.Items.Clear()

            'Populate the month combos
            With Me.cboFromEarlierMonth
                .Items.Add(New DataItem(1, "Jan"))
                .Items.Add(New DataItem(2, "Feb"))
                .Items.Add(New DataItem(3, "Mar"))
                .Items.Add(New DataItem(4, "Apr"))
                .Items.Add(New DataItem(5, "May"))
                .Items.Add(New DataItem(6, "Jun"))
                .Items.Add(New DataItem(7, "Jul"))
                .Items.Add(New DataItem(8, "Aug"))
                .Items.Add(New DataItem(9, "Sep"))
                .Items.Add(New DataItem(10, "Oct"))
                .Items.Add(New DataItem(11, "Nov"))
                .Items.Add(New DataItem(12, "Dec"))
            End With
            With Me.cboToEarlierMonth
                .Items.Add(New DataItem(1, "Jan"))
                .Items.Add(New DataItem(2, "Feb"))
                .Items.Add(New DataItem(3, "Mar"))
                .Items.Add(New DataItem(4, "Apr"))
                .Items.Add(New DataItem(5, "May"))
                .Items.Add(New DataItem(6, "Jun"))
                .Items.Add(New DataItem(7, "Jul"))
                .Items.Add(New DataItem(8, "Aug"))
                .Items.Add(New DataItem(9, "Sep"))
                .Items.Add(New DataItem(10, "Oct"))
                .Items.Add(New DataItem(11, "Nov"))
                .Items.Add(New DataItem(12, "Dec"))
            End With

            'Display the years from 2013 up to the end of the current tax year
            tmpYear = 2013
            ' The last four characters of TaxYear, for example 2018 from "2017-2018". A
            ' non-numeric value makes CInt throw, and the Catch reports it.
            endYear = CInt(Microsoft.VisualBasic.Right(gobjGlobalData.TaxYear, 4))
            For index = tmpYear To endYear
                Me.cboFromEarlierYear.Items.Add(New DataItem(index, index.ToString()))
                Me.cboToEarlierYear.Items.Add(New DataItem(index, index.ToString()))
            Next

            'Set teh month and year 
            If Me.cboFromEarlierMonth.Items.Count > 0 Then
                ' SelectedIndex 0 is set first, then the text is replaced by today's three-letter
                ' month name. Submit reads this text back through GetMonthNumberFromMonthName, not
                ' through the item ID.
                tmpMonth = Today.ToString("MMMM").Substring(0, 3)
                Me.cboFromEarlierMonth.SelectedIndex = 0
                Me.cboFromEarlierMonth.Text = tmpMonth
            End If
            If Me.cboToEarlierMonth.Items.Count > 0 Then
                tmpMonth = Today.ToString("MMMM").Substring(0, 3)
                Me.cboToEarlierMonth.SelectedIndex = 0
                Me.cboToEarlierMonth.Text = tmpMonth
            End If
            If Me.cboFromEarlierYear.Items.Count > 0 Then
                Me.cboFromEarlierYear.SelectedIndex = 0
                ' Today's year is shown as text whether or not it is one of the listed years.
                Me.cboFromEarlierYear.Text = Today.Year.ToString()
            End If
            If Me.cboToEarlierYear.Items.Count > 0 Then
                Me.cboToEarlierYear.SelectedIndex = 0
                Me.cboToEarlierYear.Text = Today.Year.ToString()
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)
        Finally
            PopulateEarlierMonths = True
        End Try

    End Function

#End Region


    Private Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Resets every inactivity flag and date in gobjGlobalData, then sets the ones for the first
    ''' checked option and checks that option's input. SubmitEPS runs only if no check failed. It
    ''' returns True in all cases, and the result of SubmitEPS is not used.
    ''' </summary>
    Private Function Submit() As Boolean

        Dim Success As Boolean = True
        Dim objItem As DataItem
        Dim objFrom As Date
        Dim objTo As Date
        Dim TmpFromDate As Date
        Dim TmpToDate As Date
        Dim intStartMonth As Integer
        Dim intEndMonth As Integer
        Dim strTempstartdate As String
        Dim strTempEnddate As String
        Dim strMsgNoEPSForCESC As String = "A 'no payments made' EPS can only be submitted during the current tax year"
        strTempstartdate = ""
        strTempEnddate = ""
        Dim ErrString As String = "" 'used to build up the error string if wrong year is selected for Earlier periods of inactivity
        Dim Mon As String
        Dim strTaxYearStart As String = ""
        Dim strTaxYearEnd As String = ""
        'clear POI global variables to prevent repeat submissions occuring erroneouly
        gobjGlobalData.EPSFuturePeriodOfInactivity = False
        gobjGlobalData.EPSEarlierPeriodOfInactivity = False
        gobjGlobalData.EPSNoEmployeesPaidForPeriod = False
        gobjGlobalData.EPSEarlierPOIFromDate = #1/1/1800# 'used as an unseen error value if not set below at start of submission management.
        gobjGlobalData.EPSEarlierPOIToDate = #1/1/1800#
        gobjGlobalData.EPSFuturePOIFromDate = #1/1/1800#
        gobjGlobalData.EPSFuturePOIToDate = #1/1/1800#
        ' EPSTaxYear defaults to the current tax year; only the earlier-inactivity branch may
        ' replace it.
        gobjGlobalData.EPSTaxYear = gobjGlobalData.TaxYear
        Dim intMonthNo As Integer 'set by the selection process below
        'determine what period of inactivity is being submitted and set appropriate variables to allow the EPS to be generated
        'NO EMPLOYEES SUBMISSION
        Select Case True
            ' Select Case True runs the first option that is checked. If none is checked, Case
            ' Else leaves both months at 0 and Success True, so SubmitEPS is still called with 0
            ' and 0.
            Case optNoEmployees.Checked
                'Get start and end month of no pay month submission dates
                gobjGlobalData.EPSNoEmployeesPaidForPeriod = True 'required to bo triggered to prevent normal POI levels of inactivity checks  being triggered in modRTI during submit 
                ' The no-employees period is a single tax month, so start and end are equal. Text
                ' that is not a number makes CInt throw, and Submit has no handler of its own.
                intStartMonth = CInt(cboMonth.Text)
                intEndMonth = intStartMonth
                'Set the dates
                TmpFromDate = CDate("06/04/" & (gobjGlobalData.TaxYear.Substring(0, 4)))
                If (Timestamp <> "") And (Timestamp <> "  /  /") Then
                    TmpToDate = Timestamp
                Else
                    TmpToDate = Today
                End If
                If TmpToDate < TmpFromDate Then
                    DisplayInformationMessage(strMsgNoEPSForCESC)
                    Success = False
                End If

            Case optFutureInactivity.Checked
                gobjGlobalData.EPSFuturePeriodOfInactivity = True
                ' A combo text such as "Jul 2017" becomes "6 Jul 2017", the first day of that tax
                ' month, so GetEPSMonth gives 4 when TaxYear is "2017-2018".
                strTempstartdate = "6 " + cboFutureFrom.Text
                intStartMonth = GetEPSMonth(CDate(strTempstartdate))
                strTempEnddate = "6 " + cboFutureTo.Text
                intEndMonth = GetEPSMonth(CDate(strTempEnddate))
                ' The month number obtained here for the end tax month becomes the month of a
                ' 5th-of-month date. The year of that date comes from the chosen end month's text,
                ' and the date is stored as the company's last reported inactivity.
                ReturnMonthNumberFromPayPeriod(intMonthNo, intEndMonth)
                gobjGlobalData.CurrentCompany.LastDateOfReportedInactivity = CDate("05/" & intMonthNo & "/" & Year(CDate(strTempEnddate)))
                ' The company is saved before any submission is attempted, so the stored date
                ' stays even if SubmitEPS later fails.
                gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)

            Case optEarlierInactivity.Checked
                gobjGlobalData.EPSEarlierPeriodOfInactivity = True
                'NOTE IDs now hold integer numbers not character values
                objItem = cboFromEarlierMonth.Items(cboFromEarlierMonth.SelectedIndex)
                intMonthNo = objItem.ID 'get the value to be stored in the db
                intMonthNo = GetMonthNumberFromMonthName(cboFromEarlierMonth.Text)
                ' Builds the 6th of the chosen month. Example: "Jul" and "2016" give "06/07/2016".
                strTempstartdate = "06/" & Strings.Right("00" & intMonthNo, 2) & "/" & cboFromEarlierYear.Text
                objFrom = CDate(strTempstartdate)

                intStartMonth = GetEPSMonth(CDate(strTempstartdate))

                objItem = cboToEarlierMonth.Items(cboToEarlierMonth.SelectedIndex)
                intMonthNo = objItem.ID
                intMonthNo = GetMonthNumberFromMonthName(cboToEarlierMonth.Text)
                'Manually advance a month because the EPS will only be provided for the begining of the next month which is very confusing
                intMonthNo = intMonthNo + 1 'This gets the period to the first day of the following month but because we stop a day from this the day of last day of the month selected is correct
                ' December moves to January of the next year. Example: "Dec 2016" gives month 13,
                ' which becomes 1 with year 2017, so the end date is "05/01/2017". "Jul 2016"
                ' gives "05/08/2016".
                If intMonthNo = 13 Then
                    intMonthNo = 1
                    Mon = (CInt(cboToEarlierYear.Text) + 1).ToString()
                Else
                    Mon = cboToEarlierYear.Text
                End If
                strTempEnddate = "05/" & Strings.Right("00" & intMonthNo, 2) & "/" & Mon
                objTo = CDate(strTempEnddate)
                intEndMonth = GetEPSMonth(CDate(strTempEnddate))
                'Check if the month is this tax year, for now deal with the 2 most recent tax years
                If objFrom > objTo Then
                    Success = False
                    DisplayWarningMessage("The Earlier Period Of Inactivity From date must be before the To date")
                Else
                    gobjGlobalData.EPSEarlierPOIFromDate = objFrom
                    gobjGlobalData.EPSEarlierPOIToDate = objTo
                End If

                ' The EPS tax year is chosen from the start date only. Example: 06/07/2016 gives
                ' "2016-2017". A start date outside 6 Apr 2012 to 5 Apr 2020 matches no Case and
                ' leaves the current TaxYear in place.
                Select Case True
                    Case objFrom >= CDate("06/04/2012") And objFrom <= CDate("05/04/2013")
                        gobjGlobalData.EPSTaxYear = "2012-2013"
                    Case objFrom >= CDate("06/04/2013") And objFrom <= CDate("05/04/2014")
                        gobjGlobalData.EPSTaxYear = "2013-2014"
                    Case objFrom >= CDate("06/04/2014") And objFrom <= CDate("05/04/2015")
                        gobjGlobalData.EPSTaxYear = "2014-2015"
                    Case objFrom >= CDate("06/04/2015") And objFrom <= CDate("05/04/2016")
                        gobjGlobalData.EPSTaxYear = "2015-2016"
                    Case objFrom >= CDate("06/04/2016") And objFrom <= CDate("05/04/2017")
                        gobjGlobalData.EPSTaxYear = "2016-2017"
                    Case objFrom >= CDate("06/04/2017") And objFrom <= CDate("05/04/2018")
                        gobjGlobalData.EPSTaxYear = "2017-2018"
                    Case objFrom >= CDate("06/04/2018") And objFrom <= CDate("05/04/2019")
                        gobjGlobalData.EPSTaxYear = "2018-2019"
                    Case objFrom >= CDate("06/04/2019") And objFrom <= CDate("05/04/2020")
                        gobjGlobalData.EPSTaxYear = "2019-2020"
                End Select
                strTaxYearStart = Strings.Left(gobjGlobalData.EPSTaxYear, 4)
                strTaxYearEnd = Strings.Right(gobjGlobalData.EPSTaxYear, 4)
                ' A cessation date after 1/1/1901 counts as set. It must then lie inside the EPS
                ' tax year. Example: with "2016-2017", a cessation date of 1 Mar 2018 is outside
                ' 06/04/2016 to 05/04/2017, so the submission is blocked.
                If gobjGlobalData.CurrentCompany.CessationDate > #1/1/1901# Then
                    If Not (gobjGlobalData.CurrentCompany.CessationDate >= CDate("06/04/" & strTaxYearStart) And gobjGlobalData.CurrentCompany.CessationDate <= CDate("05/04/" & strTaxYearEnd)) Then
                        ErrString = "This Earlier Period Of Inactivity can not be submitted because the Date the company ceased trading is NOT in the same year as the EPS." & vbCrLf & vbCrLf & "To submit this EPS you will need to temporarily remove the Ceased Trading Date in Company maintenance, submit the EPS, then reinstate the cessation date."
                        DisplayWarningMessage(ErrString)
                        Success = False
                    End If
                End If
            Case Else

        End Select

        If Success Then
            ' Only the tax-month range is passed; the kind of inactivity and its dates travel in
            ' the gobjGlobalData fields set above.
            SubmitEPS(intStartMonth, intEndMonth)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Picks the test or live endpoint, turns Timestamp into a date string, submits an Employer
    ''' Payment Summary for the given tax months, clears the future and earlier flags, and closes
    ''' the form. Its result is issueOK as first set, because nothing here changes it. After an
    ''' error the form stays open and the flags keep their values.
    ''' </summary>
    Public Function SubmitEPS(vintPeriodStart As Integer, vintPeriodEnd As Integer) As Boolean

        Dim epsStatusId As Long 'ID of saved EPS documents status in the DB after RTI call
        Dim lngSubmissionId As Long
        Dim issueOK As Boolean
        Dim objEmployees As clsEmployees
        Dim strTempstartdate As String = ""
        issueOK = False
        Dim strEPSMessageLogRef As String = ""
        Dim BackString As String = ""

        Try
            ' The presence of this local directory switches the test flag on and points the
            ' submission at the test service. Otherwise the live URL held in gobjGlobalData is
            ' used.
            If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
                gobjGlobalData.FBITest = True
                gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
            Else
                gobjGlobalData.FBITest = False
                gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
            End If


            ' An empty Timestamp or the blank mask "  /  /" is replaced by today.
            If Timestamp = "" Or Timestamp = "  /  /" Then
                Timestamp = Today
            End If
            ' Rewrites the value as a Date converted back to text in the current culture's format;
            ' text that cannot be parsed throws into the Catch.
            Timestamp = CDate(Timestamp)
            objEmployees = New clsEmployees
            SubmitRTIDocument(qgRTISubmissionTypeEnum.EmployerPaymentSummary, gobjGlobalData.CurrentCompany, epsStatusId, vintPeriodStart, vintPeriodEnd, False, False, objEmployees, lngSubmissionId, True, False, False)

            'reset the period of inactivity flags
            gobjGlobalData.EPSFuturePeriodOfInactivity = False
            gobjGlobalData.EPSEarlierPeriodOfInactivity = False
            Me.Close()
        Catch ex As System.Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)
        Finally
            SubmitEPS = issueOK
        End Try
    End Function
    ''' <summary>
    ''' CheckedChanged fires for the option losing its check as well as the one gaining it.
    ''' EnableControls reads the current state, so either call leaves the same result.
    ''' </summary>
    Private Sub optNoEmployees_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNoEmployees.CheckedChanged
        EnableControls()
    End Sub

    ''' <summary>
    ''' Enables only the combos that belong to the checked option. For future inactivity only the To
    ''' combo is enabled, so the From month stays at its first item. If no option is checked nothing
    ''' changes. The result is True in every case.
    ''' </summary>
    Public Function EnableControls() As Boolean

        Try
            Select Case True
                Case optNoEmployees.Checked = True
                    cboMonth.Enabled = True

                    cboFutureFrom.Enabled = False
                    cboFutureTo.Enabled = False

                    cboFromEarlierMonth.Enabled = False
                    cboToEarlierMonth.Enabled = False
                    cboFromEarlierYear.Enabled = False
                    cboToEarlierYear.Enabled = False
                Case optFutureInactivity.Checked = True
                    cboMonth.Enabled = False

                    cboFutureFrom.Enabled = False
                    cboFutureTo.Enabled = True

                    cboFromEarlierMonth.Enabled = False
                    cboToEarlierMonth.Enabled = False
                    cboFromEarlierYear.Enabled = False
                    cboToEarlierYear.Enabled = False
                Case optEarlierInactivity.Checked = True
                    cboMonth.Enabled = False

                    cboFutureFrom.Enabled = False
                    cboFutureTo.Enabled = False

                    cboFromEarlierMonth.Enabled = True
                    cboToEarlierMonth.Enabled = True
                    cboFromEarlierYear.Enabled = True
                    cboToEarlierYear.Enabled = True
            End Select

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err)
        Finally
            EnableControls = True
        End Try
    End Function

    Private Sub optEarlierInactivity_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optEarlierInactivity.CheckedChanged
        EnableControls()
    End Sub

    Private Sub optFutureInactivity_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFutureInactivity.CheckedChanged
        EnableControls()
    End Sub


    ''' <summary>
    ''' A form-level KeyDown also sees keys pressed inside child controls only when the form's
    ''' KeyPreview property is on.
    ''' </summary>
    Private Sub frmRTIPeriodOfInactivity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    Private Sub frmRTIPeriodOfInactivity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Initialise()
    End Sub

    ''' <summary>
    ''' Turns a tax month into its short name and calendar year: 1 to 9 become Apr to Dec of the
    ''' start year, and 10 to 12 become Jan to Mar of the end year. Example with TaxYear
    ''' "2017-2018": 10 gives "Jan 2018". Any other value gives an empty string.
    ''' </summary>
    Function GetShortTaxMonthAndTaxYear(ByVal vintTaxMonth As Integer) As String

        On Error GoTo PROC_ERR

        'this function assumes that the tax month hasd been calculated relative to internal values of 12 months starting with April and apparently equivalent to but slightly different from calendar overlays. 
        'example April = 1 June = 3 etc

        Dim strTempTaxYear As String = ""
        Dim strFromTaxYearStart As String
        strFromTaxYearStart = ""
        Dim strToTaxYeaEnd As String = ""

        strFromTaxYearStart = gobjGlobalData.TaxYear.Substring(0, 4)
        strToTaxYeaEnd = Microsoft.VisualBasic.Right(gobjGlobalData.TaxYear, 4)
        'get tax month short name which is EPS and EVL named values for Month  e.g. Apr, Oct, Dec
        'EVL needs longer month name eg October but this is formatted in the print routine
        Select Case vintTaxMonth
            Case 1
                strTempTaxYear = "Apr " & strFromTaxYearStart
            Case 2
                strTempTaxYear = "May " & strFromTaxYearStart
            Case 3
                strTempTaxYear = "Jun " & strFromTaxYearStart
            Case 4
                strTempTaxYear = "Jul " & strFromTaxYearStart
            Case 5
                strTempTaxYear = "Aug " & strFromTaxYearStart
            Case 6
                strTempTaxYear = "Sep " & strFromTaxYearStart
            Case 7
                strTempTaxYear = "Oct " & strFromTaxYearStart
            Case 8
                strTempTaxYear = "Nov " & strFromTaxYearStart
            Case 9
                strTempTaxYear = "Dec " & strFromTaxYearStart
            Case 10
                strTempTaxYear = "Jan " & strToTaxYeaEnd
            Case 11
                strTempTaxYear = "Feb " & strToTaxYeaEnd
            Case 12
                strTempTaxYear = "Mar " & strToTaxYeaEnd
        End Select
        GetShortTaxMonthAndTaxYear = strTempTaxYear

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".GetShortTaxMonthAndTaxYear"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    Private Sub txtMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub cboFutureFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFutureFrom.Click

    End Sub
    ''' <summary>
    ''' Rebuilds the To list from the selected From item's ID up to tax month 12, with at most six
    ''' entries. Example: ID 4 gives months 4 to 9, and ID 9 gives 9 to 12. The ID is used as a tax
    ''' month for GetShortTaxMonthAndTaxYear, and nothing is rebuilt while Populated is False.
    ''' </summary>
    Private Sub cboFutureFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFutureFrom.SelectedIndexChanged
        On Error GoTo PROC_ERR

        Dim from_item As DataItem
        Dim Index As Integer
        Dim Lim As Integer

        If Populated Then
            from_item = cboFutureFrom.Items(cboFutureFrom.SelectedIndex)

            cboFutureTo.Items.Clear()

            Index = from_item.ID
            Lim = 0
            ' Lim counts the months added and ends the loop after the sixth.
            For Index = Index To 12
                Lim = Lim + 1
                If Lim <= 6 Then
                    'only show the next 6 months to enable the user to select a period of inactivity that falls within a maximum of 6 months
                    cboFutureTo.Items.Add(New DataItem(Index.ToString.Trim, GetShortTaxMonthAndTaxYear(Index)))
                Else
                    Exit For
                End If

            Next Index
            If cboFutureTo.Items.Count > 0 Then
                cboFutureTo.SelectedIndex = 0
            End If
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cboFutureFrom_SelectedIndexChanged"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub
    Private Sub cboEarlierFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub txtMonth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub


    ''' <summary>
    ''' When the To month's ID is lower than the From month's, the To text is set to the From text.
    ''' Example: From "Jul" (7) and To "Mar" (3) make To "Jul". Only months are compared here; the
    ''' years are handled separately.
    ''' </summary>
    Private Sub cboFromEarlierMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFromEarlierMonth.SelectedIndexChanged
        On Error GoTo PROC_ERR

        Dim From_Item As DataItem, To_Item As DataItem

        If Populated Then
            From_Item = cboFromEarlierMonth.Items(cboFromEarlierMonth.SelectedIndex)
            To_Item = cboToEarlierMonth.Items(cboToEarlierMonth.SelectedIndex)
            ' Both combos must have a selected item, or the lookup fails and the error is raised
            ' again.
            If CInt(To_Item.ID) < CInt(From_Item.ID) Then
                cboToEarlierMonth.Text = cboFromEarlierMonth.Text
            End If
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cboFromEarlierMonth_SelectedIndexChanged"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Does the same for the years: a To year earlier than the From year is set to the From year.
    ''' </summary>
    Private Sub cboFromEarlierYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFromEarlierYear.SelectedIndexChanged
        On Error GoTo PROC_ERR

        Dim From_Item As DataItem, To_Item As DataItem

        If Populated Then
            From_Item = cboFromEarlierYear.Items(cboFromEarlierYear.SelectedIndex)
            To_Item = cboToEarlierYear.Items(cboToEarlierYear.SelectedIndex)
            If To_Item.ID < From_Item.ID Then
                cboToEarlierYear.Text = cboFromEarlierYear.Text
            End If
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cboFromEarlierYear_SelectedIndexChanged"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        ' Keeps the Tag equal to the selected month text, as set first in
        ' PopulateNoEmployeesMonth.
        cboMonth.Tag = cboMonth.Text
    End Sub


    ''' <summary>
    ''' Recomputes the displayed date range whenever the month combo loses focus, using the same
    ''' quarterly setting as PopulateNoEmployeesMonth. Text that is not a number makes CInt throw,
    ''' because this handler has no error trap.
    ''' </summary>
    Private Sub cboMonth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboMonth.Validating
        Dim fromDate As Date
        Dim toDate As Date
        Dim monthNumber As Integer

        monthNumber = CInt(cboMonth.Text)
        GetDateRangeFromMonthNumber(monthNumber, fromDate, toDate, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)
        txtFromDate.Text = fromDate
        txtToDate.Text = toDate
    End Sub

    Private Sub cboFutureTo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFutureTo.SelectedIndexChanged

    End Sub
End Class
