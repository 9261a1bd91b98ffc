' Lets a user choose and store a company's auto-enrolment re-enrolment date on a calendar built
' around its three-year anniversary. Loading runs Initialise, which reads the company row and
' checks re-enrolment history. It then either builds the calendar or, when the company has no
' employees, saves the anniversary straight away. Calendar events update the chosen date held in
' _dtmThreeYearAnniversary, refresh the labels and mark the form dirty, and Save writes that date
' and the next anniversary back to the company row. The Populated flag stops the calendar handlers
' from treating the code's own changes during loading or resetting as user edits, and the Dirty
' property keeps the Save button in step through EnableControls.
Imports NORMEVEX.MasterPages.Delegates
Imports NORMEVEX
Imports BRASAVEL
Imports GalneRen.Payroll.Calendar.EnumConversion
Imports DefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues
Friend Class frmAEReEnrolment

#Region "Form General code"
    Private Const mstr_MODULE_NAME As String = "frmAEReEnrolment"
#End Region

#Region "Member variables"
    ''' <summary>
    ''' Changed only through the Dirty property, so the Save button follows it; it also decides
    ''' whether closing the form asks for confirmation.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' While False, the calendar Click, DateChanged and DateSelected handlers do nothing; Load and
    ''' SetDefaultDate clear it around changes the code makes itself.
    ''' </summary>
    Private mblnPopulated As Boolean

    ''' <summary>
    ''' Created only in PopulateCalendar, so it stays Nothing for a company with no employees;
    ''' SetLabels and the calendar handlers only run once it exists.
    ''' </summary>
    Private _objCalendar As NORMEVEX.clsCalendar
    ''' <summary>
    ''' Becomes True once any EmployeeReenrolled history row exists for the company; from then the
    ''' Save button stays disabled and SetLabels shows the date as fixed.
    ''' </summary>
    Private _blnEmployeeReenrolled As Boolean = False
    ''' <summary>
    ''' Holds the re-enrolment date currently chosen, which is not necessarily the anniversary
    ''' itself; Save copies it into the company row.
    ''' </summary>
    Private _dtmThreeYearAnniversary As DateTime = DefaultColumnValues.dtm_DEFAULT_VALUE
    Private _lngPKCompany As Long
    ''' <summary>
    ''' Loaded in Initialise and changed in place by Save before it is passed to SaveRow.
    ''' </summary>
    Public _drCompany As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow
    ''' <summary>
    ''' Passed to PopulateListWithPRPDates and read by SetLabels to pick the status text and the
    ''' alignment message.
    ''' </summary>
    Private _lngenmReenrolmentDateStatus As GalneRen.Payroll.Calendar.Enums.ReenrolmentDateStatus = _
        GalneRen.Payroll.Calendar.Enums.ReenrolmentDateStatus.None
    Public _objMessage As NORMEVEX.Message.clsMessage
#End Region

#Region "Properties"
    Public Property PKCompany() As Long
        Get
            Return _lngPKCompany
        End Get
        Set(ByVal value As Long)
            _lngPKCompany = value
        End Set
    End Property
#End Region

#Region "Constructor"
    ''' <summary>
    ''' The key is stored before InitializeComponent, and the Load handler reads it through
    ''' PKCompany to fetch the company.
    ''' </summary>
    Public Sub New(ByVal vlngPKCompany As Long)
        PKCompany = vlngPKCompany

        ' This call is required by the designer.
        InitializeComponent()
    End Sub
#End Region

