' Lets a user enter standard hours for each pay frequency in a caller-supplied list and apply them
' by company. At load, the form enables the label and text box pair for each listed frequency. It
' then sets Populated, so later typing marks the form Dirty, and Dirty enables the Update button.
' Clicking Update walks the same list, scales each entered value by a per-frequency multiplier and
' passes it to clsPayHistory with PKCompany. Failures are gathered into one message list shown on
' the notification panel. PKCompany and lstLUPayFrequency are read by the form itself, so they
' need to be set before it loads and before Update is clicked.
Imports GalneRen
Imports GalneRen.Payroll
Imports BRASAVEL
Imports NORMEVEX

Public Class frmUpdateEmployeeHours
#Region "Public Variables"
    'PKCompany
    Private _lngPKCompanye As Integer

    ''' <summary>
    ''' Company key passed to UpdateStdHoursByCompany for every frequency; it is read only when
    ''' Update is clicked, never at load.
    ''' </summary>
    Public Property PKCompany() As Integer
        Get
            Return _lngPKCompanye
        End Get
        Set(ByVal value As Integer)
            _lngPKCompanye = value
        End Set
    End Property

    'Form Dirty, record changed, but has not been saved in this case..
    Private _blnDirty As Boolean
    ''' <summary>
    ''' Every set, even to the same value, re-runs EnableControls, so the Update button's Enabled
    ''' state always follows this flag.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Return _blnDirty
        End Get
        Set(ByVal Value As Boolean)
            _blnDirty = Value
            EnableControls()
        End Set
    End Property

    ''' <summary>
    ''' Stays False until Initialise finishes; the TextChanged handlers check it so that text
    ''' changes made before then do not mark the form Dirty.
    ''' </summary>
    Private _blnPopulated As Boolean

    Public Property Populated() As Boolean
        Get
            Return _blnPopulated
        End Get
        Set(ByVal Value As Boolean)
            _blnPopulated = Value
        End Set
    End Property

    Private _lstLUPayFrequency As New List(Of GalneRen.Payroll.Enums.PayFrequency)

    ''' <summary>
    ''' Frequencies the form offers. It is read at load to enable controls and again on each Update,
    ''' so replacing the list after load changes what is saved but not which boxes are enabled.
    ''' </summary>
    Public Property lstLUPayFrequency() As List(Of GalneRen.Payroll.Enums.PayFrequency)
        Get
            Return _lstLUPayFrequency
        End Get
        Set(ByVal value As List(Of GalneRen.Payroll.Enums.PayFrequency))
            _lstLUPayFrequency = value
        End Set
    End Property
#End Region

#Region "Form Functions"
    ''' <summary>
    ''' Any exception from design, icon or initialisation is shown to the user instead of leaving
    ''' Load.
    ''' </summary>
    Private Sub frmUpdateEmployeeHours_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objQTACPL As New NORMEVEX.Design.clsDesign
        Try
            objQTACPL.SetFormDesign(Me)
            NORSAVEL.modMain.DisplayFormIcon(Me)
            Call Initialise()
        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Populated is set only after the controls are enabled; if enabling throws, the exception
    ''' reaches Load and Populated stays False, so edits never enable Update.
    ''' </summary>
    Private Function Initialise()
        Initialise = True
        Try
            Call EnableControlsOnInitialise()
            Populated = True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The notification panel starts hidden and is shown again only through the notification object
    ''' after an update.
    ''' </summary>
    Private Sub EnableControlsOnInitialise()
        Try
            pnlNotification.Visible = False
            EnableControlsByPayFrequencyList()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' An empty list enables nothing, and a duplicate just enables the same pair twice. Boxes for
    ''' frequencies not in the list keep their designer state, since nothing here disables them.
    ''' </summary>
    Private Sub EnableControlsByPayFrequencyList()
        Try
            For Each lngenmPayFrequency As GalneRen.Payroll.Enums.PayFrequency In _lstLUPayFrequency
                EnableByPayFrequency(lngenmPayFrequency)
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Called from the Dirty setter, so Update can be clicked only while there are unsaved edits.
    ''' </summary>
    Private Sub EnableControls()
        Try
            If Dirty Then
                btnUpdate.Enabled = True
            Else
                btnUpdate.Enabled = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Only enables; a value outside the seven cases changes nothing.
    ''' </summary>
    Private Sub EnableByPayFrequency(ByVal lngenmLUPayFrequency As GalneRen.Payroll.Enums.PayFrequency)
        Try
            Select Case lngenmLUPayFrequency
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly
                    lblWeekly.Enabled = True
                    txtWeekly.Enabled = True
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly
                    lbl2Weekly.Enabled = True
                    txt2Weekly.Enabled = True
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly
                    lbl4Weekly.Enabled = True
                    txt4Weekly.Enabled = True
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly
                    lblMonthly.Enabled = True
                    txtMonthly.Enabled = True
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly
                    lblQuarterly.Enabled = True
                    txtQuarterly.Enabled = True
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly
                    lblHalfYearly.Enabled = True
                    txtHalfYearly.Enabled = True
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually
                    lblAnnually.Enabled = True
                    txtAnnually.Enabled = True
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Every frequency appends its failure to one shared list. A single failed frequency therefore
    ''' turns the whole result into the failure message, while the other frequencies still save.
    ''' Dirty is cleared in both outcomes, disabling Update until the user types again.
    ''' </summary>
    Private Sub UpdateEmployeeHours(ByVal lstLUPayFrequency As List(Of GalneRen.Payroll.Enums.PayFrequency))
        Dim lsBLLMessage As New List(Of clsBLLMessage)
        Dim oNotification As clsNotificationPanel
        oNotification = New clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)
        Try
            For Each lngenmPayFrequency As GalneRen.Payroll.Enums.PayFrequency In _lstLUPayFrequency
                Call UpdateEmployeHoursbyPayFrequency(lngenmPayFrequency, lsBLLMessage)
            Next

            If lsBLLMessage.Count = 0 Then
                oNotification.Show("Successfully Updated Standard Hours", lsBLLMessage)
            Else
                oNotification.Show("Failed to Update Standard Hours", lsBLLMessage)
            End If
            Dirty = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Weekly, 2-weekly and 4-weekly hours go through unchanged with multiplier 1, while monthly,
    ''' quarterly, half-yearly and annual hours are multiplied by 52.18. A value outside these cases
    ''' adds no message and so counts as success.
    ''' </summary>
    Private Sub UpdateEmployeHoursbyPayFrequency(ByVal lngenmLUPayFrequency As GalneRen.Payroll.Enums.PayFrequency, ByVal lsBLLMessage As List(Of clsBLLMessage))
        Try
            Select Case lngenmLUPayFrequency
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly
                    UpdateStdHours(txtWeekly, lblWeeklyUpdateMessage, lngenmLUPayFrequency, 1, lsBLLMessage)
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly
                    UpdateStdHours(txt2Weekly, lbl2WeeklyUpdateMessage, lngenmLUPayFrequency, 1, lsBLLMessage)
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly
                    UpdateStdHours(txt4Weekly, lbl4WeeklyUpdateMessage, lngenmLUPayFrequency, 1, lsBLLMessage)
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly
                    UpdateStdHours(txtMonthly, lblMonthlyUpdateMessage, lngenmLUPayFrequency, 52.18D, lsBLLMessage)
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly
                    UpdateStdHours(txtQuarterly, lblQuarterlyUpdateMessage, lngenmLUPayFrequency, 52.18D, lsBLLMessage)
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly
                    UpdateStdHours(txtHalfYearly, lblHalfYearlyUpdateMessage, lngenmLUPayFrequency, 52.18D, lsBLLMessage)
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually
                    UpdateStdHours(txtAnnually, lblAnnuallyUpdateMessage, lngenmLUPayFrequency, 52.18D, lsBLLMessage)
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Skips a box that is empty or disabled, so a box already saved by an earlier click is not
    ''' sent again. On success the box is disabled and its label shows the count: 1 gives "1 pay
    ''' rate updated." and 3 gives "3 pay rates updated.". On a False return or unparsable text, an
    ''' error naming the frequency is added instead and the label stays hidden.
    ''' </summary>
    Private Sub UpdateStdHours(ByVal txtStdHours As TextBox, ByVal lblUpdateMessage As Label, ByVal lngenmPayFrequency As GalneRen.Payroll.Enums.PayFrequency, ByVal decWeeklyMuliplier As Decimal, ByRef lsBLLMessage As List(Of clsBLLMessage))
        Dim intEmplyeesUpdated As Integer = Nothing
        Dim objPayHistory As New clsPayHistory
        Try
            ' Hides any count left from an earlier update before this attempt.
            lblUpdateMessage.Visible = False
            If txtStdHours.Text <> "" And txtStdHours.Enabled = True Then
                ' The value sent is the entered hours times the multiplier, e.g. "37.5" with 52.18
                ' becomes 1956.75, and with 1 stays 37.5. Text that is not a number is recorded
                ' as a failure for this frequency.
                Dim dblStdHours As Double
                If Not Double.TryParse(txtStdHours.Text, dblStdHours) Then
                    lsBLLMessage.Add(New clsBLLMessage("Failed to update " + EnumConversion.clsEnumConversion.GetPayFrequencyConstantFromEnum(lngenmPayFrequency) + " Employees.", clsEnum.enmMessageType.Error))
                ElseIf objPayHistory.UpdateStdHoursByCompany(PKCompany, clsLUPayFrequency.GetPKFromEnum(lngenmPayFrequency), dblStdHours * decWeeklyMuliplier, intEmplyeesUpdated) Then
                    If intEmplyeesUpdated = 1 Then
                        lblUpdateMessage.Text = CStr(intEmplyeesUpdated) + " pay rate updated."
                    Else
                        lblUpdateMessage.Text = CStr(intEmplyeesUpdated) + " pay rates updated."
                    End If
                    ' Disabling the box keeps the saved value from being edited, and the Enabled
                    ' check above then skips it on the next Update.
                    txtStdHours.Enabled = False
                    lblUpdateMessage.Visible = True
                Else
                    lsBLLMessage.Add(New clsBLLMessage("Failed to update " + EnumConversion.clsEnumConversion.GetPayFrequencyConstantFromEnum(lngenmPayFrequency) + " Employees.", clsEnum.enmMessageType.Error))
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exceptions from the update surface as an error dialog; the notification panel reports only
    ''' per-frequency results.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            Call UpdateEmployeeHours(_lstLUPayFrequency)
        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces any key that is not a digit, a control key such as Backspace, or "." with ChrW(0)
    ''' so it is dropped. It then drops a second "." when the box already holds one, so at most one
    ''' decimal point can be typed.
    ''' </summary>
    Private Sub txtWeekly_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWeekly.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.KeyChar = ChrW(0)
        End If
        If txtWeekly.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    ''' <summary>
    ''' Marks the form Dirty only once Populated is set; each of the other boxes has a matching
    ''' handler below.
    ''' </summary>
    Private Sub txtWeekly_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWeekly.TextChanged
        If Populated Then Dirty = True
    End Sub

    ''' <summary>
    ''' Same key filter as txtWeekly_KeyPress, applied to the 2-weekly box.
    ''' </summary>
    Private Sub txt2Weekly_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt2Weekly.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.KeyChar = ChrW(0)
        End If
        If txt2Weekly.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txt2Weekly_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt2Weekly.TextChanged
        If Populated Then Dirty = True
    End Sub

    ''' <summary>
    ''' Same key filter, for the 4-weekly box.
    ''' </summary>
    Private Sub txt4Weekly_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt4Weekly.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.KeyChar = ChrW(0)
        End If
        If txt4Weekly.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txt4Weekly_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4Weekly.TextChanged
        If Populated Then Dirty = True
    End Sub

    ''' <summary>
    ''' Same key filter, for the monthly box, whose value is later multiplied by 52.18.
    ''' </summary>
    Private Sub txtMonthly_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMonthly.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.KeyChar = ChrW(0)
        End If
        If txtMonthly.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtMonthly_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMonthly.TextChanged
        If Populated Then Dirty = True
    End Sub

    ''' <summary>
    ''' Same key filter, for the quarterly box.
    ''' </summary>
    Private Sub txtQuarterly_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuarterly.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.KeyChar = ChrW(0)
        End If
        If txtQuarterly.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtQuarterly_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQuarterly.TextChanged
        If Populated Then Dirty = True
    End Sub

    ''' <summary>
    ''' Same key filter, for the half-yearly box.
    ''' </summary>
    Private Sub txtHalfYearly_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHalfYearly.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.KeyChar = ChrW(0)
        End If
        If txtHalfYearly.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtHalfYearly_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHalfYearly.TextChanged
        If Populated Then Dirty = True
    End Sub

    ''' <summary>
    ''' Same key filter, for the annual box.
    ''' </summary>
    Private Sub txtAnnually_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnnually.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.KeyChar = ChrW(0)
        End If
        If txtAnnually.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    ''' <summary>
    ''' As with the other boxes, any change here after load enables Update through the Dirty setter.
    ''' </summary>
    Private Sub txtAnnually_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnnually.TextChanged
        If Populated Then Dirty = True
    End Sub
#End Region
End Class
