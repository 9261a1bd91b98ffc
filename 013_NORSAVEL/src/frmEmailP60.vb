Friend Class frmEmailP60
#Region "Class Member Variables"
    Private Const mstr_MODULE_NAME As String = "frmEmailP60"
    Private Const mbln_DEBUG_MODE As Boolean = False
    Private Const mstr_DATE_MASK As String = "##/##/####"
    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Backing field for ModificationMode; once the form is populated, the Dirty setter puts it
    ''' into update mode whenever Dirty is set to False.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    ''' <summary>
    ''' Decides which text box InsertPlaceholder writes into: 1 for txtSubject, 2 for txtMessage.
    ''' The GotFocus handlers keep it current and PopulateForm starts it at 1.
    ''' </summary>
    Private mlngLastMsgTxtWithFocus As Integer
    ''' <summary>
    ''' Read from the global data object when the form instance is created, so a later reassignment
    ''' of the global connection string does not reach this field.
    ''' </summary>
    Private mstrConnection As String = gobjGlobalData.ConnectionString  'global connection string variable
    ''' <summary>
    ''' Set as soon as the send button is clicked, even if sending then fails; btnExit_Click asks
    ''' for confirmation on step 3 only while this is still False.
    ''' </summary>
    Private mblnPayslipsActioned As Boolean
    Private mthrEmployeePayslips As System.Threading.Thread
    Private mblnEmailingInProgress As Boolean = False
    Private mthrEmployeePayslipsReset As New System.Threading.AutoResetEvent(False)

    Private data As New DataSet
    Private connection As System.Data.SqlClient.SqlConnection
    Private masterDataAdapter As System.Data.SqlClient.SqlDataAdapter
    Private commandbuilder As System.Data.SqlClient.SqlCommandBuilder

    Private mobjSelection As GalneRen.Payroll.clsSelectionActivity

#End Region

#Region "Properties"
    Public Property SelectionActivity() As GalneRen.Payroll.clsSelectionActivity
        Get
            Return mobjSelection
        End Get
        Set(ByVal value As GalneRen.Payroll.clsSelectionActivity)
            mobjSelection = value
        End Set
    End Property

#End Region

#Region "Enums"
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum
#End Region

#Region "Form Events"
    ''' <summary>
    ''' Clears the export and automated-run settings on the shared gObjReportValues object when the
    ''' form is disposed. Errors are shown to the user instead of propagating out of disposal.
    ''' </summary>
    Private Sub frmEmailP60_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            With gObjReportValues
                .ExportPDF = False
                .ExportPDFPath = ""
                .AutomatedReports = False  'ensure the next report does not run in automated mode
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Applies the standard form design, sets the employee grid to show no selection, and creates a
    ''' dirty handler over the footer panel before Initialise sets up the wizard. Errors are
    ''' displayed, and the form stays in whatever state it had reached.
    ''' </summary>
    Private Sub frmEmailP60_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lobjDesign As New NORMEVEX.Design.clsDesign
            Dim lobjDirty As New NORMEVEX.clsDirtyHandler(pnlFooter)

            lobjDesign.SetFormDesign(Me)
            lobjDesign.AdjustDataGridViewToNoSelection(dgvEmailEmployees)

            Initialise()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub
#End Region

#Region "Properties"
    Private Property ModificationMode() As qgModificationModeEnum
        Get
            Return mlngModificationMode
        End Get
        Set(ByVal value As qgModificationModeEnum)
            mlngModificationMode = value
        End Set
    End Property

#End Region

