Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports GalneRen
Imports BRASAVEL
Imports DORVAVO
Imports NORMEVEX


Friend Class frmAEReEnrolment

#Region " Constants "

    'JIRA PEN-149
    Private Const mstr_MODULE_NAME As String = "frmAEReEnrolment"

#End Region

#Region " Declarations "

    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean
    Private mobjCalendar As clsCalendar
    Private mblnEmployeeReenrolled As Boolean = False
    Private mdtmThreeYearAnniversary As Date = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
    Private mlngPKCompany As Long

    Private mdrCompany As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow
    Private mlngenmReenrolmentDateStatus As Payroll.Calendar.Enums.ReenrolmentDateStatus = Payroll.Calendar.Enums.ReenrolmentDateStatus.None

#End Region

#Region " Properties "

    Public Property PKCompany() As Long
        Get
            Return mlngPKCompany
        End Get
        Set(ByVal value As Long)
            mlngPKCompany = value
        End Set
    End Property


#End Region

#Region " Constructors "

    Public Sub New(ByVal vlngPKCompany As Long)

        PKCompany = vlngPKCompany

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Form Event Procedures "

    Private Sub frmAEReEnrolment_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Purpose : Asks the user to confirm losing unsaved changes on form exit.

        On Error GoTo Form_Unload_Error

        Dim lngReturn As Integer
        Dim strMsg As String

        ' This prompt appears only while Dirty is set. Answering No cancels the close.
        If Me.Dirty = True Then
            strMsg = "Are you sure you want to lose the changes you have made to this employee?"
            lngReturn = CInt(MsgBox(strMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle))

            If lngReturn = vbYes Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        End If

        Exit Sub

Form_Unload_Error:

        ' Errors raised in this project are relabelled with this handler's name before display.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmAEReEnrolment.Form_Unload"
        End If
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub frmAEReEnrolment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Purpose : Sets the screen defaults.

        Dim objDesign As New Design.clsDesign
        Dim objDirty As New clsDirtyHandler(pnlFooter)
        Dim dtbCompany As Datasets.Standard.dstCompany.tblCompanyDataTable
        Dim objCompany As clsCompany

        objCompany = New clsCompany
        dtbCompany = New Datasets.Standard.dstCompany.tblCompanyDataTable

        Try

            ' PKCompany must fit in an Integer, otherwise CInt throws OverflowException, which is
            ' caught below.
            If objCompany.GetCompanyRow(CInt(PKCompany), dtbCompany) = True Then
                mdrCompany = dtbCompany(0)
            End If

            ' Populated stays False during setup so the calendar handlers do not mark the form
            ' dirty.
            Me.Populated = False

            Call Initialise()

            objDesign.SetFormDesign(Me)

            Me.Populated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

#End Region

#Region " Properties "

    Public Property Populated() As Boolean
        Get
            'PURPOSE : Defines whether the properties have been populated yet.
            Return mblnPopulated
        End Get
        Set(ByVal blnValue As Boolean)
            mblnPopulated = blnValue
        End Set
    End Property

    Public Property Dirty() As Boolean
        Get
            'PURPOSE : Defines whether the current record has been amended since last save.
            Return mblnDirty
        End Get
        Set(ByVal blnValue As Boolean)
            Try
                mblnDirty = blnValue

                ' Every change to Dirty re-evaluates the Save button.
                Call EnableControls()

            Catch ex As Exception
                gobjMessage.DisplayExceptionError(ex)

            End Try
        End Set
    End Property

#End Region

#Region " Form Load "

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Function Initialise() As Boolean
        'Purpose : Initialises the form.

        Try
            lblInfo.Text = ""
            lblMessage1.Text = ""
            lblMessage2.Text = ""
            lblMessage3.Text = ""

            ' EnableControls and SetLabels both read mblnEmployeeReenrolled, so it is set first.
            Call SetEmployeeReenrolled()
            Call EnableControls()
            Call PopulateCalendar(mdrCompany.dtmThreeYearAnniversary)

            ' A stored re-enrolment date overrides the date SetLabels proposes. The default column
            ' value means no date is stored.
            If mdrCompany.dtmReEnrolmentDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                mdtmThreeYearAnniversary = mdrCompany.dtmReEnrolmentDate

                'Purpose : Sets the Screen label.
                lblSelectedDate.Text = "Selected Date is " & Format(mdtmThreeYearAnniversary.Day(), "00") & "/" & Format(mdtmThreeYearAnniversary.Month(), "00") & "/" & mdtmThreeYearAnniversary.Year()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function

