''' <summary>
''' Generates and stores a password for each grid row passed in by the caller, as companies or as
''' employees, on a background worker so the form stays responsive. The caller fills
''' CompanySelectedRows or EmployeeSelectedRows before the user clicks Process, and the worker
''' handles the company rows whenever there are any, otherwise the employee rows. The worker passes
''' its current step to the UI through mstrCurrentProcess and ReportProgress. Per-row successes and
''' errors collect in mlsBLLMessage, which the completion handler gives to the loading panel. The
''' Load handler must run before Process because it attaches the worker's handlers.
''' </summary>
Public Class frmDataSecurityCheckPasswordGenerator

    ''' <summary>
    ''' Company rows to process; when this has any rows, bw_Work ignores the employee list.
    ''' </summary>
    Private mlsSelectedRowsCompany As New List(Of DataGridViewRow)
    Private mlsSelectedRowsEmployee As New List(Of DataGridViewRow)
    Private bw As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Written on the worker thread before each ReportProgress and read by bw_Progress on the UI
    ''' thread, so it carries the text of the row currently being handled.
    ''' </summary>
    Private mstrCurrentProcess As String = ""
    ''' <summary>
    ''' Taken from rbGenerateEmail in btnProcess_Click before the worker starts, then passed
    ''' unchanged to every generate call.
    ''' </summary>
    Private mblnEmail As Boolean = False

    ''' <summary>
    ''' Shared by this form's success and error entries and by the business calls, which receive the
    ''' same list; bw_Completed shows the whole list, so it holds messages from every processed row.
    ''' </summary>
    Private mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)

#Region "Properties"

    ''' <summary>
    ''' Replaces the whole list, so it must be set before Process is clicked for the worker to see
    ''' the rows.
    ''' </summary>
    Property CompanySelectedRows() As List(Of DataGridViewRow)
        Get
            Return mlsSelectedRowsCompany
        End Get
        Set(ByVal value As List(Of DataGridViewRow))
            mlsSelectedRowsCompany = value
        End Set
    End Property

    Property EmployeeSelectedRows() As List(Of DataGridViewRow)
        Get
            Return mlsSelectedRowsEmployee
        End Get
        Set(ByVal value As List(Of DataGridViewRow))
            mlsSelectedRowsEmployee = value
        End Set
    End Property

#End Region

