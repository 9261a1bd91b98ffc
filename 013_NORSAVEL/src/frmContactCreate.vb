''' <summary>
''' A form for creating or editing a company contact person. On load it styles the form, builds the
''' notification panel, and fills the contact type, country and title combo boxes. It then loads the
''' person row for PKContact and the contact-type row for PKContactType into the controls, so the
''' caller must set these properties before the form loads. Saving checks for an existing contact of
''' the chosen type in the company and validates the controls. It then copies the control values
''' into a new person row and inserts it when PKContact is zero, or otherwise updates the person
''' together with a freshly fetched contact-type row. Business-layer errors are gathered in
''' mlsBLLError and shown in the notification panel.
''' </summary>
Public Class frmContactCreate

    Private mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
    ''' <summary>
    ''' Created in InitaliseControls during Load, and used by the save handler to show errors
    ''' collected in mlsBLLError.
    ''' </summary>
    Private mobjNotificationPanel As NORMEVEX.clsNotificationPanel
    ''' <summary>
    ''' One helper serves all three combo boxes: its cboControl is repointed before each populate
    ''' call, so each assignment must come just before its own call.
    ''' </summary>
    Private mobjComboBox As New NORMEVEX.clsComboBox
    ''' <summary>
    ''' Zero means a new contact is being created. A positive value means an existing person is
    ''' edited, which disables the contact type combo and takes the update branch on save.
    ''' </summary>
    Private mlngPKContact As Int32
    Private mlngPKContactType As Int32
    Private mstrContactType As String = ""
    ''' <summary>
    ''' Company the person belongs to. It is taken from the loaded person row when editing, or from
    ''' the global current company otherwise. It is used both for the duplicate check and as the
    ''' saved foreign key.
    ''' </summary>
    Private mlngPKCompany As Integer
    ''' <summary>
    ''' Filled by GetContact. Only Item(0) is read, and SaveAEContact uses this table's NewRow as
    ''' the template for the row it saves.
    ''' </summary>
    Private mdtPerson As New DORVAVO.Datasets.Standard.dstPerson.tblPersonDataTable
    Private mdtContactType As New DORVAVO.Datasets.Standard.dstContactType.tblContactTypeDataTable
    ''' <summary>
    ''' Cached by GetContactType. On save it is fetched again and its lngenmContactType is
    ''' overwritten from the combo before the update.
    ''' </summary>
    Private mdrContactType As DORVAVO.Datasets.Standard.dstContactType.tblContactTypeRow
    ''' <summary>
    ''' Receives messages from InsertContact or UpdateContact and is cleared at the start of each
    ''' save click.
    ''' </summary>
    Private mlsBLLError As New List(Of BRASAVEL.clsBLLMessage)

#Region " Properties "

    ''' <summary>
    ''' Read during Load by InitaliseControls and PopulateContact, so it must be set before the form
    ''' is shown.
    ''' </summary>
    Public Property PKContact() As Int32
        Get
            Return mlngPKContact
        End Get
        Set(ByVal value As Int32)
            mlngPKContact = value
        End Set
    End Property

    ''' <summary>
    ''' Key passed to GetContactType both at load and again at save time.
    ''' </summary>
    Public Property PKContactType() As Int32
        Get
            Return mlngPKContactType
        End Get
        Set(ByVal value As Int32)
            mlngPKContactType = value
        End Set
    End Property

    ''' <summary>
    ''' Text placed into the contact type combo when an existing contact is loaded.
    ''' </summary>
    Public Property ContactType() As String
        Get
            Return mstrContactType
        End Get
        Set(ByVal value As String)
            mstrContactType = value
        End Set
    End Property

#End Region

#Region "Form Functions"

    ''' <summary>
    ''' Design is applied first and the dirty handler is attached last, so the values written by
    ''' Initialise are already in the controls when it starts watching them.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign()
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(Me.pnlFooter)
        Try
            'Setup the form design
            objDesign.SetFormDesign(Me)
            '   Display the form icon
            DisplayFormIcon(Me)
            '   Initialise form
            Initialise()
            'Set up the form for handling the dirty property
            objDirtyHandler.SetDirtyHandler(Me)

        Catch exError As Exception
            ' Errors are displayed rather than rethrown, so the form still opens with whatever was
            ' initialised.
            gobjMessage.DisplayExceptionError(exError)
        End Try
    End Sub

    ''' <summary>
    ''' The result is always True, because the catch block only displays the error and leaves the
    ''' flag unchanged.
    ''' </summary>
    Private Function Initialise()
        '******************************************************************************
        'Purpose: Collects the controls and puts them into the correct state for use
        '******************************************************************************
        Dim blnFunctionReturn As Boolean = True
        Try

            'Display the application icon
            DisplayFormIcon(Me)

            ' Controls are set up before Populate, so the notification panel exists before any
            ' later save can use it.
            InitaliseControls()

            Populate()

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
        Return blnFunctionReturn
    End Function

    Private Sub InitaliseControls()
        '******************************************************************************
        'Purpose: Initalise the screen
        '******************************************************************************
        Try

            mobjNotificationPanel = New NORMEVEX.clsNotificationPanel(Me.pnlNotification, Me.lblNotificationDescription, Me.lnkNotificationDetails, Me.lnkNotificationClose, Me)

            ' The combo is only disabled, not cleared. On save its SelectedValue, shown from
            ' mstrContactType, is still written back to the contact-type row.
            If mlngPKContact > 0 Then

                Me.cboContactType.Enabled = False

            End If

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
    End Sub

    ''' <summary>
    ''' The three lists are filled before PopulateContact, because it sets Text and SelectedValue on
    ''' those combo boxes, which can only select entries already loaded.
    ''' </summary>
    Private Function Populate() As Boolean
        '******************************************************************************
        'Purpose: Populate all form control methods
        '******************************************************************************
        Dim blnFunctionReturn As Boolean = True
        Try

            PopulateContactType()
            PopulateCountryComboBox()
            PopulateTitleComboBox()
            PopulateContact()

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
        Return blnFunctionReturn
    End Function

    Private Function PopulateContact()
        '******************************************************************************
        'Purpose: Populate contact controls
        '******************************************************************************
        Dim blnFunctionReturn As Boolean = True
        Try

            ' When GetContact returns False, the form is treated as new. When the person loads but
            ' GetContactType fails, nothing is filled and mlngPKCompany stays at its default of
            ' zero.
            If GetContact() Then
                If GetContactType() Then
                    'Set the PK Company
                    mlngPKCompany = mdtPerson.Item(0).lngFKCompany
                    'Populate the controls
                    Me.cboContactType.Text = mstrContactType
                    Me.txtHomeEmail.Text = mdtPerson.Item(0).strHomeEmailAddress
                    Me.txtMobileNumber.Text = mdtPerson.Item(0).strMobileNumber
                    Me.txtstrAddress1.Text = mdtPerson.Item(0).strAddress1
                    Me.txtstrAddress2.Text = mdtPerson.Item(0).strAddress2
                    Me.txtstrAddress3.Text = mdtPerson.Item(0).strAddress3
                    Me.txtstrAddress4.Text = mdtPerson.Item(0).strAddress4
                    Me.txtstrPostcode.Text = mdtPerson.Item(0).strPostCode
                    Me.txtstrForename.Text = mdtPerson.Item(0).strForenames
                    Me.txtstrSurname.Text = mdtPerson.Item(0).strSurname
                    Me.txtstrTelephoneNumber.Text = mdtPerson.Item(0).strTelephoneNumber
                    Me.txtWorkEmail.Text = mdtPerson.Item(0).strWorkEmailAddress

                    ' An empty stored country falls back to the same default used for a new
                    ' contact.
                    If Not mdtPerson.Item(0).strCountry = "" Then
                        Me.cboCountry.Text = mdtPerson.Item(0).strCountry
                    Else
                        Me.cboCountry.Text = "United Kingdom"
                    End If

                    Me.cbolngFKLUTitle.SelectedValue = mdtPerson.Item(0).lngFKLUTitle.ToString

                End If
            Else
                ' A new contact is attached to the company currently selected in the global data.
                mlngPKCompany = gobjGlobalData.CurrentCompany.PKCompany
                Me.cboCountry.Text = "United Kingdom"
            End If

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
        Return blnFunctionReturn
    End Function

    Private Function PopulateContactType() As Boolean
        '******************************************************************************
        'Purpose: Populate the contacttype combobox
        '******************************************************************************
        Dim blnFunctionReturn As Boolean = True
        Try

            ' The helper is passed itself so that it fills the control just assigned to
            ' cboControl.
            mobjComboBox.cboControl = Me.cboContactType
            Call mobjComboBox.PopulateContactType(mobjComboBox)

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
        Return blnFunctionReturn
    End Function

    Private Function PopulateCountryComboBox() As Boolean
        '******************************************************************************
        'Purpose: Populate the country combobox
        '******************************************************************************
        Dim blnFunctionReturn As Boolean = True
        Try

            mobjComboBox.cboControl = Me.cboCountry
            Call mobjComboBox.PopulateCountries(mobjComboBox)

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
        Return blnFunctionReturn
    End Function

    Private Function PopulateTitleComboBox() As Boolean
        '******************************************************************************
        'Purpose: Populate the title combobox
        '******************************************************************************
        Dim blnFunctionReturn As Boolean = True
        Try

            mobjComboBox.cboControl = Me.cbolngFKLUTitle
            Call mobjComboBox.PopulateTitles(mobjComboBox)

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
        Return blnFunctionReturn
    End Function

    ''' <summary>
    ''' The result comes from GetPersonRow, which fills mdtPerson for mlngPKContact. Any exception
    ''' is shown and turned into False.
    ''' </summary>
    Private Function GetContact() As Boolean
        Dim blnFunctionReturn As Boolean = True
        Dim objPerson As New BRASAVEL.clsPerson

        Try

            blnFunctionReturn = objPerson.GetPersonRow(mlngPKContact, mdtPerson)

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
            blnFunctionReturn = False
        End Try
        Return blnFunctionReturn
    End Function

    ''' <summary>
    ''' On success the first row of mdtContactType is cached in mdrContactType. It returns False
    ''' both when GetContactTypeRow fails and when an exception occurs.
    ''' </summary>
    Private Function GetContactType() As Boolean
        Dim blnFunctionReturn As Boolean = True
        Dim objContactType As New BRASAVEL.clsContactType

        Try
            'Retrieve the data
            If objContactType.GetContactTypeRow(mlngPKContactType, mdtContactType) Then
                'Set contact type row
                mdrContactType = mdtContactType.Item(0)
            Else
                blnFunctionReturn = False
            End If

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
            blnFunctionReturn = False
        End Try
        Return blnFunctionReturn
    End Function


