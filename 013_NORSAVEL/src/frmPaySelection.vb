''' <summary>
''' Lets the user pay or close a pay period, either for the current company or, when the shared
''' pay-all-companies flag is set, for each company picked in a multi-select list. Initialise lays
''' out the form for the chosen mode and, through PopulateForm, fills the section combo and calls
''' SetPayPeriodandFrequency, which checks a frequency option, works out the period or payslip date
''' range and refreshes the company count. The frequency option and section handlers repeat that
''' work, but only once the Populated flag is True, so setup code can check options without setting
''' off database calls. Continue copies the chosen period and worker type into the shared
''' gobjGlobalData object and calls PayCompany for each company; PayCompany hands off to
''' ProcessCompany and writes an audit record.
''' </summary>
Friend Class frmPaySelection
    Inherits System.Windows.Forms.Form
#Region "Member Variables"

    Const mstr_MODULE_NAME As String = "frmPaySelection"
    Const mbln_DEBUG_MODE As Boolean = False

    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

    Private Enum qgImagePayStatus
        qgPayImageStatusUnprocessed = 1
        qgPayImageStatusOpenandNotPaid = 2
        qgPayImageStatusOpenandPaid = 3
        qgPayImageStatusClosed = 4
    End Enum

    ''' <summary>
    ''' Backs the Populated property. Initialise sets it False before the controls are filled and
    ''' True at the end, and the frequency and section handlers skip their reload and count work
    ''' while it is False.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    Private mlngPayFrequency As modEnums.qgPayFrequencyEnum
    ''' <summary>
    ''' Set by the caller and copied into the window title by Initialise, so it must hold its value
    ''' before the form loads.
    ''' </summary>
    Private mstrFormCaption As String
    Private mblnDirtyCompanies As Boolean

    ''' <summary>
    ''' Written by PopulatePayPeriodCombo and read by the Close All and Pay All option handlers,
    ''' which enable or disable Continue only when this is True.
    ''' </summary>
    Private blnLastPayPeriod As Boolean

    ''' <summary>
    ''' Loaded by PopulateCompanyListFaster, using the company key taken from the first recordset
    ''' row.
    ''' </summary>
    Private mobjCompany As VELRERIX.clsCompany
    ''' <summary>
    ''' Holds the companies the user can view, as returned to PopulateCompanyListFaster; it stays on
    ''' the form after the list is built.
    ''' </summary>
    Private mrstCompanys As ADODB.Recordset

#End Region

    Public Property DirtyCompanies() As Boolean
        Get
            DirtyCompanies = mblnDirtyCompanies
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyCompanies = Value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Public Property FormCaption() As String
        Get
            FormCaption = mstrFormCaption
        End Get
        Set(ByVal Value As String)
            mstrFormCaption = Value
        End Set
    End Property

    ''' <summary>
    ''' Called from the Load handler. Any error is raised on to that handler, which shows it. The
    ''' wait cursor is put back only on the normal path, because the error path re-raises at once.
    ''' </summary>
    Public Function Initialise() As Boolean

        ' The employee query below fills this, and only its Count is read.
        Dim objEmployeesForCompany As New VELRERIX.clsEmployeesForCompanys
        Dim objTempBatchInputs As VELRERIX.clsTempBatchInputs
        Dim objTempBatchInput As VELRERIX.clsTempBatchInput

        On Error GoTo Initialise_err

        Dim Cursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Seeds the shared exclude-on-hold flag from the current company. PopulateForm later
        ' copies the flag into the check box, and the check box handler writes it back.
        gobjGlobalData.ExcludeOnHold = gobjGlobalData.CurrentCompany.ExcludeOnHold

        DisplayFormIcon(Me)

        ' In pay-all mode the company list, the count box and the To period combo are shown, and
        ' the period label becomes a start label. Otherwise the section controls and the list are
        ' hidden, and the form is shrunk around the pay selection frame.
        If gobjGlobalData.PayAllCompanies Then
            PopulateCompanyListFaster()
            Me.lstCompany.Visible = True
            ShowControlColourTextBox(Me.txtCompaniesCount, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            Me.lblTaxPeriodEnd.Visible = True
            Me.cboToPayPeriod.Visible = True
            Me.lblPayPeriod.Text = "Start"
        Else
            Me.lblSection.Visible = False
            Me.lblDesc.Visible = False
            Me.cboSection.Visible = False
            Me.txtDescription.Visible = False
            Me.lstCompany.Visible = False
            ' These fixed pixel positions for single-company mode only move controls; they have no
            ' effect on data.
            Me.fraPaySelection.Left = 50
            Me.fraProcess.Left = Me.fraPaySelection.Left
            Me.fraProcess.Width = Me.fraPaySelection.Width
            Me.fraPaySelection.Height = 400

            Me.cmdContinue.Height = 40
            Me.cmdContinue.Left = 80
            Me.cmdContinue.Top = 325
            Me.cmdCancel.Height = 40
            Me.cmdCancel.Left = 180
            Me.cmdCancel.Top = 325

            Me.prgEmployeesProcessed.Left = 12
            Me.prgEmployeesProcessed.Top = 360
            Me.lblCompanyCount.Top = 500
            Me.txtCompaniesCount.Top = 500
            Me.lblInfo.Top = 500
            Me.lblInfo.Left = Me.lblCompanyCount.Left
            Me.Width = 425
            Me.Height = 520
            Me.lblTaxPeriodEnd.Visible = False
            Me.cboToPayPeriod.Visible = False

            Me.lblPayPeriod.Text = "Pay Period"
        End If

        Me.Text = Me.FormCaption

        ' Converts the first title's height to twips, adds 100 twips and converts back, which
        ' places the second title a fixed gap below the first.
        Me.lblTitle2.Top = TwipsToPixelsYNET(PixelsToTwipsYNET(Me.lblTitle.Height) + 100)
        Me.lblTitle2.Text = "Select the action to be performed on all employees that can be processed for the required pay period."

        ' Must be False before PopulateForm runs. Filling the section combo and checking a
        ' frequency option both fire handlers that would otherwise reload the company list and the
        ' counts part-way through setup.
        Me.Populated = False
        DisplayFormIcon(Me)

        ' Fetches the current company's employees for the user's mode. Only the count of the
        ' result decides whether the form is populated.
        If gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompany, gobjGlobalData.CurrentUser.PKUser, VELRERIX.clsQTACBL.TorteTecSortEmployeeField.TorteTecSortEmployeeClientRefAsCCY, True, -1, -1, "", 0, -1, 0, -1, 0, -1, 0, 0, VELRERIX.clsQTACBL.enmEmployeeTypeSelection.enmPayeeAndCIS) Then

            ' With no employees the form is not populated, so the sections, frequency options and
            ' period combos keep their designer state. Populated is still set True further down.
            If objEmployeesForCompany.Count > 0 Then
                PopulateForm()
            Else
                DisplayWarningMessage("There are no employees to process")
            End If

        End If
        ' Check if there exists a temp batch for this company which is not processed.
        ' (Condition may exist when there is a power failure or when paye module is used.)
        objTempBatchInputs = New VELRERIX.clsTempBatchInputs()
        ' Warns once, at the first unprocessed temp batch found for the company. This check runs
        ' whether or not any employees were found.
        If gobjVELRERIX.TorteTecSelectTempBatchInputByCompany(gobjGlobalData.CurrentCompany.PKCompany, objTempBatchInputs) Then
            For Each objTempBatchInput In objTempBatchInputs.CollectionObj
                If (Not objTempBatchInput.Processed) Then
                    DisplayWarningMessage("There is an unprocessed batch for this company.")
                    Exit For
                End If
            Next
        End If

        ' The progress bar is docked and hidden here; Continue makes it visible only in pay-all
        ' mode.
        With prgEmployeesProcessed
            .Dock = DockStyle.Bottom
            .Visible = False
        End With

        ' Restores the worker-type option from the shared value that Continue stores. Any other
        ' value leaves the options as designed.
        Select Case gobjGlobalData.EmployeeSelectionType
            Case VELRERIX.clsQTACBL.enmEmployeeTypeSelection.enmPayeeOnly
                optProcessPAYEOnly.Checked = True
            Case VELRERIX.clsQTACBL.enmEmployeeTypeSelection.enmCISOnly
                optProcessCISOnly.Checked = True
            Case VELRERIX.clsQTACBL.enmEmployeeTypeSelection.enmPayeeAndCIS
                optProcessAllWorkers.Checked = True
        End Select

        ' From here on, the option and section handlers do their full reload and count work.
        Me.Populated = True

        System.Windows.Forms.Cursor.Current = Cursor

        Exit Function

' Errors whose source is still the project name are relabelled with this method's name and raised
' again to the caller. Most methods here share this pattern, while top-level event handlers such
' as Load, Continue and the To combo show the error instead.
Initialise_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.Initialise"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Fills the section combo with the user's current section selected. SetPayPeriodandFrequency
    ''' then picks the frequency and period, and the shared exclude-on-hold flag is mirrored into
    ''' its check box.
    ''' </summary>
    Private Sub PopulateForm()

        Dim lngCurrentSection As Integer
        Dim objUser As VELRERIX.clsUser

        On Error GoTo PopulateForm_err

        objUser = gobjGlobalData.CurrentUser

        lngCurrentSection = objUser.FKCurrentSection
        Me.PopulateSections(lngCurrentSection)
        ' Writes the section back to the user object. PopulateSections takes it by reference, but
        ' its shown body does not change it.
        objUser.FKCurrentSection = lngCurrentSection

        SetPayPeriodandFrequency()

        ' Changing CheckState fires chkExcludeOnHold_CheckedChanged, which writes the same value
        ' back to the shared flag.
        If gobjGlobalData.ExcludeOnHold Then
            Me.chkExcludeOnHold.CheckState = CheckState.Checked
        Else
            Me.chkExcludeOnHold.CheckState = CheckState.Unchecked
        End If

        Exit Sub

