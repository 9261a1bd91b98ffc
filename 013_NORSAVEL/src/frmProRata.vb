' The form shows and edits the current employee's pro rata days worked and calculation type, held
' in one text box and three option buttons, and saves them to the shared employee object.
' Initialise fills the controls from gobjGlobalData.CurrentEmployee. Edits then set Dirty, which
' recalculates whether Save is enabled. Save validates the box, copies the values back in
' UpdateEmployee and persists the employee through TorteTecUpdateEntity. Helper routines relabel
' the source of an error and raise it again, and the Load and Save handlers display it.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmProRata
    Inherits System.Windows.Forms.Form


    '---------------------------------------------------------------------------------------
    ' Module    : frmProRata
    ' Synopsis  : To capture pro rata information for Employee 
    '             for a new starter in a pay period
    '---------------------------------------------------------------------------------------


    Private Const mstr_MODULE_NAME As String = "frmProRata"

    Private mstrCurrentTaxYear As String
    ''' <summary>
    ''' Changed only through the Dirty setter, and only once Populated is True.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' False while Initialise fills the controls, so the change events fired by loading do not
    ''' count as user edits.
    ''' </summary>
    Private mblnPopulated As Boolean

    ''' <summary>
    ''' EnableControls uses these states to decide whether Save is enabled.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    Private Sub frmProRata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 anywhere on the form opens help for this form.
        If e.KeyCode = Windows.Forms.Keys.F1 Then Call ShowHelp(Me)
    End Sub


    Private Sub frmProRata_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Call Initialise()

        Exit Sub