#End Region

#Region "Control Events"

    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSaveAndClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndClose.Click
        Dim objContactTypeValidation As New BRASAVEL.clsContactTypeValidate
        Dim objDesign As New NORMEVEX.Design.clsDesign()
        Try
            ' Because VB Or does not short-circuit, CheckForExistingContact always runs, but its
            ' result only matters for new contacts. For example, when editing contact 42, a True
            ' result is ignored since 42 > 0 and saving proceeds.
            mlsBLLError.Clear()
            'Check to be sure there is not already a person linked to the company with that type of contact
            If objContactTypeValidation.CheckForExistingContact(CType(Me.cboContactType.SelectedValue, GalneRen.Generic.Enums.ContactType), mlngPKCompany) = False Or mlngPKContact > 0 Then
                'Check to be sure that the form has been filled in correctly
                If objDesign.ValidateControl(Me) Then
                    'Save person
                    If SaveAEContact() Then
                        ' The form closes only after a successful save. On failure the panel lists
                        ' whatever errors the business layer added.
                        Me.Close()
                    Else
                        mobjNotificationPanel.Show("Error saving contact", mlsBLLError)
                    End If
                End If
            Else
                'Display message
                DisplayInformationMessage("A contact of this type already exits for this company")
            End If

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fresh row from the controls instead of editing the loaded row. For updates it
    ''' carries over the loaded person's primary key.
    ''' </summary>
    Private Function SaveAEContact() As Boolean
        Dim blnFunctionReturn As Boolean = True
        Dim objPerson As New BRASAVEL.clsPerson
        ' NewRow gives a row with the table's schema that is not added to mdtPerson.
        Dim drPerson As DORVAVO.Datasets.Standard.dstPerson.tblPersonRow = mdtPerson.NewRow

        Try
            'Copy the values from the controls into the datarow
            drPerson.lngFKCompany = mlngPKCompany
            ' A missing selection is converted to 0, since Convert.ToInt32 of Nothing returns
            ' zero.
            drPerson.lngFKLUTitle = Convert.ToInt32(cbolngFKLUTitle.SelectedValue)
            drPerson.strAddress1 = Me.txtstrAddress1.Text
            drPerson.strAddress2 = Me.txtstrAddress2.Text
            drPerson.strAddress3 = Me.txtstrAddress3.Text
            drPerson.strAddress4 = Me.txtstrAddress4.Text
            drPerson.strCountry = Me.cboCountry.Text
            drPerson.strWorkEmailAddress = Me.txtWorkEmail.Text
            drPerson.strForenames = Me.txtstrForename.Text
            drPerson.strPostCode = Me.txtstrPostcode.Text
            drPerson.strSurname = Me.txtstrSurname.Text
            drPerson.strTelephoneNumber = Me.txtstrTelephoneNumber.Text
            drPerson.strMobileNumber = Me.txtMobileNumber.Text
            drPerson.strHomeEmailAddress = Me.txtHomeEmail.Text

            'Check to see if new or edit
            If mlngPKContact = 0 Then
                'Save person
                blnFunctionReturn = objPerson.InsertContact(drPerson, CType(Me.cboContactType.SelectedValue, GalneRen.Generic.Enums.ContactType), mlsBLLError)
            Else
                'Retrieve the contacttype associated with this person
                If GetContactType() Then
                    'Set PK
                    drPerson.lngPKPerson = mdtPerson.Item(0).lngPKPerson
                    'Update the contact type
                    Me.mdrContactType.lngenmContactType = Convert.ToInt32(cboContactType.SelectedValue)
                    'Update the person and the contact type details
                    blnFunctionReturn = objPerson.UpdateContact(drPerson, mdrContactType, mlsBLLError)
                Else
                    ' Returning False also makes the save handler show its "Error saving contact"
                    ' panel after this message.
                    blnFunctionReturn = False
                    'Display information message
                    DisplayInformationMessage("Unable to retrieve contact")
                End If
            End If

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
            ' An exception becomes False, so the caller keeps the form open and shows the error
            ' panel.
            blnFunctionReturn = False
        End Try
        Return blnFunctionReturn
    End Function

#End Region

End Class
