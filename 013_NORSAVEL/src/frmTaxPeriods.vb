''' <summary>
''' Shows the PAYE tax week and tax month for a date picked on a month calendar, within a tax year
''' that runs from 6 April of the start year to 5 April of the end year. The caller must set
''' CalculationStartYear and CalculationEndYear before the form loads, because Load uses them to
''' choose the first selected date and then runs the calculation. Each mouse press on the calendar
''' runs the calculation again, which shows either the week and month labels or a warning. Errors go
''' to DisplayErrorMessage, with a source of "NORSAVEL" first replaced by the form and method name.
''' </summary>
Friend Class frmTaxPeriods
    Inherits System.Windows.Forms.Form
    Const mstr_MODULE_NAME As String = "frmTaxPeriods"
    'get tax year start and end

    Private TxWeek As Short
    Private TxMonth As Short
    Private lngStartYear As Integer
    Private lngEndYear As Integer

    Public WriteOnly Property CalculationStartYear() As Integer
        Set(ByVal Value As Integer)
            lngStartYear = Value
        End Set
    End Property
    Public WriteOnly Property CalculationEndYear() As Integer
        Set(ByVal Value As Integer)
            lngEndYear = Value
        End Set
    End Property
    Private Sub frmTaxPeriods_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me) 'show the help file
        End If
    End Sub
    Private Sub Calendar1Click()

        Dim tmpMonth As Integer

        On Error GoTo Calendar1Click_Error


InitialiseCalendarControl:

CalcWeekNo:
        ' The week is the number of whole weeks since 6 April of the start year, plus one: 6 April
        ' gives 0/7 and week 1, 12 April gives 6/7 and still week 1, and 13 April gives 7/7 and
        ' week 2. Dates outside the tax year set 0, which brings up the warning below.
        If DateValue(MonthCalendar1.SelectionStart) < DateSerial(lngStartYear, 4, 6) Or DateValue(MonthCalendar1.SelectionStart) > DateSerial(lngEndYear, 4, 5) Then
            TxWeek = 0
        Else
            TxWeek = CShort(Int((DateValue(MonthCalendar1.SelectionStart).ToOADate - (DateSerial(lngStartYear, 4, 6).ToOADate)) / 7) + 1)
        End If

        ' When the end year is one after the start year, 5 April of the end year is 364 or 365
        ' days in, which gives week 53, the top of this range.
        If TxWeek < 1 Or TxWeek > 53 Then
            lblW.Visible = False
            lblWeek.Visible = False
            lblWarning.Visible = True
            lblTaxMonth.Visible = False
            lblWeeklyPaid.Visible = False
            lblMonthlyPaid.Visible = False
            lblTaxMonth2.Visible = False
        Else
            lblW.Visible = True
            lblWeek.Visible = True
            lblWeek.Text = Str(TxWeek)
            lblWeek.ForeColor = System.Drawing.Color.Black
            lblWarning.Visible = False
            ' lblTaxMonth shows whatever tmpMonth holds after ReturnMonthFromWeekNo; it stays 0
            ' unless that call sets it.
            ReturnMonthFromWeekNo(TxWeek, tmpMonth)
            lblTaxMonth.Text = CStr(tmpMonth)
            lblTaxMonth.Visible = True
            lblWeeklyPaid.Visible = True
            lblMonthlyPaid.Visible = True
            lblTaxMonth2.Visible = True
        End If

CalcMonthNo:
        If DateValue(MonthCalendar1.SelectionStart) < DateSerial(lngStartYear, 4, 6) Or DateValue(MonthCalendar1.SelectionStart) > DateSerial(lngEndYear, 4, 5) Then
            TxMonth = 0
        Else
            ' Calendar months map to tax months: April to December become 1 to 9, January to March
            ' become 10 to 12, and April of the end year becomes 13. A day of the month below 6
            ' still belongs to the previous tax month. For example, 3 May gives 5-3=2, then 1, and
            ' 5 April of the end year gives 13, then 12.
            TxMonth = CShort(Month(DateValue(MonthCalendar1.SelectionStart)))
            If TxMonth < 4 Or (TxMonth = 4 And Year(DateValue(MonthCalendar1.SelectionStart)) = lngEndYear) Then
                TxMonth = CShort(TxMonth + 9)
            Else
                TxMonth = CShort(TxMonth - 3)
            End If
            ' With the Day interval, DatePart returns the day of the month, so the
            ' first-day-of-week and first-week arguments have no effect here.
            If DatePart(Microsoft.VisualBasic.DateInterval.Day, DateValue(MonthCalendar1.SelectionStart), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 6 Then
                TxMonth = CShort(TxMonth - 1)
            End If
        End If

        If TxMonth < 1 Or TxMonth > 12 Then
            lblM.Visible = False
            lblMonth.Visible = False

            lblWarning.Visible = True
        Else
            lblM.Visible = True
            lblMonth.Visible = True
            lblMonth.Text = Str(TxMonth)
            lblMonth.ForeColor = System.Drawing.Color.Black
            lblWarning.Visible = False
        End If

        Exit Sub

Calendar1Click_Error:

        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = mstr_MODULE_NAME & ".Calendar1Click"
        End If

        Call DisplayErrorMessage(Err)
        objError = Nothing

    End Sub


    Private Sub Calendar1_NewMonth(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HideWeekandMonthLables()
    End Sub


    Private Sub Calendar1_NewYear(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HideWeekandMonthLables()
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub frmTaxPeriods_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo Form_Load_Error
        Me.Text = "PAYE Tax Periods"
        Call DisplayFormIcon(Me)

        Dim dateTmp As Date
        'set the default to date to the current day, unless there is a tax year
        'change, in which case set the date just before
        If Now() >= DateSerial(lngStartYear, 4, 6) And Now() <= DateSerial(lngEndYear, 4, 6) Then
            MonthCalendar1.SetDate((Now()))
        Else
            dateTmp = CDate(FormatString(CStr(DateSerial(lngStartYear, 4, 6)), "dd/MM/yyyy"))
            MonthCalendar1.SetDate((dateTmp))
        End If

        ' Runs the calculation once so the labels match the first selected date before any click.
        Call Calendar1Click()

        Exit Sub

Form_Load_Error:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = mstr_MODULE_NAME & ".Form_Load"
        End If
        Call DisplayErrorMessage(Err)
        objError = Nothing

    End Sub


    ''' <summary>
    ''' Hides every result label and the warning, so nothing is shown until the calculation runs
    ''' again.
    ''' </summary>
    Private Sub HideWeekandMonthLables()
        lblW.Visible = False
        lblWeek.Visible = False
        lblM.Visible = False
        lblMonth.Visible = False
        lblWarning.Visible = False
        lblTaxMonth.Visible = False
        lblWeeklyPaid.Visible = False
        lblMonthlyPaid.Visible = False
        lblTaxMonth2.Visible = False

    End Sub


    Private Sub MonthCalendar1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MonthCalendar1.MouseDown

        On Error GoTo Calendar1_Click_Error

        Call Calendar1Click()

        Exit Sub

Calendar1_Click_Error:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = mstr_MODULE_NAME & ".Calendar1_Click"
        End If
        Call DisplayErrorMessage(Err)
        objError = Nothing

    End Sub


    Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged

    End Sub
End Class
