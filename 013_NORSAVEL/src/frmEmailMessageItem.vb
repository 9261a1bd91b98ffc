' Edits one assignment that links an email message to a recipient and an email function, stored
' either as a company row or as a database row depending on MessageItemType. The caller sets
' MessageItemType, FKCompany and at most one of the two message keys before the form loads,
' because Load reads them. On load the recipient, function and message combos are filled first.
' Then an existing row is fetched by key, or a blank row is created, and its values are pushed
' into the combos. Save copies the combo values back into that same row field and stores it
' through the matching data class, closing on success or showing the notification panel otherwise.
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports BRASAVEL
Imports DORVAVO.Datasets.Standard
Imports NORMEVEX
Imports NORMEVEX.Design
Imports GalneRen.Payroll.Enums

Public Class frmEmailMessageItem

#Region "Enum"

    ''' <summary>
    ''' Values follow default numbering, so CompanyMessage is 0 and DatabaseMessage is 1; an unset
    ''' MessageItemType therefore means a company message.
    ''' </summary>
    Public Enum MessageType As Integer
        CompanyMessage
        DatabaseMessage
    End Enum

#End Region

#Region "Class Level Variables"

    ''' <summary>
    ''' A value above zero means an existing assignment is being edited; zero means a new one is
    ''' created.
    ''' </summary>
    Private mlngFKDatabaseEmailMessage As Integer
    Private mlngFKCompanyEmailMessage As Integer
    ''' <summary>
    ''' Written only into company rows on save; database rows carry no company.
    ''' </summary>
    Private mlngFKCompany As Integer
    ''' <summary>
    ''' Holds a MessageType value as a plain Integer and picks which table, row and data class every
    ''' method uses.
    ''' </summary>
    Private mlngenmMessageItemType As Integer

    ''' <summary>
    ''' Filled by GetCompanyEmailMessageRow when editing; a new row made from it with NewRow is not
    ''' added to it, so its Rows.Count stays 0.
    ''' </summary>
    Private mdtCompanyEmailMessage As New dstCompanyEmailMessage.tblCompanyEmailMessageDataTable
    ''' <summary>
    ''' This is the row that btnSave_Click fills and passes to SaveRow, so it must be set by
    ''' PopulateMessageDataRow before Save is clicked.
    ''' </summary>
    Private mdrCompanyEmailMessage As dstCompanyEmailMessage.tblCompanyEmailMessageRow

    ''' <summary>
    ''' Same role as the company table, for database-wide assignments.
    ''' </summary>
    Private mdtDatabaseEmailMessage As New dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable
    Private mdrDatabaseEmailMessage As dstDatabaseEmailMessage.tblDatabaseEmailMessageRow

#End Region

