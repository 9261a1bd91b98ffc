' Lets the user edit an email subject and body and insert placeholder text from a list into
' whichever of the two boxes last had focus. The caller sets EmailSubject, EmailBody, CompanyEmail
' and DefaultCompany before showing the form. Load runs Initialise, which wires the background
' worker, copies the properties into the text boxes and shows the all-companies button only for
' the default company. That button starts the worker, which writes both texts to every company,
' while the completion handler updates the status controls. The edited texts return to the
' properties only through the Close button.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Security
Imports System.ComponentModel

Friend Class frmConfigureEmailMessage
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmConfigureEmailMessage"
    ''' <summary>
    ''' Errors whose source equals this value have the source replaced with the routine name before
    ''' being re-raised or shown.
    ''' </summary>
    Private Const mstrNORSAVEL As String = gstr_PROJECT_NAME
    Const mbln_DEBUG_MODE As Boolean = False

    Private Const mstr_DATE_MASK As String = "##/##/####"
    Private Const mlng_GLCODE_MAXLEN As Integer = 16

    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum
    ''' <summary>
    ''' 1 means the subject box and 2 means the message box. The GotFocus handlers set it,
    ''' InsertPlaceholder reads it, and PopulateForm starts it at 1 so the subject is the target
    ''' before either box gets focus.
    ''' </summary>
    Private mlngLastMsgTxtWithFocus As Integer


    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean
    Private mlngModificationMode As qgModificationModeEnum

    Private mstrConnection As String = gobjGlobalData.ConnectionString

    Dim data As DataSet = New DataSet()
    Dim connection As SqlConnection
    Dim masterDataAdapter As SqlDataAdapter
    Dim commandbuilder As SqlCommandBuilder

    ''' <summary>
    ''' Created with the form, but its handlers are attached only in BackgroundWorkerSetup, so that
    ''' must run once before RunWorkerAsync.
    ''' </summary>
    Dim bw As BackgroundWorker = New BackgroundWorker()

    Private mblnCompanyEmail As Boolean
    Private mstrEmailSubject As String
    Private mstrEmailBody As String
    Private mblnDefaultCompany As Boolean


    ''' <summary>
    ''' Read on the worker thread to choose which pair of company fields receives the texts.
    ''' </summary>
    Public Property CompanyEmail() As Boolean
        Get
            CompanyEmail = mblnCompanyEmail
        End Get
        Set(ByVal Value As Boolean)
            mblnCompanyEmail = Value
        End Set

    End Property
    ''' <summary>
    ''' When True, EnableControls shows the button that pushes the texts to all companies.
    ''' </summary>
    Public Property DefaultCompany() As Boolean
        Get
            DefaultCompany = mblnDefaultCompany
        End Get
        Set(ByVal Value As Boolean)
            mblnDefaultCompany = Value
        End Set

    End Property
    ''' <summary>
    ''' Read by PopulateForm on load and overwritten only by btnClose_Click, so closing the form any
    ''' other way leaves the caller's value unchanged.
    ''' </summary>
    Public Property EmailBody() As String
        Get
            EmailBody = mstrEmailBody
        End Get
        Set(ByVal Value As String)
            mstrEmailBody = Value
        End Set

    End Property
    Public Property EmailSubject() As String
        Get
            EmailSubject = mstrEmailSubject
        End Get
        Set(ByVal Value As String)
            mstrEmailSubject = Value
        End Set

    End Property
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property
    Public Property ModificationMode() As qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property
    ''' <summary>
    ''' Populated stays False until every step succeeds. An error is re-raised to the Load handler
    ''' with its source relabelled.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel
        Populated = False

        DisplayFormIcon(Me)

        AdjustFormControls(Me)

        ' INITIALISE BACKGROUND WORKER
        BackgroundWorkerSetup()
        ' POPULATE THE ON SCREEN CONTROLS
        PopulateForm()
        ' ENABLE CONTROLS FOR THE INITIAL EVENT
        EnableControls()
        ' INDICATE THAT THE FORM HAS BEEN POPULATED

        Populated = True

        Exit Function

