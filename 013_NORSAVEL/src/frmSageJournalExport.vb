''' <summary>
''' Reports > Pay Period > Export Journals > Sage 50 Accounts. Takes the pay frequency and the pay
''' period range and runs the GL export (66) for the current company over that range, with
''' Sage50Export set so that deductions are exported negative, as Sage 50 takes them.
''' </summary>
Public Class frmSageJournalExport
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmSageJournalExport"

    Private Sub frmSageJournalExport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    Private Sub frmSageJournalExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call Initialise()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel
        Call DisplayFormIcon(Me)
        PopulateForm()
        Initialise = True
        Exit Function

ErrLabel:
        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".Initialise"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        Dim objPayFrequencys As clsLUPayFrequencys
        Dim objPayFrequency As clsLUPayFrequency
        Dim pstrPayFrequency As String

        objPayFrequencys = New clsLUPayFrequencys
        Call SelectLUPayFrequencyRecords(objPayFrequencys)

        ' As for the MBS export, Monthly is the default unless the current employee's frequency is
        ' in the list.
        pstrPayFrequency = "Monthly"
        For Each objPayFrequency In objPayFrequencys.CollectionObj
            cboPayFrequency.Items.Add(New DataItem(objPayFrequency.PKLUPayFrequency, objPayFrequency.PayFrequency))
            If objPayFrequency.PKLUPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency Then
                pstrPayFrequency = objPayFrequency.PayFrequency
            End If
        Next
        cboPayFrequency.Text = pstrPayFrequency

        ' A single-period export of the employee's last tax period is offered.
        txtFrom.Text = gobjGlobalData.CurrentEmployee.LastTaxWM
        txtTo.Text = gobjGlobalData.CurrentEmployee.LastTaxWM

        Exit Sub

ErrLabel:
        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PopulateForm"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click

        On Error GoTo ErrLabel

        'Default if only one period entered
        If txtFrom.Text <> "" And txtTo.Text = "" Then
            txtTo.Text = txtFrom.Text
        End If

        If txtFrom.Text = "" Or txtTo.Text = "" Then
            Call DisplayWarningMessage("Pay Period must be entered before an export can be performed.")
            Exit Sub
        End If

        lblExporting.Text = "Exporting - Please wait..."
        Application.DoEvents()

        gObjReportValues = New clsReportValues
        With gObjReportValues
            .ReportId = glng_R66_GL_EXPORT
            .SageJournal = True
            .GlobalReport = False
            .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            .CompanyName = gobjGlobalData.CurrentCompany.CompanyName
            .PayFrequency = cboPayFrequency.Text
            .TaxPeriodStart = CInt(txtFrom.Text)
            .TaxPeriodEnd = CInt(txtTo.Text)
        End With
        gobjGlobalData.Sage50Export = True
        Call InitReport(gObjReportValues, Nothing)
        gobjGlobalData.Sage50Export = False

        lblExporting.Text = ""

        Exit Sub

ErrLabel:
        lblExporting.Text = ""
        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".cmdExport_Click"
            End If
        End With
        Call DisplayErrorMessage(Err())
    End Sub

End Class
