''' <summary>
''' Lets the user pick a pension fund, pay frequency and pay period for the current company, then
''' writes a Scottish Widows CSV file to a chosen folder. On load, Initialise calls Populate, which
''' fills the combo boxes, selects the most popular pay frequency and its pay period, and loads or
''' creates the saved export-definition row that holds the last folder used. mblnPopulated keeps the
''' pay-frequency change handler from refilling pay periods until Populate has finished. Export gets
''' the CSV lines from a pension export object, saves them, shows the outcome in the notification
''' panel and stores the folder back on the definition row.
''' </summary>
Public Class frmScottishWidows

    ''' <summary>
    ''' Set True only at the end of Populate, so selection changes raised while the combo boxes are
    ''' being filled do not trigger a pay-period reload; if Populate throws first, it stays False.
    ''' </summary>
    Dim mblnPopulated As Boolean = False
    ''' <summary>
    ''' Kept for the life of the form. It is cleared at the start of each export, so only that
    ''' export's messages are shown with its results.
    ''' </summary>
    Dim mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
    ''' <summary>
    ''' Settings row for the "SCOTTISHWIDOWS" definition: the first row returned by the lookup, or a
    ''' new row built from the data table when the lookup fails. Export writes the folder into it
    ''' and saves it after a successful export.
    ''' </summary>
    Dim mdrPensionExport As DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportRow




#Region " Form Events"

#Region "FormLoad"
    ''' <summary>
    ''' The dirty handler is attached only after Initialise has filled the controls and set their
    ''' selections.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim lobjDesign As New NORMEVEX.Design.clsDesign
        ' The handler is built around pnlFooter but is not applied to the form until after
        ' population.
        Dim lobjDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try

            'Apply the design to this form.
            lobjDesign.SetFormDesign(Me)

            DisplayFormIcon(Me)

            Initialise()

            lobjDirtyHandler.SetDirtyHandler(Me)

        Catch exExcep As Exception
            gobjMessage.DisplayExceptionError(exExcep)
        End Try

    End Sub
#End Region


#End Region

#Region "Methods"

#Region "Populate"
    ''' <summary>
    ''' The value returned is the last lookup's result, from the export-definition lookup, so a
    ''' failed pay-frequency lookup does not show up in it.
    ''' </summary>
    Private Function Populate()

        Dim blnPass As Boolean = True

        Dim lobjcboComboBox As NORMEVEX.clsComboBox
        Dim lobjLUPayFrequency As New BRASAVEL.clsLUPayFrequency
        Dim ldstxLUPayFrequencyMostPopularPayFrequency As New DORVAVO.Datasets.Extended.dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable
        Dim lrowxLUPayFrequencyMostPopularPayFrequency As DORVAVO.Datasets.Extended.dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyRow
        Dim lenmPayFrequency As GalneRen.Payroll.Enums.PayFrequency


        Dim lobjPensionExport As New BRASAVEL.clsPensionExport
        Dim ldstPensionExport As New DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportDataTable


        Try


            ''Pension Collection box
            lobjcboComboBox = New NORMEVEX.clsComboBox

            lobjcboComboBox.cboControl = cboPensionFund

            ' Only funds for the current company whose beneficiary is "Scottish Widows" are
            ' listed.
            lobjcboComboBox.PopulatePensionFundsByBeneficiaryForCompany(lobjcboComboBox, "Scottish Widows", gobjGlobalData.CurrentCompany.PKCompany)


            'Pay Frequency
            lobjcboComboBox = New NORMEVEX.clsComboBox
            lobjcboComboBox.cboControl = cboPayFrequency
            lobjcboComboBox.PopulateLUPayFrequencys(lobjcboComboBox)

            ' On success the first row's pay-frequency key is selected; on failure the combo keeps
            ' whatever selection filling it left.
            blnPass = lobjLUPayFrequency.GetMostPopularPayFrequency(ldstxLUPayFrequencyMostPopularPayFrequency, gobjGlobalData.CurrentCompany.PKCompany)

            If blnPass Then
                lrowxLUPayFrequencyMostPopularPayFrequency = ldstxLUPayFrequencyMostPopularPayFrequency.Rows(0)
                cboPayFrequency.SelectedValue = lrowxLUPayFrequencyMostPopularPayFrequency.lngFKLUPayFrequency
            End If

            ' This conversion is done here because the change handler skips its own reload while
            ' mblnPopulated is still False.
            lobjLUPayFrequency.GetEnumFromPK(lenmPayFrequency, cboPayFrequency.SelectedValue)

            PopulateAndSetPayPeriod(lenmPayFrequency)

            ' When no definition is found, a new row named "SCOTTISHWIDOWS" is prepared and the
            ' path defaults to a "Pension Exports" folder under the current working directory.
            blnPass = lobjPensionExport.GetPensionExportByDefinitionName("SCOTTISHWIDOWS", ldstPensionExport)

            If blnPass Then
                mdrPensionExport = ldstPensionExport.Rows(0)
                txtExportPath.Text = mdrPensionExport.strExportFolder
            Else
                mdrPensionExport = ldstPensionExport.NewRow

                mdrPensionExport.strFileDefinitionName = "SCOTTISHWIDOWS"
                txtExportPath.Text = System.Environment.CurrentDirectory.ToString & "\Pension Exports\"
            End If

            mblnPopulated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Populate = blnPass

    End Function

    ''' <summary>
    ''' Refills cboPayPeriod for the given frequency, then selects the popular period for the
    ''' current company and that frequency. It is shared by Populate and the pay-frequency change
    ''' handler, and it always returns True.
    ''' </summary>
    Private Function PopulateAndSetPayPeriod(ByVal venmPayFrequency As GalneRen.Payroll.Enums.PayFrequency)

        Dim blnPass As Boolean = True
        Dim lcboPayPeriods As NORMEVEX.clsComboBox

        'Pay Period 
        Dim lstrSelection As New GalneRen.Payroll.clsSelection

        lcboPayPeriods = New NORMEVEX.clsComboBox
        lcboPayPeriods = New NORMEVEX.clsComboBox
        lcboPayPeriods.cboControl = cboPayPeriod
        lcboPayPeriods.PopulatePayPeriods(lcboPayPeriods, venmPayFrequency, Nothing)

        ' A new wrapper is bound to the same combo for the selection step, using a selection
        ' object that carries the company key and frequency.
        lcboPayPeriods = New NORMEVEX.clsComboBox
        lcboPayPeriods.cboControl = cboPayPeriod
        lstrSelection.intFKCompany = gobjGlobalData.CurrentCompany.PKCompany
        lstrSelection.enmPayFrequency = venmPayFrequency

        lcboPayPeriods.SetPopularPayPeriod(lcboPayPeriods, lstrSelection)


        Return blnPass

    End Function

    ''' <summary>
    ''' Always returns True; Populate's result is not checked.
    ''' </summary>
    Private Function Initialise()

        Dim blnPass As Boolean = True

        Try

            DisplayFormIcon(Me)

            Populate()

            EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnPass

    End Function

    ''' <summary>
    ''' Starts with the notification panel hidden and the selection panel shown.
    ''' </summary>
    Private Function EnableControls()

        Dim blnPass As Boolean = True

        Try

            pnlNotification.Visible = False
            pnlSelection.Visible = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnPass

    End Function
