' Lets the user submit FPS or EPS documents for the RTI-enabled companies they select, over a
' pay-period range or a single EPS month. Load calls Initialise, which lays out the form, fills
' the company list and runs PopulateForm. PopulateForm picks the mode from the caption, fills the
' sections, then sets the frequency and periods through SetPayPeriodandFrequency. Populated stays
' False during this setup, so the change handlers skip their reloads. cmdContinue_Click makes each
' selected company gobjGlobalData.CurrentCompany in turn, calls SubmitRTIDocument, and afterwards
' restores the starting company and the global flags it set.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modEnums
Imports VELRERIX
Imports ADODB
Imports GalneRen.Payroll

Public Class frmGlobalRTI
    ''' <summary>
    ''' Prefix used when the handlers re-tag error sources; each handler adds its procedure name,
    ''' giving sources such as frmPaySelection.Initialise.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmPaySelection"
    Private Const mbln_DEBUG_MODE As Boolean = False

    ''' <summary>
    ''' Set False while controls are being filled and True once setup finishes. The section and
    ''' frequency handlers do nothing while it is False, so selections made in code during setup do
    ''' not trigger reloads.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mlngModificationMode As qgModificationModeEnum
    ''' <summary>
    ''' Records the frequency that PopulatePayPeriodCombo takes from whichever option button is
    ''' checked.
    ''' </summary>
    Private mlngPayFrequency As qgPayFrequencyEnum
    Private mstrFormCaption As String
    Private mblnDirtyCompanies As Boolean
    Private blnLastPayPeriod As Boolean
    ''' <summary>
    ''' True when the caption does not contain EPS. cmdContinue_Click reads it to choose between the
    ''' FPS period range and the single EPS month, and to decide whether EPSPhase2 runs for each
    ''' company.
    ''' </summary>
    Private mblnBuildFPS As Boolean
    ''' <summary>
    ''' Read only by PopulateSections, so it must be set before the form loads for the All entry to
    ''' appear in the section combo.
    ''' </summary>
    Private mblnAddAllSection As Boolean
    ''' <summary>
    ''' When a caller supplies a selection activity, the start period and pay frequency come from
    ''' it. Otherwise they come from the main form's tree selection, the level settings or the most
    ''' popular period.
    ''' </summary>
    Private mobjSelection As clsSelectionActivity
    Private mobjCompany As clsCompany
    ''' <summary>
    ''' Recordset of the companies the user may view. It stays open for the life of the form and is
    ''' closed before each reload and when the form closes.
    ''' </summary>
    Private mrstCompanys As Recordset

    ''' <summary>
    ''' Must be assigned before the form loads, because Initialise reads it through
    ''' SetPayPeriodandFrequency and SetPayPeriod.
    ''' </summary>
    Public Property SelectionActivity() As clsSelectionActivity
        Get
            SelectionActivity = mobjSelection
        End Get
        Set(ByVal Value As clsSelectionActivity)
            mobjSelection = Value
        End Set
    End Property

    Public Property AddAllSection() As Boolean
        Get
            AddAllSection = mblnAddAllSection
        End Get
        Set(ByVal Value As Boolean)
            mblnAddAllSection = Value
        End Set
    End Property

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

    ''' <summary>
    ''' PopulateForm switches to EPS mode when this caption contains the text EPS, so the caption
    ''' both labels the window and selects the submission type.
    ''' </summary>
    Public Property FormCaption() As String
        Get
            FormCaption = mstrFormCaption
        End Get
        Set(ByVal Value As String)
            mstrFormCaption = Value
        End Set
    End Property

    ''' <summary>
    ''' Called from the Load handler, to which all its errors are re-raised. Layout values are given
    ''' in twips and converted to pixels. The all-companies layout shows the company list and a
    ''' start/end period range. The single-company layout hides the list and the end period and
    ''' shrinks the form to 4950 by 4700 twips.
    ''' </summary>
    Public Function Initialise() As Boolean
        Dim vbliError As Boolean
        Dim objTempBatchInputs As VELRERIX.clsTempBatchInputs
        Dim vareTempBatchInput As Object
        Dim objTempBatchInput As VELRERIX.clsTempBatchInput
        Dim MousePointer As System.Windows.Forms.Cursor

        On Error GoTo PROC_ERR

        ' The previous cursor is kept so that both exit paths can restore it after the wait
        ' cursor.
        MousePointer = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' Copies the current company's on-hold exclusion into the global settings and clears any
        ' EPS year-end declaration left from an earlier run before the form is used.
        gobjGlobalData.ExcludeOnHold = gobjGlobalData.CurrentCompany.ExcludeOnHold
        gobjGlobalData.GlobalEPSYearEndDeclarations = False

        Call DisplayFormIcon(Me)
        ' Only the all-companies mode fills lstCompany here; the same flag decides the layout and
        ' whether the period label reads Start or Pay Period.
        If gobjGlobalData.PayAllCompanies Then
            Call PopulateCompanyListFaster()

            lstCompany.Visible = True
            fraPaySelection.Left = TwipsToPixelsXNET(3600)
            lblInfo.Top = TwipsToPixelsYNET(3240)
            lblInfo.Left = TwipsToPixelsXNET(120)
            Me.Height = TwipsToPixelsYNET(7000)
            lblTaxPeriodEnd.Visible = True
            cboToPayPeriod.Visible = True
            lblPayPeriod.Text = "Start"
        Else
            lstCompany.Visible = False
            fraPaySelection.Left = TwipsToPixelsXNET(50)
            fraPaySelection.Height = TwipsToPixelsYNET(4000)
            cmdContinue.Height = TwipsToPixelsYNET(435)
            cmdContinue.Left = TwipsToPixelsXNET(1800)
            cmdContinue.Top = TwipsToPixelsYNET(3100)
            cmdCancel.Height = TwipsToPixelsYNET(435)
            cmdCancel.Left = TwipsToPixelsXNET(3000)
            cmdCancel.Top = TwipsToPixelsYNET(3100)
            prgEmployeesProcessed.Left = TwipsToPixelsXNET(120)
            prgEmployeesProcessed.Top = TwipsToPixelsYNET(3650)
            Me.Width = TwipsToPixelsXNET(4950)
            Me.Height = TwipsToPixelsYNET(4700)

            lblTaxPeriodEnd.Visible = False
            cboToPayPeriod.Visible = False
            lblPayPeriod.Text = "Pay Period"
        End If
        Me.Text = FormCaption
        ' Places the second title at a top equal to the first title's height plus 100 twips,
        ' converting through twips so the offset does not depend on screen resolution.
        lblTitle2.Top = TwipsToPixelsYNET(PixelsToTwipsYNET(lblTitle.Height) + 100)

        lblTitle2.Text = "Select the action to be performed on all employees that can be processed for the required pay period."

        ' Cleared before PopulateForm so that selections made while filling the combos do not fire
        ' reloads. PopulateForm also sets and clears it, and it is set True again below once the
        ' batch check is done.
        Populated = False
        ' An empty company list means nothing can be submitted, so the cursor is restored and the
        ' form closes without populating anything.
        If lstCompany.Items.Count > 0 Then

            Call DisplayFormIcon(Me)
            Call PopulateForm()

            objTempBatchInputs = New VELRERIX.clsTempBatchInputs

            ' Warns about unprocessed temporary batch inputs for the current company. The loop
            ' exits on the first unprocessed entry, so several such batches still give a single
            ' message. The warning does not stop the form from opening.
            If gobjVELRERIX.TorteTecSelectTempBatchInputByCompany(gobjGlobalData.CurrentCompany.PKCompany, objTempBatchInputs) Then
                For Each vareTempBatchInput In objTempBatchInputs.CollectionObj
                    objTempBatchInput = DirectCast(vareTempBatchInput, VELRERIX.clsTempBatchInput)
                    With objTempBatchInput
                        If .Processed = False Then
                            DisplayWarningMessage("There is an unprocessed batch for this company.")
                            Exit For
                        End If
                    End With
                Next vareTempBatchInput
            End If

            ' The progress bar stays hidden until cmdContinue_Click sizes it and shows it for the
            ' selected companies.
            prgEmployeesProcessed.Dock = DockStyle.Bottom
            prgEmployeesProcessed.Visible = False

            Populated = True
            Cursor.Current = MousePointer

        Else
            Cursor.Current = MousePointer
            Me.Close()
        End If

        Initialise = vbliError

        Exit Function

PROC_ERR:

        ' Only errors whose source is still the NORSAVEL assembly are re-tagged. Errors from other
        ' components keep their own source.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "Initialise"

        ' Re-raising keeps the number and description, so the Load handler that called Initialise
        ' can show the error to the user.
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Chooses FPS or EPS mode and fills the sections, the pay frequency and periods, and the EPS
    ''' month list. The EPS month items are appended, so each call adds 1 to 12 again; Initialise is
    ''' the caller.
    ''' </summary>
    Private Sub PopulateForm()

        Dim vlngPayPeriod As Integer
        Dim vlngEPSPayPeriod As Integer

        On Error GoTo PROC_ERR

        Populated = False

        ' In EPS mode the EPS frame takes the FPS frame's position, so the two frames share one
        ' place on the form and only one is visible.
        If FormCaption.Contains("EPS") Then
            fraEPS.Visible = True
            fraEPS.Location = fraFPS.Location
            fraFPS.Visible = False
            mblnBuildFPS = False
        Else
            fraEPS.Visible = False
            fraFPS.Visible = True
            mblnBuildFPS = True
        End If

        ' Passes the user's current section so PopulateSections can preselect it. Populated is
        ' False here, so that selection only updates the description text.
        Call PopulateSections(gobjGlobalData.CurrentUser.FKCurrentSection)

        ' Must run after PopulateSections, because it reads the selected section item from
        ' cboSection.
        Call SetPayPeriodandFrequency()

        ' EPS periods are months of the tax year, so this combo offers 1 to 12 whatever the pay
        ' frequency.
        For vlngPayPeriod = 1 To 12
            cboEPSPayPeriod.Items.Add(CStr(vlngPayPeriod))
        Next

        cboEPSPayPeriod.SelectedIndex = 0

        ' A result of 13 shows a message asking for an Earlier Year Update for the tax year held
        ' in gobjGlobalData, and the form closes. Any other value becomes the selected EPS month.
        ' Choosing 12 enables the year-end declaration checkbox through its change handler.
        vlngEPSPayPeriod = GetEPSPeriod(Today)
        If vlngEPSPayPeriod = 13 Then
            Call DisplayWarningMessage("An Earlier Year Update message (EYU) must be provided for the " & gobjGlobalData.TaxYear & " tax year")
            Me.Close()
        Else
            cboEPSPayPeriod.Text = vlngEPSPayPeriod.ToString
        End If

        ' A fixed developer directory on the local drive turns on test mode. The test checkbox,
        ' the timestamp label and the timestamp field are shown, the checkbox is ticked and the
        ' timestamp defaults to today. Elsewhere these stay hidden and the field holds its empty
        ' mask, so cmdContinue_Click never enters its test branch.
        If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
            lblTimeStamp.Visible = True
            mecTimeStamp.Visible = True
            chkVSIPS.Visible = True
            chkVSIPS.CheckState = CheckState.Checked
            mecTimeStamp.Text = Today
            gobjGlobalData.TimeStamp = mecTimeStamp.Text
        Else
            chkVSIPS.Visible = False
            lblTimeStamp.Visible = False
            mecTimeStamp.Visible = False
            mecTimeStamp.Text = "__/__/____"
        End If

        Populated = True

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "PopulateForm"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Fills both period combos with every period of the checked frequency: 1 to 12 monthly, 1 to
    ''' 53 weekly, 1 to 54 two-weekly and 1 to 56 four-weekly. It then sets the default range
    ''' through PopulatePayWmCombosByPayFreq and enables Continue.
    ''' </summary>
    Private Function PopulatePayPeriodCombo(ByVal vlngPayAction As qgPayActionEnum, ByVal vlngMostPopularPayPeriod As Integer) As Boolean

        Dim vbliError As Boolean
        Dim vintMinPayPeriod As Integer
        Dim vintMaxPayPeriod As Integer
        Dim vintPeriodCount As Integer
        Dim vstrPayFrequencyDesc As String = ""

        On Error GoTo PROC_ERR

        vbliError = True
        ' Select Case True takes the first option button whose Checked is True. If none is
        ' checked, both bounds stay 0, so each combo gets the single entry 0 and the frequency
        ' description passed on is empty.
        Select Case True
            Case optMonthly.Checked
                mlngPayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                vintMinPayPeriod = 1
                vintMaxPayPeriod = 12
                vstrPayFrequencyDesc = "Monthly"
            Case optWeekly.Checked
                mlngPayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                vintMinPayPeriod = 1
                vintMaxPayPeriod = 53
                vstrPayFrequencyDesc = "Weekly"
            Case opt2Weekly.Checked
                mlngPayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                vintMinPayPeriod = 1
                vintMaxPayPeriod = 54
                vstrPayFrequencyDesc = "2-weekly"
            Case opt4Weekly.Checked
                mlngPayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                vintMinPayPeriod = 1
                vintMaxPayPeriod = 56
                vstrPayFrequencyDesc = "4-weekly"
        End Select

        ' Both lists are cleared first because this runs on every frequency change and every
        ' section reload.
        cboFromPayPeriod.Items.Clear()
        cboToPayPeriod.Items.Clear()

        For vintPeriodCount = vintMinPayPeriod To vintMaxPayPeriod
            cboFromPayPeriod.Items.Add(CStr(vintPeriodCount))
            cboToPayPeriod.Items.Add(CStr(vintPeriodCount))
        Next

        Call PopulatePayWmCombosByPayFreq(vstrPayFrequencyDesc)

        ' vbliError was set True above, so Continue is enabled and blnLastPayPeriod is False. The
        ' function returns True, which lets SetPayPeriodandFrequency go on to GetCompanyCount.
        If Not vbliError Then
            cmdContinue.Enabled = False
            blnLastPayPeriod = True
        Else
            cmdContinue.Enabled = True
            blnLastPayPeriod = False
        End If

        PopulatePayPeriodCombo = vbliError

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPaySelection.PopulatePayPeriodCombo"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Acts only when the user is in QPayMode. It picks the start period through SetPayPeriod, then
    ''' widens the range to cover a whole multi-week span. For 4-weekly, when SetPayPeriod returns
    ''' 8, To becomes 8 and From becomes 5, giving weeks 5 to 8. For 2-weekly with 8, From becomes
    ''' 7.
    ''' </summary>
    Function PopulatePayWmCombosByPayFreq(ByVal vstrPayFrequency As String) As Boolean

        Dim vintPayFrequency As Integer
        Dim vblnError As Boolean
        Dim vfrmMain As frmMain

        On Error GoTo PROC_ERR

        vblnError = False

        If gobjGlobalData.CurrentUser.QPayMode Then
            If cboFromPayPeriod.Enabled Then
                vfrmMain = CType(Application.OpenForms("frmMain"), frmMain)
                If SelectionActivity Is Nothing Then
                    ' Without a selection activity, the frequency key comes from the pay open on
                    ' the main form; with one, it comes from the activity. Despite its name,
                    ' vintPayFrequency receives the chosen start period through SetPayPeriod's
                    ' ByRef argument.
                    Call SetPayPeriod(vstrPayFrequency, vintPayFrequency, CInt(vfrmMain.Pay.FKLUPayFrequency))
                Else
                    Call SetPayPeriod(vstrPayFrequency, vintPayFrequency, SelectionActivity.ingFKLUPayFrequency)
                End If
            End If
            ' The end is set to the start before the start is lowered.
            ' cboFromPayPeriod_SelectedIndexChanged copies From into To whenever From is at or
            ' above To, so this order keeps the span intact.
            If cboToPayPeriod.Enabled Then
                'Set the end pay period
                If (vstrPayFrequency = "2-weekly" Or vstrPayFrequency = "4-weekly") Then
                    cboToPayPeriod.Text = cboFromPayPeriod.Text
                    Select Case vstrPayFrequency
                        Case "2-weekly"
                            ' The guard keeps the start at 1 or above: a 2-weekly period of 1, or
                            ' a 4-weekly period of 3 or less, stays a one-period range. If the
                            ' From combo was disabled, vintPayFrequency stays 0 and no adjustment
                            ' is made.
                            If vintPayFrequency > 1 Then
                                cboFromPayPeriod.Text = CStr(vintPayFrequency - 1)
                            End If
                        Case "4-weekly"
                            If vintPayFrequency > 3 Then
                                cboFromPayPeriod.Text = CStr(vintPayFrequency - 3)
                            End If
                    End Select
                Else
                    cboToPayPeriod.Text = cboFromPayPeriod.Text
                End If
            End If
        End If
        Exit Function

PROC_ERR:

        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "frmPaySelection." & "PopulatePayWmCombosByPayFreq"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Works out the start period, shows it in cboFromPayPeriod and returns it through
    ''' rlngMostPopularPayPeriod. The source is the selection activity's start period, the selected
    ''' employee's last pay week, or the most popular period for the frequency. For report 82 this
    ''' is replaced by the company's highest tax period for the frequency.
    ''' </summary>
    Function SetPayPeriod(ByVal vstrPayFrequency As String, ByRef rlngMostPopularPayPeriod As Integer, ByVal vlngPKLUPayFrequency As Integer) As Boolean
        '*** Finds most popular pay period for specified pay frequency ***
        Dim vlngPayPeriod2 As Integer
        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim vobjLUPayFrequencys As clsLUPayFrequencys
        Dim vobjLUPayFrequency As clsLUPayFrequency
        Dim objCompanyTwoWeek As clsCompanyTwoWeek
        Dim objCompanyFourWeek As clsCompanyFourWeek
        Dim objCompanyWeek As clsCompanyWeek

        Dim oTreeView As New TreeView
        Dim blnSystemDateForced As Boolean

        On Error GoTo PROC_ERR

        ' Without an activity, the period follows the main form's company tree. An employee node,
        ' whose name begins with Emp, uses that employee's last pay week, and a value of 0 becomes
        ' 1.
        If SelectionActivity Is Nothing Then

            Dim colForms As FormCollection = Application.OpenForms

            oTreeView = DirectCast(colForms.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany"), TreeView)
            Dim strSelectedNodeValue As String = oTreeView.SelectedNode.Name

            'with a node selected on the main form tree view the node name in formated as follows
            'node.name = "Emp" & qlngFundNumber & qlngNIStartWMNumber & qlngEmployeeNumber
            'the pay freq is taken from the selected nodes employee record

            If strSelectedNodeValue.Substring(0, 3) = "Emp" Then
                vlngPayPeriod2 = gobjGlobalData.CurrentEmployee.LastPayWM
                If vlngPayPeriod2 = 0 Then vlngPayPeriod2 = 1
            Else
                Call GetMostPopularPayPeriodForPayFreq(vstrPayFrequency, vlngPayPeriod2, qgPayActionEnum.qgPayActionNone, 0)
            End If

        Else
            vlngPayPeriod2 = SelectionActivity.intStartPayPeriod
        End If

        ' Report 82 takes the highest tax period stored for the company and frequency key,
        ' overriding whichever source was used above.
        If gObjReportValues.ReportId = 82 Then
            vlngPayPeriod2 = gobjVELRERIX.TorteTecSelectHighestTaxPeriodForPayFrequency(gobjGlobalData.CurrentCompany.PKCompany, vlngPKLUPayFrequency)
        End If

        ' For reports 82, 129, 133 and 170, a week-based period is turned into a month. The lookup
        ' row whose text matches the frequency is found. For weekly, 2-weekly or 4-weekly, the
        ' company's calendar of that kind is searched for the row whose WeekNumber equals the
        ' period, and ReturnMonthFromPayslipDate overwrites the period from that row's pay date.
        ' Monthly matches a row but skips the conversion.
        If gObjReportValues.ReportId = 82 Or gObjReportValues.ReportId = 129 Or gObjReportValues.ReportId = 133 Or gObjReportValues.ReportId = 170 Then
            vobjLUPayFrequencys = New clsLUPayFrequencys
            If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFldSelAll, vobjLUPayFrequencys, False, False) Then
                ' UseSystemDate is forced True only for the conversion. blnSystemDateForced tells
                ' the error handler to switch it back if a call below fails.
                gobjGlobalData.CurrentConfiguration.UseSystemDate = True
                blnSystemDateForced = True
                For Each vobjLUPayFrequency In vobjLUPayFrequencys.CollectionObj
                    If vobjLUPayFrequency.PayFrequency = vstrPayFrequency Then
                        If vobjLUPayFrequency.PayFrequency = "Weekly" Or vobjLUPayFrequency.PayFrequency = "2-weekly" Or vobjLUPayFrequency.PayFrequency = "4-weekly" Then
                            Select Case vobjLUPayFrequency.PayFrequency
                                Case "Weekly"
                                    objCompanyWeeks = New clsCompanyWeeks
                                    If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyWeeks) Then
                                        For Each objCompanyWeek In objCompanyWeeks.CollectionObj
                                            If objCompanyWeek.WeekNumber = vlngPayPeriod2 Then
                                                ' The pay date is rebuilt as a zero-padded
                                                ' day/month/year string before CDate turns it back
                                                ' into a date for the conversion call.
                                                Call ReturnMonthFromPayslipDate(CDate(Format(objCompanyWeek.PayDate.Day, "00") & "/" & Format(objCompanyWeek.PayDate.Month, "00") & "/" & objCompanyWeek.PayDate.Year), vlngPayPeriod2)
                                                Exit For
                                            End If
                                        Next
                                    End If
                                Case "2-weekly"
                                    objCompanyTwoWeeks = New clsCompanyTwoWeeks
                                    If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyTwoWeeks) Then
                                        For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj
                                            If objCompanyTwoWeek.WeekNumber = vlngPayPeriod2 Then
                                                Call ReturnMonthFromPayslipDate(CDate(Format(objCompanyTwoWeek.PayDate.Day, "00") & "/" & Format(objCompanyTwoWeek.PayDate.Month, "00") & "/" & objCompanyTwoWeek.PayDate.Year), vlngPayPeriod2)
                                                Exit For
                                            End If
                                        Next
                                    End If
                                Case "4-weekly"
                                    objCompanyFourWeeks = New clsCompanyFourWeeks
                                    If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyFourWeeks) Then
                                        For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj
                                            If objCompanyFourWeek.WeekNumber = vlngPayPeriod2 Then
                                                Call ReturnMonthFromPayslipDate(CDate(Format(objCompanyFourWeek.PayDate.Day, "00") & "/" & Format(objCompanyFourWeek.PayDate.Month, "00") & "/" & objCompanyFourWeek.PayDate.Year), vlngPayPeriod2)
                                                Exit For
                                            End If
                                        Next
                                    End If
                            End Select
                        End If
                        ' Only the first lookup row with the matching text is used.
                        Exit For
                    End If
                Next
                gobjGlobalData.CurrentConfiguration.UseSystemDate = False
                blnSystemDateForced = False
            End If
        End If

        ' Final limits per frequency: weekly below 1 becomes 1, monthly outside 1 to 12 becomes 1,
        ' 2-weekly below 1 becomes 2, and 4-weekly below 4 becomes 4. For example, a 4-weekly
        ' period of 2 is shown as 4. The matching option button is checked too, except for
        ' monthly.
        Select Case vstrPayFrequency
            Case "Weekly"
                optWeekly.Checked = True
                If vlngPayPeriod2 < 1 Then vlngPayPeriod2 = 1
            Case "Monthly"
                If vlngPayPeriod2 < 1 Or vlngPayPeriod2 > 12 Then vlngPayPeriod2 = 1
            Case "2-weekly"
                opt2Weekly.Checked = True
                If vlngPayPeriod2 < 1 Then vlngPayPeriod2 = 2
            Case "4-weekly"
                opt4Weekly.Checked = True
                If vlngPayPeriod2 < 4 Then vlngPayPeriod2 = 4
        End Select

        cboFromPayPeriod.Text = CStr(vlngPayPeriod2)
        rlngMostPopularPayPeriod = vlngPayPeriod2

        objCompanyWeeks = Nothing
        objCompanyWeek = Nothing
        objCompanyTwoWeeks = Nothing
        objCompanyTwoWeek = Nothing
        objCompanyFourWeeks = Nothing
        objCompanyFourWeek = Nothing
        SetPayPeriod = True

        Exit Function

PROC_ERR:
        ' Restores the system-date setting before re-raising, so a failure during the month
        ' conversion does not leave it on.
        If blnSystemDateForced Then gobjGlobalData.CurrentConfiguration.UseSystemDate = False
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "frmPaySelection.SetPayPeriod"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Clears every selection in the company list.
    ''' </summary>
    Private Sub chkDeselectAll_Click()
        Dim vlngCount As Integer

        On Error GoTo PROC_ERR

        For vlngCount = 0 To lstCompany.Items.Count - 1
            lstCompany.SetSelected(vlngCount, False)
        Next vlngCount

        Exit Sub

