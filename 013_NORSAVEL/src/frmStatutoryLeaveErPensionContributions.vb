' Runs a dialog that offers to change an employee's employer auto-enrolment pension contribution
' around a statutory parental leave. The caller sets the absence type, date range and statutory
' period through the properties before the form is shown. On load, the period decides which prompt
' is built: the first period looks up the latest employer contribution, and the period after the
' end looks up the absence row and keeps it for saving. The main button saves through the matching
' pension-fund call and sets a flag only when no messages come back. On every close, an audit
' record of the decline is written while that flag is still unset.
Imports BRASAVEL

Public Class frmStatutoryLeaveErPensionContributions

#Region "Member Variables"
    Private _lngenmAbsenceType As GalneRen.Payroll.Enums.AbsenceType
    Private _dblERPensionContribution As Double
    Private _dtmStartDate As Date
    Private _dtmEndDate As Date
    Private _lngenmStatutoryPeriod As GalneRen.Payroll.Enums.StatutoryPeriod
    ''' <summary>
    ''' Set only by the period-after-end lookup and read by SaveERPension for that same period; it
    ''' stays Nothing when the lookup returns False.
    ''' </summary>
    Private _drEmployeeAbsence As DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceRow
    ''' <summary>
    ''' Backing flag for ErPensionContributionsAdjusted; it becomes True only after a save returns
    ''' an empty message list, and it is read on close to decide on the audit record.
    ''' </summary>
    Private _blnErPensionContributionsAdjusted As Boolean
#End Region

