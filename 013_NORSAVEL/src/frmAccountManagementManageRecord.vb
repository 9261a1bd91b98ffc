' Adds or edits one login credential and its linked account record for a company, a bureau, or
' neither (the DB path). The caller sets the credential key and the company or bureau key before
' the form loads. On load, Initialise calls Populate, which sets the add or edit captions, fills
' the account-type list filtered by owner, and loads the username, password and type of an
' existing credential. Saving validates the container panel and then routes to one of three save
' methods by owner. Each method builds a credential row and an account row and passes both to
' clsAccount. The form closes only when that save reports success; otherwise it stays open with a
' notification.
Imports BRASAVEL
Imports DORVAVO.Datasets.Standard
Imports NORMEVEX
Imports NORMEVEX.Design
Imports GalneRen.Payroll

Public Class frmAccountManagementManageRecord

#Region " Declarations "

    ''' <summary>
    ''' Zero means a new credential, because Integer = Nothing stores 0. Any positive value gives
    ''' edit captions, locks the type combo, and makes the save methods update the existing rows
    ''' instead of creating new ones.
    ''' </summary>
    Private mlngPKCredential As Integer = Nothing
    ''' <summary>
    ''' When positive, saving goes through SaveCompanyRecord and RTI is removed from the type list.
    ''' It takes precedence over mlngFKBureau wherever both are tested.
    ''' </summary>
    Private mlngFKCompany As Integer = Nothing
    ''' <summary>
    ''' Read only when mlngFKCompany is not positive. A positive value then routes saving to
    ''' SaveBureauRecord and also drops RTI from the type list.
    ''' </summary>
    Private mlngFKBureau As Integer = Nothing
    ''' <summary>
    ''' The account type written to the account row on save. For edits it comes from the stored row
    ''' in PopulateDetails, because the combo is disabled. For new records the save methods copy it
    ''' from the combo's selected item. It stays 0 if an edit's rows could not be loaded.
    ''' </summary>
    Private mlngenmAccountType As Integer = Nothing

    ''' <summary>
    ''' Read during FormLoad through Initialise, so it must be set before the form is shown;
    ''' changing it later does not refresh the captions or fields.
    ''' </summary>
    Public Property lngPKCredential() As Integer
        Get
            Return mlngPKCredential
        End Get
        Set(ByVal value As Integer)
            mlngPKCredential = value
        End Set
    End Property
    Public Property lngFKCompany() As Integer
        Get
            Return mlngFKCompany
        End Get
        Set(ByVal value As Integer)
            mlngFKCompany = value
        End Set
    End Property
    Public Property lngFKBureau() As Integer
        Get
            Return mlngFKBureau
        End Get
        Set(ByVal value As Integer)
            mlngFKBureau = value
        End Set
    End Property

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Applies the shared form design and icon, then runs Initialise. Any exception is reported
    ''' through gobjMessage and does not stop the form from opening.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lclsDesign As clsDesign = New clsDesign
        Dim lclsDirtyHandler As clsDirtyHandler = New clsDirtyHandler(pnlFooter)
        Try
            lclsDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Initialise()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Always returns True, because lblnSuccess is never cleared; failures surface only through
    ''' gobjMessage. Account types are filled before details so that PopulateDetails can pick the
    ''' stored type by its text from a list that is already loaded.
    ''' </summary>
    Private Function Populate()
        Dim lblnSuccess As Boolean = True
        Try
            If mlngPKCredential > 0 Then
                lblHeaderTitle.Text = "Edit Account"
                Me.Text = "Edit Account"
                Me.btnSaveAccount.Text = "Edit Account"
            Else
                lblHeaderTitle.Text = "Add Account"
                Me.Text = "Add Account"
                Me.btnSaveAccount.Text = "Add Account"
            End If
            PopulateAccountTypes()
            PopulateDetails()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnSuccess
    End Function

    ''' <summary>
    ''' Hides the notification panel after population, so the form opens without a message showing.
    ''' </summary>
    Private Function Initialise()
        Dim lblnSuccess As Boolean = True
        Try
            DisplayFormIcon(Me)
            Populate()
            pnlNotification.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnSuccess
    End Function

    Private Function PopulateAccountTypes()
        Dim lblnSuccess As Boolean = True
        Dim lclsComboBox As clsComboBox = New clsComboBox

        Try

            ' Clears both the items and the data source so that a repeat call starts from an empty
            ' list.
            cboAccountType.Items.Clear()
            cboAccountType.DataSource = Nothing

            lclsComboBox.cboControl = cboAccountType
            lclsComboBox.PopulateAccountType(lclsComboBox)

            ' The DB type is never offered, whichever owner the form is for.
            cboAccountType.Items.Remove(Enums.AccountType.DB)

            ' RTI is removed for company and bureau owners alike, and stays in the list only when
            ' neither key is set. Example: company 0 and bureau 7 removes RTI; company 0 and
            ' bureau 0 keeps it.
            If mlngFKCompany > 0 Then
                cboAccountType.Items.Remove(Enums.AccountType.RTI)
            Else
                If mlngFKBureau > 0 Then
                    cboAccountType.Items.Remove(Enums.AccountType.RTI)
                End If
            End If

            ' Only new records get a default selection; for edits PopulateDetails sets the value
            ' from the stored row. An empty list leaves nothing selected.
            If mlngPKCredential = 0 Then
                If cboAccountType.Items.Count > 0 Then
                    cboAccountType.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnSuccess
    End Function

    ''' <summary>
    ''' For an edit, loads the credential row by key and then the account rows linked to it, and
    ''' uses the first row of each. If either lookup returns False, the fields are left untouched
    ''' and mlngenmAccountType is not set.
    ''' </summary>
    Private Function PopulateDetails()
        Dim lblnSuccess As Boolean = True

        Dim lclsAccount As clsAccount = New clsAccount
        Dim lclsCredential As clsCredential = New clsCredential

        Dim ltblAccount As dstAccount.tblAccountRow
        Dim ltblCredential As dstCredential.tblCredentialRow
        Dim ldtbAccount As dstAccount.tblAccountDataTable = New dstAccount.tblAccountDataTable
        Dim ldstCredential As dstCredential.tblCredentialDataTable = New dstCredential.tblCredentialDataTable
        Dim lclsEnum As EnumConversion.clsEnumConversion = New EnumConversion.clsEnumConversion

        Dim lstrMessage As String = ""
        Try
            If lngPKCredential > 0 Then
                ' The type is fixed for existing records, which is why the save methods use
                ' mlngenmAccountType rather than the combo when editing.
                Me.cboAccountType.Enabled = False
                'Return Credential Row for given lngPKCredential
                If lclsCredential.GetCredentialRow(lngPKCredential, ldstCredential) Then
                    ' Only the first returned row is used.
                    ltblCredential = ldstCredential.Rows(0)

                    'Return Account row or rows for given lngPKCredential
                    If lclsAccount.GetRowsByFKCredential(ltblCredential.lngPKCredential, ldtbAccount) Then
                        ltblAccount = ldtbAccount.Rows(0)
                        Me.txtUsername.Text = ltblCredential.strUsername
                        Me.txtPassword.Text = ltblCredential.strPassword

                        'Set the account type from the account record and convert it to an enum value to allow it to be compared to the correct comboitem
                        Me.cboAccountType.Text = CType(ltblAccount.lngenmAccountType, Enums.AccountType).ToString
                        ' Kept so that saving an edit writes back the same type without reading
                        ' the disabled combo. Example: a stored value of 3 is shown as its enum
                        ' name and saved again as 3.
                        mlngenmAccountType = ltblAccount.lngenmAccountType

                    End If
                End If
            Else
                ' For a new record the type is editable and both text fields start empty.
                Me.cboAccountType.Enabled = True
                Me.txtUsername.Text = ""
                Me.txtPassword.Text = ""
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnSuccess
    End Function