#Region "Form Event Code"
    ''' <summary>
    ''' Only a dirty form asks for confirmation; answering Yes lets the close go ahead and any other
    ''' answer cancels it. This also runs when Initialise closes the form after a failed company
    ''' lookup.
    ''' </summary>
    Private Sub frmAEReEnrolment_FormClosing(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim lngMessageBoxReponse As Integer
        Dim strMessage As String
        Dim objException As Exception

        Try

            ' Check for unsaved data
            If Me.Dirty Then

                ' Set message to be displayed in the message box
                strMessage = "Are you sure you want to lose the changes you have made to this employee?"

                ' Get response from message box
                lngMessageBoxReponse = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reenrolment")

                ' If the No button is pressed on the message box then Cancel the closing event
                If lngMessageBoxReponse = MsgBoxResult.Yes Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If

            End If

        Catch objException
            ' Display an error message
            _objMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    Private Sub frmAEReEnrolment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objDesign As New Design.clsDesign
        Dim objDirtyHandler As New clsDirtyHandler(Me.pnlFooter)
        Dim objException As Exception

        Try
            ' Populated stays False throughout Initialise so that calendar events raised while the
            ' calendar is built and given its default date are not taken as user edits.
            Me.Populated = False
            Me.Initialise()
            ' Set the design of the form
            objDesign.SetFormDesign(Me)
            ' From here on, calendar events count as user changes.
            Me.Populated = True

        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)

        End Try
    End Sub
#End Region

#Region "Form Function Code"
    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = value
        End Set
    End Property

    Public Property Dirty() As Boolean
        Get
            Return mblnDirty
        End Get
        Set(ByVal value As Boolean)
            Dim objException As Exception

            Try
                ' Each change of the flag re-runs EnableControls, so the Save button always
                ' follows it.
                mblnDirty = value

                ' Enable or disable controls
                EnableControls()
            Catch objException
                ' Display the error message
                _objMessage.DisplayExceptionError(objException)

            End Try
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Goes through FormClosing, so unsaved changes are confirmed first.
        Me.Close()
    End Sub

    Private Function Initialise() As Boolean
        Dim blnReturn As Boolean
        Dim objCompany As New clsCompany
        Dim dstCompany As New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
        Dim lstBLLMessage As New List(Of clsBLLMessage)
        Dim objBLLMessage As New clsBLLMessage
        Dim frmDisplayErrors As NORMEVEX.frmDisplayErrors
        Dim objException As Exception

        Try

            Me.lblInfo.Text = ""
            Me.lblMessage.Text = ""

            'get company record
            If objCompany.GetCompanyRow(Me.PKCompany, dstCompany) Then
                ' GetCompanyRow has returned True, so the first row of the table is taken as the
                ' company.
                _drCompany = dstCompany.Item(0)

                'get if any employees have been enrolled
                SetEmployeeReenrolled()
                ' SetEmployeeReenrolled must run before this and before PopulateCalendar, because
                ' both the Save button state and SetLabels read the re-enrolled flag.
                EnableControls()

                'do any employees exist
                If DoesCompanyHaveEmployees(Me.PKCompany) Then
                    ' PopulateCalendar may itself pick a default date and set Dirty, through
                    ' SetLabels, when the company has no stored re-enrolment date yet.
                    PopulateCalendar(_drCompany.dtmThreeYearAnniversary)
                Else
                    SetFormForNoEmployees()
                    ' since no employees exist then re-enrolment date can be set to three year anniversary date
                    _dtmThreeYearAnniversary = _drCompany.dtmThreeYearAnniversary
                    ' Save writes the anniversary into dtmReEnrolmentDate before SaveRow runs,
                    ' even if the save then fails, so the check below finds a stored date and
                    ' shows it.
                    Save()
                End If

                ' is this company already marked for reenrolment ?
                If _drCompany.dtmReEnrolmentDate > DefaultColumnValues.dtm_DEFAULT_VALUE Then
                    ' An already stored date overrides any default picked while building the
                    ' calendar, both for display and for the next Save.
                    _dtmThreeYearAnniversary = _drCompany.dtmReEnrolmentDate
                    SetSelectedDateLabels()
                End If
            Else
                ' Set the message values
                objBLLMessage.MessageType = clsEnum.enmMessageType.Warning
                objBLLMessage.MessageDescription = "No Company matches lngPKCompany " & Me.PKCompany
                lstBLLMessage.Add(objBLLMessage)
                ' Display error form
                frmDisplayErrors = New NORMEVEX.frmDisplayErrors("Company not Found.", True, True, , lstBLLMessage)
                frmDisplayErrors.Show()

                ' The form is closed only after the error form has been shown.
                Me.Close()
            End If

        Catch objException
            ' Display an error message
            _objMessage.DisplayExceptionError(objException)
        End Try

        Return blnReturn
    End Function

    Private Function PopulateCalendar( _
    ByVal vdtmThreeYearAnniversary As Object) As Boolean

        Dim dtmLatestPayDate As DateTime

        Dim objPay As New BRASAVEL.clsPay
        Dim dtmEarliestDate As DateTime
        Dim dtmStartDate As DateTime
        Dim dtmEndDate As DateTime
        Dim blnReturn As Boolean
        Dim lstBLLMessages As New List(Of clsBLLMessage)
        Dim objException As Exception
        Dim frmDisplayErrors As NORMEVEX.frmDisplayErrors

        Try
            ' The window runs from the first of the month holding (anniversary minus two months
            ' minus one day) to (anniversary plus three months minus one day). For 15 June 2024
            ' that gives 14 April, so the view starts on 1 April, and ends 14 September. For 1
            ' March 2024 the day subtraction gives 31 December 2023, so the view starts 1 December
            ' 2023.
            dtmEarliestDate = DateAdd(DateInterval.Month, -2, vdtmThreeYearAnniversary)
            dtmEarliestDate = DateAdd(DateInterval.Day, -1, dtmEarliestDate)
            dtmStartDate = New DateTime(dtmEarliestDate.Year, dtmEarliestDate.Month, 1)
            dtmEndDate = DateAdd(DateInterval.Month, 3, vdtmThreeYearAnniversary)
            dtmEndDate = DateAdd(DateInterval.Day, -1, dtmEndDate)

            ' Create a new calendar
            _objCalendar = New clsCalendar(11, GalneRen.Payroll.Calendar.Enums.CalendarType.ThreeYearReenrolment)

            objPay.GetLatestPayPeriodEndDateByFKCompany(Me.PKCompany, dtmLatestPayDate)

            _objCalendar.SelectionRange = New SelectionRange(dtmStartDate, dtmEndDate)
            _objCalendar.SelectionRange = New SelectionRange(dtmStartDate, dtmEndDate)

            ' Size and position of the calendar
            _objCalendar.Location = New Point(30, 250)

            ' Set calendar font
            _objCalendar.Font = New Font(_objCalendar.Font.Name, 11)

            ' Set the date range of the calendar 
            _objCalendar.dtmStartDate = dtmEarliestDate
            ' The allowed range starts at the earliest date, not at the first of the month. In the
            ' 15 June example, 1 to 13 April are shown, but a selection there is pulled back by
            ' SetDefaultDate in Calendar_DateChanged.
            _objCalendar.dtmEndDate = dtmEndDate

            ' Set default selection to start month
            _objCalendar.SelectionStart = dtmStartDate
            ' Start and end are set to the same day, so a single date is selected at first.
            _objCalendar.SelectionEnd = dtmStartDate

            _objCalendar.intStartMonth = dtmStartDate.Month
            ' SetLabels, called after the pay period dates are loaded, reads the calendar's
            ' matching and selected date lists, so it must stay after PopulateListWithPRPDates.
            _objCalendar.intStartMonthAdjustment = 1

            'get pay period dates
            _objCalendar.PopulateListWithPRPDates(Me.PKCompany, _
                                                  _drCompany.blnPRPalignedToTaxperiod, _
                                                  _drCompany.lngenmPayPeriodPRPType, _
                                                  _lngenmReenrolmentDateStatus, _
                                                  _drCompany.dtmReEnrolmentDate, _
                                                  lstBLLMessages)

            ' Set the labels on the form
            SetLabels(_drCompany.dtmReEnrolmentDate)

            ' Add to the form
            Me.Controls.Add(_objCalendar)

            ' Messages gathered while loading the pay period dates are shown without stopping the
            ' form, which already holds the calendar by then.
            If lstBLLMessages.Count > 0 Then
                frmDisplayErrors = New NORMEVEX.frmDisplayErrors("Error populating calendar.", True, True, , lstBLLMessages)
                frmDisplayErrors.Show()
            End If

            ' Add event handler for the calendar
            AddHandler _objCalendar.Click, AddressOf Me.Calendar_Click

            'Add an event handler in the case of a date-change 
            AddHandler _objCalendar.DateChanged, AddressOf Calendar_DateChanged

            'Add an event handle for the case of a 'date selected' pay period
            AddHandler _objCalendar.DateSelected, AddressOf Calendar_DateSelected

        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)
        End Try

        ' The handlers are attached only after the calendar is filled and labelled, and they still
        ' ignore events until Load sets Populated.
        Return blnReturn
    End Function

    Private Sub Calendar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Any click while populated marks the form dirty, even if the date does not change.
        If Me.Populated Then
            ' Set form to dirty
            Me.Dirty = True
        End If
    End Sub

    Private Sub Calendar_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)
        Dim blnSelectionBeforeSystemDate As Boolean
        Dim dtmLastPayDate As DateTime
        Dim objPay As New BRASAVEL.clsPay
        Dim strMessage As String
        Dim frmDisplayMessage As New NORMEVEX.frmDisplayMessage
        Dim objException As Exception

        Try

            ' Only update the calendar if the page has finished loading
            If Me.Populated Then

                'if the dtmReEnrolmentDate is before the latest employees pay date
                If objPay.GetLatestPayPeriodEndDateByFKCompany(Me.PKCompany, dtmLastPayDate) Then
                    ' A date on or before the latest pay period end is refused. With a last pay
                    ' date of 30 April, choosing 30 April is rejected but 1 May passes. If the
                    ' lookup returns False, this check is skipped.
                    If e.Start <= dtmLastPayDate Then
                        blnSelectionBeforeSystemDate = True
                    End If
                End If

                ' Whichever branch runs, the form is marked dirty afterwards.
                If blnSelectionBeforeSystemDate Then
                    strMessage = "Selected date must be after latest employee pay date."
                    frmDisplayMessage.strFormTitle = "AE Reenrolment"
                    frmDisplayMessage.strMessage = strMessage
                    frmDisplayMessage.strHyperlink = ""
                    frmDisplayMessage.ShowDialog()

                    ' back to calendar default selected date
                    SetDefaultDate()
                    ' clear any selected dates
                    _objCalendar.ClearAllSelected()

                    ' Update the calendar
                    _objCalendar.Refresh()

                Else
                    ' Reset start date if the date selected is before the earliest start date or after the end date
                    If _objCalendar.SelectionStart < _objCalendar.dtmStartDate Or _
                        _objCalendar.SelectionStart > _objCalendar.dtmEndDate Then
                        ' Selections outside the calendar's allowed range are pulled back without
                        ' a message.
                        SetDefaultDate()
                    End If
                End If

                ' Set form to dirty
                Me.Dirty = True
            End If

        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    Private Sub SetDefaultDate()
        Dim objException As Exception

        Try
            ' Populated is cleared while SelectionStart is moved, so the DateChanged event this
            ' raises is ignored rather than running the pay-date checks again.
            Me.Populated = False
            ' back to calendar default selected date
            'below code is needed for showing / updating selected date
            If _objCalendar.SelectedDates.Count > 0 Then
                ' The first entry of the calendar's selected list is used; without one, the
                ' window's earliest allowed date is used.
                _objCalendar.SelectionStart = _objCalendar.SelectedDates(0).dtmDate
            Else
                _objCalendar.SelectionStart = _objCalendar.dtmStartDate
            End If
            Me.Populated = True
        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    Private Sub Calendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)
        Dim dtmLastPayDate As Date

        Dim objPay As New BRASAVEL.clsPay
        Dim objException As Exception

        Try
            If Me.Populated Then
                ' Dirty is set before the pay-date test, so even a refused date leaves the form
                ' dirty.
                Me.Dirty = True

                'if the dtmReEnrolmentDate is before the latest employees pay date
                objPay.GetLatestPayPeriodEndDateByFKCompany(Me.PKCompany, dtmLastPayDate)
                ' The lookup's return value is not checked; if it leaves dtmLastPayDate unset, it
                ' keeps the Date default of 1 January 0001 and any selection passes. A start equal
                ' to the last pay date is not taken, matching the <= test in Calendar_DateChanged.
                If _objCalendar.SelectionRange.Start > dtmLastPayDate Then
                    _dtmThreeYearAnniversary = (_objCalendar.SelectionRange.Start)
                    SetSelectedDateLabels()
                    ' Passing the new date to SetLabels checks it against the selected and
                    ' matching lists to choose the alignment message.
                    SetLabels(_dtmThreeYearAnniversary)
                End If
            End If
        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    Private Sub EnableControls()
        Dim objException As Exception

        Try

            ' Enable/Disable the Save button
            'If Not At least one employee has a pay date from reenrolment activity then allow next reenrolment activity
            If Me.Dirty And Not _blnEmployeeReenrolled Then
                Me.btnSave.Enabled = True
            Else
                Me.btnSave.Enabled = False
            End If

        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)

        End Try

    End Sub

    Private Sub SetFormForNoEmployees()
        Dim objException As Exception

        Try
            Me.lblHeaderTitle.Text = "New re-enrolment date for three year anniversary"
            lblMessage.Text = "There are no employees for this company. Reenrolment date has been set to the three year anniversary date."
            ' The info label and key panel are hidden because no calendar is built in this case.
            Me.lblInfo.Visible = False
            Me.pnlKey.Visible = False
            Me.btnSave.Visible = True

        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)

        End Try
    End Sub

    ''' <summary>
    ''' Its result decides whether Initialise builds the calendar or saves the anniversary straight
    ''' away.
    ''' </summary>
    Private Function DoesCompanyHaveEmployees(ByVal vlngPKCompay As Long) As Boolean
        Dim objCompany As New BRASAVEL.clsCompany
        Dim blnReturn As Boolean
        Dim objException As Exception

        Try
            blnReturn = objCompany.IsCompanyHasEmployees(vlngPKCompay)
        Catch objException
            ' The caller reports the error, so a failed lookup is never read as no employees.
            Throw
        End Try

        Return blnReturn
    End Function

    Private Sub SetEmployeeReenrolled()
        Dim objAutoEnrolHistory As New BRASAVEL.clsAutoEnrolHistory
        Dim dstAutoEnrolHistory As New DORVAVO.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable
        Dim objException As Exception

        Try

            If objAutoEnrolHistory.GetAutoEnrolHistoryByFKCompanyAndType(Me.PKCompany, _
                                                                         GalneRen.AutoEnrolment.Enums.Activities.EmployeeReenrolled, _
                                                                         dstAutoEnrolHistory) Then
                ' Only a successful query with at least one row sets the flag; nothing here sets
                ' it back to False.
                If dstAutoEnrolHistory.Count > 0 Then
                    Me._blnEmployeeReenrolled = True
                End If
            End If
        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)
        End Try

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim objException As Exception

        Try
            ' Save reports its own failures; a successful save clears Dirty and so disables the
            ' button.
            Me.Save()
        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)
        End Try

    End Sub

    Private Sub SetSelectedDateLabels()
        Dim objException As Exception

        Try
            lblSelectedDate.Text = "Selected re-enrolment date: "
            ' Day and month are zero-padded and the year is appended as it is, so 5 March 2024
            ' shows as 05/03/2024.
            lblReEnrolmentDate.Text = Format(_dtmThreeYearAnniversary.Day, "00") & "/" & _
                Format(_dtmThreeYearAnniversary.Month, "00") & "/" & _
                _dtmThreeYearAnniversary.Year
        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    Private Sub SetLabels(ByVal vdtmReEnrolmentDate As DateTime)
        Dim blnMatchingDate As Boolean
        Dim blnSelectedDate As Boolean
        Dim objException As Exception

        Try
            Me.lblMessage.Text = ""

            ' The status text is set in every case, even when the date is locked.
            lblInfo.Text = clsEnumConversion.GetReenrolmentDateStatusStringFromEnum(_lngenmReenrolmentDateStatus)

            'only editable if no employees have been flagged for enrolment
            If _blnEmployeeReenrolled = False Then

                ' With no stored date, the first PRP-matching date is offered, or else the first
                ' selected date. Dirty is then set so Save can store it, unless re-enrolment
                ' history keeps the button disabled.
                If vdtmReEnrolmentDate <= DefaultColumnValues.dtm_DEFAULT_VALUE Then
                    'if no date has been selected then default selected date cannot be set
                    lblMessage.Text = "This date has been selected as it falls in line with your current Pay Reference " & _
                                        "Period (PRP) configuration. " & vbNewLine & _
                                        "This can be useful if your selected pension provider requires pro-rated pension " & _
                                        "contributions if a part PRP is submitted." & vbNewLine & vbNewLine & _
                                        "If you are not happy with this date then you can select any date within the 6 month period displayed below."

                    If _objCalendar.lstMatchingDates.Count > 0 Then
                        _dtmThreeYearAnniversary = _objCalendar.lstMatchingDates(0).Date
                        SetSelectedDateLabels()
                    ElseIf _objCalendar.lstSelectedDates.Count > 0 Then
                        _dtmThreeYearAnniversary = (_objCalendar.lstSelectedDates(0).dtmDate)
                        SetSelectedDateLabels()
                    End If

                    'set so that form will save the matching date as the choice for re-enrolment
                    Me.Dirty = True

                Else
                    ' The selected list decides aligned versus not aligned; the matching list only
                    ' matters for the multiple-frequency status.
                    blnSelectedDate = _objCalendar.IsDateInSelectedList(vdtmReEnrolmentDate)
                    blnMatchingDate = _objCalendar.IsDateInMatchingList(vdtmReEnrolmentDate)

                    If Not blnSelectedDate Then
                        Me.lblMessage.Text = "The date selected does not fall in line with your current Pay Reference Period (PRP)" & _
                        " configuration. Alignment can be useful if your selected pension provider requires pro-rated pension " & _
                        "contributions if a part PRP is submitted."
                    Else
                        ' If the status is neither alignment value, the message stays empty apart
                        ' from the sentence appended below.
                        If _lngenmReenrolmentDateStatus = GalneRen.Payroll.Calendar.Enums.ReenrolmentDateStatus.AlignmentForSinglePayFrequency And blnSelectedDate Then
                            Me.lblMessage.Text = "The date selected falls in line with your current Pay Reference Period (PRP) configuration."
                        ElseIf _lngenmReenrolmentDateStatus = GalneRen.Payroll.Calendar.Enums.ReenrolmentDateStatus.AlignmentForMultiplePayFrequencies And blnMatchingDate Then
                            Me.lblMessage.Text = "The date selected falls in line with your current Pay Reference Period (PRP) configuration for multiple pay frequencies."
                        ElseIf _lngenmReenrolmentDateStatus = GalneRen.Payroll.Calendar.Enums.ReenrolmentDateStatus.AlignmentForMultiplePayFrequencies And Not blnMatchingDate Then
                            Me.lblMessage.Text = "The date selected does not fall in line with your current Pay Reference Period (PRP) configuration for all pay frequencies. "
                        End If

                        lblMessage.Text = lblMessage.Text & vbNewLine _
                        & "This can be useful if your selected pension provider requires pro-rated pension contributions if a part PRP is submitted."
                    End If
                End If

            Else
                lblMessage.Text = "An employee has been re-enrolled. Re-enrolment date can not be changed."
            End If

        Catch objException
            ' Display the error message
            _objMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    Private Sub Save()
        Dim lngCompanyKey As Integer
        Dim objCompany As New clsCompany
        Dim frmDisplayErrors As NORMEVEX.frmDisplayErrors
        Dim lstBLLMessage As New List(Of clsBLLMessage)
        Dim objException As Exception

        Try

            ' The chosen date becomes the re-enrolment date and the next anniversary is three
            ' years on. DateAdd keeps the day where it can, so 14 June 2024 gives 14 June 2027,
            ' while 29 February 2024 gives 28 February 2027.
            _drCompany.dtmReEnrolmentDate = _dtmThreeYearAnniversary
            _drCompany.dtmNextThreeYearAnniversary = DateAdd(DateInterval.Year, 3, _dtmThreeYearAnniversary)

            ' The row changes above stay on _drCompany whether or not SaveRow succeeds.
            If objCompany.SaveRow(_drCompany, lngCompanyKey, lstBLLMessage) Then
                'Company has been successfully saved
                Me.Dirty = False
            Else
                ' If there are messages then the company has failed to save
                If lstBLLMessage.Count > 0 Then
                    ' A failed save with no messages shows nothing and leaves the form dirty, so
                    ' Save stays available.
                    frmDisplayErrors = New NORMEVEX.frmDisplayErrors("Company failed to save.", True, True, , lstBLLMessage)
                    frmDisplayErrors.Show()
                End If
            End If

        Catch objException
            _objMessage.DisplayExceptionError(objException)
        End Try
    End Sub
#End Region

End Class
