' A modal-style prompt that asks the user for a Yes, No, Yes to All or No to All answer. Each
' answer button writes its qgYesNo value into the shared gobjGlobalData.YesNo and then closes the
' form. The form returns nothing itself, so the choice survives the close only through that
' global. Loading sets the icon and caption first. Every handler shows its own errors through
' DisplayErrorMessage.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmYesToAll
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmYesToAll"


    Private Sub cmdCancel_Click()
        On Error GoTo ErrLabel

        Me.Close()

        Exit Sub

ErrLabel:
        ' Only the generic "NORSAVEL" source is replaced, so a source already set by a deeper
        ' routine is kept.
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmYesToAll.cmdCancel_Click"
        DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNo.Click
        On Error GoTo ErrLabel

        ' The answer is stored before Close, so gobjGlobalData.YesNo already holds qgNo while the
        ' form is being closed.
        gobjGlobalData.YesNo = qgYesNo.qgNo

        Me.Close()

        Exit Sub

ErrLabel:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmYesToAll.cmdNo_Click"
        DisplayErrorMessage(Err)
    End Sub


    Private Sub cmdNoToAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNoToAll.Click
        On Error GoTo ErrLabel

        ' The "to all" answers use their own enum members, so any code that reads YesNo can tell
        ' them apart from a single Yes or No.
        gobjGlobalData.YesNo = qgYesNo.qgNoToAll

        Me.Close()

        Exit Sub

ErrLabel:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmYesToAll.cmdNoToAll_Click"
        DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYes.Click
        Dim Index As Short = cmdYes.GetIndex(eventSender)
        On Error GoTo ErrLabel

        gobjGlobalData.YesNo = qgYesNo.qgYes

        Me.Close()

        Exit Sub

ErrLabel:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmYesToAll.cmdYes_Click"
        DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdYesToAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYesToAll.Click
        Dim Index As Short = cmdYesToAll.GetIndex(eventSender)
        On Error GoTo ErrLabel

        gobjGlobalData.YesNo = qgYesNo.qgYesToAll

        Me.Close()

        Exit Sub

ErrLabel:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmYesToAll.cmdYesToAll_Click"
        DisplayErrorMessage(Err)
    End Sub

    Private Sub frmYesToAll_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ' Only F1 is acted on here; every other key is left to the focused control.
            ShowHelp(Me)
        End If
    End Sub


    Private Sub frmYesToAll_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        ' Initialise does not report its own errors but raises them back here, so each failure is
        ' displayed once, by this handler.
        Initialise()

        Exit Sub

ErrLabel:
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmYesToAll.Form_Load"
        DisplayErrorMessage(Err)
    End Sub

    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        DisplayFormIcon(Me)

        ' The caption follows the current variant's application title rather than a fixed form
        ' title.
        Me.Text = gobjGlobalData.CurrentVariant.ApplicationTitle

        Exit Function

ErrLabel:
        ' Rewriting the source before re-raising means Form_Load no longer sees "NORSAVEL", so the
        ' message it shows names Initialise rather than Form_Load.
        If VB.UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmYesToAll.Initialise"
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

#Region "Bits to Cope with New Baseline control"

    Private Sub _cmdYesToAll_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdYesToAll_1.Click

    End Sub

#End Region


End Class
