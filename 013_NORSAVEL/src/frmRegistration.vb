' Registration screen that reads a four-group PIN, turns its third group into a product code with
' licence limits, and stores the result as the shared registration record. Loading runs
' Initialise, which fills the controls from any stored registration and calls PopulateFormDetails;
' that in turn asks GetProductSettings for the labels and works out the licence expiry. The Check
' button validates the PIN, warns about PINs whose third group starts with 7, and blocks some
' single-company codes when two open companies exist. Otherwise it marks the form Dirty, which
' enables Register. Register validates the text boxes and saves through ModificationActions and
' ModificationSave, which insert or update the record and then derive the employee limit and the
' bureau and specialist flags from the PIN. The Dirty setter does nothing until Populated is True,
' so setup done during Load leaves the Register button alone.
Imports VELRERIX

Friend Class frmRegistration
	Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmRegistration"

    ''' <summary>
    ''' Backing field for Dirty. True enables Register and makes FormClosing ask before discarding
    ''' changes. It only changes while Populated is True.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' ModificationSave sets mblnExitApplication to True after either an insert or an update. It is
    ''' read only through the ExitApplication property.
    ''' </summary>
    Private mblnExitApplication As Boolean, mblnExitApp As Boolean
    ''' <summary>
    ''' Kept False while Initialise runs during Load, so the Dirty setter ignores any changes made
    ''' during setup.
    ''' </summary>
    Private mblnPopulated As Boolean
	''' <summary>
	''' Initialise sets this to Update when a stored registration exists and to Insert in demo mode.
	''' ModificationSave uses it to choose between InsertRegistration and UpdateRegistration.
	''' </summary>
	Private mlngModificationMode As modEnums.qgModificationModeEnum
	''' <summary>
	''' Copied from the shared registration in PopulateFormDetails when not in demo mode.
	''' UpdateRegistration writes it onto the new object so the update targets the stored row. In
	''' demo mode it stays 0.
	''' </summary>
	Private mlngPKRegistration As Integer

    ''' <summary>
    ''' Combined with a third PIN group starting with "7", this makes cmdCheck_Click show the
    ''' previous-year warning and keep Register disabled.
    ''' </summary>
    Private mblnCalledFromMainForm As Boolean
    Private mblnCancelForm As Boolean
    ''' <summary>
    ''' Set only in the demo-mode branch of Initialise. It triggers the same "7" warning as
    ''' CalledFromMainForm, and after Register it triggers CleanUpAE when the PIN is not an
    ''' auto-enrolment PIN.
    ''' </summary>
    Private mblnFirstTimeRegister As Boolean
    ''' <summary>
    ''' Set by PopulateFormDetails when there is no stored registration, or when the stored one has
    ''' an empty first group. After a successful Register, it makes every user and user-company
    ''' record get the XML and RTI settings.
    ''' </summary>
    Private mblnNoPreviousPIN As Boolean
    ''' <summary>
    ''' Captured once in Initialise, before the user can edit anything. cmdCheck_Click later
    ''' overwrites the shared registration's groups with the typed text, but this field still holds
    ''' the stored third group. UpdateRegistration relies on that to detect a move from a 7xxx code
    ''' to an 8xxx code.
    ''' </summary>
    Private mstrPreviousPINGroup3 As String
    ''' <summary>
    ''' Only the state passed to EnableControls; Default disables Register and Modification enables
    ''' it.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    ''' <summary>
    ''' Getting the value returns the flag as stored. Setting it is ignored while Populated is
    ''' False, so calls made during Load change neither the flag nor the button.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal blnDirty As Boolean)
            On Error GoTo PropertyLetErr
            Dim lngState As qgFormStateEnum
            If Populated Then
                If blnDirty = True Then
                    lngState = qgFormStateEnum.qgFormStateModification
                Else
                    lngState = qgFormStateEnum.qgFormStateDefault
                    ' After a save clears Dirty, the mode switches to Update, so a later save from
                    ' the same form updates the stored row instead of inserting a second one.
                    ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
                End If
                mblnDirty = blnDirty
                ' The flag is stored before the button is changed. An error raised here is tagged
                ' and sent back to whoever set the property.
                EnableControls(lngState)
            End If
            Exit Property
