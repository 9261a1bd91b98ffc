' A dialog that asks for a description under which a tax calculation is saved and keeps the answer
' in CalculationDescription after the form closes. Each of the two buttons sets that property and
' then closes the form. OK copies the text box, while Cancel stores the fixed word "Cancel". When
' focus enters the text box, it is passed to the SelectText helper. F1 opens help through
' ShowHelp.
Option Strict Off
Option Explicit On
Friend Class frmSaveCyneTecCalculation
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------

    'save a tax calculation

    '------------------------------------------------------------------------------------------------------------

    'The name of this module
    Private Const mstr_MODULE_NAME As String = "frmSaveCyneTecCalculation"

    '------------------------------------------------------------------------------------------------------------

    'the description of the calculation
    Private mstrCalculationDescription As String

    '------------------------------------------------------------------------------------------------------------
    Public Property CalculationDescription() As String
        Get
            ' Returns the backing field as it stands. It is Nothing until a button handler or a
            ' caller assigns it, and closing the form without either button leaves any earlier
            ' value untouched.
            CalculationDescription = mstrCalculationDescription
        End Get
        Set(ByVal Value As String)
            mstrCalculationDescription = Value
        End Set
    End Property
    '------------------------------------------------------------------------------------------------------------

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' The literal "Cancel" is the only cancel marker this form stores. It is assigned before
        ' Close, so it is already in place when the closed form's property is read.
        Me.CalculationDescription = "Cancel"
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------------------------------------

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The text is copied exactly as typed, with no trimming or check for blank input, so an
        ' empty box yields an empty description.
        Me.CalculationDescription = txtCalculationDescription.Text
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------------------------------------

    Private Sub txtCalculationDescription_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationDescription.Enter
        ' Each time focus enters the box, the box is handed to the shared SelectText routine with
        ' an argument of 0.
        SelectText(txtCalculationDescription, 0)
    End Sub

    '------------------------------------------------------------------------------------------------------------

    Private Sub txtCalculationDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalculationDescription.KeyPress

        'UPGRADE_WARNING: Event txtCalculationDescription.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    End Sub

    '------------------------------------------------------------------------------------------------------------

    Private Sub txtCalculationDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCalculationDescription.TextChanged

        'UPGRADE_WARNING: Event txtCalculationDescription.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    End Sub

    '------------------------------------------------------------------------------------------------------------

    'UPGRADE_NOTE: The Help parameter of the Form_KeyDown event was upgraded to a ShowHelp method. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ED826FCB-4D71-4B25-8062-D21DBF15BE38"'

    '------------------------------------------------------------------------------------------------------------

    Private Sub frmSaveCyneTecCalculation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only the F1 key is acted on; every other key passes through this handler with no effect.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    '------------------------------------------------------------------------------------------------------------

End Class