ErrLabel:
        With Err()

            If UCase(.Source) = mstrNORSAVEL Then
                .Source = mstr_MODULE_NAME & ".Initialise"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Function BackgroundWorkerSetup() As Object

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
    ''' Setting SelectedIndex to 0 needs at least one placeholder in the list, otherwise the
    ''' assignment raises an error that is re-raised. Selecting the first item means the add button
    ''' has something to insert before the user picks one.
    ''' </summary>
    Private Sub PopulateForm()
        On Error GoTo ErrLabel
        Populated = False

        AdjustFormControls(Me)

        btnAddPlaceholder_event.Height = 27

        mlngLastMsgTxtWithFocus = 1

        lstPlaceholders.SelectedIndex = 0
        txtMessage.Text = mstrEmailBody
        txtSubject.Text = mstrEmailSubject

        Populated = True

        Exit Sub

ErrLabel:
        With Err()

            If UCase(.Source) = mstrNORSAVEL Then
                .Source = mstr_MODULE_NAME & ".PopulateForm"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Copies the boxes back before closing so the caller can read the edited texts from EmailBody
    ''' and EmailSubject.
    ''' </summary>
    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        mstrEmailBody = txtMessage.Text
        mstrEmailSubject = txtSubject.Text
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is stored to undo, so the result is True whenever no error is raised.
    ''' </summary>
    Public Function ModificationUndo() As Object
        ' Purpose : Undo changes made to this object since the edit mode was entered.
        ' Inputs  : None
        ' Outputs : True if successful.
        On Error GoTo ErrLabel

        ModificationUndo = True

        Exit Function

ErrLabel:
        With Err()

            If UCase(.Source) = mstrNORSAVEL Then
                .Source = mstr_MODULE_NAME & ".ModificationUndo"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ' QRS0183.14 -
    ' New function to set the enabled state of controls according to the form state
    Private Function EnableControls() As Boolean
        ' Purpose : Set the enabled state (and other control properties) according to the
        '           current environment.
        ' Inputs  : None
        On Error GoTo ErrLabel

        If mblnDefaultCompany = True Then
            btnSetAllCompanies_event.Visible = True
        Else
            btnSetAllCompanies_event.Visible = False
        End If


        Exit Function

ErrLabel:
        With Err()

            If UCase(.Source) = mstrNORSAVEL Then
                .Source = mstr_MODULE_NAME & ".EnableControls"
            End If

            ' Unlike Initialise, this shows the error rather than re-raising it, so loading
            ' carries on with the button in its designer state.
            DisplayErrorMessage(Err)
        End With


    End Function
    Private Sub btnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With Err()

            If UCase(.Source) = mstrNORSAVEL Then
                .Source = mstr_MODULE_NAME & ".btnSave_Click"
            End If

            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub btnConfigureLink_c_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With Err()

            If UCase(.Source) = mstrNORSAVEL Then
            End If

            DisplayErrorMessage(Err)
        End With
    End Sub
    Private Sub btnAddPlaceholder_event_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddPlaceholder_event.Click
        InsertPlaceholder()
    End Sub
    Private Sub lstPlaceholders_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstPlaceholders.MouseDoubleClick
        InsertPlaceholder()
    End Sub
    Private Sub txtMessage_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMessage.GotFocus

        mlngLastMsgTxtWithFocus = 2

    End Sub
    Private Sub txtSubject_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSubject.GotFocus

        mlngLastMsgTxtWithFocus = 1


    End Sub

    ''' <summary>
    ''' Inserts the selected list item at the caret of the target box. Any selected text in that box
    ''' is kept, not replaced. For example, subject "Dear " with the caret at 5 and item "X" becomes
    ''' "Dear X". Values other than 1 or 2 insert nothing.
    ''' </summary>
    Private Function InsertPlaceholder() As Boolean

        If mlngLastMsgTxtWithFocus = 1 Then
            txtSubject.Text = txtSubject.Text.Insert(txtSubject.SelectionStart, CStr(lstPlaceholders.SelectedItem))
        ElseIf mlngLastMsgTxtWithFocus = 2 Then
            txtMessage.Text = txtMessage.Text.Insert(txtMessage.SelectionStart, CStr(lstPlaceholders.SelectedItem))
        End If

        Return True
    End Function
    Private Sub frmConfigureEmailMessage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Initialise()

    End Sub
    Private Sub btnSetAllCompanies_event_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetAllCompanies_event.Click

        ' The texts are captured here on the UI thread because the worker must not read the
        ' controls itself.
        Dim args As Object = New String() {txtMessage.Text, txtSubject.Text}

        On Error GoTo ErrorLabel

        ' Hiding the button stops a second click from calling RunWorkerAsync while the worker is
        ' busy, which would raise an InvalidOperationException.
        btnSetAllCompanies_event.Visible = False

        imgLoading.Visible = True
        lblAction_h2.Visible = True
        lblAction_h2.Text = "Retrieving Companies....."
        ' Lets the label and loading image repaint before the worker starts.
        Application.DoEvents()

        bw.RunWorkerAsync(args)


        Exit Sub