PopulateForm_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.PopulateForm"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Fills both period combos with the periods of the checked frequency and selects one: the
    ''' given period itself for a close, or the period after it for a pay. The quarterly,
    ''' half-yearly and annual options leave the combos untouched and only set the action option and
    ''' the Continue state.
    ''' </summary>
    Private Function PopulatePayPeriodCombo(ByVal vlngPayAction As modEnums.qgPayActionEnum, ByVal vlngMostPopularPayPeriod As Integer) As Boolean

        Dim vblnContinue As Boolean
        Dim vblnQuarterly As Boolean
        Dim vlngEndpayPeriod As Integer
        Dim vintAddInteger As Integer
        Dim vlngEndLimit As Integer
        Dim vlngStartLimit As Integer
        Dim vlngStep As Integer
        Dim i As Integer
        Dim vstrPayFrequency As String

        On Error GoTo PopulatePayPeriodCombo_err

        vblnContinue = True

        ' Select Case True runs the first branch whose condition holds. The date-based options
        ' only set the flag that skips the combos.
        Select Case True

            Case optMonthly.Checked = True

                mlngPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyMonthly
                vlngStartLimit = 1
                vlngEndLimit = 12
                vlngStep = 1
                vstrPayFrequency = "Monthly"
                vblnQuarterly = False

            Case optWeekly.Checked = True

                mlngPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyWeekly
                vlngStartLimit = 1
                vlngEndLimit = 53
                vlngStep = 1
                vstrPayFrequency = "Weekly"
                vblnQuarterly = False

            Case opt2Weekly.Checked = True

                mlngPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequency2Weekly
                ' 2-weekly periods run 2, 4 and so on up to 54, which gives 27 items.
                vlngStartLimit = 2
                vlngEndLimit = 54
                vlngStep = 2
                vstrPayFrequency = "2-weekly"
                vblnQuarterly = False

            Case opt4Weekly.Checked = True

                mlngPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequency4Weekly
                ' 4-weekly periods run 4, 8 and so on up to 56, which gives 14 items.
                vlngStartLimit = 4
                vlngEndLimit = 56
                vlngStep = 4
                vstrPayFrequency = "4-weekly"
                vblnQuarterly = False
            Case radQuarterly.Checked, radAnnual.Checked, radHalfYearly.Checked

                vblnQuarterly = True

        End Select
        If Not vblnQuarterly Then
            Me.cboFromPayPeriod.Items.Clear()
            Me.cboToPayPeriod.Items.Clear()

            ' Each item's text is its period number, so index k holds StartLimit plus k times
            ' Step. For weekly, index 9 holds 10; for 2-weekly, index 4 holds 10.
            For i = vlngStartLimit To vlngEndLimit Step vlngStep
                Me.cboFromPayPeriod.Items.Add(CStr(i))
                Me.cboToPayPeriod.Items.Add(CStr(i))

            Next i

            vlngEndpayPeriod = vlngMostPopularPayPeriod

            ' Turns the period number into an item index by dividing by the step. CInt rounds
            ' halves to even, so a 4-weekly period of 6 gives 1.5 and then 2. For example,
            ' 2-weekly period 10 gives 5.
            vintAddInteger = CInt(vlngEndpayPeriod / vlngStep)
            ' Caps the index so it cannot run past the end limit.
            If vintAddInteger > vlngEndLimit Then vintAddInteger = vlngEndLimit - 1

            ' For a close, the index is lowered by one so it lands on the period itself: 2-weekly
            ' period 10 gives index 4, which shows 10.
            If vlngPayAction = qgPayActionEnum.qgPayActionClose Then

                Me.cboFromPayPeriod.SelectedIndex = vintAddInteger - 1

            Else

                'If next pay period is a leap period then error message and default to previous pay period
                If vintAddInteger = vlngEndLimit / vlngStep Then

                    ' Reached when the given period is already the last item, for example weekly
                    ' 53 or monthly 12. The index then becomes 52 or 11, which reselects that last
                    ' period instead of one past the end.
                    DisplayWarningMessage("Employee has reached last pay period.")
                    vintAddInteger = CInt(vlngEndLimit / vlngStep) - 1
                    Me.cboFromPayPeriod.SelectedIndex = vintAddInteger
                Else
                    ' For a pay, the unreduced index selects the following period: 2-weekly period
                    ' 10 gives index 5, which shows 12.
                    Me.cboFromPayPeriod.SelectedIndex = vintAddInteger
                End If

            End If
            ' A close at period 0 asks for index -1, which only clears the selection, so the first
            ' item is chosen instead.
            If Me.cboFromPayPeriod.SelectedIndex = -1 Then Me.cboFromPayPeriod.SelectedIndex = 0

            ' Setting the From index fires the From handler first, which may already copy the From
            ' text into To. This line then aligns the To index as well.
            Me.cboToPayPeriod.SelectedIndex = Me.cboFromPayPeriod.SelectedIndex

        End If

        ' vblnContinue starts True and nothing in this method clears it, so each call enables
        ' Continue and clears blnLastPayPeriod.
        If Not vblnContinue Then
            Me.cmdContinue.Enabled = False
            blnLastPayPeriod = True
        Else
            Me.cmdContinue.Enabled = True
            blnLastPayPeriod = False
        End If

        ' Checking either option fires its CheckedChanged handler, which sets the Continue
        ' caption.
        If vlngPayAction = qgPayActionEnum.qgPayActionClose Then
            Me.optCloseAll.Checked = True
        Else
            Me.optPayAll.Checked = True
        End If

        PopulatePayPeriodCombo = vblnContinue

        Exit Function

PopulatePayPeriodCombo_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.PopulatePayPeriodCombo"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Clears the selection of each company in the list by index. An empty list skips the loop.
    ''' </summary>
    Private Sub chkDeselectAll_Click()

        Dim lngCount As Integer

        On Error GoTo chkDeselectAll_Click_err

        For lngCount = 0 To Me.lstCompany.Items.Count - 1
            Me.lstCompany.SetSelected(lngCount, False)
        Next

        Exit Sub

chkDeselectAll_Click_err:
        Dim objErr As ErrObject = Err()
        ' Unlike most handlers here, this one compares the error source with the application title
        ' rather than the project name.
        If UCase(objErr.Source) = UCase(My.Application.Info.Title) Then objErr.Source = "frmPaySelection.chkDeselectAll"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Flips the selection of each company, one index at a time.
    ''' </summary>
    Private Sub chkInverseSelection_Click()

        Dim lngCount As Integer

        On Error GoTo chkInverseSelection_Click_err

        For lngCount = 0 To Me.lstCompany.Items.Count - 1
            If lstCompany.GetSelected(lngCount) = False Then
                lstCompany.SetSelected(lngCount, True)
            Else
                lstCompany.SetSelected(lngCount, False)
            End If
        Next

        Exit Sub

chkInverseSelection_Click_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = UCase(My.Application.Info.Title) Then objErr.Source = "frmPaySelection.chkInverseSelection"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Keeps the To period at or after the From period. For example, From 5 with To 3 moves To up
    ''' to 5, and an empty To copies From.
    ''' </summary>
    Private Sub cboFromPayPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFromPayPeriod.SelectedIndexChanged

        On Error GoTo cboFromPayPeriod_Click_err

        ' Both texts must be present before CInt is applied, because empty text would raise a
        ' conversion error.
        If (cboFromPayPeriod.Text <> "") And (cboToPayPeriod.Text <> "") Then

            ' Equal values also take this branch, which only reassigns the same text.
            If CInt(cboFromPayPeriod.Text) >= CInt(cboToPayPeriod.Text) Then

                cboToPayPeriod.Text = cboFromPayPeriod.Text

            End If
        End If
        If cboToPayPeriod.Text = "" Then

            cboToPayPeriod.Text = cboFromPayPeriod.Text

        End If

        Exit Sub

cboFromPayPeriod_Click_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.cboFromPayPeriod_Click"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Shows the selected section's description. Once the form is populated, it also saves the
    ''' section as the user's current one and reloads the company list and the frequency and period
    ''' settings.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.SelectedIndexChanged

        On Error GoTo cboSection_Click_err

        Dim objSections As New VELRERIX.clsSections
        Dim objSection As DataItem

        'Get description
        objSection = CType(Me.cboSection.Items.Item(Me.cboSection.SelectedIndex), DataItem)

        ' Looks the section up by the key stored in the combo item; only the first returned
        ' section's description is used.
        If gobjVELRERIX.TorteTecSelectEntity("Section", CInt(objSection.ID), objSections) Then
            Me.txtDescription.Text = objSections.Item(1).Description
        End If

        ' PopulateSections selects items while Populated is False, so during setup only the
        ' description is refreshed.
        If Me.Populated Then

            objSection = CType(Me.cboSection.Items.Item(Me.cboSection.SelectedIndex), DataItem)
            ' The company list is rebuilt before SetPayPeriodandFrequency runs; that method reads
            ' the section key from this combo and refreshes the company count.
            Call SetNewCurrentSection(CInt(objSection.ID))

            PopulateCompanyListFaster()
            SetPayPeriodandFrequency()
        End If
        Exit Sub

cboSection_Click_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.cboSection_Click"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Pulls the To period back up to From when a lower value is picked: From 8 with To 6 sets To
    ''' to 8. As a top-level event, it shows errors instead of raising them.
    ''' </summary>
    Private Sub cboToPayPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboToPayPeriod.SelectedIndexChanged

        On Error GoTo cboToPayPeriod_Click_err

        If (cboFromPayPeriod.Text <> "") And (cboToPayPeriod.Text <> "") Then

            If CInt(cboToPayPeriod.Text) < CInt(cboFromPayPeriod.Text) Then

                cboToPayPeriod.Text = cboFromPayPeriod.Text

            End If
        End If

        Exit Sub