#End Region

#Region " Calendar "

    Private Function PopulateCalendar(ByVal vdtmThreeYearAnniversary As Object) As Boolean

        'Purpose : To display 6 months worth of dates to allow the user select a re-enrolment date.
        Dim dtmFirstDate As Date
        Dim dtmSelectedDate As Date
        Dim dtmEndDate As Date
        Dim dtmLatestPayPeriodEndDate As Date
        Dim objPay As New clsPay
        Dim lstMessages As New List(Of clsBLLMessage)
        Dim frmDisplayErrors As NORMEVEX.frmDisplayErrors

        Try
            ' The window opens two months before the anniversary, less one day, so the latest pay
            ' period end can fall on or before the first offered date. For an anniversary of 15/06
            ' this gives 14/04, and the calendar shows from 01/04.
            dtmSelectedDate = DateAdd(DateInterval.Month, -2, CDate(vdtmThreeYearAnniversary))

            'JIRA PEN-196 take 1 day off the first date so the Pay Period End date <= selected date.
            dtmSelectedDate = DateAdd(DateInterval.Day, -1, dtmSelectedDate)

            'start date to display in the calendar.
            dtmFirstDate = New Date(dtmSelectedDate.Year, dtmSelectedDate.Month, 1)

            'calculating date +3months thats to be selected in the calendar.
            dtmEndDate = DateAdd(DateInterval.Month, 3, CDate(vdtmThreeYearAnniversary))

            'JIRA PEN-196 make sure date is 1 before the last day.
            dtmEndDate = DateAdd(DateInterval.Day, -1, dtmEndDate)

            'intialise a calendar
            mobjCalendar = New clsCalendar(11, Payroll.Calendar.Enums.CalendarType.ThreeYearReenrolment)

            'this date is checked against the selected date, checking that selected date is after last employee pay date.
            objPay.GetLatestPayPeriodEndDateByFKCompany(CInt(PKCompany), dtmLatestPayPeriodEndDate)

            'set the start and end dates.
            mobjCalendar.SelectionRange = New SelectionRange(dtmFirstDate, dtmEndDate)

            'additional code needed to fix bug of the calendar not refreshing correctly.
            mobjCalendar.SelectionRange = New SelectionRange(dtmFirstDate, dtmEndDate)

            'the starting point of the calendar.
            mobjCalendar.Location = New Point(30, 220)

            'increasing the font size.
            mobjCalendar.Font = New Font(mobjCalendar.Font.Name, 11)

            'set start and end dates across to the calendar object.
            'these dates used to display and limit the range of dates available in the calendar.
            mobjCalendar.dtmStartDate = dtmSelectedDate
            mobjCalendar.dtmEndDate = dtmEndDate

            'setting the start and end dates of the calendar.
            mobjCalendar.SelectionStart = dtmFirstDate
            mobjCalendar.SelectionEnd = dtmFirstDate

            'need this to check selected dates and populate 
            'the calendar in the same method.
            mobjCalendar.intStartMonth = dtmFirstDate.Month()
            mobjCalendar.intStartMonthAdjustment = 1

            'JIRA PEN-149 get Pay Periods and Hours worked/paid.
            mobjCalendar.PopulateListWithPRPDates(CInt(PKCompany),
                                                  mdrCompany.blnPRPalignedToTaxperiod,
                                                  CType(mdrCompany.lngenmPayPeriodPRPType, AutoEnrolment.Enums.PayPeriodPRPType),
                                                  mlngenmReenrolmentDateStatus,
                                                  mdrCompany.dtmReEnrolmentDate,
                                                  lstMessages)

            ' SetLabels reads the calendar's date lists and mlngenmReenrolmentDateStatus, so it is
            ' called after PopulateListWithPRPDates.
            SetLabels(mdrCompany.dtmReEnrolmentDate)

            ' Add the Calendar to the form.
            Me.Controls.Add(mobjCalendar)

            If lstMessages.Count > 0 Then
                frmDisplayErrors = New NORMEVEX.frmDisplayErrors("Error populating calendar.", True, True, 0, lstMessages)
                frmDisplayErrors.Show()
            End If

            ' Handlers are attached only after setup, so the SelectionRange and SelectionStart
            ' assignments above never reach them. An exception before this point leaves the
            ' calendar unadded and without handlers.
            AddHandler mobjCalendar.Click, AddressOf Calendar_Click
            AddHandler mobjCalendar.DateChanged, AddressOf Calendar_DateChanged
            AddHandler mobjCalendar.DateSelected, AddressOf Calendar_DateSelected

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function

    Private Sub Calendar_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me.Populated Then
            Me.Dirty = True
        End If

    End Sub

    Private Sub Calendar_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)
        'Used here which is fired when date is selected (multiple or one date).
        'Purpose : Set the background color and provide visual confirmation of select date(s).

        Dim blnBeforeLatestPayPeriodEnd As Boolean
        Dim dtmLatestPayPeriodEnd As Date
        Dim objPay As New clsPay

        Try

            If Me.Populated Then

                If objPay.GetLatestPayPeriodEndDateByFKCompany(CInt(PKCompany), dtmLatestPayPeriodEnd) Then
                    'is the selected date <= the last pay detail Pay Period End date?
                    If e.Start <= dtmLatestPayPeriodEnd Then blnBeforeLatestPayPeriodEnd = True
                End If

                If blnBeforeLatestPayPeriodEnd Then

                    'made a seperate method out of this due to duplication.
                    DisplayValidationMessage("Selected date must be after latest employee pay date.")
                    SetDefaultDate()

                    'JIRA PEN-196 need to reset the selected dates appropriatley. 
                    mobjCalendar.ClearAllSelected()
                    'retain the selected dates.
                    mobjCalendar.Refresh()

                ElseIf mobjCalendar.SelectionStart < mobjCalendar.dtmStartDate _
                Or mobjCalendar.SelectionStart > mobjCalendar.dtmEndDate Then

                    'the calendar start and end date is already configured when the calendar is intialised and populated.
                    'so dont worry calling out to the method below.

                    ' Selected date must be first day of current month.
                    ' If not currently displaying first of the month, then move the Calendar to display it.

                    Call SetDefaultDate()

                End If

                ' This is set even when the date was rejected above.
                Me.Dirty = True

            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub SetDefaultDate()

        'made a separate method out of this as it seems to be duplicated.

        Try
            'JIRA PEN-196 set Populated false so no dirty handler code.
            Me.Populated = False

            'set the SelectedDate to be the first Selected Date if date available in SelectedDates list otherwise StartDate.
            If mobjCalendar.SelectedDates.Count > 0 Then
                ' The first entry of SelectedDates is preferred. Otherwise the selection falls
                ' back to dtmStartDate, the day before the window's first pay-aligned date.
                mobjCalendar.SelectionStart = CDate(mobjCalendar.SelectedDates(0).dtmDate)
            Else
                mobjCalendar.SelectionStart = mobjCalendar.dtmStartDate
            End If

            Me.Populated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub Calendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)

        Dim dtmLatestPayPeriodEndDate As Date
        Dim objPay As New clsPay

        Try

            If Me.Populated Then

                ' This is set before validation, so Save is enabled even when the picked date is
                ' not kept.
                Me.Dirty = True

                If objPay.GetLatestPayPeriodEndDateByFKCompany(CInt(PKCompany), dtmLatestPayPeriodEndDate) Then

                    ' Only a date strictly after the latest pay period end is kept. Otherwise, or
                    ' if no latest date is found, mdtmThreeYearAnniversary keeps its previous
                    ' value and Save writes that.
                    If mobjCalendar.SelectionRange.Start > dtmLatestPayPeriodEndDate Then

                        mdtmThreeYearAnniversary = mobjCalendar.SelectionRange.Start
                        lblSelectedDate.Text = "Selected Date is " & Format(mdtmThreeYearAnniversary.Day(), "00") & "/" & Format(mdtmThreeYearAnniversary.Month(), "00") & "/" & mdtmThreeYearAnniversary.Year()

                        SetLabels(mdtmThreeYearAnniversary)

                    End If

                End If

            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

