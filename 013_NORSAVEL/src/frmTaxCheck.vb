' Shows payments whose tax was calculated incorrectly and lets the user export them to a CSV file.
' On load, Initialise styles the form, sets up the grid and notification panel, then calls
' Populate, which calls PopulateDGV to refill the shared table mdtPayCheckTax and the grid before
' setting the explanation text and a default export path. Export checks the path with ValidateForm
' and writes that same table to CSV. The outcome is reported through the notification panel, using
' the messages gathered in mlsBLLMessage. Closing can record a flag in the execution log when the
' do-not-show box is ticked.
Imports BRASAVEL

Public Class frmTaxCheck

#Region " Variable Declarations "

    ''' <summary>
    ''' Holds the messages for one export. Export replaces it with a new list first, and
    ''' ValidateForm and ExportToCSV add to it before the notification shows it.
    ''' </summary>
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    Private mobjNotification As NORMEVEX.clsNotificationPanel
    ''' <summary>
    ''' The single table shared by the form: PopulateDGV fills it, Populate counts its rows and
    ''' Export writes it out, so the export holds every loaded row, not only the rows selected in
    ''' the grid.
    ''' </summary>
    Private mdtPayCheckTax As New DORVAVO.Datasets.Extended.dstxPayCheckTax.spxSelectCheckTaxForAllEmployeesDataTable
#End Region

    ' Purpose:      Initialises the form
    ' Parameters:   None
    '
    Private Function Initialise() As Object
        Dim blnSuccess As Boolean = True
        Dim objDesign As New NORMEVEX.Design.clsDesign()
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try
            objDesign.SetFormDesign(Me)

            dgv.ScrollBars = ScrollBars.Both
            dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgv.MultiSelect = True

            ' Export calls Show on this panel, so it must be created here during Load before any
            ' export can run; the panel stays hidden until then.
            mobjNotification = New NORMEVEX.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, Me)
            pnlNotification.Visible = False

            Populate()

            ' Attached only after Populate has filled the grid and text boxes.
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess
    End Function

   
    ' Purpose:      Populates the form using the underlying controls
    ' Parameters:   None
    '
    Private Function Populate() As Object
        Dim blnSuccess As Boolean = True

        Dim intRecordsFound As Integer
        Dim strText As String

        Dim SupportPhone As String = "01632 960000"

        Try
            PopulateDGV()

            intRecordsFound = mdtPayCheckTax.Rows.Count

            ' Picks the support number that goes into the message; every other variant keeps the
            ' default set above.
            If gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantAlderia Then 'ALDERIA Software variant
                SupportPhone = "01632 960111"
            End If

            strText = "Payments have been found where tax has been incorrectly calculated. " & _
                        "These payments are displayed below. " & _
                        "The tax will be corrected in the following period (this includes the tax paid to date). " & _
                        "Should you wish, you can back-process and re-process the payment, which will fix the issue in the current pay period. " & _
                        "If you require any assistance, please call our support team on " & SupportPhone & "."

            lblRecordsAffected.Text = strText

            ' Default export target is Datafiles\TaxCheck.csv under the application folder; the
            ' user can overwrite it by typing or with btnSelectFile.
            txtExportFile.Text = My.Application.Info.DirectoryPath & "\Datafiles\TaxCheck.csv"


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess
    End Function

    'Purpose:       Populates the DGV
    'Parameters:    None
    '
    Private Function PopulateDGV() As Object
        Dim blnSuccess As Boolean = True
        Dim lobjDataGridView As New NORMEVEX.clsDataGridView
        Dim lobjPay As New BRASAVEL.clsPay
        Dim dt As New DORVAVO.Datasets.Extended.dstxPayCheckTax.spxSelectCheckTaxForAllEmployeesDataTable

        Try

            ' Emptied first so that filling it again does not add the same rows twice.
            mdtPayCheckTax.Clear()

            lobjDataGridView.dgvControl = dgv
            ' The helper is given both the grid and the shared table, and the rest of the form
            ' reads the rows from mdtPayCheckTax afterwards.
            lobjDataGridView.PopulateTaxCheck(lobjDataGridView, mdtPayCheckTax)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess
    End Function

    'Purpose:       Export data to file
    'Parameters:    None
    '
    Private Function Export() As Object
        Dim blnSuccess As Boolean = True
        Dim intCompaniesToExportCount As Integer
        Dim objExport As BRASAVEL.clsExport
        Dim strPKExportFileLogging As String = ""
        Dim strPKCompanies As String = ""
        Dim dteStartTime, dteEndTime As DateTime
        Dim lobjEmployee As New BRASAVEL.clsEmployee
        Dim strFilenamePath As String
        intCompaniesToExportCount = 0
        objExport = New BRASAVEL.clsExport
        strFilenamePath = ""

        Try

            ' A new list each time, so a failed earlier export does not leave its messages in this
            ' report.
            mlsBLLMessage = New List(Of clsBLLMessage)

            'validate the data, is there a file given
            If Me.ValidateForm(intCompaniesToExportCount) = True Then

                ' The path is used as typed; the only check made is that it is not blank.
                strFilenamePath = txtExportFile.Text

                ' ExportToCSV reports success as a Boolean and adds its messages to the list; both
                ' results are shown through the same panel with those messages attached.
                If objExport.ExportToCSV(mdtPayCheckTax, strFilenamePath, mlsBLLMessage) = True Then
                    'success
                    mobjNotification.Show("Successfully exported file.", mlsBLLMessage)
                Else
                    'failed
                    mobjNotification.Show("An error has occured during the export process.", mlsBLLMessage)
                End If

            Else
                'invalid data
                mobjNotification.Show("An error has occured during the export process.", mlsBLLMessage)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess
    End Function

    'purpose:       calculate the number of companies that are selected to be exported
    'Parameters:    Pass by reference the string of companies that is comma delimited
    '               that will be passed to the export procedure for database usage
    Private Function CompaniesToExportCount(ByRef rstrPKCompanies As String) As Integer

        Dim currentRow As DataGridViewRow
        Dim intCount As Integer
        Dim strPKCompany As String

        ' Reset so the caller never gets a list left over from an earlier call.
        rstrPKCompanies = ""
        strPKCompany = ""
        intCount = 0
        Try

            ' A row counts when its colSelect cell holds any value, even False. For example, three
            ' rows with True, Nothing and False give a count of 2 and a string such as "5,9," with
            ' a trailing comma.
            For Each currentRow In dgv.Rows
                If Not currentRow.Cells("colSelect").Value Is Nothing Then
                    strPKCompany = currentRow.Cells("lngPKCompany").Value.ToString()
                    rstrPKCompanies = rstrPKCompanies & strPKCompany & ","
                    intCount = intCount + 1
                End If
            Next

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return intCount

    End Function

    'purpose:       validates the form
    'Parameters:    Companies to export
    Private Function ValidateForm(ByVal vintCompaniesToExportCount As Integer) As Boolean

        Dim blnSuccess As Boolean = True
        Dim lstrBLLMessage As New List(Of clsBLLMessage)
        Dim mblnRunningServer As Boolean = False
        ValidateForm = False

        Try

            'default validation
            If txtExportFile.Text.Trim() = "" Then
                ' The message goes into the shared mlsBLLMessage list, so Export's "error"
                ' notification shows this reason; a path of only spaces also fails.
                mlsBLLMessage.Add(New clsBLLMessage("Export error", "", "An export file must be specified", clsEnum.enmMessageType.Information))
                blnSuccess = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess

    End Function

    'purpose:       gets the export filename
    Private Function GetExportFilename() As String

        Dim ofd As New SaveFileDialog()
        Dim folder As String = ""

        GetExportFilename = ""
        Try
            With ofd
                .Title = "Specify export file"
                .InitialDirectory = ""
                ' Only .csv files are offered, and DefaultExt adds the extension when the user
                ' types a name without one.
                .Filter = "CSV|*.csv"
                .DefaultExt = ".csv"

                ' On Cancel this returns "", which btnSelectFile_Click ignores, so txtExportFile
                ' keeps its current path.
                If .ShowDialog() = DialogResult.OK Then

                    folder = .FileName

                End If
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        Finally
            ' Runs even when ShowDialog throws, so the dialog is disposed on every path.
            ofd.Dispose()
        End Try

        Return folder

    End Function

#Region "Event handlers"

    Private Sub frmTaxCheck_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Initialise()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click

        Dim lintPKExecutionLog As Integer
        Dim lobjExecutionLog As New BRASAVEL.clsExecutionLog
        Dim llstrBLLMessage As New List(Of BRASAVEL.clsBLLMessage)

        Try

            If Me.chkDoNotShowFormAgain.Checked Then
                ' Saves the key "#TaxCheckDoNotShowForm" to the execution log before the form
                ' closes; any messages from the save go to a local list and are never shown.
                lobjExecutionLog.SaveRow("#TaxCheckDoNotShowForm", lintPKExecutionLog, llstrBLLMessage)
            End If

            Me.Close()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        Try
            Export()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        Try
            Dim strFile As String = GetExportFilename()
            ' An empty result means the dialog was cancelled, so the current path stays.
            If strFile <> "" Then
                txtExportFile.Text = strFile
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region


End Class