' An error whose source is "NORSAVEL" is given this procedure's name before being raised again to
' the caller.
PropertyLetErr:
            Dim objError As ErrObject
            objError = Err
            If UCase(objError.Source) = "NORSAVEL" Then
                objError.Source = "frmRegistration.Dirty (Property Let)"
            End If
            objError.Raise(Err.Number, objError.Source, Err.Description)
            objError = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Reset to False on Load and set to True only by the Cancel button. Nothing in this class
    ''' reads it apart from the property getter.
    ''' </summary>
    Public Property CancelForm() As Boolean
        Get
            CancelForm = mblnCancelForm
        End Get
        Set(ByVal blnCancelForm As Boolean)
            mblnCancelForm = blnCancelForm
        End Set
    End Property
    Public Property ExitApplication() As Boolean
        Get
            ExitApplication = mblnExitApplication
        End Get
        Set(ByVal Value As Boolean)
            mblnExitApplication = Value
        End Set
    End Property
    Public Property CalledFromMainForm() As Boolean
        Get
            CalledFromMainForm = mblnCalledFromMainForm
        End Get
        Set(ByVal Value As Boolean)
            mblnCalledFromMainForm = Value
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
    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal lngModificationMode As modEnums.qgModificationModeEnum)
            mlngModificationMode = lngModificationMode
        End Set
    End Property
    ''' <summary>
    ''' Cancel marks the form as cancelled and runs the Close action. That action gives MaxEmployees
    ''' a default of 5 when it is still 0 and then closes the form, so FormClosing can still ask
    ''' about unsaved changes. Errors are shown to the user here instead of being raised again.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo EventErr
        CancelForm = True
        lblDemoMessage.Visible = False
        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)

        Exit Sub
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.cmdCancel_Click"
        End If
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub

    ''' <summary>
    ''' Validates the typed PIN and decides whether Register may be enabled. It can show a warning
    ''' and disable Register, block single-company codes when a second open company exists, or fill
    ''' the product labels and mark the form Dirty.
    ''' </summary>
    Private Sub cmdCheck_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCheck.Click
        On Error GoTo EventErr
        Dim strMsg As String
        Dim blnSpecialist As Boolean
        Dim lngResponse As Integer
        Dim lngCount As Integer
        Dim objCos As clsCompanys
        Dim objCo As clsCompany
        Dim frmHMRCHelp As frmHMRC

        'First update the Registration object with Pin numbers
        'Used to make PIN changes easier to accomodate
        If Not gobjGlobalData.RegistrationDetails Is Nothing Then
            ' When a registration already exists, the typed groups are copied into the shared
            ' object straight away, before IsPINValid runs. The auto-enrolment indicator is then
            ' recalculated from those values.
            With gobjGlobalData.RegistrationDetails
                .RegistrationPINGroup1 = txtRegistrationPin.Item(0).Text
                .RegistrationPINGroup2 = txtRegistrationPin.Item(1).Text
                .RegistrationPINGroup3 = txtRegistrationPin.Item(2).Text
                .RegistrationPINGroup4 = txtRegistrationPin.Item(3).Text
                Call SetAutoEnrolmentPINIndicator(gobjGlobalData.RegistrationDetails)
            End With
        Else
            'Registration setup yet
            Dim objRegistration As New clsRegistration
            ' With no stored registration, a temporary object holds the typed groups only so the
            ' auto-enrolment indicator can be worked out. It is never assigned to the shared data.
            With objRegistration

                .RegistrationPINGroup1 = txtRegistrationPin.Item(0).Text
                .RegistrationPINGroup2 = txtRegistrationPin.Item(1).Text
                .RegistrationPINGroup3 = txtRegistrationPin.Item(2).Text
                .RegistrationPINGroup4 = txtRegistrationPin.Item(3).Text
                Call SetAutoEnrolmentPINIndicator(objRegistration)
            End With
        End If

        Dim strPin As String
        ' The four groups are joined with no separator, and IsPINValid judges the PIN as a whole
        ' string.
        strPin = txtRegistrationPin.Item(0).Text & txtRegistrationPin.Item(1).Text & txtRegistrationPin.Item(2).Text & txtRegistrationPin.Item(3).Text

        If IsPINValid(strPin) Then
            'Run this section when opening registration screen for the first time
            If IsNothing(gobjGlobalData.RegistrationDetails) = True Then
                ' First registration: a third group starting with "7" is flagged so the warning
                ' below is shown.
                If txtRegistrationPin.Item(2).Text.StartsWith("7") = True Then
                    blnSpecialist = True
                End If
            Else
                'Performed following actions when amending PIN number
                If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3.StartsWith("7") And txtRegistrationPin.Item(2).Text.StartsWith("7") Then
                    System.Windows.Forms.Application.DoEvents()
                ElseIf txtRegistrationPin.Item(2).Text.StartsWith("7") Then
                    blnSpecialist = True
                End If
            End If
            ' And binds tighter than Or. The warning shows when the third group starts with "7"
            ' and the form was either called from the main form or this is a first registration,
            ' or when blnSpecialist was set above. On every one of these paths Register ends up
            ' disabled.
            If txtRegistrationPin.Item(2).Text.StartsWith("7") And CalledFromMainForm = True Or txtRegistrationPin.Item(2).Text.StartsWith("7") And mblnFirstTimeRegister = True Or blnSpecialist = True Then
                strMsg = "Warning : You are using last years PIN Number. Do you wish to read an article about this issue?"
                lngResponse = MsgBox(strMsg, MsgBoxStyle.YesNo)
                If lngResponse = MsgBoxResult.Yes Then
                    'Open Support article
                    'H.M.R.C have no intention of changing their payslip requirement 
                    'when the new tax year is introduced. We are ensuring that Payroll Manager 2014-15 will be available to order before the end of the current tax year. 
                    'We are sorry for the inconvenience but unfortunately HMRC cannot help us on this matter.
                    frmHMRCHelp = New frmHMRC
                    ' Opens the support document through the shell, using the handle of a newly
                    ' created form as the owner window. That form is never shown.
                    ShellExecute(frmHMRCHelp.Handle.ToInt32(), "open", "www.talmevik.example/support/articles/Payroll-pin-number.pdf", Nothing, "", 0)
                    frmHMRCHelp = Nothing
                End If

                cmdRegister.Enabled = False
            Else
                ' With Option Strict off, the box text is converted to a number before it is
                ' compared, so "8010" matches 8010. Only these six codes go through the company
                ' count below.
                If txtRegistrationPin.Item(2).Text = 8010 Or txtRegistrationPin.Item(2).Text = 8050 Or txtRegistrationPin.Item(2).Text = 8100 Or txtRegistrationPin.Item(2).Text = 8250 Or txtRegistrationPin.Item(2).Text = 8500 Or txtRegistrationPin.Item(2).Text = 8599 Then
                    'Check for > 1 company
                    objCos = New clsCompanys
                    ' If loading the companies returns False, the count is skipped and
                    ' registration goes ahead.
                    If gobjVELRERIX.TorteTecSelectCompanies(objCos) Then
                        For Each objCo In objCos.CollectionObj
                            ' Only open companies count. For example, with companies that are
                            ' open, closed and open, the count reaches 2 at the third one.
                            ' Register is then disabled, the warning is shown and the handler
                            ' exits without filling in the details.
                            If objCo.Closed = False Then        'Don't constrain closed companies towards the max limit
                                lngCount = lngCount + 1
                                If lngCount = 2 Then
                                    cmdRegister.Enabled = False
                                    strMsg = "Payroll Manager is restricted to a single company." & vbNewLine & vbNewLine & "A Payroll Bureau or Payroll Specialist PIN is required to run more than a single company. " & vbNewLine & vbNewLine & "Please contact the Talmevik Sales Team on 0117 496 0500 or email sales@talmevik.example"
                                    DisplayWarningMessage(strMsg)
                                    Exit Sub
                                End If
                            End If
                        Next objCo
                    End If
                End If
                ' The two demonstration codes show the 45-day trial note. Every other code hides
                ' it.
                If CInt(txtRegistrationPin.Item(2).Text) = 8666 Or CInt(txtRegistrationPin.Item(2).Text) = 8966 Then
                    lblDemoMessage.Text = "This license is for a Demonstration version and entitles the user to a 45 Day trial period."
                    lblDemoMessage.Visible = True
                Else
                    lblDemoMessage.Visible = False
                End If
                cmdRegister.Enabled = True
                ' The third group is converted to an Integer product code when passed. Setting
                ' Dirty afterwards enables Register, because Populated is already True once Load
                ' has finished.
                PopulateFormDetails(txtRegistrationPin.Item(2).Text, txtRegistrationPin.Item(3).Text)
                Me.Dirty = True

            End If

        Else
            ' An invalid PIN only gets a warning and a disabled Register button. The form stays
            ' open for another try.
            strMsg = "Warning : PIN number is invalid and therefore processing options cannot be determined. To avoid file corruption enter a valid PIN number before allowing any users to use " & gobjGlobalData.CurrentVariant.ApplicationTitle
            DisplayWarningMessage(strMsg)
            cmdRegister.Enabled = False
        End If


        Exit Sub
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.cmdCheck_Click"
        End If
        ' Unlike the other click handlers, this one tags the error and raises it again instead of
        ' displaying it.
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Sub
    ''' <summary>
    ''' Closes the form, so FormClosing asks before discarding changes if Dirty is set. It has no
    ''' Handles clause.
    ''' </summary>
    Private Sub cmdSave_Click()
        Dim blnValidData As Boolean

        Me.Close()

    End Sub


    ''' <summary>
    ''' Register checks every TextBox in the form's Controls collection. The first one that fails
    ''' has its text selected, Register is disabled and the save is skipped. After a save it
    ''' re-enables the main menu, applies first-registration settings, may undo auto-enrolment data,
    ''' and closes the form.
    ''' </summary>
    Private Sub cmdRegister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegister.Click
        On Error GoTo EventErr
        Dim objContainedControl As Control
        lblDemoMessage.Visible = False
        For Each objContainedControl In Me.Controls
            If TypeOf objContainedControl Is System.Windows.Forms.TextBox Then
                If Not ValidateControlPassedIn(objContainedControl.Name, objContainedControl.Text) Then
                    SelectText(CType(objContainedControl, System.Windows.Forms.TextBox))
                    cmdRegister.Enabled = False
                    Exit Sub
                End If
            End If
        Next objContainedControl
        ' A successful save sets Dirty back to False, so the Close at the end of this handler does
        ' not ask about discarding changes. If the save fails, Dirty stays True and the prompt
        ' appears.
        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
        If gobjGlobalData.CurrentUser IsNot Nothing Then
            If gobjGlobalData.CurrentUser.UserName <> "" Then
                Dim frmMDI As frmMDI
                With System.Windows.Forms.Application.OpenForms

                    ' The main window is found by name among the open forms so its menu can be
                    ' enabled once a named user is logged in.
                    frmMDI = .Item("frmMDI")
                    frmMDI.EnableMenu()
                    frmMDI = Nothing
                End With
            End If
        End If

        'If User has not registered with HideXML or RTI flag active then add.
        If mblnNoPreviousPIN = True Then
            ' Every stored user is loaded, given both flags and saved one at a time. The current
            ' user object in memory gets the same two flags.
            Dim objUsers As New clsUsers
            gobjVELRERIX.TorteTecSelectEntities("User", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objUsers)
            gobjGlobalData.CurrentUser.HideXMLMsg = True
            gobjGlobalData.CurrentUser.RTIUIEnabled = True
            For Each objUser As clsUser In objUsers.CollectionObj
                With objUser
                    .HideXMLMsg = True
                    .RTIUIEnabled = True

                End With
                gobjVELRERIX.TorteTecUpdateEntity("User", objUser)
            Next
            Dim objUserCompanys As New clsUserCompanys
            Dim objUserCompany As clsUserCompany
            ' Every user-company record gets the xmlmsg action after both payslips and P32 and is
            ' saved. The current user-company in memory is set the same way when there is one.
            gobjVELRERIX.TorteTecSelectEntities("UserCompany", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objUserCompanys)
            If Not gobjGlobalData.CurrentUserCompany Is Nothing Then
                gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = clsUserCompany.RTIAction.xmlmsg
                gobjGlobalData.CurrentUserCompany.RTIActionAfterP32 = clsUserCompany.RTIAction.xmlmsg
            End If

            For Each objUserCompany In objUserCompanys.CollectionObj
                With objUserCompany
                    .RTIActionAfterPayslip = clsUserCompany.RTIAction.xmlmsg
                    .RTIActionAfterP32 = clsUserCompany.RTIAction.xmlmsg

                End With
                gobjVELRERIX.TorteTecUpdateEntity("UserCompany", objUserCompany)
            Next
        End If

        ' AutoEnrolmentPIN is checked here, after the save has recalculated the auto-enrolment
        ' indicator, so it reflects the PIN just registered.
        If Not gobjGlobalData.AutoEnrolmentPIN And mblnFirstTimeRegister Then
            CleanUpAE()
        End If
        Me.Close()


        Exit Sub
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.cmdRegister_Click"
        End If
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub

    ''' <summary>
    ''' Runs only when the current company has a DutyStart later than 1/1/1901, which is the test
    ''' for auto-enrolment being set up. It resets the company and saves it, then deletes each
    ''' employee's auto-enrolment pension funds and saves each affected employee. Any exception is
    ''' shown through gobjMessage, and the Boolean result is never assigned.
    ''' </summary>
    Private Function CleanUpAE() As Boolean
        ' -------------------------------------------
        ' Purpose: If Auto Enrolment Pin is cancelled from all products ensure record set up as being AE enabled is returned to default settings.
        ' -------------------------------------------
        Dim objEmployees As New clsEmployees
        Dim objEPFCol As New clsEmployeePensionFunds
        Dim objEPF As clsEmployeePensionFund
        Dim objEmp As clsEmployee
        Dim blnDeleteRecord As Boolean


        Try

            If Not gobjGlobalData.CurrentCompany Is Nothing Then
                ' The 1/1/1800 written below counts as "not set". It compares as earlier than
                ' 1/1/1901, so a second run skips the whole block.
                If Date.Compare(gobjGlobalData.CurrentCompany.DutyStart, #1/1/1901#) > 0 Then
                    gobjGlobalData.CurrentCompany.DutyStart = #1/1/1800#
                    gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = False
                    gobjGlobalData.CurrentCompany.FKAEPensionSchemeType = 0
                    ' A company row already marked Sent becomes SendAndUpdate, so the reset is
                    ' queued as an update rather than lost.
                    If gobjGlobalData.CurrentCompany.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        'If AE is cancelled from the company, leave it set as an update
                        gobjGlobalData.CurrentCompany.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End If

                    gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
                    gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEmployees)

                    For Each objEmp In objEmployees.CollectionObj


                        ' Loads the pension fund rows for one employee into a collection that is
                        ' reused for every employee.
                        gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", objEmp.PKEmployee, objEPFCol)

                        For Each objEPF In objEPFCol.CollectionObj

                            With objEPF
                                ' Each auto-enrolment fund is deleted, and the employee is saved
                                ' after each deletion. An employee with two such funds is saved
                                ' twice.
                                If .AEPension = True Then
                                    gobjVELRERIX.TorteTecDeleteEntity("EmployeePensionFund", objEPF)
                                    objEmp.ActiveAEPension = False
                                    If objEmp.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                        'If AE is cancelled from the company, leave it set as an update
                                        objEmp.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                    End If

                                    gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmp)
                                End If

                            End With
                        Next objEPF
                    Next objEmp
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' If Dirty is set, the user is asked before changes are lost, and answering No cancels the
    ''' close. When the close goes ahead and no registration exists, a placeholder registration is
    ''' installed so the rest of the application still has one.
    ''' </summary>
    Private Sub frmRegistration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim lngResponse As Integer
        Dim strMsg As String
        Dim objRegistration As clsRegistration
        On Error GoTo EventErr
        'Evaluate Dirty property to establish whether form is in modification state
        If Me.Dirty Then
            'Ask permission to lose modifications
            strMsg = "Are you sure you want to lose the changes you have made to your registration ?"
            lngResponse = MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
            If lngResponse = MsgBoxResult.Yes Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        End If
        If Not e.Cancel Then
            'Application flow to clean up and exit
            If gobjGlobalData.RegistrationDetails Is Nothing Then
                'If Exit application with no valid PIN number
                objRegistration = New clsRegistration
                ' GetProductSettings has a case for 9995 that sets no product values.
                objRegistration.RegistrationPINGroup3 = 9995    'Sets restricted access
                gobjGlobalData.RegistrationDetails = objRegistration
            End If
            'Cancel registration process and do NOT exit the applicaiton


        End If

        Exit Sub
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            ' Errors from this handler are tagged with the name Form_Unload and then displayed.
            objError.Source = "frmRegistration.Form_Unload"
        End If
        DisplayErrorMessage(Err)
        objError = Nothing
    End Sub


    ''' <summary>
    ''' Populated goes False then True around Initialise, so setting Dirty during setup has no
    ''' effect and setting it afterwards does.
    ''' </summary>
    Private Sub frmRegistration_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Me.Populated = False
        Me.CancelForm = False
        Initialise()
        Me.Populated = True
	End Sub

    ''' <summary>
    ''' Copies the shared registration into the controls. Initialise calls it only when not in demo
    ''' mode, which is when a stored registration is expected.
    ''' </summary>
    Private Function ShowRegDetails() As Boolean
        Dim objRegistration As clsRegistration

        On Error GoTo EventErr
        'Obtain object containing Module level registration details
        objRegistration = gobjGlobalData.RegistrationDetails

        With objRegistration
            'Populate form controls with Module level object property values
            Me.txtRegistrationPin.Item(0).Text = .RegistrationPINGroup1
            Me.txtRegistrationPin.Item(1).Text = .RegistrationPINGroup2
            Me.txtRegistrationPin.Item(2).Text = .RegistrationPINGroup3
            Me.txtRegistrationPin.Item(3).Text = .RegistrationPINGroup4
            Me.txtRegistrationName.Text = .RegistrationName
            Me.txtRegistrationCompany.Text = .RegistrationCompany
            ' The expiry date becomes label text. InsertRegistration and PopulateFormDetails later
            ' read it back assuming a dd/mm/yyyy layout.
            Me.lblLicenseExpiryDate.Text = .LicenseExpiryDate
        End With
        'Cleanup 
        objRegistration = Nothing
        Exit Function
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.ShowRegDetails"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

    ''' <summary>
    ''' Sets up the form from the shared data. It records the previous third group and picks Update
    ''' or Insert mode from DemoMode, and it also sets the labels for each variant. Outside demo
    ''' mode, a licence whose code does not start with 8 and is on or past its expiry date gets a
    ''' red expired notice.
    ''' </summary>
    Private Function Initialise() As Boolean
        Dim vdatToday As Date
        Dim proForm As System.Windows.Forms.FormCollection
        Dim frmMDI As frmMDI
        Dim strTaxYear As String
        Dim strSupportNumber As String = ""

        On Error GoTo EventErr
        DisplayFormIcon(Me)
        lblDemoMessage.Visible = False    'Only show upon validation of valid role Pin

        If Not gobjGlobalData.RegistrationDetails Is Nothing Then
            'Calling form within application flow run for subsequent times where prior registration record already exists
            mstrPreviousPINGroup3 = gobjGlobalData.RegistrationDetails.RegistrationPINGroup3
        End If
        If gobjGlobalData.DemoMode = False Then
            ' Outside demo mode the stored PIN is shown and PopulateFormDetails runs with the
            ' stored third and fourth groups. For variant 2 the bureau and specialist rows are
            ' hidden.
            mlngModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
            'Show internal object attributes via UI controls
            ShowRegDetails()
            PopulateFormDetails(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, gobjGlobalData.RegistrationDetails.RegistrationPINGroup4)
            If gobjGlobalData.CurrentVariant.VariantType = 2 Then
                lblBureau.Visible = False
                lblPayrollBureau.Visible = False
                lblSpecial.Visible = False
                lblSpecialist.Visible = False
            End If
        Else
            Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert
            If gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.TALMEVIK Then
                lblSpecial.Text = "Commercial Payroll"
                lblManagement.Text = "Business Payroll"

            ElseIf gobjGlobalData.CurrentVariant.VariantType = 2 Then
                lblBureau.Visible = False
                lblPayrollBureau.Visible = False
                lblSpecial.Visible = False
                lblSpecialist.Visible = False
            End If
            ' Demo mode means a first registration, so the expiry prompt stays hidden until a PIN
            ' is checked.
            mblnFirstTimeRegister = True
            Me.lblLicenseExpiryDatePrompt.Visible = False
        End If

        vdatToday = Today
        If gobjGlobalData.DemoMode = False Then
            'Application objects have been created so show license expiry 

            If Not LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 8 Then
                ' Julian day numbers are compared, so the notice appears on the expiry day itself
                ' as well as after it.
                If CDate2Julian(vdatToday) >= CDate2Julian(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                    'Application flow to license expiry screen
                    If gobjGlobalData.CurrentVariant.VariantType = 2 Then
                        strSupportNumber = "0808 157 0500"
                    ElseIf gobjGlobalData.CurrentVariant.VariantType = 0 Then
                        strSupportNumber = "0117 4960500"
                    End If
                    With System.Windows.Forms.Application.OpenForms
                        frmMDI = .Item("frmMDI")
                        ' The tax year is built from the first four and last four characters of
                        ' the main window's tax-year combo, joined with "/". A combo reading
                        ' "YYYY-YYYY" gives "YYYY/YYYY".
                        strTaxYear = LeftString(frmMDI.cboTaxYear.Text, 4) & "/" & RightString(frmMDI.cboTaxYear.Text, 4)
                    End With
                    Me.lblLicenceExpired.Text = "Your licence has expired."
                    Me.lblLicenceExpiredText.Text = ("If you have purchased a licence for the " & strTaxYear & " tax year, then enter your registration details below. If you have not yet renewed or cannot locate your registration details please call the sales team on " & strSupportNumber & ".")
                    Me.lblLicenceExpiredText.Visible = True
                    Me.lblLicenceExpired.Visible = True
                    ' OLE colour 255 is pure red, because OLE colours store blue, green and red in
                    ' that order from the high byte down.
                    Me.lblLicenceExpired.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
                    Me.lblLicenceExpiredText.ForeColor = System.Drawing.ColorTranslator.FromOle(255)


                End If
            End If

        End If

        Exit Function
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.Initialise"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

    ''' <summary>
    ''' Fills the product labels for a product code, sets the user limit from the fourth group, and
    ''' works out the licence expiry to show. The result is initialised to False and never set True.
    ''' </summary>
    Private Function PopulateFormDetails(ByVal vlngProductCode As Integer, ByVal vstrRegistrationPINGroup4 As String) As Boolean

        Dim strPIN As String
        Dim lngCount As Integer
        Dim vdatToday As Date
        Dim vstrExpireMonthText As String = ""

        Dim lngMonth As Integer, lngDay As Integer, lngYear As Integer

        Dim strCynetec As String = ""
        Dim strQPAY As String = ""
        Dim strCYNETECMultiYear As String = ""
        Dim strCompanyMax As String = ""
        Dim strEmpMax As String = ""
        Dim strPayrollBureau As String = ""
        Dim strSpecialist As String = ""
        Dim strMessageText As String = ""
        Dim strAutoEnrolment As String = ""
        Dim strLicenseExpiryDate As String = ""
        Dim strMonth As String = ""

        On Error GoTo EventErr
        vdatToday = Today
        PopulateFormDetails = False

        ' GetProductSettings fills the label strings by reference. For an unknown code it shows a
        ' warning and leaves them empty.
        GetProductSettings(vlngProductCode, strCynetec, strQPAY, strCYNETECMultiYear, strCompanyMax, strEmpMax, strPayrollBureau, strSpecialist, strAutoEnrolment)
        If gobjGlobalData.DemoMode = False Then
            mlngPKRegistration = gobjGlobalData.RegistrationDetails.PKRegistration
            ' The user limit is the last two characters of the fourth group, converted to a
            ' number. For example, "1205" gives "05", which becomes 5. Both branches compute it
            ' the same way; only the non-demo branch also records the primary key.
            lblUsrMax.Text = CInt(RightString(vstrRegistrationPINGroup4, 2))

        Else
            lblUsrMax.Text = CInt(RightString(vstrRegistrationPINGroup4, 2))
        End If

        lblPayrollBureau.Text = strPayrollBureau
        lblSpecialist.Text = strSpecialist
        lblCYNETEC.Text = strCynetec
        lblQPAY.Text = strQPAY
        lblCYNETECMultiYear.Text = strCYNETECMultiYear
        lblEmpMax.Text = strEmpMax
        lblMaxCompanies.Text = strCompanyMax
        lblAutoEnrolment.Text = strAutoEnrolment

        If gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.TALMEVIK Then
            lblSpecial.Text = "Commercial Payroll"
            lblManagement.Text = "Business Payroll"

        ElseIf gobjGlobalData.CurrentVariant.VariantType = 2 Then
            lblSpecial.Text = "Galralia Payroll Professional"
            lblManagement.Text = "Galralia Payroll"
        ElseIf gobjGlobalData.CurrentVariant.VariantType = 3 Then
            lblSpecial.Text = "Fabrikam Payroll Professional"
            lblManagement.Text = "Fabrikam Payroll"
        End If


        If gobjGlobalData.RegistrationDetails Is Nothing = True Then
            ' No stored registration: the expiry is the last day of the current month, one year
            ' on. In month 3 of year Y it comes out as "31/03/Y+1". LastDayOfMonth gets the month
            ' name and whether Y+1 is a leap year, so month 2 gives the 29th when Y+1 is a leap
            ' year.
            strMonth = Month(vdatToday)
            lngDay = LastDayOfMonth(MonthName(Month(vdatToday)), IsLeapYear(Year(vdatToday) + 1))
            lngYear = Year(vdatToday) + 1

            lngMonth = Month(vdatToday)


            strLicenseExpiryDate = RightString("00" & lngDay, 2) & "/" & RightString("00" & lngMonth, 2) & "/" & lngYear
            lblLicenseExpiryDate.Text = strLicenseExpiryDate
            mblnNoPreviousPIN = True
        ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 = "" Then
            strMonth = Month(vdatToday)
            lngDay = LastDayOfMonth(MonthName(Month(vdatToday)), IsLeapYear(Year(vdatToday) + 1))
            lngYear = Year(vdatToday) + 1

            lngMonth = Month(vdatToday)


            strLicenseExpiryDate = RightString("00" & lngDay, 2) & "/" & RightString("00" & lngMonth, 2) & "/" & lngYear
            lblLicenseExpiryDate.Text = strLicenseExpiryDate
            gobjGlobalData.RegistrationDetails.LicenseExpiryDate = strLicenseExpiryDate
            mblnNoPreviousPIN = True

        ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = vlngProductCode Then
            'Don't change license expiry date

        ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 <> vlngProductCode Then

            ' Only a change from a 7xxx code to a code not starting with 7 moves the expiry on a
            ' year. The day is padded to two digits but the month is not, so day 5, month 4, year
            ' Y becomes "05/4/Y+1".
            If LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 7 And Not LeftString(vlngProductCode, 1) = 7 Then
                lngDay = DatePart(DateInterval.Day, gobjGlobalData.RegistrationDetails.LicenseExpiryDate)
                lngMonth = Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate)
                lngYear = Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) + 1

                strLicenseExpiryDate = RightString("00" & lngDay, 2) & "/" & lngMonth & "/" & lngYear
                lblLicenseExpiryDate.Text = strLicenseExpiryDate
                gobjGlobalData.RegistrationDetails.LicenseExpiryDate = strLicenseExpiryDate
            End If
        End If

        ' Codes starting with 8 hide the expiry rows entirely. Other codes show them and colour
        ' them by comparing today with the shared registration's expiry date.
        If LeftString(vlngProductCode, 1) = 8 Then
            'Remove license expiry date from form
            Me.lblLicenseExpiryDatePrompt.Visible = False
            Me.lblLicenseExpiryDate.Visible = False
        Else
            Me.lblLicenseExpiryDatePrompt.Visible = True
            Me.lblLicenseExpiryDate.Visible = True
            'Colour based upon today's date if license expires in current month
            If Month(vdatToday) = Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And Year(vdatToday) = Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                ' OLE colour 33023 has red at full strength, green at half and no blue, which
                ' shows as orange. It is used, in bold, when the licence ends in the current month
                ' of the current year.
                lblLicenseExpiryDate.ForeColor = System.Drawing.ColorTranslator.FromOle(33023)

                lblLicenseExpiryDate.Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeBold(lblLicenseExpiryDate.Font, True)

            End If

            ' This check compares months within the same year only. Expiry in month 3 and today in
            ' month 5 of the same year gives the red "License expired" prompt and a red bold date.
            If Month(vdatToday) > Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And Year(vdatToday) = Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                lblLicenseExpiryDatePrompt.Text = "License expired"
                lblLicenseExpiryDatePrompt.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
                lblLicenseExpiryDatePrompt.Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeBold(lblLicenseExpiryDatePrompt.Font, True)

                lblLicenseExpiryDate.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
                lblLicenseExpiryDate.Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeBold(lblLicenseExpiryDate.Font, True)


            End If
        End If


        Exit Function
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.PopulateFormDetails"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function
    ''' <summary>
    ''' Maps a product code to display strings. It sets auto-enrolment, bulletin, multi-year,
    ''' company limit, employee limit, bureau and specialist values, and returns True when the code
    ''' is recognised. Codes are listed in pairs for each tier, with the limits given by the branch.
    ''' </summary>
    Private Function GetProductSettings(ByVal vlngProductCode As Integer, ByRef rstrCynetec As String, ByRef rstrQPAY As String, ByRef rstrCYNETECMultiYear As String, ByRef rstrCompanyMax As String, ByRef rstrEmpMax As String, ByRef rstrPayrollBureau As String, ByRef rstrSpecialist As String, ByRef rstrAutoEnrolment As String) As Boolean
        Dim strMsg As String
        Dim strProdDesc As String


        On Error GoTo EventErr
        GetProductSettings = False

        'Early declaration of Auto Enrolment as code run from Initialise function via Dirty property procedure

        If gobjGlobalData.AutoEnrolmentPIN Then
            rstrAutoEnrolment = "Yes"
        Else
            rstrAutoEnrolment = "No"
        End If

        ' A code starting with 7 keeps its last three digits behind an 8. For example, 7050
        ' becomes "8" followed by "050", which converts to 8050 and gets that tier's settings.
        If LeftString(vlngProductCode, 1) = 7 Then
            '2008 code modified to bring in same versions as reqistered for this years version
            vlngProductCode = 8 & RightString(vlngProductCode, 3)
        End If

        Select Case vlngProductCode
            Case 7003
            Case 7004 'Remove specialist versions
            ' The 80xx to 85xx tiers here allow a single company and set the employee limit in the
            ' tier.
            Case 8010, 8012
                strProdDesc = "TALMEVIK Payroll Manager 171810 Employees"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "No"
                rstrCompanyMax = "1"
                rstrEmpMax = 10
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8050, 8052
                strProdDesc = "TALMEVIK Payroll Manager 171850 Employees"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "1"
                rstrEmpMax = 50
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8100, 8102
                strProdDesc = "TALMEVIK Payroll Manager 1718100 Employees"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "1"
                rstrEmpMax = 100
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8250, 8252
                strProdDesc = "TALMEVIK Payroll Manager 1718250 Employees"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "1"
                rstrEmpMax = 250
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8500, 8502
                strProdDesc = "TALMEVIK Payroll Manager 1718500 Employees"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "1"
                rstrEmpMax = 500
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8599 'Demo version no longer available
                strProdDesc = "TALMEVIK Payroll Manager 1718Unlimited"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "1"
                rstrEmpMax = "UNLM"
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True


            ' These codes allow any number of companies with a 10-employee limit.
            Case 8802, 8804
                strProdDesc = "TALMEVIK Payroll Assistant 1718"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 10
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8803
                strProdDesc = "TALMEVIK Payroll Assistant 1718"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 10
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True

            ' The placeholder codes set no values and return False without a warning.
            Case 9995, 9997
                'Bureau version for continued access to cloned and closed clients but avoid changing companies (Admin rights)
            Case 8666, 8668
                'Demonstration version with TALMEVIK Specialist features
                strProdDesc = "TALMEVIK Payroll Bureau 1718Demonstration"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "100"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True

            ' The 86xx codes set PayrollBureau to "Yes" and allow any number of companies. The
            ' employee limits are given per pair.
            Case 8601, 8603
                strProdDesc = "TALMEVIK Payroll Bureau 1718(10) "
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "10"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True

            Case 8605, 8607
                strProdDesc = "TALMEVIK Payroll Bureau 1718(50) "
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "50"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True


            Case 8610, 8612
                strProdDesc = "TALMEVIK Payroll Bureau 1718(100) "
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "100"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True

            Case 8625, 8627
                strProdDesc = "TALMEVIK Payroll Bureau 1718(250)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 250
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True

            Case 8650, 8652
                strProdDesc = "TALMEVIK Payroll Bureau 1718(500)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 500
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True

            Case 8600, 8602
                strProdDesc = "TALMEVIK Payroll Bureau 1718(1000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 1000
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True

            Case 8699, 8701
                strProdDesc = "TALMEVIK Payroll Bureau 1718 Unlimited"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "UNLM"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True

            ' The 89xx codes, plus 9001, set Specialist to "Yes" and allow any number of
            ' companies.
            Case 8901, 8903
                strProdDesc = "TALMEVIK Payroll Specialist 1718(100)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "100"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 8902, 8904
                strProdDesc = "TALMEVIK Payroll Specialist 1718(250)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "250"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 8905, 8907
                strProdDesc = "TALMEVIK Payroll Specialist 1718(500)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "500"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 8910, 8912
                strProdDesc = "TALMEVIK Payroll Specialist 1718(1000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "1000"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 8925, 8927
                strProdDesc = "TALMEVIK Payroll Specialist 1718(2500)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "2500"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 8950, 8952
                strProdDesc = "TALMEVIK Payroll Specialist 1718(5000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "5000"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 8900, 8906
                strProdDesc = "TALMEVIK Payroll Specialist 1718(10000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "10000"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True

            Case 8980, 8959
                strProdDesc = "TALMEVIK Payroll Specialist 1718(15000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "15000"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True

            Case 8990, 8909
                strProdDesc = "TALMEVIK Payroll Specialist 1718(20000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "20000"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True

            Case 8999, 9001
                strProdDesc = "TALMEVIK Payroll Specialist 1718 Unlimited"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "UNLM"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True

            Case 8966, 8968
                strProdDesc = "TALMEVIK Payroll Specialist 1718 Demonstration"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "100"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True

            ' This group allows any number of companies, with employee limits from 10 upward.
            Case 8014, 8016
                strProdDesc = "Galralia Payroll 1718"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "No"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 10
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8054, 8056
                strProdDesc = "Galralia Payroll 1718"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 50
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8104, 8106
                strProdDesc = "Galralia Payroll 1718"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 100
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8254, 8256
                strProdDesc = "Galralia Payroll 1718"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 250
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8504, 8506
                strProdDesc = "Galralia Payroll 1718"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 500
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8604, 8606
                strProdDesc = "Galralia Payroll 1718"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = 1000
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 8694, 8696
                strProdDesc = "Galralia Payroll 1718"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "UNLM"
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True


            ' This code pair has the smallest limits: one company and five employees.
            Case 8005, 8007
                strProdDesc = "TALMEVIK Payroll Manager 2017-2018 Lite"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "No"
                rstrCompanyMax = "1"
                rstrEmpMax = "5"
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True

            ' An unknown code warns the user and returns False. The caller's strings stay as they
            ' were.
            Case Else
                strMsg = "Invalid PIN Number. Please Re-enter details."
                DisplayWarningMessage(strMsg)
        End Select

        Exit Function
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.GetProductSettings"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

    ''' <summary>
    ''' Close: MaxEmployees gets a default of 5 when it is still 0, then the form closes. Save:
    ''' Dirty is cleared only when ModificationSave returns True, which disables Register and
    ''' switches the mode to Update.
    ''' </summary>
    Private Function ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum) As Boolean

        On Error GoTo EventErr
        Select Case vlngAction
            Case modEnums.qgModificationActionEnum.qgModificationActionClose
                If gobjGlobalData.MaxEmployees = 0 Then
                    gobjGlobalData.MaxEmployees = 5
                End If
                Me.Close()
            Case modEnums.qgModificationActionEnum.qgModificationActionSave 'Save and exit

                If ModificationSave = True Then
                    Me.Dirty = False ' Set state to default
                End If
        End Select
        Exit Function
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.ModificationActions"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function
    ''' <summary>
    ''' Resets the bureau, specialist and lite-demo flags and saves the configuration. It then
    ''' inserts or updates the registration, and that result replaces the configuration result as
    ''' the return value. Finally it works out the employee limit and flags from the third group of
    ''' the registration it just stored.
    ''' </summary>
    Function ModificationSave() As Object
        Dim strEmployeeCount As String = ""
        ModificationSave = False
        gobjGlobalData.Bureau = False
        gobjGlobalData.Specialist = False
        gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = False
        ModificationSave = gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)

        Select Case ModificationMode
            Case modEnums.qgModificationModeEnum.qgModificationModeInsert
                ModificationSave = InsertRegistration()
                ExitApplication = True
            Case modEnums.qgModificationModeEnum.qgModificationModeUpdate
                ModificationSave = UpdateRegistration()
                ExitApplication = True
        End Select
        ' The indicator is recalculated before the AutoEnrolmentPIN checks that follow.
        SetAutoEnrolmentPINIndicator(gobjGlobalData.RegistrationDetails)

        ' Mid takes characters 2 to 4 of the third group. "8005" gives "005", so the limit is 5,
        ' and "8803" gives "803", so the limit is 10.
        Select Case Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 3)
            Case "801", "005", "007"
                gobjGlobalData.MaxEmployees = 5 'Set value here for Payroll Lite version - will not be dependent upon any external table data - Always a 5 EMP limit
            Case "802", "803", "804"
                gobjGlobalData.MaxEmployees = 10 'Set value here for Payroll Assistant version
            Case Else
                ' A second digit of 6 marks a bureau code. A few exact codes get fixed limits; the
                ' rest take the limit from digits 3 and 4.
                If Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 1) = "6" Then
                    gobjGlobalData.Bureau = True
                    If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8666 Then
                        'Set max employees for Bureau demo to 100 - Code modified for 2008-09
                        gobjGlobalData.MaxEmployees = 100
                    ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8600 Then
                        'Set max employees for Bureau demo to 1,000 - Code modified for 2010-11
                        gobjGlobalData.MaxEmployees = 1000
                    ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8602 Then
                        'Set max employees for Bureau demo to 1,000 - Code modified for 12-13 (Introduced for Bureau product which flags as specialist. Pin number options differ to Specialist)
                        gobjGlobalData.MaxEmployees = 1000
                    Else
                        ' Without auto-enrolment, digits 3 and 4 get a "0" added: "8610" gives
                        ' "10", then "100", so the limit is 100. With auto-enrolment, 2 is
                        ' subtracted first: "8612" gives 12 - 2 = 10, padded to "10", then "100".
                        ' So an auto-enrolment code sits 2 above its base code.
                        strEmployeeCount = Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3, 2)
                        If gobjGlobalData.AutoEnrolmentPIN Then
                            strEmployeeCount = Microsoft.VisualBasic.Right("00" & CInt(strEmployeeCount) - 2, 2) & "0"
                        Else
                            strEmployeeCount = strEmployeeCount & "0"
                        End If
                        gobjGlobalData.MaxEmployees = CInt(strEmployeeCount)
                    End If
                ElseIf Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 1) = "9" Then
                    ' A second digit of 9 marks a specialist code. Fixed limits apply to the
                    ' listed codes; the rest multiply digits 3 and 4 by 100.
                    gobjGlobalData.Specialist = True
                    If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8966 Then
                        'Set max employees for Bureau demo to 100 - Code modified for 2008-09
                        gobjGlobalData.MaxEmployees = 100
                    ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8902 Then
                        'Set max employees for Bureau demo to 250 - Code modified for 2010-11
                        gobjGlobalData.MaxEmployees = 250
                    ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8904 Then
                        'Set max employees for Bureau demo to 250 - Code modified for 2010-11
                        gobjGlobalData.MaxEmployees = 250
                    ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8900 Then
                        'Set max employees for Bureau demo to 10000 - Code modified for 2010-11
                        gobjGlobalData.MaxEmployees = 10000
                    ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8906 Then
                        'Set max employees for Bureau demo to 10000 - Code modified for 2010-11
                        gobjGlobalData.MaxEmployees = 10000

                    ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8980 Then
                        'Set max employees for Bureau demo to 15000 - Code modified for 14-15
                        gobjGlobalData.MaxEmployees = 15000
                    ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8959 Then
                        'Set max employees for Bureau demo to 15000
                        gobjGlobalData.MaxEmployees = 15000

                    ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8990 Then
                        'Set max employees for Bureau demo to 20000 - Code modified for 16-17
                        gobjGlobalData.MaxEmployees = 20000
                    ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8909 Then
                        'Set max employees for Bureau demo to 20000 - Code modified for 16-17
                        gobjGlobalData.MaxEmployees = 20000

                    Else
                        ' "8905" gives "05" plus "00", which is 500. With auto-enrolment, "8907"
                        ' gives 7 - 2 = 5, padded to "05", then "0500", which is also 500.
                        strEmployeeCount = Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3, 2)
                        If gobjGlobalData.AutoEnrolmentPIN Then
                            strEmployeeCount = Microsoft.VisualBasic.Right("00" & CInt(strEmployeeCount) - 2, 2) & "00"
                        Else
                            strEmployeeCount = strEmployeeCount & "00"
                        End If
                        gobjGlobalData.MaxEmployees = CInt(strEmployeeCount)
                    End If
                Else
                    If Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 4, 1) = "4" Then
                        ' Characters 2 and 3, followed by "0", give the limit. "8050" gives "05",
                        ' which is 5, then "50", so the limit is 50. "8250" gives 250. Both
                        ' branches of the fourth-digit test compute the same value.
                        gobjGlobalData.MaxEmployees = (CInt(Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 2)) & "0")
                    Else
                        gobjGlobalData.MaxEmployees = (CInt(Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 2)) & "0")
                    End If
                End If
        End Select

        'First digit of PIN indicates whether Bureau. Last digit determines processesing options
        If Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup1, 1, 1) = "4" Then
            gobjGlobalData.Bureau = True
        End If

        ' The application title is set last, from the stored third group.
        SetApplicationTitle(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3)

    End Function
    ''' <summary>
    ''' Maps the form state to the Register button. Default disables it and Modification enables it;
    ''' other values leave it unchanged.
    ''' </summary>
    Private Function EnableControls(ByVal vlngState As qgFormStateEnum) As Boolean

        On Error GoTo EventErr
        Select Case vlngState
            'Update value in UI controls with values from object property
            Case qgFormStateEnum.qgFormStateDefault
                cmdRegister.Enabled = False
            Case qgFormStateEnum.qgFormStateModification
                cmdRegister.Enabled = True
        End Select
        Exit Function
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.EnableControls"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

	Private Sub txtRegistrationCompany_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationCompany.TextChanged

    End Sub

    ''' <summary>
    ''' Entering the box selects its whole text, so typing replaces the previous value.
    ''' </summary>
    Private Sub txtRegistrationCompany_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationCompany.Enter
        SelectText(Me.txtRegistrationCompany)

    End Sub

    Private Sub txtRegistrationName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationName.TextChanged
    End Sub

    Private Sub txtRegistrationName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationName.Enter
        SelectText(Me.txtRegistrationName)

    End Sub
    Private Sub txtRegistrationPin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationPin.TextChanged
        Dim Index As Short = Me.txtRegistrationPin.GetIndex(eventSender)

    End Sub

    ''' <summary>
    ''' Whichever PIN box in the control array gets focus has its contents selected.
    ''' </summary>
    Private Sub txtRegistrationPin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationPin.Enter
        Dim Index As Short = Me.txtRegistrationPin.GetIndex(eventSender)
        SelectText(Me.txtRegistrationPin(Index))

    End Sub

	''' <summary>
	''' Builds a new registration from the controls and inserts it, then makes it the shared
	''' registration. On success, demo mode is turned off and the two demonstration codes start a
	''' 45-day trial.
	''' </summary>
	Public Function InsertRegistration() As Boolean

        Dim objRegistration As New clsRegistration
        Dim datToday As Date
        Dim objSpecialDemoEndDate As Date, strLicenseExpiryDate As Date
        Dim strSpecialDemoEndDate As String, strLicenseExpiry As String
        Dim strExpiryPartA() As String
        Dim lngPKRegistration As Long

        On Error GoTo EventErr
        datToday = Today
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        objRegistration.RegistrationCompany = txtRegistrationCompany.Text
        objRegistration.RegistrationName = txtRegistrationName.Text
        objRegistration.RegistrationPINGroup1 = txtRegistrationPin.Item(0).Text
        objRegistration.RegistrationPINGroup2 = txtRegistrationPin.Item(1).Text
        objRegistration.RegistrationPINGroup3 = txtRegistrationPin.Item(2).Text
        objRegistration.RegistrationPINGroup4 = txtRegistrationPin.Item(3).Text
        If lblLicenseExpiryDate.Visible And lblLicenseExpiryDate.Text <> "" Then
            strLicenseExpiry = lblLicenseExpiryDate.Text
            ' The expiry label's dd/mm/yyyy text is rearranged into year, month and day, joined
            ' with the system date separator, so that CDate reads it in year-first order.
            strExpiryPartA = {RightString(strLicenseExpiry, 4), DateSeparator(), Mid(strLicenseExpiry, 4, 2), DateSeparator(), LeftString(strLicenseExpiry, 2)}
            strLicenseExpiry = Join(strExpiryPartA, "")
            strLicenseExpiryDate = CDate(strLicenseExpiry)
            objRegistration.LicenseExpiryDate = strLicenseExpiryDate
        Else
            ' Day 0 of next month is the last day of this month. That date is then moved on one
            ' year; from the 29th of February, DateAdd lands on the 28th of February the next
            ' year.
            objSpecialDemoEndDate = DateSerial(Year(Today), Month(Today) + 1, 0)
            strLicenseExpiryDate = DateAdd(DateInterval.Year, 1, CDate((objSpecialDemoEndDate)))
            objRegistration.LicenseExpiryDate = strLicenseExpiryDate
        End If


        ' The new primary key comes back through lngPKRegistration. The shared registration is
        ' replaced and given that key whatever the insert returned.
        InsertRegistration = gobjVELRERIX.TorteTecInsertEntity("Registration", objRegistration, lngPKRegistration)
        gobjGlobalData.RegistrationDetails = Nothing
        gobjGlobalData.RegistrationDetails = objRegistration
        gobjGlobalData.RegistrationDetails.PKRegistration = lngPKRegistration
        If InsertRegistration Then
            gobjGlobalData.DemoMode = False
        End If
        'utilise field to hold Demonstration Period
        If InsertRegistration And (objRegistration.RegistrationPINGroup3 = "8666" Or objRegistration.RegistrationPINGroup3 = "8966") Then
            ' OA dates count whole days, so adding 45 gives the trial end date. The function then
            ' returns the result of saving the configuration.
            gobjGlobalData.CurrentConfiguration.DemoEndDate = Date.FromOADate(datToday.ToOADate + 45)
            InsertRegistration = gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
            DisplayInformationMessage("Your 45 day trial period has started and will end on " & gobjGlobalData.CurrentConfiguration.DemoEndDate)
        End If

        SetAutoEnrolmentPINIndicator(objRegistration)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
        Exit Function
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.InsertRegistration"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

    ''' <summary>
    ''' Builds a fresh registration with the stored primary key and the typed values, keeps the
    ''' stored expiry, and saves it as the shared registration. For the two demonstration codes it
    ''' starts the trial if needed and reports the days left.
    ''' </summary>
    Public Function UpdateRegistration() As Boolean
        Dim objRegistration As New clsRegistration
        Dim datToday, objSpecialUpgradeDate As Date
        Dim BuroSalesPin As Integer
        On Error GoTo EventErr
        datToday = Today
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        objRegistration.PKRegistration = mlngPKRegistration
        objRegistration.RegistrationCompany = txtRegistrationCompany.Text
        objRegistration.RegistrationName = txtRegistrationName.Text
        objRegistration.RegistrationPINGroup1 = txtRegistrationPin.Item(0).Text
        objRegistration.RegistrationPINGroup2 = txtRegistrationPin.Item(1).Text
        objRegistration.RegistrationPINGroup3 = txtRegistrationPin.Item(2).Text
        objRegistration.RegistrationPINGroup4 = txtRegistrationPin.Item(3).Text
        objRegistration.LicenseExpiryDate = gobjGlobalData.RegistrationDetails.LicenseExpiryDate

        ' The previous group was captured at load, before cmdCheck_Click overwrote the shared
        ' values. A move from a code starting with 7 to one starting with 8 extends the expiry by
        ' exactly one year.
        If mstrPreviousPINGroup3.StartsWith("7") And objRegistration.RegistrationPINGroup3.StartsWith("8") Then
            objRegistration.LicenseExpiryDate = DateAdd(DateInterval.Year, 1, CDate(objRegistration.LicenseExpiryDate))
        End If

        gobjGlobalData.RegistrationDetails = Nothing

        gobjGlobalData.RegistrationDetails = objRegistration
        UpdateRegistration = gobjVELRERIX.TorteTecUpdateEntity("Registration", objRegistration)

        If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = "8666" Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = "8966" Then
            ' 1/1/1800 means no trial has started yet, so the 45-day period begins only on the
            ' first demo update.
            If gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1800# Then
                gobjGlobalData.CurrentConfiguration.DemoEndDate = Date.FromOADate(datToday.ToOADate + 45) ' adding limit to Bureau demo
                UpdateRegistration = gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
            End If
            Dim intDateDiff As Integer
            ' An end date 45 days ahead reports 45 days left. An end date of today or earlier
            ' reports that the trial has expired.
            intDateDiff = CInt(gobjGlobalData.CurrentConfiguration.DemoEndDate.ToOADate - datToday.ToOADate)
            If intDateDiff > 0 Then
                DisplayInformationMessage("You have " & intDateDiff & " days remaining of your trial period.")
            Else
                DisplayInformationMessage("Your trial period of the Demonstration version has expired.")
            End If
        End If

        SetAutoEnrolmentPINIndicator(objRegistration)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
        Exit Function
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.UpdateRegistration"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

    ''' <summary>
    ''' Boxes 0 and 2 pass each key through ValidDigit. Every character is then converted to upper
    ''' case, and a result of 0 marks the key as handled, so it is discarded.
    ''' </summary>
    Private Sub txtRegistrationPin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRegistrationPin.KeyPress
        Dim KeyPress As Short = Asc(eventArgs.KeyChar)
        Select Case Me.txtRegistrationPin.GetIndex(eventSender)
            Case 0, 2 'PIN - 4 digit, integer check required
                KeyPress = ValidDigit(KeyPress, False)
        End Select
        KeyPress = Asc(UCase(Chr(KeyPress)))
        eventArgs.KeyChar = Chr(KeyPress)
        If KeyPress = 0 Then eventArgs.Handled = True

    End Sub
    ''' <summary>
    ''' Returns True only when no check fails. A blank name, a blank company or an invalid joined
    ''' PIN shows a message and returns False. Other control names always pass.
    ''' </summary>
    Private Function ValidateControlPassedIn(ByVal vstrControlName As String, ByVal vStrControlText As String) As Boolean
        Dim blnIsOK As Boolean
        Dim strPIN As String

        On Error GoTo EventErr
        blnIsOK = True
        Select Case vstrControlName
            Case "txtRegistrationName"
                If Len(Trim(Me.txtRegistrationName.Text)) = 0 Then
                    MsgBox("Registration name cannot be left blank", MsgBoxStyle.Critical)
                    Exit Function
                End If
            Case "txtRegistrationCompany"
                If Len(Trim(Me.txtRegistrationCompany.Text)) = 0 Then
                    MsgBox("Registration Company cannot be left blank", MsgBoxStyle.Critical)
                    Exit Function
                End If
            Case "txtRegistrationPin"
                ' Every PIN box that reaches this case checks the same joined four-group string,
                ' so they all give the same result.
                strPIN = txtRegistrationPin.Item(0).Text & txtRegistrationPin.Item(1).Text & txtRegistrationPin.Item(2).Text & txtRegistrationPin.Item(3).Text

                If Not IsPINValid(strPIN) Then
                    MsgBox("The PIN Number is not valid", MsgBoxStyle.Critical)
                    Exit Function
                End If

        End Select
        ValidateControlPassedIn = blnIsOK

        Exit Function
EventErr:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmRegistration.ValidateControlPassedIn"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function
    Private Sub frmRegistration_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    ''' <summary>
    ''' Once a PIN box holds four characters, focus moves to the next one. The last box, index 3,
    ''' does not move focus. Releasing the Shift key alone does nothing, so typing a shifted
    ''' character does not trigger an extra move.
    ''' </summary>
    Private Sub txtRegistrationPin_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRegistrationPin.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Dim intIndex As Short

        intIndex = Me.txtRegistrationPin.GetIndex(eventSender)

        If (KeyCode <> System.Windows.Forms.Keys.ShiftKey) Then
            If intIndex < 3 Then
                If Len(txtRegistrationPin(intIndex).Text) = 4 Then
                    txtRegistrationPin.Item(intIndex + 1).Focus()
                End If
            End If
        End If

    End Sub

    Private Sub _txtRegistrationPin_0_TextChanged(sender As Object, e As EventArgs) Handles _txtRegistrationPin_0.TextChanged

    End Sub


    ''' <summary>
    ''' F1 opens help for this form.
    ''' </summary>
    Private Sub frmRegistration_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub
End Class