#Region "Initialise and Populate"
    ''' <summary>
    ''' Builds the starting state in a fixed order. Populated is cleared first so that Dirty changes
    ''' made while controls are filled are ignored; then the icon, the step-1 panel, the default
    ''' control values and the password label are set. Returns True on success; after an exception
    ''' the error is shown and the function returns its default False.
    ''' </summary>
    Private Function Initialise() As Boolean
        Try

            Populated = False

            'Set the icon to that of the company
            DisplayFormIcon(Me)

            'Navigate to the wizard's starting point
            NavigateWizard(GalneRen.Payroll.Enums.WizardNavigation.Initialise)


            'Populate Form
            PopulateForm()

            'Enable / disable controls
            EnableControls(qgFormStateEnum.qgFormStateDefault)

            ' Populated is still False at this point, so the Dirty setter skips its body and
            ' mblnDirty keeps its current value.
            Dirty = False
            ' From here on, assignments to Dirty take effect and call EnableControls.
            Populated = True
            Return True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    ''' <summary>
    ''' Only constructs a thread object around SendEmployeeP60s, without starting it, and returns
    ''' True.
    ''' </summary>
    Private Function InitialiseThreads()
        mthrEmployeePayslips = New System.Threading.Thread(AddressOf SendEmployeeP60s)
        Return True
    End Function

    ''' <summary>
    ''' Sets the step-1 defaults: send-all mode, no Back button, the subject box as placeholder
    ''' target, and the recipient choice taken from the company's EmailPayslipToEmp setting. It then
    ''' loads the template for that recipient.
    ''' </summary>
    Private Sub PopulateForm()
        Try
            radSendAll.Checked = True
            radSendUnsent.Checked = False

            btnBack.Visible = False

            mlngLastMsgTxtWithFocus = 1

            ' Example: a company with EmailPayslipToEmp True starts with Email Employees selected,
            ' so the template loaded next is the employee one.
            If gobjGlobalData.CurrentCompany.EmailPayslipToEmp Then
                radEmailEmployees.Checked = True
                radEmailCompany.Checked = False
            Else
                radEmailCompany.Checked = True
                radEmailEmployees.Checked = False
            End If

            ' Selecting the first placeholder gives InsertPlaceholder an item to insert even if
            ' the user never clicks the list.
            If lstPlaceholders.Items.Count > 0 Then lstPlaceholders.SelectedIndex = 0

            'Call the populate for subject level placeholders
            PopulateEmailSubjectAndMessage()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored P60 subject and body for the current company, keyed by the recipient chosen
    ''' on step 1. When no stored template is found, the built-in defaults below are used. Both
    ''' sources leave the [@...] placeholders in place for the send methods to replace. Called from
    ''' PopulateForm and again on every move from step 1 to step 2, so edits typed on step 2 are
    ''' overwritten when the user goes back to step 1 and forward again.
    ''' </summary>
    Private Sub PopulateEmailSubjectAndMessage()
        Dim lobjEmailMessage As New BRASAVEL.clsEmailMessage
        Dim lstrMessage As String = ""
        Dim lstrSubject As String = ""
        Dim lenmRecipient As GalneRen.Payroll.Enums.Recipient = Nothing

        Try

            ' The company template is requested only when radEmailCompany is checked; in every
            ' other case the employee template is requested.
            If Me.radEmailCompany.Checked Then
                lenmRecipient = GalneRen.Payroll.Enums.Recipient.Company
            Else
                lenmRecipient = GalneRen.Payroll.Enums.Recipient.Employee
            End If

            If lobjEmailMessage.GetEmailMessageByFeatureAndRecipient(lenmRecipient, GalneRen.Payroll.Enums.EmailFunction.P60, gobjGlobalData.CurrentCompany.PKCompany, lstrSubject, lstrMessage) Then
                Me.txtSubject.Text = lstrSubject
                Me.txtMessage.Text = lstrMessage
            Else
                'set default value
                Me.txtSubject.Text = "P60 for [@CompanyName]"
                Me.txtMessage.Text = "Please find attached your P60 for [@CompanyName] for the tax year [@TaxYear]."
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Tracks unsaved changes. While Populated is False the setter does nothing. Once the form is
    ''' populated, every assignment calls EnableControls, and clearing the flag also puts
    ''' ModificationMode into update mode. Errors whose source is NORSAVEL are relabelled with this
    ''' property's name before being raised again.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Return mblnDirty
        End Get
        Set(ByVal value As Boolean)
            On Error GoTo PropertyError

            If Me.Populated = True Then

                If mblnDirty = False Then
                    If value = True Then
                    End If
                End If

                If value = True Then
                    EnableControls(qgFormStateEnum.qgFormStateModification)
                Else
                    EnableControls(qgFormStateEnum.qgFormStateDefault)
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                If value = False Then
                Else
                End If

                ' Runs only when the value actually changes, and in that case calls EnableControls
                ' a second time.
                If mblnDirty <> value Then
                    EnableControls(qgFormStateEnum.qgFormStateModification)
                End If

                mblnDirty = value
            End If

            Exit Property

PropertyError:
            With Err

                ' Only errors raised with the project's own source name get the more specific
                ' location; other errors keep their original source.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmEmailP60.Dirty (Property Let)"
                End If

                .Raise(Err.Number, .Source, .Description)
            End With

            Exit Property
        End Set
    End Property

    'Added such that Dirty = False only immediately after population of all controls.
    Public Property Populated() As Boolean
        Get
            ' True once Initialise has finished; the Dirty setter reads it so that changes made
            ' during setup are ignored.
            Return mblnPopulated
        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = value
        End Set
    End Property
#End Region

#Region "Enablement"


    ''' <summary>
    ''' Refreshes the password guidance label, whose text depends only on the recipient choice and
    ''' not on this check box.
    ''' </summary>
    Private Sub chkPasswordProtect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPasswordProtect.CheckedChanged
        EnablePasswordProtection()
    End Sub

    ''' <summary>
    ''' Ignores vlngState: the default and modification states both lead to the same label refresh.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        'enable/disable controls according to intended modification.

        EnablePasswordProtection()

    End Sub

    ''' <summary>
    ''' Tells the user where the PDF password comes from: the company password for company emails,
    ''' or each employee's own password otherwise. The send methods read the password from the
    ''' grid's strCompanyPassword or strEmployeePassword cell.
    ''' </summary>
    Private Sub EnablePasswordProtection()
        If Me.radEmailCompany.Checked Then
            lblPassword.Text = "You can adjust the Company PDF password within Company Maintenance > Reports under Emailing Reports."
        Else
            lblPassword.Text = "Each employee has an individual password. This can be adjusted within Employee Maintenance > Personal."
        End If
    End Sub
#End Region

