' Lets the user view, add, change, merge and delete the current employee's absences on a calendar
' control, one absence type at a time. Loading builds the calendar, clicks the holiday button to
' choose a starting type and wires the calendar events. Every type button goes through
' SetAbsenceMode, and every mouse-up on the calendar goes through SetCurrentAbsence, which either
' loads a stored absence by its key or copies the selected dates into the panel for that type. The
' calendar's enmAbsenceType and the form's ModificationMode together decide which panel is shown,
' how it is filled and whether Save and Delete are enabled. Saving and deleting go through
' business classes chosen by type family (general absences, holidays or paternity pay), with
' messages gathered in mlsBLLError and shown on the notification panel, while the Populated flag
' is cleared whenever the code writes controls itself so those writes neither mark the form dirty
' nor let EnableControls change anything.
Imports NORSAVEL.Common.Enums
Imports NORSAVEL.Common.Constants
Imports GalneRen.Payroll.Enums
Friend Class frmEmployeeAbsence

    Private Const mstr_MODULE_NAME As String = "frmEmployeeAbsence"

    'Used for dirty handling
    Private mblnDirty As Boolean
    ''' <summary>
    ''' False while the form fills its own controls. The change handlers only set Dirty while it is
    ''' True, and EnableControls and SetCurrentAbsence do nothing while it is False. Each populate
    ''' routine clears it at the start and sets it back at the end, so it stays False if one of them
    ''' throws.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Created in SetDefaults, which Initialise calls after the first type button click, so nothing
    ''' reached from that click may use it. Save and delete report their outcome through it.
    ''' </summary>
    Private mobjNotification As NORMEVEX.clsNotificationPanel
    ''' <summary>
    ''' Created in PopulateCalendar before that method's checks, so it exists even when the checks
    ''' fail, but it is only added to the form and wired to the handlers when both checks succeed.
    ''' Its enmAbsenceType holds the absence type the form is working on, and its selection holds
    ''' the dates the user picked.
    ''' </summary>
    Private objCalendar As NORMEVEX.clsCalendar
    ''' <summary>
    ''' Business-layer messages for the current operation. Save replaces it with an empty list
    ''' before each save; DeleteAbsence and DeleteAbsenceByDate append to it, and
    ''' SaveEmployeeAbsence treats any entry after an accepted merge as a failed delete.
    ''' </summary>
    Private mlsBLLError As New List(Of BRASAVEL.clsBLLMessage)
    ''' <summary>
    ''' Mode for the current selection and type. None clears the controls and disables Save and
    ''' Delete, Insert enables Save only, Update enables Save only, and UpdateAndDelete enables
    ''' both. SaveEmployeeAbsence picks insert, merge or update from it.
    ''' </summary>
    Private menmModificationMode As GalneRen.Payroll.Calendar.Enums.ModificationMode
    ''' <summary>
    ''' Key of the stored absence under the selection. SetCurrentAbsence only assigns it when the
    ''' calendar finds an absence there, so otherwise it keeps its last value; IsAbsenceToBeMerged
    ''' sets it to the row that a merge keeps.
    ''' </summary>
    Private mlngPKCurrentAbsence As Integer
    Private mintLastClickTick As Integer
    ''' <summary>
    ''' Holds the extra paternity values edited in frmStatutoryAdvanced: still birth, actual date,
    ''' statutory start and qualifying week. It is replaced by a new object whenever paternity
    ''' controls are filled or cleared, and CopyControlsToEmployeePaternityPay reads it, so it must
    ''' be set before a paternity save.
    ''' </summary>
    Private mobjStatutoryAdvanced As BRASAVEL.clsStatutoryAdvanced


#Region "Properties"
    Public Property StatutoryAdvanced() As BRASAVEL.clsStatutoryAdvanced
        Get
            Return mobjStatutoryAdvanced
        End Get
        Set(ByVal value As BRASAVEL.clsStatutoryAdvanced)
            mobjStatutoryAdvanced = value
        End Set
    End Property
    Public Property PKCurrentAbsence() As Integer
        Get
            Return mlngPKCurrentAbsence
        End Get
        Set(ByVal value As Integer)
            mlngPKCurrentAbsence = value
        End Set
    End Property
    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = value
        End Set
    End Property
    ''' <summary>
    ''' Passed into the calendar's GetModificationModeForAbsence calls. The code reads it straight
    ''' after each of those calls, so whatever they leave here drives the following steps.
    ''' </summary>
    Public Property ModificationMode() As GalneRen.Payroll.Calendar.Enums.ModificationMode
        Get
            Return menmModificationMode
        End Get
        Set(ByVal value As GalneRen.Payroll.Calendar.Enums.ModificationMode)
            menmModificationMode = value
        End Set
    End Property
#End Region

#Region "Form Loading"

    ''' <summary>
    ''' Runs start-up in order: styling, building the calendar and first type through Initialise,
    ''' then layout. Populated is cleared first, but the populate routine reached from Initialise
    ''' sets it True again at its end, so EnableControls inside Initialise already does its work.
    ''' Setting it True after ResizeForm leaves it True even when that routine was not reached. Any
    ''' exception is shown to the user and the form stays open.
    ''' </summary>
    Private Sub frmEmployeeAbsence_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(Me.pnlFooter)

        Try
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Populated = False
            Initialise()
            ResizeForm()
            Populated = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
#End Region

#Region "Dirty Handling"
    ''' <summary>
    ''' Setting it always calls EnableControls, so clearing Dirty after a save or delete is also
    ''' what hides the panels and updates Save and Delete. Errors from that call are shown here
    ''' instead of reaching the setter's caller.
    ''' </summary>
    Property Dirty() As Boolean
        Get
            Return mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            Try
                mblnDirty = Value
                Me.EnableControls()
            Catch ex As Exception
                gobjMessage.DisplayExceptionError(ex)
            End Try
        End Set
    End Property
#End Region

