' A two-step Windows form that writes a Standard Life pension CSV export for the current company.
' On load, Initialise fills the pension fund, pay frequency and pay period combos, fetches or
' creates the "STANDARD" export definition row, and shows the selection panel. The first press of
' the action button switches to the export-type panel. The second press calls the export method
' for the checked radio button, saves its result as a file under the export path, and stores that
' path back on the definition row. mblnPopulated holds pay period rebuilding back until Populate
' has finished, and mlsBLLMessage collects the messages shown in the notification panel.
Imports NORSAVEL.modMain
Imports BRASAVEL.clsBLLMessage

Public Class frmStandardLife

    ''' <summary>
    ''' Set True only at the end of Populate's Try block. Until then
    ''' cboPayFrequency_SelectedIndexChanged ignores selection changes, so filling the combo does
    ''' not rebuild pay periods early. If Populate throws, the flag stays False and later frequency
    ''' changes never refresh the pay period list.
    ''' </summary>
    Private mblnPopulated As Boolean = False
    ''' <summary>
    ''' Shared by one export run. It is cleared at the start of each export press, then filled by
    ''' the export method, the converted file-save messages and SaveRow, and handed to the
    ''' notification panel.
    ''' </summary>
    Private mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
    ''' <summary>
    ''' Export definition named "STANDARD". It is either the first fetched row or a detached row
    ''' from NewRow with only the definition name set. Export writes the folder into it and passes
    ''' it to SaveRow.
    ''' </summary>
    Private mdrPensionExport As DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportRow

    ''' <summary>
    ''' Design is applied first and the dirty handler is attached last, after Initialise has given
    ''' the controls their starting values. Any exception in these steps is shown through
    ''' gobjMessage.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirty As New NORMEVEX.clsDirtyHandler(Me.pnlFooter)
        Try
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Initialise()
            objDirty.SetDirtyHandler(Me)
        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

    End Sub

    ''' <summary>
    ''' Always returns True because failures are caught and displayed here rather than passed back.
    ''' Declared without a type, so the result is an Object.
    ''' </summary>
    Private Function Populate()

        Dim clsLUPayFrequency As New BRASAVEL.clsLUPayFrequency
        Dim dstxLUPayFrequencyMostPopularPayFrequency As New DORVAVO.Datasets.Extended.dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable
        Dim drxLUPayFrequencyMostPopularPayFrequency As DORVAVO.Datasets.Extended.dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyRow
        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim clsPensionExport As New BRASAVEL.clsPensionExport
        Dim dstPension As New DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportDataTable
        Populate = True
        Try

            Dim clsPopulate As New NORMEVEX.clsComboBox
            clsPopulate.cboControl = Me.cboPensionFund
            ' Only funds linked to the beneficiary "Standard Life" for the current company are
            ' offered.
            clsPopulate.PopulatePensionFundsByBeneficiaryForCompany(clsPopulate, "Standard Life", gobjGlobalData.CurrentCompany.PKCompany)

            Dim clsPayFrequency As New NORMEVEX.clsComboBox
            clsPayFrequency.cboControl = Me.cboPayFrequency
            clsPayFrequency.PopulateLUPayFrequencys(clsPayFrequency)

            ' Fills the table with the company's most used pay frequency. When nothing is found,
            ' the combo keeps whatever selection PopulateLUPayFrequencys left.
            Dim blnFound As Boolean = clsLUPayFrequency.GetMostPopularPayFrequency(dstxLUPayFrequencyMostPopularPayFrequency, gobjGlobalData.CurrentCompany.PKCompany)

            If blnFound Then
                drxLUPayFrequencyMostPopularPayFrequency = DirectCast(dstxLUPayFrequencyMostPopularPayFrequency.Rows(0), DORVAVO.Datasets.Extended.dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyRow)
                Me.cboPayFrequency.SelectedValue = drxLUPayFrequencyMostPopularPayFrequency.lngFKLUPayFrequency
            End If
            ' Runs whether or not a popular frequency was found, so the pay period list always
            ' matches the frequency now selected.
            clsLUPayFrequency.GetEnumFromPK(enmPayFrequency, cboPayFrequency.SelectedValue)
            PopulateAndSetPayPeriod(enmPayFrequency)

            ' Only the first matching definition row is used. Its saved folder becomes the
            ' starting export path.
            blnFound = clsPensionExport.GetPensionExportByDefinitionName("STANDARD", dstPension)
            If blnFound Then
                mdrPensionExport = dstPension.Rows(0)
                Me.txtExportPath.Text = mdrPensionExport.strExportFolder
            Else
                mdrPensionExport = dstPension.NewRow
                mdrPensionExport.strFileDefinitionName = "STANDARD"
                ' With a working directory of C:\App, the default path is C:\App\Pension Exports\.
                Me.txtExportPath.Text = System.Environment.CurrentDirectory.ToString() & "\Pension Exports\"

            End If

            mblnPopulated = True

        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds cboPayPeriod for the given frequency, then uses a second wrapper on the same combo
    ''' to select a period chosen from the company and frequency carried in clsSelection. The list
    ''' must be filled before the selection is made. Always returns True.
    ''' </summary>
    Private Function PopulateAndSetPayPeriod(ByVal venmPayFrequency As GalneRen.Payroll.Enums.PayFrequency)

        Dim objSelection As New GalneRen.Payroll.clsSelection
        Dim objComboBox As NORMEVEX.clsComboBox
        PopulateAndSetPayPeriod = True

        objComboBox = New NORMEVEX.clsComboBox
        objComboBox = New NORMEVEX.clsComboBox
        objComboBox.cboControl = cboPayPeriod

        objComboBox.PopulatePayPeriods(objComboBox, venmPayFrequency _
                                                , Nothing _
                                                )

        objComboBox = New NORMEVEX.clsComboBox
        objComboBox.cboControl = cboPayPeriod
        objSelection.intFKCompany = gobjGlobalData.CurrentCompany.PKCompany
        objSelection.enmPayFrequency = venmPayFrequency
        objComboBox.SetPopularPayPeriod(objComboBox, objSelection)

    End Function

    ''' <summary>
    ''' Populate must run before EnableControls so the selection panel opens with filled combos.
    ''' </summary>
    Private Function Initialise()

        Initialise = True
        Try
            DisplayFormIcon(Me)
            Populate()
            EnableControls()
            ' Setting Checked in code does not raise the radio's Click handler, so the matching
            ' panel is shaded here by hand, as SetExportType would do for FullFilePayrollAssess.
            rbJoinFile.Checked = True
            pnlFullFilePayrollAssess.BackColor = Color.FromArgb(238, 238, 238)
        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

    End Function

    ''' <summary>
    ''' Puts the form in its first step: only the selection panel shows, Back is hidden and the
    ''' action button reads "Next &gt;&gt;". btnBack_Click restores the same state. Always returns
    ''' True.
    ''' </summary>
    Private Function EnableControls()
        EnableControls = True
        Try
            pnlNotification.Visible = False
            pnlSelectExport.Visible = False
            btnBack.Visible = False
            pnlSelection.Visible = True
            btnAction.Text = "Next >>"
        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

    End Function

    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim clsLUPayFrequency As New BRASAVEL.clsLUPayFrequency
        Try
            ' Skipped while Populate is still filling the combos.
            If mblnPopulated Then
                clsLUPayFrequency.GetEnumFromPK(enmPayFrequency, cboPayFrequency.SelectedValue)
                PopulateAndSetPayPeriod(enmPayFrequency)
            End If
        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    ''' <summary>
    ''' Which step runs depends on which panel is visible. It returns True after the "Next" step or
    ''' a successful export, and False when the export method fails or the directory is not found.
    ''' Other exceptions leave mblnSuccess at whatever value it already had.
    ''' </summary>
    Private Function Export() As Boolean

        Dim mobjExport As New NorteTor.clsPensionExport
        Dim lngExportCount As Integer
        Dim mblnSuccess As Boolean = True
        Dim lsFolderStructure As New List(Of String)
        Dim lsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
        Dim lsBLLExportMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim objPanelMessage As NORMEVEX.clsNotificationPanel
        Dim FileName As String = ""
        Dim FilePath As String = ""
        Dim objIO As GalneRen.Generic.clsIO = New GalneRen.Generic.clsIO
        Dim objBLLMessage As New BRASAVEL.clsBLLMessage
        Dim objBLLPenionExport As New BRASAVEL.clsPensionExport

        Try

            ' First press: move from the selection panel to the export-type panel and relabel the
            ' action button "Export".
            If pnlSelection.Visible = True Then
                pnlSelection.Visible = False
                pnlSelectExport.Visible = True
                btnBack.Visible = True
                btnAction.Text = "Export"
            ElseIf pnlSelectExport.Visible = True Then

                ' Messages from a previous run are dropped so the panel only reports this one.
                mlsBLLMessage.Clear()
                Dim objNotificationPanel = New NORMEVEX.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, Me)
                objPanelMessage = objNotificationPanel
                objPanelMessage.ctrlParent = Me
                objPanelMessage.pnlControl = pnlNotification
                objPanelMessage.intWidth = Me.Width
                objPanelMessage.blnScrollBar = False

                ' Every branch below replaces this name. It survives only when no export radio is
                ' checked, and in that case no export method runs and mblnSuccess stays True.
                FileName = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & Me.cboPensionFund.Text & "_" & Me.cboPayFrequency.Text & "_" & Me.cboPayPeriod.Text & "_" & System.DateTime.Now.ToString("ddMMyy-HHmmss") & ".csv"


                If txtExportPath.Text <> "" Then

                    ' A "/" is added unless the path already ends with one. The default
                    ' C:\App\Pension Exports\ ends in "\", so it becomes C:\App\Pension Exports\/.
                    If Me.txtExportPath.Text.Chars(txtExportPath.Text.Length - 1) <> "/" Then
                        FilePath = Me.txtExportPath.Text & "/"
                    Else
                        FilePath = Me.txtExportPath.Text
                    End If

                    If rbFullFileStandard.Checked Then

                        FileName = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & Me.cboPayFrequency.Text & "_" & Me.cboPayPeriod.Text & "_" & Me.cboPensionFund.Text & "_StandardLifeAssessment_" & System.DateTime.Now.ToString("ddMMyy-HHmmss") & ".csv"

                        ' Every export call takes the company key, fund key, frequency key, pay
                        ' period text and False. It fills lsFolderStructure, the list later handed
                        ' to SaveTextFile, and adds its messages to mlsBLLMessage.
                        mblnSuccess = mobjExport.ExportStandardLifeFullAssessByStandardLife(gobjGlobalData.CurrentCompany.PKCompany, Me.cboPensionFund.SelectedValue, Me.cboPayFrequency.SelectedValue, Me.cboPayPeriod.Text, False, lsFolderStructure, mlsBLLMessage)

                    ElseIf rbJoinFile.Checked Then

                        FileName = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & Me.cboPayFrequency.Text & "_" & Me.cboPayPeriod.Text & "_" & Me.cboPensionFund.Text & "_StandardLifeJoin_" & System.DateTime.Now.ToString("ddMMyy-HHmmss") & ".csv"

                        ' Join file export, the default checked on load.
                        mblnSuccess = mobjExport.ExportStandardLifePayrollAssessJoin(gobjGlobalData.CurrentCompany.PKCompany, Me.cboPensionFund.SelectedValue, Me.cboPayFrequency.SelectedValue, Me.cboPayPeriod.Text, False, lsFolderStructure, mlsBLLMessage)

                    ElseIf rbContributions.Checked Then

                        FileName = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & Me.cboPayFrequency.Text & "_" & Me.cboPayPeriod.Text & "_" & Me.cboPensionFund.Text & "_Contributions_" & System.DateTime.Now.ToString("ddMMyy-HHmmss") & ".csv"

                        ' Contributions export, which gets a "_Contributions_" file name suffix.
                        mblnSuccess = mobjExport.ExportStandardLifeContributions(gobjGlobalData.CurrentCompany.PKCompany, Me.cboPensionFund.SelectedValue, Me.cboPayFrequency.SelectedValue, Me.cboPayPeriod.Text, False, lsFolderStructure, mlsBLLMessage)

                    ElseIf rbNewMembers.Checked Then

                        FileName = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & Me.cboPayFrequency.Text & "_" & Me.cboPayPeriod.Text & "_" & Me.cboPensionFund.Text & "_Members_" & System.DateTime.Now.ToString("ddMMyy-HHmmss") & ".csv"

                        ' New member export, which gets a "_Members_" file name suffix.
                        mblnSuccess = mobjExport.ExportStandardLifePayrollAssessNewMemberComms(gobjGlobalData.CurrentCompany.PKCompany, Me.cboPensionFund.SelectedValue, Me.cboPayFrequency.SelectedValue, Me.cboPayPeriod.Text, False, lsFolderStructure, mlsBLLMessage)

                    End If

                    If mblnSuccess Then
                        ' The file name is cleaned by CleanStringForFileName and saved with a CSV
                        ' extension. Messages from the save go into lsBLLExportMessage and are
                        ' merged into mlsBLLMessage on the next line.
                        GalneRen.Generic.clsIO.SaveTextFile(FilePath, GalneRen.Generic.clsIO.CleanStringForFileName(FileName), GalneRen.Generic.Enums.FileExtension.CSV, lsFolderStructure, lsBLLExportMessage)

                        objBLLMessage.ConvertSharedMessageToBLLMessage(lsBLLExportMessage, mlsBLLMessage)

                        lsBLLMessage.AddRange(mlsBLLMessage)

                        Me.pnlNotification.Visible = True
                        objPanelMessage.Show("Successfully exported file.", mlsBLLMessage)

                        ' The path is stored exactly as typed, without the "/" that was appended
                        ' for the file path, and the staff-number option is always saved as False.
                        mdrPensionExport.strExportFolder = Me.txtExportPath.Text
                        mdrPensionExport.blnUseStaffNo = False

                        objBLLPenionExport.SaveRow(mdrPensionExport, lngExportCount, mlsBLLMessage)

                    Else

                        Me.pnlNotification.Visible = True
                        pnlNotification.BringToFront()
                        objPanelMessage.Show("An error has occured during the export process.", mlsBLLMessage)

                    End If

                Else
                    ' An empty export path stops the run before any export method is called.
                    mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("No export path has been provided.", BRASAVEL.clsEnum.enmMessageType.Information))
                    Me.pnlNotification.Visible = True
                    pnlNotification.BringToFront()
                    objPanelMessage.Show("An error has occured during the export process.", mlsBLLMessage)

                End If
            End If
        Catch objException As IO.DirectoryNotFoundException
            ' Reported as an invalid path, and the method returns False.
            mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("Invalid export path provided.", BRASAVEL.clsEnum.enmMessageType.Information))
            mblnSuccess = False
            Me.pnlNotification.Visible = True
            pnlNotification.BringToFront()
            objPanelMessage.Show("An error has occured during the export process.", mlsBLLMessage)
        Catch ex As Exception
            ' Any other failure is shown through gobjMessage, with no notification panel.
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return mblnSuccess

    End Function

    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        ' The result of Export is not used here; all feedback comes through the notification
        ' panel.
        Export()

    End Sub
    ''' <summary>
    ''' Returns from the export-type step to the selection step. The combos and the chosen export
    ''' type keep their values.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click

        If pnlSelectExport.Visible = True Then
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
    ''' Makes the four radios act as one group across separate panels. All are cleared and unshaded,
    ''' then the one matching the enum is checked and its panel is shaded grey (238, 238, 238).
    ''' Export reads only the Checked state, so this mapping decides which export runs.
    ''' </summary>
    Private Sub SetExportType(ByVal venmExportType As GalneRen.Pensions.Enums.PeoplesPensionExportType)

        Try

            Me.rbFullFileStandard.Checked = False
            Me.pnlFullFilePeoples.BackColor = Color.White
            Me.rbJoinFile.Checked = False
            Me.pnlFullFilePayrollAssess.BackColor = Color.White
            Me.rbNewMembers.Checked = False
            Me.pnlMaintenance.BackColor = Color.White
            Me.rbContributions.Checked = False
            Me.pnlContributions.BackColor = Color.White


            Select Case venmExportType

                Case GalneRen.Pensions.Enums.PeoplesPensionExportType.FullFilePeoplesAssess
                    ' FullFilePeoplesAssess maps to rbFullFileStandard, which selects the full
                    ' assessment export, and its shading goes on pnlFullFilePeoples.
                    Me.rbFullFileStandard.Checked = True
                    Me.pnlFullFilePeoples.BackColor = Color.FromArgb(238, 238, 238)

                Case GalneRen.Pensions.Enums.PeoplesPensionExportType.FullFilePayrollAssess
                    Me.rbJoinFile.Checked = True
                    Me.pnlFullFilePayrollAssess.BackColor = Color.FromArgb(238, 238, 238)

                Case GalneRen.Pensions.Enums.PeoplesPensionExportType.Maintenance
                    Me.rbNewMembers.Checked = True
                    Me.pnlMaintenance.BackColor = Color.FromArgb(238, 238, 238)

                Case GalneRen.Pensions.Enums.PeoplesPensionExportType.Contributions
                    Me.rbContributions.Checked = True
                    Me.pnlContributions.BackColor = Color.FromArgb(238, 238, 238)

            End Select


        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

    End Sub

    ''' <summary>
    ''' Each radio's Click handler passes its matching enum value so SetExportType can keep exactly
    ''' one radio checked.
    ''' </summary>
    Private Sub rbFullFilePeoples_Click(sender As Object, e As EventArgs) Handles rbFullFileStandard.Click
        SetExportType(GalneRen.Pensions.Enums.PeoplesPensionExportType.FullFilePeoplesAssess)
    End Sub

    Private Sub rbFullFilePayrollAssess_Click(sender As Object, e As EventArgs) Handles rbJoinFile.Click
        SetExportType(GalneRen.Pensions.Enums.PeoplesPensionExportType.FullFilePayrollAssess)

    End Sub

    Private Sub rbMaintenance_Click(sender As Object, e As EventArgs) Handles rbNewMembers.Click
        SetExportType(GalneRen.Pensions.Enums.PeoplesPensionExportType.Maintenance)
    End Sub

    Private Sub rbContributions_Click(sender As Object, e As EventArgs) Handles rbContributions.Click
        SetExportType(GalneRen.Pensions.Enums.PeoplesPensionExportType.Contributions)
    End Sub
    Private Sub lnkNotificationClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotificationClose.LinkClicked
        ' Both calls leave the panel hidden until the next export shows it again.
        Me.pnlNotification.Hide()
        Me.pnlNotification.Visible = False

    End Sub
    Private Sub lnkNotificationDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotificationDetails.LinkClicked

    End Sub

    ''' <summary>
    ''' The folder dialog opens at the current export path. Whatever SelectedPath holds when it
    ''' closes is written back into the text box, whichever way the dialog was closed.
    ''' </summary>
    Private Sub btnSelectLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectLocation.Click

        Try
            With Browse
                .SelectedPath = Me.txtExportPath.Text
                .ShowDialog()
                Me.txtExportPath.Text = .SelectedPath
            End With
        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

    End Sub

End Class