#Region "Form Functions"

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '*  Declarations
        Dim objDesign As New NORMEVEX.Design.clsDesign
        ' The dirty handler is built around pnlFooter and attached to the form after the design
        ' and initialisation steps.
        Dim objDirty As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try
            ' Set up the form design - changes the colour, font etc of the controls
            objDesign.SetFormDesign(Me)

            'Sets the icon in the upper left hand corner of the screen to the TALMEVIK Icon
            DisplayFormIcon(Me)
            Initialise()

            ' Set up dirty Handler
            objDirty.SetDirtyHandler(Me)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Always returns True; any exception is shown to the user rather than returned.
    ''' </summary>
    Private Function Initialise()
        '* DECLARATIONS
        Dim blnReturn As Boolean = True

        Try
            DisplayFormIcon(Me)
            ' Attaches the worker handlers; Load runs once per form instance, so each handler is
            ' attached only once.
            BackgroundWorkerSetup()
            Populate()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    Private Function BackgroundWorkerSetup()

        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True

        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True

        AddHandler bw.DoWork, AddressOf bw_Work
        AddHandler bw.ProgressChanged, AddressOf bw_Progress
        AddHandler bw.RunWorkerCompleted, AddressOf bw_Completed

        Return True

    End Function

    ''' <summary>
    ''' Only swaps panels so the options are visible and the loading panel hidden until Process is
    ''' clicked.
    ''' </summary>
    Private Function Populate()
        '* DECLARATIONS
        Dim blnReturn As Boolean = True
        Dim strMessage As String = ""

        Try
            'hides the loading panel
            Me.LoadingPanel.Visible = False
            ' shows the options panel
            pnlOptions.Visible = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnReturn

    End Function

#End Region

#Region "Button Click Functions"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Closes the form without saving any data
        Me.Close()

    End Sub

#End Region

#Region "Background Workers"

    ''' <summary>
    ''' Runs on the worker thread; when both lists are empty it does nothing and bw_Completed
    ''' reports the run as processed. An exception rethrown here reaches bw_Completed as e.Error.
    ''' </summary>
    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        '* DECLARATIONS
        Dim clsDataGridView As New NORMEVEX.clsDataGridView

        Try

            If mlsSelectedRowsCompany.Count > 0 Then

                Company()

            ElseIf mlsSelectedRowsEmployee.Count > 0 Then

                Employee()

            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Reads each row's keys and names by column name, using the typed data table only for its
    ''' column names. blnOK is overwritten for each row, so the returned value reflects only the
    ''' last row.
    ''' </summary>
    Private Function Employee() As Boolean
        Dim blnOK As Boolean = True
        Dim clsDataGridView As New NORMEVEX.clsDataGridView
        Dim clsEmployee As New BRASAVEL.clsEmployee
        Dim drwSelectedRows As DataGridViewRow
        Dim dstEmployee As New DORVAVO.Datasets.Extended.dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable

        Try

            If mlsSelectedRowsEmployee.Count > 0 Then

                For Each drwSelectedRows In mlsSelectedRowsEmployee
                    ' A per-row Try means a failing employee adds an error message and the loop
                    ' moves on to the next row instead of ending the run.
                    Try

                    mstrCurrentProcess = "Emailing " & drwSelectedRows.Cells(dstEmployee.strForenamesColumn.ColumnName).Value & " " & drwSelectedRows.Cells(dstEmployee.strSurnameColumn.ColumnName).Value

                    ' Report the progress
                    bw.ReportProgress(10)
                    ' Passes the employee key, that employee's company key, the email flag and the
                    ' shared message list.
                    blnOK = clsEmployee.GenerateStoreAndEmailPasswordForEmployee(drwSelectedRows.Cells(dstEmployee.lngPKEmployeeColumn.ColumnName).Value, drwSelectedRows.Cells(dstEmployee.lngPKCompanyColumn.ColumnName).Value, mblnEmail, mlsBLLMessage)

                    If blnOK = True Then
                        mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("Successful", _
                                                            drwSelectedRows.Cells(dstEmployee.strCompanyNameColumn.ColumnName).Value.ToString, _
                                                            "Successfully processed password for " & drwSelectedRows.Cells(dstEmployee.strForenamesColumn.ColumnName).Value & " " & drwSelectedRows.Cells(dstEmployee.strSurnameColumn.ColumnName).Value, _
                                                            BRASAVEL.clsEnum.enmMessageType.Success))
                    End If
                    Catch ex As Exception
                        blnOK = False
                        mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage(ex.Message, BRASAVEL.clsEnum.enmMessageType.Error))
                    End Try

                Next
            End If
        Catch ex As Exception
            Throw
        End Try
        Return blnOK
    End Function

    ''' <summary>
    ''' Same flow as Employee but for company rows, passing only the company key.
    ''' </summary>
    Private Function Company() As Boolean
        Dim blnOK As Boolean = True
        Dim clsDataGridView As New NORMEVEX.clsDataGridView
        Dim clsCompany As New BRASAVEL.clsCompany
        Dim drwSelectedRows As DataGridViewRow
        Dim dstCompany As New DORVAVO.Datasets.Extended.dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable

        Try

            If mlsSelectedRowsCompany.Count > 0 Then

                For Each drwSelectedRows In mlsSelectedRowsCompany
                    ' Each company is isolated: an exception here becomes an error message and
                    ' processing continues with the next row.
                    Try

                    mstrCurrentProcess = "Emailing " & drwSelectedRows.Cells(dstCompany.strCompanyNameColumn.ColumnName).Value

                    ' Report the progress
                    bw.ReportProgress(10)
                    blnOK = clsCompany.GenerateStoreAndEmailPasswordForCompany(drwSelectedRows.Cells(dstCompany.lngPKCompanyColumn.ColumnName).Value, mblnEmail, mlsBLLMessage)

                    If blnOK = True Then
                        mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("Successful", _
                                                                            drwSelectedRows.Cells(dstCompany.strCompanyNameColumn.ColumnName).Value.ToString, _
                                                                            "Successfully processed password for " + drwSelectedRows.Cells(dstCompany.strCompanyNameColumn.ColumnName).Value.ToString, _
                                                                            BRASAVEL.clsEnum.enmMessageType.Success))
                    End If
                    Catch ex As Exception
                        blnOK = False
                        mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage(ex.Message, BRASAVEL.clsEnum.enmMessageType.Error))
                    End Try

                Next
            End If
        Catch ex As Exception
            Throw
        End Try
        Return blnOK
    End Function

    ''' <summary>
    ''' Runs on the UI thread. Because the worker may have moved on before this runs, the text shown
    ''' can belong to a later row.
    ''' </summary>
    Private Sub bw_Progress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

        Me.LoadingPanel.Message1 = mstrCurrentProcess
        Me.LoadingPanel.Refresh()
        Me.LoadingPanel.refreshControls()
    End Sub

    ''' <summary>
    ''' e.Error is set only for exceptions that escape the per-row catches, since row failures are
    ''' already recorded as messages.
    ''' </summary>
    Private Sub bw_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        '* DECLARATIONS
        Dim strMessage As String = ""
        Dim errorMessage As New BRASAVEL.clsBLLMessage

        Try
            If Not e.Error Is Nothing Then

                ' Show the error message
                Me.LoadingPanel.processFailed("Password Processing Failed")
                ' Set the title of the error list
                Me.LoadingPanel.ErrorFormTitle = "Password Processing Errors"
                ' Add the error to the messaging class
                mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage(e.Error.Message.ToString + " - " + Convert.ToString(e.Error.InnerException), BRASAVEL.clsEnum.enmMessageType.Error))
                ' Add the messages to the list of errors
                Me.LoadingPanel.ErrorList = mlsBLLMessage

            Else
                'set the list of messages returned from the BLL process
                Me.LoadingPanel.ErrorList = mlsBLLMessage
                ' Show the processed messages
                Me.LoadingPanel.processMessages("Passwords Processed")

            End If

            ' Process is hidden whether the run failed or succeeded, so a second run cannot be
            ' started from this form instance.
            btnProcess.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The email flag is fixed here, before the worker starts, so changing the radio buttons during
    ''' a run has no effect on it.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Try
            If rbGenerateEmail.Checked Then
                mblnEmail = True
            Else
                mblnEmail = False
            End If

            'sets the loading panel to visible
            Me.LoadingPanel.Visible = True
            pnlOptions.Visible = False

            ' RunWorkerAsync throws if the worker is already busy; that exception is caught and
            ' displayed below.
            bw.RunWorkerAsync()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
End Class