ErrorLabel:

        With Err()

            If UCase(.Source) = mstrNORSAVEL Then
            End If

            DisplayErrorMessage(Err)
        End With
    End Sub
    ''' <summary>
    ''' Runs on a worker thread and touches no controls. Each company is updated in turn. An
    ''' exception stops the loop, leaves earlier updates in place, and is rethrown so it arrives in
    ''' bw_Completed as e.Error.
    ''' </summary>
    Private Sub bw_Work(ByVal sender As Object, _
ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim bw2 As BackgroundWorker = CType(sender, _
        BackgroundWorker)
        Dim objCos As New VELRERIX.clsCompanys
        ' This instance is replaced by each item of the loop below.
        Dim objCo As New VELRERIX.clsCompany
        Dim strTexts As String() = CType(e.Argument, String())

        Try

            ' When the selection returns False, no company is changed and the worker ends
            ' normally.
            If gobjVELRERIX.TorteTecSelectCompanies(objCos) Then

                For Each objCo In objCos.CollectionObj

                    If CompanyEmail = True Then

                        objCo.CompanyEmailMessage = strTexts(0)
                        objCo.CompanyEmailSubject = strTexts(1)
                    Else
                        objCo.EmailMessage = strTexts(0)
                        objCo.EmailSubject = strTexts(1)

                    End If

                    gobjVELRERIX.TorteTecUpdateEntity("Company", objCo)

                Next
            End If

        Catch ex As Exception
            Throw
        End Try

        Return

    End Sub
    ''' <summary>
    ''' Swaps in the animated image when progress is reported.
    ''' </summary>
    Private Sub bw_Progress(ByVal sender As Object, _
    ByVal e As ProgressChangedEventArgs)

        Try
            imgLoading.Image = My.Resources.AnimatedLoadingPurple_30x30

            Return
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub
    ''' <summary>
    ''' Runs on the thread that started the worker, here the UI thread, so the controls can be
    ''' updated directly. On error, the image and label are hidden and the exception is shown. On
    ''' success, the label stays visible with the done text. The all-companies button stays hidden
    ''' in both cases.
    ''' </summary>
    Private Sub bw_Completed(ByVal sender As Object, _
ByVal e As RunWorkerCompletedEventArgs)
        Try

            If e.Error IsNot Nothing Then
                imgLoading.Visible = False
                lblAction_h2.Visible = False
                gobjMessage.DisplayExceptionError(e.Error)
                Return
            End If

            lblAction_h2.Text = "All Companies Updated"
            imgLoading.Visible = False

            Return

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub
End Class