cboToPayPeriod_Click_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.cboToPayPeriod_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Runs the pay or close for the chosen companies after the licence and demo checks, then
    ''' restores the buttons and saves the configuration. The shared PaySelection flag is set at the
    ''' start, and both the normal and error paths clear it and re-enable Continue.
    ''' </summary>
    Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click

        Dim lngAnomaliesCount As Integer
        Dim lngCompanyAnomalies As Integer
        Dim lngPaidCount As Integer
        Dim lngClosedCount As Integer
        Dim lngWarningsCount As Integer
        Dim lngTotalAnomalies As Integer
        Dim lngTotalPaid As Integer
        Dim lngTotalClosed As Integer
        Dim lngTotalWarnings As Integer
        Dim strMessage As String
        Dim objCompanys As VELRERIX.clsCompanys
        Dim objDataItem As DataItem
        Dim lngIndex As Integer

        Dim blnCancel As Boolean
        Dim enmEmployeeSelectionType As VELRERIX.clsQTACBL.enmEmployeeTypeSelection

        On Error GoTo cmdContinue_Click_err

        ' Stores the worker type in the shared data, where the next Initialise reads it to restore
        ' the option. The same value is passed on to PayCompany.
        Select Case True
            Case optProcessAllWorkers.Checked
                enmEmployeeSelectionType = VELRERIX.clsQTACBL.enmEmployeeTypeSelection.enmPayeeAndCIS
                gobjGlobalData.EmployeeSelectionType = enmEmployeeSelectionType
            Case optProcessPAYEOnly.Checked
                enmEmployeeSelectionType = VELRERIX.clsQTACBL.enmEmployeeTypeSelection.enmPayeeOnly
                gobjGlobalData.EmployeeSelectionType = enmEmployeeSelectionType
            Case optProcessCISOnly.Checked
                enmEmployeeSelectionType = VELRERIX.clsQTACBL.enmEmployeeTypeSelection.enmCISOnly
                gobjGlobalData.EmployeeSelectionType = enmEmployeeSelectionType
        End Select

        Me.cmdCancel.Text = "&Cancel"

        ' Continue stays disabled while the run is in progress, so it cannot start a second run.
        Me.cmdContinue.Enabled = False

        Dim dtmToday As Date

        dtmToday = Today
        blnCancel = True

        gobjGlobalData.PaySelection = True

        '08092006 - Defect2070
        If Not (LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 8) Then
            ' Skipped when the first character of the third PIN group is 8. It compares today's
            ' year and month with the licence expiry's, and a Date.MinValue expiry skips the
            ' check. For example, an expiry in March with today in April of the same year shows
            ' the expired message and leaves.
            If (Year(dtmToday) >= Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And Month(dtmToday) > Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate)) And (gobjGlobalData.RegistrationDetails.LicenseExpiryDate <> Date.MinValue) Then
                Call LicenseExpiredMessage()
                Exit Sub
            End If
        End If

        ' In demo mode, the trial ends when the demo end date is before today, compared through
        ' CDate2Julian, or equals the stored sentinel. No pay runs in that case, and the
        ' configuration is saved with the sentinel.
        If gobjGlobalData.DemoMode And (CDate2Julian(gobjGlobalData.CurrentConfiguration.DemoEndDate) < CDate2Julian(dtmToday) Or gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1901#) Then

            'error message
            strMessage = "Your trial period has now ended. " & vbNewLine & vbNewLine & "In order to continue to use this software you " & vbNewLine & "will need to purchase and enter a registration PIN."
            DisplayInformationMessage(strMessage)

            'reset demo end date so it doesn't keep checking
            gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1901#
            gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)

        Else

            ' In pay-all mode each selected company is loaded into the shared CurrentCompany in
            ' turn, because PayCompany works on that shared object.
            If gobjGlobalData.PayAllCompanies Then

                If lstCompany.SelectedItems.Count > 0 Then
                    ' Purges the user's anomaly records before any company is processed.
                    blnCancel = gobjVELRERIX.TorteTecPurgeAnomalies(gobjGlobalData.CurrentUser.PKUser, lngAnomaliesCount)

                    gobjGlobalData.PayAllCompanies = True
                    ' Remembers the company that was current before the loop, so it can be
                    ' reloaded afterwards.
                    Dim currentCompany As Integer = gobjGlobalData.CurrentCompany.PKCompany

                    ' Only period-based frequencies take their tax period range from the combos.
                    ' The date-based ones get theirs from ReturnPayPeriod, inside PayCompany.
                    If optWeekly.Checked Or opt2Weekly.Checked Or opt4Weekly.Checked Or optMonthly.Checked Then

                        gobjGlobalData.TaxPeriodStart = CInt(cboFromPayPeriod.Text)
                        gobjGlobalData.TaxPeriodEnd = CInt(cboToPayPeriod.Text)

                    End If

                    ' The progress bar has one step per selected company. Its value is set after
                    ' every list index, so unselected rows repeat the current count.
                    With prgEmployeesProcessed
                        .Minimum = 0
                        .Maximum = Me.lstCompany.SelectedItems.Count
                        .Visible = True
                        .Value = .Minimum
                    End With

                    Dim iCounter As Integer = 0

                    For lngIndex = 0 To lstCompany.Items.Count - 1

                        ' iCounter counts selected companies only, so it matches the progress
                        ' maximum.
                        If lstCompany.GetSelected(lngIndex) Then
                            iCounter = iCounter + 1
                            objDataItem = CType(lstCompany.Items.Item(lngIndex), DataItem)

                            Dim lngPKCompany As Integer = CInt(objDataItem.ID)
                            objCompanys = New VELRERIX.clsCompanys
                            ' If the lookup fails, CurrentCompany keeps the previous company.
                            If gobjVELRERIX.TorteTecSelectEntity("Company", lngPKCompany, objCompanys) Then
                                gobjGlobalData.CurrentCompany = objCompanys.Item(1)
                            End If

                            'set info text with details of current company
                            Me.lblInfo.Text = "Pay company " & gobjGlobalData.CurrentCompany.ClientNumber & " " & gobjGlobalData.CurrentCompany.CompanyName

                            'Check that Paydates and Paydate End have been accepted
                            If Not gobjGlobalData.CurrentCompany.PayPeriodsAccepted And gobjGlobalData.CurrentUser.QPayMode Then

                                ' In QPay mode, a company whose pay dates have not been accepted
                                ' is skipped and an anomaly row is written instead.
                                lngCompanyAnomalies = lngCompanyAnomalies + 1
                                'Write message to anomaly table
                                blnCancel = InsertReportPayAnomalyRecord("", "", "Please check then Accept all Dates in the Calendar tab of the Company maintenance form before performing a calculation.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                            Else

                                ' The four counters are passed by reference and then added to the
                                ' totals; their values come from ProcessCompany.
                                Call PayCompany(lngCompanyAnomalies, lngPaidCount, lngClosedCount, lngWarningsCount, enmEmployeeSelectionType)
                                lngTotalAnomalies = lngTotalAnomalies + lngCompanyAnomalies
                                lngTotalPaid = lngTotalPaid + lngPaidCount
                                lngTotalClosed = lngTotalClosed + lngClosedCount
                                lngTotalWarnings = lngTotalWarnings + lngWarningsCount

                            End If
                        End If

                        prgEmployeesProcessed.Value = iCounter

                    Next
                    ' Reloads the company that was current before the loop, so the shared
                    ' CurrentCompany points at it again.
                    objCompanys = New VELRERIX.clsCompanys
                    If gobjVELRERIX.TorteTecSelectEntity("Company", currentCompany, objCompanys) Then
                        gobjGlobalData.CurrentCompany = objCompanys.Item(1)
                    End If

                    Me.lblInfo.Text = "Preparing anomaly report"
                    ' Shows the paid or closed summary and, when there are anomalies, the anomaly
                    ' report.
                    Call ShowAnomalyMessages(lngCompanyAnomalies, lngPaidCount, lngClosedCount, lngWarningsCount)

                    Me.lblInfo.Text = ""

                Else

                    DisplayValidationMessage("You must select at least one company.")

                End If
            Else

                ' In QPay mode, single-company mode refuses to run until the company's pay dates
                ' have been accepted.
                If Not gobjGlobalData.CurrentCompany.PayPeriodsAccepted And gobjGlobalData.CurrentUser.QPayMode Then
                    blnCancel = False
                    DisplayWarningMessage("Payslip Dates and Pay Period End Dates have not been accepted" & vbNewLine & vbNewLine & "Please check then Accept all Dates in the Calendar tab of the Company maintenance form before performing a calculation")

                Else
                    Dim mpCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    ' Pays the current company and then closes the form. Close does not leave this
                    ' handler, so the flag reset and the configuration save below still run.
                    Call PayCompany(lngCompanyAnomalies, lngPaidCount, lngClosedCount, lngWarningsCount, enmEmployeeSelectionType)
                    System.Windows.Forms.Cursor.Current = mpCursor
                    Me.Close()
                End If

            End If
        End If
        gobjGlobalData.PaySelection = False
        Me.cmdContinue.Enabled = True

        ' Saves the configuration; SaveSelectCompanies writes it only when client codes are in
        ' use.
        Call SaveSelectCompanies()

        'reset cancel button as will be used to close from now on
        Me.cmdCancel.Text = "&Close"

        Exit Sub

' Shows the error instead of raising it, then clears PaySelection and re-enables Continue so the
' form can be used again. The Cancel button keeps its Cancel caption on this path.
cmdContinue_Click_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.cmdContinue_Click"
        Call DisplayErrorMessage(Err)
        gobjGlobalData.PaySelection = False
        Me.cmdContinue.Enabled = True

    End Sub

    ''' <summary>
    ''' Toggles each company's selection, so selected rows become unselected and the others become
    ''' selected.
    ''' </summary>
    Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click

        Dim lngCount As Integer

        On Error GoTo cmdInverseSelection_Click_err

        For lngCount = 0 To Me.lstCompany.Items.Count - 1
            If lstCompany.GetSelected(lngCount) = False Then
                lstCompany.SetSelected(lngCount, True)
            Else
                lstCompany.SetSelected(lngCount, False)
            End If

        Next

        Exit Sub

cmdInverseSelection_Click_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = UCase(My.Application.Info.Title) Then objErr.Source = "frmPaySelection.cmdInverseSelection_Click"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Recounts the companies for the current options without changing the period combos.
    ''' </summary>
    Private Sub cmdRecalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecalculate.Click

        On Error GoTo cmdRecalculate_Click_err

        Call RecalculateTotals()

        Exit Sub

cmdRecalculate_Click_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.cmdRecalculate_Click"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Selects each company in the list by index.
    ''' </summary>
    Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click

        Dim lngCount As Integer

        On Error GoTo cmdSelectAll_Click_err

        For lngCount = 0 To Me.lstCompany.Items.Count - 1
            lstCompany.SetSelected(lngCount, True)
        Next

        Exit Sub

cmdSelectAll_Click_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = UCase(My.Application.Info.Title) Then objErr.Source = "frmPaySelection.cmdSelectAll_Click"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' F1 opens help for this form.
    ''' </summary>
    Private Sub frmPaySelection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then Call ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' Starts setup. Any error from Initialise ends up here and is shown, leaving the form in
    ''' whatever state setup had reached.
    ''' </summary>
    Private Sub frmPaySelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo frmPaySelection_Load_err

        Initialise()

        Exit Sub

frmPaySelection_Load_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.Form_Load"
        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Saves the configuration before closing, as Continue does.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Call SaveSelectCompanies()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Acts when 2-weekly becomes checked. It picks the action from the Close All option, finds the
    ''' most common 2-weekly period, uses 2 when that comes back as -1, refills the period combos
    ''' and refreshes the company count. CheckedChanged also fires on the option that is being
    ''' unchecked, and the Checked test ignores that call.
    ''' </summary>
    Private Sub opt2Weekly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt2Weekly.CheckedChanged

        Dim vblnRetVal As Boolean
        Dim vlngMostPopularPayPeriodStart As Integer
        Dim vdtmStartDate As Date
        Dim vdtmEndDate As Date
        Dim vlngAction As modEnums.qgPayActionEnum

        ' eventSender is typed as Object, so Checked is read late-bound.
        If CBool(eventSender.Checked) Then

            ' Placeholder dates for the count call; the period-based count does not pass them on.
            vdtmStartDate = "01/01/1800"
            vdtmEndDate = "01/01/1800"

            On Error GoTo opt2Weekly_Click_err

            ' Does nothing while setup is running, since SetPayPeriodandFrequency checks these
            ' options at that time.
            If Populated Then
                If optCloseAll.Checked Then
                    vlngAction = qgPayActionEnum.qgPayActionClose
                Else
                    vlngAction = qgPayActionEnum.qgPayActionPay
                End If
                ' Passes 0 as the last argument, where SetPayPeriodandFrequency passes the section
                ' key.
                vblnRetVal = GetMostPopularPayPeriodForPayFreq("2-weekly", vlngMostPopularPayPeriodStart, vlngAction, 0)
                If vlngMostPopularPayPeriodStart = -1 Then
                    vlngMostPopularPayPeriodStart = 2
                End If
                PopulatePayPeriodCombo(vlngAction, vlngMostPopularPayPeriodStart)

                ' Counts for the current section stored on the user object, not the section chosen
                ' in the combo.
                Call GetCompanyCount(vlngAction, vlngMostPopularPayPeriodStart, "2-weekly", gobjGlobalData.CurrentUser.FKCurrentSection, vdtmStartDate, vdtmEndDate)
                ' Period-based frequencies use the period frame, and the payslip date frame is
                ' turned off.
                Me.fraPayslipdate.Enabled = False
                Me.fraPayPeriod.Enabled = True
            End If

            Exit Sub

