' Lets the user choose a pay frequency and a start and end pay period, then files a Full Payment
' Submission for the current company or employee to HMRC's live service or to one of two test
' services. Loading calls Initialise, which fills the frequency options and period combos from the
' stored employee or company frequency and the last pay data; the option handlers rebuild the
' combos only after the Populated flag is set. The submit buttons go through PrepareToSubmitFPS,
' which checks for resubmission, settles timestamp and target, and handles companies sharing a tax
' reference. SubmitFPS then flags a final submission and files the FPS, and may file an EAS after
' it. Most state travels through gobjGlobalData, which the submit routines write before calling
' shared submission code.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports NORMEVEX
Imports DORVAVO
Imports Microsoft.Office.Interop
Imports System.IO
Public Class frmFPSSelection

    ''' <summary>
    ''' Module name for error reporting; the handlers below build their source text from the method
    ''' name instead.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmFPSSelection"

    ''' <summary>
    ''' Stays False while the form is filling its controls, so the option CheckedChanged handlers do
    ''' nothing when PopulateForm ticks an option in code.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' True when the submission is for one employee rather than the whole company. The caller must
    ''' set it before the form loads, because PopulateForm and CheckForFinalSubmission read it.
    ''' </summary>
    Private mblnEmployeeFPS As Boolean
    ''' <summary>
    ''' Stored pay frequency name as found at load. SubmitFPS uses it to send Quarterly, Half-Yearly
    ''' or Annual, since those share the Monthly option button.
    ''' </summary>
    Private mstrPayFrequency As String

    Public Property EmployeeFPS() As Boolean
        Get
            Return mblnEmployeeFPS
        End Get
        Set(ByVal blnEmployeeFPS As Boolean)
            mblnEmployeeFPS = blnEmployeeFPS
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


    ' \ PURPOSE	  : Initialises the form.
    '-----------------------------------------------------------------------
    Private Function Initialise() As Boolean

        Try
            Populated = False

            gobjGlobalData.OverrideFinalSubmission = False
            gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef = ""

            Call modMain.DisplayFormIcon(Me)
            Call PopulateForm()

            Populated = True

        Catch ex As Exception
            ' Errors are shown here and not rethrown. A source equal to the assembly name is
            ' replaced with the form and method name so the message says where it came from.
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            Initialise = True
        End Try
    End Function

    ' \ PURPOSE	  : Populates this form from DB.
    '-------------------------------------------------------------------------
    Private Sub PopulateForm()

        Dim intPeriod As Integer
        Dim lngPayFrequency As Long
        Dim strPayFrequency As String = ""
        Dim objPays As New clsPays
        Dim objPayFrequency As clsLUPayFrequencys

        Try
            Populated = False

            ' The testing frame and an editable date appear only when a developer folder exists on
            ' drive C; otherwise the timestamp shows its empty mask and SubmitFPS falls back to
            ' today's date.
            If Directory.Exists("C:\TALMEVIK Developer") Then
                mecTimeStamp.Text = Today
                fraTesting.Visible = True
            Else
                mecTimeStamp.Text = "__/__/____"
                fraTesting.Visible = False
            End If

            If EmployeeFPS = True Then
                lngPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
            Else
                ' For a company FPS, lngPayFrequency is passed to the company-wide lookup and then
                ' used as the key into the LUPayFrequency table below.
                strPayFrequency = GetMostPopularPayFrequencyForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), lngPayFrequency)
            End If

            objPayFrequency = New clsLUPayFrequencys
            ' When the lookup finds the row, its name replaces the string and is kept in
            ' mstrPayFrequency; if it fails, the string from the company lookup, or empty for an
            ' employee, is used.
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lngPayFrequency, objPayFrequency) = True Then
                strPayFrequency = objPayFrequency.Item(1).PayFrequency
                mstrPayFrequency = strPayFrequency
            End If

            ' Select the pay frequency...
            mstrPayFrequency = strPayFrequency
            ' Compared in upper case, so stored spelling does not matter here. Quarterly,
            ' Half-Yearly and Annual share the Monthly option but get default periods 3, 6 and 12.
            ' An unknown or empty name ticks no option and leaves intPeriod at 0.
            Select Case strPayFrequency.ToUpper
                Case "WEEKLY"
                    optWeekly.Checked = True
                    intPeriod = 1
                Case "2-WEEKLY"
                    opt2Weekly.Checked = True
                    intPeriod = 2
                Case "4-WEEKLY"
                    opt4Weekly.Checked = True
                    intPeriod = 4
                Case "MONTHLY"
                    optMonthly.Checked = True
                    intPeriod = 1
                Case "QUARTERLY"
                    optMonthly.Checked = True
                    intPeriod = 3
                Case "HALF-YEARLY"
                    optMonthly.Checked = True
                    intPeriod = 6
                Case "ANNUAL"
                    optMonthly.Checked = True
                    intPeriod = 12
            End Select
            ' This call matches names exactly as written ("Weekly", "2-weekly", "4-weekly"); any
            ' other spelling, upper case included, gets the 1 to 12 list.
            Call PopulatePayPeriodsByPayFrequency(strPayFrequency)

            If EmployeeFPS = True Then
                fraPayFrequency.Enabled = False
                ' For an employee both combos show the employee's last pay period and the
                ' frequency frame is locked, so only the period can change.
                cboStart.Text = CStr(gobjGlobalData.CurrentEmployee.LastPayWM)
                cboEnd.Text = CStr(gobjGlobalData.CurrentEmployee.LastPayWM)
            Else
                fraPayFrequency.Enabled = True
                ' SetPayPeriod writes its own guess into cboStart and then the next two lines
                ' replace both combos with the default from the Select Case above, e.g. 4 for
                ' 4-weekly.
                Call SetPayPeriod(strPayFrequency, intPeriod)
                cboStart.Text = CStr(intPeriod)
                cboEnd.Text = CStr(intPeriod)
            End If

            ' For 2-weekly and 4-weekly the period of the last pay record returned for the current
            ' employee wins over the defaults above. Item(Count) is the last entry in the order
            ' the select returned.
            If UCase(strPayFrequency) = "2-WEEKLY" Or UCase(strPayFrequency) = "4-WEEKLY" Then
                If gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objPays) = True Then
                    cboStart.Text = CStr(objPays.Item(objPays.Count).PayWM)
                    cboEnd.Text = CStr(objPays.Item(objPays.Count).PayWM)
                End If
            End If

            fraPayFrequency.Visible = True
            fraPayPeriod.Visible = True
            fraNotOnboarded.Visible = False
            lblSelect.Visible = True

            Populated = True

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try

    End Sub

    ' \ PURPOSE	  : Populate the most likely pay week for this employee as defaults.
    '----------------------------------------------------------------------------------------
    Private Function DefaultPayPeriodForEmployee(ByRef rintPeriod As Integer) As Boolean

        Dim blnSuccess As Boolean
        Dim blnPaysFound As Boolean
        Dim objPays As clsPays
        Dim objPay As clsPay
        Dim objRTILogs As clsRTILogs

        Try
            objPays = New clsPays
            If gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objPays) = True Then

                blnPaysFound = True

                For Each objPay In objPays.CollectionObj

                    If objPay.PayStatus = 3 Then

                        If objPay.FKRTILog = 0 Then

                            objRTILogs = New clsRTILogs
                            If gobjVELRERIX.TorteTecSelectEntity("RTILog", objPay.FKRTILog, objRTILogs) = True Then

                                ' \ If the RTILog is rejected...
                                If objRTILogs.Item(1).Status <> "S" Then
                                    rintPeriod = objPay.TaxWM
                                    Exit For
                                End If
                            Else
                                rintPeriod = objPay.TaxWM
                            End If
                        End If
                    End If

                Next

            Else
                rintPeriod = gobjGlobalData.CurrentEmployee.LastTaxWM
            End If

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            DefaultPayPeriodForEmployee = blnSuccess
        End Try
    End Function

    ' \ PURPOSE	  : Populates the pay frequency combo omitting any not to be selected.
    '-----------------------------------------------------------------------------------
    Private Function PopulatePayPeriodsByPayFrequency(ByVal vstrPayFrequency As String) As Boolean

        Try
            Select Case vstrPayFrequency

                Case "Weekly"

                    Call PopulateStartEndPeriods(1, 53, cboStart, cboEnd)

                Case "2-weekly"

                    Call PopulateStartEndPeriods(1, 54, cboStart, cboEnd)

                Case "4-weekly"

                    Call PopulateStartEndPeriods(1, 56, cboStart, cboEnd)

                Case Else

                    Call PopulateStartEndPeriods(1, 12, cboStart, cboEnd)
            End Select

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            PopulatePayPeriodsByPayFrequency = True
        End Try
    End Function

    ' \ PURPOSE	  : Repopulate PayPeriods to show the number of periods in tax year
    '               before the frequency change.
    '-------------------------------------------------------------------------------------------
    Private Function RePopulatePayPeriods(ByVal Index As Integer) As Boolean
        Dim strPayFrequency As String = ""

        Try
            Select Case Index

                Case 1

                    Call PopulateStartEndPeriods(1, 53, cboStart, cboEnd)
                    strPayFrequency = "Weekly"

                Case 2

                    Call PopulateStartEndPeriods(1, 54, cboStart, cboEnd)
                    strPayFrequency = "2-weekly"

                Case 3

                    Call PopulateStartEndPeriods(1, 56, cboStart, cboEnd)
                    strPayFrequency = "4-weekly"

                Case 4

                    Call PopulateStartEndPeriods(1, 12, cboStart, cboEnd)
                    strPayFrequency = "Monthly"
            End Select

            Call PopulatePayWmCombosByPayFreq(strPayFrequency)

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            RePopulatePayPeriods = True
        End Try
    End Function

    ' \ PURPOSE	  : Sends FPS to HMRC via web service.
    '-------------------------------------------------------------------------------
    Private Sub cmsSubmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmsSubmit.Click
        Try
            Call PrepareToSubmitFPS("LIVE")

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try
    End Sub

    ' \ Purpose : Populate combo with Pay Frequencies and default on for company
    '             or employee
    '-------------------------------------------------------------------------------------
    Public Function PopulatePayWmCombos() As Boolean

        ' Uses On Error instead of Try, so errors are rethrown to the caller rather than shown
        ' here.
        On Error GoTo PopulatePayWmCombos_Error

        Dim intMostPopularPayPeriod As Integer
        Dim objPayFrequency As clsLUPayFrequencys

        If gobjGlobalData.CurrentUser.QPayMode Then

            If (cboStart.Enabled) Then
                If LeftString(frmMain.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
                    ' \ PopulatePayWmCombos being called in relation to an employee
                    objPayFrequency = New clsLUPayFrequencys
                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, objPayFrequency) = True Then
                        Call SetPayPeriod(objPayFrequency.Item(1).PayFrequency, intMostPopularPayPeriod)
                    End If
                Else
                    ' \ PopulatePayWmCombos being called in relation to a company rather than a Payroll
                    objPayFrequency = New clsLUPayFrequencys
                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentCompany.FKLUPayFrequency, objPayFrequency) = True Then
                        Call SetPayPeriod(objPayFrequency.Item(1).PayFrequency, intMostPopularPayPeriod)
                    End If
                End If

            End If

            If (cboEnd.Enabled) Then
                If (intMostPopularPayPeriod > 0) Then
                    ' A period above 12 cannot be in a 12-entry monthly list, so the end falls
                    ' back to "1". Example: a weekly guess of 30 with combos holding 1 to 12 gives
                    ' "1".
                    If cboEnd.Items.Count = 12 And intMostPopularPayPeriod > 12 Then
                        cboEnd.Text = "1"
                    Else
                        cboEnd.Text = CStr(intMostPopularPayPeriod)
                    End If
                Else
                    cboEnd.Text = "1"
                End If
            End If

        End If