PROC_ERR:

        ' These selection helpers compare the error source with the application title rather than
        ' with the fixed assembly text used elsewhere.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = mstr_MODULE_NAME & "." & "chkDeselectAll"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Flips the selection of every company, so selected items become unselected and the rest
    ''' become selected.
    ''' </summary>
    Private Sub chkInverseSelection_Click()
        Dim lngItemCount As Integer

        On Error GoTo PROC_ERR

        ' loop through and select if not selected and if selected then remove selection
        For lngItemCount = 0 To lstCompany.Items.Count - 1
            If lstCompany.GetSelected(lngItemCount) = False Then
                lstCompany.SetSelected(lngItemCount, True)
            Else
                lstCompany.SetSelected(lngItemCount, False)
            End If
        Next

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = mstr_MODULE_NAME & "." & "chkInverseSelection"
        Call Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Keeps the range ordered after the start changes. If From is at or above To, To is raised to
    ''' From, so From 7 with To 5 gives 7 to 7. An empty To also takes From. Non-numeric text makes
    ''' CInt fail, and the error is re-raised.
    ''' </summary>
    Private Sub cboFromPayPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFromPayPeriod.SelectedIndexChanged

        On Error GoTo PROC_ERR

        If cboFromPayPeriod.Text <> "" And cboToPayPeriod.Text <> "" Then
            If CInt(cboFromPayPeriod.Text) >= CInt(cboToPayPeriod.Text) Then
                cboToPayPeriod.Text = cboFromPayPeriod.Text
            End If
        End If

        If cboToPayPeriod.Text = "" Then
            cboToPayPeriod.Text = cboFromPayPeriod.Text
        End If

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "cboFromPayPeriod_Click"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Shows the chosen section's description. Once setup is done, it also makes that section
    ''' current, reloads the company list for it and resets the frequency and periods. Before
    ''' Populated is True, as when PopulateSections selects the user's section, only the description
    ''' changes.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.SelectedIndexChanged
        ' Handles activities on the change of selected section

        Dim vobjSection As clsSections
        Dim vblnError As Boolean
        Dim vblnBureu As Boolean
        Dim vblnSpecialist As Boolean
        Dim dataItem As DataItem

        On Error GoTo PROC_ERR

        vobjSection = New clsSections
        dataItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)
        ' Despite its name, vblnError holds the lookup's success. True shows the first returned
        ' section's description; False clears the text.
        vblnError = gobjVELRERIX.TorteTecSelectEntity("Section", CInt(dataItem.ID), vobjSection)

        If vblnError Then
            txtDescription.Text = vobjSection.Item(1).Description
        Else
            txtDescription.Text = ""
        End If

        If Populated Then
            dataItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)
            Call SetNewCurrentSection(CInt(dataItem.ID))

            vblnBureu = gobjGlobalData.Bureau
            vblnSpecialist = gobjGlobalData.Specialist

            ' The reload comes before SetPayPeriodandFrequency. The company list reads
            ' cboSection's text to decide whether to show all companies, and the frequency step
            ' reads the new section's id.
            Call PopulateCompanyListFaster()

            Call SetPayPeriodandFrequency()

        End If

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "cboSection_Click"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Stops the end from going below the start by resetting To to From, so To 3 with From 6
    ''' becomes 6.
    ''' </summary>
    Private Sub cboToPayPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboToPayPeriod.SelectedIndexChanged

        On Error GoTo PROC_ERR

        If cboFromPayPeriod.Text <> "" And cboToPayPeriod.Text <> "" Then
            If CInt(cboToPayPeriod.Text) < CInt(cboFromPayPeriod.Text) Then
                cboToPayPeriod.Text = cboFromPayPeriod.Text
            End If
        End If

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "cboToPayPeriod_Click"

        ' Unlike most handlers here, this one displays the error instead of re-raising it, so a
        ' bad value does not propagate out of the event.
        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Runs the submission for every selected company. It raises the global FPS or EPS flag, forces
    ''' XML messages to be hidden, and checks test mode, the licence and the demo limits. It then
    ''' submits each company and finally restores the globals. The normal end and the error handler
    ''' both put back what was set at the start.
    ''' </summary>
    Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
        Dim vlngPayActionError As Integer
        Dim vlngWeek As Integer
        Dim vblnError As Boolean
        Dim total_processed As Integer
        Dim alert_warningCount As Integer
        Dim alert_anomaliesCount As Integer
        Dim vblnAlert As Boolean
        Dim vblnDirty As Boolean
        Dim strMessage As String
        Dim lngReportId As Long
        Dim objEmployees As clsEmployees
        Dim vblnError2 As Boolean
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim vlngPayFrequencyId As Long
        Dim objCompany As VELRERIX.clsCompany
        Dim objCompanies As VELRERIX.clsCompanys
        Dim vlngExistingCompanyPK As Integer
        Dim dataItem As DataItem
        Dim intSelectedItemCount As Integer
        Dim vlngCompanyPK As Integer
        Dim lngCounter As Integer
        Dim strPayFreq As String = ""
        Dim vblnHideXmlMsg As Boolean

        intSelectedItemCount = 0
        On Error GoTo PROC_ERR

        ' Copies the year-end declaration choice to the global settings. The checkbox can only be
        ' ticked when EPS month 12 is chosen.
        If chkYearEndDeclarations.Checked Then
            gobjGlobalData.GlobalEPSYearEndDeclarations = True
        Else : gobjGlobalData.GlobalEPSYearEndDeclarations = False
        End If

        ' Only one of the two submission flags is raised here. Both are cleared at the end of the
        ' routine and in the error handler.
        If mblnBuildFPS = True Then
            gobjGlobalData.GlobalFPSSubmission = True
        Else
            gobjGlobalData.GlobalEPSSubmission = True
        End If

        ' The user's own HideXMLMsg value is saved so it can be restored afterwards. It is forced
        ' True for the duration of the run.
        vblnHideXmlMsg = gobjGlobalData.CurrentUser.HideXMLMsg
        gobjGlobalData.CurrentUser.HideXMLMsg = True
        ' The list of company keys sharing a tax reference starts empty for this run.
        gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef = ""
        ' Test mode only. The test flag and the test submission address are set, and the timestamp
        ' defaults to today, then is replaced by the field's text when that is a valid date. An
        ' empty mask is cleared and keeps today. Any other invalid text shows a message, undoes
        ' the flags set so far and exits before any company is touched.
        If chkVSIPS.Visible = True Then
            If chkVSIPS.CheckState = CheckState.Checked Then
                gobjGlobalData.FBITest = True
                gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
                gobjGlobalData.TimeStamp = Today
                If IsDate(mecTimeStamp.Text) Then
                    gobjGlobalData.TimeStamp = mecTimeStamp.Text
                Else
                    If mecTimeStamp.Text = "  /  /" Then
                        mecTimeStamp.Text = ""
                    Else
                        DisplayValidationMessage("Invalid Timestamp.")
                        gobjGlobalData.CurrentUser.HideXMLMsg = vblnHideXmlMsg
                        gobjGlobalData.GlobalEPSYearEndDeclarations = False
                        gobjGlobalData.GlobalFPSSubmission = False
                        gobjGlobalData.GlobalEPSSubmission = False
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The cancel button reads Cancel and Continue is disabled while the run is in progress.
        ' The end of the routine turns them back into Close and enabled.
        cmdCancel.Text = "&Cancel"
        cmdContinue.Enabled = False

        Dim vdtmNow As Date
        vdtmNow = Today
        vblnDirty = True

        ' Marks that a pay selection run is in progress; it is reset to False at the end and in
        ' the error handler.
        gobjGlobalData.PaySelection = True

        '   ************************************************
        '   * If unregistered then check the demo cut off  *
        '   * periods.                                     *
        '   ************************************************

        If CDbl(LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1)) = 8 Then
            'do nothing
        ElseIf Year(vdtmNow) >= Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And _
        Month(vdtmNow) > Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And _
        gobjGlobalData.RegistrationDetails.LicenseExpiryDate <> #12:00:00 AM# Then

            ' The licence message shows when all of these hold: the first character of the third
            ' PIN group is not 8, the licence has a non-zero expiry date, the current year is at
            ' or after its year, and the current month is after its month. Expiry on 15 March with
            ' today 10 April of the same year gives 4 > 3, so the message shows and the routine
            ' exits.
            LicenseExpiredMessage()
            Exit Sub

        End If

        ' The demo check treats 1 January 1901 as already expired. When the trial has ended, the
        ' date is set to that value and saved to the configuration, so every later attempt also
        ' fails this test. The routine then falls through to the common cleanup.
        If gobjGlobalData.DemoMode And (CDate2Julian(gobjGlobalData.CurrentConfiguration.DemoEndDate) < CDate2Julian(vdtmNow) Or gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1901#) Then
            strMessage = "Your trial period has now ended. " & vbNewLine & _
            vbNewLine & _
            "In order to continue to use this software you " & vbNewLine & _
            "will need to purchase and enter a registration PIN."
            Call DisplayInformationMessage(strMessage)
            gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1901#
            Call gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
        Else

            ' Only the all-companies mode submits anything; otherwise the routine goes straight to
            ' the cleanup.
            If gobjGlobalData.PayAllCompanies Then

                'List Selected companies and pay then process
                If lstCompany.SelectedItems.Count > 0 Then

                    ' Year-end validation rows are purged first, so the report opened after the
                    ' loop starts from an empty table.
                    vblnError = gobjVELRERIX.TorteTecPurgeEntities("EOYValidation", vlngPayActionError)
                    gobjGlobalData.PayAllCompanies = True

                    vlngExistingCompanyPK = gobjGlobalData.CurrentCompany.PKCompany

                    'if submitting fps ensure cboFromPayPeriod and cboToPayPeriod are set correctly
                    If mblnBuildFPS = True Then
                        ' FPS uses the From to To range. EPS uses the chosen month as both start
                        ' and end, so month 4 gives start 4 and end 4.
                        gobjGlobalData.TaxPeriodStart = CInt(cboFromPayPeriod.Text)
                        gobjGlobalData.TaxPeriodEnd = CInt(cboToPayPeriod.Text)
                    Else
                        gobjGlobalData.TaxPeriodStart = CInt(cboEPSPayPeriod.Text)
                        gobjGlobalData.TaxPeriodEnd = CInt(cboEPSPayPeriod.Text)

                    End If

                    ' The bar counts companies, not employees. Its maximum is the number of
                    ' selected companies, and its value is set to the running count after each
                    ' one.
                    With prgEmployeesProcessed
                        .Minimum = 0
                        .Maximum = lstCompany.SelectedItems.Count
                        .Visible = True
                        .Value = .Minimum
                    End With

                    ' These uppercase labels are used both to look up the frequency key and for
                    ' the final-period test below.
                    If optWeekly.Checked Then
                        strPayFreq = "WEEKLY"
                    ElseIf opt2Weekly.Checked Then
                        strPayFreq = "2-WEEKLY"
                    ElseIf opt4Weekly.Checked Then
                        strPayFreq = "4-WEEKLY"
                    ElseIf optMonthly.Checked Then
                        strPayFreq = "MONTHLY"
                    End If

                    objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys

                    If gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFldSelAll, objLUPayFrequencys) Then

                        ' If the select returns False, the identify call is skipped and
                        ' vlngPayFrequencyId stays 0.
                        Call IdentifyLUPayFrequencyRecord(strPayFreq, objLUPayFrequencys, vlngPayFrequencyId)
                    End If

                    ' Keeps the company that was current when the run started. Each iteration
                    ' replaces the global current company, so this one is restored after the loop
                    ' and in the error handler.
                    objCompany = gobjGlobalData.CurrentCompany

                    ' Walks all items and acts only on selected ones, so intSelectedItemCount
                    ' equals the progress bar's maximum when the loop ends.
                    For lngCounter = 0 To lstCompany.Items.Count - 1
                        If lstCompany.GetSelected(lngCounter) Then
                            intSelectedItemCount = intSelectedItemCount + 1
                            dataItem = CType(lstCompany.Items(lngCounter), DataItem)
                            vlngCompanyPK = CInt(dataItem.ID)
                            objCompanies = New VELRERIX.clsCompanys
                            ' Each selected company becomes gobjGlobalData.CurrentCompany, because
                            ' the submission, anomaly and EPS routines read the company from
                            ' there.
                            If gobjVELRERIX.TorteTecSelectEntity("Company", vlngCompanyPK, objCompanies) Then
                                gobjGlobalData.CurrentCompany = objCompanies.Item(1)
                            End If
                            lblInfo.Text = "Building XML for company " & gobjGlobalData.CurrentCompany.ClientNumber & " " & gobjGlobalData.CurrentCompany.CompanyName
                            ' In QPayMode, a company whose calendar pay periods have not been
                            ' accepted is not submitted. An anomaly record asks the user to accept
                            ' the dates, and the alert flag makes the validation report open after
                            ' the loop.
                            If gobjGlobalData.CurrentCompany.PayPeriodsAccepted = False And gobjGlobalData.CurrentUser.QPayMode = True Then
                                total_processed = total_processed + 1
                                vblnError = InsertReportPayAnomalyRecord("", "", "Please check then Accept all Dates in the Calendar tab of the Company maintenance form before performing a calculation.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                vblnAlert = True
                            Else

                                ' The final submission flag is set when the end period is the last
                                ' of the year for its frequency: week 52 or 53, 2-weekly 54,
                                ' 4-weekly 56 or month 12. The test reads cboToPayPeriod even in
                                ' EPS mode.
                                objEmployees = New VELRERIX.clsEmployees

                                'when submitting the final pay period of the year mark it as the final submission
                                If ((strPayFreq = "WEEKLY" And cboToPayPeriod.Text = "52") Or (strPayFreq = "WEEKLY" And cboToPayPeriod.Text = "53") Or (strPayFreq = "2-WEEKLY" And cboToPayPeriod.Text = "54") Or (strPayFreq = "4-WEEKLY" And cboToPayPeriod.Text = "56") Or (strPayFreq = "MONTHLY" And cboToPayPeriod.Text = "12")) Then
                                    gobjGlobalData.FinalSubmission = True

                                Else : gobjGlobalData.FinalSubmission = False
                                End If
                                ' FPS sends the whole From to To range; EPS sends the single EPS
                                ' month as both bounds. When vblnError2 is True after the call,
                                ' the alert is raised.
                                If mblnBuildFPS = True Then
                                    Call SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_FPS, gobjGlobalData.CurrentCompany, vlngPayFrequencyId, CInt(cboFromPayPeriod.Text), CInt(cboToPayPeriod.Text), False, False, objEmployees, lngReportId, False, True, vblnError2, False, -1)
                                Else
                                    Call SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EPS, gobjGlobalData.CurrentCompany, vlngPayFrequencyId, CInt(cboEPSPayPeriod.Text), CInt(cboEPSPayPeriod.Text), False, False, objEmployees, lngReportId, False, True, vblnError2, False, -1)
                                End If
                                If vblnError2 Then
                                    vblnAlert = True
                                End If

                                alert_anomaliesCount = alert_anomaliesCount + total_processed
                                alert_warningCount = alert_warningCount + vlngWeek

                            End If
                            ' In EPS mode every selected company goes through EPSPhase2, including
                            ' one skipped for unaccepted dates. EPSPhase2 may switch a quarterly
                            ' payer to monthly and add to the anomaly count it is given.
                            If mblnBuildFPS <> True Then 'check for pay freq change
                                Call EPSPhase2(gobjGlobalData.CurrentCompany, alert_anomaliesCount)
                                If alert_anomaliesCount + total_processed > 0 Then
                                    vblnAlert = True
                                End If
                            End If
                        End If
                        prgEmployeesProcessed.Value = intSelectedItemCount
                    Next
                    ' Restores the starting company, so the validation report below runs for it
                    ' rather than for the last company submitted.
                    gobjGlobalData.CurrentCompany = objCompany

                    If vblnAlert Then
                        Call RunEOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany)
                    End If

                Else
                    DisplayValidationMessage("You must select at least one company.")
                End If
            End If
        End If
        ' Common cleanup, reached after a normal run, an ended demo or an empty selection. It
        ' re-enables the buttons, saves the configuration and resets every global flag set at the
        ' start.
        gobjGlobalData.PaySelection = False
        cmdContinue.Enabled = True
        Call SaveSelectCompanies()
        cmdCancel.Text = "&Close"
        gobjGlobalData.CurrentUser.HideXMLMsg = vblnHideXmlMsg
        gobjGlobalData.GlobalEPSYearEndDeclarations = False
        gobjGlobalData.GlobalFPSSubmission = False
        gobjGlobalData.GlobalEPSSubmission = False
        Exit Sub