#Region "Form Initialisation"
    ''' <summary>
    ''' The calendar must exist before the holiday button is clicked, because the click handler
    ''' reads and changes objCalendar. It must also exist before SetDefaults, which lines buttons up
    ''' against the calendar. Returns True on success; after a caught exception the function value
    ''' is left at its default of False.
    ''' </summary>
    Private Function Initialise() As Boolean
        Dim blnOK As Boolean = True

        Try

            PopulateCalendar()

            ' PerformClick is used so the starting type goes through the same handler as a user
            ' click on btnHoliday, which picks the holiday type from the employee and company
            ' settings.
            btnHoliday.PerformClick()


            EnableControls()

            SetDefaults()

            Initialise = blnOK

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Creates the notification panel wrapper and places the year buttons at the calendar's left
    ''' and right edges, keeping their Y. With the calendar at X 220 and width W, btnPreviousYear
    ''' goes to X 220 and btnNextYear to 220 + W minus its own width. The header shows the current
    ''' employee's surname, forenames and staff number and is aligned with the calendar's left edge.
    ''' Exceptions go up to Initialise's handler.
    ''' </summary>
    Private Function SetDefaults() As Boolean
        Try
            mobjNotification = New NORMEVEX.clsNotificationPanel(Me.pnlNotification, Me.lblNotificationDescription, Me.lnkNotificationDetails, Me.lnkNotificationClose, Me)

            'Position the previous and next year buttons
            btnPreviousYear.Location = New Point(objCalendar.Location.X, btnPreviousYear.Location.Y)
            btnNextYear.Location = New Point(objCalendar.Location.X + objCalendar.Width - btnNextYear.Width, btnNextYear.Location.Y)

            lblHeaderTitle.Text = "Employee Absence for " & gobjGlobalData.CurrentEmployee.Surname & " , " & gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.StaffNo
            'Position the header title
            lblHeaderTitle.Location = New Point(objCalendar.Location.X, lblHeaderTitle.Location.Y)
            ' Anchoring to the top and right keeps the title at a fixed distance from the right
            ' edge when the form is resized.
            lblHeaderTitle.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Builds the absence calendar for the current employee. It is placed, added to the form and
    ''' wired to DateSelected, MouseUp and DoubleClick only when loading the employee's absences and
    ''' finding the earliest allowed date both succeed. Otherwise the calendar object exists but is
    ''' neither shown nor wired. The function value is True on every path that returns normally.
    ''' </summary>
    Private Function PopulateCalendar() As Boolean
        Dim lsSelectedDates As New List(Of NORMEVEX.clsSelectedDates)
        Dim objSelectedDates As New NORMEVEX.clsSelectedDates

        PopulateCalendar = True

        Try

            'Create the calendar with an item size of 11
            objCalendar = New NORMEVEX.clsCalendar(11, GalneRen.Payroll.Calendar.Enums.CalendarType.Absence)

            'Populate the calendar with existing absences
            If objCalendar.PopulateListWithAbsences(gobjGlobalData.CurrentEmployee.PKEmployee) Then

                'Set the earliet allowable date to load the calendar to the first date at which the employee is holiday duty
                If objCalendar.SetEarliestDateAllowed(gobjGlobalData.CurrentEmployee.PKEmployee) Then

                    objCalendar.Location = New Point(220, 82)
                    objCalendar.Font = New Drawing.Font(objCalendar.Font.Name, 11)
                    ' Limits the calendar to the year of the earliest allowed date, so the form
                    ' opens on that year; the year buttons move this range afterwards.
                    objCalendar.SetMinAndMaxDateForYear(objCalendar.dtmEarliestDateAllowed.Year)

                    'Add the calendar to the controls collection
                    Me.Controls.Add(objCalendar)

                    'Subscribe to the calendar events
                    AddHandler DirectCast(objCalendar, NORMEVEX.clsCalendar).DateSelected, AddressOf Calendar_DateSelected
                    AddHandler objCalendar.MouseUp, AddressOf Calendar_MouseUp
                    AddHandler objCalendar.DoubleClick, AddressOf Calendar_DoubleClick

                    PopulateCalendar = True
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "Calendar Events"

#Region "Double Click"
    ''' <summary>
    ''' Moves the calendar selection to the dates typed in the panel for the current type, then
    ''' reloads the stored absences and repaints. Only the general absence types, HolidayDays,
    ''' HolidayCredits and PaternityPay read dates; HolidayHours and every other type leave blnOK
    ''' False and change nothing. The IsDate checks guard the implicit string-to-Date conversions,
    ''' which parse in the current culture.
    ''' </summary>
    Private Function Calendar_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim blnOK As Boolean = False
        Dim dtmStartDate As Date
        Dim dtmEndDate As Date

        Try


            'Get the selected dates for the absence ,if they exist
            Select Case objCalendar.enmAbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay, GalneRen.Payroll.Enums.AbsenceType.KITDays
                    If IsDate(mecStartDate.Text) And IsDate(mecEndDate.Text) Then
                        dtmStartDate = mecStartDate.Text
                        dtmEndDate = mecEndDate.Text
                        blnOK = True
                    End If
                Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays, GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                    If IsDate(mecStartDateHoliday.Text) And IsDate(mecEndDateHoliday.Text) Then
                        dtmStartDate = mecStartDateHoliday.Text
                        dtmEndDate = mecEndDateHoliday.Text
                        blnOK = True
                    End If
                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                    If IsDate(mecStatutoryStartDate.Text) And IsDate(mecStatutoryEndDate.Text) Then
                        dtmStartDate = mecStatutoryStartDate.Text
                        dtmEndDate = mecStatutoryEndDate.Text
                        blnOK = True
                    End If
            End Select

            'Check to see if the given date range fits into the calendar slots
            If blnOK And objCalendar.ValidateCalendarDates(dtmStartDate, dtmEndDate) Then

                'Set the calendar start and end date
                objCalendar.SelectionStart = dtmStartDate
                objCalendar.SelectionEnd = dtmEndDate

                ' Reloading after the selection moves keeps the calendar's absence list current
                ' before Refresh repaints it.
                objCalendar.PopulateListWithAbsences(gobjGlobalData.CurrentEmployee.PKEmployee)

                objCalendar.Refresh()

            End If


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

#End Region