opt2Weekly_Click_err:
            Dim objErr As ErrObject = Err()
            If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.opt2Weekly_Click"
            objErr.Raise(Err.Number, objErr.Source, Err.Description)

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the 2-weekly handler, using 4-weekly periods and 4 as the fallback period.
    ''' </summary>
    Private Sub opt4Weekly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt4Weekly.CheckedChanged

        Dim vblnRetVal As Boolean
        Dim vlngMostPopularPayPeriodStart As Integer
        Dim vdtmStartDate As Date
        Dim vdtmEndDate As Date
        Dim vlngAction As modEnums.qgPayActionEnum

        If CBool(eventSender.Checked) Then

            vdtmStartDate = "01/01/1800"
            vdtmEndDate = "01/01/1800"

            On Error GoTo opt4Weekly_Click_err

            If Populated Then
                If optCloseAll.Checked Then
                    vlngAction = qgPayActionEnum.qgPayActionClose
                Else
                    vlngAction = qgPayActionEnum.qgPayActionPay
                End If
                vblnRetVal = GetMostPopularPayPeriodForPayFreq("4-weekly", vlngMostPopularPayPeriodStart, vlngAction, 0)
                If vlngMostPopularPayPeriodStart = -1 Then
                    vlngMostPopularPayPeriodStart = 4
                End If
                PopulatePayPeriodCombo(vlngAction, vlngMostPopularPayPeriodStart)

                Call GetCompanyCount(vlngAction, vlngMostPopularPayPeriodStart, "4-weekly", gobjGlobalData.CurrentUser.FKCurrentSection, vdtmStartDate, vdtmEndDate)
                Me.fraPayslipdate.Enabled = False
                Me.fraPayPeriod.Enabled = True

            End If

            Exit Sub

opt4Weekly_Click_err:
            Dim objErr As ErrObject = Err()
            If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.opt4Weekly_Click"
            objErr.Raise(Err.Number, objErr.Source, Err.Description)

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Renames Continue to Close All. When blnLastPayPeriod is set, Continue is enabled for the
    ''' close.
    ''' </summary>
    Private Sub optCloseAll_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCloseAll.CheckedChanged

        Dim Cancel As Boolean = eventSender.Checked
        If Cancel Then

            Me.cmdContinue.Text = "Close All"
            If blnLastPayPeriod Then Me.cmdContinue.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the 2-weekly handler, using monthly periods and 1 as the fallback period.
    ''' </summary>
    Private Sub optMonthly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMonthly.CheckedChanged

        Dim vblnRetVal As Boolean
        Dim vlngMostPopularPayPeriodStart As Integer
        Dim vdtmStartDate As Date
        Dim vdtmEndDate As Date
        Dim vlngAction As modEnums.qgPayActionEnum

        If CBool(eventSender.Checked) Then

            vdtmStartDate = "01/01/1800"
            vdtmEndDate = "01/01/1800"

            On Error GoTo optMonthly_Click_err

            If Populated Then

                If optCloseAll.Checked Then
                    vlngAction = qgPayActionEnum.qgPayActionClose
                Else
                    vlngAction = qgPayActionEnum.qgPayActionPay
                End If

                vblnRetVal = GetMostPopularPayPeriodForPayFreq("Monthly", vlngMostPopularPayPeriodStart, vlngAction, 0)
                If vlngMostPopularPayPeriodStart = -1 Then
                    vlngMostPopularPayPeriodStart = 1
                End If
                PopulatePayPeriodCombo(vlngAction, vlngMostPopularPayPeriodStart)
                If vlngAction = qgPayActionEnum.qgPayActionClose Then
                    Me.optCloseAll.Checked = True
                ElseIf vlngAction = qgPayActionEnum.qgPayActionClose Then
                    Me.optPayAll.Checked = True
                End If

                Call GetCompanyCount(vlngAction, vlngMostPopularPayPeriodStart, "Monthly", gobjGlobalData.CurrentUser.FKCurrentSection, vdtmStartDate, vdtmEndDate)
                Me.fraPayslipdate.Enabled = False
                Me.fraPayPeriod.Enabled = True
            End If

            Exit Sub

optMonthly_Click_err:
            Dim objErr As ErrObject = Err()
            If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.optMonthly_Click"
            objErr.Raise(Err.Number, objErr.Source, Err.Description)

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Renames Continue to Pay All, and disables it when blnLastPayPeriod is set.
    ''' </summary>
    Private Sub optPayAll_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPayAll.CheckedChanged

        Dim Cancel As Boolean = eventSender.Checked
        If Cancel Then

            Me.cmdContinue.Text = "Pay All"
            If blnLastPayPeriod Then Me.cmdContinue.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the 2-weekly handler, using weekly periods and 1 as the fallback period.
    ''' </summary>
    Private Sub optWeekly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWeekly.CheckedChanged

        Dim vblnRetVal As Boolean
        Dim vlngMostPopularPayPeriodStart As Integer
        Dim vdtmStartDate As Date
        Dim vdtmEndDate As Date
        Dim vlngAction As modEnums.qgPayActionEnum

        If CBool(eventSender.Checked) Then

            vdtmStartDate = "01/01/1800"
            vdtmEndDate = "01/01/1800"

            On Error GoTo optWeekly_Click_err

            If Populated Then
                If optCloseAll.Checked Then
                    vlngAction = qgPayActionEnum.qgPayActionClose
                Else
                    vlngAction = qgPayActionEnum.qgPayActionPay
                End If
                vblnRetVal = GetMostPopularPayPeriodForPayFreq("Weekly", vlngMostPopularPayPeriodStart, vlngAction, 0)
                If vlngMostPopularPayPeriodStart = -1 Then vlngMostPopularPayPeriodStart = 1
                PopulatePayPeriodCombo(vlngAction, vlngMostPopularPayPeriodStart)
                Call GetCompanyCount(vlngAction, vlngMostPopularPayPeriodStart, "Weekly", gobjGlobalData.CurrentUser.FKCurrentSection, vdtmStartDate, vdtmEndDate)

                Me.fraPayslipdate.Enabled = False
                Me.fraPayPeriod.Enabled = True
            End If

            Exit Sub