#End Region

#Region "ControlEvents"
#Region "cboPayFrequency_SelectedIndexChanged"
    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
        Dim lenmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim lobjLUPayFrequency As New BRASAVEL.clsLUPayFrequency

        Try

            ' Ignores the change events raised while Populate fills and selects cboPayFrequency.
            If mblnPopulated Then
                lobjLUPayFrequency.GetEnumFromPK(lenmPayFrequency, cboPayFrequency.SelectedValue)
                PopulateAndSetPayPeriod(lenmPayFrequency)
            End If


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Builds the export, saves the file and reports through a notification panel. The return value
    ''' is the export call's result, or True when no path was given.
    ''' </summary>
    Private Function Export() As Boolean
        Dim blnPass   As Boolean = True
        Dim lintRowsAffected As Integer
        Dim lobjPensionExport As New NorteTor.clsPensionExport
        Dim llsText As New List(Of String)
        Dim llsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
        Dim llsSharedMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim lstrFileName As String = ""
        Dim lstrFilePath As String = ""
        Dim lobjSharedIO As New GalneRen.Generic.clsIO
        Dim lobjBLLMessage As New BRASAVEL.clsBLLMessage
        Dim lobjNotificationPanel As NORMEVEX.clsNotificationPanel
        Dim lobjBLLPensionExport As New BRASAVEL.clsPensionExport

        Try
            ' The form-level list is reused, so it is cleared first to keep only this export's
            ' messages.
            mlsBLLMessage.Clear()

            lobjNotificationPanel = New NORMEVEX.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, Me)
            lobjNotificationPanel.ctrlParent = Me
            lobjNotificationPanel.pnlControl = pnlNotification
            lobjNotificationPanel.intWidth = Me.Width
            lobjNotificationPanel.blnScrollBar = False

            'Set the name and path we expect to get from the output.
            lstrFileName = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & cboPensionFund.Text & "_" & cboPayFrequency.Text & "_" & cboPayPeriod.Text & "_" & DateTime.Now.ToString("ddMMyy-HHmmss") & ".csv"

            ' An empty path adds an error message and skips the export and the settings save.
            If txtExportPath.Text <> "" Then
                ' A "/" is appended unless the path already ends with one. For example,
                ' "C:\Exports" becomes "C:\Exports/".
                If txtExportPath.Text.Chars(txtExportPath.Text.Length - 1) <> "/" Then
                    lstrFilePath = txtExportPath.Text & "/"
                Else
                    lstrFilePath = txtExportPath.Text
                End If

                ' This name replaces the one built above. It is company, frequency, period, fund
                ' and "_ScottishWidows_", then a day-month-year and time-to-seconds stamp.
                lstrFileName = gobjGlobalData.CurrentCompany.CompanyName.ToString & "_" & cboPayFrequency.Text & "_" & cboPayPeriod.Text & "_" & cboPensionFund.Text & "_ScottishWidows_" & DateTime.Now.ToString("ddMMyy-HHmmss") & ".csv"

                ' The CSV lines are collected into llsText, and the export's messages go into
                ' mlsBLLMessage.
                blnPass = lobjPensionExport.ExportScottishWidows(gobjGlobalData.CurrentCompany.PKCompany, cboPensionFund.SelectedValue, cboPayFrequency.SelectedValue, cboPayPeriod.Text, False, llsText, mlsBLLMessage)

                If blnPass Then
                    ' The name is cleaned for use as a file name before saving. Save messages are
                    ' then converted and placed ahead of the export messages in the list shown.
                    GalneRen.Generic.clsIO.SaveTextFile(lstrFilePath, GalneRen.Generic.clsIO.CleanStringForFileName(lstrFileName), GalneRen.Generic.Enums.FileExtension.Csv, llsText, llsSharedMessage)
                    lobjBLLMessage.ConvertSharedMessageToBLLMessage(llsSharedMessage, llsBLLMessage)
                    llsBLLMessage.AddRange(mlsBLLMessage)
                    pnlNotification.Visible = True
                    lobjNotificationPanel.Show("Successfully exported file.", llsBLLMessage)

                    ' The folder is stored only after a successful export, and blnUseStaffNo is
                    ' always set False.
                    mdrPensionExport.strExportFolder = txtExportPath.Text
                    mdrPensionExport.blnUseStaffNo = False
                    ' SaveRow adds its messages to llsBLLMessage after the panel has already shown
                    ' that list.
                    lobjBLLPensionExport.SaveRow(mdrPensionExport, lintRowsAffected, llsBLLMessage)
                Else
                    pnlNotification.Visible = True
                    lobjNotificationPanel.Show("An error has occured during the export process.", mlsBLLMessage)
                End If
            Else
                mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("No export path has been provided.", BRASAVEL.clsEnum.enmMessageType.Error))
                pnlNotification.Visible = True
                lobjNotificationPanel.Show("An error has occured during the export process.", mlsBLLMessage)
            End If

        Catch exDirectoryNotFound As System.IO.DirectoryNotFoundException
            mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("Invalid export path provided.", BRASAVEL.clsEnum.enmMessageType.Error))
            lobjNotificationPanel.Show("An error has occured during the export process.", mlsBLLMessage)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


        Return blnPass

    End Function

#End Region

#Region "btnAction_Click"
    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        Export()
    End Sub
#End Region

#Region "btnClose_Click"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region "lnkNotificationClose"
    ''' <summary>
    ''' Hides the notification panel and shows the selection area underneath again.
    ''' </summary>
    Private Sub lnkNotificationClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotificationClose.LinkClicked
        pnlNotification.Hide()
        pnlNotification.Visible = False
    End Sub
#End Region

#Region "lnkNotificationDetails_LinkClicked"
    Private Sub lnkNotificationDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotificationDetails.LinkClicked

    End Sub
#End Region

#Region "btnSelectLocation_Click"
    ''' <summary>
    ''' The browser opens at the current path. The dialog result is not checked, so the text box
    ''' takes whatever SelectedPath holds once the dialog closes.
    ''' </summary>
    Private Sub btnSelectLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectLocation.Click
        Dim lobjBrowse As FolderBrowserDialog

        Try
            lobjBrowse = Browse

            lobjBrowse.SelectedPath = txtExportPath.Text

            lobjBrowse.ShowDialog()

            txtExportPath.Text = lobjBrowse.SelectedPath

            lobjBrowse = Nothing

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
#End Region
End Class
