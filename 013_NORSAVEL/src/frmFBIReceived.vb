Friend Class frmFBIReceived
    Inherits System.Windows.Forms.Form

#Region "Constants"
	Const TAB_SOURCE As Integer = 0
	Const TAB_RECEIVED As Integer = 1
#End Region

#Region "Variables"
    Public mstrXMLResponse As String
	Public mstrXMLSource As String
	Public mstrErrors As String

    '   Set in the Tester form to indicate the message is low ID, with the
    '   contents to request a high ID, being the response
    Public mbIsDebugging As Boolean
    Public mbAbort As Boolean
#End Region

	'UPGRADE_WARNING: Event cmdCancel.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' Set before closing so the caller can read it after the dialog returns; nothing here
		' resets it.
		mbAbort = True
		Me.Close()
	End Sub

	'UPGRADE_WARNING: Event cmdOK.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' An error while assigning the edited XML jumps to LocalErr before mstrXMLSource is
        ' updated, so the form stays open and the caller keeps the previous source.
        On Error GoTo LocalErr
        If mbIsDebugging = True Then
            'Create an instance and set the message type
            Dim oMessage As New clsMessage
            oMessage.XML = txtSentContent.Text
            mstrXMLSource = txtSentContent.Text
        End If

        Me.Close()

        Exit Sub

LocalErr:
        MsgBox("The source XML is no longer syntactically correct. " & Err.Description, 48, "Government Gateway Client - Error")
    End Sub

    Private Sub frmFBIReceived_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me)
        End If
    End Sub

	'UPGRADE_WARNING: Event frmFBIReceived.Load may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub frmFBIReceived_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = "Government Gateway Client - " & Me.Text

        ' The public fields must be set before the form loads; they are copied into the text boxes
        ' only here.
        txtReceivedContent.Text = mstrXMLResponse
        txtSentContent.Text = mstrXMLSource
        txtErrors.Text = mstrErrors

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' In debug mode the request becomes editable, the Response tab is disabled, and Close
        ' turns into Continue beside a visible Abort.
        If mbIsDebugging = True Then
            txtSentContent.ReadOnly = False
            tabXML.TabPages.Item(1).Enabled = False
            cmdCancel.Visible = True
            cmdOK.Text = "&Continue"
        End If

        ' Loading mstrErrors overwrites the designer default, so an empty error string is replaced
        ' here.
        If txtErrors.Text = "" Then
            txtErrors.Text = "Message OK."
        End If

    End Sub

	'UPGRADE_WARNING: Event frmFBIReceived.FormClosed may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub frmFBIReceived_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

		'Since this takes a while, amend the cursor
		If mbIsDebugging Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

	End Sub

End Class
