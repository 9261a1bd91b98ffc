' Form for creating and editing stored email messages, each holding a name, a subject and a body.
' On load it styles the form, fills the placeholder and message combos, and sets controls by mode.
' Picking a message loads its row from the data layer into the text boxes. Save copies the boxes
' back into the held row and passes it to the business layer. Placeholders go in at the caret of
' whichever of subject or content last had focus.
Imports DORVAVO.Datasets.Standard

Public Class frmEmailMessageMaintenance

#Region "Declarations"

    Private mlngFKDatabaseEmailMessage As Integer
    Private mlngFKCompanyEmailMessage As Integer
    ''' <summary>
    ''' When True, the message combo is disabled, Add is hidden, and Save builds a fresh row instead
    ''' of writing into the loaded one.
    ''' </summary>
    Private mblnAddMode As Boolean
    Private mblnContentSelected As Boolean = True ' The control is to differentiate whether to insert a placehoder into a subject or the content
    ''' <summary>
    ''' Replaced with a new table on each message load; the row is either that load's first row or a
    ''' detached row from NewRow, and is what Save writes into.
    ''' </summary>
    Private mdtEmailMessage As New dstEmailMessage.tblEmailMessageDataTable
    Private mdrEmailMessage As dstEmailMessage.tblEmailMessageRow

#End Region

#Region "Properties"

    Public Property FKDatabaseEmailMessage() As Integer

        Get
            Return mlngFKDatabaseEmailMessage
        End Get
        Set(ByVal Value As Integer)
            mlngFKDatabaseEmailMessage = Value
        End Set

    End Property

    Public Property FKCompanyEmailMessage() As Integer

        Get
            Return mlngFKCompanyEmailMessage
        End Get
        Set(ByVal Value As Integer)
            mlngFKCompanyEmailMessage = Value
        End Set

    End Property

    ''' <summary>
    ''' Set by the caller before the form loads; load reads it through Initialise, EnableControls
    ''' and SetModeControls.
    ''' </summary>
    Public Property AddMode() As Integer
        Get
            Return mblnAddMode
        End Get
        Set(ByVal Value As Integer)
            mblnAddMode = Value
        End Set
    End Property

#End Region

#Region "Form Handling"

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirty As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)

            ' Change tracking is attached only after Initialise, so the initial filling of combos
            ' and boxes happens before it is in place.
            Initialise()
            objDirty.SetDirtyHandler(Me)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Function Initialise()

        Dim blnOK As Boolean

        blnOK = True

        Try

            DisplayFormIcon(Me)

            Populate()

            EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnOK

    End Function

    Private Function Populate()

        Dim blnOK As Boolean = True
        Dim objDataGridView As New NORMEVEX.clsDataGridView
        Dim objcboPlaceholder As New NORMEVEX.clsComboBox
        Dim objListBox As New NORMEVEX.clsListBox

        Try
            ' Populate Placeholder Values
            objcboPlaceholder.cboControl = cboPlaceholder
            ' One combo wrapper serves both lists by repointing cboControl before each populate
            ' call.
            objcboPlaceholder.PopulateEmailPlaceholder(objcboPlaceholder)

            'Populate message values
            objcboPlaceholder.cboControl = cboMessages
            objcboPlaceholder.PopulateEmailMessages(objcboPlaceholder)

        Catch Ex As Exception
            gobjMessage.DisplayExceptionError(Ex)
        End Try

        Return blnOK

    End Function

#End Region

#Region "Enable / Disable Controls"

    Private Function EnableControls()

        Dim blnOK As Boolean = True

        Try
            ' The notification panel starts hidden; Save wraps it in a notification helper
            ' together with the main panel.
            pnlNotification.Visible = False
            SetModeControls()
        Catch Ex As Exception
            gobjMessage.DisplayExceptionError(Ex)
        End Try

        Return blnOK

    End Function

    Private Sub SetModeControls()

        Try

            ' For example, after Add is clicked the combo is disabled and Add is hidden, so a list
            ' selection cannot replace the new row before saving.
            If mblnAddMode = True Then

                cboMessages.Enabled = False
                btnAddMessage.Visible = False

            Else
                cboMessages.Enabled = True

                btnAddMessage.Visible = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