#Region "Properties"

    ''' <summary>
    ''' Must be set before the form is shown, since Load uses it to choose the company or database
    ''' path.
    ''' </summary>
    Public Property MessageItemType() As Integer
        Get
            Return mlngenmMessageItemType
        End Get
        Set(ByVal value As Integer)
            mlngenmMessageItemType = value
        End Set
    End Property

    Public Property FKDatabaseEmailMessage() As Integer
        Get
            Return mlngFKDatabaseEmailMessage
        End Get
        Set(ByVal value As Integer)
            mlngFKDatabaseEmailMessage = value
        End Set
    End Property

    Public Property FKCompanyEmailMessage() As Integer
        Get
            Return mlngFKCompanyEmailMessage
        End Get
        Set(ByVal value As Integer)
            mlngFKCompanyEmailMessage = value
        End Set
    End Property

    Public Property FKCompany() As Integer
        Get
            Return mlngFKCompany
        End Get
        Set(ByVal value As Integer)
            mlngFKCompany = value
        End Set
    End Property

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Styling and the icon are applied before Initialise fills the controls, and the dirty handler
    ''' is attached only after they are filled; any exception is shown and the form still opens.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New clsDesign
        Dim objDirtyHandler As New clsDirtyHandler(Me.pnlFooter)

        Try
            Call objDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)
            Call Initialise()
            objDirtyHandler.SetDirtyHandler(Me)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Populate must run before EnableControls, which decides the combo and button state from how
    ''' many messages Populate loaded; the return value is always True.
    ''' </summary>
    Private Function Initialise() As Object

        Dim blnReturn As Boolean = True

        Try

            Call DisplayFormIcon(Me)
            Call Populate()
            Call EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' The three combos get their item lists before PopulateMessageFromDR sets SelectedValue and
    ''' Text on them, because a SelectedValue can only match an item already present.
    ''' </summary>
    Private Function Populate() As Object

        Dim blnReturn As Boolean = True
        Dim objDataGridView As New clsDataGridView
        Dim objfrmDisplayMessage As New frmDisplayMessage
        Dim objComboBox As New clsComboBox
        Dim objListBox As New clsListBox

        Try

            objComboBox.cboControl = Me.cboEmailFunction
            objComboBox.PopulateEmailFunction(objComboBox)

            objComboBox.cboControl = Me.cboRecipient
            objComboBox.PopulateRecipient(objComboBox)

            PopulateMessagesCombo()

            ' The function returns a boxed Boolean typed as Object, hence CBool.
            If CBool(PopulateMessageDataRow(mlngFKCompanyEmailMessage, mlngFKDatabaseEmailMessage)) Then
                PopulateMessageFromDR()
            Else
                ' Display error message to the user.
                objfrmDisplayMessage.strFormTitle = "Unable to Populate Messages"
                objfrmDisplayMessage.strHyperlink = ""
                ' Shown only when the key pair is rejected or the lookup fails; the support number
                ' comes from the current variant.
                objfrmDisplayMessage.strMessage = "The software has been unable to populate the selected message. Please contact support on " & gobjGlobalData.CurrentVariant.TelephoneNumber & "."
                objfrmDisplayMessage.ShowDialog()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    Private Sub PopulateMessagesCombo()

        Dim blnReturn As Boolean = True
        Dim objComboBox As New clsComboBox

        Try

            objComboBox.cboControl = Me.cboMessages
            objComboBox.PopulateEmailMessages(objComboBox)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The branch is chosen by which key is positive, not by MessageItemType; keys of zero or below
    ''' count as absent. Example: company key 5 and database key 0 fetches company row 5 into
    ''' mdtCompanyEmailMessage.
    ''' </summary>
    Private Function PopulateMessageDataRow(ByVal intPKCompanyMessage As Integer, ByVal intPKDatabaseMessage As Integer) As Object

        Dim blnReturn As Boolean = True
        Dim objCompanyMessage As New clsCompanyEmailMessage
        Dim objDatabaseMessage As New clsDatabaseEmailMessage

        Try

            ' Both keys set is treated as an invalid request and returns False without loading
            ' anything.
            If intPKCompanyMessage > 0 And intPKDatabaseMessage > 0 Then
                blnReturn = False
            ElseIf intPKCompanyMessage > 0 Then
                If objCompanyMessage.GetCompanyEmailMessageRow(intPKCompanyMessage, mdtCompanyEmailMessage) Then
                    ' The first row of the filled table becomes the edited row.
                    mdrCompanyEmailMessage = mdtCompanyEmailMessage.Rows(0)
                Else
                    blnReturn = False
                End If
            ElseIf intPKDatabaseMessage > 0 Then
                If objDatabaseMessage.GetDatabaseEmailMessageRow(intPKDatabaseMessage, mdtDatabaseEmailMessage) Then
                    mdrDatabaseEmailMessage = mdtDatabaseEmailMessage.Rows(0)
                Else
                    blnReturn = False
                End If
            Else
                ' With no key, a blank row of the chosen type is created for a new assignment; it
                ' is detached from its table until SaveRow handles it.
                If mlngenmMessageItemType = MessageType.CompanyMessage Then
                    mdrCompanyEmailMessage = mdtCompanyEmailMessage.NewRow
                Else
                    mdrDatabaseEmailMessage = mdtDatabaseEmailMessage.NewRow
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Turns the row's stored enum numbers into display text through clsEnumConversion and writes
    ''' that text, plus the message key, into the combos.
    ''' </summary>
    Private Function PopulateMessageFromDR() As Object

        Dim blnReturn As Boolean = True
        Dim objEnumConversion As New GalneRen.Payroll.EnumConversion.clsEnumConversion
        Dim strEmailFunctionText As String = ""
        Dim strRecipientText As String = ""

        Try

            If mlngenmMessageItemType = MessageType.CompanyMessage Then
                ' A new blank row is not in the table, so this count is 0 for a new assignment and
                ' the combos keep their defaults.
                If mdtCompanyEmailMessage.Rows.Count > 0 Then
                    objEnumConversion.GetEmailFunctionFromEnum(mdrCompanyEmailMessage.lngenmFeatureAction, strEmailFunctionText)
                    objEnumConversion.GetRecipientFromEnum(mdrCompanyEmailMessage.lngenmRecipient, strRecipientText)
                    cboRecipient.Text = strRecipientText
                    ' Selects the message by its key, so the item list from PopulateMessagesCombo
                    ' must already be loaded.
                    cboMessages.SelectedValue = mdrCompanyEmailMessage.lngFKEmailMessage
                    cboEmailFunction.Text = strEmailFunctionText
                Else
                    ' No data in the dataset.
                    blnReturn = False
                End If
            Else
                If mdtDatabaseEmailMessage.Rows.Count > 0 Then
                    objEnumConversion.GetEmailFunctionFromEnum(mdrDatabaseEmailMessage.lngenmFeatureAction, strEmailFunctionText)
                    objEnumConversion.GetRecipientFromEnum(mdrDatabaseEmailMessage.lngenmRecipient, strRecipientText)
                    cboRecipient.Text = strRecipientText
                    cboMessages.SelectedValue = mdrDatabaseEmailMessage.lngFKEmailMessage
                    cboEmailFunction.Text = strEmailFunctionText
                Else
                    ' No data in the dataset.
                    blnReturn = False
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' cboMessages.Enabled set here is what btnSave_Click later tests to decide whether any message
    ''' exists to assign.
    ''' </summary>
    Private Function EnableControls() As Object

        Dim blnReturn As Boolean = True

        Try

            pnlNotification.Visible = False

            If Me.cboMessages.Items.Count > 0 Then
                cboMessages.Enabled = True
                ' The button caption tells the user whether the maintenance dialog will edit
                ' existing messages or add the first one.
                btnManageMessages.Text = "Manage Messages"
            Else
                cboMessages.Enabled = False
                btnManageMessages.Text = "Add Message"
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Validates the chosen recipient and function against existing assignments, then fills the
    ''' held row and saves it through the class matching MessageItemType.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim intRecordsAffected As Integer
        Dim listBLLMessages As New List(Of clsBLLMessage)
        Dim objCompanyMessage As New clsCompanyEmailMessage
        Dim objDatabaseMessage As New clsDatabaseEmailMessage
        Dim objDesign As New clsDesign
        Dim objEmailMessage As New clsEmailMessage
        Dim objfrmDisplayMessage As New frmDisplayMessage
        Dim objPriceListBand As New clsPriceListBand
        Dim objNotification As New clsNotificationPanel(Me.pnlNotification, Me.lblNotificationDescription, _
                                                        Me.lnkNotificationDetails, Me.lnkNotificationClose, Me.pnlMain)

        Try


            ' Check if the user is trying to save when nothing is assigned, In this case the combo may not be enabled.
            If Me.cboMessages.Enabled = True Then

                If mlngenmMessageItemType = MessageType.CompanyMessage Then

                    ' Check if the recipient and feature have already been assigned or if its a company or system message (They won't be assigned).
                    If mlngFKCompanyEmailMessage > 0 Or Not objCompanyMessage.IsCompanyEmailMessageExistingForRecipientAndFeature(CInt(Me.cboRecipient.SelectedValue), _
                                                                              Me.cboEmailFunction.SelectedValue, CInt(gobjGlobalData.CurrentCompany.PKCompany)) Then

                        ' These SelectedValue objects are implicitly converted to the typed column
                        ' values.
                        mdrCompanyEmailMessage.lngFKEmailMessage = Me.cboMessages.SelectedValue
                        mdrCompanyEmailMessage.lngFKCompany = mlngFKCompany
                        mdrCompanyEmailMessage.lngenmRecipient = Me.cboRecipient.SelectedValue
                        mdrCompanyEmailMessage.lngenmFeatureAction = Me.cboEmailFunction.SelectedValue

                        ' The same message list handed to SaveRow is the one displayed in the
                        ' panel if saving fails.
                        If objCompanyMessage.SaveRow(mdrCompanyEmailMessage, intRecordsAffected, listBLLMessages) Then
                            Me.Close()
                        Else
                            ' Failed to save.
                            Me.pnlNotification.Visible = True
                            ' The panel is sized to the form width and shown as a warning with the
                            ' messages gathered so far.
                            With objNotification
                                .ctrlParent = Me
                                .enmErrorLevel = clsEnum.enmMessageType.Warning
                                .pnlControl = Me.pnlNotification
                                .intWidth = Me.Width
                                .Show("Unable to store company message.", listBLLMessages)
                            End With
                        End If

                    Else
                        Me.pnlNotification.Visible = True
                        With objNotification
                            .ctrlParent = Me
                            .enmErrorLevel = clsEnum.enmMessageType.Warning
                            .pnlControl = Me.pnlNotification
                            .intWidth = Me.Width
                            ' The duplicate case supplies its own message, because no save was
                            ' attempted to fill the list.
                            listBLLMessages.Add(New clsBLLMessage("Recipient and feature already assigned.", clsEnum.enmMessageType.Warning))
                            .Show("Recipient and feature already assigned.", listBLLMessages)
                        End With
                    End If
                Else
                    ' Check if the recipient and feature have already been assigned.
                    If Not objDatabaseMessage.IsDatabaseEmailMessageExistingForRecipientAndFeature(CInt(Me.cboRecipient.SelectedValue), _
                                                                               CInt(Me.cboEmailFunction.SelectedValue)) Or mlngFKDatabaseEmailMessage > 0 Then

                        mdrDatabaseEmailMessage.lngFKEmailMessage = Me.cboMessages.SelectedValue
                        mdrDatabaseEmailMessage.lngenmRecipient = Me.cboRecipient.SelectedValue
                        mdrDatabaseEmailMessage.lngenmFeatureAction = Me.cboEmailFunction.SelectedValue

                        ' On success the form closes; the caller can read nothing back from it
                        ' except the properties it set.
                        If objDatabaseMessage.SaveRow(mdrDatabaseEmailMessage, intRecordsAffected, listBLLMessages) Then
                            ' Saved 
                            Me.Close()
                        Else
                            ' Failed to save.
                            Me.pnlNotification.Visible = True
                            With objNotification
                                .ctrlParent = Me
                                .enmErrorLevel = clsEnum.enmMessageType.Warning
                                .pnlControl = Me.pnlNotification
                                .intWidth = Me.Width
                                .Show("Unable to store database message.", listBLLMessages)
                            End With
                        End If
                    Else
                        Me.pnlNotification.Visible = True
                        With objNotification
                            .ctrlParent = Me
                            .enmErrorLevel = clsEnum.enmMessageType.Warning
                            .pnlControl = Me.pnlNotification
                            .intWidth = Me.Width
                            listBLLMessages.Add(New clsBLLMessage("Recipient and feature already assigned.", clsEnum.enmMessageType.Warning))
                            .Show("Recipient and feature already assigned.", listBLLMessages)
                        End With
                    End If
                End If
            Else
                ' Assigning needs at least one message, so the user is told to create one first.
                objfrmDisplayMessage.strFormTitle = "No message to assign"
                objfrmDisplayMessage.strHyperlink = ""
                objfrmDisplayMessage.strMessage = "You must create an email message before you can make an assignment."
                objfrmDisplayMessage.ShowDialog()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens maintenance modally in edit mode when messages exist, otherwise in add mode (-1), then
    ''' refreshes this form from the result.
    ''' </summary>
    Private Sub btnManageMessages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageMessages.Click

        Dim objEmailMessageMaintenance As New frmEmailMessageMaintenance

        Try

            With objEmailMessageMaintenance
                If cboMessages.Items.Count > 0 Then
                    .AddMode = 0  ' Set to 0 so user can edit message.
                Else
                    .AddMode = -1
                End If
                .ShowDialog()
                ' A form shown with ShowDialog is not disposed when closed, so it is disposed
                ' explicitly here.
                .Dispose()

            End With

            ' Repopulate the combo in case new messages have been added.
            Call PopulateMessagesCombo()
            ' Re-evaluates the combo's enabled state and the button caption, so that Save accepts
            ' messages added in the dialog.
            Call EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

End Class