#Region "Navigation"
    ''' <summary>
    ''' Asks for confirmation only when step 3 is showing and the send button has not been clicked.
    ''' On steps 1 and 2, or after any send attempt, the form closes straight away.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If Me.pnlStep3.Visible And Not Me.mblnPayslipsActioned Then
            If MsgBox("No P60's have been sent, are you sure you would like to exit?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

#End Region

#Region "Wizard Navigation"

    ''' <summary>
    ''' Moves between three panels by checking which one is visible now. Initialise always returns
    ''' to step 1; Next goes from 1 to 2 or from 2 to 3; Back goes from 2 to 1 or from 3 to 2. Each
    ''' branch exits after one move, so a single call never advances two steps. Next on step 3 or
    ''' Back on step 1 matches no branch and leaves the form unchanged. No branch sets a result, so
    ''' the function returns False.
    ''' </summary>
    Private Function NavigateWizard(ByVal WizardAction As GalneRen.Payroll.Enums.WizardNavigation) As Boolean

        Try
            'Check if we are navigating to the start
            If WizardAction = GalneRen.Payroll.Enums.WizardNavigation.Initialise Then
                Me.pnlStep1.Visible = True
                Me.pnlStep2.Visible = False
                Me.pnlStep3.Visible = False
                Me.lblHeaderTitle.Text = "Step 1 - Distribution Settings"
                Me.btnClose.Visible = True
                Exit Function
            End If

            'Check if we are navigating to the next step
            If WizardAction = GalneRen.Payroll.Enums.WizardNavigation.Next Then
                'We are currently on Step 1 - Distribution Settings, we are moving to Step 2 - Email Details
                If Me.pnlStep1.Visible Then
                    ' Reloading here means that switching the recipient radio on step 1 brings in
                    ' the matching template.
                    PopulateEmailSubjectAndMessage()
                    Me.pnlStep1.Visible = False
                    Me.pnlStep2.Visible = True
                    Me.pnlStep3.Visible = False
                    Me.lblHeaderTitle.Text = "Step 2 - Email Details"
                    Me.btnBack.Visible = True
                    Me.btnNext.Visible = True
                    Me.btnClose.Text = "Close"
                    Exit Function
                End If

                'We are currently on Step 2 - Email Details, we are moving to Step 3 - Send P60's
                If Me.pnlStep2.Visible Then
                    ' The grid is rebuilt on each entry to step 3, so going back and changing the
                    ' settings gives a fresh employee list.
                    PopulateDataGrid()
                    ' With no rows the send button is hidden, so neither send method is started
                    ' from an empty grid.
                    If Me.dgvEmailEmployees.Rows.Count = 0 Then
                        Me.lblSelectionNoResult.Visible = True
                        Me.btnActionPayslips.Visible = False
                    Else
                        Me.lblSelectionNoResult.Visible = False
                        Me.btnActionPayslips.Visible = True
                    End If
                    Me.pnlStep1.Visible = False
                    Me.pnlStep2.Visible = False
                    Me.pnlStep3.Visible = True
                    Me.lblHeaderTitle.Text = "Step 3 - Send P60's"
                    Me.btnBack.Visible = True
                    Me.btnNext.Visible = False
                    Me.btnClose.Text = "Finish"
                    ' Shifts Close 165 pixels to the right on step 3. The Back branch from step 3
                    ' subtracts the same amount, so the two moves must stay paired or the button's
                    ' position drifts.
                    Me.btnClose.Left = Me.btnClose.Left + 165
                    Exit Function
                End If

            End If

            'Check if we are navigating to the back
            If WizardAction = GalneRen.Payroll.Enums.WizardNavigation.Back Then

                'We are currently on Step 2 - Email Details, we are moving back to Step 1 - Distribution Settings
                If Me.pnlStep2.Visible Then
                    Me.pnlStep1.Visible = True
                    Me.pnlStep2.Visible = False
                    Me.pnlStep3.Visible = False
                    Me.lblHeaderTitle.Text = "Step 1 - Distribution Settings"
                    Me.btnBack.Visible = False
                    Me.btnNext.Visible = True
                    Me.btnClose.Text = "Close"
                    Exit Function
                End If

                'We are currently on Step 3 - Send P60's, we are moving back to step 2 - Email Details
                If Me.pnlStep3.Visible Then
                    Me.pnlStep1.Visible = False
                    Me.pnlStep2.Visible = True
                    Me.pnlStep3.Visible = False
                    Me.lblHeaderTitle.Text = "Step 2 - Email Details"
                    Me.btnBack.Visible = True
                    Me.btnNext.Visible = True
                    Me.btnClose.Text = "Close"
                    ' Undoes the 165-pixel shift made when entering step 3.
                    Me.btnClose.Left = Me.btnClose.Left - 165
                    Exit Function
                End If

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function

    ''' <summary>
    ''' The button and a double-click on the list both insert the selected placeholder into the text
    ''' box that last had focus.
    ''' </summary>
    Private Sub btnAddPlaceholder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPlaceholder.Click
        InsertPlaceholder()
    End Sub

    Private Sub lstPlaceholders_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstPlaceholders.MouseDoubleClick
        InsertPlaceholder()
    End Sub

    Private Sub txtMessage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMessage.GotFocus
        ' 2 makes InsertPlaceholder target txtMessage; txtSubject_GotFocus sets it back to 1.
        mlngLastMsgTxtWithFocus = 2
    End Sub

    Private Sub txtSubject_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubject.GotFocus
        mlngLastMsgTxtWithFocus = 1
    End Sub
#End Region