#Region "Control Handling - Main"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim lngPKMessage As Integer
        Dim lstDTOMessage As List(Of BRASAVEL.clsBLLMessage)
        Dim objValidationMessage As New NORMEVEX.Design.clsDesign
        Dim objEmailMessageBLL As New BRASAVEL.clsEmailMessage
        lstDTOMessage = New List(Of BRASAVEL.clsBLLMessage)
        Dim objNotificationPanel As New NORMEVEX.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)

        Try

            ' Validation of the main panel's controls runs before any field is read into the row.
            With objValidationMessage
                ' run validation for (Control Type etc)
                .ValidateControl(Me.pnlMain)
            End With

            ' In edit mode the row loaded by PopulateMessage is overwritten in place rather than
            ' copied.
            If mblnAddMode = True Then
                mdrEmailMessage = mdtEmailMessage.NewRow()
            End If

            mdrEmailMessage.strName = Me.txtName.Text
            mdrEmailMessage.strSubject = Me.txtSubject.Text
            mdrEmailMessage.strMessage = Me.txtContent.Text

            ' The key and message list are passed in alongside the row; only a True result closes
            ' the form, so on False the user's edits stay on screen.
            If objEmailMessageBLL.SaveRow(mdrEmailMessage, lngPKMessage, lstDTOMessage) Then
                Me.Close()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnManageMessages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region "Control Handling - Message"

    Private Sub cboPlaceholder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlaceholder.SelectedIndexChanged

    End Sub

    Private Sub btnInsertPlaceholder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertPlaceholder.Click

        ' The flag is set by the text boxes' GotFocus, not by the button. So clicking Insert still
        ' targets the last edited box. With content "Hello there" and the caret at 6, the chosen
        ' value lands between "Hello " and "there".
        If mblnContentSelected = True Then
            Me.txtContent.Text = Me.txtContent.Text.Insert(Me.txtContent.SelectionStart, cboPlaceholder.SelectedValue)
        Else
            Me.txtSubject.Text = Me.txtSubject.Text.Insert(Me.txtSubject.SelectionStart, cboPlaceholder.SelectedValue)
        End If

    End Sub

    Private Sub txtSubject_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubject.GotFocus
        ' Marks the subject as the target for the next placeholder insert.
        mblnContentSelected = False
    End Sub

    Private Sub txtContent_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContent.GotFocus
        ' Marks the content as the target for the next placeholder insert.
        mblnContentSelected = True
    End Sub

    Private Sub cboMessages_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMessages.SelectedIndexChanged
        ' The combo's selected value is used directly as the message key.
        PopulateMessage(cboMessages.SelectedValue)
    End Sub

    Private Sub PopulateMessage(ByVal vlngPKMessage As Integer)

        Dim objEmailMessageDAL As New DORVAVO.clsDALEmailMessage()

        Try
            ' A fresh table ensures Rows(0) is the selected message rather than an earlier one; if
            ' SelectRow returns False, the boxes and held row keep their previous values.
            mdtEmailMessage = New dstEmailMessage.tblEmailMessageDataTable
            If objEmailMessageDAL.SelectRow(vlngPKMessage, mdtEmailMessage) Then
                mdrEmailMessage = CType(mdtEmailMessage.Rows(0), dstEmailMessage.tblEmailMessageRow)
                Me.txtName.Text = mdrEmailMessage.strName
                Me.txtSubject.Text = mdrEmailMessage.strSubject
                Me.txtContent.Text = mdrEmailMessage.strMessage
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnAddMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddMessage.Click
        Try

            ' Blanks all three fields, creates a new row and switches to add mode, so Save inserts
            ' rather than updates.
            Me.txtName.Text = ""
            Me.txtSubject.Text = ""
            Me.txtContent.Text = ""

            mdrEmailMessage = mdtEmailMessage.NewRow()
            mblnAddMode = True
            SetModeControls()

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub

#End Region

End Class