#Region "Mouse press event"

    ''' <summary>
    ''' Each mouse-up on the calendar syncs the panels with the selection through SetCurrentAbsence.
    ''' Exceptions thrown there are shown here.
    ''' </summary>
    Private Sub Calendar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            SetCurrentAbsence()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region "Calendar Date Selected"

    ''' <summary>
    ''' When the selection changes while edits are pending, asks whether to save them. Yes runs
    ''' Save, whose result is not checked here. No clears Dirty, which only re-runs EnableControls,
    ''' so the typed values stay in the controls until the next populate replaces them.
    ''' </summary>
    Private Sub Calendar_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs)

        Dim intReturn As Integer
        Dim strMessage As String
        Try
            'Save the current absence if dirty
            If Dirty Then
                strMessage = "Do you want to save changes you have made to this absence."

                intReturn = MsgBox(strMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)

                If intReturn = MsgBoxResult.Yes Then
                    Save()
                Else
                    Dirty = False
                End If

            End If


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Copies the selected calendar dates to the date time controls
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCurrentAbsence()
        ' Works in five steps: find a stored absence at the selection, switch the form to that
        ' absence's type if it differs, take its key, ask the calendar for the mode, then fill the
        ' panel from the stored row when the key is above zero or from the selection otherwise.
        ' The panel is cleared when the mode is None. The whole method is skipped while Populated
        ' is False.
        Dim blnOK As Boolean = False
        Dim enmAbsenceType As GalneRen.Payroll.Enums.AbsenceType
        Dim enmSelectedAbsence As New NORMEVEX.clsSelectedDates

        Try

            If Populated Then

                'If there is an absence beneath our mouse then set current absence property
                If objCalendar.GetSelectedAbsenceObject(objCalendar.SelectionStart, objCalendar.SelectionEnd, enmSelectedAbsence) Then
                    'Update the absence type given the type selected
                    If enmSelectedAbsence.lngenmAbsenceType <> objCalendar.enmAbsenceType Then
                        ' ClickButtonByAbsence chooses its button from objCalendar.enmAbsenceType,
                        ' so the type must be stored before that call. For Charity, which has no
                        ' button, this assignment is the only change.
                        objCalendar.enmAbsenceType = enmSelectedAbsence.lngenmAbsenceType

                        ClickButtonByAbsence()

                    End If

                    'Update the current controls panel depending on the date ranges. For example if todays date has already past then we are unable to delete
                    PKCurrentAbsence = enmSelectedAbsence.lngPK

                End If

                'Given the start and end date here what is the state the screen will be left in
                objCalendar.GetModificationModeForAbsence(objCalendar.SelectionStart, objCalendar.SelectionEnd, objCalendar.enmAbsenceType, ModificationMode)

                'If there is a PK then populate the controls from the absence, otherwise from the calendar
                If PKCurrentAbsence > 0 Then
                    ' PopulateCurrentAbsence only fills controls in Update or UpdateAndDelete
                    ' mode, and PopulateControlsFromCalendar only in Insert mode, so the mode
                    ' found just above decides whether either of them writes anything.
                    PopulateCurrentAbsence(objCalendar.enmAbsenceType, PKCurrentAbsence)
                Else
                    PopulateControlsFromCalendar(objCalendar.enmAbsenceType)
                End If

                'If there is no modification mode then clear controls
                If ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.None Then
                    ' ClearControls runs after the populate step, so with mode None the panel is
                    ' left blank even when a key was found.
                    ClearControls()
                End If

                ' Shows the panel for the final type and mode and sets Save and Delete. It runs
                ' last so it sees the values the steps above left.
                EnableControls()

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Wrapper to the absence perform click function
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ClickButtonByAbsence() As Boolean
        ' Switches to an absence type by clicking that type's button, so the switch runs the same
        ' handler as a user click. HolidayDays, HolidayHours and HolidayCredits all map to
        ' btnHoliday, whose handler picks the holiday type from the employee and company settings
        ' instead of using the found type. Charity has no button and does nothing.
        Try
            Select Case objCalendar.enmAbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay
                    btnSAP.PerformClick()
                Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday
                    btnAuthorisedHoliday.PerformClick()
                Case GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday
                    btnUnauthorisedHoliday.PerformClick()
                Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays, GalneRen.Payroll.Enums.AbsenceType.HolidayHours, GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                    btnHoliday.PerformClick()
                Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay
                    btnSMP.PerformClick()
                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                    btnSPP.PerformClick()
                Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay
                    btnShPP.PerformClick()
                Case GalneRen.Payroll.Enums.AbsenceType.SickPay
                    btnSSP.PerformClick()
                Case GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay
                    btnShPPPartner.PerformClick()
                Case GalneRen.Payroll.Enums.AbsenceType.KITDays
                    btnKITDays.PerformClick()
                Case GalneRen.Payroll.Enums.AbsenceType.Charity
                    'Do nothing
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' When double clicking the calendar, the datetime pickers are prepopulated by this
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PopulateAbsenceFromDoubleClick() As Boolean
        Try
            ' Reloads the panel from the stored absence using the current type and key; the result
            ' is PopulateCurrentAbsence's function value.
            PopulateAbsenceFromDoubleClick = PopulateCurrentAbsence(objCalendar.enmAbsenceType, PKCurrentAbsence)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' In Insert mode, copies the calendar selection into the date boxes of the current type's
    ''' panel and resets its value box. The Select uses objCalendar.enmAbsenceType, and both callers
    ''' pass that same value as enmAbsenceType. Populated is cleared while writing so the change
    ''' handlers do not mark the form dirty, and it is restored only when no exception occurs. Types
    ''' with empty cases leave their controls as they are.
    ''' </summary>
    Private Sub PopulateControlsFromCalendar(ByVal enmAbsenceType As GalneRen.Payroll.Enums.AbsenceType)
        Dim dtmStart As Date = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
        Dim dtmEnd As Date = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
        Dim dtmLELStartDate As Date = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
        Dim dtmLELEndDate As Date = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE

        Dim objPaternity As New BRASAVEL.clsEmployeeSPP

        Try
            Populated = False

            'Set the appropriate date controls from the calendar selection
            If ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.Insert Then
                Select Case objCalendar.enmAbsenceType
                    Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay

                    Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay, GalneRen.Payroll.Enums.AbsenceType.KITDays
                        mecStartDate.Text = objCalendar.SelectionStart
                        mecEndDate.Text = objCalendar.SelectionEnd

                        txtAbsenceDescription.Text = ""

                    Case GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                        mecStartDateHoliday.Text = objCalendar.SelectionStart
                        mecEndDateHoliday.Text = objCalendar.SelectionEnd
                        ' Format(0, "################0.00") gives "0.00" because the leading #
                        ' positions add no padding. The value box therefore starts at the exact
                        ' text that PopulateMergedAbsenceControls later treats as empty.
                        txtHolidayValue.Text = CStr(Format(0, "################0.00"))

                    ' HolidayDays has no value box to reset; the day count is worked out from the
                    ' dates when the row is built.
                    Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays
                        mecStartDateHoliday.Text = objCalendar.SelectionStart
                        mecEndDateHoliday.Text = objCalendar.SelectionEnd

                    Case GalneRen.Payroll.Enums.AbsenceType.HolidayHours
                        mecStartDateHoliday.Text = objCalendar.SelectionStart
                        mecEndDateHoliday.Text = objCalendar.SelectionEnd
                        txtHolidayValue.Text = CStr(Format(0, "################0.00"))

                    Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay

                    Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                        ' The paternity start and end come from clsEmployeeSPP, based on the
                        ' selected start day, not from the selection end. The two LEL dates it
                        ' also returns are not used here. The expected date picker is set to the
                        ' derived start and a new StatutoryAdvanced is created, because a
                        ' paternity save reads both.
                        objPaternity.ReturnPaternityStartAndEndDates(objCalendar.SelectionStart, dtmStart, dtmEnd, dtmLELStartDate, dtmLELEndDate)
                        StatutoryAdvanced = New BRASAVEL.clsStatutoryAdvanced
                        mecStatutoryStartDate.Text = dtmStart
                        mecStatutoryEndDate.Text = dtmEnd
                        dtpExpectedDate.Text = dtmStart

                    Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay

                    Case GalneRen.Payroll.Enums.AbsenceType.SickPay

                    Case GalneRen.Payroll.Enums.AbsenceType.Charity
                        'Do nothing

                End Select

            End If
            Populated = True

            Exit Sub

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' In Update or UpdateAndDelete mode, loads the stored row with the given key for the current
    ''' type family and copies it into that panel. Nothing is written when the row lookup returns
    ''' False or the type has no case. As in PopulateControlsFromCalendar, the Select uses
    ''' objCalendar.enmAbsenceType, which every caller passes as enmAbsenceType, and Populated is
    ''' cleared while controls are written.
    ''' </summary>
    Private Function PopulateCurrentAbsence(ByVal enmAbsenceType As GalneRen.Payroll.Enums.AbsenceType, ByVal vlngPKCurrentAbsence As Integer) As Boolean
        Dim dtblAbsence As New DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceDataTable
        Dim objAbsence As New BRASAVEL.clsEmployeeAbsence

        Dim dtblHolidays As New DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayDataTable
        Dim objHolidays As New BRASAVEL.clsEmployeeHoliday

        Dim dtblPaternityPay As New DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPDataTable
        Dim objPaternityPay As New BRASAVEL.clsEmployeeSPP

        Try
            Populated = False

            If ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.Update Or ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.UpdateAndDelete Then
                Select Case objCalendar.enmAbsenceType
                    Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay

                    Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay, GalneRen.Payroll.Enums.AbsenceType.KITDays
                        If objAbsence.GetEmployeeAbsenceRow(vlngPKCurrentAbsence, dtblAbsence) Then
                            PopulateAuthorisedAbsence(dtblAbsence)
                        End If

                    Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays, GalneRen.Payroll.Enums.AbsenceType.HolidayHours, GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                        If objHolidays.GetEmployeeHolidayRow(vlngPKCurrentAbsence, dtblHolidays) Then

                            PopulateHolidayAbsence(dtblHolidays)

                        End If

                    Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay

                    Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                        If objPaternityPay.GetEmployeeSPPRow(vlngPKCurrentAbsence, dtblPaternityPay) Then

                            PopulateStatutoryPaternityPay(dtblPaternityPay)

                        End If

                    Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay

                    Case GalneRen.Payroll.Enums.AbsenceType.SickPay

                    Case GalneRen.Payroll.Enums.AbsenceType.Charity
                        'Do nothing

                End Select

            End If

            Populated = True
            Exit Function

        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Copies the description and both dates of the first row into the general absence panel. The
    ''' table must hold at least one row; callers only pass it after GetEmployeeAbsenceRow returned
    ''' True.
    ''' </summary>
    Private Function PopulateAuthorisedAbsence(ByVal vdtEmployeeAbsence As DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceDataTable)
        Dim blnOK As Boolean = True

        Try
            With vdtEmployeeAbsence(0)
                txtAbsenceDescription.Text = .strAbsenceDescription
                mecStartDate.Text = .dtmAbsenceStartDate
                mecEndDate.Text = .dtmAbsenceEndDate
            End With
        Catch ex As Exception
            Throw ex
        End Try

        Return blnOK
    End Function
    ''' <summary>
    ''' Fills the paternity panel and a new StatutoryAdvanced from the first SPP row. A date counts
    ''' as stored only when it is later than the default column value. Otherwise the date box shows
    ''' the empty mask "__/__/____", the expected date falls back to the start date text and the
    ''' actual date falls back to the start date.
    ''' </summary>
    Private Function PopulateStatutoryPaternityPay(ByVal vdtEmployeeSPP As DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPDataTable)
        Dim blnOK As Boolean = True

        Try
            With vdtEmployeeSPP(0)

                If .dtmNotifiedLeaveStart > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    mecStatutoryStartDate.Text = .dtmNotifiedLeaveStart
                Else
                    mecStatutoryStartDate.Text = "__/__/____"
                End If
                If .dtmNotifiedLeaveEnd > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    mecStatutoryEndDate.Text = .dtmNotifiedLeaveEnd
                Else
                    mecStatutoryEndDate.Text = "__/__/____"
                End If
                If .dtmExpectedDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    dtpExpectedDate.Text = .dtmExpectedDate
                Else
                    dtpExpectedDate.Text = mecStatutoryStartDate.Text
                End If
                ' lngBasicAdjustment maps 2 to no adjustment, 0 to reducing basic pay and 1 to
                ' zeroising it, which is the same mapping CopyControlsToEmployeePaternityPay
                ' writes back. Any other value leaves the radio buttons as they were.
                If .lngBasicAdjustment = 2 Then
                    radNoAdjustment.Checked = True
                ElseIf .lngBasicAdjustment = 0 Then
                    radReduceBasicPay.Checked = True
                ElseIf .lngBasicAdjustment = 1 Then
                    radZeroiseBasicPay.Checked = True
                End If

                'Create a new advanced object
                StatutoryAdvanced = New BRASAVEL.clsStatutoryAdvanced
                StatutoryAdvanced.blnStillBorn = .blnStillBirth

                If .dtmActualDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    StatutoryAdvanced.dtmActualDate = .dtmActualDate
                Else
                    StatutoryAdvanced.dtmActualDate = mecStatutoryStartDate.Text
                End If

                ' The statutory start stays at the default value when no notified start is stored;
                ' btnAdvanced_Click sets it from the start date box before opening the dialog in
                ' any case.
                If .dtmNotifiedLeaveStart > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    StatutoryAdvanced.dtmStatutoryStartDate = .dtmNotifiedLeaveStart
                Else
                    StatutoryAdvanced.dtmStatutoryStartDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                End If

            End With
        Catch ex As Exception
            Throw ex
        End Try

        Return blnOK
    End Function

    ''' <summary>
    ''' Fills the holiday panel from the first holiday row, and both dates are always copied. For
    ''' HolidayCredits the actual credits taken are preferred when above zero, otherwise the planned
    ''' credits are used, so actual 0 and planned 3.5 shows "3.50". HolidayHours shows the hours
    ''' unformatted, so 7.5 shows "7.5", and HolidayDays leaves the value box alone.
    ''' </summary>
    Private Function PopulateHolidayAbsence(ByVal vdtEmployeeHoliday As DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayDataTable)
        Dim blnOK As Boolean = True
        Dim rdrEmployeeHoliday As DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayRow


        Try
            rdrEmployeeHoliday = vdtEmployeeHoliday(0)
            Select Case objCalendar.enmAbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                    If rdrEmployeeHoliday.dblActualHolidayPayCreditsTaken > 0 Then
                        txtHolidayValue.Text = CStr(Format(rdrEmployeeHoliday.dblActualHolidayPayCreditsTaken, "################0.00"))
                    Else
                        txtHolidayValue.Text = CStr(Format(rdrEmployeeHoliday.dblHolidayPayCreditsTaken, "################0.00"))
                    End If
                Case GalneRen.Payroll.Enums.AbsenceType.HolidayHours
                    txtHolidayValue.Text = CStr(rdrEmployeeHoliday.dblHolidayHoursTaken)
            End Select
            mecStartDateHoliday.Text = rdrEmployeeHoliday.dtmStartDate
            mecEndDateHoliday.Text = rdrEmployeeHoliday.dtmEndDate
        Catch ex As Exception
            Throw ex
        End Try

        Return blnOK
    End Function