#End Region

#Region " Form Load "

    Private Sub EnableControls()
        'Purpose : Disables the save button if there is no change to the value of anything on the screen.

        Try

            ' Save is enabled only while there are unsaved changes and no employee has been
            ' re-enrolled.
            If Me.Dirty And Not mblnEmployeeReenrolled Then
                btnSave.Enabled = True
            Else
                btnSave.Enabled = False
            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub SetEmployeeReenrolled()

        Dim objAutoEnrolHistory As clsAutoEnrolHistory
        Dim dtbAutoEnrolHistory As Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable

        objAutoEnrolHistory = New clsAutoEnrolHistory

        dtbAutoEnrolHistory = New Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable

        Try

            If objAutoEnrolHistory.GetAutoEnrolHistoryByFKCompanyAndType(CInt(PKCompany), AutoEnrolment.Enums.Activities.EmployeeReenrolled, dtbAutoEnrolHistory) Then
                ' Any history row of type EmployeeReenrolled locks the date. If the lookup fails,
                ' the flag stays False.
                If dtbAutoEnrolHistory.Count > 0 Then
                    mblnEmployeeReenrolled = True
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try
            'call, so user can save the reenrolment date.
            Call Save()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub SetLabels(ByVal vdtmReEnrolmentDate As Date)

        Dim blnSelectedDateIsAlreadyInTheList As Boolean
        Dim blnIsMatching As Boolean

        Try

            ' lblInfo is always refreshed from the current status, including when the date is
            ' locked.
            lblInfo.Text = GalneRen.Payroll.Calendar.EnumConversion.clsEnumConversion.GetReenrolmentDateStatusStringFromEnum(mlngenmReenrolmentDateStatus)
            lblMessage1.ForeColor = Color.Black

            'JIRA PEN-217 - don't allow Enrolment date to be changed if Employee already enrolled.
            If mblnEmployeeReenrolled = False Then

                ' A value at or below the default column value counts as no date stored.
                If vdtmReEnrolmentDate <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then

                    'JIRA PEN-149
                    'No employee re-enrolment happened.
                    lblMessage1.Text = "This date has been selected as it falls in line with your current Pay Reference Period (PRP) configuration. "
                    lblMessage2.Text = "This can be useful if your selected pension provider requires pro-rated pension contributions if a part PRP is submitted."
                    lblMessage3.Text = "If you are not happy with this date then you can select any date within the 6 month period displayed below."

                    ' A matching date is preferred over the first selected date. If both lists are
                    ' empty, mdtmThreeYearAnniversary and lblSelectedDate keep their earlier
                    ' values.
                    If mobjCalendar.lstMatchingDates.Count > 0 Then

                        'JIRA PEN-149
                        mdtmThreeYearAnniversary = mobjCalendar.lstMatchingDates(0).Date

                        lblSelectedDate.Text = "Selected re-enrolment date: " & Format(mdtmThreeYearAnniversary.Day(), "00") & "/" & Format(mdtmThreeYearAnniversary.Month(), "00") & "/" & mdtmThreeYearAnniversary.Year()

                    ElseIf mobjCalendar.lstSelectedDates.Count > 0 Then
                        mdtmThreeYearAnniversary = mobjCalendar.lstSelectedDates(0).dtmDate

                        lblSelectedDate.Text = "Selected re-enrolment date: " & Format(mdtmThreeYearAnniversary.Day(), "00") & "/" & Format(mdtmThreeYearAnniversary.Month(), "00") & "/" & mdtmThreeYearAnniversary.Year()
                    End If

                    ' This sets Dirty even during load, so a company with no stored date opens
                    ' with Save enabled, and closing prompts unless it is saved.
                    Me.Dirty = True

                Else
                    'JIRA PEN-149
                    'Selected date passed in - an employee re-enrolment date has been selected.
                    blnSelectedDateIsAlreadyInTheList = mobjCalendar.IsDateInSelectedList(vdtmReEnrolmentDate)
                    blnIsMatching = mobjCalendar.IsDateInMatchingList(vdtmReEnrolmentDate)

                    ' A date outside the selected list is flagged in red, whatever the status.
                    If blnSelectedDateIsAlreadyInTheList = False Then
                        lblMessage1.Text = "The date selected does not fall in line with your current Pay Reference Period (PRP) configuration. "
                        lblMessage1.ForeColor = Color.Red
                        lblMessage2.Text = "Alignment can be useful if your selected pension provider requires pro-rated pension contributions if a part PRP is submitted."

                    Else

                        ' With a single pay frequency, membership of the selected list is enough.
                        ' With multiple frequencies, the date must also be in the matching list.
                        If mlngenmReenrolmentDateStatus = Payroll.Calendar.Enums.ReenrolmentDateStatus.AlignmentForSinglePayFrequency And blnSelectedDateIsAlreadyInTheList = True Then

                            lblMessage1.Text = "The date selected falls in line with your current Pay Reference Period (PRP) configuration."

                        ElseIf mlngenmReenrolmentDateStatus = Payroll.Calendar.Enums.ReenrolmentDateStatus.AlignmentForMultiplePayFrequencies And blnIsMatching = True Then

                            lblMessage1.Text = "The date selected falls in line with your current Pay Reference Period (PRP) configuration for multiple pay frequencies."

                        ElseIf mlngenmReenrolmentDateStatus = Payroll.Calendar.Enums.ReenrolmentDateStatus.AlignmentForMultiplePayFrequencies And blnIsMatching = False Then
                            lblMessage1.Text = "The date selected does not fall in line with your current Pay Reference Period (PRP) configuration for all pay frequencies. "
                            lblMessage1.ForeColor = Color.Red
                        End If

                        lblMessage2.Text = "This can be useful if your selected pension provider requires pro-rated pension contributions if a part PRP is submitted."

                    End If

                    lblMessage3.Text = "If you are not happy with this date then you can select any date within the 6 month period displayed below."

                End If

            Else
                'JIRA PEN-217 - don't allow Enrolment date to be changed if Employee already enrolled.
                lblMessage1.Text = ("An employee has been re-enrolled. Re-enrolment date can not be changed.")

            End If


        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub
    Private Sub Save()
        'Purpose : If validation successful saves the record.

        Dim objCompany As New clsCompany
        Dim frmDisplayErrors As NORMEVEX.frmDisplayErrors
        Dim lngFKSuccessorPRI As Integer
        Dim lstMessages As New List(Of clsBLLMessage)

        Try

            mdrCompany.dtmReEnrolmentDate = mdtmThreeYearAnniversary
            ' DateAdd clamps to the end of the month. For example, 29/02/2024 gives 28/02/2027.
            mdrCompany.dtmNextThreeYearAnniversary = DateAdd(DateInterval.Year, 3, mdtmThreeYearAnniversary)

            ' A row marked as sent to the portal is marked SendAndUpdate when this screen
            ' changes it. Other statuses are left as they are.
            If mdrCompany.lngenmPortalRowStatus = Portal.Enums.PortalRowStatus.Sent Then
                mdrCompany.lngenmPortalRowStatus = Portal.Enums.PortalRowStatus.SendAndUpdate
            End If

            'JIRA PEN-217
            If objCompany.SaveRow(mdrCompany, lngFKSuccessorPRI, lstMessages) = False Then
                ' Errors are shown only when SaveRow returns messages. A failed save leaves Dirty
                ' set, so Save stays enabled.
                If lstMessages.Count > 0 Then
                    frmDisplayErrors = New NORMEVEX.frmDisplayErrors("Company failed to save.", True, True, 0, lstMessages)
                    frmDisplayErrors.Show()
                End If
            Else
                ' Clearing Dirty disables Save through EnableControls and stops the closing
                ' prompt.
                Me.Dirty = False
            End If


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

#End Region

End Class