ErrLabel:
        With Err()
            ' The source is replaced only when it is the bare project name, so a more specific
            ' source set deeper in the call chain is kept.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmProRata.Form_Load"
            Call DisplayErrorMessage(Err())
        End With

    End Sub


    ''' <summary>
    ''' With an empty name this validates whichever control has focus, so the result depends on
    ''' focus. A name with no matching case returns True.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        On Error GoTo ErrLabel

        Dim lstrControlName As String
        Dim lblnOkay As Boolean
        Dim lctlControl As System.Windows.Forms.Control

        lblnOkay = True

        lctlControl = Me.ActiveControl

        If vstrControlName <> "" Then
            lstrControlName = vstrControlName
        Else
            lstrControlName = lctlControl.Name
        End If

        With Me
            Select Case lstrControlName
                Case "txtDaysWorked"
                    If txtDaysWorked.Text = "" Then
                        lblnOkay = False
                        Call DisplayValidationMessage("A Value must be entered for Days Worked in Month")
                        Call SelectText(txtDaysWorked, 0)
                    ElseIf txtDaysWorked.Text > 31 Then
                        lblnOkay = False
                        Call DisplayValidationMessage("There can not be more than 31 days worked in a month")
                        Call SelectText(txtDaysWorked, 0)
                    End If
            End Select

            ValidateControl = lblnOkay
        End With

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmProRata.ValidateControl"
            ' Raises the error again with its number and description and the labelled source, so
            ' the calling handler can report it.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        '---------------------------------------------------------------------------------------
        ' Procedure : cmdClose_Click
        ' Synopsis  : Closes Form
        '---------------------------------------------------------------------------------------

        Me.Close()

    End Sub


    Private Sub Initialise()
        '---------------------------------------------------------------------------------------
        ' Procedure : Initialise
        ' Synopsis  : Initialises Variables and Loads Data
        '---------------------------------------------------------------------------------------
        On Error GoTo ErrLabel

        ' Dirty ignores assignments while this is False.
        Me.Populated = False

        Call DisplayFormIcon(Me)

        With gobjGlobalData.CurrentEmployee

            ' Setting Text fires TextChanged, which sets Dirty, but that has no effect while
            ' Populated is False.
            txtDaysWorked.Text = .ProRataDaysWorked

            ' Only the values 0 to 2 select a button. Any other value leaves the option buttons as
            ' they are.
            Select Case .ProRataCalculationType
                Case 0
                    optProRata(0).Checked = True
                Case 1
                    optProRata(1).Checked = True
                Case 2
                    optProRata(2).Checked = True
            End Select

        End With

        Me.Populated = True

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmProRata.Initialise"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub optProRata_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optProRata.CheckedChanged

        ' Both the button being unchecked and the one being checked raise this event, so only the
        ' newly checked one marks the form dirty.
        If eventSender.Checked Then
            Dim Index As Short = optProRata.GetIndex(eventSender)

            Me.Dirty = True
        End If
    End Sub


    Private Sub txtDaysWorked_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDaysWorked.TextChanged

        Me.Dirty = True

    End Sub


    Private Sub txtDaysWorked_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDaysWorked.Enter

        ' Selects the existing text on entry so that typing replaces it.
        Call SelectText(txtDaysWorked, 0)

    End Sub


    Private Sub txtDaysWorked_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDaysWorked.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' A zero result from ValidDigit is treated as a rejected key.
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            ' Marking the key as handled stops it from reaching the text box.
            eventArgs.Handled = True
        End If
    End Sub


    Private Sub txtDaysWorked_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDaysWorked.Validating
        ' Starts from the incoming Cancel value, so a cancel already set is kept. Failing
        ' validation keeps focus in the box.
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtDaysWorked") Then
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub


    ''' <summary>
    ''' Checks only that a value was entered. Unlike ValidateControl, it does not apply the 31-day
    ''' limit.
    ''' </summary>
    Public Function IsValidProRataValue() As Boolean
        On Error GoTo ErrLabel

        IsValidProRataValue = True

        With Me
            If txtDaysWorked.Text = "" Then
                IsValidProRataValue = False
                Call DisplayValidationMessage("A Value must be entered for Days Worked in Month")
                Call SelectText(txtDaysWorked, 0)
            End If
        End With

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmProRata.IsValidProRataValue"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Property Dirty() As Boolean

        Get
            Dirty = mblnDirty


        End Get
        Set(ByVal Value As Boolean)
            On Error GoTo ErrLabel

            Dim lenumState As qgFormStateEnum

            ' Until the form is populated, the assignment is ignored completely: the flag and the
            ' Save button both stay as they are.
            If Me.Populated Then

                If Value = True Then
                    lenumState = qgFormStateEnum.qgFormStateModification
                Else
                    lenumState = qgFormStateEnum.qgFormStateDefault
                End If
                mblnDirty = Value

                ' Recomputes the Save button state every time Dirty is set, including when the
                ' text changes.
                Call EnableControls(lenumState)

            End If

            Exit Property
ErrLabel:
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmProRata.Dirty (Property Let)"
                .Raise(Err.Number, .Source, Err.Description)
            End With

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

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrLabel

        ' The empty name validates whichever control has focus when Save is clicked.
        If ValidateControl("") Then
            If UpdateEmployee() Then
                ' Clearing Dirty after a successful save returns the form to its default state,
                ' which disables Save.
                Dirty = False
            Else
                DisplayWarningMessage("Failed to save pro rata values.")
            End If
        End If

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmProRata.cmdSave_Click"
            Call DisplayErrorMessage(Err())

        End With
    End Sub


    Private Function UpdateEmployee() As Boolean
        On Error GoTo ErrLabel

        Dim lblnOK As Boolean
        lblnOK = True

        With gobjGlobalData.CurrentEmployee
            If txtDaysWorked.Text = "" Then
                .ProRataDaysWorked = 0
                .ProRataFirstPayment = False
            Else
                ' Non-empty text is stored as a Double and flags the first pro rata payment. For
                ' example, "12" stores 12 with ProRataFirstPayment True, while an empty box stores
                ' 0 with the flag False.
                .ProRataDaysWorked = CDbl(txtDaysWorked.Text)
                .ProRataFirstPayment = True
            End If

            ' Select Case True takes the first checked button. If none is checked, the stored
            ' calculation type is left unchanged.
            Select Case True
                Case optProRata.Item(0).Checked
                    .ProRataCalculationType = 0
                Case optProRata.Item(1).Checked
                    .ProRataCalculationType = 1
                Case optProRata.Item(2).Checked
                    .ProRataCalculationType = 2
            End Select

        End With

        ' The result of TorteTecUpdateEntity alone decides whether the save counts as successful.
        lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

        UpdateEmployee = lblnOK

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmProRata.UpdateEmployee"
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    ''' <summary>
    ''' Close stays enabled in both states. Only the Save button depends on the state.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        On Error GoTo ErrLabel


        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdSave.Enabled = False
                cmdClose.Enabled = True

            Case qgFormStateEnum.qgFormStateModification
                ' In the modification state, Save is enabled only for numeric text greater than
                ' zero. "15" enables it, while "" or "0" disables it, even though the form is
                ' dirty.
                If IsNumericNet(txtDaysWorked.Text) Then
                    If CInt(txtDaysWorked.Text) > 0 Then
                        cmdSave.Enabled = True
                    Else
                        cmdSave.Enabled = False
                    End If
                Else
                    cmdSave.Enabled = False
                End If

                cmdClose.Enabled = True

        End Select


        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmProRata.EnableControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
End Class
