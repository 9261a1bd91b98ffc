' Runs a two-step wizard that links the current company's pension scheme to Pension Sync, using
' two background workers so the form stays responsive. The caller sets the scheme reference and
' beneficiary type before the form loads, because Load reads them to look up the sync destination
' and fill the labels. The first Submit runs the scope worker, which asks for an authorisation
' URL. Next then either shows step two, where the user can open that URL, or goes straight to the
' final Submit. The final Submit runs the credentials worker. Both workers share the message list
' and the status text with their UI-thread handlers, and signal failure by setting Cancel.
Imports System.ComponentModel
Imports NORMEVEX.Design

Public Class frmActivatePensionSyncPension


    'declare background worker threads for our processes
    Private bw_Scope As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Sends the company credentials on the final Submit, once step one is no longer visible.
    ''' </summary>
    Private bw_Credentials As New System.ComponentModel.BackgroundWorker

    'objects for bll access 
    Private mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
    ''' <summary>
    ''' Written by a worker just before ReportProgress so the progress handler can show it as the
    ''' loading panel's message.
    ''' </summary>
    Private mstrCurrentProcess As String
    ''' <summary>
    ''' Passed to the scope call and later tested by btnNext_Click; VB string comparison treats
    ''' Nothing as equal to "", so an unset URL also skips step two.
    ''' </summary>
    Private mstrAuthorizationURL As String
    ''' <summary>
    ''' Looked up once at load and passed to the credentials submission, so that submission depends
    ''' on the lookup in PopulatePensionDetails.
    ''' </summary>
    Private mstrPensionSyncDest As String

    'class level variables to store what we pass through
    Private mlngPKBeneficiaryType As Integer

    Private mstrSchemeReference As String


#Region "Properties"

    ''' <summary>
    ''' Copied into its label once during Load, but the credentials worker reads the field when it
    ''' runs, so a later change affects the submission and not the label.
    ''' </summary>
    Public Property strSchemeReference() As String
        Get
            Return mstrSchemeReference
        End Get
        Set(ByVal value As String)
            mstrSchemeReference = value
        End Set
    End Property


    ''' <summary>
    ''' Only used during Load to look up the Pension Sync destination, so it must be set before the
    ''' form is shown.
    ''' </summary>
    Public Property lngPKBeneficiaryType() As Integer
        Get
            Return mlngPKBeneficiaryType
        End Get
        Set(value As Integer)
            mlngPKBeneficiaryType = value
        End Set
    End Property


#End Region

#Region "Form And Control Events"

    ''' <summary>
    ''' Applies the design and then Initialise; an exception is shown to the user rather than
    ''' stopping the form from opening.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '**********************************************************************
        '   Form Load.
        '**********************************************************************
        Dim objFormDesign As New clsDesign
        Dim objFooterPanelDirtyHandler As New NORMEVEX.clsDirtyHandler(Me.pnlFooter)

        Try

            '   Set the form design
            objFormDesign.SetFormDesign(Me)

            'call the form icon setter
            DisplayFormIcon(Me)

            '   Initialise the form.
            Initialise()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub


    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        '**********************************************************************
        '   Submit button click.
        '**********************************************************************
        Dim objFormDesign As New clsDesign

        Try
            ' The visible panel tells which phase the form is in: step one visible means the
            ' authorisation has not been fetched; once Next hides step one, Submit sends the
            ' credentials instead.
            If pnlStep1.Visible = True Then
                bw_Scope.RunWorkerAsync()
            Else
                bw_Credentials.RunWorkerAsync()
            End If

        Catch ex As Exception

        End Try

    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        '**********************************************************************
        '   Cancel button click.
        '**********************************************************************
        Me.Close()

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        '**********************************************************************
        '   Next button Click.
        '**********************************************************************
        Try
            If Me.pnlStep1.Visible = True Then
                ' Example: if the scope run left the URL empty, step one is hidden and Submit
                ' replaces Next, so the next click goes to the credentials worker without showing
                ' step two.
                If mstrAuthorizationURL <> "" Then
                    Me.pnlStep1.Visible = False
                    Me.pnlStep2.Visible = True
                Else
                    Me.pnlStep1.Visible = False
                    btnNext.Visible = False
                    btnSubmit.Visible = True

                End If

                ' Hides the success panel left by the scope worker's completed handler.
                LoadingPanel.Visible = False

            ElseIf Me.pnlStep2.Visible = True Then
                ' Hiding step two leaves neither step panel visible, which routes the next Submit
                ' to the credentials worker.
                Me.pnlStep2.Visible = False
                btnNext.Visible = False
                btnSubmit.Visible = True

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnVisitWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisitWebsite.Click
        '**********************************************************************
        '   Visit Website
        '**********************************************************************
        Try
            ' Process.Start hands the URL to the shell, which opens it with the system's default
            ' handler.
            Process.Start(mstrAuthorizationURL)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region " Functions"

    ''' <summary>
    ''' Reports a failure in the population step but lets loading continue; Initialise does not
    ''' inspect the returned value.
    ''' </summary>
    Private Function Populate()
        Dim lblnSuccess As Boolean = True
        Try
            PopulatePensionDetails()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return lblnSuccess
    End Function

    Private Function PopulatePensionDetails()
        Dim lblnSuccess As Boolean
        Dim objPensionSync As New NorteTor.PensionSync.clsPensionSync
        Dim objClsEnumConversion As New GalneRen.Pensions.EnumConversion.clsEnumConversion
        Dim strSyncType As String = ""
        Try

            ' Maps the beneficiary type PK to a destination name, which is both shown and kept for
            ' the credentials submission.
            mstrPensionSyncDest = objPensionSync.GetPensionSyncDestinationFromBeneficiaryTypePK(mlngPKBeneficiaryType)
            lblPensionProvider.Text = mstrPensionSyncDest

            lblSchemeRef.Text = mstrSchemeReference


        Catch ex As Exception

        End Try

        Return lblnSuccess
    End Function

    ''' <summary>
    ''' Puts the form into its first step: loading panel hidden, step one shown, step two hidden.
    ''' </summary>
    Private Function EnableControls()
        '**********************************************************************
        '   Enable Controls.
        '**********************************************************************
        Dim lblnSuccess As Boolean = True

        Try
            'ensure that the load panel is not visible
            LoadingPanel.Visible = False
            pnlStep1.Visible = True
            pnlStep2.Visible = False


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return lblnSuccess
    End Function

    ''' <summary>
    ''' Runs once per Load in this order: fill labels, set the first step, then attach the worker
    ''' handlers that Submit relies on.
    ''' </summary>
    Private Function Initialise() As Object
        Dim lblnSuccess As Boolean = True
        Try

            'call the form icon setter
            DisplayFormIcon(Me)

            Populate()

            EnableControls()

            SetupBackgroundWorker()


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return lblnSuccess
    End Function

    Private Function SetupBackgroundWorker() As Object
        Try

            ' ReportProgress throws unless WorkerReportsProgress is true, so this must be set
            ' before the worker runs.
            bw_Scope.WorkerReportsProgress = True
            bw_Scope.WorkerSupportsCancellation = True

            AddHandler bw_Scope.DoWork, AddressOf bw_Scope_Work
            AddHandler bw_Scope.ProgressChanged, AddressOf bw_Scope_ProgressChanged
            AddHandler bw_Scope.RunWorkerCompleted, AddressOf bw_Scope_RunWorkerCompleted

            bw_Credentials.WorkerReportsProgress = True
            bw_Credentials.WorkerSupportsCancellation = True

            AddHandler bw_Credentials.DoWork, AddressOf bw_Credentials_Work
            AddHandler bw_Credentials.ProgressChanged, AddressOf bw_Credentials_ProgressChanged
            AddHandler bw_Credentials.RunWorkerCompleted, AddressOf bw_Credentials_RunWorkerCompleted

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return True
    End Function
#End Region

#Region " BackgroundWorker Methods"


    Private Sub bw_Scope_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim bw As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim objPensionSync As New NorteTor.PensionSync.clsPensionSync
        Dim objAccount As New BRASAVEL.clsAccount
        Dim strIntermediaryID As String = ""
        Dim strValue As String = ""

        ' CancellationPending is checked only once, before any work starts.
        If bw_Scope.CancellationPending = True Then
            e.Cancel = True

        Else
            mlsBLLMessage.Clear()
            mstrCurrentProcess = "Submitting to Pension Sync..."
            ' ReportProgress raises ProgressChanged on the UI thread, where the loading panel
            ' shows mstrCurrentProcess; the percentage value is not used.
            bw_Scope.ReportProgress(0)

            ' The intermediary ID comes back through the argument; a False result records an error
            ' message and marks the run as failed.
            If objAccount.GetPensionSyncIntermediaryID(strIntermediaryID) = True Then

                ' Any messages this call adds to mlsBLLMessage are what the completed handler
                ' displays when Cancel is set.
                If objPensionSync.GetSchemeManagementToolAuthorisation(gobjGlobalData.CurrentCompany.PKCompany, strIntermediaryID, mstrAuthorizationURL, mlsBLLMessage) = False Then
                    e.Cancel = True
                End If

            Else
                mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("Unable to locate Pension Sync Intermediary ID", BRASAVEL.clsEnum.enmMessageType.Error))
                e.Cancel = True
            End If

        End If
    End Sub


    ''' <summary>
    ''' Touches controls, so this runs on the UI thread, unlike the DoWork handler.
    ''' </summary>
    Private Sub bw_Scope_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)

        LoadingPanel.Visible = True
        LoadingPanel.BringToFront()
        LoadingPanel.Message1 = mstrCurrentProcess
        LoadingPanel.Refresh()
        LoadingPanel.refreshControls()

    End Sub


    Private Sub bw_Scope_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        ' Cancelled here means a failure signalled by the DoWork handler, not a user cancel, so
        ' the gathered messages are shown.
        If e.Cancelled Then
            LoadingPanel.processFailed("Submission Failed")
            LoadingPanel.ErrorList = mlsBLLMessage

        Else

            ' Check the error property to see if any exceptions were thrown.
            If e.Error IsNot Nothing Then
                LoadingPanel.processFailed("Submission Failed")
                ' An unhandled exception from DoWork arrives as e.Error; its message plus the full
                ' text of any inner exception become one error entry.
                mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage(e.Error.Message.ToString & If(e.Error.InnerException IsNot Nothing, " - " & e.Error.InnerException.ToString, ""), BRASAVEL.clsEnum.enmMessageType.Error))
                LoadingPanel.ErrorList = mlsBLLMessage


            Else

                LoadingPanel.processComplete("Successfully Submitted!", "", "")

                ' Success swaps Submit for Next, so the user moves on through btnNext_Click, which
                ' reads the URL this run produced.
                btnNext.Visible = True
                btnSubmit.Visible = False

            End If

        End If
    End Sub


    Private Sub bw_Credentials_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim bw As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim objPensionSync As New NorteTor.PensionSync.clsPensionSync
        Dim objAccount As New BRASAVEL.clsAccount
        Dim strIntermediaryID As String = ""
        Dim strValue As String = ""

        If bw_Credentials.CancellationPending = True Then
            e.Cancel = True

        Else
            ' Clears the messages left by the scope run so only this submission's messages are
            ' shown.
            mlsBLLMessage.Clear()
            mstrCurrentProcess = "Submitting Credentials to Pension Sync..."
            bw_Credentials.ReportProgress(0)

            If objAccount.GetPensionSyncIntermediaryID(strIntermediaryID) = True Then
                ' Uses the scheme reference and the destination captured at load; "POST" and the
                ' two empty strings are passed as they stand.
                If objPensionSync.SubmitIntermediaryCompanyCredentialsToPensionSync(gobjGlobalData.CurrentCompany.PKCompany, strIntermediaryID, mstrSchemeReference, mstrPensionSyncDest, "POST", "", "", mlsBLLMessage) = False Then
                    e.Cancel = True
                End If
            Else
                mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage("Unable to locate Pension Sync Intermediary ID", BRASAVEL.clsEnum.enmMessageType.Error))
                e.Cancel = True
            End If

        End If
    End Sub


    Private Sub bw_Credentials_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)

        LoadingPanel.Visible = True
        LoadingPanel.BringToFront()
        LoadingPanel.Message1 = mstrCurrentProcess
        LoadingPanel.Refresh()
        LoadingPanel.refreshControls()

    End Sub


    ''' <summary>
    ''' Same outcome handling as the scope handler; on success Next reappears, but btnNext_Click
    ''' then finds neither step panel visible and changes nothing.
    ''' </summary>
    Private Sub bw_Credentials_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        If e.Cancelled Then
            LoadingPanel.processFailed("Submission Failed")
            LoadingPanel.ErrorList = mlsBLLMessage

        Else

            ' Check the error property to see if any exceptions were thrown.
            If e.Error IsNot Nothing Then
                LoadingPanel.processFailed("Submission Failed")
                mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage(e.Error.Message.ToString & If(e.Error.InnerException IsNot Nothing, " - " & e.Error.InnerException.ToString, ""), BRASAVEL.clsEnum.enmMessageType.Error))
                LoadingPanel.ErrorList = mlsBLLMessage

            Else
                LoadingPanel.processComplete("Successfully Submitted!", "", "")

                btnNext.Visible = True
                btnSubmit.Visible = False

            End If

        End If
    End Sub
#End Region


End Class