PROC_ERR:

        ' Shows the error and repeats the cleanup, restoring the starting company only if it had
        ' been captured before the failure.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "cmdContinue_Click"

        Call DisplayErrorMessage(Err)
        If Not objCompany Is Nothing Then gobjGlobalData.CurrentCompany = objCompany
        gobjGlobalData.PaySelection = False
        cmdContinue.Enabled = True
        cmdCancel.Text = "&Close"
        gobjGlobalData.CurrentUser.HideXMLMsg = vblnHideXmlMsg
        gobjGlobalData.GlobalEPSYearEndDeclarations = False
        gobjGlobalData.GlobalFPSSubmission = False
        gobjGlobalData.GlobalEPSSubmission = False

    End Sub

    Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click

        Dim vlngCount As Integer

        On Error GoTo PROC_ERR

        ' loop through and select if not selected and if selected then remove selection
        For vlngCount = 0 To lstCompany.Items.Count - 1
            If lstCompany.GetSelected(vlngCount) = False Then
                lstCompany.SetSelected(vlngCount, True)
            Else
                lstCompany.SetSelected(vlngCount, False)
            End If
        Next vlngCount

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = mstr_MODULE_NAME & "." & "cmdInverseSelection_Click"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click

        Dim vlngCount As Integer

        On Error GoTo PROC_ERR

        For vlngCount = 0 To lstCompany.Items.Count - 1
            lstCompany.SetSelected(vlngCount, True)
        Next vlngCount

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = mstr_MODULE_NAME & "." & "cmdSelectAll_Click"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Clears the all-companies mode in the shared global data when the form closes, and closes the
    ''' company recordset if it is still open.
    ''' </summary>
    Private Sub frmGlobalRTI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        gobjGlobalData.PayAllCompanies = False
        If Not mrstCompanys Is Nothing Then
            If mrstCompanys.State = ADODB.ObjectStateEnum.adStateOpen Then mrstCompanys.Close()
        End If

    End Sub

    Private Sub frmGlobalRTI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens help for this form.
        If e.KeyCode = Keys.F1 Then ShowHelp(Me)
    End Sub

    Private Sub frmGlobalRTI_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo PROC_ERR

        ' Errors raised from Initialise and from the setup it drives end up here and are shown to
        ' the user.
        Initialise()

        Exit Sub
PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "Form_Load"
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The configuration is saved before closing, whichever text the button shows.
        Call SaveSelectCompanies()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads lstCompany from the companies the user can view, listing only rows marked RTI
    ''' enabled, and selects the current company. Initialise and the section handler both call it.
    ''' </summary>
    Private Sub PopulateCompanyListFaster()
        ' Description:    To populate company list
        Dim rstrCompanyNameClient As String
        Dim rstrCompanyNameNoClient As String
        Dim objCompanys As clsCompanys
        Dim vbliError As Boolean
        Dim vlngCountOfCompanys As Integer
        Dim MousePointer As System.Windows.Forms.Cursor
        Dim vblnDisplayAllCompanies As Boolean
        Dim vlngCompaniesSelected As Integer
        Dim vlngExistingCompanyPK As Integer
        Dim vlngExistingCompanyIndex As Integer
        Dim vlngTopIndex As Integer
        Dim vlngSelectCompanyCounter As Integer
        rstrCompanyNameClient = ""
        rstrCompanyNameNoClient = ""
        objCompanys = New clsCompanys
        vlngCountOfCompanys = 0
        vblnDisplayAllCompanies = False
        On Error GoTo PROC_ERR
        MousePointer = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' Any open recordset from an earlier load is closed before a new one replaces it.
        If Not mrstCompanys Is Nothing Then
            If mrstCompanys.State = ADODB.ObjectStateEnum.adStateOpen Then mrstCompanys.Close()
        End If
        mrstCompanys = New ADODB.Recordset

        ' The All entry sets the display-all flag that is passed to the company query.
        If cboSection.Text.ToUpper() = "ALL" Then
            vblnDisplayAllCompanies = True
        End If

        vbliError = ReturnCompaniesUserCanViewFaster(mrstCompanys, vblnDisplayAllCompanies)
        With lstCompany
            .Items.Clear()

            ' BOF and EOF both True means no rows, so the loop is skipped and the empty-list
            ' warning shows.
            If Not (mrstCompanys.BOF And mrstCompanys.EOF) Then
                mrstCompanys.MoveFirst()

                ' Taken from the first row before the RTI filter, so it can name a company that is
                ' not in the list. It is only used to load mobjCompany below.
                vlngExistingCompanyPK = CInt(mrstCompanys("lngPKCompany").Value)
                While mrstCompanys.EOF = False

                    vlngCountOfCompanys = vlngCountOfCompanys + 1

                    ' only load if the company is marked as RTI enabled
                    If mrstCompanys("blnRTIEnabled").Value = True Then

                        rstrCompanyNameClient = mrstCompanys("strClientNumber").Value
                        rstrCompanyNameNoClient = mrstCompanys("strCompanyName").Value

                        ' The display text depends on the configuration. Client-code mode shows
                        ' the client number alone, falling back to the name. Company-reference
                        ' mode shows the client number then the name, so C12 and Alpha give C12
                        ' Alpha. Otherwise the name comes first, giving Alpha C12, with the client
                        ' number alone when the name is empty. Each item keeps the company key as
                        ' its id.
                        If gobjGlobalData.CompanyClientCode Then
                            If (Len(rstrCompanyNameClient) > 0) Then
                                vlngTopIndex = .Items.Add(New DataItem(mrstCompanys("lngPKCompany").Value, rstrCompanyNameClient))
                            Else
                                vlngTopIndex = .Items.Add(New DataItem(mrstCompanys("lngPKCompany").Value, rstrCompanyNameNoClient))
                            End If
                        ElseIf gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
                            If (Len(rstrCompanyNameClient) > 0) Then
                                vlngTopIndex = .Items.Add(New DataItem(mrstCompanys("lngPKCompany").Value, rstrCompanyNameClient & " " & rstrCompanyNameNoClient))
                            Else
                                vlngTopIndex = .Items.Add(New DataItem(mrstCompanys("lngPKCompany").Value, rstrCompanyNameNoClient))
                            End If
                        Else
                            If (Len(rstrCompanyNameNoClient) > 0) Then
                                vlngTopIndex = .Items.Add(New DataItem(mrstCompanys("lngPKCompany").Value, rstrCompanyNameNoClient & " " & rstrCompanyNameClient))
                            Else
                                vlngTopIndex = .Items.Add(New DataItem(mrstCompanys("lngPKCompany").Value, rstrCompanyNameClient))
                            End If
                        End If

                        ' Remembers where the current company landed so it can be selected after
                        ' loading.
                        If mrstCompanys("lngPKCompany").Value = gobjGlobalData.CurrentCompany.PKCompany Then
                            vlngExistingCompanyIndex = vlngTopIndex
                        End If
                        vlngCompaniesSelected = vlngCompaniesSelected + 1
                    End If

                    mrstCompanys.MoveNext()
                    vlngSelectCompanyCounter = vlngSelectCompanyCounter + 1
                End While
            End If
            If .Items.Count > 0 Then
                ' An index of 0 and a company not found both end with the first item selected,
                ' since the remembered index starts at 0.
                If vlngExistingCompanyIndex > 0 Then
                    .SelectedIndex = vlngExistingCompanyIndex
                Else
                    .SelectedIndex = 0
                End If
            Else
                DisplayWarningMessage("No RTI companies selected")
            End If
        End With

        ' ADO can report -1 as RecordCount for cursors that cannot count rows, and in that case
        ' this load is skipped.
        If mrstCompanys.RecordCount > 0 Then
            objCompanys = New clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", vlngExistingCompanyPK, objCompanys) Then
                mobjCompany = objCompanys.Item(1)
            End If
        End If

        Cursor.Current = MousePointer

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "PopulateCompanyListFaster"
        Call Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Writes a company-level payment audit entry for the period chosen in cboFromPayPeriod, with
    ''' BulkProcess True around the write, and marks the main form as not calculated. Monthly gives
    ''' the name Month n; all weekly kinds give Week n. For example, 2-weekly with From 6 gives Week
    ''' 6 and the pay frequency text Week.
    ''' </summary>
    Private Function PayCompany(Optional ByRef rlngAnomaliesCount As Integer = 0, Optional ByRef rlngPaidCount As Integer = 0, Optional ByRef rlngClosedCount As Integer = 0, Optional ByRef rlngWarningsCount As Integer = 0) As Boolean
        Dim objEmployee As clsEmployee
        Dim objCompanys As FormCollection = Application.OpenForms
        Dim vfrmMain As frmMain

        On Error GoTo PROC_ERR

        vfrmMain = CType(objCompanys.Item("frmMain"), frmMain)

        Dim strFuturePayFrequency As String = ""
        Dim cPeriodName As String = ""

        With gobjGlobalData
            .BulkProcess = True
            .PaySelectionTaxWm = CInt(cboFromPayPeriod.Text)

            If optMonthly.Checked Then
                .PaySelectionPayFrequency = "Month"
                cPeriodName = "Month " & cboFromPayPeriod.Text
                strFuturePayFrequency = "Monthly"

            ElseIf optWeekly.Checked Then
                .PaySelectionPayFrequency = "Week"
                cPeriodName = "Week " & cboFromPayPeriod.Text
                strFuturePayFrequency = "Weekly"

            ElseIf opt2Weekly.Checked Then
                .PaySelectionPayFrequency = "Week"
                cPeriodName = "Week " & cboFromPayPeriod.Text
                strFuturePayFrequency = "2-weekly"

            ElseIf opt4Weekly.Checked Then
                .PaySelectionPayFrequency = "Week"
                cPeriodName = "Week " & cboFromPayPeriod.Text
                strFuturePayFrequency = "4-weekly"
            End If

            objEmployee = New clsEmployee
            ' The audit is written with the COMPANY level text, and a newly created employee
            ' object fills the employee argument.
            Call WriteAuditPayment(gobjGlobalData.CurrentCompany, objEmployee, "COMPANY", cPeriodName, "")

            vfrmMain.Calculated = False
            vfrmMain = Nothing

            .BulkProcess = False

        End With

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "PayCompany"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Maps the frequency text to its lookup key. It then asks the data layer how many companies
    ''' match the QPayMode setting, the period, the key, the section and whether the action is a
    ''' close. If no lookup row has exactly that text, the key stays 0.
    ''' </summary>
    Private Function GetCompanyCount(ByVal vlngPayAction As Integer, ByVal vlngMostPopularPayPeriod As Integer, ByVal vstrPayFrequency As String, ByVal vlngFKCurrentSection As Integer) As Integer

        Dim vblnFinalPay As Boolean
        Dim vblnError2 As Boolean
        Dim vlngLUPayFrequency As Integer
        Dim vobjLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim vobjLUPayFrequency As VELRERIX.clsLUPayFrequency
        Dim vlngCount As Integer

        On Error GoTo PROC_ERR

        ' Only the close action counts as a final pay.
        If vlngPayAction = qgPayActionEnum.qgPayActionClose Then
            vblnFinalPay = True
        Else
            vblnFinalPay = False
        End If

        vobjLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
        vblnError2 = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayfrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFldSelAll, vobjLUPayFrequencys, False, False)

        For Each vobjLUPayFrequency In vobjLUPayFrequencys.CollectionObj
            If vobjLUPayFrequency.PayFrequency = vstrPayFrequency Then
                vlngLUPayFrequency = vobjLUPayFrequency.PKLUPayFrequency
                Exit For
            End If
        Next vobjLUPayFrequency

        vlngCount = gobjVELRERIX.TorteTecSelectCompanyCount(gobjGlobalData.CurrentUser.QPayMode, vlngMostPopularPayPeriod, vlngLUPayFrequency, vblnFinalPay, vlngFKCurrentSection)
        GetCompanyCount = vlngCount

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "GetCompanyCount"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Saves the configuration only when client-code mode is on. The Boolean result comes back as
    ''' an Integer, so True gives -1 and False gives 0.
    ''' </summary>
    Private Function SaveSelectCompanies() As Integer
        Dim vblnError As Boolean

        On Error GoTo PROC_ERR

        If gobjGlobalData.CompanyClientCode = True Then
            vblnError = gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
        End If

        SaveSelectCompanies = vblnError

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "SaveSelectCompanies"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Shows the warning count in an information message, so 3 gives 3 Warnings. It opens report 50
    ''' when there are anomalies.
    ''' </summary>
    Private Function ShowAnomalyMessages(ByVal vlngTotalAnomaliesCount As Integer, ByVal vlngTotalPaidCount As Integer, ByVal vlngTotalClosedCount As Integer, ByVal vlngWarningsCount As Integer) As Integer
        Dim vblnError As Boolean
        Dim objReportValues As clsReportValues

        On Error GoTo PROC_ERR

        Dim msgWarning As String

        msgWarning = ""
        If vlngWarningsCount > 0 Then
            msgWarning = msgWarning & vlngWarningsCount & " Warnings"
        End If

        Call DisplayInformationMessage(msgWarning)

        If vlngTotalAnomaliesCount > 0 Then
            objReportValues = New clsReportValues
            objReportValues.ReportId = 50
            Call InitReport(objReportValues, Nothing)
            objReportValues = Nothing
        End If

        ShowAnomalyMessages = vblnError

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "ShowAnomalyMessages"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Fills cboSection with every section, optionally preceded by an All entry with id -99. It
    ''' then selects the entry whose id equals vlngCurrentSection. Index 0 is selected first as the
    ''' default; the loop then moves to any matching entry, and if several match, the last one wins.
    ''' </summary>
    Private Function PopulateSections(ByRef vlngCurrentSection As Integer) As Boolean

        Dim vblnError As Boolean
        Dim objSections As clsSections
        Dim colFields As Collection
        Dim colWhere As Collection
        Dim vlngCounter As Integer, dataItem As DataItem
        Dim MousePointer As System.Windows.Forms.Cursor
        Dim lngSectionPK As Long
        vblnError = False

        On Error GoTo PROC_ERR

        MousePointer = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        objSections = New clsSections
        colWhere = New Collection
        colWhere.Add("strSection")

        colFields = New Collection
        Dim vobjSection As New clsSection
        colFields.Add(vobjSection.Description)

        vblnError = gobjVELRERIX.TorteTecSelectEntities("Section", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFldSelAll, objSections, colWhere)
        With cboSection
            .Items.Clear()

            'Add All Item to combo
            If AddAllSection = True Then
                ' PopulateCompanyListFaster recognises this entry by its text, not by its id.
                cboSection.Items.Add(New DataItem(-99, "All"))
            End If

            If objSections.Count > 0 Then
                For Each vobjSection In objSections.CollectionObj
                    .Items.Add(New DataItem(vobjSection.PKSection, vobjSection.Section))
                Next
            End If

            ' Each SelectedIndex change raises cboSection_SelectedIndexChanged. During
            ' PopulateForm, Populated is False, so that handler only refreshes the description.
            .SelectedIndex = 0
            For vlngCounter = 0 To cboSection.Items.Count - 1
                dataItem = CType(cboSection.Items(vlngCounter), DataItem)
                lngSectionPK = CLng(dataItem.ID)
                If lngSectionPK = vlngCurrentSection Then

                    cboSection.SelectedIndex = vlngCounter
                End If
            Next
        End With

        Cursor.Current = MousePointer
        PopulateSections = True
        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "PopulateSections"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Recomputes the company count from the checked frequency, the From period and the selected
    ''' section. The action variable is not assigned here, so it carries its default value into
    ''' GetCompanyCount.
    ''' </summary>
    Private Function RecalculateTotals() As Boolean
        Dim vlngPayActionError As qgPayActionEnum
        Dim vlngPayPeriod As Integer
        Dim vstrPayFrequency As String = ""
        Dim dataItem As DataItem
        Dim vintCurrentSection As Integer

        On Error GoTo PROC_ERR

        If optMonthly.Checked Then
            vstrPayFrequency = "Monthly"

        ElseIf opt2Weekly.Checked Then
            vstrPayFrequency = "2-weekly"

        ElseIf opt4Weekly.Checked Then
            vstrPayFrequency = "4-weekly"

        ElseIf optWeekly.Checked Then
            vstrPayFrequency = "Weekly"

        End If

        vlngPayPeriod = CInt(cboFromPayPeriod.Text)

        dataItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)
        vintCurrentSection = CInt(dataItem.ID)
        Call GetCompanyCount(vlngPayActionError, vlngPayPeriod, vstrPayFrequency, vintCurrentSection)

        RecalculateTotals = True

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "RecalculateTotals"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Chooses the pay frequency and start period, checks the matching option button and fills the
    ''' period combos. Without a selection activity, the frequency comes from the level settings for
    ''' the current company and selected section, falling back to the company's own frequency when
    ''' that returns -1. With an activity, it comes from the activity. Unrecognised values default
    ''' to monthly.
    ''' </summary>
    Private Function SetPayPeriodandFrequency() As Boolean
        Dim vblnError As Boolean
        Dim dataItem As DataItem
        Dim vlngPayActionError As qgPayActionEnum
        Dim vlngPayPeriod As Integer
        Dim enumPayFrequency As qgPayFrequencyEnum
        Dim vstrPayFrequencyDesc As String

        On Error GoTo PROC_ERR
        dataItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)

        'Set the pay frequency according to the current level pay frequency
        If SelectionActivity Is Nothing Then

            enumPayFrequency = ReturnLevelPayFrequency(gobjGlobalData.WhereLevel1Field, gobjGlobalData.WhereLevel1Value, gobjGlobalData.WhereLevel2Field, gobjGlobalData.WhereLevel2Value, gobjGlobalData.WhereLevel3Field, gobjGlobalData.WhereLevel3Value, gobjGlobalData.CurrentCompany.PKCompany, CInt(dataItem.ID), 1)
            If enumPayFrequency = -1 Then
                enumPayFrequency = ReturnCompanyPayFrequency(gobjGlobalData.CurrentCompany.PKCompany)
            End If
        Else
            enumPayFrequency = SelectionActivity.enmPayFrequency
        End If
        Select Case enumPayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                ' Checking an option raises its CheckedChanged handler. When Populated is True, as
                ' after a section change, that handler also refills the combos before the steps
                ' below run again.
                optWeekly.Checked = True
                vstrPayFrequencyDesc = "Weekly"
            Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                opt2Weekly.Checked = True
                vstrPayFrequencyDesc = "2-weekly"
            Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                opt4Weekly.Checked = True
                vstrPayFrequencyDesc = "4-weekly"
            Case qgPayFrequencyEnum.qgPayFrequencyMonthly
                optMonthly.Checked = True
                vstrPayFrequencyDesc = "Monthly"
            Case Else
                optMonthly.Checked = True
                vstrPayFrequencyDesc = "Monthly"
        End Select

        vlngPayActionError = qgPayActionEnum.qgPayActionClose

        dataItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)

        vlngPayActionError = qgPayActionEnum.qgPayActionClose
        If SelectionActivity Is Nothing Then

            ' The period is the most popular one for the frequency within the selected section,
            ' using the close action. A result of -1 means employees are on different periods.
            vblnError = GetMostPopularPayPeriodForPayFreq(vstrPayFrequencyDesc, vlngPayPeriod, vlngPayActionError, CInt(dataItem.ID))
        Else
            vlngPayPeriod = SelectionActivity.intStartPayPeriod
        End If
        ' Mixed periods block the run: a warning shows, and both Continue and the frequency frame
        ' are disabled.
        If vlngPayPeriod = -1 Then
            Call DisplayWarningMessage("All employees must be of the same pay period to do a pay all.")
            cmdContinue.Enabled = False
            fraPayFrequency.Enabled = False
        Else

            vlngPayActionError = qgPayActionEnum.qgPayActionClose
            ' PopulatePayPeriodCombo returns True on success, so the company count follows.
            If PopulatePayPeriodCombo(vlngPayActionError, vlngPayPeriod) Then

                dataItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)

                Call GetCompanyCount(vlngPayActionError, vlngPayPeriod, vstrPayFrequencyDesc, CInt(dataItem.ID))
            End If
        End If

        SetPayPeriodandFrequency = True

        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "SetPayPeriodandFrequency"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Clears every selection in the company list.
    ''' </summary>
    Private Sub cmdDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeselectAll.Click

        Dim vlngCount As Integer

        On Error GoTo PROC_ERR

        For vlngCount = 0 To lstCompany.Items.Count - 1
            lstCompany.SetSelected(vlngCount, False)
        Next vlngCount

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = mstr_MODULE_NAME & "." & "cmdDeselectAll_Click"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Function BuildEPSXML() As Boolean

        On Error GoTo PROC_ERR

        BuildEPSXML = True
        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "BuildEPSXML"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Function EPSPhase1() As Boolean

        On Error GoTo PROC_ERR

        EPSPhase1 = True
        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "EPSPhase1"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' For a company paying quarterly, adds its total tax and total NI. Above 18000, the company is
    ''' switched to monthly with payment type 1, saved, counted as an anomaly and given a year-end
    ''' validation message. Tax of 12000 and NI of 7000 give 19000, so the company switches; exactly
    ''' 18000 stays quarterly.
    ''' </summary>
    Private Function EPSPhase2(ByVal vobjCompany As VELRERIX.clsCompany, ByRef rlngAnomaliesCount As Integer) As Boolean
        Dim vblnEPSError As Boolean = False
        Dim vstrClientCode As String
        Dim vdblNatIns As Double
        Dim vdblTax As Double
        Dim vdblTotalTax As Double
        Dim vobjEmployee As clsEmployee
        Dim msgAttention As String = ""

        'Check to see if total tax and total NI > 18000
        'If they are change quarterly to false
        vstrClientCode = ""

        On Error GoTo PROC_ERR

        If vobjCompany.HMRCPaymentQuarterly Then
            vblnEPSError = gobjVELRERIX.TALMEVIKSelectCompanyTotalTax(vobjCompany.PKCompany, vdblTax)

            ' Each call overwrites the previous result, so when no switch happens the function
            ' returns whatever the NI select returned.
            vblnEPSError = gobjVELRERIX.TALMEVIKSelectCompanyTotalNI(vobjCompany.PKCompany, vdblNatIns)

            vdblTotalTax = vdblTax + vdblNatIns

            If vdblTotalTax > 18000 Then
                vobjCompany.HMRCPaymentQuarterly = False
                vobjCompany.HMRCPayment = 1
                vblnEPSError = gobjVELRERIX.TorteTecUpdateEntity("Company", vobjCompany)

                rlngAnomaliesCount = rlngAnomaliesCount + 1

                ' The message names the company by client number when client codes are set,
                ' otherwise by name. It reads the global current company, which cmdContinue_Click
                ' has set to the same company.
                If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
                    vstrClientCode = gobjGlobalData.CurrentCompany.ClientNumber

                Else
                    vstrClientCode = gobjGlobalData.CurrentCompany.CompanyName
                End If

                msgAttention = vstrClientCode & " has been set to a monthly pay period."

                vobjEmployee = New clsEmployee
                vblnEPSError = InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, msgAttention)

                vblnEPSError = True

            End If

        End If

        EPSPhase2 = vblnEPSError
        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "EPSPhase2"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' For a company not paying quarterly, checks whether anyone was paid in the given month. When
    ''' the pay select between the month's dates returns False, an anomaly record says no employees
    ''' were paid, and the function returns True.
    ''' </summary>
    Private Function EPSPhase3(ByVal vobjCompany As VELRERIX.clsCompany, ByRef rlngAnomaliesCount As Integer, ByVal vintMonth As Integer) As Boolean
        Dim vblnEPSError As Boolean = False
        Dim vdtmDateFrom As Date
        Dim vdtmDateTo As Date
        Dim vrsPeriods As ADODB.Recordset
        Dim vstrClientCode As String
        Dim vstrMessage As String = ""

        vstrClientCode = ""

        On Error GoTo PROC_ERR
        'Zero Pay Declaration

        If Not vobjCompany.HMRCPaymentQuarterly Then
            'Get the month dates
            Call GetDateRangeFromMonthNumber(vintMonth, vdtmDateFrom, vdtmDateTo, False)
            vrsPeriods = New ADODB.Recordset

            If Not gobjVELRERIX.TALMEVIKSelectCompanyPayBetweenDates(vobjCompany.PKCompany, vdtmDateFrom, vdtmDateTo, vrsPeriods) Then
                If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
                    vstrClientCode = gobjGlobalData.CurrentCompany.ClientNumber
                Else
                    vstrClientCode = gobjGlobalData.CurrentCompany.CompanyName
                End If
                vstrMessage = vstrClientCode & " paid no employees in the month."
                vblnEPSError = InsertReportPayAnomalyRecord("", "", vstrMessage, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                vblnEPSError = True
            End If

        End If

        EPSPhase3 = vblnEPSError
        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "EPSPhase3"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' The quarterly counterpart of EPSPhase3. The date range is requested with True for a quarter,
    ''' and a False result from the pay select records that no employees were paid in the quarter.
    ''' </summary>
    Private Function EPSPhase4(ByVal vobjCompany As VELRERIX.clsCompany, ByRef rlngAnomaliesCount As Integer, ByVal vintMonth As Integer) As Boolean
        Dim vblnEPSError As Boolean = False
        Dim vdtmDateFrom As Date
        Dim vdtmDateTo As Date
        Dim vrsPeriods As ADODB.Recordset
        Dim vstrClientCode As String
        Dim vstrMessage As String = ""

        vstrClientCode = ""

        On Error GoTo PROC_ERR

        ' only check companies that pay quarterly
        If vobjCompany.HMRCPaymentQuarterly Then

            'Get the quarter dates
            Call GetDateRangeFromMonthNumber(vintMonth, vdtmDateFrom, vdtmDateTo, True)
            vrsPeriods = New ADODB.Recordset

            If Not gobjVELRERIX.TALMEVIKSelectCompanyPayBetweenDates(vobjCompany.PKCompany, vdtmDateFrom, vdtmDateTo, vrsPeriods) Then
                If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
                    vstrClientCode = gobjGlobalData.CurrentCompany.ClientNumber
                Else
                    vstrClientCode = gobjGlobalData.CurrentCompany.CompanyName
                End If
                vstrMessage = vstrClientCode & " paid no employees in the quarter."
                vblnEPSError = InsertReportPayAnomalyRecord("", "", vstrMessage, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                vblnEPSError = True
            End If

        End If

        EPSPhase4 = vblnEPSError
        Exit Function

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "EPSPhase4"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Runs only after setup. It takes the most popular monthly period, passing 0 as the last
    ''' argument, with -1 for mixed periods becoming period 1. It then refills the combos and
    ''' recounts for the user's current section. WinForms raises CheckedChanged both for the option
    ''' losing the check and for the one gaining it, so a switch runs two of these handlers.
    ''' PopulatePayPeriodCombo reads whichever option is checked.
    ''' </summary>
    Private Sub optMonthly_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMonthly.CheckedChanged
        Dim vblnError As Boolean
        Dim vlngPayPeriod As Integer
        Dim vlngPayActionError As qgPayActionEnum

        On Error GoTo PROC_ERR

        If Populated Then
            vblnError = GetMostPopularPayPeriodForPayFreq("Monthly", vlngPayPeriod, vlngPayActionError, 0)
            If vlngPayPeriod = -1 Then
                vlngPayPeriod = 1
            End If

            'Populate the given pay period combo boxes
            Call PopulatePayPeriodCombo(vlngPayActionError, vlngPayPeriod)

            Call GetCompanyCount(vlngPayActionError, vlngPayPeriod, "Monthly", gobjGlobalData.CurrentUser.FKCurrentSection)
        End If

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "optMonthly_Click"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Works like the monthly handler, for weekly, and falls back to period 1 when the periods are
    ''' mixed.
    ''' </summary>
    Private Sub optWeekly_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWeekly.CheckedChanged

        Dim vblnError As Boolean
        Dim vlngPayPeriod As Integer
        Dim vlngPayActionError As qgPayActionEnum

        On Error GoTo PROC_ERR

        If Populated Then
            vblnError = GetMostPopularPayPeriodForPayFreq("Weekly", vlngPayPeriod, vlngPayActionError, 0)
            If vlngPayPeriod = -1 Then
                vlngPayPeriod = 1
            End If

            'Populate the given pay period combo boxes
            Call PopulatePayPeriodCombo(vlngPayActionError, vlngPayPeriod)
            Call GetCompanyCount(vlngPayActionError, vlngPayPeriod, "Weekly", gobjGlobalData.CurrentUser.FKCurrentSection)
        End If

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "optWeekly_Click"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' The 2-weekly version; a mixed result falls back to period 2, matching the minimum
    ''' SetPayPeriod applies.
    ''' </summary>
    Private Sub opt2Weekly_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt2Weekly.CheckedChanged

        Dim vblnError As Boolean
        Dim vlngPayPeriod As Integer
        Dim vlngPayActionError As qgPayActionEnum

        On Error GoTo PROC_ERR

        If Populated Then
            vblnError = GetMostPopularPayPeriodForPayFreq("2-weekly", vlngPayPeriod, vlngPayActionError, 0)
            If vlngPayPeriod = -1 Then
                vlngPayPeriod = 2
            End If

            'Populate the given pay period combo boxes
            Call PopulatePayPeriodCombo(vlngPayActionError, vlngPayPeriod)

            Call GetCompanyCount(vlngPayActionError, vlngPayPeriod, "2-weekly", gobjGlobalData.CurrentUser.FKCurrentSection)
        End If

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "opt2Weekly_Click"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' The 4-weekly version; a mixed result falls back to period 4, the same minimum SetPayPeriod
    ''' applies.
    ''' </summary>
    Private Sub opt4Weekly_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt4Weekly.CheckedChanged

        Dim vblnError As Boolean
        Dim vlngPayPeriod As Integer
        Dim vlngPayActionError As qgPayActionEnum

        On Error GoTo PROC_ERR

        If Populated Then
            vblnError = GetMostPopularPayPeriodForPayFreq("4-weekly", vlngPayPeriod, vlngPayActionError, 0)
            If vlngPayPeriod = -1 Then
                vlngPayPeriod = 4
            End If

            'Populate the given pay period combo boxes
            Call PopulatePayPeriodCombo(vlngPayActionError, vlngPayPeriod)
            Call GetCompanyCount(vlngPayActionError, vlngPayPeriod, "4-weekly", gobjGlobalData.CurrentUser.FKCurrentSection)
        End If

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "opt4Weekly_Click"

        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' The year-end declaration checkbox is available only for EPS month 12. Choosing any other
    ''' month disables and unticks it, and unticking clears the global flag through the checkbox's
    ''' own handler.
    ''' </summary>
    Private Sub cboEPSPayPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEPSPayPeriod.SelectedIndexChanged
        If cboEPSPayPeriod.Text = "12" Then
            chkYearEndDeclarations.Enabled = True
        Else
            chkYearEndDeclarations.Enabled = False
            chkYearEndDeclarations.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the global year-end declaration flag in step with the checkbox as soon as it changes.
    ''' cmdContinue_Click sets it again from the checkbox before submitting.
    ''' </summary>
    Private Sub chkYearEndDeclarations_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkYearEndDeclarations.CheckedChanged
        If chkYearEndDeclarations.Checked = True Then
            gobjGlobalData.GlobalEPSYearEndDeclarations = True
        Else
            gobjGlobalData.GlobalEPSYearEndDeclarations = False
        End If

    End Sub

    Private Sub fraPaySelection_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraPaySelection.Enter

    End Sub

    Private Enum qgFormStateEnum As Integer
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    Private Enum qgImagePayStatus As Integer
        qgPayImageStatusUnprocessed = 1
        qgPayImageStatusOpenandNotPaid = 2
        qgPayImageStatusOpenandPaid = 3
        qgPayImageStatusClosed = 4
    End Enum
End Class