optWeekly_Click_err:
            Dim objErr As ErrObject = Err()
            If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.optWeekly_Click"
            objErr.Raise(Err.Number, objErr.Source, Err.Description)

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the company list from the companies the user can view, choosing each item's text
    ''' from the client-code and company-reference settings. It also loads the company whose key
    ''' came from the first row into mobjCompany.
    ''' </summary>
    Private Sub PopulateCompanyListFaster()

        Dim llngLastCompany As Integer
        Dim Batch_Index As Integer
        Dim lblnRecordsPresent As Boolean
        Dim vstrClientRef As String = ""
        Dim vstrCompanyName As String = ""
        Dim objCompanys As New VELRERIX.clsCompanys

        On Error GoTo PopulateCompanyListFaster_Err

        Dim Changer As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        mrstCompanys = New ADODB.Recordset
        lblnRecordsPresent = ReturnCompaniesUserCanViewFaster(mrstCompanys, False)
        With lstCompany
            .Items.Clear()
            ' BOF and EOF both True means there are no rows, so the list stays empty.
            If ((mrstCompanys.BOF = True) And (mrstCompanys.EOF = True)) = False Then
                mrstCompanys.MoveFirst()
                ' Read once, before the loop, so it holds the first row's company key.
                llngLastCompany = CInt(mrstCompanys.Fields("lngPKCompany").Value)
                Do Until mrstCompanys.EOF
                    'populate grid
                    If gobjGlobalData.CompanyClientCode Then
                        vstrClientRef = CStr(mrstCompanys.Fields("strClientNumber").Value)
                        If Len(vstrClientRef) > 0 Then

                            ' Each item keeps the company key as its ID text, which Continue
                            ' converts back with CInt.
                            Batch_Index = .Items.Add(New DataItem(CStr(mrstCompanys.Fields("lngPKCompany").Value), vstrClientRef))
                        End If
                    Else

                        ' Otherwise, when the configuration asks for it, the client number and
                        ' name are joined with a space; if not, the name alone is shown.
                        If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
                            vstrClientRef = CStr(mrstCompanys.Fields("strClientNumber").Value & " " & mrstCompanys.Fields("strCompanyName").Value)
                            If Len(vstrClientRef) > 0 Then

                                Batch_Index = .Items.Add(New DataItem(CStr(mrstCompanys.Fields("lngPKCompany").Value), vstrClientRef))
                            End If
                        Else
                            vstrCompanyName = CStr(mrstCompanys.Fields("strCompanyName").Value)
                            Batch_Index = .Items.Add(New DataItem(CStr(mrstCompanys.Fields("lngPKCompany").Value), vstrCompanyName))
                        End If
                    End If

                    .SelectedIndex = Batch_Index
                    mrstCompanys.MoveNext()
                Loop
            End If
            ' Leaves the first company selected once the list has been built.
            If .Items.Count > 0 Then .SelectedIndex = 0
        End With

        ' Loads the full company object only when the recordset reports rows.
        If mrstCompanys.RecordCount > 0 Then

            objCompanys = New VELRERIX.clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", llngLastCompany, objCompanys) Then
                mobjCompany = objCompanys(1)
            End If

        End If

        System.Windows.Forms.Cursor.Current = Changer

        Exit Sub

PopulateCompanyListFaster_Err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.PopulateCompanyListFaster"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Pays or closes the company held in the shared CurrentCompany, for the period chosen on the
    ''' form. It sets the shared frequency word and tax period, and calls ProcessCompany with the
    ''' form's progress bar and the caller's counters. Afterwards it writes a company audit record
    ''' and clears frmMain's Calculated flag, so frmMain must be among the open forms.
    ''' </summary>
    Private Function PayCompany(Optional ByRef rlngAnomaliesCount As Integer = 0, Optional ByRef rlngPaidCount As Integer = 0, Optional ByRef rlngClosedCount As Integer = 0, Optional ByRef rlngWarningsCount As Integer = 0, Optional ByVal venmEmployeeSelectionType As VELRERIX.clsQTACBL.enmEmployeeTypeSelection = VELRERIX.clsQTACBL.enmEmployeeTypeSelection.enmPayeeAndCIS) As Boolean

        Dim objEmployee As VELRERIX.clsEmployee

        Dim llngEmployeeCount As Long
        Dim vstrFrequency As String
        Dim vstrDateDescription As String
        Dim vdtmStartDate As Date
        Dim vdtmEndDate As Date
        Dim flogFrm As frmMain
        Dim frmCollection As FormCollection

        On Error GoTo PayCompany_err

        frmCollection = Application.OpenForms

        flogFrm = DirectCast(frmCollection.Item("frmMain"), frmMain)
        vstrFrequency = ""
        vstrDateDescription = ""
        With gobjGlobalData
            ' BulkProcess is True only while this call runs; both the normal and the error path
            ' clear it.
            .BulkProcess = True
            ' Period-based options take the period number from the From combo.
            If optMonthly.Checked Then
                .PaySelectionPayFrequency = "Month"
                vstrDateDescription = "Month " & Me.cboFromPayPeriod.Text
                vstrFrequency = "Monthly"
                llngEmployeeCount = CInt(cboFromPayPeriod.Text)
            ElseIf optWeekly.Checked Then
                ' Weekly, 2-weekly and 4-weekly all set the shared word Week; the frequency text
                ' passed to ProcessCompany tells them apart.
                .PaySelectionPayFrequency = "Week"
                vstrDateDescription = "Week " & Me.cboFromPayPeriod.Text
                vstrFrequency = "Weekly"
                llngEmployeeCount = CInt(cboFromPayPeriod.Text)
            ElseIf opt2Weekly.Checked Then
                .PaySelectionPayFrequency = "Week"
                vstrDateDescription = "Week " & Me.cboFromPayPeriod.Text
                vstrFrequency = "2-weekly"
                llngEmployeeCount = CInt(cboFromPayPeriod.Text)
            ElseIf opt4Weekly.Checked Then
                .PaySelectionPayFrequency = "Week"
                vstrDateDescription = "Week " & Me.cboFromPayPeriod.Text
                vstrFrequency = "4-weekly"
                llngEmployeeCount = CInt(cboFromPayPeriod.Text)
            ElseIf radQuarterly.Checked Then
                .PaySelectionPayFrequency = "Month"
                vstrDateDescription = "Payslip Date " & Me.mecStartDate.Text
                vstrFrequency = "Quarterly"
                vdtmStartDate = CDate(Me.mecStartDate.Text)
                vdtmEndDate = CDate(Me.mecEndDate.Text)
                ' Date-based options read the payslip date boxes and let ReturnPayPeriod find the
                ' month number. ReturnPayPeriod also sets the shared tax period start and end from
                ' the company months whose pay dates fall between the two boxes.
                llngEmployeeCount = ReturnPayPeriod(vstrFrequency, vdtmStartDate, vdtmEndDate, gobjGlobalData.CurrentCompany.PKCompany)

            ElseIf radHalfYearly.Checked Then
                .PaySelectionPayFrequency = "Month"
                vstrDateDescription = "Payslip Date " & Me.mecStartDate.Text
                vstrFrequency = "Half-Yearly"
                vdtmStartDate = CDate(Me.mecStartDate.Text)
                vdtmEndDate = CDate(Me.mecEndDate.Text)

                llngEmployeeCount = ReturnPayPeriod(vstrFrequency, vdtmStartDate, vdtmEndDate, gobjGlobalData.CurrentCompany.PKCompany)

            ElseIf radAnnual.Checked Then
                .PaySelectionPayFrequency = "Month"
                vstrDateDescription = "Payslip Date " & Me.mecStartDate.Text
                vstrFrequency = "Annual"
                vdtmStartDate = CDate(Me.mecStartDate.Text)
                vdtmEndDate = CDate(Me.mecEndDate.Text)

                llngEmployeeCount = ReturnPayPeriod(vstrFrequency, vdtmStartDate, vdtmEndDate, gobjGlobalData.CurrentCompany.PKCompany)

            End If
            ' The shared tax period holds the From period, or the first matching month for the
            ' date-based frequencies.
            .PaySelectionTaxWm = CInt(llngEmployeeCount)

            ' A period of 0, for example when no month falls in the date range, skips processing,
            ' but the audit row is still written.
            If llngEmployeeCount > 0 Then

                ' Passes the pay and close option states separately, along with the form's
                ' progress bar and the caller's four counters.
                Call ProcessCompany(CInt(llngEmployeeCount), optPayAll.Checked, optCloseAll.Checked, vstrFrequency, prgEmployeesProcessed, rlngAnomaliesCount, rlngPaidCount, rlngClosedCount, rlngWarningsCount, venmEmployeeSelectionType)
            End If

            ' A new empty employee object goes to the audit call, which records a COMPANY entry
            ' with a period description such as Week 12.
            objEmployee = New VELRERIX.clsEmployee

            Call WriteAuditPayment(gobjGlobalData.CurrentCompany, objEmployee, "COMPANY", vstrDateDescription, "")

            ' Clears the main form's Calculated flag after every run, whether or not processing
            ' took place.
            flogFrm.Calculated = False
            flogFrm = Nothing

            .BulkProcess = False
        End With

        Exit Function

PayCompany_err:
        Dim objErr As ErrObject = Err()
        ' Clears BulkProcess before re-raising, so a failure does not leave it set.
        gobjGlobalData.BulkProcess = False
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.PayCompany"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Picks the company months that end a period of the given frequency and whose pay date falls
    ''' inside the range: quarters end at months 3, 6, 9 and 12, halves at 6 and 12, and a year at
    ''' 12. The first match in collection order becomes the start and the highest month number the
    ''' end. Both go into the shared tax period, and the start is returned. For example, quarterly
    ''' with months 6 and 9 in range, read in that order, gives start 6 and end 9.
    ''' </summary>
    Private Function ReturnPayPeriod(ByVal vstrPayFrequency As String, ByVal vdtmStartDate As Date, ByVal vdtmEndDate As Date, ByVal vlngPKCompany As Integer) As Integer

        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim objCompanyMonths As New VELRERIX.clsCompanyMonths
        Dim vblnIncludeMonth As Boolean
        Dim vlngPayPeriod As Long = 0
        Dim vlngFirstPayPeriod As Long = 0

        On Error GoTo ReturnPayPeriod_Err

        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyMonth", "Company", vlngPKCompany, objCompanyMonths, "") Then

            For Each objCompanyMonth In objCompanyMonths.CollectionObj
                vblnIncludeMonth = False
                Select Case vstrPayFrequency
                    Case "Quarterly"
                        If objCompanyMonth.MonthNumber = 3 Or objCompanyMonth.MonthNumber = 6 Or objCompanyMonth.MonthNumber = 9 Or objCompanyMonth.MonthNumber = 12 Then
                            vblnIncludeMonth = True
                        End If

                    Case "Half-Yearly"
                        If objCompanyMonth.MonthNumber = 6 Or objCompanyMonth.MonthNumber = 12 Then
                            vblnIncludeMonth = True

                        End If

                    Case "Annual"
                        If objCompanyMonth.MonthNumber = 12 Then
                            vblnIncludeMonth = True

                        End If

                End Select

                If vblnIncludeMonth Then

                    ' Both ends of the date range are inclusive.
                    If objCompanyMonth.PayDate >= vdtmStartDate And objCompanyMonth.PayDate <= vdtmEndDate Then

                        ' 0 means nothing has matched yet. The included months are 3 or higher, so
                        ' a match never leaves it at 0.
                        If vlngPayPeriod = 0 Then

                            vlngFirstPayPeriod = objCompanyMonth.MonthNumber
                            vlngPayPeriod = objCompanyMonth.MonthNumber
                        Else
                            ' Later matches can only raise the end, never lower it.
                            If objCompanyMonth.MonthNumber > vlngPayPeriod Then
                                vlngPayPeriod = objCompanyMonth.MonthNumber
                            End If
                        End If

                    End If

                End If
            Next

        End If

        ' Written even when nothing matched, in which case both values are 0, as they are for an
        ' unknown frequency text.
        gobjGlobalData.TaxPeriodStart = vlngFirstPayPeriod
        gobjGlobalData.TaxPeriodEnd = vlngPayPeriod

        Return vlngFirstPayPeriod

ReturnPayPeriod_Err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.ReturnPayPeriod"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Counts the companies that match the action, frequency and section, shows the count in the
    ''' companies box and returns it. The date-based frequencies count by payslip date range; the
    ''' others count by pay period number.
    ''' </summary>
    Private Function GetCompanyCount(ByVal vlngPayAction As Integer, ByVal vlngMostPopularPayPeriod As Integer, ByVal vstrPayFrequency As String, ByVal vlngFKCurrentSection As Integer, ByVal vdtmStartDate As Date, ByVal vdtmEndDate As Date) As Integer

        Dim vlngFKCompanyPayFrequency As Integer

        On Error GoTo GetCompanyCount_Err

        Dim vblnClose As Boolean
        Dim vlngCompanyCount As Integer
        ' Only the close action becomes a True flag; any other action value counts as a pay.
        If vlngPayAction = qgPayActionEnum.qgPayActionClose Then
            vblnClose = True
        Else
            vblnClose = False

        End If
        'This section will be user right sensitive as soon as the ability to include inactive users is added
        Dim vblnRetVal As Boolean
        Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
        Dim objLUPayFrequencys As New VELRERIX.clsLUPayFrequencys
        ' Loads every pay frequency lookup row so the frequency text can be turned into its key.
        vblnRetVal = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayfrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAll, objLUPayFrequencys, False, False)

        For Each objLUPayFrequency In objLUPayFrequencys.CollectionObj

            ' Exact text match; with no match the key stays 0.
            If objLUPayFrequency.PayFrequency = vstrPayFrequency Then

                vlngFKCompanyPayFrequency = CInt(objLUPayFrequency.PKLUPayFrequency)
                Exit For

            End If

        Next

        ' Only these three texts use the date range. Any other text, including an empty one, uses
        ' the period number.
        If vstrPayFrequency = "Quarterly" Or vstrPayFrequency = "Half-Yearly" Or vstrPayFrequency = "Annual" Then

            vlngCompanyCount = gobjVELRERIX.TorteTecSelectCompanyCountByDate(gobjGlobalData.CurrentUser.QPayMode, vlngFKCompanyPayFrequency, vblnClose, vlngFKCurrentSection, vdtmStartDate, vdtmEndDate, vstrPayFrequency)

        Else

            vlngCompanyCount = gobjVELRERIX.TorteTecSelectCompanyCount(gobjGlobalData.CurrentUser.QPayMode, vlngMostPopularPayPeriod, vlngFKCompanyPayFrequency, vblnClose, vlngFKCurrentSection)

        End If

        ' Every call updates the count box, including the calls from the recalculate button.
        Me.txtCompaniesCount.Text = CStr(vlngCompanyCount)

        GetCompanyCount = vlngCompanyCount

        Exit Function

GetCompanyCount_Err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.GetCompanyCount"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Writes the shared configuration back only when client codes are in use; otherwise it returns
    ''' False without writing.
    ''' </summary>
    Private Function SaveSelectCompanies() As Integer

        Dim vblnRetVal As Boolean

        On Error GoTo SaveSelectCompanies_Err

        If gobjGlobalData.CompanyClientCode Then
            vblnRetVal = gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)

        End If

        SaveSelectCompanies = vblnRetVal

        Exit Function

SaveSelectCompanies_Err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.SaveSelectCompanies"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Shows a one-line summary of employees paid or closed and rejected, then runs the anomalies
    ''' report when there is at least one anomaly.
    ''' </summary>
    Private Function ShowAnomalyMessages(ByVal vlngTotalAnomaliesCount As Integer, ByVal vlngTotalPaidCount As Integer, ByVal vlngTotalClosedCount As Integer, ByVal vlngWarningsCount As Integer) As Integer

        Dim objReports As clsReportValues
        Dim vstrCount As String
        Dim vblnRetVal As Boolean
        Dim vstrSummary As String = ""

        On Error GoTo ShowAnomalyMessages_Err

        With Me
            ' Close companies message
            If .optPayAll.Checked = True Then
                ' Chooses employee or employees by the count: 1 gives the singular, while 0 or 2
                ' give the plural.
                If vlngTotalPaidCount = 1 Then
                    vstrCount = "employee"
                Else
                    vstrCount = "employees"
                End If
                vstrSummary = vlngTotalPaidCount & " " & vstrCount & " paid - " & vlngTotalAnomaliesCount & " rejected"
            ' With neither action option checked, the summary stays empty.
            ElseIf .optCloseAll.Checked = True Then
                If vlngTotalClosedCount = 1 Then
                    vstrCount = "employee"
                Else
                    vstrCount = "employees"
                End If
                vstrSummary = vlngTotalClosedCount & "  " & vstrCount & " closed - " & vlngTotalAnomaliesCount & " rejected"
            End If
        End With

        ' The warnings count is appended after the summary text.
        If vlngWarningsCount > 0 Then
            vstrSummary = vstrSummary & vlngWarningsCount & " Warnings"
        End If

        Call DisplayInformationMessage(vstrSummary)

        'Print a report containing all the anomalies
        'If there are any
        If vlngTotalAnomaliesCount > 0 Then
            objReports = New clsReportValues
            objReports.ReportId = glng_R50_ANOMALIES
            ' The report is identified only by its ID and is given no extra criteria.
            Call InitReport(objReports, Nothing)
            objReports = Nothing
        End If

        ' vblnRetVal is not set in this method, so the result is False converted to 0.
        ShowAnomalyMessages = vblnRetVal

        Exit Function

ShowAnomalyMessages_Err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.ShowAnomalyMessages"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Reloads all sections, sorted ascending on strSection, into the section combo. It then
    ''' selects the one whose key matches the given section, or the first when none matches. It
    ''' returns True once the combo is filled, even if the select call reported failure.
    ''' </summary>
    Private Function PopulateSections(ByRef vlngCurrentSection As Integer) As Boolean

        Dim objSection As VELRERIX.clsSection
        Dim objSections As VELRERIX.clsSections
        Dim objSortCollection As Collection
        Dim colCriteria As Collection
        Dim blnRetVal As Boolean
        Dim i As Integer
        Dim lngSecion As Long
        Dim objDataItem As DataItem

        On Error GoTo PopulateSections_Err

        Dim Cursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        objSections = New VELRERIX.clsSections

        'Sort collection
        objSortCollection = New Collection
        'add places to sort collection
        objSortCollection.Add("strSection")

        colCriteria = New Collection

        objSection = New VELRERIX.clsSection
        'add select fields to column collection
        colCriteria.Add(objSection.Description)

        ' Asks for all section fields, sorted by the column named in the sort collection.
        blnRetVal = gobjVELRERIX.TorteTecSelectEntities("Section", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAll, objSections, objSortCollection, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.TorteTecSortAscending)

        PopulateSections = blnRetVal

        With Me.cboSection
            .Items.Clear()
            If objSections.Count > 0 Then
                For Each objSection In objSections.CollectionObj

                    ' Each item keeps the section key as its ID text and shows the section name.
                    .Items.Add(New DataItem(CStr(objSection.PKSection), objSection.Section))
                Next
            End If

            ' Selecting item 0 needs at least one section; with none, the combo raises an index
            ' error, which is re-raised from here. Each selection change fires
            ' cboSection_SelectedIndexChanged, which only fills the description during setup.
            Me.cboSection.SelectedIndex = 0

            For i = 0 To Me.cboSection.Items.Count - 1

                objDataItem = CType(Me.cboSection.Items.Item(i), DataItem)
                lngSecion = CLng(objDataItem.ID)

                ' The loop does not stop at a match, so with duplicate keys the last match wins.
                If lngSecion = vlngCurrentSection Then
                    Me.cboSection.SelectedIndex = i
                End If

            Next

        End With

        System.Windows.Forms.Cursor.Current = Cursor

        PopulateSections = True

        Exit Function