#End Region

#Region " btnClose - Click "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

#Region " btnSaveAccount_Click "

    ''' <summary>
    ''' Routes by owner key: company first, then bureau, otherwise the DB path. When both keys are
    ''' positive, only the company path runs. Nothing is saved if ValidateControl rejects the
    ''' container panel. The form stays open whenever the chosen save returns False, so any
    ''' notification remains visible.
    ''' </summary>
    Private Sub btnSaveAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAccount.Click
        Dim lclsDesign As New clsDesign
        Dim lblnSuccess As Boolean = True
        If lclsDesign.ValidateControl(pnlContainer) Then
            If mlngFKCompany > 0 Then
                lblnSuccess = SaveCompanyRecord()
            Else
                If mlngFKBureau > 0 Then
                    lblnSuccess = SaveBureauRecord()
                Else
                    lblnSuccess = SaveDBRecord()
                End If
            End If
            If lblnSuccess Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the new-record check passes, a linked account row is found for edits,
    ''' and SaveCompanyAccount succeeds. An exception also yields False after it is reported.
    ''' </summary>
    Private Function SaveCompanyRecord()
        Dim lblnSuccess As Boolean = True
        Dim larrBLLMessages As New List(Of clsBLLMessage)
        Dim lclsAccount As clsAccount = New clsAccount
        Dim ltblAccount As dstAccount.tblAccountRow
        Dim ltblCredential As dstCredential.tblCredentialRow

        Dim ldstCredential As dstCredential.tblCredentialDataTable = New dstCredential.tblCredentialDataTable
        Dim ldtbAccount As dstAccount.tblAccountDataTable = New dstAccount.tblAccountDataTable
        Dim lclsNotificationPanel As clsNotificationPanel = New clsNotificationPanel(pnlNotification, Me.lblNotificationDescription, Me.lnkNotificationDetails, Me.lnkNotificationClose, Me)

        Try
            ' The duplicate-type check and the read of the combo happen only for new credentials;
            ' edits skip both.
            If Not lngPKCredential > 0 Then
                'Existing Credential record is not present

                If Not lclsAccount.IsAccountTypeAlreadyPresent(cboAccountType.SelectedItem, Enums.CredentialType.Company, mlngFKCompany, 0) And lngPKCredential = 0 Then
                    'Account type for the given Company FK is already present in the db.
                    'Do not overwrite the account type 

                    lblnSuccess = False
                    ' Reached when IsAccountTypeAlreadyPresent returns False. The save stops here
                    ' and an information message is shown. The details link is then hidden, since
                    ' larrBLLMessages is still empty at this point.
                    pnlNotification.Visible = True
                    lclsNotificationPanel.ctrlParent = Me
                    lclsNotificationPanel.enmErrorLevel = clsEnum.enmMessageType.Information
                    lclsNotificationPanel.pnlControl = pnlNotification
                    lclsNotificationPanel.intWidth = Me.Width
                    lclsNotificationPanel.Show("An account for this type aready exists.", larrBLLMessages)
                    lnkNotificationDetails.Visible = False
                End If
                ' Runs even when the check failed, but the value is not used then because
                ' lblnSuccess is already False.
                mlngenmAccountType = CInt(cboAccountType.SelectedItem)
            End If

            ' The credential row is always built fresh from the text boxes. For an edit, the
            ' existing key is copied in so that the save targets that credential.
            If lblnSuccess Then

                'Create new credential record
                ltblCredential = ldstCredential.NewRow
                ltblCredential.strUsername = Me.txtUsername.Text
                ltblCredential.strPassword = Me.txtPassword.Text

                If lngPKCredential > 0 Then
                    'Set PK if record already exists
                    ltblCredential.lngPKCredential = lngPKCredential

                    'Update existing account record for given credential record
                    If lclsAccount.GetRowsByFKCredential((lngPKCredential), ldtbAccount) Then
                        ' Only the first linked account row is changed, and strIdentifier is reset
                        ' to an empty string on every save.
                        ltblAccount = ldtbAccount.Rows(0)
                        ltblAccount.strIdentifier = ""
                        ltblAccount.lngenmAccountType = Convert.ToInt32(mlngenmAccountType)
                    Else
                        ' With no linked account row the save is abandoned without a notification,
                        ' so the form simply stays open.
                        lblnSuccess = False
                    End If
                Else
                    'Create new account record for given credential record
                    ltblAccount = ldtbAccount.NewRow
                    ' The new account row is created but not added to its table; it is passed to
                    ' the save together with the owner key.
                    ltblAccount.strIdentifier = ""
                    ltblAccount.lngenmAccountType = Convert.ToInt32(mlngenmAccountType)
                End If
            End If

            'Save account and credential record
            If lblnSuccess Then
                ' Messages that the save adds to larrBLLMessages are passed to the notification
                ' when the save fails.
                lblnSuccess = lclsAccount.SaveCompanyAccount(ltblCredential, ltblAccount, mlngFKCompany, larrBLLMessages)
                If Not lblnSuccess Then
                    lclsNotificationPanel.Show("The account could not be saved.", larrBLLMessages)
                End If
            End If
        Catch ex As Exception
            lblnSuccess = False
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnSuccess
    End Function

    ''' <summary>
    ''' Follows the same steps as SaveCompanyRecord, but stores the rows through SaveBureauAccount.
    ''' </summary>
    Private Function SaveBureauRecord()
        Dim lblnSuccess As Boolean = True
        Dim larrBLLMessages As New List(Of clsBLLMessage)
        Dim lclsAccount As clsAccount = New clsAccount
        Dim ltblAccount As dstAccount.tblAccountRow
        Dim ltblCredential As dstCredential.tblCredentialRow

        Dim ldstCredential As dstCredential.tblCredentialDataTable = New dstCredential.tblCredentialDataTable
        Dim ldtbAccount As dstAccount.tblAccountDataTable = New dstAccount.tblAccountDataTable
        Dim lclsNotificationPanel As clsNotificationPanel = New clsNotificationPanel(pnlNotification, Me.lblNotificationDescription, Me.lnkNotificationDetails, Me.lnkNotificationClose, Me)

        Try
            If Not lngPKCredential > 0 Then
                'Existing Credential record is not present

                If Not lclsAccount.IsAccountTypeAlreadyPresent(cboAccountType.SelectedItem, Enums.CredentialType.Company, mlngFKCompany, 0) And lngPKCredential = 0 Then
                    'Account type for the given Company FK is already present in the db.
                    'Do not overwrite the account type 

                    lblnSuccess = False
                    pnlNotification.Visible = True
                    lclsNotificationPanel.ctrlParent = Me
                    lclsNotificationPanel.enmErrorLevel = clsEnum.enmMessageType.Information
                    lclsNotificationPanel.pnlControl = pnlNotification
                    lclsNotificationPanel.intWidth = Me.Width
                    lclsNotificationPanel.Show("An account for this type aready exists.", larrBLLMessages)
                    lnkNotificationDetails.Visible = False
                End If
                mlngenmAccountType = CInt(cboAccountType.SelectedItem)
            End If

            If lblnSuccess Then

                'Create new credential record
                ltblCredential = ldstCredential.NewRow
                ltblCredential.strUsername = Me.txtUsername.Text
                ltblCredential.strPassword = Me.txtPassword.Text

                If lngPKCredential > 0 Then
                    'Set PK if record already exists
                    ltblCredential.lngPKCredential = lngPKCredential

                    'Update existing account record for given credential record
                    If lclsAccount.GetRowsByFKCredential((lngPKCredential), ldtbAccount) Then
                        ltblAccount = ldtbAccount.Rows(0)
                        ltblAccount.strIdentifier = ""
                        ltblAccount.lngenmAccountType = Convert.ToInt32(mlngenmAccountType)
                    Else
                        lblnSuccess = False
                    End If
                Else
                    'Create new account record for given credential record
                    ltblAccount = ldtbAccount.NewRow
                    ltblAccount.strIdentifier = ""
                    ltblAccount.lngenmAccountType = Convert.ToInt32(mlngenmAccountType)
                End If
            End If

            'Save account and credential record
            If lblnSuccess Then
                ' The bureau key is the owner passed to the store here.
                lblnSuccess = lclsAccount.SaveBureauAccount(ltblCredential, ltblAccount, mlngFKBureau, larrBLLMessages)
                If Not lblnSuccess Then
                    lclsNotificationPanel.Show("The account could not be saved.", larrBLLMessages)
                End If
            End If
        Catch ex As Exception
            lblnSuccess = False
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnSuccess
    End Function

    ''' <summary>
    ''' Follows the same steps for accounts with neither owner key set.
    ''' </summary>
    Private Function SaveDBRecord()
        Dim lblnSuccess As Boolean = True
        Dim larrBLLMessages As New List(Of clsBLLMessage)
        Dim lclsAccount As clsAccount = New clsAccount
        Dim ltblAccount As dstAccount.tblAccountRow
        Dim ltblCredential As dstCredential.tblCredentialRow

        Dim ldstCredential As dstCredential.tblCredentialDataTable = New dstCredential.tblCredentialDataTable
        Dim ldtbAccount As dstAccount.tblAccountDataTable = New dstAccount.tblAccountDataTable
        Dim lclsNotificationPanel As clsNotificationPanel = New clsNotificationPanel(pnlNotification, Me.lblNotificationDescription, Me.lnkNotificationDetails, Me.lnkNotificationClose, Me)

        Try
            If Not lngPKCredential > 0 Then
                'Existing Credential record is not present

                If Not lclsAccount.IsAccountTypeAlreadyPresent(cboAccountType.SelectedItem, Enums.CredentialType.DB, 0, 0 And lngPKCredential = 0) Then
                    'Account type for the given Credential PK is already present in the db.
                    'Do not overwrite the account type 

                    lblnSuccess = False
                    pnlNotification.Visible = True
                    lclsNotificationPanel.ctrlParent = Me
                    lclsNotificationPanel.enmErrorLevel = clsEnum.enmMessageType.Information
                    lclsNotificationPanel.pnlControl = pnlNotification
                    lclsNotificationPanel.intWidth = Me.Width
                    lclsNotificationPanel.Show("An account for this type aready exists.", larrBLLMessages)
                    lnkNotificationDetails.Visible = False
                End If
                mlngenmAccountType = CInt(cboAccountType.SelectedItem)

            End If

            If lblnSuccess Then

                'Create new credential record
                ltblCredential = ldstCredential.NewRow
                ltblCredential.strUsername = Me.txtUsername.Text
                ltblCredential.strPassword = Me.txtPassword.Text

                If lngPKCredential > 0 Then
                    'Set PK if record already exists
                    ltblCredential.lngPKCredential = lngPKCredential

                    'Update existing account record for given credential record
                    If lclsAccount.GetRowsByFKCredential((lngPKCredential), ldtbAccount) Then
                        ltblAccount = ldtbAccount.Rows(0)
                        ltblAccount.strIdentifier = ""
                        ltblAccount.lngenmAccountType = Convert.ToInt32(mlngenmAccountType)
                    Else
                        lblnSuccess = False
                    End If
                Else
                    'Create new account record for given credential record
                    ltblAccount = ldtbAccount.NewRow
                    ltblAccount.strIdentifier = ""
                    ltblAccount.lngenmAccountType = Convert.ToInt32(mlngenmAccountType)
                End If
            End If

            'Save account and credential record
            If lblnSuccess Then
                ' No owner key is passed for this account kind.
                lblnSuccess = lclsAccount.SaveDBAccount(ltblCredential, ltblAccount, larrBLLMessages)
                If Not lblnSuccess Then
                    lclsNotificationPanel.Show("The account could not be saved.", larrBLLMessages)
                End If
            End If
        Catch ex As Exception
            lblnSuccess = False
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnSuccess
    End Function

#End Region

#Region " Notification Panel "

    Private Sub lnkNotificationDetails_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotificationDetails.LinkClicked

    End Sub

    ''' <summary>
    ''' Only hides the panel; nothing else about the notification is reset.
    ''' </summary>
    Private Sub lnkNotificationClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotificationClose.LinkClicked
        pnlNotification.Visible = False
    End Sub

#End Region

End Class
