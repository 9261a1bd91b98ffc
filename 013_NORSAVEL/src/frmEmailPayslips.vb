Imports System.Data.SqlClient

''' <summary>
''' Reports > Pay Period > Email Payslips: a three step wizard (distribution settings, email
''' details, send) that exports the payslips of one pay frequency and pay period range to PDF and
''' emails them, one PDF to each employee or a single PDF to the company. The pays sent are marked
''' with the date their payslip was emailed.
''' </summary>
Friend Class frmEmailPayslips
#Region "Class Member Variables"
    Private Const mstr_MODULE_NAME As String = "frmEmailPayslips"
    Private mblnPopulated As Boolean
    Private mlngLastMsgTxtWithFocus As Integer
    Private mstrConnection As String = gobjGlobalData.ConnectionString
    Private mblnPayslipsActioned As Boolean
    Private mobjSelection As GalneRen.Payroll.clsSelectionActivity
    ' The pay frequency and periods chosen on step 1, fixed when the grid is filled on step 3.
    Private mintPKLUPayFrequency As Integer
    Private menmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
    Private mintPeriodFrom As Integer
    Private mintPeriodTo As Integer
#End Region

#Region "Properties"
    ''' <summary>
    ''' An activity's selection (pay frequency and pay periods) to start from; Nothing from the menu.
    ''' </summary>
    Public Property SelectionActivity() As GalneRen.Payroll.clsSelectionActivity
        Get
            Return mobjSelection
        End Get
        Set(ByVal value As GalneRen.Payroll.clsSelectionActivity)
            mobjSelection = value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = value
        End Set
    End Property
#End Region

#Region "Form Events"
    ''' <summary>
    ''' The report export settings are cleared when the form goes away, so the next report does not
    ''' export to PDF or run in automated mode.
    ''' </summary>
    Private Sub frmEmailPayslips_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            If gObjReportValues IsNot Nothing Then
                With gObjReportValues
                    .ExportPDF = False
                    .ExportPDFPath = ""
                    .AutomatedReports = False
                End With
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub frmEmailPayslips_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lobjDesign As New NORMEVEX.Design.clsDesign

            lobjDesign.SetFormDesign(Me)
            lobjDesign.AdjustDataGridViewToNoSelection(dgvEmailEmployees)

            Initialise()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
#End Region

#Region "Initialise and Populate"
    Private Function Initialise() As Boolean
        Try
            Populated = False

            DisplayFormIcon(Me)

            NavigateWizard(GalneRen.Payroll.Enums.WizardNavigation.Initialise)

            PopulateForm()

            EnablePasswordProtection()

            Populated = True
            Return True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    Private Sub PopulateForm()
        Dim lobjComboBox As New NORMEVEX.clsComboBox

        Try
            radSendAll.Checked = False
            radSendUnsent.Checked = True

            btnBack.Visible = False

            ' 1 means the subject box and 2 means the message box.
            mlngLastMsgTxtWithFocus = 1

            ' The default recipient comes from the company's EmailPayslipToEmp setting.
            If gobjGlobalData.CurrentCompany.EmailPayslipToEmp Then
                radEmailEmployees.Checked = True
                radEmailCompany.Checked = False
            Else
                radEmailCompany.Checked = True
                radEmailEmployees.Checked = False
            End If

            If lstPlaceholders.Items.Count > 0 Then lstPlaceholders.SelectedIndex = 0

            lobjComboBox.cboControl = cboPayFrequency
            lobjComboBox.PopulateLUPayFrequencys(lobjComboBox)
            ' An activity's selection chooses the frequency and periods it was raised for.
            If mobjSelection IsNot Nothing Then
                If mobjSelection.ingFKLUPayFrequency > 0 Then cboPayFrequency.SelectedValue = mobjSelection.ingFKLUPayFrequency
            End If
            PopulatePayPeriods()
            If mobjSelection IsNot Nothing Then
                If mobjSelection.intStartPayPeriod > 0 Then
                    cboPeriodFrom.Text = CStr(mobjSelection.intStartPayPeriod)
                    cboPeriodTo.Text = CStr(mobjSelection.intStartPayPeriod)
                End If
                If mobjSelection.intEndPayPeriod > 0 Then cboPeriodTo.Text = CStr(mobjSelection.intEndPayPeriod)
            End If

            PopulateEmailSubjectAndMessage()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills both period lists for the chosen frequency and selects the company's usual period.
    ''' </summary>
    Private Sub PopulatePayPeriods()
        Dim lobjComboStart As New NORMEVEX.clsComboBox
        Dim lobjComboEnd As New NORMEVEX.clsComboBox
        Dim lobjSelection As New GalneRen.Payroll.clsSelection
        Dim lobjPayFrequency As New GalneRen.Payroll.clsPayFrequency
        Dim lenmPayFrequency As GalneRen.Payroll.Enums.PayFrequency

        lobjComboStart.cboControl = cboPeriodFrom
        lobjComboEnd.cboControl = cboPeriodTo
        lobjPayFrequency.GetPayFrequencyEnumFromDescription(cboPayFrequency.Text, True, lenmPayFrequency)
        lobjSelection.enmPayFrequency = lenmPayFrequency
        lobjSelection.intFKCompany = gobjGlobalData.CurrentCompany.PKCompany

        lobjComboStart.PopulatePayPeriods(lobjComboStart, lenmPayFrequency, lobjComboEnd)
        lobjComboStart.SetPopularPayPeriod(lobjComboStart, lobjSelection)
        cboPeriodTo.Text = cboPeriodFrom.Text
    End Sub

    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
        Try
            If Populated Then PopulatePayPeriods()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub PopulateEmailSubjectAndMessage()
        Dim lobjEmailMessage As New BRASAVEL.clsEmailMessage
        Dim lstrMessage As String = ""
        Dim lstrSubject As String = ""
        Dim lenmRecipient As GalneRen.Payroll.Enums.Recipient

        Try
            ' The stored template is looked up by recipient, so company and employee emails can
            ' differ. When none is found, the built-in defaults below are used.
            If Me.radEmailCompany.Checked Then
                lenmRecipient = GalneRen.Payroll.Enums.Recipient.Company
            Else
                lenmRecipient = GalneRen.Payroll.Enums.Recipient.Employee
            End If

            If lobjEmailMessage.GetEmailMessageByFeatureAndRecipient(lenmRecipient, GalneRen.Payroll.Enums.EmailFunction.Payslip, gobjGlobalData.CurrentCompany.PKCompany, lstrSubject, lstrMessage) Then
                Me.txtSubject.Text = lstrSubject
                Me.txtMessage.Text = lstrMessage
            Else
                Me.txtSubject.Text = "Payslip for [@CompanyName]"
                Me.txtMessage.Text = "Please find attached your payslip from [@CompanyName]."
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
#End Region

#Region "Enablement"
    Private Sub chkPasswordProtect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPasswordProtect.CheckedChanged
        EnablePasswordProtection()
    End Sub

    Private Sub EnablePasswordProtection()
        If Me.radEmailCompany.Checked Then
            lblPassword.Text = "You can adjust the Company PDF password within Company Maintenance > Reports under Emailing Reports."
        Else
            lblPassword.Text = "Each employee has an individual password. This can be adjusted within Employee Maintenance > Personal."
        End If
    End Sub

    Private Sub radEmailCompany_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEmailCompany.CheckedChanged
        EnablePasswordProtection()
    End Sub

    Private Sub radEmailEmployees_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEmailEmployees.CheckedChanged
        EnablePasswordProtection()
    End Sub
#End Region

#Region "Wizard Navigation"
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Confirmation is asked only on step 3 before any send has been started.
        If Me.pnlStep3.Visible And Not Me.mblnPayslipsActioned Then
            If MsgBox("No payslips have been sent, are you sure you would like to exit?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NavigateWizard(GalneRen.Payroll.Enums.WizardNavigation.Next)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        NavigateWizard(GalneRen.Payroll.Enums.WizardNavigation.Back)
    End Sub

    ''' <summary>
    ''' Shows one of the three step panels, and sets the header, Back, Next and Close to match the
    ''' step being shown.
    ''' </summary>
    Private Function NavigateWizard(ByVal WizardAction As GalneRen.Payroll.Enums.WizardNavigation) As Boolean

        Try
            If WizardAction = GalneRen.Payroll.Enums.WizardNavigation.Initialise Then
                Me.pnlStep1.Visible = True
                Me.pnlStep2.Visible = False
                Me.pnlStep3.Visible = False
                Me.lblHeaderTitle.Text = "Step 1 - Distribution Settings"
                Me.btnClose.Visible = True
                Return True
            End If

            If WizardAction = GalneRen.Payroll.Enums.WizardNavigation.Next Then
                'Step 1 - Distribution Settings to Step 2 - Email Details
                If Me.pnlStep1.Visible Then
                    If cboPeriodFrom.Text = "" Or cboPeriodTo.Text = "" Then
                        DisplayValidationMessage("Select the pay frequency and the pay periods to send.")
                        Return False
                    End If
                    If CInt(cboPeriodTo.Text) < CInt(cboPeriodFrom.Text) Then
                        DisplayValidationMessage("The last pay period must not be before the first.")
                        Return False
                    End If
                    PopulateEmailSubjectAndMessage()
                    Me.pnlStep1.Visible = False
                    Me.pnlStep2.Visible = True
                    Me.pnlStep3.Visible = False
                    Me.lblHeaderTitle.Text = "Step 2 - Email Details"
                    Me.btnBack.Visible = True
                    Me.btnNext.Visible = True
                    Me.btnClose.Text = "Close"
                    Return True
                End If

                'Step 2 - Email Details to Step 3 - Send Payslips
                If Me.pnlStep2.Visible Then
                    PopulateDataGrid()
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
                    Me.lblHeaderTitle.Text = "Step 3 - Send Payslips"
                    Me.btnBack.Visible = True
                    Me.btnNext.Visible = False
                    Me.btnClose.Text = "Finish"
                    ' Close moves into the place of the hidden Next; the move back on leaving step 3
                    ' undoes it.
                    Me.btnClose.Left = Me.btnClose.Left + 165
                    Return True
                End If
            End If

            If WizardAction = GalneRen.Payroll.Enums.WizardNavigation.Back Then
                If Me.pnlStep2.Visible Then
                    Me.pnlStep1.Visible = True
                    Me.pnlStep2.Visible = False
                    Me.pnlStep3.Visible = False
                    Me.lblHeaderTitle.Text = "Step 1 - Distribution Settings"
                    Me.btnBack.Visible = False
                    Me.btnNext.Visible = True
                    Me.btnClose.Text = "Close"
                    Return True
                End If

                If Me.pnlStep3.Visible Then
                    Me.pnlStep1.Visible = False
                    Me.pnlStep2.Visible = True
                    Me.pnlStep3.Visible = False
                    Me.lblHeaderTitle.Text = "Step 2 - Email Details"
                    Me.btnBack.Visible = True
                    Me.btnNext.Visible = True
                    Me.btnClose.Text = "Close"
                    Me.btnClose.Left = Me.btnClose.Left - 165
                    Return True
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    Private Sub btnAddPlaceholder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPlaceholder.Click
        InsertPlaceholder()
    End Sub

    Private Sub lstPlaceholders_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstPlaceholders.MouseDoubleClick
        InsertPlaceholder()
    End Sub

    Private Sub txtMessage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMessage.GotFocus
        mlngLastMsgTxtWithFocus = 2
    End Sub

    Private Sub txtSubject_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubject.GotFocus
        mlngLastMsgTxtWithFocus = 1
    End Sub

    ''' <summary>
    ''' Inserts the selected placeholder into the subject or message, whichever last had focus.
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

#Region "Datagrid Population"
    ''' <summary>
    ''' Lists the employees of the current company with a pay of the chosen frequency in the chosen
    ''' periods, scoped by the node selected in the main window's company tree as the P60 emailing
    ''' is. "Payslips that have not been emailed" leaves out pays already emailed.
    ''' </summary>
    Private Sub PopulateDataGrid()
        Dim lobjPayFrequency As New GalneRen.Payroll.clsPayFrequency
        Dim ldtEmployees As New DataTable
        Dim lstrSQL As String
        Dim lstrName As String = ""
        Dim lintFKEmployee As Integer = -1
        Dim lintFKDepartment As Integer = -1
        Dim lintFKDivision As Integer = -1
        Dim lintFKLocation As Integer = -1
        Dim frmMain As frmMain
        Dim lcol As DataGridViewColumn

        Try
            mintPKLUPayFrequency = CInt(cboPayFrequency.SelectedValue)
            lobjPayFrequency.GetPayFrequencyEnumFromDescription(cboPayFrequency.Text, True, menmPayFrequency)
            mintPeriodFrom = CInt(cboPeriodFrom.Text)
            mintPeriodTo = CInt(cboPeriodTo.Text)

            ' Without an activity's selection the company tree decides the scope: "Emp" is the
            ' current employee and "Level" a department, division or location.
            frmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)
            If mobjSelection Is Nothing And frmMain IsNot Nothing Then
                If frmMain.tvwCompany.SelectedNode IsNot Nothing Then lstrName = frmMain.tvwCompany.SelectedNode.Name
                If lstrName.StartsWith("Emp") Then
                    lintFKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                ElseIf lstrName.StartsWith("Level") Then
                    If gObjReportValues Is Nothing Then gObjReportValues = New clsReportValues
                    PopDeptDivLocForRptVal(gObjReportValues)
                    If gObjReportValues.PKDepartment <> -1 Then
                        lintFKDepartment = gObjReportValues.PKDepartment
                    ElseIf gObjReportValues.PKDivision <> -1 Then
                        lintFKDivision = gObjReportValues.PKDivision
                    ElseIf gObjReportValues.PKLocation <> -1 Then
                        lintFKLocation = gObjReportValues.PKLocation
                    End If
                End If
            End If

            lstrSQL = "SELECT e.lngPKEmployee, e.strStaffNo, e.strForenames, e.strSurname, " & _
                      "e.strEmailAddress AS strEmployeeEmail, e.strEmailPassword AS strEmployeePassword, " & _
                      "c.strEmailAddress AS strCompanyEmail, c.strEmailPassword AS strCompanyPassword " & _
                      "FROM tblEmployee e INNER JOIN tblCompany c ON c.lngPKCompany = e.lngFKCompany " & _
                      "WHERE e.lngFKCompany = @lngFKCompany " & _
                      "AND (@lngFKEmployee = -1 OR e.lngPKEmployee = @lngFKEmployee) " & _
                      "AND (@lngFKDepartment = -1 OR e.lngFKDepartment = @lngFKDepartment) " & _
                      "AND (@lngFKDivision = -1 OR e.lngFKDivision = @lngFKDivision) " & _
                      "AND (@lngFKLocation = -1 OR e.lngFKLocation = @lngFKLocation) " & _
                      "AND EXISTS (SELECT 1 FROM tblPay p WHERE p.lngFKEmployee = e.lngPKEmployee " & _
                      "AND p.lngFKLUPayFrequency = @lngFKLUPayFrequency " & _
                      "AND p.lngTaxWM BETWEEN @lngTaxWMFrom AND @lngTaxWMTo " & _
                      "AND (@blnIncludeEmailed = 1 OR p.dtmDatePayslipEmailed IS NULL OR p.dtmDatePayslipEmailed <= @dtmNotEmailed)) " & _
                      "ORDER BY e.strSurname, e.strForenames"

            Using lcnn As New SqlConnection(mstrConnection)
                Using lcmd As New SqlCommand(lstrSQL, lcnn)
                    lcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = CInt(gobjGlobalData.CurrentCompany.PKCompany)
                    lcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = lintFKEmployee
                    lcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = lintFKDepartment
                    lcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = lintFKDivision
                    lcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = lintFKLocation
                    lcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = mintPKLUPayFrequency
                    lcmd.Parameters.Add("@lngTaxWMFrom", SqlDbType.Int).Value = mintPeriodFrom
                    lcmd.Parameters.Add("@lngTaxWMTo", SqlDbType.Int).Value = mintPeriodTo
                    lcmd.Parameters.Add("@blnIncludeEmailed", SqlDbType.Bit).Value = radSendAll.Checked
                    lcmd.Parameters.Add("@dtmNotEmailed", SqlDbType.DateTime).Value = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                    lcnn.Open()
                    ldtEmployees.Load(lcmd.ExecuteReader())
                End Using
            End Using
            ldtEmployees.Columns.Add("Status", GetType(String))

            dgvEmailEmployees.DataSource = Nothing
            dgvEmailEmployees.Columns.Clear()
            dgvEmailEmployees.DataSource = ldtEmployees
            For Each lcol In dgvEmailEmployees.Columns
                lcol.ReadOnly = True
                lcol.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            dgvEmailEmployees.Columns("lngPKEmployee").Visible = False
            dgvEmailEmployees.Columns("strEmployeePassword").Visible = False
            dgvEmailEmployees.Columns("strCompanyEmail").Visible = False
            dgvEmailEmployees.Columns("strCompanyPassword").Visible = False
            dgvEmailEmployees.Columns("strStaffNo").HeaderText = "Staff No"
            dgvEmailEmployees.Columns("strForenames").HeaderText = "Forenames"
            dgvEmailEmployees.Columns("strSurname").HeaderText = "Surname"
            dgvEmailEmployees.Columns("strEmployeeEmail").HeaderText = "Email Address"
            dgvEmailEmployees.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            dgvEmailEmployees.ClearSelection()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Records the emailing date on the employee's pays of the chosen frequency and periods, so
    ''' they are left out when only payslips not yet emailed are sent.
    ''' </summary>
    Private Function MarkPayslipsEmailed(ByVal vintPKEmployee As Integer) As Boolean
        Dim lstrSQL As String = "UPDATE tblPay SET dtmDatePayslipEmailed = @dtmEmailed " & _
                                "WHERE lngFKEmployee = @lngFKEmployee AND lngFKLUPayFrequency = @lngFKLUPayFrequency " & _
                                "AND lngTaxWM BETWEEN @lngTaxWMFrom AND @lngTaxWMTo"

        Using lcnn As New SqlConnection(mstrConnection)
            Using lcmd As New SqlCommand(lstrSQL, lcnn)
                lcmd.Parameters.Add("@dtmEmailed", SqlDbType.DateTime).Value = Now
                lcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintPKEmployee
                lcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = mintPKLUPayFrequency
                lcmd.Parameters.Add("@lngTaxWMFrom", SqlDbType.Int).Value = mintPeriodFrom
                lcmd.Parameters.Add("@lngTaxWMTo", SqlDbType.Int).Value = mintPeriodTo
                lcnn.Open()
                lcmd.ExecuteNonQuery()
            End Using
        End Using

        Return True
    End Function
#End Region

#Region "Actions"
    Private Sub btnActionPayslips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActionPayslips.Click
        Try
            ' Set before sending, so Close no longer asks for confirmation.
            mblnPayslipsActioned = True
            btnBack.Visible = False
            btnClose.Enabled = False
            btnActionPayslips.Text = "Sending"

            If SendPayslips() = True Then
                btnActionPayslips.Text = "Sending Complete"
                btnClose.Text = "Finish"
            Else
                btnActionPayslips.Text = "Sending Failed"
            End If
            btnActionPayslips.Enabled = False
            btnClose.Enabled = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function SendPayslips() As Boolean
        Try
            If radEmailEmployees.Checked Then
                Return SendEmployeePayslips()
            Else
                Return SendCompanyPayslips()
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Replaces the placeholders of the subject or message; the employee's names are left as typed
    ''' for the company email.
    ''' </summary>
    Private Function ReplacePlaceholders(ByVal vstrText As String, ByVal vstrForenames As String, ByVal vstrSurname As String) As String
        If vstrForenames <> "" Then vstrText = vstrText.Replace("[@Forenames]", vstrForenames)
        If vstrSurname <> "" Then vstrText = vstrText.Replace("[@Surname]", vstrSurname)
        vstrText = vstrText.Replace("[@UserDisplayName]", gobjGlobalData.CurrentUser.DisplayName)
        vstrText = vstrText.Replace("[@ReportName]", "Payslip")
        vstrText = vstrText.Replace("[@CompanyName]", gobjGlobalData.CurrentCompany.CompanyName)
        vstrText = vstrText.Replace("[@TaxYear]", "1718")
        Return vstrText
    End Function

    ''' <summary>
    ''' Sends the PDF by the company's delivery method. SMTP, Hotmail and Gmail use the company's
    ''' SMTP settings; Outlook sends through the local Outlook.
    ''' </summary>
    Private Function SendEmail(ByVal vstrRecipient As String, ByVal vstrSubject As String, ByVal vstrMessage As String, ByVal vstrPDFPath As String, ByVal vstrFileName As String, ByRef rstrStatus As String) As Boolean
        Dim lenmEmailDeliveryMethod As qgEmailDeliveryMethod = gobjGlobalData.CurrentCompany.EmailDeliveryMethodEnum
        Dim lobjValidate As New BRASAVEL.clsValidate

        With gobjGlobalData.CurrentCompany
            If lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgSMTP Or lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgHotmail Or lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgGmail Then
                If Not lobjValidate.ValidEmail(.EmailSenderAddress) Then
                    rstrStatus = "Failed - Invalid Sender Address"
                    Return False
                End If
                If Not SendEmailViaSMTP(.EmailSmtpServer, .EmailSmtpPortNo, .EmailLoginName, .EmailLoginPassword, .EmailSenderName, vstrRecipient, vstrSubject, vstrMessage, .EmailSenderAddress, .EmailSmtpSSL, vstrPDFPath) Then
                    rstrStatus = "Unable to connect to SMTP."
                    Return False
                End If
            ElseIf lenmEmailDeliveryMethod = qgEmailDeliveryMethod.qgOutlook Then
                If Not SendEmailViaOutlook(vstrRecipient, vstrSubject, vstrMessage, vstrPDFPath, vstrFileName) Then
                    rstrStatus = "Unable to send via Outlook."
                    Return False
                End If
            Else
                rstrStatus = "No delivery method specified. Set delivery method in Company Maintenance > Reports."
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Builds, optionally password-protects and emails one payslip PDF per grid row, and marks the
    ''' pays of each employee sent. Each row's Status cell shows its progress.
    ''' </summary>
    Private Function SendEmployeePayslips() As Boolean
        Dim lrowEmployee As DataGridViewRow
        Dim lblnAllOK As Boolean = True
        Dim lstrForenames As String
        Dim lstrSurname As String
        Dim lstrDirectory As String
        Dim lstrFileName As String
        Dim lstrPath As String
        Dim lstrStatus As String = ""

        InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, 0, "** Email Payslips ** - Email Employee Payslips - Process Started", "", "", gobjGlobalData.CurrentUser.UserName.ToString, False)

        lstrDirectory = My.Application.Info.DirectoryPath & "\PDF\" & gobjGlobalData.CurrentCompany.CompanyName & "\Payslips\"
        If CheckAndCreateFolder(lstrDirectory) = False Then
            For Each lrowEmployee In dgvEmailEmployees.Rows
                lrowEmployee.Cells("Status").Value = "Generating Payslip Failed"
            Next
            Return False
        End If

        For Each lrowEmployee In dgvEmailEmployees.Rows
            lstrForenames = CStr(lrowEmployee.Cells("strForenames").Value & "")
            ' Only the first forename is used, e.g. "Mary Jane" becomes "Mary".
            If lstrForenames.Contains(" ") Then lstrForenames = lstrForenames.Substring(0, lstrForenames.IndexOf(" "))
            lstrSurname = CStr(lrowEmployee.Cells("strSurname").Value & "")

            If CStr(lrowEmployee.Cells("strEmployeeEmail").Value & "") = "" Then
                lrowEmployee.Cells("Status").Value = "Failed - No Email Address"
                lblnAllOK = False
            Else
                lrowEmployee.Cells("Status").Value = "Generating Payslip..."
                Application.DoEvents()

                lstrFileName = BRASAVEL.Classes.Functions.clsReport.GetPDFFileName(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentCompany.ClientNumber, gobjGlobalData.CurrentCompany.CompanyName, CInt(lrowEmployee.Cells("lngPKEmployee").Value), lstrSurname & "-" & lstrForenames, CStr(lrowEmployee.Cells("strStaffNo").Value & ""), glng_R195_SSRS_SAGE_SELF_SEAL_PAYSLIP_BOXED, menmPayFrequency, CStr(mintPeriodFrom), CStr(mintPeriodTo))
                lstrPath = lstrDirectory & lstrFileName

                GeneratePDFExport(lstrPath, glng_R195_SSRS_SAGE_SELF_SEAL_PAYSLIP_BOXED, cboPayFrequency.Text, mintPeriodFrom, mintPeriodTo, gobjGlobalData.CurrentCompany.PKCompany, CInt(lrowEmployee.Cells("lngPKEmployee").Value), radSendAll.Checked)

                If IO.File.Exists(lstrPath) Then
                    If chkPasswordProtect.Checked And CStr(lrowEmployee.Cells("strEmployeePassword").Value & "") <> "" Then
                        lrowEmployee.Cells("Status").Value = "Password Protecting Payslip..."
                        PasswordProtectPDF(lstrPath, CStr(lrowEmployee.Cells("strEmployeePassword").Value))
                    End If

                    lrowEmployee.Cells("Status").Value = "Sending Payslip..."
                    Application.DoEvents()
                    If SendEmail(CStr(lrowEmployee.Cells("strEmployeeEmail").Value), ReplacePlaceholders(txtSubject.Text, lstrForenames, lstrSurname), ReplacePlaceholders(txtMessage.Text, lstrForenames, lstrSurname), lstrPath, lstrFileName, lstrStatus) Then
                        MarkPayslipsEmailed(CInt(lrowEmployee.Cells("lngPKEmployee").Value))
                        lrowEmployee.Cells("Status").Value = "Payslip Sent"
                    Else
                        lrowEmployee.Cells("Status").Value = lstrStatus
                        lblnAllOK = False
                    End If
                Else
                    lrowEmployee.Cells("Status").Value = "Unable to create PDF."
                    lblnAllOK = False
                End If
            End If
        Next

        Return lblnAllOK
    End Function

    ''' <summary>
    ''' Builds one payslip PDF for the whole company, protects it with the company password when
    ''' asked and emails it to the company address. The pays of every listed employee are then
    ''' marked sent.
    ''' </summary>
    Private Function SendCompanyPayslips() As Boolean
        Dim lrowEmployee As DataGridViewRow
        Dim lstrDirectory As String
        Dim lstrFileName As String
        Dim lstrPath As String
        Dim lstrStatus As String = ""
        Dim lstrCompanyPassword As String

        InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, 0, "** Email Payslips ** - Email Company Payslips - Process Started", "", "", gobjGlobalData.CurrentUser.UserName.ToString, False)

        If gobjGlobalData.CurrentCompany.EmailAddress = "" Then
            For Each lrowEmployee In dgvEmailEmployees.Rows
                lrowEmployee.Cells("Status").Value = "Failed - No Email Address"
            Next
            Return False
        End If

        lstrDirectory = My.Application.Info.DirectoryPath & "\PDF\" & gobjGlobalData.CurrentCompany.CompanyName & "\Payslip\"
        If CheckAndCreateFolder(lstrDirectory) = False Then
            For Each lrowEmployee In dgvEmailEmployees.Rows
                lrowEmployee.Cells("Status").Value = "Generating Payslips Failed"
            Next
            Return False
        End If

        For Each lrowEmployee In dgvEmailEmployees.Rows
            lrowEmployee.Cells("Status").Value = "Generating Payslips..."
        Next
        Application.DoEvents()

        lstrFileName = BRASAVEL.Classes.Functions.clsReport.GetPDFFileName(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentCompany.ClientNumber, gobjGlobalData.CurrentCompany.CompanyName, 0, "", "", glng_R195_SSRS_SAGE_SELF_SEAL_PAYSLIP_BOXED, menmPayFrequency, CStr(mintPeriodFrom), CStr(mintPeriodTo))
        lstrPath = lstrDirectory & lstrFileName
        GeneratePDFExport(lstrPath, glng_R195_SSRS_SAGE_SELF_SEAL_PAYSLIP_BOXED, cboPayFrequency.Text, mintPeriodFrom, mintPeriodTo, gobjGlobalData.CurrentCompany.PKCompany, 0, radSendAll.Checked)

        If Not IO.File.Exists(lstrPath) Then
            For Each lrowEmployee In dgvEmailEmployees.Rows
                lrowEmployee.Cells("Status").Value = "Unable to create PDF."
            Next
            Return False
        End If

        lstrCompanyPassword = CStr(dgvEmailEmployees.Rows(0).Cells("strCompanyPassword").Value & "")
        If chkPasswordProtect.Checked And lstrCompanyPassword <> "" Then PasswordProtectPDF(lstrPath, lstrCompanyPassword)

        If Not SendEmail(gobjGlobalData.CurrentCompany.EmailAddress, ReplacePlaceholders(txtSubject.Text, "", ""), ReplacePlaceholders(txtMessage.Text, "", ""), lstrPath, lstrFileName, lstrStatus) Then
            For Each lrowEmployee In dgvEmailEmployees.Rows
                lrowEmployee.Cells("Status").Value = lstrStatus
            Next
            Return False
        End If

        For Each lrowEmployee In dgvEmailEmployees.Rows
            MarkPayslipsEmailed(CInt(lrowEmployee.Cells("lngPKEmployee").Value))
            lrowEmployee.Cells("Status").Value = "Payslip Sent"
        Next

        Return True
    End Function
#End Region

End Class