PopulateSections_Err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.PopulateSections"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Recounts the companies for the options that are currently checked. Period-based frequencies
    ''' read the From period; date-based ones read the payslip dates when the masked boxes are not
    ''' empty. Unlike the option handlers, it counts for the section selected in the combo.
    ''' </summary>
    Private Function RecalculateTotals() As Boolean

        Dim vstrPayFrequency As String
        Dim vdtmStartDate As Date
        Dim vdtmEndDate As Date
        Dim vlngPayPeriod As Integer
        Dim vlngPaySection As Integer
        Dim objDataItem As DataItem
        Dim vlngAction As modEnums.qgPayActionEnum

        On Error GoTo RecalculateTotals_Err

        vstrPayFrequency = ""

        If optMonthly.Checked Then
            vstrPayFrequency = "Monthly"
            vlngPayPeriod = CInt(cboFromPayPeriod.Text)
        ElseIf opt2Weekly.Checked Then
            vstrPayFrequency = "2-weekly"
            vlngPayPeriod = CInt(cboFromPayPeriod.Text)
        ElseIf opt4Weekly.Checked Then
            vstrPayFrequency = "4-weekly"
            vlngPayPeriod = CInt(cboFromPayPeriod.Text)
        ElseIf optWeekly.Checked Then
            vstrPayFrequency = "Weekly"
            vlngPayPeriod = CInt(cboFromPayPeriod.Text)
        ElseIf radQuarterly.Checked Then
            vstrPayFrequency = "Quarterly"
        ElseIf radHalfYearly.Checked Then
            vstrPayFrequency = "Half-Yearly"
        ElseIf radAnnual.Checked Then
            vstrPayFrequency = "Annual"
        End If

        If vstrPayFrequency = "Half-Yearly" Or vstrPayFrequency = "Annual" Or vstrPayFrequency = "Quarterly" Then
            ' An empty mask leaves the date at the default Date value.
            If Me.mecStartDate.Text <> DateEmpty() Then vdtmStartDate = CDate(Me.mecStartDate.Text)
            If Me.mecEndDate.Text <> DateEmpty() Then vdtmEndDate = CDate(Me.mecEndDate.Text)
        End If
        If optCloseAll.Checked Then
            vlngAction = qgPayActionEnum.qgPayActionClose
        Else
            vlngAction = qgPayActionEnum.qgPayActionPay
            ' For a pay, the period is lowered by one before counting, unless it is 1. From 7
            ' counts with 6, and From 1 stays at 1.
            If vlngPayPeriod > 1 Then
                vlngPayPeriod = vlngPayPeriod - 1
            End If

        End If
        ' Takes the section key from the selected combo item; this raises if no section is
        ' selected.
        objDataItem = CType(Me.cboSection.Items.Item(Me.cboSection.SelectedIndex), DataItem)
        vlngPaySection = CInt(objDataItem.ID)
        GetCompanyCount(vlngAction, vlngPayPeriod, vstrPayFrequency, vlngPaySection, vdtmStartDate, vdtmEndDate)

        RecalculateTotals = True

        Exit Function

RecalculateTotals_Err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.RecalculateTotals"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Works out the pay frequency for the selected section, checks the matching option and sets
    ''' the period or payslip date range. It then refills the period combos and refreshes the
    ''' company count. It is called from PopulateForm during setup and from the section handler
    ''' afterwards.
    ''' </summary>
    Private Function SetPayPeriodandFrequency() As Boolean

        Dim vblnRetVal As Boolean
        Dim vlngMostPopularPayPeriod As Integer
        Dim vlngStartPeriod As Long
        Dim vlngEndPeriod As Long
        Dim vlngFKCompanyPayFrequency As modEnums.qgPayFrequencyEnum
        Dim vlngAction As modEnums.qgPayActionEnum
        Dim objDataItem As DataItem
        Dim vstrFrequency As String = ""
        Dim objcompanyMonths As New VELRERIX.clsCompanyMonths
        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim vdtmStartDate As Date = "01/01/1800"
        Dim vdtmEndDate As Date = "01/01/1800"

        On Error GoTo SetPayPeriodandFrequency_Err

        ' Needs a selected section: with none, SelectedIndex is -1 and the item lookup raises.
        objDataItem = CType(Me.cboSection.Items.Item(Me.cboSection.SelectedIndex), DataItem)

        ' Reads the frequency set at the three where-levels for the current company and the
        ' selected section.
        vlngFKCompanyPayFrequency = ReturnLevelPayFrequency(gobjGlobalData.WhereLevel1Field, gobjGlobalData.WhereLevel1Value, gobjGlobalData.WhereLevel2Field, gobjGlobalData.WhereLevel2Value, gobjGlobalData.WhereLevel3Field, gobjGlobalData.WhereLevel3Value, gobjGlobalData.CurrentCompany.PKCompany, CInt(objDataItem.ID), 1)

        'refresh level pay frequency
        If vlngFKCompanyPayFrequency = -1 Or vlngFKCompanyPayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone Then

            ' -1 or None at the levels falls back to the company's own frequency.
            vlngFKCompanyPayFrequency = ReturnCompanyPayFrequency(gobjGlobalData.CurrentCompany.PKCompany)
        End If

        ' Checking an option fires its CheckedChanged handler. During setup Populated is False, so
        ' the handler returns at once; from the section handler it does its own period and count
        ' work before this method repeats the work for the combo's section.
        Select Case vlngFKCompanyPayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                Me.optWeekly.Checked = True

                vstrFrequency = "Weekly"
                Me.fraPayslipdate.Enabled = False
                Me.fraPayPeriod.Enabled = True
            Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                Me.opt2Weekly.Checked = True

                vstrFrequency = "2-weekly"
                Me.fraPayslipdate.Enabled = False
                Me.fraPayPeriod.Enabled = True
            Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                Me.opt4Weekly.Checked = True

                vstrFrequency = "4-weekly"
                Me.fraPayslipdate.Enabled = False
                Me.fraPayPeriod.Enabled = True
            Case qgPayFrequencyEnum.qgPayFrequencyMonthly
                Me.optMonthly.Checked = True

                vstrFrequency = "Monthly"
                Me.fraPayslipdate.Enabled = False
                Me.fraPayPeriod.Enabled = True
            Case qgPayFrequencyEnum.qgPayFrequencyQuarterly
                Me.radQuarterly.Checked = True

                vstrFrequency = "Quarterly"
                Me.fraPayslipdate.Enabled = True
                Me.fraPayPeriod.Enabled = False

                ' Date-based frequencies start from fixed default texts, which the company month
                ' records may replace further down.
                Me.mecStartDate.Text = "06/04/2017"
                Me.mecEndDate.Text = "05/04/" & Year("2018-04-05")

            Case qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                Me.radHalfYearly.Checked = True

                vstrFrequency = "Half-Yearly"
                Me.fraPayslipdate.Enabled = True
                Me.fraPayPeriod.Enabled = False
                Me.mecStartDate.Text = "06/04/2017"
                Me.mecEndDate.Text = "05/04/" & Year("2018-04-05")

            Case qgPayFrequencyEnum.qgPayFrequencyAnnually
                Me.radAnnual.Checked = True

                vstrFrequency = "Annual"
                Me.fraPayslipdate.Enabled = True
                Me.fraPayPeriod.Enabled = False
                Me.mecStartDate.Text = "06/04/2017"
                Me.mecEndDate.Text = "05/04/" & Year("2018-04-05")

        End Select
        ' The action is fixed to close here, so the period found below is treated as the one to
        ' close.
        vlngAction = qgPayActionEnum.qgPayActionClose

        objDataItem = CType(Me.cboSection.Items.Item(Me.cboSection.SelectedIndex), DataItem)
        ' Looks for the most common period for the selected section key; -1 means none was found.
        vblnRetVal = GetMostPopularPayPeriodForPayFreq(vstrFrequency, vlngMostPopularPayPeriod, vlngAction, CInt(objDataItem.ID))

        If vlngFKCompanyPayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly Then

            ' For quarterly, the end month is the period found, or 3 when none was found.
            If vlngMostPopularPayPeriod = -1 Or vlngMostPopularPayPeriod = 0 Then

                vlngMostPopularPayPeriod = 3
                vlngStartPeriod = 1
                vlngEndPeriod = 3
            Else
                vlngEndPeriod = vlngMostPopularPayPeriod
            End If
            ' The start is always two months before the end, so period 9 gives months 7 to 9.
            vlngStartPeriod = vlngEndPeriod - 2

        ElseIf vlngFKCompanyPayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly Then
            ' For half-yearly, no period, 0 or 6 gives months 1 to 6, and any other period gives
            ' months 7 to 12. The period passed on is 6 in both cases.
            If vlngMostPopularPayPeriod = -1 Or vlngMostPopularPayPeriod = 0 Or vlngMostPopularPayPeriod = 6 Then

                vlngMostPopularPayPeriod = 6
                vlngStartPeriod = 1
                vlngEndPeriod = 6
            Else

                vlngMostPopularPayPeriod = 6
                vlngStartPeriod = 7
                vlngEndPeriod = 12
            End If

        ElseIf vlngFKCompanyPayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually Then

            ' Annual always covers months 1 to 12.
            vlngMostPopularPayPeriod = 12
            vlngStartPeriod = 1
            vlngEndPeriod = 12

        End If

        If vlngFKCompanyPayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly Or vlngFKCompanyPayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually Or vlngFKCompanyPayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly Then
            If vlngAction = qgPayActionEnum.qgPayActionPay Then
                If vlngFKCompanyPayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly Then
                    If vlngStartPeriod < 10 Then
                        vlngStartPeriod = vlngStartPeriod + 3
                    End If
                    If vlngEndPeriod < 10 Then
                        vlngEndPeriod = vlngEndPeriod + 3
                    End If
                ElseIf vlngFKCompanyPayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly Then
                    If vlngStartPeriod = 1 And vlngEndPeriod = 6 Then
                        vlngStartPeriod = 7
                        vlngEndPeriod = 12
                    End If

                End If

            End If

            ' The start text comes from the start month's first day and the end text from the end
            ' month's last day. Months the company has no record for leave the defaults in place.
            If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyMonth", "Company", gobjGlobalData.CurrentCompany.PKCompany, objcompanyMonths, "") Then

                For Each objCompanyMonth In objcompanyMonths.CollectionObj

                    If objCompanyMonth.MonthNumber = vlngStartPeriod Then

                        Me.mecStartDate.Text = objCompanyMonth.MonthStartDate
                    ElseIf objCompanyMonth.MonthNumber = vlngEndPeriod Then
                        Me.mecEndDate.Text = objCompanyMonth.MonthEndDate

                    End If

                Next
            End If

            ' Moves the start up to the fixed earliest start text if it is earlier, comparing
            ' through CDate2Julian.
            With Me.mecStartDate
                If CDate2Julian(.Text) < CDate2Julian("06/04/2017") Then
                    Me.mecStartDate.Text = "06/04/2017"
                End If
            End With

            ' Only non-empty masks are converted to dates for the count.
            If Me.mecStartDate.Text <> DateEmpty() Then vdtmStartDate = CDate(Me.mecStartDate.Text)
            If Me.mecEndDate.Text <> DateEmpty() Then vdtmEndDate = CDate(Me.mecEndDate.Text)
        End If

        ' Only the period-based frequencies can still be -1 here, because the date-based branches
        ' replace it. In that case the user is warned, and Continue and the frequency frame are
        ' disabled.
        If vlngMostPopularPayPeriod = -1 Then
            DisplayWarningMessage("All employees must be of the same pay period to do a pay all.")
            Me.cmdContinue.Enabled = False
            Me.fraPayFrequency.Enabled = False
        Else
            ' PopulatePayPeriodCombo returns True, so the count runs. Close All is chosen when the
            ' period found is not 0, Pay All when it is 0.
            If PopulatePayPeriodCombo(vlngAction, vlngMostPopularPayPeriod) Then
                If vlngAction = qgPayActionEnum.qgPayActionClose And vlngMostPopularPayPeriod <> 0 Then
                    Me.optCloseAll.Checked = True
                Else
                    Me.optPayAll.Checked = True
                End If

                objDataItem = CType(Me.cboSection.Items.Item(Me.cboSection.SelectedIndex), DataItem)

                Call GetCompanyCount(vlngAction, vlngMostPopularPayPeriod, vstrFrequency, CInt(objDataItem.ID), vdtmStartDate, vdtmEndDate)
            End If

        End If

        SetPayPeriodandFrequency = True

        Exit Function

SetPayPeriodandFrequency_Err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.SetPayPeriodandFrequency"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Clears the selection of each company in the list.
    ''' </summary>
    Private Sub cmdDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeselectAll.Click
        Dim lngCount As Integer
        On Error GoTo cmdDeselect_All_Click_err

        For lngCount = 0 To Me.lstCompany.Items.Count - 1
            Me.lstCompany.SetSelected(lngCount, False)
        Next

        Exit Sub