#Region "Properties"


    ''' <summary>
    ''' Exposes the Boolean flag as a Double. VB converts True to -1, so the getter returns -1 once
    ''' adjusted and 0 otherwise, and the setter treats any non-zero value as adjusted, including
    ''' True passed in as -1.
    ''' </summary>
    Public Property ErPensionContributionsAdjusted() As Double
        Get
            Return _blnErPensionContributionsAdjusted
        End Get
        Set(ByVal value As Double)
            _blnErPensionContributionsAdjusted = (value <> 0)
        End Set
    End Property


    ''' <summary>
    ''' Filled from the latest employer AE contribution in the first-period case, then shown in both
    ''' prompts and passed unchanged to the save.
    ''' </summary>
    Public Property ERPensionContribution() As Double
        Get
            ERPensionContribution = _dblERPensionContribution
        End Get
        Set(ByVal Value As Double)
            _dblERPensionContribution = Value
        End Set
    End Property

    ''' <summary>
    ''' Chooses both the prompt built on load and the save call; only FirstPeriod and PeriodAfterEnd
    ''' have branches, and other values leave the labels as designed.
    ''' </summary>
    Public Property StatutoryPeriod() As GalneRen.Payroll.Enums.StatutoryPeriod
        Get
            StatutoryPeriod = _lngenmStatutoryPeriod
        End Get
        Set(ByVal Value As GalneRen.Payroll.Enums.StatutoryPeriod)
            _lngenmStatutoryPeriod = Value
        End Set
    End Property


    ''' <summary>
    ''' StartDate, EndDate and AbsenceType come from the caller and are passed unchanged to the
    ''' absence lookup and the first-period save.
    ''' </summary>
    Public Property StartDate() As Date
        Get
            StartDate = _dtmStartDate
        End Get
        Set(ByVal Value As Date)
            _dtmStartDate = Value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            EndDate = _dtmEndDate
        End Get
        Set(ByVal Value As Date)
            _dtmEndDate = Value
        End Set
    End Property

    Public Property AbsenceType() As GalneRen.Payroll.Enums.AbsenceType
        Get
            AbsenceType = _lngenmAbsenceType
        End Get
        Set(ByVal Value As GalneRen.Payroll.Enums.AbsenceType)
            _lngenmAbsenceType = Value
        End Set
    End Property
#End Region

#Region "Form Events"


    ''' <summary>
    ''' Runs from FormClosed, so it fires on every close route, including the close button and the
    ''' configure-myself link. A value of 0 means no save succeeded, so a save that returned
    ''' messages still logs the decline.
    ''' </summary>
    Private Sub CreateAuditTrailRecord()
        Try
            If ErPensionContributionsAdjusted = 0 Then
                InsertAuditRecord(modDeclarations.gobjGlobalData.CurrentEmployee.FKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, _
                              "**** Declined to change ER AE contributions during parental leave period. ****", "", "", modDeclarations.gobjGlobalData.CurrentUser.UserName, False)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub frmStatutoryLeaveErPensionContributions_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            CreateAuditTrailRecord()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Styles the form and sets its icon before Initialise builds the text; errors are displayed
    ''' rather than rethrown, so the form still opens.
    ''' </summary>
    Private Sub frmStatutoryLeaveErPensionContributions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lclsDesign As New NORMEVEX.Design.clsDesign

        Try
            lclsDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Initialise()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Labels are populated before EnableControls, so the visibility changes apply to the finished
    ''' text.
    ''' </summary>
    Private Function Initialise() As Object
        Dim lblnSuccess As Boolean = True

        Try
            PopulateLabels()
            EnableControls()
        Catch ex As Exception
            Throw
        End Try

        Return lblnSuccess
    End Function

    ''' <summary>
    ''' Keeps the notification panel hidden until a save. After the end of leave, the question and
    ''' further-info labels are hidden because lblInfo carries the whole question. Errors here are
    ''' displayed, not rethrown.
    ''' </summary>
    Private Function EnableControls() As Object
        Dim lblnSuccess As Boolean

        Try
            pnlNotification.Visible = False
            If StatutoryPeriod = GalneRen.Payroll.Enums.StatutoryPeriod.PeriodAfterEnd Then
                lblQuestion.Visible = False
                lblFurtherInfo.Visible = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


        Return lblnSuccess
    End Function

    Private Sub PopulateLabels()
        Try
            If StatutoryPeriod = GalneRen.Payroll.Enums.StatutoryPeriod.FirstPeriod Then
                PopulateLabelsForFirstPeriodOfStatutoryPay()
            ElseIf StatutoryPeriod = GalneRen.Payroll.Enums.StatutoryPeriod.PeriodAfterEnd Then
                PopulateLabelsForPeriodAfterEndOfStatutoryPay()
            End If

        Catch ex As Exception
            Throw
        End Try


    End Sub


    Private Sub PopulateLabelsForPeriodAfterEndOfStatutoryPay()
        Dim ldtbEmployeeAbsences As New DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceDataTable
        Dim lclsEmployeeAbsence As New clsEmployeeAbsence

        Try

            ' The current employee, the absence type and the caller's date range select the
            ' absences; a False result leaves lblInfo and _drEmployeeAbsence untouched.
            If lclsEmployeeAbsence.GetEmployeeAbsenceByDateRangeandEmployeeAndAbsenceType((gobjGlobalData.CurrentEmployee.PKEmployee), Me.AbsenceType, _
                                                                                           Me.StartDate, Me.EndDate, ldtbEmployeeAbsences) Then
                ' Only the first returned row is kept; its pension settings supply the
                ' contribution text offered to switch back to, and the same row is reused by the
                ' save.
                _drEmployeeAbsence = ldtbEmployeeAbsences(0)
                lblInfo.Text = "Parental leave has now ended for " & gobjGlobalData.CurrentEmployee.Surname & "," & gobjGlobalData.CurrentEmployee.Forenames & vbNewLine & vbNewLine & _
                "Would you like to switch the employer contribution back to " & clsEmployeeAbsence.GetPensionContributionTextFromEmployeeAbsence(_drEmployeeAbsence) & "?"

            End If

            ' The help link is hidden for the period after the end, so it shows only in the
            ' first-period prompt.
            lnkKnowledgeBaseArticle.Visible = False

        Catch ex As Exception
            Throw

        End Try

    End Sub

    Private Sub PopulateLabelsForFirstPeriodOfStatutoryPay()
        Try
            ' Read fresh on each load, so the amount displayed and later saved is the contribution
            ' in force before the leave.
            ERPensionContribution = clsEmployeePensionFund.GetLatestEmployerAEPensionContribution(gobjGlobalData.CurrentEmployee.PKEmployee)

            ' The format string keeps at least one integer digit and exactly two decimals, e.g.
            ' 1234.5 shows as 1234.50 and 0.456 as 0.46.
            lblInfo.Text = "This is the first period of " & gobjGlobalData.CurrentEmployee.Surname & "," & gobjGlobalData.CurrentEmployee.Forenames & "'s parental leave." & _
                        vbNewLine & vbNewLine & _
                        "As they are already an active member of an AE scheme employer contributions should continue to be deducted " & vbNewLine & _
                        "at the value prior to the start of this leave (£" & ERPensionContribution.ToString("################0.00") & ")."

            lblFurtherInfo.Text = "For further information "

            lblQuestion.Text = "Would you like to switch the employer's contributions to (£" & ERPensionContribution.ToString("################0.00") & ") for the " & _
                                GetParentalLeaveLabel()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Completes the question with the leave length for the absence type; unlisted types return an
    ''' empty string, leaving the sentence ending at "for the ".
    ''' </summary>
    Private Function GetParentalLeaveLabel() As String
        Dim lstrLabel As String = ""

        Try
            Select Case Me.AbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay
                    lstrLabel = "39 weeks of paid maternity leave?"
                Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay
                    lstrLabel = "39 weeks of paid adoption leave?"
                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                    lstrLabel = "2 weeks of paid paternity leave?"
                Case GalneRen.Payroll.Enums.AbsenceType.SharedParentalPay
                    lstrLabel = "period of paid shared parental pay leave?"
            End Select
        Catch ex As Exception
            Throw
        End Try

        Return lstrLabel
    End Function
#End Region

#Region "Control Events"

    ''' <summary>
    ''' Closing without saving leaves the flag at 0, so the decline audit record is written on
    ''' close.
    ''' </summary>
    Private Sub lnkConfigureMyself_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkConfigureMyself.LinkClicked
        Close()
    End Sub

    Private Sub btnMainAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainAction.Click
        Try
            SaveERPension()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The notification panel is laid over pnlMain, so results show inline. The save call is picked
    ''' by StatutoryPeriod, and any returned message counts as a failure.
    ''' </summary>
    Private Sub SaveERPension()
        Dim lclsEmployeePensionFund As New clsEmployeePensionFund
        Dim llstMessages As New List(Of clsBLLMessage)
        Dim lclsNotificationPanel As New NORMEVEX.clsNotificationPanel(pnlNotification, _
                                       lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)

        Try
            If StatutoryPeriod = GalneRen.Payroll.Enums.StatutoryPeriod.FirstPeriod Then
                lclsEmployeePensionFund.SaveERPensionForStatutoryLeave(Me.ERPensionContribution, AbsenceType, Me.StartDate, Me.EndDate, gobjGlobalData.CurrentEmployee.PKEmployee, llstMessages)
            ElseIf StatutoryPeriod = GalneRen.Payroll.Enums.StatutoryPeriod.PeriodAfterEnd Then
                lclsEmployeePensionFund.UpdateERPensionFromEmployeeAbsence(_drEmployeeAbsence, gobjGlobalData.CurrentEmployee.PKEmployee, llstMessages)
            End If

            If llstMessages.Count = 0 Then
                lclsNotificationPanel.Show("Successfully Saved Employer's Pension", llstMessages)
                ' Assigning True stores -1 through the Double setter, which marks the flag so that
                ' no decline is audited on close.
                Me.ErPensionContributionsAdjusted = True
            Else
                lclsNotificationPanel.Show("An error has occured Saving Employer's Pension", llstMessages)
            End If
            ' Disabled after either outcome, so the save cannot be repeated from this form
            ' instance.
            btnMainAction.Enabled = False

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub lnkKnowledgeBaseArticle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkKnowledgeBaseArticle.LinkClicked
        lnkKnowledgeBaseArticle.LinkVisited = True
        ' Opens the help article through the shell's default handler for the address.
        System.Diagnostics.Process.Start("https://www.payrollhelp.example/knowledgebase/using-the-statutory-leave-employer-pension-contributions-facility/")
    End Sub


#End Region


End Class