#Region "Datagrid Population"

    Private Sub radEmailCompany_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEmailCompany.CheckedChanged
        EnablePasswordProtection()
    End Sub

    Private Sub radEmailEmployees_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEmailEmployees.CheckedChanged
        EnablePasswordProtection()
    End Sub

    ''' <summary>
    ''' Finds the node selected in the company tree on the main form and narrows the employee list
    ''' by it. A node whose name starts with Emp limits the list to the current employee. A node
    ''' starting with Level limits it to one department, division or location. Any other node leaves
    ''' all filters at -1. The grid helper then fills dgvEmailEmployees for the current company,
    ''' including everyone when Send All is checked, and resizes the grid.
    ''' </summary>
    Private Sub PopulateDataGrid()
        Dim lstrSearchCriteria As String = ""
        Dim lintHideColumn As Integer
        Dim lsdlgSearch As BindingSource = New BindingSource()
        Dim lstrName As String = ""
        Dim lvwcurNode As New TreeNode
        Dim tvwEntityTree As New TreeView
        Dim lstrDestination As String = "4"
        Dim lclsDataGridView As New NORMEVEX.clsDataGridView
        Dim lblnSendAllEmployees As Boolean = False
        Dim lintFKDepartment As Integer = -1
        Dim lintFKDivision As Integer = -1
        Dim lintFKLocation As Integer = -1
        Dim lintFKEmployee As Integer = -1
        Dim frmOpen As FormCollection
        Dim frmMain As frmMain

        Try

            ' Send Unsent leaves this False; the same radio also decides whether the PDF export
            ' includes unprinted payslips.
            If radSendAll.Checked Then
                lblnSendAllEmployees = True
            End If

            'Get the selected node of the company tree
            frmOpen = System.Windows.Forms.Application.OpenForms
            ' Looks up the main form by name among the open forms, then reaches its company tree
            ' through the fraTreeView container.
            frmMain = CType(frmOpen.Item("frmMain"), frmMain)
            tvwEntityTree = CType(frmMain.Controls.Item("fraTreeView").Controls.Item("tvwCompany"), TreeView)
            lvwcurNode = tvwEntityTree.SelectedNode

            If frmMain Is Nothing Then
                'do nothing
            Else
                lstrName = frmMain.tvwCompany.SelectedNode.Name
            End If

            If lstrName.Substring(0, 3) = "Emp" Then
                lintFKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
            Else
                If lstrName.Substring(0, 5) = "Level" Then
                    PopDeptDivLocForRptVal(gObjReportValues)

                    ' Only one level filter is set, in the order department, division, location.
                    ' Example: PKDepartment -1 and PKDivision 7 give lintFKDivision 7, with
                    ' department and location still -1.
                    If gObjReportValues.PKDepartment <> -1 Then
                        lintFKDepartment = gObjReportValues.PKDepartment
                    ElseIf gObjReportValues.PKDivision <> -1 Then
                        lintFKDivision = gObjReportValues.PKDivision
                    ElseIf gObjReportValues.PKLocation <> -1 Then
                        lintFKLocation = gObjReportValues.PKLocation
                    End If
                End If
            End If

            lclsDataGridView.dgvControl = dgvEmailEmployees

            ' A key argument of -1 means that level is not filtered; the helper object also
            ' receives itself as the last argument.
            lclsDataGridView.PopulateEmployeesForEmailP60ByCompany(gobjGlobalData.CurrentCompany.PKCompany, lintFKDivision, lintFKDepartment, lintFKLocation, lintFKEmployee, lblnSendAllEmployees, lclsDataGridView)

            'Resize datagrid height
            lclsDataGridView.ResizeDatagridHeight(lclsDataGridView)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub

#End Region

#Region "Actions"

    ''' <summary>
    ''' Marks the wizard as actioned, hides Back and disables Close, then runs the whole send on the
    ''' UI thread before continuing. Both outcomes disable the send button, so the P60s cannot be
    ''' sent again from this form, and both re-enable Close.
    ''' </summary>
    Private Sub btnActionPayslips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActionPayslips.Click
        Try
            mblnPayslipsActioned = True
            mblnEmailingInProgress = True
            btnBack.Visible = False
            btnClose.Enabled = False

            'Change the Send Payslips button state to disabled
            btnActionPayslips.Text = "Sending"

            If SendPayslips() = True Then
                btnActionPayslips.Text = "Sending Complete"
                btnActionPayslips.Enabled = False
                btnClose.Text = "Finish"
                btnClose.Enabled = True
            Else
                btnActionPayslips.Text = "Sending Failed"
                btnActionPayslips.Enabled = False
                btnClose.Enabled = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub

#End Region