cmdDeselect_All_Click_err:
        Dim objErr As ErrObject = Err()
        If UCase(objErr.Source) = UCase(My.Application.Info.Title) Then objErr.Source = "frmPaySelection.cmdDeselectAll_Click"
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Keeps the shared exclude-on-hold flag equal to the check box.
    ''' </summary>
    Private Sub chkExcludeOnHold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExcludeOnHold.CheckedChanged
        If Me.chkExcludeOnHold.CheckState = CheckState.Checked Then
            gobjGlobalData.ExcludeOnHold = True
        Else
            gobjGlobalData.ExcludeOnHold = False
        End If

    End Sub

    ''' <summary>
    ''' Acts when the annual option becomes checked. It covers months 1 to 12 whatever period is
    ''' found, replaces the default dates with the company's month 1 start and month 12 end, and
    ''' keeps the start at or after the fixed earliest text. It then refreshes the action option and
    ''' counts by date range.
    ''' </summary>
    Private Sub radAnnual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAnnual.CheckedChanged

        Dim vblnRetVal As Boolean
        Dim vlngMostPopularPayPeriod As Integer
        Dim vlngStartPeriod As Long
        Dim vlngEndPeriod As Long
        Dim objcompanyMonths As VELRERIX.clsCompanyMonths
        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim vdtmStartDate As Date
        Dim vdtmEndDate As Date
        Dim vlngAction As modEnums.qgPayActionEnum

        If CBool(sender.Checked) Then

            vdtmStartDate = "01/01/1800"
            vdtmEndDate = "01/01/1800"
            objcompanyMonths = New VELRERIX.clsCompanyMonths

            On Error GoTo opt4Weekly_Click_err

            If Populated Then
                If optCloseAll.Checked Then
                    vlngAction = qgPayActionEnum.qgPayActionClose
                Else
                    vlngAction = qgPayActionEnum.qgPayActionPay
                End If

                ' The returned period is overwritten with 12 just below.
                vblnRetVal = GetMostPopularPayPeriodForPayFreq("Annual", vlngMostPopularPayPeriod, vlngAction, 0)

                vlngMostPopularPayPeriod = 12
                vlngStartPeriod = 1
                vlngEndPeriod = 12

                Me.mecStartDate.Text = "06/04/2017"
                Me.mecEndDate.Text = "05/04/" & Year("2018-04-05")

                If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyMonth", "Company", gobjGlobalData.CurrentCompany.PKCompany, objcompanyMonths, "") Then

                    For Each objCompanyMonth In objcompanyMonths.CollectionObj

                        If objCompanyMonth.MonthNumber = vlngStartPeriod Then

                            ' Month 1 gives the start text and month 12 the end text.
                            Me.mecStartDate.Text = objCompanyMonth.MonthStartDate
                        ElseIf objCompanyMonth.MonthNumber = vlngEndPeriod Then
                            Me.mecEndDate.Text = objCompanyMonth.MonthEndDate

                        End If

                    Next
                End If

                With Me.mecStartDate
                    If CDate2Julian(.Text) < CDate2Julian("06/04/2017") Then
                        Me.mecStartDate.Text = "06/04/2017"
                    End If
                End With

                If Me.mecStartDate.Text <> DateEmpty() Then vdtmStartDate = CDate(Me.mecStartDate.Text)
                If Me.mecEndDate.Text <> DateEmpty() Then vdtmEndDate = CDate(Me.mecEndDate.Text)

                ' For a date-based option this call only sets the action option and the Continue
                ' state; the combos are left as they are.
                PopulatePayPeriodCombo(vlngAction, vlngMostPopularPayPeriod)

                Call GetCompanyCount(vlngAction, vlngMostPopularPayPeriod, "Annual", gobjGlobalData.CurrentUser.FKCurrentSection, vdtmStartDate, vdtmEndDate)
                Me.fraPayslipdate.Enabled = True
                Me.fraPayPeriod.Enabled = False

            End If

            Exit Sub

opt4Weekly_Click_err:
            Dim objErr As ErrObject = Err()
            If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.opt4Weekly_Click"
            objErr.Raise(Err.Number, objErr.Source, Err.Description)

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Acts when quarterly becomes checked. It finds the quarter end, moves one quarter on for a
    ''' pay, loads the matching month dates and counts by date range.
    ''' </summary>
    Private Sub radQuarterly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radQuarterly.CheckedChanged
        Dim vblnRetVal As Boolean
        Dim vlngMostPopularPayPeriod As Integer
        Dim vlngStartPeriod As Long
        Dim vlngEndPeriod As Long
        Dim objcompanyMonths As VELRERIX.clsCompanyMonths
        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim vdtmStartDate As Date
        Dim vdtmEndDate As Date
        Dim vlngAction As modEnums.qgPayActionEnum

        If CBool(sender.Checked) Then

            vdtmStartDate = "01/01/1800"
            vdtmEndDate = "01/01/1800"
            objcompanyMonths = New VELRERIX.clsCompanyMonths

            On Error GoTo opt4Weekly_Click_err

            If Populated Then
                If optCloseAll.Checked Then
                    vlngAction = qgPayActionEnum.qgPayActionClose
                Else
                    vlngAction = qgPayActionEnum.qgPayActionPay
                End If

                vblnRetVal = GetMostPopularPayPeriodForPayFreq("Quarterly", vlngMostPopularPayPeriod, vlngAction, 0)
                ' No period or 0 gives the first quarter, months 1 to 3; otherwise the quarter
                ' ends at the period found.
                If vlngMostPopularPayPeriod = -1 Or vlngMostPopularPayPeriod = 0 Then
                    vlngMostPopularPayPeriod = 3
                    vlngStartPeriod = 1
                    vlngEndPeriod = 3
                Else
                    vlngEndPeriod = vlngMostPopularPayPeriod
                End If
                vlngStartPeriod = vlngEndPeriod - 2
                ' For a pay, each end moves on three months while it is below 10. Period 6 goes
                ' from 4 to 6 to 7 to 9, period 9 from 7 to 9 to 10 to 12, and period 12 stays at
                ' 10 to 12.
                If vlngAction = qgPayActionEnum.qgPayActionPay Then
                    If vlngStartPeriod < 10 Then

                        vlngStartPeriod = vlngStartPeriod + 3
                    End If

                    If vlngEndPeriod < 10 Then

                        vlngEndPeriod = vlngEndPeriod + 3
                    End If

                End If

                ' Fixed defaults, kept only when the company has no record for the chosen month.
                Me.mecStartDate.Text = "06/04/2017"
                Me.mecEndDate.Text = "05/04/" & Year("2018-04-05")

                If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyMonth", "Company", gobjGlobalData.CurrentCompany.PKCompany, objcompanyMonths, "") Then

                    For Each objCompanyMonth In objcompanyMonths.CollectionObj

                        If objCompanyMonth.MonthNumber = vlngStartPeriod Then
                            Me.mecStartDate.Text = objCompanyMonth.MonthStartDate
                        ElseIf objCompanyMonth.MonthNumber = vlngEndPeriod Then
                            Me.mecEndDate.Text = objCompanyMonth.MonthEndDate

                        End If

                    Next
                End If

                With Me.mecStartDate
                    If CDate2Julian(.Text) < CDate2Julian("06/04/2017") Then
                        Me.mecStartDate.Text = "06/04/2017"
                    End If
                End With

                If Me.mecStartDate.Text <> DateEmpty() Then vdtmStartDate = CDate(Me.mecStartDate.Text)
                If Me.mecEndDate.Text <> DateEmpty() Then vdtmEndDate = CDate(Me.mecEndDate.Text)

                ' Passes the period found, not the shifted month range.
                PopulatePayPeriodCombo(vlngAction, vlngMostPopularPayPeriod)

                Call GetCompanyCount(vlngAction, vlngMostPopularPayPeriod, "Quarterly", gobjGlobalData.CurrentUser.FKCurrentSection, vdtmStartDate, vdtmEndDate)

                Me.fraPayslipdate.Enabled = True
                Me.fraPayPeriod.Enabled = False

            End If

            Exit Sub

opt4Weekly_Click_err:
            Dim objErr As ErrObject = Err()
            If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.opt4Weekly_Click"
            objErr.Raise(Err.Number, objErr.Source, Err.Description)

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Acts when half-yearly becomes checked. It picks the first or second half, moves to the
    ''' second half for a pay, loads the month dates and counts by date range.
    ''' </summary>
    Private Sub radHalfYearly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radHalfYearly.CheckedChanged

        Dim vblnRetVal As Boolean
        Dim vlngMostPopularPayPeriod As Integer
        Dim vlngStartPeriod As Long
        Dim vlngEndPeriod As Long
        Dim objcompanyMonths As VELRERIX.clsCompanyMonths
        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim vdtmStartDate As Date
        Dim vdtmEndDate As Date
        Dim vlngAction As modEnums.qgPayActionEnum

        If CBool(sender.Checked) Then

            vdtmStartDate = "01/01/1800"
            vdtmEndDate = "01/01/1800"
            objcompanyMonths = New VELRERIX.clsCompanyMonths

            On Error GoTo opt4Weekly_Click_err

            If Populated Then
                If optCloseAll.Checked Then
                    vlngAction = qgPayActionEnum.qgPayActionClose
                Else
                    vlngAction = qgPayActionEnum.qgPayActionPay
                End If

                vblnRetVal = GetMostPopularPayPeriodForPayFreq("Half-Yearly", vlngMostPopularPayPeriod, vlngAction, 0)
                If vlngMostPopularPayPeriod = -1 Or vlngMostPopularPayPeriod = 0 Or vlngMostPopularPayPeriod = 6 Then

                    vlngMostPopularPayPeriod = 6
                    vlngStartPeriod = 1
                    vlngEndPeriod = 6
                Else

                    vlngMostPopularPayPeriod = 6
                    vlngStartPeriod = 7
                    vlngEndPeriod = 12
                End If

                ' Recomputes the start as five months before the end, which gives 1 or 7.
                vlngStartPeriod = vlngEndPeriod - 5
                If vlngAction = qgPayActionEnum.qgPayActionPay Then
                    ' A pay in the first half moves on to months 7 to 12.
                    If vlngStartPeriod = 1 And vlngEndPeriod = 6 Then
                        vlngStartPeriod = 7
                        vlngEndPeriod = 12
                    End If

                End If

                Me.mecStartDate.Text = "06/04/2017"
                Me.mecEndDate.Text = "05/04/" & Year("2018-04-05")

                If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyMonth", "Company", gobjGlobalData.CurrentCompany.PKCompany, objcompanyMonths, "") Then

                    For Each objCompanyMonth In objcompanyMonths.CollectionObj

                        If objCompanyMonth.MonthNumber = vlngStartPeriod Then

                            Me.mecStartDate.Text = objCompanyMonth.MonthStartDate
                        ElseIf objCompanyMonth.MonthNumber = vlngEndPeriod Then
                            Me.mecEndDate.Text = objCompanyMonth.MonthEndDate

                        End If

                    Next
                End If

                With Me.mecStartDate
                    If CDate2Julian(.Text) < CDate2Julian("06/04/2017") Then
                        Me.mecStartDate.Text = "06/04/2017"
                    End If
                End With

                If Me.mecStartDate.Text <> DateEmpty() Then vdtmStartDate = CDate(Me.mecStartDate.Text)
                If Me.mecEndDate.Text <> DateEmpty() Then vdtmEndDate = CDate(Me.mecEndDate.Text)

                PopulatePayPeriodCombo(vlngAction, vlngMostPopularPayPeriod)

                Call GetCompanyCount(vlngAction, vlngMostPopularPayPeriod, "Half-Yearly", gobjGlobalData.CurrentUser.FKCurrentSection, vdtmStartDate, vdtmEndDate)

                Me.fraPayslipdate.Enabled = True
                Me.fraPayPeriod.Enabled = False

            End If

            Exit Sub

opt4Weekly_Click_err:
            Dim objErr As ErrObject = Err()
            If UCase(objErr.Source) = "NORSAVEL" Then objErr.Source = "frmPaySelection.radHalfYearly_CheckedChanged"
            objErr.Raise(Err.Number, objErr.Source, Err.Description)

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Selects the masked text through SelectMaskedEditText on entry; GotFocus does the same.
    ''' </summary>
    Private Sub mecStartDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecStartDate.Enter

        SelectMaskedEditText(mecStartDate, 0)

    End Sub

    Private Sub mecStartDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecStartDate.GotFocus

        SelectMaskedEditText(mecStartDate, 0)

    End Sub

    ''' <summary>
    ''' Checks the start date when focus leaves the box. The text must form a real date, fall within
    ''' the tax year, and not be after the end date when one has been entered. Any failure sets
    ''' e.Cancel and puts focus back in the box.
    ''' </summary>
    Private Sub mecStartDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecStartDate.Validating

        Dim vblnIsValid As Boolean
        vblnIsValid = True

        Dim vstrTaxYearStartDate As String
        vstrTaxYearStartDate = ""
        ' Only the first four characters of TaxYear are passed as the tax year.
        vstrTaxYearStartDate = LeftString(gobjGlobalData.TaxYear, 4)

        Dim vstrDate As String
        If Me.mecStartDate.Text <> DateEmpty() Then

            vstrDate = Me.mecStartDate.Text
            ' The first two characters, characters four and five, and the last four are put in
            ' year, month, day order, joined by the date separator, before IsDate is called.
            vstrDate = RightString(vstrDate, 4) & DateSeparator() & Mid(vstrDate, 4, 2) & DateSeparator() & LeftString(vstrDate, 2)

            If IsDate(vstrDate) = False Then

                DisplayValidationMessage("Invalid Date")
                vblnIsValid = False
            ElseIf IsDateWithinTaxYear(vstrTaxYearStartDate, CDate(Me.mecStartDate.Text)) = False Then

                ' QPay mode only changes the wording; the check fails either way.
                If gobjGlobalData.CurrentUser.QPayMode = False Then
                    DisplayValidationMessage("Start Date must be within selected tax year.")
                Else
                    DisplayValidationMessage("Start Date must be within current tax year.")
                End If
                vblnIsValid = False
            ElseIf True = (Me.mecEndDate.Text <> DateEmpty()) Then

                Dim vlngStart As Integer
                Dim vlngEnd As Integer

                vlngStart = CDate2Julian(Me.mecStartDate.Text)

                vlngEnd = CDate2Julian(Me.mecEndDate.Text)

                ' Compared through CDate2Julian; equal dates pass.
                If vlngStart > vlngEnd Then
                    DisplayValidationMessage("Start Date must be before End Date.")
                    vblnIsValid = False
                End If
            End If
            If Not vblnIsValid Then
                e.Cancel = True
                If Me.mecStartDate.Enabled Then
                    SelectMaskedEditText(Me.mecStartDate, 0)
                    Me.mecStartDate.Focus()

                End If

            End If
        Else
            ' An empty box shows a message but leaves e.Cancel unset, so focus still moves on.
            Dim vstrMessage As String
            vstrMessage = "You must enter a Start date."
            DisplayInformationMessage(vstrMessage)
            vblnIsValid = False

        End If

    End Sub

    Private Sub mecEndDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecEndDate.Enter

        SelectMaskedEditText(mecEndDate, 0)

    End Sub

    Private Sub mecEndDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecEndDate.GotFocus

        SelectMaskedEditText(mecEndDate, 0)

    End Sub

    ''' <summary>
    ''' Mirrors the start date check for the end date, comparing against the start date when that
    ''' box is filled.
    ''' </summary>
    Private Sub mecEndDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecEndDate.Validating

        Dim vblnIsValid As Boolean
        vblnIsValid = True

        Dim vstrTaxYearStartDate As String
        vstrTaxYearStartDate = ""
        vstrTaxYearStartDate = LeftString(gobjGlobalData.TaxYear, 4)

        Dim vstrDate As String
        If Me.mecEndDate.Text <> DateEmpty() Then

            vstrDate = Me.mecEndDate.Text
            vstrDate = RightString(vstrDate, 4) & DateSeparator() & Mid(vstrDate, 4, 2) & DateSeparator() & LeftString(vstrDate, 2)

            If IsDate(vstrDate) = False Then

                DisplayValidationMessage("Invalid Date")
                vblnIsValid = False
            ElseIf IsDateWithinTaxYear(vstrTaxYearStartDate, CDate(Me.mecEndDate.Text)) = False Then

                If gobjGlobalData.CurrentUser.QPayMode = False Then
                    DisplayValidationMessage("End Date must be within selected tax year.")
                Else
                    DisplayValidationMessage("End Date must be within current tax year.")
                End If
                vblnIsValid = False

            ElseIf True = (Me.mecStartDate.Text <> DateEmpty()) Then

                Dim vlngStart As Integer
                Dim vlngEnd As Integer

                vlngStart = CDate2Julian(Me.mecStartDate.Text)

                vlngEnd = CDate2Julian(Me.mecEndDate.Text)

                ' Equal start and end dates pass.
                If vlngStart > vlngEnd Then

                    DisplayValidationMessage("Start Date must be before End Date.")
                    vblnIsValid = False
                End If

            End If
            If Not vblnIsValid Then
                e.Cancel = True
                If Me.mecEndDate.Enabled Then
                    SelectMaskedEditText(Me.mecEndDate, 0)
                    Me.mecEndDate.Focus()

                End If

            End If
        Else
            Dim vstrMessage As String
            ' As with the start date, an empty box shows a message without setting e.Cancel.
            vstrMessage = "You must enter an End date."
            DisplayInformationMessage(vstrMessage)
            vblnIsValid = False

        End If

    End Sub

    Private Sub fraProcess_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraProcess.Enter

    End Sub

    Private Sub fraProcess_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles fraProcess.Layout

    End Sub

    ''' <summary>
    ''' The worker-type options take effect only when Continue reads them.
    ''' </summary>
    Private Sub optProcessPAYEOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optProcessPAYEOnly.CheckedChanged

    End Sub
End Class
