' Edits the application-wide configuration in gobjGlobalData.CurrentConfiguration through a dialog
' of checkboxes, folder paths, email subjects and PDF file name formats. It also edits an optional
' database file path stored in payroll.ini. On load, Initialise fills the controls while Populated
' is False, so their change events do not count as edits, then clears the dirty flags, which puts
' the form in Update mode with Save disabled. Each edited control sets Dirty, which enables Save;
' Save writes the INI path, runs the three-part P45 update when that box changed, and copies the
' controls into the configuration object and persists it. Errors are re-raised upward with the
' routine name stamped into Err.Source and are displayed only by the event handlers.
Option Explicit On
Imports QuataFen
Imports NORMEVEX
Imports System.Windows.Forms
Imports TelreNia1718
Imports System.ComponentModel

Friend Class frmSystemOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prefix for the routine names that every error handler here writes into Err.Source.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmSystemOptions"
    Private Const mbln_DEBUG_MODE As Boolean = False

    ''' <summary>
    ''' Set through the Dirty property; True means there are unsaved edits, which both enables Save
    ''' and makes FormClosing ask before discarding them.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Records that the three-part P45 checkbox changed since the last save; UpdateConfiguration
    ''' then runs the company update, which no other option triggers.
    ''' </summary>
    Private mblnDirtyP45 As Boolean
    ''' <summary>
    ''' Gate for both dirty setters: while False, writes to Dirty and DirtyP45 are dropped, so
    ''' PopulateForm can set control values without the resulting change events flagging edits.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mlngStartPKCompany As Integer
    ''' <summary>
    ''' Starts at the enum's default value and becomes Update the first time Dirty is set False
    ''' after population; ModificationSave and FormClosing both branch on it.
    ''' </summary>
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    ''' <summary>
    ''' Receives the database file spec from GetDatabaseFileSpec in Initialise, UpdateData and
    ''' ModificationSave.
    ''' </summary>
    Private mstrDatabaseFileSpec As String

    ''' <summary>
    ''' Drives EnableControls: Default disables Save and Modification enables it; the Dirty setter
    ''' maps True to Modification and False to Default.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum


    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            Return mlngModificationMode
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property


#Region "Common_Routines"

    ''' <summary>
    ''' Setting it while Populated switches the buttons through EnableControls: True enables Save,
    ''' while False disables Save and resets ModificationMode to Update. Writes made before
    ''' population are ignored entirely, including the stored flag.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get

            Dirty = mblnDirty

        End Get
        Set(ByVal vblnDirty As Boolean)

            On Error GoTo ErrLabel

            Dim vEStat As qgFormStateEnum

            If Me.Populated Then

                If Not mblnDirty Then

                    If vblnDirty Then
                        'Do nothing
                    End If

                End If

                If vblnDirty Then
                    vEStat = qgFormStateEnum.qgFormStateModification
                Else
                    vEStat = qgFormStateEnum.qgFormStateDefault
                    ' Clearing the flag marks the form as freshly loaded or saved, so the next
                    ' save takes the Update branch in ModificationSave.
                    Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
                End If

                mblnDirty = vblnDirty
                ' EnableControls runs on every accepted write, not only when the value changes, so
                ' the specialist and bureau checkbox enabling is refreshed each time any control
                ' is edited.
                EnableControls(vEStat)

            End If

            Exit Property

ErrLabel:
            With Err()
                ' Shared error pattern: if Err.Source still holds the project's default source
                ' name, the innermost handler replaces it with module and routine and re-raises.
                ' Outer handlers then see a different source and pass it on unchanged, so the
                ' displayed message names the routine where the error began.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = mstr_MODULE_NAME & ".Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End Set
    End Property

    ''' <summary>
    ''' Uses the same population gate as Dirty, but only stores the flag and leaves the buttons
    ''' alone; chkThreePartP45 sets it together with Dirty, so Save is still enabled.
    ''' </summary>
    Public Property DirtyP45() As Boolean
        Get

            DirtyP45 = mblnDirtyP45

        End Get
        Set(ByVal vblnDirty As Boolean)

            On Error GoTo ErrLabel

            If Me.Populated Then

                mblnDirtyP45 = vblnDirty

            End If

            Exit Property

ErrLabel:
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = mstr_MODULE_NAME & ".DirtyP45 (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End Set
    End Property
    ''' <summary>
    ''' Order matters. The form is marked unpopulated before the controls are filled, so their
    ''' change events are ignored. Populated is set only after PopulateForm, and only then are both
    ''' flags cleared, which applies the default button state and Update mode. Clearing the flags
    ''' before Populated is True would have those writes ignored and leave the buttons in their
    ''' designer state.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        Me.Populated = False

        GetDatabaseFileSpec(mstrDatabaseFileSpec)

        ' Called with the global user and configuration objects before PopulateForm, which reads
        ' from both.
        SelectVersionResponerUserInfo(gobjGlobalData.CurrentUser)
        SelectVersionResponerConfigInfo(gobjGlobalData.CurrentConfiguration)

        DisplayFormIcon(Me)

        PopulateForm()

        Me.Populated = True
        Me.Dirty = False
        Me.DirtyP45 = False

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Save is enabled only in the modification state; Close is enabled in both states.
    ''' Independently of state, the funding and hourly-net checkboxes are usable only when
    ''' Specialist is set, and the no-parallel-run, do-not-adjust and company-reference boxes are
    ''' usable when Bureau or Specialist is set. Disabled boxes keep the value PopulateForm loaded,
    ''' and CopyControlsToConfigurationObject still writes that value back on save.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ErrLabel

        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault

                Me.cmdSave.Enabled = False
                Me.cmdClose.Enabled = True

            Case qgFormStateEnum.qgFormStateModification

                Me.cmdSave.Enabled = True
                Me.cmdClose.Enabled = True

        End Select

        'Extra Features For Specialist
        If gobjGlobalData.Specialist Then
            Me.chkAutoAllocateFunding.Enabled = True
            Me.chkAutoAdjustForStatutoryFunding.Enabled = True
            Me.chkHourlyNetCalc.Enabled = True
        Else
            Me.chkAutoAllocateFunding.Enabled = False
            Me.chkAutoAdjustForStatutoryFunding.Enabled = False
            Me.chkHourlyNetCalc.Enabled = False
        End If

        'extra features for Specialist and Bureau
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            Me.chkNoParallelRun.Enabled = True
            Me.chkDoNotAdjust.Enabled = True
            Me.chkCompRef.Enabled = True

        Else
            Me.chkNoParallelRun.Enabled = False
            Me.chkDoNotAdjust.Enabled = False
            Me.chkCompRef.Enabled = False
        End If

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Contains only the error frame; FormClosing calls it on both the discard path and the
    ''' clean-close path.
    ''' </summary>
    Private Sub TidyForm()

        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".TidyForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Converts the key with CInt, so a value that cannot be converted raises into the handler.
    ''' Returns whatever the lock call reports; the ByRef user name and lock date come back as they
    ''' were passed.
    ''' </summary>
    Private Function LockUnlockUser(ByVal vlngPKUser As Object, ByVal vlngAction As VELRERIX.clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

        On Error GoTo ErrLabel

        Dim vblnRecordLocked As Boolean

        'sample only
        vblnRecordLocked = gobjVELRERIX.TorteTecLockUnlockUser(CInt(vlngPKUser), vlngAction)
        LockUnlockUser = vblnRecordLocked

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".LockUnlockUser"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Copies each configuration value into its control, substitutes defaults for empty or
    ''' non-positive values, and sets which supervisor-only options are visible. It runs at load,
    ''' after a successful save to show values the update may have changed, and when edits are
    ''' discarded on close. Once Populated is True, any change events it raises mark the form dirty.
    ''' </summary>
    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        Dim vblnDemandDevelopment As Boolean
        ' Inside this routine the local hides the form-level field of the same name, so the spec
        ' read below reaches only txtDatabase and not the field.
        Dim mstrDatabaseFileSpec As String
        mstrDatabaseFileSpec = ""

        'Clear Progress Label & Image
        Me.lblInfo.Text = ""
        ' During a save this runs straight after UpdateConfiguration, so the P45 result text
        ' written to lblInfo there is cleared here.
        Me.picProgress.Visible = False

        ' A delay of zero or less is displayed as 1: a stored 0 or -5 shows 1, while 30 shows 30.
        ' Saving stores the displayed value, so a non-positive delay becomes 1 once the form is
        ' saved.
        If (gobjGlobalData.CurrentConfiguration.ReportTimeDelay > 0) Then
            Me.txtReportTimeDelay.Text = CStr(gobjGlobalData.CurrentConfiguration.ReportTimeDelay)
        Else
            Me.txtReportTimeDelay.Text = CStr(1)
        End If

        If gobjGlobalData.CurrentConfiguration.WinDefPrinter Then
            Me.chkWindDefPrinter.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkWindDefPrinter.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If gobjGlobalData.CurrentConfiguration.ThreePartP45Stat Then
            Me.chkThreePartP45.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkThreePartP45.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If gobjGlobalData.CurrentConfiguration.NoParallelRun Then
            Me.chkNoParallelRun.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkNoParallelRun.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
            Me.chkCompRef.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkCompRef.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If gobjGlobalData.CurrentConfiguration.LeaveClosed Then
            Me.chkLeaveClosed.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkLeaveClosed.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If gobjGlobalData.CurrentConfiguration.FBINoDelay Then
            Me.chkNoFBIDelay.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkNoFBIDelay.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If gobjGlobalData.CurrentConfiguration.RTICompression Then
            Me.chkCompress.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkCompress.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' Whitespace-only paths count as empty and fall back to a PDF subfolder of the application
        ' directory, such as <application folder>\PDF\. The eP60, eP45, P32 and reports folders
        ' below use the same fallback, and saving writes the fallback path into the configuration.
        If gobjGlobalData.CurrentConfiguration.EPayslipFolderPath.Trim = "" Then
            Me.txtPayslipPDFPayslipsFolder.Text = My.Application.Info.DirectoryPath & "\" & "PDF" & "\"
        Else
            Me.txtPayslipPDFPayslipsFolder.Text = gobjGlobalData.CurrentConfiguration.EPayslipFolderPath
        End If

        If gobjGlobalData.CurrentConfiguration.EP60FolderPath.Trim = "" Then
            Me.txtEP60pdf.Text = My.Application.Info.DirectoryPath & "\" & "PDF" & "\"
        Else
            Me.txtEP60pdf.Text = gobjGlobalData.CurrentConfiguration.EP60FolderPath
        End If

        If gobjGlobalData.CurrentConfiguration.EP45FolderPath.Trim = "" Then
            Me.txtEP45pdf.Text = My.Application.Info.DirectoryPath & "\" & "PDF" & "\"
        Else
            Me.txtEP45pdf.Text = gobjGlobalData.CurrentConfiguration.EP45FolderPath
        End If

        If gobjGlobalData.CurrentConfiguration.P32FolderPath.Trim = "" Then
            Me.txtP32pdf.Text = My.Application.Info.DirectoryPath & "\" & "PDF" & "\"
        Else
            Me.txtP32pdf.Text = gobjGlobalData.CurrentConfiguration.P32FolderPath
        End If

        If gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath.Trim = "" Then
            Me.txtpdfReports.Text = My.Application.Info.DirectoryPath & "\" & "PDF" & "\"
        Else
            Me.txtpdfReports.Text = gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath
        End If

        If gobjGlobalData.CurrentConfiguration.AutoAllocateFunding Then
            Me.chkAutoAllocateFunding.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkAutoAllocateFunding.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If gobjGlobalData.CurrentConfiguration.AutoAdjustForStatutoryFunding Then
            Me.chkAutoAdjustForStatutoryFunding.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkAutoAdjustForStatutoryFunding.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If gobjGlobalData.CurrentConfiguration.DoNotAdjustEffectiveDates Then
            Me.chkDoNotAdjust.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkDoNotAdjust.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If gobjGlobalData.CurrentConfiguration.HourlyNetCalculations Then
            Me.chkHourlyNetCalc.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.chkHourlyNetCalc.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Me.txtPayslipEmailSubject.Text = gobjGlobalData.CurrentConfiguration.PayslipEmailSubject
        Me.txtP60EmailSubject.Text = gobjGlobalData.CurrentConfiguration.EP60EmailSubject
        Me.txtP45EmailSubject.Text = gobjGlobalData.CurrentConfiguration.EP45EmailSubject
        Me.txtP32EmailSubject.Text = gobjGlobalData.CurrentConfiguration.P32EmailSubject

        ' These two boxes use Checked rather than CheckState; for a two-state checkbox both hold
        ' the same value.
        If gobjGlobalData.CurrentConfiguration.PasswordP32Reports Then
            Me.chkPasswordGlobalIRRem.Checked = True
        Else
            Me.chkPasswordGlobalIRRem.Checked = False
        End If

        If gobjGlobalData.CurrentConfiguration.PasswordEmployeePayslips Then
            Me.chkPasswordEmployeePayslips.Checked = True
        Else
            Me.chkPasswordEmployeePayslips.Checked = False
        End If


        ' Tests the third group of the registration PIN against four fixed values together with
        ' the supervisor flag to set vblnDemandDevelopment, which controls the database path row
        ' below.
        If (gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8699 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8599 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8999 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8694) And
              gobjGlobalData.CurrentUser.Supervisor Then
            vblnDemandDevelopment = False
        Else
            If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
                vblnDemandDevelopment = False
            End If
        End If

        ' When the row is shown, it is filled from GetDatabaseFileSpec. When it is hidden,
        ' txtDatabase is not written here, and UpdateDatabase writes payroll.ini only if that box
        ' holds text.
        If vblnDemandDevelopment Then
            Me.lblFormLabel.Visible = True
            Me.txtDatabase.Visible = True
            Me.cmdSearch.Visible = True
            Call GetDatabaseFileSpec(mstrDatabaseFileSpec)
            Me.txtDatabase.Text = mstrDatabaseFileSpec
        Else
            Me.lblFormLabel.Visible = False
            Me.txtDatabase.Visible = False
            Me.cmdSearch.Visible = False
        End If

        'Compression option is shown or hidden rather than removed from screen.
        If (gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8699 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8599 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8999 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7599 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7599 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7699 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7699 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7999 Or
              gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7999) And
              gobjGlobalData.CurrentUser.Supervisor Then
            ' chkCompress is visible only to supervisors whose third PIN group matches one of the
            ' listed values. Hiding it does not clear it, so its loaded state is still copied to
            ' RTICompression on save.
            Me.chkCompress.Visible = True
        Else
            Me.chkCompress.Visible = False
        End If

        If gobjGlobalData.CurrentConfiguration.UseBureauEmailMessage Then
            Me.chkUseBureauEmailMessage.Checked = True
        Else
            Me.chkUseBureauEmailMessage.Checked = False
        End If

        GalneRen.Generic.clsIO.IsValidStringForFileName("AB.CDEF")

        ' The five file name format boxes are loaded without any check; their Validating handlers
        ' test them only when focus leaves each box.
        Me.txtEPayslipPDFFilenameFormat.Text = gobjGlobalData.CurrentConfiguration.EPayslipPDFFilenameFormat
        Me.txtEP45PDFFilenameFormat.Text = gobjGlobalData.CurrentConfiguration.EP45PDFFilenameFormat
        Me.txtEP32PDFFilenameFormat.Text = gobjGlobalData.CurrentConfiguration.EP32PDFFilenameFormat
        Me.txtEP60PDFFilenameFormat.Text = gobjGlobalData.CurrentConfiguration.EP60PDFFilenameFormat
        Me.txtOtherReportsPDFFilenameFormat.Text = gobjGlobalData.CurrentConfiguration.OtherReportsPDFFilenameFormat

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Dispatches the Close and Save buttons. Close goes through Me.Close, so FormClosing's
    ''' unsaved-changes prompt applies. Save clears both dirty flags only when ModificationSave
    ''' returns True, so after a failure Save stays enabled and the user can retry.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)

        On Error GoTo ErrLabel

        ' OpenForms.Item finds an open form by name and returns Nothing when none matches, in
        ' which case the main form refresh below is skipped.
        Dim oMainForm As frmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)

        Select Case vlngAction
            Case modEnums.qgModificationActionEnum.qgModificationActionAdd
                'do nothing
            Case modEnums.qgModificationActionEnum.qgModificationActionClose
                Me.Close()
            Case modEnums.qgModificationActionEnum.qgModificationActionSave

                ' ModificationSave returns Object; this comparison converts its boxed Boolean
                ' result.
                If Me.ModificationSave = True Then

                    ' These flags are cleared after PopulateForm has run inside ModificationSave,
                    ' so any dirty marks set by that refresh are removed and Save is disabled
                    ' again.
                    Me.Dirty = False
                    Me.DirtyP45 = False

                    If oMainForm IsNot Nothing Then

                        'handles companies being added after the form has loaded
                        oMainForm.PopulateCompanytxt()
                    End If

                End If

        End Select

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ModificationActions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Has no error handler, so errors pass to ModificationActions, which stamps and re-raises them
    ''' to cmdSave_Click for display. In Enable mode nothing is written and the result is True. In
    ''' Update mode the configuration is written only after UpdateData succeeds; if payroll.ini
    ''' cannot be updated, the configuration is left unsaved and False is returned. After the
    ''' configuration step the controls are refreshed and the form-level file spec is read again.
    ''' </summary>
    Public Function ModificationSave() As Object

        Dim vblnSuccess As Boolean = True

        Select Case Me.ModificationMode

            Case modEnums.qgModificationModeEnum.qgModificationModeEnable
                'do nothing

            Case modEnums.qgModificationModeEnum.qgModificationModeUpdate

                If UpdateData() Then

                    'Make change made permanent
                    vblnSuccess = UpdateConfiguration()

                    ' Repopulate controls with any data
                    ' changed by the Update.
                    PopulateForm()

                    Call GetDatabaseFileSpec(mstrDatabaseFileSpec)

                Else
                    vblnSuccess = False
                End If
        End Select

        Return vblnSuccess

    End Function

    ''' <summary>
    ''' Fails only when UpdateDatabase returns False, in which case it shows a message and returns
    ''' False. Errors raised below are stamped and re-raised rather than turned into False.
    ''' </summary>
    Private Function UpdateData() As Boolean

        On Error GoTo ErrLabel

        'Function assumes that data has been validated before this function called.

        Dim vstrMessage As String
        Dim vblnSuccess As Boolean

        vstrMessage = ""

        ' Refreshes the form-level spec before the INI write; UpdateDatabase itself reads
        ' txtDatabase, not this field.
        Call GetDatabaseFileSpec(mstrDatabaseFileSpec)

        If UpdateDatabase() Then
            vblnSuccess = True
        Else
            vblnSuccess = False
            vstrMessage = "Database path in payroll.ini could not be updated"
        End If

        If Not vblnSuccess Then
            DisplayInformationMessage(vstrMessage)
        End If

        UpdateData = vblnSuccess

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".UpdateData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Runs the company-wide three-part P45 update only when that checkbox changed and reports the
    ''' outcome in lblInfo. It then copies all controls into the global configuration and persists
    ''' it as the Configuration entity.
    ''' </summary>
    Private Function UpdateConfiguration() As Boolean

        On Error GoTo ErrLabel

        Dim vblnSuccess As Boolean = True
        ' Still holds its default False when passed to the P45 update below.
        Dim blnDefault As Boolean

        If DirtyP45 = True Then

            Me.picProgress.Visible = True
            Me.lblInfo.Text = "Updating Companies"

            ' Passes the checkbox's CheckState rather than a Boolean. It runs before the
            ' configuration copy, so ThreePartP45Stat reaches the configuration object only
            ' afterwards.
            vblnSuccess = gobjVELRERIX.TorteTecUpdateThreePartP45(Me.chkThreePartP45.CheckState, blnDefault)

            If vblnSuccess Then
                lblInfo.Text = "All Companies Updated "
            Else
                lblInfo.Text = "Companies Not Updated "
            End If
            Me.lblInfo.Visible = True

            Me.picProgress.Visible = False

        End If

        'Refresh Configuration Object
        If Me.CopyControlsToConfigurationObject(gobjGlobalData.CurrentConfiguration) Then

            ' VB And evaluates both sides, so the entity update runs even when the P45 update
            ' failed, and the result is False if either step failed: P45 True and entity False
            ' gives False. CopyControlsToConfigurationObject either returns True or raises, so
            ' this branch is taken on every normal path.
            vblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration) And vblnSuccess

        End If

        UpdateConfiguration = vblnSuccess

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".UpdateConfiguration"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' An empty database box means there is nothing to write and counts as success. Otherwise the
    ''' spec is split into folder and file name, which are written as DatabasePath and DatabaseName
    ''' in the Database section of payroll.ini in the application directory. The name is written
    ''' only if the path write succeeded, so a failed first write leaves the existing name in place.
    ''' </summary>
    Private Function UpdateDatabase() As Boolean

        On Error GoTo ErrLabel

        Dim vstrDatabasePath As String
        Dim vstrDatabaseName As String
        Dim vblnSuccess As Boolean

        vblnSuccess = True

        'DatabasePath
        If Me.txtDatabase.Text <> "" Then

            vstrDatabasePath = GetPathFromFileSpec(Me.txtDatabase.Text)
            vstrDatabaseName = GetFileNameFromFileSpec(Me.txtDatabase.Text)

            'DATABASE PATH
            vblnSuccess = WriteINIFileString(My.Application.Info.DirectoryPath & "\" & "payroll.ini", _
                    "Database", _
                    "DatabasePath", _
                    vstrDatabasePath)

            'DatabaseName
            If vblnSuccess Then
                vblnSuccess = WriteINIFileString(My.Application.Info.DirectoryPath & "\" & "payroll.ini", _
                      "Database", _
                      "DatabaseName", _
                      vstrDatabaseName)
            End If

        End If

        UpdateDatabase = vblnSuccess

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".UpdateDatabase"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Writes each control back into the configuration object, the reverse of PopulateForm. It
    ''' returns True on success and otherwise raises, so callers do not receive False from it.
    ''' </summary>
    Private Function CopyControlsToConfigurationObject(ByRef rObjConfiguration As VELRERIX.clsConfiguration) As Boolean

        On Error GoTo ErrLabel

        With rObjConfiguration

            ' CInt raises on empty or non-numeric text, which aborts the whole save through the
            ' error chain before any option below is copied; the KeyPress filter and the
            ' Validating reformat limit what the box can hold.
            .ReportTimeDelay = CInt(Me.txtReportTimeDelay.Text)

            If Me.chkWindDefPrinter.CheckState = System.Windows.Forms.CheckState.Checked Then
                .WinDefPrinter = True
            Else
                .WinDefPrinter = False
            End If

            If Me.chkThreePartP45.CheckState = System.Windows.Forms.CheckState.Checked Then
                .ThreePartP45Stat = True
            Else
                .ThreePartP45Stat = False
            End If

            If Me.chkNoParallelRun.CheckState = System.Windows.Forms.CheckState.Checked Then
                .NoParallelRun = True
            Else
                .NoParallelRun = False
            End If

            If Me.chkCompRef.CheckState = System.Windows.Forms.CheckState.Checked Then
                .CompRefInCompCbo = True
            Else
                .CompRefInCompCbo = False
            End If

            If Me.chkLeaveClosed.CheckState = System.Windows.Forms.CheckState.Checked Then
                .LeaveClosed = True
            Else
                .LeaveClosed = False
            End If

            If Me.chkNoFBIDelay.CheckState = System.Windows.Forms.CheckState.Checked Then
                .FBINoDelay = True
            Else
                .FBINoDelay = False
            End If

            ' From here through HourlyNetCalculations the values go to the global configuration
            ' rather than through the With target; the only shown caller passes that same object,
            ' so the effect is the same there.
            If Me.chkCompress.CheckState = System.Windows.Forms.CheckState.Checked Then
                gobjGlobalData.CurrentConfiguration.RTICompression = True
            Else
                gobjGlobalData.CurrentConfiguration.RTICompression = False
            End If

            If Me.chkAutoAllocateFunding.CheckState = System.Windows.Forms.CheckState.Checked Then
                gobjGlobalData.CurrentConfiguration.AutoAllocateFunding = True
            Else
                gobjGlobalData.CurrentConfiguration.AutoAllocateFunding = False
            End If

            If Me.chkAutoAdjustForStatutoryFunding.CheckState = System.Windows.Forms.CheckState.Checked Then
                gobjGlobalData.CurrentConfiguration.AutoAdjustForStatutoryFunding = True
            Else
                gobjGlobalData.CurrentConfiguration.AutoAdjustForStatutoryFunding = False
            End If

            If Me.chkDoNotAdjust.CheckState = System.Windows.Forms.CheckState.Checked Then
                gobjGlobalData.CurrentConfiguration.DoNotAdjustEffectiveDates = True
            Else
                gobjGlobalData.CurrentConfiguration.DoNotAdjustEffectiveDates = False
            End If

            If Me.chkHourlyNetCalc.CheckState = System.Windows.Forms.CheckState.Checked Then
                gobjGlobalData.CurrentConfiguration.HourlyNetCalculations = True
            Else
                gobjGlobalData.CurrentConfiguration.HourlyNetCalculations = False
            End If
            If Me.chkPasswordEmployeePayslips.Checked Then
                .PasswordEmployeePayslips = True
            Else
                .PasswordEmployeePayslips = False
            End If
            If Me.chkPasswordGlobalIRRem.Checked Then
                .PasswordP32Reports = True
            Else
                .PasswordP32Reports = False
            End If
            ' Folder paths are saved as typed, with no check here that the folder exists.
            .EPayslipFolderPath = Me.txtPayslipPDFPayslipsFolder.Text
            .PayslipEmailSubject = Me.txtPayslipEmailSubject.Text
            .EP60FolderPath = Me.txtEP60pdf.Text
            .EP60EmailSubject = Me.txtP60EmailSubject.Text
            .EP45EmailSubject = Me.txtP45EmailSubject.Text
            .P32EmailSubject = Me.txtP32EmailSubject.Text
            .EP45FolderPath = Me.txtEP45pdf.Text
            .P32FolderPath = Me.txtP32pdf.Text
            .PdfPayslipFilePath = Me.txtpdfReports.Text
            If Me.chkUseBureauEmailMessage.Checked Then
                .UseBureauEmailMessage = True
            Else
                .UseBureauEmailMessage = False
            End If
            ' File name formats are saved as displayed; only their Validating handlers check their
            ' characters.
            .EPayslipPDFFilenameFormat = Me.txtEPayslipPDFFilenameFormat.Text
            .EP45PDFFilenameFormat = Me.txtEP45PDFFilenameFormat.Text
            .EP32PDFFilenameFormat = Me.txtEP32PDFFilenameFormat.Text
            .EP60PDFFilenameFormat = Me.txtEP60PDFFilenameFormat.Text
            .OtherReportsPDFFilenameFormat = Me.txtOtherReportsPDFFilenameFormat.Text
        End With

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".CopyControlsToConfigurationObject"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub chkDisableQuerySub_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'MADE REDUNDANT
        Dirty = True

    End Sub

    Private Sub chkShowReportMaximized_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'MADE REDUNDANT
        Dirty = True

    End Sub

    ''' <summary>
    ''' Lets the user pick an existing .mdb file, starting from the current box value when there is
    ''' one. Cancelling leaves the box and the dirty state untouched. Choosing a file fills
    ''' txtDatabase, whose TextChanged handler also marks the form dirty. Errors are displayed here
    ''' rather than re-raised because this is the outermost routine.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click

        On Error GoTo ErrLabel

        Dim vobjOpenFile As OpenFileDialog

        vobjOpenFile = cdlDatabaseFileOpen

        With vobjOpenFile

            .ShowReadOnly = False
            .CheckFileExists = True
            .CheckPathExists = True
            .Title = "Select payroll database file"

            If Trim(Me.txtDatabase.Text) <> "" Then
                .FileName = Me.txtDatabase.Text
            End If

            .DefaultExt = ".mdb"
            .Filter = "Access Database (*.mdb)|*.mdb"

            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            Me.txtDatabase.Text = .FileName

        End With

        vobjOpenFile = Nothing

        Me.Dirty = True

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdSearch_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' With unsaved edits, only Enable and Update modes prompt. In any other mode intRes stays 0,
    ''' which is not vbYes, so the close is cancelled. Answering No also cancels the close.
    ''' Answering Yes in Update mode reloads the controls from the configuration and then closes,
    ''' while in Enable mode it simply closes. With no edits the form closes after TidyForm.
    ''' </summary>
    Private Sub frmSystemOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        On Error GoTo ErrLabel
        Dim intRes As Integer
        If Me.Dirty Then

            'HouseKeeping message.
            Select Case Me.ModificationMode

                Case modEnums.qgModificationModeEnum.qgModificationModeEnable, _
                     modEnums.qgModificationModeEnum.qgModificationModeUpdate

                    intRes = CInt(MsgBox("Are you sure you want to lose the changes you have made to the System Options ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle))

            End Select

            If intRes = vbYes Then

                Select Case Me.ModificationMode

                    Case modEnums.qgModificationModeEnum.qgModificationModeUpdate

                        PopulateForm()

                        'Tidy Form
                        Call TidyForm()

                        e.Cancel = False

                End Select

            Else
                e.Cancel = True
            End If

        Else

            Call TidyForm()

        End If

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            ' This handler labels itself Form_Unload in Err.Source rather than with the event's
            ' name.
            Err.Source = mstr_MODULE_NAME & ".Form_Unload"
        End If
        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Errors from Initialise arrive already stamped with their routine and are displayed rather
    ''' than thrown, so the form can still appear after a failed load.
    ''' </summary>
    Private Sub frmSystemOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        Call Me.Initialise()

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".Form_Load"
        End If
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub frmSystemOptions_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo ErrLabel

        ' Routes through ModificationActions so that Close and Save share one dispatch and one
        ' error path.
        Call Me.ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdClose_Click"
        End If
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo ErrLabel

        ' The save itself runs in ModificationActions; any error stamped there is shown by this
        ' handler.
        Call Me.ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdSave_Click"
        End If
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub chkDisableArchive_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'MADE REDUNDANT
        Dirty = True

    End Sub

    Private Sub chkLastCompany_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Not Functioning
        Dirty = True

    End Sub

    Private Sub chkLastEmployee_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Not Functioning
        Dirty = True

    End Sub

    Private Sub chkLastScreenSize_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Not Functioning
        Dirty = True

    End Sub
    Private Sub txtDatabase_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDatabase.TextChanged

        Me.Dirty = True

    End Sub

    Private Sub txtReportTimeDelay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReportTimeDelay.TextChanged

        Me.Dirty = True

    End Sub

    Private Sub txtReportTimeDelay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReportTimeDelay.Enter

        'Mark Text
        SelectText(Me.txtReportTimeDelay, 0)

    End Sub

    ''' <summary>
    ''' ValidDigit returns the key to accept, or 0 to reject it; a rejected key is marked Handled so
    ''' the text box ignores it.
    ''' </summary>
    Private Sub txtReportTimeDelay_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtReportTimeDelay.KeyPress

        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reformats the delay text through FormatNumber_Renamed with 0 and puts back the original
    ''' Cancel value, so this handler does not itself block focus from leaving.
    ''' </summary>
    Private Sub txtReportTimeDelay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtReportTimeDelay.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        FormatNumber_Renamed(Me.txtReportTimeDelay, 0)
        eventArgs.Cancel = Cancel

    End Sub
    Private Sub chkWindDefPrinter_CheckedChanged(sender As Object, e As EventArgs)
        Me.Dirty = True
    End Sub
    Private Sub chkShowReportMaximized_CheckedChanged(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Sets DirtyP45 as well as Dirty, so the next save runs the company-wide P45 update in
    ''' UpdateConfiguration; other options set only Dirty.
    ''' </summary>
    Private Sub chkThreePartP45_CheckedChanged(sender As Object, e As EventArgs) Handles chkThreePartP45.CheckedChanged
        Me.DirtyP45 = True
        Me.Dirty = True
    End Sub

    Private Sub chkDisableQuerySub_CheckedChanged(sender As Object, e As EventArgs)
        Me.Dirty = True
    End Sub

    Private Sub chkDisableArchive_CheckedChanged(sender As Object, e As EventArgs)
        Me.Dirty = True
    End Sub

    Private Sub chKNoParallelRun_CheckedChanged(sender As Object, e As EventArgs) Handles chkNoParallelRun.CheckedChanged
        Me.Dirty = True
    End Sub


    ''' <summary>
    ''' Opens a folder picker seeded with the saved payslip folder, not with the current box text.
    ''' The comparison with "1" matches DialogResult.OK, whose value is 1. On OK the box is updated,
    ''' and its TextChanged handler marks the form dirty.
    ''' </summary>
    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        Dim vobjBrowse As New FolderBrowserDialog
        With vobjBrowse
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .SelectedPath = gobjGlobalData.CurrentConfiguration.EPayslipFolderPath
            .Description = "Select folder to save PDF payslips in"
            If .ShowDialog = "1" Then
                Me.txtPayslipPDFPayslipsFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub txtSavedPDFPayslipsFolder_TextChanged(sender As Object, e As EventArgs) Handles txtPayslipPDFPayslipsFolder.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub chkCompRef_CheckedChanged(sender As Object, e As EventArgs) Handles chkCompRef.CheckedChanged
        Me.Dirty = True
    End Sub

    Private Sub chkLeaveClosed_CheckedChanged(sender As Object, e As EventArgs) Handles chkLeaveClosed.CheckedChanged
        Me.Dirty = True
    End Sub

    Private Sub chkNoFBIDelay_CheckedChanged(sender As Object, e As EventArgs) Handles chkNoFBIDelay.CheckedChanged
        Me.Dirty = True
    End Sub

    Private Sub txtPayslipEmailSubject_TextChanged(sender As Object, e As EventArgs) Handles txtPayslipEmailSubject.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub chkPasswordEmployeePayslips_CheckedChanged(sender As Object, e As EventArgs) Handles chkPasswordEmployeePayslips.CheckedChanged
        Me.Dirty = True
    End Sub

    Private Sub chkCompress_CheckedChanged(sender As Object, e As EventArgs) Handles chkCompress.CheckedChanged
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Same folder picker pattern as cmdBrowse, seeded from the saved eP60 folder and filling
    ''' txtEP60pdf.
    ''' </summary>
    Private Sub cmdBrowseEP60_Click(sender As Object, e As EventArgs) Handles cmdBrowseEP60.Click
        Dim vobjBrowse As New FolderBrowserDialog
        With vobjBrowse
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .SelectedPath = gobjGlobalData.CurrentConfiguration.EP60FolderPath
            .Description = "Select Folder for saved eP60 pdf files"
            If .ShowDialog = "1" Then
                Me.txtEP60pdf.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub txtEP60pdf_TextChanged(sender As Object, e As EventArgs) Handles txtEP60pdf.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub chkAutoAllocateFunding_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoAllocateFunding.CheckedChanged
        Me.Dirty = True
    End Sub

    Private Sub chkAutoAdjustForStatutoryFunding_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoAdjustForStatutoryFunding.CheckedChanged
        Me.Dirty = True
    End Sub

    Private Sub chkDoNotAdjust_CheckedChanged(sender As Object, e As EventArgs) Handles chkDoNotAdjust.CheckedChanged
        Me.Dirty = True
    End Sub


    ''' <summary>
    ''' Shows help on F1; while a child control has focus, this event reaches the form only if
    ''' KeyPreview is enabled.
    ''' </summary>
    Private Sub frmSystemOptions_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    Private Sub chkHourlyNetCalc_CheckedChanged(sender As Object, e As EventArgs) Handles chkHourlyNetCalc.CheckedChanged
        Me.Dirty = True
    End Sub
    Private Sub txtP60EmailSubject_TextChanged(sender As Object, e As EventArgs) Handles txtP60EmailSubject.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub txtP45EmailSubject_TextChanged(sender As Object, e As EventArgs) Handles txtP45EmailSubject.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtP32EmailSubject_TextChanged(sender As Object, e As EventArgs) Handles txtP32EmailSubject.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtpdfReports_TextChanged(sender As Object, e As EventArgs) Handles txtpdfReports.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtEP45pdf_TextChanged(sender As Object, e As EventArgs) Handles txtEP45pdf.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtP32pdf_TextChanged(sender As Object, e As EventArgs) Handles txtP32pdf.TextChanged
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Same folder picker pattern, seeded from the saved eP45 folder and filling txtEP45pdf.
    ''' </summary>
    Private Sub cmdBrowseEP45_Click(sender As Object, e As EventArgs) Handles cmdBrowseEP45.Click
        Dim vobjBrowse As New FolderBrowserDialog
        With vobjBrowse
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .SelectedPath = gobjGlobalData.CurrentConfiguration.EP45FolderPath
            .Description = "Select Folder for saved eP45 pdf files"
            If .ShowDialog = "1" Then
                Me.txtEP45pdf.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same folder picker pattern, seeded from the saved P32 folder and filling txtP32pdf.
    ''' </summary>
    Private Sub cmdBrowseP32_Click(sender As Object, e As EventArgs) Handles cmdBrowseP32.Click
        Dim vobjBrowse As New FolderBrowserDialog
        With vobjBrowse
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .SelectedPath = gobjGlobalData.CurrentConfiguration.P32FolderPath
            .Description = "Select Folder for saved P32 pdf files"
            If .ShowDialog = "1" Then
                Me.txtP32pdf.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same folder picker pattern, seeded from the saved reports path and filling txtpdfReports.
    ''' </summary>
    Private Sub cmdBrowsePDFReports_Click(sender As Object, e As EventArgs) Handles cmdBrowsePDFReports.Click
        Dim vobjBrowse As New FolderBrowserDialog
        With vobjBrowse
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .SelectedPath = gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath
            .Description = "Select folder to save PDF reports in"
            If .ShowDialog = "1" Then
                Me.txtpdfReports.Text = .SelectedPath
            End If
        End With
    End Sub
    Private Sub chkPasswordGlobalIRRem_CheckedChanged(sender As Object, e As EventArgs) Handles chkPasswordGlobalIRRem.CheckedChanged
        Me.Dirty = True
    End Sub

    Private Sub chkIncludeEOYDeclarations_CheckedChanged(sender As Object, e As EventArgs)
        Me.Dirty = True
    End Sub

    Private Sub chkUseBureauEmailMessage_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseBureauEmailMessage.CheckedChanged
        Me.Dirty = True
    End Sub

    Private Sub txtEPayslipPDFFilenameFormat_TextChanged(sender As Object, e As EventArgs) Handles txtEPayslipPDFFilenameFormat.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub txtEP60PDFFilenameFormat_TextChanged(sender As Object, e As EventArgs) Handles txtEP60PDFFilenameFormat.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub txtEP45PDFFilenameFormat_TextChanged(sender As Object, e As EventArgs) Handles txtEP45PDFFilenameFormat.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub txtEP32PDFFilenameFormat_TextChanged(sender As Object, e As EventArgs) Handles txtEP32PDFFilenameFormat.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub txtOtherReportsPDFFilenameFormat_TextChanged(sender As Object, e As EventArgs) Handles txtOtherReportsPDFFilenameFormat.TextChanged
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Keeps focus in the box, by setting Cancel, while its text contains characters that
    ''' IsValidStringForFileName rejects. If the check throws, the exception is shown and focus is
    ''' allowed to leave.
    ''' </summary>
    Private Sub txtEPayslipPDFFilenameFormat_Validating(sender As Object, e As CancelEventArgs) Handles txtEPayslipPDFFilenameFormat.Validating

        Try

            If Not GalneRen.Generic.clsIO.IsValidStringForFileName(Me.txtEPayslipPDFFilenameFormat.Text) Then
                DisplayValidationMessage("Invalid Character in File Name.")
                e.Cancel = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Same character check as the payslip format box, applied to the eP60 format.
    ''' </summary>
    Private Sub txtEP60PDFFilenameFormat_Validating(sender As Object, e As CancelEventArgs) Handles txtEP60PDFFilenameFormat.Validating

        Try

            If Not GalneRen.Generic.clsIO.IsValidStringForFileName(Me.txtEP60PDFFilenameFormat.Text) Then
                DisplayValidationMessage("Invalid Character in File Name.")
                e.Cancel = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Same character check, applied to the eP45 format.
    ''' </summary>
    Private Sub txtEP45PDFFilenameFormat_Validating(sender As Object, e As CancelEventArgs) Handles txtEP45PDFFilenameFormat.Validating

        Try

            If Not GalneRen.Generic.clsIO.IsValidStringForFileName(Me.txtEP45PDFFilenameFormat.Text) Then
                DisplayValidationMessage("Invalid Character in File Name.")
                e.Cancel = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Same character check, applied to the P32 format.
    ''' </summary>
    Private Sub txtEP32PDFFilenameFormat_Validating(sender As Object, e As CancelEventArgs) Handles txtEP32PDFFilenameFormat.Validating

        Try

            If Not GalneRen.Generic.clsIO.IsValidStringForFileName(Me.txtEP32PDFFilenameFormat.Text) Then
                DisplayValidationMessage("Invalid Character in File Name.")
                e.Cancel = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Same character check, applied to the format for other reports.
    ''' </summary>
    Private Sub txtOtherReportsPDFFilenameFormat_Validating(sender As Object, e As CancelEventArgs) Handles txtOtherReportsPDFFilenameFormat.Validating

        Try

            If Not GalneRen.Generic.clsIO.IsValidStringForFileName(Me.txtOtherReportsPDFFilenameFormat.Text) Then
                DisplayValidationMessage("Invalid Character in File Name.")
                e.Cancel = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the PDF file name format help page with ShellExecute and the open verb, so the
    ''' system's default handler for it is used; a show command of 1 is SW_SHOWNORMAL. Exceptions
    ''' are shown rather than thrown.
    ''' </summary>
    Private Sub lnkPDFFileFormat_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkPDFFileFormat.LinkClicked
        Try

            Dim hwnd As Integer = Me.Handle.ToInt32()
            Dim lpOperation As String = "open"

            Dim lpFile As String = "https://support.example/knowledgebase/pdf-file-name-format-for-automated-reports-and-emailing/"
            Dim lpParameters As String = Nothing
            Dim lpDirectory As String = ""
            Dim nShowCmd As Integer = 1
            ShellExecute(hwnd, lpOperation, lpFile, lpParameters, lpDirectory, nShowCmd)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

End Class