#Region "Generic P60 Sending"
    ''' <summary>
    ''' Dispatches by the recipient radio current when sending begins: Email Employees runs the
    ''' per-employee path, and any other choice runs the single company email. Returns True only
    ''' when the chosen path reports success; exceptions are shown and give False.
    ''' </summary>
    Private Function SendPayslips() As Boolean
        Dim blnResult As Boolean = False

        Try
            If radEmailEmployees.Checked Then

                If SendEmployeeP60s() = True Then
                    blnResult = True
                End If
            Else

                If SendCompanyP60s() = True Then
                    blnResult = True
                End If

            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnResult
    End Function
#End Region

#Region "Email to Employee methods"
    ''' <summary>
    ''' For each grid row, builds a personalised subject and body and generates that employee's P60
    ''' PDF into the company's P60s folder. The PDF is password-protected when the row has a
    ''' password, then emailed by SMTP or Outlook according to the company's delivery method. A row
    ''' that succeeds gets blnP60Printed saved and the status P60 Sent. A missing address, an
    ''' invalid sender or no delivery method fails that row only, and processing continues. A failed
    ''' folder creation, SMTP send or Outlook send ends the whole run with False and leaves later
    ''' rows untouched.
    ''' </summary>
    Private Function SendEmployeeP60s() As Boolean
        Dim blnIncludeUnprintedPayslips, lblnPasswordProtect, lblnAllOK As Boolean
        Dim lobjPays As VELRERIX.clsPays
        Dim lrowEmployee As DataGridViewRow
        Dim lrowTblEmployee As DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow
        Dim ldtblEmployee As New DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable
        Dim dtmDoNotPutInPayBefore As Date
        Dim lenmEmailDeliveryMethod As qgEmailDeliveryMethod
        Dim lstrSmtpServer As String = ""
        Dim lintSmtpPort As Integer
        Dim lstrAuthUsername As String = ""
        Dim lstrAuthPassword As String = ""
        Dim lstrSenderEmailAddress As String = ""
        Dim lstrSenderEmailDisplayName As String = ""
        Dim lstrSmtpSSL As String = "False"

        Dim lobjValidate As New BRASAVEL.clsValidate
        Dim lblnAnyFailed As Boolean = False
        Dim lobjBll As New BRASAVEL.clsEmployee
        Dim llstMessage As New Generic.List(Of BRASAVEL.clsBLLMessage)
        Dim lintAuditID As Integer

        Dim lstrSubject As String
        Dim lstrMessageBody As String
        Dim lstrCurrentDirectory As String
        Dim lstrFileName As String
        Dim lstrForenames As String = ""


        Try
            lblnPasswordProtect = chkPasswordProtect.Checked
            lblnAllOK = True
            lenmEmailDeliveryMethod = gobjGlobalData.CurrentCompany.EmailDeliveryMethodEnum
            dtmDoNotPutInPayBefore = Today

            lstrFileName = ""

            'Get any SMTP related settings
            If lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgSMTP Or lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgHotmail Or lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgGmail Then
                lstrSmtpServer = gobjGlobalData.CurrentCompany.EmailSmtpServer
                lintSmtpPort = gobjGlobalData.CurrentCompany.EmailSmtpPortNo
                lstrAuthUsername = gobjGlobalData.CurrentCompany.EmailLoginName
                lstrAuthPassword = gobjGlobalData.CurrentCompany.EmailLoginPassword
                lstrSenderEmailAddress = gobjGlobalData.CurrentCompany.EmailSenderAddress
                lstrSenderEmailDisplayName = gobjGlobalData.CurrentCompany.EmailSenderName
                lstrSenderEmailAddress = gobjGlobalData.CurrentCompany.EmailSenderAddress
                lstrSmtpSSL = gobjGlobalData.CurrentCompany.EmailSmtpSSL
            Else
            End If

            'Insert audit record for start of process
            InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, 0, "** Email P60s ** - Email Employee P60s - Process Started", "", "", gobjGlobalData.CurrentUser.UserName.ToString, False)

            For Each lrowEmployee In dgvEmailEmployees.Rows

                'Prepare the mail with subject and message:
                lstrSubject = Me.txtSubject.Text
                lstrMessageBody = Me.txtMessage.Text

                lstrForenames = lrowEmployee.Cells("strForenames").Value
                ' Only the first forename is used. Example: "Mary Anne" becomes "Mary", and "John"
                ' stays "John".
                If lstrForenames.Contains(" ") Then
                    lstrForenames = lstrForenames.Substring(0, lstrForenames.IndexOf(" "))
                End If

                'Replace the text for the subject:
                lstrSubject = lstrSubject.Replace("[@Forenames]", lstrForenames)
                lstrSubject = lstrSubject.Replace("[@Surname]", lrowEmployee.Cells("strSurname").Value)
                lstrSubject = lstrSubject.Replace("[@UserDisplayName]", gobjGlobalData.CurrentUser.DisplayName)
                lstrSubject = lstrSubject.Replace("[@ReportName]", "P60")
                lstrSubject = lstrSubject.Replace("[@CompanyName]", gobjGlobalData.CurrentCompany.CompanyName)
                ' [@TaxYear] is always replaced with the fixed text 1718, here and in
                ' SendCompanyP60s.
                lstrSubject = lstrSubject.Replace("[@TaxYear]", "1718")

                'Replace the text for the message:
                lstrMessageBody = lstrMessageBody.Replace("[@Forenames]", lstrForenames)
                lstrMessageBody = lstrMessageBody.Replace("[@Surname]", lrowEmployee.Cells("strSurname").Value)
                lstrMessageBody = lstrMessageBody.Replace("[@UserDisplayName]", gobjGlobalData.CurrentUser.DisplayName)
                lstrMessageBody = lstrMessageBody.Replace("[@ReportName]", "P60")
                lstrMessageBody = lstrMessageBody.Replace("[@CompanyName]", gobjGlobalData.CurrentCompany.CompanyName)
                lstrMessageBody = lstrMessageBody.Replace("[@TaxYear]", "1718")

                ' An empty address marks the row failed; the failure is recorded in lblnAnyFailed
                ' at the end of the loop, and the next row is still processed.
                If lrowEmployee.Cells("strEmployeeEmail").Value = "" Then
                    lrowEmployee.Cells("Status").Value = "Failed - No Email Address"
                    lblnAllOK = False
                Else
                    'Set the status
                    lrowEmployee.Cells("Status").Value = "Generating P60s..."

                    ' The folder sits under the application directory, named after the company,
                    ' and is created if it does not exist.
                    lstrCurrentDirectory = My.Application.Info.DirectoryPath & "\PDF\" & gobjGlobalData.CurrentCompany.CompanyName & "\P60s\"
                    If CheckAndCreateFolder(lstrCurrentDirectory) = False Then
                        lrowEmployee.Cells("Status").Value = "Generating P60 Failed"
                        lblnAllOK = False
                        ' Returns False immediately, so the remaining rows keep their previous
                        ' status.
                        Return lblnAllOK
                    End If

                    lstrFileName = lrowEmployee.Cells("strSurname").Value.ToString.Replace(" ", "-") & "-" & lstrForenames & "_" & lrowEmployee.Cells("lngPKEmployee").Value & "_" & "1718" & "_" & "_P60.pdf"
                    ' The returned name, built from the company details and the surname-forename
                    ' text, is used for both the PDF path and the Outlook attachment name.
                    lstrFileName = BRASAVEL.Classes.Functions.clsReport.GetPDFFileName(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentCompany.ClientNumber, gobjGlobalData.CurrentCompany.CompanyName, 0, lrowEmployee.Cells("strSurname").Value.ToString() & "-" & lstrForenames, "", 172, GalneRen.Payroll.Enums.PayFrequency.PayFrequencyNone, "", "")
                    lstrCurrentDirectory = lstrCurrentDirectory & lstrFileName


                    ' The include-unprinted flag passed to the export follows the Send All radio:
                    ' True when sending to all, False when sending only unsent.
                    If radSendAll.Checked = True Then
                        blnIncludeUnprintedPayslips = True
                    Else
                        blnIncludeUnprintedPayslips = False
                    End If
                    ' Generates the PDF for this employee alone with report code 172, the same
                    ' code the company path uses. Success is judged below by whether the file
                    ' exists, not by a return value.
                    GeneratePDFExport(lstrCurrentDirectory, 172, "", 0, 0, gobjGlobalData.CurrentCompany.PKCompany, CInt(lrowEmployee.Cells("lngPKEmployee").Value), blnIncludeUnprintedPayslips)

                    'Use System IO to check if the documents actually exist
                    If IO.File.Exists(lstrCurrentDirectory) Then
                        lrowEmployee.Cells("Status").Value = "Password Protecting P60..."
                        ' Protection is applied only when the grid row carries a non-empty
                        ' employee password.
                        If lrowEmployee.Cells("strEmployeePassword").Value <> "" Then PasswordProtectPDF(lstrCurrentDirectory, lrowEmployee.Cells("strEmployeePassword").Value)

                        'System should then try to send the mail if has a  valid email address:
                        lrowEmployee.Cells("Status").Value = "Sending P60s..."

                        'Check if we will be sending via SMTP or Outlook
                        If lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgSMTP Or lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgHotmail Or lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgGmail Then
                            ' The sender address is checked on every row; an invalid address fails
                            ' each row in turn without trying to send.
                            If lobjValidate.ValidEmail(lstrSenderEmailAddress) Then
                                If SendEmailViaSMTP(lstrSmtpServer, lintSmtpPort, lstrAuthUsername, lstrAuthPassword, lstrSenderEmailDisplayName, lrowEmployee.Cells("strEmployeeEmail").Value, _
                                    lstrSubject, lstrMessageBody, lstrSenderEmailAddress, lstrSmtpSSL, lstrCurrentDirectory) = False Then
                                    lrowEmployee.Cells("Status").Value = "Unable to connect to SMTP."
                                    lblnAllOK = False
                                    ' Exit Function returns the function's default value, False,
                                    ' ending the whole run on the first SMTP failure.
                                    Exit Function
                                End If
                            Else
                                lrowEmployee.Cells("Status").Value = "Failed - Invalid Sender Address"
                                lblnAllOK = False
                            End If
                        ElseIf lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgOutlook Then
                            If SendEmailViaOutlook(lrowEmployee.Cells("strEmployeeEmail").Value, lstrSubject, lstrMessageBody, lstrCurrentDirectory, lstrFileName) = False Then
                                lrowEmployee.Cells("Status").Value = "Unable to send via Outlook."
                                lblnAllOK = False
                                ' As in the SMTP case, an Outlook failure ends the run and returns
                                ' False.
                                Exit Function
                            End If
                        Else
                            lrowEmployee.Cells("Status").Value = "No delivery method specified. Set delivery method in Company Maintenance > Reports."
                            lblnAllOK = False
                        End If

                        'Set the status message.

                        If lblnAllOK Then
                            'Insert a P60 printed flag
                            If lobjBll.GetEmployeeRow(CInt(lrowEmployee.Cells("lngPKEmployee").Value), ldtblEmployee) = True Then
                                ' The first row of the table filled by GetEmployeeRow is updated.
                                ' The table is replaced after each save, so the next lookup uses a
                                ' new table.
                                lrowTblEmployee = ldtblEmployee(0)
                                lrowTblEmployee.blnP60Printed = True

                                If lobjBll.SaveRow(lrowTblEmployee, lintAuditID, llstMessage) Then
                                    lrowEmployee.Cells("Status").Value = "P60 Sent"
                                Else
                                    lrowEmployee.Cells("Status").Value = "Could not update employee P60 sent flag"
                                End If
                                'Reset the datatable object
                                ldtblEmployee = New DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable
                            Else
                                lrowEmployee.Cells("Status").Value = "Employee Not Found"
                            End If
                        End If
                    Else
                        lrowEmployee.Cells("strEmailStatus").Value = "Unable to create PDF."
                    End If

                End If

                ' The row's failure is folded into lblnAnyFailed and lblnAllOK is reset, so the
                ' next row's flag-saving check starts fresh. The final result is recomputed after
                ' the loop.
                If Not lblnAllOK Then lblnAnyFailed = True
                lblnAllOK = True

            Next
            lblnAllOK = Not lblnAnyFailed

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
            lblnAllOK = False

        End Try
        Return lblnAllOK
    End Function