PopulatePayWmCombos_CleanUp:


        Exit Function

PopulatePayWmCombos_Error:

        ' Renames the source only when the error came from this assembly, then raises it again so
        ' the caller reports it.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmFPSSelection.PopulatePayWmCombos"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Sub frmFPSSelection_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens help for this form.
        If (eventArgs.KeyCode = System.Windows.Forms.Keys.F1) Then

            Call ShowHelp(Me)

        End If
    End Sub

    Private Sub frmFPSSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Call Initialise()

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try

    End Sub

    ''' <summary>
    ''' Resets both period combos for a frequency name in QPayMode. SetPayPeriod writes its guess
    ''' into cboStart, and the end combo is then set to that same period, so start and end match.
    ''' Errors go back to the caller.
    ''' </summary>
    Function PopulatePayWmCombosByPayFreq(ByVal vstrPayFrequency As String) As Boolean


        On Error GoTo PopulatePayWmCombosByPayFreq_Error

        Dim intMostPopularPayPeriod As Integer
        PopulatePayWmCombosByPayFreq = False

        If gobjGlobalData.CurrentUser.QPayMode Then
            If cboStart.Enabled = True Then
                Call SetPayPeriod(vstrPayFrequency, intMostPopularPayPeriod)
            End If

            If cboEnd.Enabled = True Then
                Select Case vstrPayFrequency

                    ' 2-weekly and 4-weekly skip the copy of the start text into the end combo;
                    ' the other frequencies copy it first.
                    Case "2-weekly", "4-weekly"
                    Case Else
                        cboEnd.Text = cboStart.Text
                End Select

                Call SetPayPeriod(vstrPayFrequency, intMostPopularPayPeriod)
                cboEnd.Text = CStr(intMostPopularPayPeriod)
            End If

        End If


PopulatePayWmCombosByPayFreq_CleanUp:


        Exit Function

PopulatePayWmCombosByPayFreq_Error:

        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmFPSSelection.PopulatePayWmCombosByPayFreq"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Guesses the pay period to show and writes it into cboStart and rlngMostPopularPayPeriod. The
    ''' tree view is found through frmMain among the open forms, so it fails if that form or a
    ''' selected node is missing; a node name under three characters also raises here.
    ''' </summary>
    Function SetPayPeriod(ByVal vstrPayFrequency As String, ByRef rlngMostPopularPayPeriod As Integer) As Boolean

        Dim objCompany As clsCompany
        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim objCompanyTwoWeek As clsCompanyTwoWeek
        Dim objCompanyFourWeek As clsCompanyFourWeek
        Dim objCompanyWeek As clsCompanyWeek
        Dim objTree As New System.Windows.Forms.TreeView
        Dim strSelectedNodeTag As String
        Dim enumPayAction As qgPayActionEnum

        On Error GoTo SetPayPeriod_Error

        With System.Windows.Forms.Application.OpenForms

            objTree = CType(.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany"), System.Windows.Forms.TreeView)
        End With
        strSelectedNodeTag = objTree.SelectedNode.Name

        If strSelectedNodeTag.Substring(0, 3) = "Emp" Then

            ' For an employee the starting guess is the last pay period, with 0 turned into 1. The
            ' company's most common period replaces it only when the employee's frequency differs
            ' from the company's.
            rlngMostPopularPayPeriod = gobjGlobalData.CurrentEmployee.LastPayWM
            If rlngMostPopularPayPeriod = 0 Then
                rlngMostPopularPayPeriod = 1
            End If

            If gobjGlobalData.CurrentEmployee.FKLUPayFrequency <> gobjGlobalData.CurrentCompany.FKLUPayFrequency Then
                GetMostPopularPayPeriodForPayFreq(vstrPayFrequency, rlngMostPopularPayPeriod, enumPayAction)
            End If

        Else
            ' \ select the most popular payperiod for this pay frequency
            GetMostPopularPayPeriodForPayFreq(vstrPayFrequency, rlngMostPopularPayPeriod, enumPayAction)
        End If

        ' Range checks by exact frequency name. A value below 1 becomes the first period of that
        ' frequency (1, 2, 4, 3, 6 or 12), and Monthly also resets anything above 12 to 1, so 14
        ' becomes 1. Other names pass through unchecked.
        Select Case vstrPayFrequency

            Case "Weekly"
                If rlngMostPopularPayPeriod < 1 Then
                    rlngMostPopularPayPeriod = 1
                End If

            Case "Monthly"
                If rlngMostPopularPayPeriod < 1 Or rlngMostPopularPayPeriod > 12 Then
                    rlngMostPopularPayPeriod = 1
                End If

            Case "2-weekly"
                If rlngMostPopularPayPeriod < 1 Then
                    rlngMostPopularPayPeriod = 2
                End If

            Case "4-weekly"
                If rlngMostPopularPayPeriod < 1 Then
                    rlngMostPopularPayPeriod = 4
                End If

            Case "Quarterly"
                If rlngMostPopularPayPeriod < 1 Then
                    rlngMostPopularPayPeriod = 3
                End If

            Case "Half-Yearly"
                If rlngMostPopularPayPeriod < 1 Then
                    rlngMostPopularPayPeriod = 6
                End If

            Case "Annual"
                If rlngMostPopularPayPeriod < 1 Then
                    rlngMostPopularPayPeriod = 12
                End If

        End Select

        cboStart.Text = CStr(rlngMostPopularPayPeriod)

SetPayPeriod_CleanUp:
        ' Releases the lookup objects on the normal exit path; the error path skips this.
        objCompany = Nothing
        objCompanyWeeks = Nothing
        objCompanyTwoWeeks = Nothing
        objCompanyFourWeeks = Nothing
        objCompanyWeek = Nothing
        objCompanyTwoWeek = Nothing
        objCompanyFourWeek = Nothing

        Exit Function

SetPayPeriod_Error:

        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmFPSSelection.SetPayPeriod"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Fills both combos with the same list of numbers from iStep to iTimePeriod in steps of iStep.
    ''' Str puts a leading space before positive numbers, which LTrim removes, so (1, 12) gives "1"
    ''' to "12". Any earlier entries are cleared first.
    ''' </summary>
    Sub PopulateStartEndPeriods(ByVal iStep As Short, ByVal iTimePeriod As Short, ByRef rcboStart As System.Windows.Forms.ComboBox, ByRef rcboEnd As System.Windows.Forms.ComboBox)

        On Error GoTo PopulateStartEndPeriods_Error

        Dim iPeriod As Short

        rcboStart.Items.Clear()
        rcboEnd.Items.Clear()

        For iPeriod = iStep To iTimePeriod Step iStep

            rcboStart.Items.Add(LTrim(Str(iPeriod)))
            rcboEnd.Items.Add(LTrim(Str(iPeriod)))
        Next iPeriod

PopulateStartEndPeriods_CleanUp:

        Exit Sub

PopulateStartEndPeriods_Error:

        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmFPSSelection.PopulateStartEndPeriods"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub optMonthly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMonthly.CheckedChanged
        Try
            ' Each option handler runs only after loading. It rebuilds the period list and resets
            ' start and end to the first period of that frequency: 1 here and for Weekly, 2 for
            ' 2-weekly and 4 for 4-weekly.
            If Populated Then
                PopulatePayPeriodsByPayFrequency("Monthly")
                cboStart.Text = "1"
                cboEnd.Text = "1"
            End If

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try

    End Sub

    Private Sub optWeekly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWeekly.CheckedChanged
        Try
            If Populated Then
                PopulatePayPeriodsByPayFrequency("Weekly")
                cboStart.Text = "1"
                cboEnd.Text = "1"
            End If

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try

    End Sub

    Private Sub opt2Weekly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt2Weekly.CheckedChanged
        Try
            If Populated Then
                PopulatePayPeriodsByPayFrequency("2-weekly")
                cboStart.Text = "2"
                cboEnd.Text = "2"
            End If

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try

    End Sub

    Private Sub opt4Weekly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt4Weekly.CheckedChanged
        Try
            If Populated Then
                PopulatePayPeriodsByPayFrequency("4-weekly")
                cboStart.Text = "4"
                cboEnd.Text = "4"
            End If

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Try
            Me.Close()

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation if this is a resubmission, then files with a False create-and-submit
    ''' flag. The Cancel caption becomes "&amp;Close", where the ampersand gives the Alt access key.
    ''' The form stays open.
    ''' </summary>
    Private Sub cmdSchedule_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSchedule.Click

        Dim blnCancel As Boolean = True

        Try
            blnCancel = ResubmitFPS()

            If blnCancel Then

                Call SubmitFPS(False)
                cmdCancel.Text = "&Close"

            End If

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try

    End Sub

    ''' <summary>
    ''' Sends to one of the two test services through the same path as the live button.
    ''' </summary>
    Private Sub cmdTPVS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTPVS.Click
        Try
            Call PrepareToSubmitFPS("TPVS")

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try

    End Sub

    Private Sub cmdVSIPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVSIPS.Click
        Try
            Call PrepareToSubmitFPS("VSIPS")

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try

    End Sub

    ''' <summary>
    ''' Builds the frequency and period range from the form and files the FPS through
    ''' SubmitRTIDocument. The returned value is blnSuccess. Non-numeric combo text makes CInt
    ''' raise, and the error is shown by the Catch below.
    ''' </summary>
    Function SubmitFPS(ByVal vblnCreateAndSubmitXML As Boolean) As Boolean

        Dim lngPayFrequency As Long
        Dim lngRTISubmission As Long
        Dim blnSuccess As Boolean
        Dim objEmployees As clsEmployees
        Dim objPayFrequency As clsLUPayFrequencys
        Dim strPayFrequency As String = ""

        blnSuccess = False

        Try
            ' Today's date is the default timestamp. A visible timestamp control holding a valid
            ' date replaces it.
            gobjGlobalData.TimeStamp = CStr(Today)

            ' \ set up datetime stamp...
            If mecTimeStamp.Visible = True AndAlso IsDate(mecTimeStamp.Text) Then
                gobjGlobalData.TimeStamp = CStr(CDate(mecTimeStamp.Text))
            End If

            ' \ Create an object to pass to this routine...
            objEmployees = New clsEmployees

            If optWeekly.Checked = True Then

                ' \ Get weekly variables...
                strPayFrequency = "WEEKLY"


            ElseIf opt2Weekly.Checked = True Then

                ' \ Get weekly variables...
                strPayFrequency = "2-WEEKLY"

            ElseIf opt4Weekly.Checked = True Then

                ' \ Get weekly variables...
                strPayFrequency = "4-WEEKLY"

            ElseIf optMonthly.Checked = True Then

                ' \ Get monthly variables...
                strPayFrequency = "MONTHLY"

                ' The Monthly option also stands for Quarterly, Half-Yearly and Annual, so the
                ' frequency stored at load is sent when it is one of those.
                If mstrPayFrequency.ToUpper = "QUARTERLY" Or mstrPayFrequency.ToUpper = "HALF-YEARLY" Or mstrPayFrequency.ToUpper = "ANNUAL" Then
                    strPayFrequency = mstrPayFrequency
                End If
            End If

            objPayFrequency = New clsLUPayFrequencys
            ' Every LUPayFrequency row is loaded and IdentifyLUPayFrequencyRecord is given the
            ' chosen name, and lngPayFrequency is then passed to SubmitRTIDocument as the
            ' frequency key.
            If gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelPrimaryKey, objPayFrequency) = True Then
                Call IdentifyLUPayFrequencyRecord(strPayFrequency, objPayFrequency, lngPayFrequency)
            End If

            ' Must run before the document is built, because it sets
            ' gobjGlobalData.FinalSubmission, which the submission reads.
            Call CheckForFinalSubmission(strPayFrequency)

            ' \ Submit the document to HMRC...
            If SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTISubmissionTypeFPS, gobjGlobalData.CurrentCompany, lngPayFrequency, CInt(cboStart.Text), CInt(cboEnd.Text), False, EmployeeFPS, objEmployees, lngRTISubmission, vblnCreateAndSubmitXML, False, False) Then
                ' Runs only when the FPS call returned True. The EAS call passes the same
                ' create-and-submit flag as the FPS call. It always passes
                ' False for the employee flag, so the EAS is filed for the company.
                If gobjGlobalData.CurrentCompany.EmploymentAllowance = 1 Or gobjGlobalData.CurrentCompany.EmploymentAllowance = 1 Then
                    ' \ Submit employment allowance...
                    Call SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTISubmissionTypeEAS, gobjGlobalData.CurrentCompany, lngPayFrequency, CInt(cboStart.Text), CInt(cboEnd.Text), False, False, objEmployees, lngRTISubmission, vblnCreateAndSubmitXML, False, False)
                End If
            End If

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            SubmitFPS = blnSuccess

        End Try
    End Function

    ''' <summary>
    ''' True when the period is the last of the tax year for that frequency, compared without regard
    ''' to case. Monthly, Quarterly, Half-Yearly and Annual use 12. Weekly accepts 52 or 53,
    ''' 2-weekly 52 or 54 and 4-weekly 52 or 56. Any other name gives False.
    ''' </summary>
    Public Function IsLastPayPeriod(ByVal vstrPayFrequency As String, ByVal vlngPayPeriod As Long) As Boolean

        IsLastPayPeriod = False

        Try

            Select Case vstrPayFrequency.ToUpper
                Case "MONTHLY", "QUARTERLY", "HALF-YEARLY", "ANNUAL"
                    If vlngPayPeriod = 12 Then
                        IsLastPayPeriod = True
                    End If
                Case "WEEKLY"
                    If vlngPayPeriod = 52 Or vlngPayPeriod = 53 Then
                        IsLastPayPeriod = True
                    End If
                Case "2-WEEKLY"
                    If vlngPayPeriod = 52 Or vlngPayPeriod = 54 Then
                        IsLastPayPeriod = True
                    End If
                Case "4-WEEKLY"
                    If vlngPayPeriod = 52 Or vlngPayPeriod = 56 Then
                        IsLastPayPeriod = True
                    End If
            End Select

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try
    End Function

    ''' <summary>
    ''' Sets gobjGlobalData.FinalSubmission when this FPS should be marked as the year's final one,
    ''' and clears it first in every case. A company cessation date other than 1/1/1800 means the
    ''' check is skipped and the flag stays False. The return value is always True.
    ''' </summary>
    Private Function CheckForFinalSubmission(ByVal vstrPayFrequency As String) As Boolean

        Dim blnFinalSubmission As Boolean = False
        Dim blnNoFinalSubmission As Boolean = False
        Dim objSQL As ADODB.Recordset = Nothing
        Dim blnAllAtLastPayPeriod As Boolean = True

        Try

            gobjGlobalData.FinalSubmission = False

            ' \ No company cessation date set, check if this is a final submission
            If gobjGlobalData.CurrentCompany.CessationDate = #1/1/1800# Then

                If EmployeeFPS = True Then

                    ' \ If it is an FPS for an employee, check if it is last pay period and date
                    blnFinalSubmission = IsLastPayPeriod(vstrPayFrequency, CLng(cboEnd.Text))
                Else
                    objSQL = New ADODB.Recordset
                    If gobjVELRERIX.TorteTecSelectEmployeesForCompanyCheckLastPayPeriod(CInt(gobjGlobalData.CurrentCompany.PKCompany), objSQL) = True Then
                        If Not (objSQL.BOF And objSQL.EOF) Then
                            While objSQL.EOF = False
                                ' Rows whose frequency differs from the one being filed are passed
                                ' over. The loop stops at the first matching employee who is not
                                ' at the last period, e.g. a Weekly row at end 30 when filing
                                ' Weekly makes the result False.
                                If IsLastPayPeriod(objSQL.Fields("strPayFrequency").Value, CLng(cboEnd.Text)) = False And UCase(vstrPayFrequency) = UCase(objSQL.Fields("strPayFrequency").Value) Then
                                    blnAllAtLastPayPeriod = False
                                    Exit While
                                Else
                                    objSQL.MoveNext()
                                End If
                            End While
                        End If

                    End If
                    ' Starts True, so a company with no matching rows, or a failed query, counts
                    ' as a final submission.
                    blnFinalSubmission = blnAllAtLastPayPeriod
                End If
            Else
                blnNoFinalSubmission = True
            End If

            If blnNoFinalSubmission Then
            Else
                If blnFinalSubmission Then
                    ' \ If it is final submission, give the user the chance to cancel the submit by forcing a recalc.
                    gobjGlobalData.FinalSubmission = True
                End If
            End If

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            ' The recordset is closed in Finally so an error part way through the loop does not
            ' leave it open.
            If Not objSQL Is Nothing Then
                If objSQL.State = ADODB.ObjectStateEnum.adStateOpen Then objSQL.Close()
                objSQL = Nothing
            End If
            CheckForFinalSubmission = True
        End Try
    End Function

    ''' <summary>
    ''' True when at least one Employee row points at the company; a lookup error shows a message
    ''' and returns False.
    ''' </summary>
    Function CompanyHasEmployees(ByVal vlngPKCompany As Long) As Boolean

        CompanyHasEmployees = False

        Try

            If gobjVELRERIX.TorteTecCountEntityByFK("Employee", "Company", vlngPKCompany) > 0 Then
                CompanyHasEmployees = True
            End If

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try
    End Function

    ''' <summary>
    ''' Runs on every submit button. After a resubmission check it sets the test flag, target
    ''' address, test message and timestamp for the chosen target, then decides whether to file. The
    ''' form closes afterwards unless the test timestamp was invalid.
    ''' </summary>
    Function PrepareToSubmitFPS(ByVal vstrWebsite As String) As Boolean

        Dim blnSuccess As Boolean = True
        Dim objCompanies As clsCompanys
        Dim colCompanies As Collection = New Collection
        Dim objCompany As clsCompany
        Dim strEmployerNames As String = ""
        Dim strEmployerPKs As String = ""
        Dim blnOK As Boolean = True
        Dim blnResubmit As Boolean = False
        Dim blnMoreThan250E As Boolean
        Dim blnResult As Boolean
        Dim strList As String = ""

        Try
            blnOK = ResubmitFPS()

            If blnOK Then
                Select Case vstrWebsite
                    Case "VSIPS", "TPVS"
                        gobjGlobalData.FBITest = True
                        If vstrWebsite = "VSIPS" Then

                            gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
                        Else
                            gobjGlobalData.TestWebsite = "https://www.tpvs.hmrc.gov.uk/HMRC/RTIFPS"

                        End If
                        gobjGlobalData.TimeStamp = CStr(Today)
                        If chkTestInLive.CheckState = CheckState.Checked Then
                            gobjGlobalData.TestMessage = "Test"
                        Else
                            gobjGlobalData.TestMessage = "Live"
                        End If
                        ' For test targets a valid typed date becomes the timestamp. An empty mask
                        ' clears the box and keeps today's date. Any other text stops the
                        ' submission with a message.
                        If IsDate(mecTimeStamp.Text) Then
                            gobjGlobalData.TimeStamp = mecTimeStamp.Text
                        Else

                            If mecTimeStamp.Text = "  /  /" Then
                                mecTimeStamp.Text = ""
                            Else
                                DisplayValidationMessage("Invalid Timestamp.")
                                blnSuccess = False
                            End If
                        End If

                    Case "LIVE"
                        gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
                        gobjGlobalData.FBITest = False
                        If chkTestInLive.CheckState = CheckState.Checked Then
                            gobjGlobalData.TestMessage = "Test"
                        Else
                            gobjGlobalData.TestMessage = "Live"
                        End If

                End Select

                If blnSuccess = True Then
                    ' With no employees nothing is filed; a warning is shown and the form still
                    ' closes.
                    If CompanyHasEmployees(gobjGlobalData.CurrentCompany.PKCompany) Then
                        ' \ Companies already onboarded do not require a check for EAS.
                        If Not gobjGlobalData.CurrentCompany.RTIOnboarded Then
                            objCompanies = New clsCompanys

                            blnResult = gobjVELRERIX.TALMEVIKSelectCompaniesWithSameTaxRef(CInt(gobjGlobalData.CurrentCompany.FKTaxDistrict), gobjGlobalData.CurrentCompany.TaxRef, objCompanies)
                            ' A count of one is the current company alone, so the FPS is filed
                            ' normally. With more, MoreThan250EmployeesInCompanies decides the
                            ' path and fills strList, which is kept globally for the submission
                            ' code.
                            If objCompanies.Count > 1 Then
                                ' \ Get other companies with the same tax reference.....
                                ' \ Check whether current company has more than 250 employees
                                ' \ If so we have to check whether the other companies are
                                ' \ above or below 250 employees, if so then we must tell the
                                ' \ user that a MOPC is required
                                ' \ If below 250 employee file a single EAS, if not, file a second EAS

                                blnMoreThan250E = MoreThan250EmployeesInCompanies(objCompanies, strList)
                                gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef = strList

                                If blnMoreThan250E Then

                                    DisplayWarningMessage(objCompanies.Count & " companies have the same Tax Reference. You will need to submit a Part EAS.")
                                Else

                                    ' A non-empty list under the threshold only warns, naming
                                    ' every other company with the reference, and files nothing.
                                    ' An empty list files the FPS.
                                    If strList.Length > 0 Then

                                        For Each objCompany In objCompanies.CollectionObj
                                            If objCompany.PKCompany <> gobjGlobalData.CurrentCompany.PKCompany Then
                                                strEmployerNames = strEmployerNames & IIf(strEmployerNames <> "", ", ", "") & objCompany.CompanyName
                                            End If
                                        Next

                                        DisplayWarningMessage("The companies " & strEmployerNames & " share the same PAYE reference as this company, a separate EAS will need to be submitted for this company.")
                                    Else
                                        ' The True flag here, unlike the schedule button, asks
                                        ' SubmitRTIDocument to create and submit the document.
                                        SubmitFPS(True)
                                    End If
                                End If

                            Else
                                SubmitFPS(True)
                            End If
                        Else
                            SubmitFPS(True)
                        End If
                    Else
                        DisplayWarningMessage("There are no employees to submit")
                    End If
                    Me.Close()
                End If

            End If

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try
    End Function

    ''' <summary>
    ''' Returns True unless the user declines to resubmit, and asks only when
    ''' gobjGlobalData.ResubmitFPS is set. A pay counts as already submitted when its PayWM is not
    ''' beyond the chosen end period and it has an RTI log key above 0. If an error occurs before
    ''' the result is assigned, the function returns False and callers file nothing.
    ''' </summary>
    Function ResubmitFPS() As Boolean

        Dim vblnSuccess As Boolean = True
        Dim vblnSubmittedPayFound As Boolean = False
        Dim vstrMsg As String = ""
        Dim vlngStartPeriod As Integer
        Dim vlngEndPeriod As Integer
        Dim vobjPays As clsPays
        Dim vobjPay As clsPay

        Try

            If gobjGlobalData.ResubmitFPS = True Then

                vlngStartPeriod = CInt(cboStart.Text)
                vlngEndPeriod = CInt(cboEnd.Text)
                vobjPays = New clsPays

                ' Pays are selected from the start period onward, so with start 5 and end 7 a pay
                ' in period 9 is ignored, while one in period 6 with a log key prompts the
                ' question.
                If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), vlngStartPeriod, vobjPays) = True Then
                    For Each vobjPay In vobjPays.CollectionObj
                        If vobjPay.PayWM > vlngEndPeriod Then
                        ElseIf vobjPay.FKRTILog > 0 Then
                            vblnSubmittedPayFound = True
                            Exit For
                        End If
                    Next vobjPay
                End If
                If vblnSubmittedPayFound Then
                    vstrMsg = "Are you sure you want to resubmit this FPS ?"
                    If MsgBox(vstrMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                        vblnSuccess = False
                    End If
                Else
                    vblnSuccess = True
                End If
            End If

            ResubmitFPS = vblnSuccess

        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFPSSelection." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        End Try
    End Function
End Class
