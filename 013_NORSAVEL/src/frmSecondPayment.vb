' A small dialog that collects one second-payment amount from a text box and hands it back to its
' caller through SecondPaymentValue once the form closes. Load runs Initialise, which enables the
' OK and Cancel buttons and then marks the form populated and clean through the Dirty property.
' Keystrokes in the box are filtered by ValidDigit and limited to one decimal point, and the text
' is reformatted by FormatNumber_Renamed when the box is left. OK stores the parsed amount, with
' empty text giving zero, while Cancel stores zero, and both then close the form. Helper methods
' re-raise errors tagged with their own name, and the event handlers show those errors to the user
' instead.
Option Strict Off
Option Explicit On


Friend Class frmSecondPayment
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmSecondPayment"
    Private Const mbln_DEBUG_MODE As Boolean = False
    ''' <summary>
    ''' Only the Dirty setter writes this flag, and only after Populated is True, so it stays False
    ''' while the form is being set up.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Guards the Dirty setter: while this is False, assigning Dirty changes nothing, including the
    ''' button state and ModificationMode.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mlngStartPKCompany As Integer
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    Private mstrDatabaseFileSpec As String
    ''' <summary>
    ''' The value the caller reads after the dialog closes; cmdOK_Click and cmdCancel_Click
    ''' overwrite it, and closing the form any other way leaves its previous value.
    ''' </summary>
    Private mdblSecondPaymentValue As Double

#Region "Form specific properties"

    Property SecondPaymentValue() As Double
        Get
            SecondPaymentValue = mdblSecondPaymentValue
        End Get
        Set(ByVal Value As Double)
            mdblSecondPaymentValue = Value
        End Set
    End Property

#End Region

    Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting True moves the form to the modification state, while setting False returns it to the
    ''' default state and resets ModificationMode to Update; in both cases EnableControls is then
    ''' called with the chosen state.
    ''' </summary>
    Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            Dim lngFormState As qgFormStateEnum

            On Error GoTo ErrLabel

            If Populated Then
                If mblnDirty = False Then
                    'The record has just been modified
                    If Value Then
                    End If
                End If

                If Value Then
                    'The record has been modified, therefore the form state
                    'must be changed to modification
                    lngFormState = qgFormStateEnum.qgFormStateModification
                Else
                    'The record has been saved, therefore the form state
                    'must be changed to default
                    lngFormState = qgFormStateEnum.qgFormStateDefault
                    'The current modification is completed, therefore
                    'set the modification mode to qgModificationModeUpdate
                    ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
                End If

                mblnDirty = Value
                Call EnableControls(lngFormState)
            End If

            Exit Property

' Errors whose source is still the bare project name are relabelled with this property's name
' before being re-raised, while sources already set by deeper code pass through unchanged.
ErrLabel:
            With Err
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmSecondPayment.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property

    Private Function Initialise() As Boolean


        On Error GoTo ErrLabel

        ' Cleared first so that any Dirty assignment made during population is ignored by the
        ' setter.
        Populated = False
        Call DisplayFormIcon(Me)
        Call PopulateForm()


        'Enable controls
        Call EnableControls(qgFormStateEnum.qgFormStateDefault)
        Populated = True
        ' This must come after Populated is True, otherwise the setter would skip it; here it
        ' resets ModificationMode to Update and reapplies the default button state.
        Dirty = False

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSecondPayment.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Both states enable OK and Cancel, and any other value leaves the buttons as they are.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ErrLabel

        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault

                cmdOK.Enabled = True
                cmdCancel.Enabled = True

            Case qgFormStateEnum.qgFormStateModification

                cmdOK.Enabled = True
                cmdCancel.Enabled = True

        End Select

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSecondPayment.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub TidyForm()

        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSecondPayment.TidyForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Function LockUnlockUser(ByVal vlngPKUser As Object, ByVal vlngAction As VELRERIX.clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

        On Error GoTo ErrLabel

        ' The result is whatever the global object returns for this user key and lock action.
        LockUnlockUser = gobjVELRERIX.TorteTecLockUnlockUser(vlngPKUser, vlngAction)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSecondPayment.LockUnlockUser"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSecondPayment.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub


    Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)

        On Error GoTo ErrLabel

        ' Only Cancel acts here, by closing the form; Undo and Update make no change.
        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionCancel
                Me.Close()
            Case qgModificationActionEnum.qgModificationActionUndo, qgModificationActionEnum.qgModificationActionUpdate

        End Select

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSecondPayment.ModificationActions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        On Error GoTo ErrLabel

        ' Empty text is treated as zero before it reaches CDbl; text that CDbl cannot convert
        ' jumps to ErrLabel, which shows the error and skips Close, so the dialog stays open with
        ' the old value.
        If txtSecondPayment.Text = "" Then
            SecondPaymentValue = 0
        Else
            SecondPaymentValue = CDbl(txtSecondPayment.Text)
        End If

        Me.Close()

        Exit Sub

' As an event handler with no caller above it to catch a re-raise, this displays the error
' instead.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSecondPayment.cmdOK_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub frmSecondPayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' F1 opens help for this form through ShowHelp.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me)
        End If

    End Sub

    Private Sub frmSecondPayment_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        Call Initialise()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSecondPayment.Form_Load"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        On Error GoTo ErrLabel

        ' Cancelling returns zero, the same result as pressing OK with an empty box.
        SecondPaymentValue = 0

        Me.Close()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSecondPayment.cmdClose_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub


    Private Sub txtSecondPayment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSecondPayment.Enter

        Call SelectText(Me.txtSecondPayment, 0)

    End Sub

    Private Sub txtSecondPayment_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSecondPayment.KeyPress

        ' ValidDigit returns 0 for a rejected key; Chr(0) is written back and Handled is set, so
        ' the character never reaches the box.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        ' IndexOf returns -1 when there is no point yet; for example, with "12.5" in the box,
        ' typing "." finds index 2, so the key is refused and a message is shown.
        If (CInt(Me.txtSecondPayment.Text.IndexOf(".")) >= 0) And eventArgs.KeyChar = "." Then
            'Error - only 1 decimal place
            Dim strMessage As String = "Only one decimal place may be entered."
            DisplayValidationMessage(strMessage)
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtSecondPayment_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSecondPayment.Validating
        ' Cancel is read and written back unchanged, so this handler only reformats the text and
        ' never stops focus from leaving the box.
        Dim Cancel As Boolean = eventArgs.Cancel
        Call FormatNumber_Renamed(Me.txtSecondPayment, 2)
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtSecondPayment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSecondPayment.TextChanged

    End Sub

    ''' <summary>
    ''' These are the two states that EnableControls tells apart, and the Dirty setter picks one of
    ''' them from the value assigned.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

End Class