#End Region

#Region "Email to Company Methods"
    ''' <summary>
    ''' Generates one P60 PDF at company level and emails it once to the company's own address, with
    ''' all grid rows showing progress together. Any row without a company email address stops the
    ''' run before anything is generated. After a successful send, every listed employee is marked
    ''' with blnP60Printed. On a send or configuration failure the rows show the error and no flags
    ''' are saved. The failure branches return False; exceptions are shown, and the value reached so
    ''' far is returned.
    ''' </summary>
    Private Function SendCompanyP60s() As Boolean
        Dim blnIncludeUnprintedPayslips, lblnPasswordProtect, lblnAllOK As Boolean
        Dim lobjPays As VELRERIX.clsPays
        Dim lrowEmployee As DataGridViewRow
        Dim lrowTblEmployee As DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow
        Dim ldtblEmployee As New DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable
        Dim dtmDoNotPutInPayBefore As Date
        Dim lenmEmailDeliveryMethod As qgEmailDeliveryMethod
        Dim lintPKCompany As Integer
        Dim lstrSmtpServer As String = ""
        Dim lintSmtpPort As Integer
        Dim lstrAuthUsername As String = ""
        Dim lstrAuthPassword As String = ""
        Dim lstrSenderEmailAddress As String = ""
        Dim lstrSenderEmailDisplayName As String = ""
        Dim lstrSmtpSSL As String = "False"

        Dim lobjBll As New BRASAVEL.clsEmployee
        Dim llstMessage As New Generic.List(Of BRASAVEL.clsBLLMessage)
        Dim lintAuditID As Integer

        Dim lstrSubject As String
        Dim lstrMessageBody As String
        Dim lstrCurrentDirectory As String
        Dim lstrFileName As String
        Dim lstrForenames As String = ""

        Dim lobjValidate As New BRASAVEL.clsValidate

        Try
            lblnPasswordProtect = chkPasswordProtect.Checked
            lblnAllOK = True
            lenmEmailDeliveryMethod = gobjGlobalData.CurrentCompany.EmailDeliveryMethodEnum
            dtmDoNotPutInPayBefore = Today

            lstrFileName = ""

            'Get any SMTP related settings
            If lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgSMTP Or lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgHotmail Or lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgGmail Then
                lstrSmtpServer = gobjGlobalData.CurrentCompany.EmailSmtpServer
                lintSmtpPort = gobjGlobalData.CurrentCompany.EmailSmtpPortNo
                lstrAuthUsername = gobjGlobalData.CurrentCompany.EmailLoginName
                lstrAuthPassword = gobjGlobalData.CurrentCompany.EmailLoginPassword
                lstrSenderEmailAddress = gobjGlobalData.CurrentCompany.EmailSenderAddress
                lstrSenderEmailDisplayName = gobjGlobalData.CurrentCompany.EmailSenderName
                lstrSenderEmailAddress = gobjGlobalData.CurrentCompany.EmailSenderAddress
                lstrSmtpSSL = gobjGlobalData.CurrentCompany.EmailSmtpSSL
            Else
            End If

            'Insert audit record for start of process
            InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, 0, "** Email P60s ** - Email Company P60s - Process Started - ", "", "", gobjGlobalData.CurrentUser.UserName.ToString, False)

            ' Copied once outside the loop, so the replacements below change the text only on the
            ' first pass. Per-employee placeholders such as [@Forenames] are not filled for the
            ' company email.
            lstrSubject = Me.txtSubject.Text
            lstrMessageBody = Me.txtMessage.Text

            For Each lrowEmployee In dgvEmailEmployees.Rows
                'Replace the text for the subject:
                lstrSubject = lstrSubject.Replace("[@UserDisplayName]", gobjGlobalData.CurrentUser.DisplayName)
                lstrSubject = lstrSubject.Replace("[@ReportName]", "P60")
                lstrSubject = lstrSubject.Replace("[@CompanyName]", gobjGlobalData.CurrentCompany.CompanyName)
                lstrSubject = lstrSubject.Replace("[@TaxYear]", "1718")

                'Replace the text for the message:
                lstrMessageBody = lstrMessageBody.Replace("[@UserDisplayName]", gobjGlobalData.CurrentUser.DisplayName)
                lstrMessageBody = lstrMessageBody.Replace("[@ReportName]", "P60")
                lstrMessageBody = lstrMessageBody.Replace("[@CompanyName]", gobjGlobalData.CurrentCompany.CompanyName)
                lstrMessageBody = lstrMessageBody.Replace("[@TaxYear]", "1718")

                If lrowEmployee.Cells("strCompanyEmail").Value = "" Then
                    lrowEmployee.Cells("Status").Value = "Failed - No Email Address"
                    lblnAllOK = False
                    ' Returns False at the first row that lacks a company address, before the
                    ' folder or the PDF is created.
                    Exit Function
                Else

                    'Set the status
                    lrowEmployee.Cells("Status").Value = "Generating P60..."
                End If

            Next

            ' Uses a P60 folder, whereas the per-employee path uses a P60s folder.
            lstrCurrentDirectory = My.Application.Info.DirectoryPath & "\PDF\" & gobjGlobalData.CurrentCompany.CompanyName & "\P60\"


            If CheckAndCreateFolder(lstrCurrentDirectory) = False Then
                For Each lrowEmployee In dgvEmailEmployees.Rows
                    lrowEmployee.Cells("Status").Value = "Generating P60 Failed"
                Next
                lblnAllOK = False
                Return lblnAllOK
            End If

            ' With empty name arguments, the file name is built from the company details alone and
            ' used for the single PDF.
            lstrFileName = BRASAVEL.Classes.Functions.clsReport.GetPDFFileName(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentCompany.ClientNumber, gobjGlobalData.CurrentCompany.CompanyName, 0, "", "", 172, GalneRen.Payroll.Enums.PayFrequency.PayFrequencyNone, "", "")
            lstrCurrentDirectory = lstrCurrentDirectory & lstrFileName


            If radSendAll.Checked = True Then
                blnIncludeUnprintedPayslips = True
            Else
                blnIncludeUnprintedPayslips = False
            End If

            lintPKCompany = 0
            ' Zero is passed for both the company and the employee keys, whereas the per-employee
            ' call passes the current company and the row's employee key.
            GeneratePDFExport(lstrCurrentDirectory, 172, "", 0, 0, lintPKCompany, 0, blnIncludeUnprintedPayslips)

            ' After the For Each loop, lrowEmployee still refers to the last grid row, so the
            ' status and the company password come from that row.
            lrowEmployee.Cells("Status").Value = "Password Protecting P60..."

            If lrowEmployee.Cells("strCompanyPassword").Value <> "" Then PasswordProtectPDF(lstrCurrentDirectory, lrowEmployee.Cells("strCompanyPassword").Value)

            For Each lrowEmployee In dgvEmailEmployees.Rows
                lrowEmployee.Cells("Status").Value = "Sending P60s..."
            Next

            'Sending the P60s...

            If lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgSMTP Or lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgHotmail Or lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgGmail Then

                ' With an invalid sender address, the loop exits at its first row, so only that
                ' row shows the message and False is returned.
                If lobjValidate.ValidEmail(lstrSenderEmailAddress) Then
                    If SendEmailViaSMTP(lstrSmtpServer, lintSmtpPort, lstrAuthUsername, lstrAuthPassword, lstrSenderEmailDisplayName, gobjGlobalData.CurrentCompany.EmailAddress, _
                                        lstrSubject, lstrMessageBody, lstrSenderEmailAddress, lstrSmtpSSL, lstrCurrentDirectory) = False Then
                        For Each lrowEmployee In dgvEmailEmployees.Rows
                            lrowEmployee.Cells("Status").Value = "Unable to connect to SMTP."
                            lblnAllOK = False
                        Next
                        Exit Function
                    End If
                Else
                    For Each lrowEmployee In dgvEmailEmployees.Rows
                        lrowEmployee.Cells("Status").Value = "Failed - Invalid Sender Address."
                        lblnAllOK = False
                        Exit Function
                    Next
                End If
            ElseIf lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgOutlook Then
                ' The single PDF goes once to the company's EmailAddress, however many rows are
                ' listed.
                If SendEmailViaOutlook(gobjGlobalData.CurrentCompany.EmailAddress, lstrSubject, lstrMessageBody, lstrCurrentDirectory, lstrFileName) = False Then
                    For Each lrowEmployee In dgvEmailEmployees.Rows
                        lrowEmployee.Cells("Status").Value = "Unable to send via Outlook."
                        lblnAllOK = False
                        Exit Function
                    Next
                End If
            Else
                'Error
                For Each lrowEmployee In dgvEmailEmployees.Rows
                    lrowEmployee.Cells("Status").Value = "No delivery method specified. Set delivery method in Company Maintenance > Reports."
                Next
                ' With no delivery method, the rows show the message, lblnAllOK is False and the
                ' flag-saving block below is skipped.
                lblnAllOK = False
            End If

            'Set the status message.
            If lblnAllOK Then

                ' Flags are saved for each listed employee only after the one company email
                ' succeeded. A row whose save fails shows a message but does not change the
                ' result.
                For Each lrowEmployee In dgvEmailEmployees.Rows
                    'Insert a P60 printed flag
                    If lobjBll.GetEmployeeRow(CInt(lrowEmployee.Cells("lngPKEmployee").Value), ldtblEmployee) = True Then
                        lrowTblEmployee = ldtblEmployee(0)
                        lrowTblEmployee.blnP60Printed = True

                        If lobjBll.SaveRow(lrowTblEmployee, lintAuditID, llstMessage) Then
                            lrowEmployee.Cells("Status").Value = "P60 Sent"
                        Else
                            lrowEmployee.Cells("Status").Value = "Could not update employee P60 sent flag"
                        End If
                    Else
                        lrowEmployee.Cells("Status").Value = "Employee Not Found"

                    End If
                Next
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
        Return lblnAllOK
    End Function

    ''' <summary>
    ''' Inserts the selected placeholder text at the caret position of whichever box last had focus.
    ''' If no item is selected, CStr gives an empty string and the text is unchanged. Always returns
    ''' True, even after an exception has been displayed.
    ''' </summary>
    Private Function InsertPlaceholder() As Boolean
        Try
            If mlngLastMsgTxtWithFocus = 1 Then
                txtSubject.Text = txtSubject.Text.Insert(txtSubject.SelectionStart, CStr(lstPlaceholders.SelectedItem))
            ElseIf mlngLastMsgTxtWithFocus = 2 Then
                txtMessage.Text = txtMessage.Text.Insert(txtMessage.SelectionStart, CStr(lstPlaceholders.SelectedItem))
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return True
    End Function

#End Region

#Region "Navigation Events"
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Next and Back both hand off to NavigateWizard, which works out the move from the panel
        ' currently visible.
        NavigateWizard(GalneRen.Payroll.Enums.WizardNavigation.Next)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        NavigateWizard(GalneRen.Payroll.Enums.WizardNavigation.Back)
    End Sub

#End Region

End Class