#End Region

#Region "ClearControls"
    ''' <summary>
    ''' Blanks the panel for the current type and is used when the selection has no modification
    ''' mode. Date boxes get the empty mask text and the holiday value goes back to "0.00". For
    ''' paternity a new StatutoryAdvanced is created with no still birth and default dates, and
    ''' reducing basic pay becomes the selected adjustment.
    ''' </summary>
    Private Sub ClearControls()
        Try
            Select Case objCalendar.enmAbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay

                Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay, GalneRen.Payroll.Enums.AbsenceType.KITDays
                    mecStartDate.Text = "__/__/____"
                    mecEndDate.Text = "__/__/____"
                    txtAbsenceDescription.Text = ""
                Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays, GalneRen.Payroll.Enums.AbsenceType.HolidayHours, GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                    mecStartDateHoliday.Text = "__/__/____"
                    mecEndDateHoliday.Text = "__/__/____"
                    txtHolidayValue.Text = CStr(Format(0, "################0.00"))
                Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay

                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                    StatutoryAdvanced = New BRASAVEL.clsStatutoryAdvanced
                    mecStatutoryStartDate.Text = "__/__/____"
                    mecStatutoryEndDate.Text = "__/__/____"
                    dtpExpectedDate.Text = ""
                    radReduceBasicPay.Checked = True
                    StatutoryAdvanced.blnStillBorn = False
                    StatutoryAdvanced.dtmActualDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                    StatutoryAdvanced.dtmStatutoryStartDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay

                Case GalneRen.Payroll.Enums.AbsenceType.SickPay

                Case GalneRen.Payroll.Enums.AbsenceType.Charity
                    'Do nothing
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "EnableControls"
    ''' <summary>
    ''' Shows at most one panel for the current type and mode and sets which inputs and buttons are
    ''' enabled; it does nothing while Populated is False. All panels and the notification are
    ''' hidden first, so a mode of None or a type without a case leaves every panel hidden.
    ''' </summary>
    Private Function EnableControls() As Boolean

        Try
            If Populated Then

                pnlNotification.Visible = False
                pnlEmployeeAbsence.Visible = False
                pnlHoliday.Visible = False
                pnlStatutory.Visible = False

                If ModificationMode <> GalneRen.Payroll.Calendar.Enums.ModificationMode.None Then

                    Select Case objCalendar.enmAbsenceType
                        Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay

                        ' Within the shared panels the inner controls differ by type.
                        ' PartnerSharedParentalPay hides the description, HolidayDays hides both
                        ' the holiday label and value, HolidayHours shows the label only, and
                        ' HolidayCredits shows both.
                        Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.KITDays
                            pnlEmployeeAbsence.BringToFront()
                            pnlEmployeeAbsence.Visible = True
                            txtAbsenceDescription.Visible = True
                            lblEmployeeAbsence.Visible = True
                        Case GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay
                            pnlEmployeeAbsence.BringToFront()
                            pnlEmployeeAbsence.Visible = True
                            txtAbsenceDescription.Visible = False
                            lblEmployeeAbsence.Visible = False
                        Case GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                            pnlHoliday.BringToFront()
                            pnlHoliday.Visible = True
                            lblHoliday.Visible = True
                            txtHolidayValue.Visible = True
                        Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays
                            pnlHoliday.BringToFront()
                            pnlHoliday.Visible = True
                            lblHoliday.Visible = False
                            txtHolidayValue.Visible = False
                        Case GalneRen.Payroll.Enums.AbsenceType.HolidayHours
                            pnlHoliday.BringToFront()
                            pnlHoliday.Visible = True
                            lblHoliday.Visible = True
                            txtHolidayValue.Visible = False
                        Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay

                        Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                            pnlStatutory.BringToFront()
                            pnlStatutory.Visible = True
                        Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay

                        Case GalneRen.Payroll.Enums.AbsenceType.SickPay

                        Case GalneRen.Payroll.Enums.AbsenceType.Charity
                            'Do nothing
                    End Select

                End If

                ' Inputs are editable, and labels read as future, only when the selection starts
                ' strictly after the earliest allowed date. With that date at day D, a selection
                ' from D to D+3 keeps the inputs disabled; its end is after D, though, so Save and
                ' Delete still follow the mode below.
                If objCalendar.SelectionRange.Start > objCalendar.dtmEarliestDateAllowed Then
                    EnableControlsByDate(True)
                    SetLabels(True)
                Else
                    EnableControlsByDate(False)
                    SetLabels(False)
                End If

                ' A selection ending on or before the earliest allowed date can be neither saved
                ' nor deleted, whatever the mode.
                If objCalendar.SelectionRange.End <= objCalendar.dtmEarliestDateAllowed Then
                    btnSave.Enabled = False
                    btnDelete.Enabled = False
                Else

                    If ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.Insert Then
                        btnSave.Enabled = True
                        btnDelete.Enabled = False
                    ElseIf ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.Update Then
                        btnDelete.Enabled = False
                        btnSave.Enabled = True
                    ElseIf ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.UpdateAndDelete Then
                        btnSave.Enabled = True
                        btnDelete.Enabled = True
                    Else
                        btnSave.Enabled = False
                        btnDelete.Enabled = False
                    End If

                End If


            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Passes the enable flag to the input group of the current type family; types without a case
    ''' leave their controls unchanged. Returns True whenever no exception occurs.
    ''' </summary>
    Private Function EnableControlsByDate(ByVal vblnEnable As Boolean) As Boolean
        Dim blnOK As Boolean = True

        Try

            Select Case objCalendar.enmAbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay

                Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay, GalneRen.Payroll.Enums.AbsenceType.KITDays
                    EnableEmployeeAbsenceControls(vblnEnable)
                Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays, GalneRen.Payroll.Enums.AbsenceType.HolidayHours, GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                    EnableHolidayControls(vblnEnable)
                Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay

                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                    EnablePaternityControls(vblnEnable)
                Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay

                Case GalneRen.Payroll.Enums.AbsenceType.SickPay

                Case GalneRen.Payroll.Enums.AbsenceType.Charity
                    'Do nothing
            End Select

            EnableControlsByDate = blnOK

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function EnableEmployeeAbsenceControls(ByVal vblnEnable As Boolean) As Boolean
        EnableEmployeeAbsenceControls = True

        Try
            txtAbsenceDescription.Enabled = vblnEnable
            mecStartDate.Enabled = vblnEnable
            mecEndDate.Enabled = vblnEnable

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Besides the dates and expected date, also locks the payment method panel and the button that
    ''' opens frmStatutoryAdvanced.
    ''' </summary>
    Private Function EnablePaternityControls(ByVal vblnEnable As Boolean) As Boolean
        EnablePaternityControls = True
        Try
            mecStatutoryStartDate.Enabled = vblnEnable
            mecStatutoryEndDate.Enabled = vblnEnable
            dtpExpectedDate.Enabled = vblnEnable
            pnlPaymentMethod.Enabled = vblnEnable
            btnAdvanced.Enabled = vblnEnable

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Function EnableHolidayControls(ByVal vblnEnable As Boolean) As Boolean
        EnableHolidayControls = True

        Try
            txtHolidayValue.Enabled = vblnEnable
            mecStartDateHoliday.Enabled = vblnEnable
            mecEndDateHoliday.Enabled = vblnEnable

        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "Button Clicks"

#Region "btnClose"

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

#End Region

#Region "Public Holiday Years"

    ''' <summary>
    ''' Moves the calendar back one year. The lower bound is set for the earlier year before the
    ''' selection moves there, and the upper bound follows the selection's year only afterwards,
    ''' which keeps the new selection inside the bounds while they move. From a selection in year Y,
    ''' the selection ends on 31 January of Y-1.
    ''' </summary>
    Private Sub btnPreviousYear_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnPreviousYear.Click

        Try
            objCalendar.blnPopulated = False

            objCalendar.SetMinDateForYear(objCalendar.SelectionStart.AddYears(-1).Year)
            SetSelectionDates(New Date(objCalendar.SelectionStart.AddYears(-1).Year, 1, 31)) 'This sets the start date and end date to be the 31st Jan
            objCalendar.SetMaxDateForYear(objCalendar.SelectionStart.Year)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Moves forward one year in mirror order: the upper bound is raised first, the selection moves
    ''' to 1 December of the next year, and the lower bound is set to that year last. From a
    ''' selection in year Y, the selection ends on 1 December of Y+1.
    ''' </summary>
    Private Sub btnNextYear_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnNextYear.Click

        Try
            objCalendar.blnPopulated = False

            objCalendar.SetMaxDateForYear(objCalendar.SelectionStart.AddYears(1).Year)
            SetSelectionDates(New Date(objCalendar.SelectionStart.AddYears(1).Year, 12, 1)) 'This sets the start date and end date to be the 1st Dec of next year
            objCalendar.SetMinDateForYear(objCalendar.SelectionStart.Year)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the calendar's dtmStartDate and collapses the selection to the single given day. Errors
    ''' are shown here and not rethrown, so the year button's remaining bound update still runs
    ''' after a failure.
    ''' </summary>
    Private Sub SetSelectionDates(ByVal vdtmDate As Date)
        Try
            'Set the start date and the selection in the calendar control
            objCalendar.dtmStartDate = vdtmDate

            objCalendar.SelectionStart = vdtmDate
            objCalendar.SelectionEnd = vdtmDate

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
#End Region

#Region "Absence Types"
    ''' <summary>
    ''' Maternity, shared parental, adoption and sick pay only switch the type and highlights; no
    ''' panel has a case for them, so EnableControls leaves every panel hidden.
    ''' </summary>
    Private Sub btnSMP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSMP.Click
        Try
            SetAbsenceMode(AbsenceType.MaternityPay)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnShPP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShPP.Click
        Try
            SetAbsenceMode(AbsenceType.SharedParentalPay)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnSPP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSPP.Click
        Try
            SetAbsenceMode(AbsenceType.PaternityPay)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnSAP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSAP.Click
        Try
            SetAbsenceMode(AbsenceType.AdoptionPay)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnSSP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSSP.Click
        Try
            SetAbsenceMode(AbsenceType.SickPay)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Holiday credits are chosen when the employee has a positive HolidayGPPer. Otherwise the
    ''' company's HolidayHours flag picks hours, and if it is not set the type is days. For example,
    ''' HolidayGPPer 0 with HolidayHours set gives HolidayHours.
    ''' </summary>
    Private Sub btnHoliday_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHoliday.Click
        Dim enmCurrentAbsence As GalneRen.Payroll.Enums.AbsenceType
        Try

            'Set the current absence type by whether hours or days button has been selected
            If gobjGlobalData.CurrentEmployee.HolidayGPPer > 0 Then
                enmCurrentAbsence = AbsenceType.HolidayCredits
            ElseIf gobjGlobalData.CurrentCompany.HolidayHours Then
                enmCurrentAbsence = AbsenceType.HolidayHours
            Else
                enmCurrentAbsence = AbsenceType.HolidayDays
            End If
            SetAbsenceMode(enmCurrentAbsence)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnAuthorisedHoliday_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAuthorisedHoliday.Click
        Try
            SetAbsenceMode(AbsenceType.AuthorisedHoliday)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnUnauthorisedHoliday_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUnauthorisedHoliday.Click
        Try
            SetAbsenceMode(AbsenceType.UnauthorisedHoliday)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the holiday caption. vblnInFuture is True when the selection starts after the earliest
    ''' allowed date. Only HolidayCredits changes its wording with it; HolidayHours always reads
    ''' "Holiday Hours" and other types leave the caption alone.
    ''' </summary>
    Private Function SetLabels(ByVal vblnInFuture As Boolean) As Boolean
        Try
            Select Case objCalendar.enmAbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays

                Case GalneRen.Payroll.Enums.AbsenceType.HolidayHours
                    lblHoliday.Text = "Holiday Hours"
                Case GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                    If vblnInFuture Then
                        lblHoliday.Text = "Holiday Credits to be taken"
                    Else
                        lblHoliday.Text = "Holiday Credits taken"
                    End If
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Common path for every type button. The highlight is updated for the new type before
    ''' enmAbsenceType changes, then the mode is worked out for the current selection under the new
    ''' type. EnableControls runs before the controls are filled, and the fill only writes anything
    ''' in Insert mode.
    ''' </summary>
    Private Function SetAbsenceMode(ByVal venmAbsenceType As AbsenceType) As Boolean
        Try

            'Highlight the alternative dates in grey if unavailable
            objCalendar.UpdateHighlightedSelectionToCurrentAbsence(venmAbsenceType)

            'Update the collection of highlighted calendar days
            objCalendar.enmAbsenceType = venmAbsenceType

            'Get the modification mode for the given absence and dates selected
            objCalendar.GetModificationModeForAbsence(objCalendar.SelectionStart, objCalendar.SelectionEnd, objCalendar.enmAbsenceType, ModificationMode)

            EnableControls()

            'Populate the controls from the calendar
            PopulateControlsFromCalendar(objCalendar.enmAbsenceType)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "Save,Delete Button Click"
    ''' <summary>
    ''' Errors thrown by any step of the save are shown here; Save's return value is not used.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click


        Try

            'Save or update the absence
            Save()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the absence found at the selection start. On success it resets the mode, reloads and
    ''' repaints the calendar and collapses the selection to its start day. Clearing Dirty runs
    ''' EnableControls, which hides pnlNotification, so the notification is shown after it.
    ''' DeleteAbsenceByDate also reports success when no absence is found at that day, and in that
    ''' case nothing is deleted.
    ''' </summary>
    Private Function DeleteEmployeAbsence() As Boolean
        Dim blnOK As Boolean = True
        Try

            blnOK = DeleteAbsenceByDate()

            If blnOK Then
                ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.None
                Dirty = False
                objCalendar.PopulateListWithAbsences(gobjGlobalData.CurrentEmployee.PKEmployee)
                objCalendar.Refresh()
                objCalendar.SelectionEnd = objCalendar.SelectionStart
                mobjNotification.Show("Sucessfully deleted absence", mlsBLLError)
            Else
                mobjNotification.Show("Error deleting absence", mlsBLLError)
            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return blnOK
    End Function

    ''' <summary>
    ''' Starts each save with an empty message list so earlier messages are not shown again. On
    ''' success the calendar is reloaded, the mode is reset to None and Dirty is cleared, which runs
    ''' EnableControls before the success notification. On failure it returns False without further
    ''' messages, because the insert, update and merge paths show their own error notification.
    ''' </summary>
    Private Function Save() As Boolean
        Try
            Save = True
            mlsBLLError = New List(Of BRASAVEL.clsBLLMessage)

            If SaveEmployeeAbsence() Then

                objCalendar.PopulateListWithAbsences(gobjGlobalData.CurrentEmployee.PKEmployee)
                objCalendar.Refresh()
                ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.None
                Dirty = False
                mobjNotification.Show("Successfully saved record.", mlsBLLError)
            Else
                Save = False
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Chooses how to store the panel. In Insert mode, a merge the user accepts turns the insert
    ''' into an update of the kept row; otherwise a new row is inserted. In Update or
    ''' UpdateAndDelete mode the row with PKCurrentAbsence is updated. With mode None nothing is
    ''' written and the result stays True.
    ''' </summary>
    Private Function SaveEmployeeAbsence() As Boolean
        SaveEmployeeAbsence = True

        Try
            If ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.Insert Then
                If IsAbsenceToBeMerged() Then
                    ' After an accepted merge, any message in mlsBLLError comes from deleting the
                    ' second row, so the update is skipped and the save fails.
                    If mlsBLLError.Count > 0 Then
                        mobjNotification.Show("Error deleting absence", mlsBLLError)
                        Return False
                    Else
                        If Not UpdateEmployeeAbsence() Then
                            SaveEmployeeAbsence = False
                        End If
                    End If
                Else
                    If Not InsertEmployeeAbsence() Then
                        SaveEmployeeAbsence = False
                    End If
                End If
            ElseIf ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.Update Or ModificationMode = GalneRen.Payroll.Calendar.Enums.ModificationMode.UpdateAndDelete Then
                If Not UpdateEmployeeAbsence() Then
                    SaveEmployeeAbsence = False
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Runs when the calendar returns merge values for the current type. If the user agrees, the
    ''' merged start and end are written into the panel, PKCurrentAbsence becomes the row to keep
    ''' (lngRowsToMerge), and the row named by lngRowsToDelete is deleted when that key is above
    ''' zero. Returns True whenever the user agreed, so the caller updates instead of inserting. A
    ''' failed delete is reported only through mlsBLLError, because Return True replaces the delete
    ''' result.
    ''' </summary>
    Private Function IsAbsenceToBeMerged() As Boolean
        Dim strmsg As String
        Dim intReturn As Integer
        Dim dtmStartDate As Date
        Dim dtmEndDate As Date
        Dim lngRowsToDelete As Integer
        Dim lngRowsToMerge As Integer
        Dim objAbsence As New BRASAVEL.clsEmployeeAbsence

        IsAbsenceToBeMerged = False

        Try
            'Get the start and end dates of the merged absence
            If objCalendar.GetMergedAbsenceValues(objCalendar.enmAbsenceType, dtmStartDate, dtmEndDate, lngRowsToMerge, lngRowsToDelete) Then

                'Ask the user if they want to merge the absence then merge the control values with the passed pk 
                'and delete the row whose pk is specified
                strmsg = "Do you want to merge into one continuous absence."
                intReturn = MsgBox(strmsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
                If intReturn = MsgBoxResult.Yes Then
                    'Property which stores the current absence being modifief
                    PKCurrentAbsence = lngRowsToMerge

                    'Populate the controls with the merged date values
                    PopulateMergedAbsenceControls(dtmStartDate, dtmEndDate, PKCurrentAbsence, objCalendar.enmAbsenceType)

                    'Delete any rows to the right which dont match (not if statement required here as this row will not get passed if they are the same)
                    If lngRowsToDelete > 0 Then
                        'Delete the removed row id if the row to remove isnt also the row to update
                        IsAbsenceToBeMerged = DeleteAbsence(objCalendar.enmAbsenceType, lngRowsToDelete)
                    End If

                    Return True

                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Deletes one stored row by key through the business class of its type family. On failure it
    ''' adds an error message and returns False; types without a case delete nothing and return
    ''' True.
    ''' </summary>
    Private Function DeleteAbsence(ByVal venmAbsenceType As GalneRen.Payroll.Enums.AbsenceType, ByVal vintPKAbsenceToDelete As Integer) As Boolean
        DeleteAbsence = True
        Dim objAbsence As New BRASAVEL.clsEmployeeAbsence
        Dim objHoliday As New BRASAVEL.clsEmployeeHoliday
        Dim objPaternity As New BRASAVEL.clsEmployeeSPP

        Try
            Select Case venmAbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay

                Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay, GalneRen.Payroll.Enums.AbsenceType.KITDays
                    If Not objAbsence.DeleteEmployeeAbsenceRow(vintPKAbsenceToDelete) Then
                        mlsBLLError.Add(New BRASAVEL.clsBLLMessage("Error deleting absence.", BRASAVEL.clsEnum.enmMessageType.Error))
                        Return False
                    End If
                Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays, GalneRen.Payroll.Enums.AbsenceType.HolidayHours, GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                    If Not objHoliday.DeleteEmployeeHolidayRow(vintPKAbsenceToDelete) Then
                        mlsBLLError.Add(New BRASAVEL.clsBLLMessage("Error deleting absence.", BRASAVEL.clsEnum.enmMessageType.Error))
                        Return False
                    End If
                Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay

                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                    If Not objPaternity.DeleteEmployeeSPPRow(vintPKAbsenceToDelete) Then
                        mlsBLLError.Add(New BRASAVEL.clsBLLMessage("Error deleting absence.", BRASAVEL.clsEnum.enmMessageType.Error))
                        Return False
                    End If
                Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay

                Case GalneRen.Payroll.Enums.AbsenceType.SickPay

                Case GalneRen.Payroll.Enums.AbsenceType.Charity
                    'Do nothing
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Writes the merged dates into the panel, ignoring any date not later than the default column
    ''' value. It fills the description or holiday value from the kept row only when the user left
    ''' it empty. A holiday value counts as empty only when it is exactly "0.00": that text loads
    ''' the stored credits or hours, while "2.5" is kept. HolidayDays leaves the value box
    ''' unchanged, and paternity and the remaining types write nothing.
    ''' </summary>
    Private Function PopulateMergedAbsenceControls(ByVal vdtmMergedStartDate As Date, ByVal vdtmMergedEndDate As Date, ByVal vintPKCurrentAbsence As Integer, ByVal venmAbsenceType As GalneRen.Payroll.Enums.AbsenceType) As Boolean
        Dim objAbsence As New BRASAVEL.clsEmployeeAbsence
        Dim dtblAbsence As New DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceDataTable
        Dim objHoliday As New BRASAVEL.clsEmployeeHoliday
        Dim dtblHoliday As New DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayDataTable

        PopulateMergedAbsenceControls = True

        Try
            Select Case venmAbsenceType

                Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay

                Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay, GalneRen.Payroll.Enums.AbsenceType.KITDays
                    If vdtmMergedStartDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                        mecStartDate.Text = vdtmMergedStartDate
                    End If
                    If vdtmMergedEndDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                        mecEndDate.Text = vdtmMergedEndDate
                    End If
                    If txtAbsenceDescription.Text.Trim = "" Then
                        If objAbsence.GetEmployeeAbsenceRow(vintPKCurrentAbsence, dtblAbsence) Then
                            txtAbsenceDescription.Text = dtblAbsence(0).strAbsenceDescription
                        End If
                    End If

                Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays, GalneRen.Payroll.Enums.AbsenceType.HolidayHours, GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                    If vdtmMergedStartDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                        mecStartDateHoliday.Text = vdtmMergedStartDate
                    End If
                    If vdtmMergedEndDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                        mecEndDateHoliday.Text = vdtmMergedEndDate
                    End If
                    If txtHolidayValue.Text.Trim = CStr(Format(0, "################0.00")) Then
                        If objHoliday.GetEmployeeHolidayRow(vintPKCurrentAbsence, dtblHoliday) Then
                            'Need to decouple this  - if holiday credits then populate with holiday credits taken,however
                            'if bank holiday then credits = 0 so use holiday hours taken. The problem is not using the caption as it relies on an eponential date comparison.

                            If venmAbsenceType = GalneRen.Payroll.Enums.AbsenceType.HolidayCredits Then
                                ' Credits here use the planned amount, whereas
                                ' PopulateHolidayAbsence prefers the actual amount when it is
                                ' above zero.
                                txtHolidayValue.Text = CStr(dtblHoliday(0).dblHolidayPayCreditsTaken)
                            ElseIf venmAbsenceType = GalneRen.Payroll.Enums.AbsenceType.HolidayHours Then
                                txtHolidayValue.Text = CStr(dtblHoliday(0).dblHolidayHoursTaken)
                            ElseIf venmAbsenceType = GalneRen.Payroll.Enums.AbsenceType.HolidayHours Then
                                txtHolidayValue.Text = CStr(DateDiff(DateInterval.Weekday, vdtmMergedStartDate, vdtmMergedEndDate))
                            End If
                        End If
                    End If

                Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay

                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay

                Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay

                Case GalneRen.Payroll.Enums.AbsenceType.SickPay

                Case GalneRen.Payroll.Enums.AbsenceType.Charity
                    'Do nothing
            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Builds a new row of the current type family, fills it with insert values and saves it,
    ''' collecting messages in mlsBLLError. For holidays and general absences the dates come from
    ''' the calendar selection, not from the date boxes. Any failure shows one error notification
    ''' with those messages, and types without a case write nothing and leave the result True.
    ''' </summary>
    Private Function InsertEmployeeAbsence() As Boolean
        InsertEmployeeAbsence = True

        Dim rdrEmployeeAbsence As DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceRow
        Dim rdrEmployeeHoliday As DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayRow
        Dim rdrEmployeeSPP As DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow
        Dim intPK As Integer
        Dim dtblEmployeeAbsence As New DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceDataTable
        Dim dtblEmployeeHoliday As New DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayDataTable
        Dim dtblEmployeeSPP As New DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPDataTable
        Dim objEmployeeAbsence As New BRASAVEL.clsEmployeeAbsence
        Dim objEmployeeHoliday As New BRASAVEL.clsEmployeeHoliday
        Dim objEmployeeSPP As New BRASAVEL.clsEmployeeSPP


        Try

            Select Case objCalendar.enmAbsenceType

                Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays, GalneRen.Payroll.Enums.AbsenceType.HolidayHours, GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                    rdrEmployeeHoliday = dtblEmployeeHoliday.NewRow
                    If CopyControlsToEmployeeHoliday(rdrEmployeeHoliday, False) Then

                        If Not objEmployeeHoliday.SaveRow(rdrEmployeeHoliday, intPK, mlsBLLError) Then
                            InsertEmployeeAbsence = False
                        End If
                    End If
                Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay, GalneRen.Payroll.Enums.AbsenceType.KITDays
                    rdrEmployeeAbsence = dtblEmployeeAbsence.NewRow
                    If CopyControlsToEmployeeAbsence(rdrEmployeeAbsence, False) Then

                        If Not objEmployeeAbsence.SaveRow(rdrEmployeeAbsence, intPK, mlsBLLError) Then
                            InsertEmployeeAbsence = False
                        End If
                    End If

                Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay



                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                    rdrEmployeeSPP = dtblEmployeeSPP.NewRow

                    If CopyControlsToEmployeePaternityPay(rdrEmployeeSPP, False) Then

                        If Not objEmployeeSPP.SaveRow(rdrEmployeeSPP, intPK, mlsBLLError) Then
                            InsertEmployeeAbsence = False
                        End If
                    End If

                Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay

                Case GalneRen.Payroll.Enums.AbsenceType.SickPay

                Case GalneRen.Payroll.Enums.AbsenceType.Charity
                    'Do nothing
            End Select

            If Not InsertEmployeeAbsence Then
                mobjNotification.Show("Error saving absence", mlsBLLError)
            End If

            Exit Function

        Catch ex As Exception
            Throw ex
        End Try


    End Function
    ''' <summary>
    ''' Loads the stored row with PKCurrentAbsence, overwrites it with update values (dates from the
    ''' date boxes) and saves it. If the row cannot be loaded nothing is written and the result
    ''' stays True; only a failed SaveRow shows the error notification.
    ''' </summary>
    Private Function UpdateEmployeeAbsence() As Boolean
        UpdateEmployeeAbsence = True

        Dim rdrEmployeeAbsence As DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceRow
        Dim rdrEmployeeHoliday As DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayRow
        Dim rdrEmployeeSPP As DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow
        Dim intPK As Integer
        Dim objEmployeeAbsence As New BRASAVEL.clsEmployeeAbsence
        Dim dtblEmployeeAbsence As New DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceDataTable
        Dim objEmployeePaternityPay As New BRASAVEL.clsEmployeeSPP
        Dim dtblEmployeeSPP As New DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPDataTable
        Dim objEmployeeHoliday As New BRASAVEL.clsEmployeeHoliday
        Dim dtblEmployeeHoliday As New DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayDataTable

        Try
            Select Case objCalendar.enmAbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays, GalneRen.Payroll.Enums.AbsenceType.HolidayHours, GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                    'Retrieve the current absence record
                    If objEmployeeHoliday.GetEmployeeHolidayRow(PKCurrentAbsence, dtblEmployeeHoliday) Then
                        'Copy the current controls into the datarow
                        If CopyControlsToEmployeeHoliday(dtblEmployeeHoliday(0), True) Then

                            'Save the current row to the db
                            If Not objEmployeeHoliday.SaveRow(dtblEmployeeHoliday(0), intPK, mlsBLLError) Then
                                UpdateEmployeeAbsence = False
                            End If
                        End If
                    End If

                Case GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.UnauthorisedHoliday, GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay, GalneRen.Payroll.Enums.AbsenceType.KITDays
                    'Retrieve the current absence record
                    If objEmployeeAbsence.GetEmployeeAbsenceRow(PKCurrentAbsence, dtblEmployeeAbsence) Then
                        'Copy the current controls into the datarow
                        If CopyControlsToEmployeeAbsence(dtblEmployeeAbsence(0), True) Then

                            'Save the current row to the db
                            If Not objEmployeeAbsence.SaveRow(dtblEmployeeAbsence(0), intPK, mlsBLLError) Then
                                UpdateEmployeeAbsence = False
                            End If
                        End If
                    End If

                Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay

                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                    'Retrieve the current absence record
                    If objEmployeePaternityPay.GetEmployeeSPPRow(PKCurrentAbsence, dtblEmployeeSPP) Then
                        'Copy the current controls into the datarow
                        If CopyControlsToEmployeePaternityPay(dtblEmployeeSPP(0), True) Then

                            'Save the current row to the db
                            If Not objEmployeePaternityPay.SaveRow(dtblEmployeeSPP(0), intPK, mlsBLLError) Then
                                UpdateEmployeeAbsence = False
                            End If
                        End If
                    End If

                Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay

                Case GalneRen.Payroll.Enums.AbsenceType.SickPay

                Case GalneRen.Payroll.Enums.AbsenceType.Charity
                    'Do nothing
            End Select

            If Not UpdateEmployeeAbsence Then
                mobjNotification.Show("Error saving absence", mlsBLLError)

            End If

            Exit Function

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Asks the calendar for the key of the current-type absence at the selection start and deletes
    ''' that row. Returns True when no key is found. A failed delete returns False, with
    ''' DeleteAbsence's message already added ahead of the one added here.
    ''' </summary>
    Private Function DeleteAbsenceByDate() As Boolean
        DeleteAbsenceByDate = True

        Dim objAbsence As New BRASAVEL.clsEmployeeAbsence
        Dim intPK As Integer
        Try

            If objCalendar.GetAbsencePKByDate(objCalendar.SelectionStart, objCalendar.enmAbsenceType, intPK) Then

                'Delete the absence
                If Not DeleteAbsence(objCalendar.enmAbsenceType, intPK) Then
                    'Add an error to the bll collection
                    mlsBLLError.Add(New BRASAVEL.clsBLLMessage("Error deleting absence.", BRASAVEL.clsEnum.enmMessageType.Error))
                    Return False
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills a holiday row. Dates come from the date boxes when updating and from the calendar
    ''' selection when inserting, followed by employee and type. Exactly one of the three amounts is
    ''' set from the panel and the others are zero. Credits are rounded through Format, so "3.456"
    ''' is stored as 3.46, and CDbl throws on an empty or non-numeric box, sending the exception up
    ''' to the save handler.
    ''' </summary>
    Private Function CopyControlsToEmployeeHoliday(ByRef rdrEmployeeHoliday As DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayRow, ByVal vblnUpdate As Boolean) As Boolean
        CopyControlsToEmployeeHoliday = True

        Try
            With rdrEmployeeHoliday
                If vblnUpdate Then
                    .dtmStartDate = mecStartDateHoliday.Text
                    .dtmEndDate = mecEndDateHoliday.Text
                Else
                    .dtmStartDate = objCalendar.SelectionRange.Start
                    .dtmEndDate = objCalendar.SelectionRange.End
                End If

                .lngFKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                .lngenmAbsenceType = objCalendar.enmAbsenceType



                Select Case objCalendar.enmAbsenceType
                    Case GalneRen.Payroll.Enums.AbsenceType.HolidayCredits
                        .dblHolidayPayCreditsTaken = Format(CDbl(txtHolidayValue.Text), "################0.00")
                        'Set the other value to zero
                        .dblHolidayTaken = CStr(Format(0, "################0.00"))
                        .dblHolidayHoursTaken = CStr(Format(0, "################0.00"))
                    Case GalneRen.Payroll.Enums.AbsenceType.HolidayDays
                        .dblHolidayPayCreditsTaken = CStr(Format(0, "################0.00"))
                        ' Inclusive day count from the dates already set in the row: start and end
                        ' four days apart give 5, and a single day gives 1. It depends on those
                        ' dates, so it must stay after the date assignments.
                        .dblHolidayTaken = DateDiff(DateInterval.DayOfYear, .dtmStartDate, .dtmEndDate) + 1
                        .dblHolidayHoursTaken = CStr(Format(0, "################0.00"))
                    Case GalneRen.Payroll.Enums.AbsenceType.HolidayHours
                        'Set the other values to zero
                        .dblHolidayPayCreditsTaken = CStr(Format(0, "################0.00"))
                        .dblHolidayTaken = CStr(Format(0, "################0.00"))
                        ' The hours text is converted implicitly when stored, using the current
                        ' culture.
                        .dblHolidayHoursTaken = txtHolidayValue.Text

                End Select

            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills an SPP row from the paternity panel and StatutoryAdvanced. Start and end are only
    ''' copied when the boxes hold valid dates, so the empty mask leaves the row's values in place.
    ''' The actual date comes from StatutoryAdvanced when later than the default value, otherwise
    ''' from the expected date. The LEL is refreshed from the expected date's qualifying week only
    ''' when both lookups succeed.
    ''' </summary>
    Private Function CopyControlsToEmployeePaternityPay(ByRef rdrEmployeeSPP As DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow, ByVal vblnUpdate As Boolean) As Boolean
        CopyControlsToEmployeePaternityPay = True

        Dim dblLEL As Double
        Dim dtmQualifyingWeek As Date
        Dim objPaternity As New BRASAVEL.clsEmployeeSPP
        Try
            With rdrEmployeeSPP

                'Need to set the SPP stop date here
                If Not vblnUpdate Then
                    ' Only a new row gets the default stop date; an update keeps the stored one.
                    .dtmSPPStop = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                End If

                If IsDate(mecStatutoryStartDate.Text) Then
                    .dtmNotifiedLeaveStart = mecStatutoryStartDate.Text
                End If
                If IsDate(mecStatutoryEndDate.Text) Then
                    .dtmNotifiedLeaveEnd = mecStatutoryEndDate.Text
                End If

                .lngFKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

                If radNoAdjustment.Checked Then
                    .lngBasicAdjustment = 2
                ElseIf radReduceBasicPay.Checked Then
                    .lngBasicAdjustment = 0
                ElseIf radZeroiseBasicPay.Checked Then
                    .lngBasicAdjustment = 1
                End If

                ' The picker text is converted implicitly to a date. The actual date fallback and
                ' the qualifying week lookup below both use this value, so it must be set first.
                .dtmExpectedDate = dtpExpectedDate.Text

                ' StatutoryAdvanced must not be Nothing here; the paternity populate, clear and
                ' insert-fill paths each create it.
                .blnStillBirth = StatutoryAdvanced.blnStillBorn
                If IsDate(StatutoryAdvanced.dtmActualDate) And StatutoryAdvanced.dtmActualDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    .dtmActualDate = StatutoryAdvanced.dtmActualDate
                Else
                    .dtmActualDate = .dtmExpectedDate
                End If

                'Update the expected make up properties if required ,ie if the expected date has changed
                If objPaternity.ReturnQualifyingWeek(.dtmExpectedDate, dtmQualifyingWeek) Then
                    If objPaternity.ReturnLELFromQualifyingWeek(dtmQualifyingWeek, dblLEL) Then

                        .dblLEL = dblLEL

                    End If
                End If

            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills a general absence row: dates from the date boxes when updating and from the calendar
    ''' selection when inserting, then employee, type and description. The day and hour counts are
    ''' always stored as zero.
    ''' </summary>
    Private Function CopyControlsToEmployeeAbsence(ByRef rdrEmployeeAbsence As DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceRow, ByVal vblnUpdate As Boolean) As Boolean
        CopyControlsToEmployeeAbsence = True

        Try
            With rdrEmployeeAbsence

                If vblnUpdate Then
                    .dtmAbsenceStartDate = mecStartDate.Text
                    .dtmAbsenceEndDate = mecEndDate.Text
                Else
                    .dtmAbsenceStartDate = objCalendar.SelectionRange.Start
                    .dtmAbsenceEndDate = objCalendar.SelectionRange.End
                End If

                .lngFKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                .lngenmAbsenceType = objCalendar.enmAbsenceType

                .lngAbsenceDaysTaken = 0
                .lngAbsenceHoursTaken = 0


                .strAbsenceDescription = txtAbsenceDescription.Text

            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click

        ' Errors from any step of the delete path are shown here.
        Try
            'Delete the absence
            DeleteEmployeAbsence()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
#End Region

#Region "Controls Changed"
    ''' <summary>
    ''' Only user edits made after population mark the form dirty, because Populated is False while
    ''' the form writes the description itself.
    ''' </summary>
    Private Sub txtAbsenceDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAbsenceDescription.TextChanged
        If Populated Then Dirty = True
    End Sub

    ''' <summary>
    ''' The start and end date boxes mark the form dirty from MaskInputRejected, which the masked
    ''' text box raises for input its mask refuses.
    ''' </summary>
    Private Sub mecStartDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecStartDate.MaskInputRejected
        If Populated Then Dirty = True
    End Sub

    Private Sub mecEndDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecEndDate.MaskInputRejected
        If Populated Then Dirty = True
    End Sub

#End Region

#Region "Resize"
    ''' <summary>
    ''' Lays out the form by width. Under 1400 pixels the controls panel sits under the absence type
    ''' panel and Delete, Save and Close sit at X 680, 844 and 1008. From 1400 up the panel moves to
    ''' (1181, 118) and the buttons to 896, 1060 and 1224. Both layouts space the buttons 164 pixels
    ''' apart and keep each button's Y.
    ''' </summary>
    Private Function ResizeForm() As Boolean
        ResizeForm = True
        Dim myPoint As Point

        Try

            If Me.Width < 1400 Then
                pnlAbsenceControls.Top = pnlAbsenceType.Location.Y + pnlAbsenceType.Height
                pnlAbsenceControls.Left = pnlAbsenceType.Location.X
                myPoint.X = 680
                myPoint.Y = btnDelete.Location.Y
                btnDelete.Location = myPoint
                myPoint.X = 844
                myPoint.Y = btnSave.Location.Y
                btnSave.Location = myPoint
                myPoint.X = 1008
                myPoint.Y = btnClose.Location.Y
                btnClose.Location = myPoint

            Else

                pnlAbsenceControls.Top = 118
                pnlAbsenceControls.Left = 1181
                myPoint.X = 896
                myPoint.Y = btnDelete.Location.Y
                btnDelete.Location = myPoint
                myPoint.X = 1060
                myPoint.Y = btnSave.Location.Y
                btnSave.Location = myPoint
                myPoint.X = 1224
                myPoint.Y = btnClose.Location.Y
                btnClose.Location = myPoint

            End If
        Catch ex As Exception
            Throw ex
        End Try


    End Function
#End Region

    Private Sub frmEmployeeAbsence_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Try

            ' Re-runs the width check on every resize, so the layout switches when the form
            ' crosses 1400 pixels.
            ResizeForm()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub txtHolidayValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHolidayValue.KeyPress
        Dim objstring As New GalneRen.Generic.clsString

        Try
            ' Characters that clsString.IsNumeric rejects are replaced with Chr(0) before the box
            ' handles the key.
            If Not objstring.IsNumeric(e.KeyChar) Then e.KeyChar = Chr(0)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnShPPPartner_Click(sender As Object, e As EventArgs) Handles btnShPPPartner.Click
        Try
            SetAbsenceMode(AbsenceType.PartnerSharedParentalPay)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmStatutoryAdvanced modally with the current StatutoryAdvanced and takes back the
    ''' object the dialog holds when it closes. For PaternityPay, before opening, an unset actual
    ''' date defaults to the expected date, and the statutory start is always taken from the start
    ''' date box. The qualifying week is worked out from the expected date when that lookup
    ''' succeeds. The dialog is disposed only after its StatutoryAdvanced has been read back.
    ''' </summary>
    Private Sub btnAdvanced_Click(sender As Object, e As EventArgs) Handles btnAdvanced.Click
        Try
            'This form will take in the expected date from the date time picker on thus form
            Dim objStatutoryAdvanced As New frmStatutoryAdvanced
            Dim strTitle As String = ""
            Dim objReturn As New GalneRen.Payroll.EnumConversion.clsEnumConversion
            Dim objSPP As BRASAVEL.clsEmployeeSPP
            Dim dtmQualifyingWeekDate As Date = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE

            Try

                ' The dialog title is derived from the current absence type.
                objReturn.GetFormTitleFromEnum(objCalendar.enmAbsenceType, strTitle)

                With objStatutoryAdvanced
                    .Title = strTitle

                    Select Case objCalendar.enmAbsenceType
                        Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                            'If the actual date of birth is blank then set it to the expected date of birth
                            If Not IsDate(StatutoryAdvanced.dtmActualDate) Or StatutoryAdvanced.dtmActualDate <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                StatutoryAdvanced.dtmActualDate = dtpExpectedDate.Text
                            End If

                            'The statutory start date  - ie the date the form is returned is the literal start date of SPP - normally actual dob + 2, however the default field is expected dob + 2 - always. Therefore take whats on the screeen regardless.
                            StatutoryAdvanced.dtmStatutoryStartDate = mecStatutoryStartDate.Text


                            'Update the earliest possible begin date of the textbox to the qualifying date
                            objSPP = New BRASAVEL.clsEmployeeSPP
                            If objSPP.ReturnQualifyingWeek(dtpExpectedDate.Text, dtmQualifyingWeekDate) Then
                                StatutoryAdvanced.dtmQualifyingWeekDate = dtmQualifyingWeekDate
                            End If

                    End Select

                    .StatutoryAdvanced = StatutoryAdvanced

                    .ShowDialog()

                    ' A form shown with ShowDialog is not disposed when it closes, so its property
                    ' can still be read here.
                    StatutoryAdvanced = .StatutoryAdvanced

                    .Dispose()
                End With


            Catch ex As Exception
                gobjMessage.DisplayExceptionError(ex)
            End Try


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub


    Private Sub btnKITDays_Click(sender As Object, e As EventArgs) Handles btnKITDays.Click

        Try
            ' KIT days share the general absence panel, with the description shown.
            SetAbsenceMode(AbsenceType.KITDays)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub lnkNotificationClose_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNotificationClose.LinkClicked
        ' Hides the notification panel until the next notification is shown; EnableControls also
        ' hides it each time it runs.
        pnlNotification.Hide()
        pnlNotification.Visible = False
    End Sub
#End Region
End Class
