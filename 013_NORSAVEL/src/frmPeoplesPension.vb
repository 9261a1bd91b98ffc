' Runs a two-step wizard that writes a People's Pension CSV export for the current company. On
' load, Initialise calls Populate, which fills the fund, pay-frequency and pay-period combos and
' reads the saved export folder and staff-number setting. EnableControls then shows the selection
' step. The first btnAction click moves to the export step. The second builds a file name, asks
' NorteTor.clsPensionExport for the CSV lines of the chosen export type, writes them to disk and
' reports the result and any messages on a notification panel. The mblnPopulated flag keeps the
' pay-frequency change handler idle until Populate has finished.
Imports System.IO
Imports BRASAVEL
Imports GalneRen.Generic
Imports GalneRen.Payroll

Public Class frmPeoplesPension
    ''' <summary>
    ''' Set to True only at the end of Populate, after every step there has succeeded. If Populate
    ''' throws before that point, the flag stays False and later frequency changes never rebuild the
    ''' pay periods.
    ''' </summary>
    Dim mblnPopulated As Boolean = False
    ''' <summary>
    ''' Gathers messages from the business layer and from this form for the notification panel.
    ''' btnAction_Click replaces it with a new list on every click, so messages from an earlier
    ''' export are not shown again.
    ''' </summary>
    Dim mlsBLLMessage As New List(Of clsBLLMessage)

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign
        ' The dirty handler is bound to the footer panel here but attached to the form only after
        ' Initialise, so the controls already hold their loaded values when it is attached.
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try

            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Initialise()
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the controls in dependency order. The pay-period list is built from the frequency the
    ''' frequency combo ends up with, so the frequency combo must be filled and preselected first.
    ''' </summary>
    Private Function Populate()

        Dim blnReturn As Boolean = True

        Dim objLUPayFrequencyBLL As New BRASAVEL.clsLUPayFrequency
        Dim dstxLUPayFrequencyMostPopularPayFrequency As New DORVAVO.Datasets.Extended.dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable
        Dim drxLUPayFrequencyMostPopularPayFrequency As DORVAVO.Datasets.Extended.dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyRow
        Dim objPensonExportBLL As New BRASAVEL.clsPensionExport
        Dim dstPensionExport As New DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportDataTable
        Dim drPensionExport As DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportRow

        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency

        Try

            Dim objcboPensionFund As New NORMEVEX.clsComboBox
            objcboPensionFund.cboControl = cboPensionFund
            ' Lists only funds whose beneficiary is "People's Pension" for the current company.
            objcboPensionFund.PopulatePensionFundsByBeneficiaryForCompany(objcboPensionFund, "People's Pension", gobjGlobalData.CurrentCompany.PKCompany)

            ' A new wrapper is created so the second combo gets its own binding; the first wrapper
            ' stays tied to cboPensionFund.
            objcboPensionFund = New NORMEVEX.clsComboBox
            objcboPensionFund.cboControl = cboPayFrequency
            objcboPensionFund.PopulateLUPayFrequencys(objcboPensionFund)

            ' Preselects the company's most used frequency from the first returned row. When the
            ' lookup returns False, the combo keeps whatever selection PopulateLUPayFrequencys
            ' left, and that is what gets converted below.
            If objLUPayFrequencyBLL.GetMostPopularPayFrequency(dstxLUPayFrequencyMostPopularPayFrequency, gobjGlobalData.CurrentCompany.PKCompany) Then
                drxLUPayFrequencyMostPopularPayFrequency = dstxLUPayFrequencyMostPopularPayFrequency.Rows(0)
                cboPayFrequency.SelectedValue = drxLUPayFrequencyMostPopularPayFrequency.lngFKLUPayFrequency
            End If
            ' Converts the selected lookup key into the payroll enum, which is filled by
            ' reference.
            objLUPayFrequencyBLL.GetEnumFromPK(enmPayFrequency, cboPayFrequency.SelectedValue)

            PopulateAndSetPayPeriod(enmPayFrequency)

            ' The saved settings are found by the definition name "PEOPLES", and only the first
            ' row is read. With no saved row, the folder defaults to a "Pension Exports" subfolder
            ' of the working directory (e.g. C:\App gives C:\App\Pension Exports\) and the
            ' staff-number checkbox keeps its designer state.
            If objPensonExportBLL.GetPensionExportByDefinitionName("PEOPLES", dstPensionExport) Then
                drPensionExport = dstPensionExport.Rows.Item(0)
                txtExportPath.Text = drPensionExport.strExportFolder
                chkUseStaffNumber.Checked = drPensionExport.blnUseStaffNo
            Else
                txtExportPath.Text = Environment.CurrentDirectory.ToString & "\Pension Exports\"
            End If

            mblnPopulated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function
    ''' <summary>
    ''' Rebuilds cboPayPeriod for the given frequency, then selects the company's most used period
    ''' for that frequency. The selection runs only after the list has been filled, through a second
    ''' wrapper bound to the same combo.
    ''' </summary>
    Private Function PopulateAndSetPayPeriod(ByVal venmPayFrequency As GalneRen.Payroll.Enums.PayFrequency)

        Dim blnReturn = True
        Dim objSelection As New clsSelection

        Dim objComboBox As New NORMEVEX.clsComboBox
        objComboBox = New NORMEVEX.clsComboBox
        objComboBox.cboControl = cboPayPeriod
        objComboBox.PopulatePayPeriods(objComboBox, venmPayFrequency, Nothing)

        objComboBox = New NORMEVEX.clsComboBox
        objComboBox.cboControl = cboPayPeriod
        objSelection.intFKCompany = gobjGlobalData.CurrentCompany.PKCompany
        objSelection.enmPayFrequency = venmPayFrequency
        objComboBox.SetPopularPayPeriod(objComboBox, objSelection)

        Return blnReturn

    End Function
    ''' <summary>
    ''' Loads data, puts the wizard into its first step, then makes Full File Payroll Assess the
    ''' default export type with the same grey shading SetExportType uses. Setting Checked here does
    ''' not call SetExportType, because the radio handlers respond to Click, not CheckedChanged.
    ''' </summary>
    Private Function Initialise()

        Dim blnReturn = True

        Try

            DisplayFormIcon(Me)
            Populate()
            EnableControls()
            rbFullFilePayrollAssess.Checked = True
            pnlFullFilePayrollAssess.BackColor = Color.FromArgb(238, 238, 238)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        blnReturn = blnReturn

    End Function
    ''' <summary>
    ''' Puts the form into step one: selection panel shown, export and notification panels hidden,
    ''' Back hidden, and the action button labelled "Next &gt;&gt;". btnBack_Click restores the same
    ''' state apart from the notification panel.
    ''' </summary>
    Private Function EnableControls()

        Dim blnReturn = True

        Try

            pnlNotification.Visible = False
            pnlSelectExport.Visible = False
            btnBack.Visible = False
            pnlSelection.Visible = True
            btnAction.Text = "Next >>"

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged

        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim objLUPayFrequencyBLL As New BRASAVEL.clsLUPayFrequency

        Try
            ' Ignores the selection changes fired while Populate fills and preselects this combo,
            ' since Populate builds the pay periods itself.
            If mblnPopulated Then


                objLUPayFrequencyBLL.GetEnumFromPK(enmPayFrequency, cboPayFrequency.SelectedValue)
                PopulateAndSetPayPeriod(enmPayFrequency)

            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Acts as a two-step button: the first click switches to the export panel, and the second
    ''' performs the export. mlsBLLMessage is reset on both clicks.
    ''' </summary>
    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click

        Dim objNotificationPanel As NORMEVEX.clsNotificationPanel = Nothing
        Dim objBLLPeoplesPensionExport As New NorteTor.clsPensionExport

        Dim lsBLLMessage As New List(Of clsBLLMessage)
        Dim lslsPeoplesPensionExportCSV As New List(Of String)
        Dim lsPensionType As String = ""
        Dim lsExportPath As String = ""
        Dim lblnReturn As Boolean = True
        Dim objIO As New GalneRen.Generic.clsIO
        Dim lintCompany As Integer = gobjGlobalData.CurrentCompany.PKCompany

        Try

            lblnReturn = True
            mlsBLLMessage = New List(Of clsBLLMessage)

            ' Step one to step two; no data is read or written on this click.
            If pnlSelection.Visible Then
                pnlSelection.Visible = False
                pnlSelectExport.Visible = True
                btnBack.Visible = True
                btnAction.Text = "Export"

            ElseIf pnlSelectExport.Visible Then


                ' The notification panel wrapper is created only in the export branch. The
                ' DirectoryNotFoundException handler below depends on it, and it can use it
                ' because the file write happens only in this branch.
                objNotificationPanel = New NORMEVEX.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, Me)

                'File name formation:
                'Name + PayFrequency + PayPeriod + Pension fund + FileType + Date & Time + Extension
                lsPensionType = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & cboPensionFund.Text & "_" & cboPayFrequency.Text & "_" & cboPayPeriod.Text & "_" & Date.Now.ToString("ddMMyy-HHmmss") & ".csv"

                ' An empty path writes nothing: a warning is queued and the error notification is
                ' shown instead.
                If Not txtExportPath.Text = "" Then

                    ' Makes sure the folder ends with "/" so the file name can be appended. For
                    ' example, "C:\Exports" becomes "C:\Exports/" and the final path becomes
                    ' "C:\Exports/<name>.csv".
                    If Not txtExportPath.Text.Chars(txtExportPath.Text.Length - 1) = "/" Then
                        lsExportPath = txtExportPath.Text & "/"
                    Else
                        lsExportPath = txtExportPath.Text
                    End If

                    ' Each branch replaces the generic name built above with
                    ' company_frequency_period_fund_<type>_ddMMyy-HHmmss.csv. For example, Acme,
                    ' Monthly, period 3 and fund Main give
                    ' "Acme_Monthly_3_Main_Maintenance_<timestamp>.csv". Only the file name is
                    ' passed through CleanStringForFileName, not the folder. The matching export
                    ' method then fills the CSV line list and the message list. Fund and frequency
                    ' are passed as keys, the period as its display text.
                    If rbFullFilePeoples.Checked = True Then
                        lsPensionType = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & cboPayFrequency.Text & "_" & cboPayPeriod.Text & "_" & cboPensionFund.Text & "_FullPeoplesAssessment_" & Date.Now.ToString("ddMMyy-HHmmss") & ".csv"
                        lsExportPath = lsExportPath & clsIO.CleanStringForFileName(lsPensionType)
                        lblnReturn = objBLLPeoplesPensionExport.ExportPeoplesPensionFullAssessByPeoples(gobjGlobalData.CurrentCompany.PKCompany, cboPensionFund.SelectedValue, cboPayFrequency.SelectedValue, cboPayPeriod.Text, chkUseStaffNumber.Checked, chkExportAllPensions.Checked, lslsPeoplesPensionExportCSV, mlsBLLMessage)
                    ElseIf rbFullFilePayrollAssess.Checked = True Then
                        lsPensionType = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & cboPayFrequency.Text & "_" & cboPayPeriod.Text & "_" & cboPensionFund.Text & "_FullPayrollAssessment_" & Date.Now.ToString("ddMMyy-HHmmss") & ".csv"
                        lsExportPath = lsExportPath & clsIO.CleanStringForFileName(lsPensionType)
                        lblnReturn = objBLLPeoplesPensionExport.ExportPeoplesPensionFullAssessByPayroll(lintCompany, cboPensionFund.SelectedValue, cboPayFrequency.SelectedValue, cboPayPeriod.Text, chkUseStaffNumber.Checked, chkExportAllPensions.Checked, lslsPeoplesPensionExportCSV, mlsBLLMessage)
                    ElseIf rbContributions.Checked = True Then
                        lsPensionType = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & cboPayFrequency.Text & "_" & cboPayPeriod.Text & "_" & cboPensionFund.Text & "_Contributions_" & Date.Now.ToString("ddMMyy-HHmmss") & ".csv"
                        lsExportPath = lsExportPath & clsIO.CleanStringForFileName(lsPensionType)
                        lblnReturn = objBLLPeoplesPensionExport.ExportPeoplesPensionContribution(gobjGlobalData.CurrentCompany.PKCompany, cboPensionFund.SelectedValue, cboPayFrequency.SelectedValue, cboPayPeriod.Text, chkUseStaffNumber.Checked, chkExportAllPensions.Checked, lslsPeoplesPensionExportCSV, mlsBLLMessage)
                    ElseIf rbMaintenance.Checked = True Then
                        lsPensionType = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & cboPayFrequency.Text & "_" & cboPayPeriod.Text & "_" & cboPensionFund.Text & "_Maintenance_" & Date.Now.ToString("ddMMyy-HHmmss") & ".csv"
                        lsExportPath = lsExportPath & clsIO.CleanStringForFileName(lsPensionType)
                        lblnReturn = objBLLPeoplesPensionExport.ExportPeoplesPensionMaintenance(gobjGlobalData.CurrentCompany.PKCompany, cboPensionFund.SelectedValue, cboPayFrequency.SelectedValue, cboPayPeriod.Text, chkUseStaffNumber.Checked, chkExportAllPensions.Checked, lslsPeoplesPensionExportCSV, mlsBLLMessage)
                    End If


                    ' The file is written only when the export method returns True; WriteAllLines
                    ' creates the file or overwrites it. A missing folder raises
                    ' DirectoryNotFoundException, which the handler below turns into a warning.
                    If lblnReturn Then
                        File.WriteAllLines(lsExportPath, lslsPeoplesPensionExportCSV.ToArray)
                        objNotificationPanel.Show("Successfully exported file.", mlsBLLMessage)
                    Else
                        objNotificationPanel.Show("An error has occured during the export process.", mlsBLLMessage)
                    End If
                Else
                    mlsBLLMessage.Add(New clsBLLMessage("No export path has been provided.", clsEnum.enmMessageType.Warning))
                    objNotificationPanel.Show("An error has occured during the export process.", mlsBLLMessage)
                End If

            End If

        Catch exDirectoryNotFound As IO.DirectoryNotFoundException

            ' Only a missing folder is reported as a warning here; any other failure, such as
            ' denied access, goes to the general exception display.
            mlsBLLMessage.Add(New clsBLLMessage("Invalid export path provided.", clsEnum.enmMessageType.Warning))
            objNotificationPanel.Show("An error has occured during the export process.", mlsBLLMessage)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
   
    ''' <summary>
    ''' Returns to step one only from the export step. Any notification already shown stays visible.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If pnlSelectExport.Visible Then
            pnlSelection.Visible = True
            pnlSelectExport.Visible = False
            btnBack.Visible = False
            btnAction.Text = "Next >>"
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Clears all four radios and their panels, then checks and shades only the chosen one, so
    ''' exactly one option is highlighted at a time. Values outside the four cases leave everything
    ''' cleared.
    ''' </summary>
    Private Sub SetExportType(ByVal venmExportType As GalneRen.Pensions.Enums.PeoplesPensionExportType)

        Try
            rbFullFilePeoples.Checked = False
            pnlFullFilePeoples.BackColor = Color.White
            rbFullFilePayrollAssess.Checked = False
            pnlFullFilePayrollAssess.BackColor = Color.White
            rbMaintenance.Checked = False
            pnlMaintenance.BackColor = Color.White
            rbContributions.Checked = False
            pnlContributions.BackColor = Color.White

            Select Case venmExportType

                Case GalneRen.Pensions.Enums.PeoplesPensionExportType.FullFilePeoplesAssess
                    rbFullFilePeoples.Checked = True
                    pnlFullFilePeoples.BackColor = Color.FromArgb(238, 238, 238)

                Case GalneRen.Pensions.Enums.PeoplesPensionExportType.FullFilePayrollAssess
                    rbFullFilePayrollAssess.Checked = True
                    pnlFullFilePayrollAssess.BackColor = Color.FromArgb(238, 238, 238)

                Case GalneRen.Pensions.Enums.PeoplesPensionExportType.Maintenance
                    rbMaintenance.Checked = True
                    pnlMaintenance.BackColor = Color.FromArgb(238, 238, 238)

                Case GalneRen.Pensions.Enums.PeoplesPensionExportType.Contributions
                    rbContributions.Checked = True
                    pnlContributions.BackColor = Color.FromArgb(238, 238, 238)

            End Select

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Each option radio routes its click through SetExportType so the radio state and the panel
    ''' shading change together.
    ''' </summary>
    Private Sub rbFullFilePeoples_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFullFilePeoples.Click
        SetExportType(GalneRen.Pensions.Enums.PeoplesPensionExportType.FullFilePeoplesAssess)
    End Sub

    Private Sub rbFullFilePayrollAssess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFullFilePayrollAssess.Click
        SetExportType(GalneRen.Pensions.Enums.PeoplesPensionExportType.FullFilePayrollAssess)
    End Sub

    Private Sub rbMaintenance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMaintenance.Click
        SetExportType(GalneRen.Pensions.Enums.PeoplesPensionExportType.Maintenance)
    End Sub

    Private Sub rbContributions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbContributions.Click
        SetExportType(GalneRen.Pensions.Enums.PeoplesPensionExportType.Contributions)
    End Sub

    ''' <summary>
    ''' Dismisses the notification; it reappears on the next export attempt.
    ''' </summary>
    Private Sub lnkNotificationClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotificationClose.LinkClicked
        pnlNotification.Hide()
        pnlNotification.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the form's folder dialog at the current path and copies the dialog's selected path
    ''' back into the text box. The trailing "/" is added later, at export time.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim lfolderbrowser As FolderBrowserDialog

            lfolderbrowser = Browse
            lfolderbrowser.SelectedPath = txtExportPath.Text
            lfolderbrowser.ShowDialog()

            txtExportPath.Text = lfolderbrowser.SelectedPath

            lfolderbrowser = Nothing
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' With all pensions selected, the fund combo is locked, but its current value is still passed
    ''' to the export methods along with the flag.
    ''' </summary>
    Private Sub chkExportAllPensions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExportAllPensions.CheckedChanged
        If chkExportAllPensions.Checked Then
            cboPensionFund.Enabled = False
        Else
            cboPensionFund.Enabled = True
        End If
    End Sub

End Class
