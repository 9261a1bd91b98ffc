' Lets the user view and change the actual date and still-born flag of a statutory absence object,
' which must be handed in through the StatutoryAdvanced property before the form loads. Load fills
' the controls while Populated is false, so the change events raised by that filling do not mark
' the form dirty. After that, any edit sets Dirty, which enables Save. Save checks the chosen date
' against the absence's statutory start date. If it passes, the control values are written back
' into the same object and the form closes; otherwise the date is reset and the validation
' messages are shown in the notification panel.
#Region " Options "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports NORSAVEL.modDeclarations

#End Region

''' <summary>
''' Form to view/amend the advanced details of a statutory absence
''' </summary>
Friend Class frmStatutoryAdvanced

#Region " Class Constants "

    Private Const mstr_MODULE_NAME As String = "frmStatutoryAdvanced"


#End Region

#Region " Class Variables "

    Private mblnDirty As Boolean 'Set to true if any data on the screen has been changed


    ''' <summary>
    ''' Guards the change handlers: it stays false while Initialise fills the controls, so those
    ''' updates are not counted as user edits.
    ''' </summary>
    Private mblnPopulated As Boolean

    ''' <summary>
    ''' Filled by the validator during a save; a fresh list is made on each attempt so earlier
    ''' messages do not carry over.
    ''' </summary>
    Private mlsBLLError As New List(Of BRASAVEL.clsBLLMessage)

    ''' <summary>
    ''' PopulateControls reads this object on load and CopyControlsToStatutoryAdvanced writes the
    ''' edited values into it.
    ''' </summary>
    Private mobjStatutoryAdvanced As BRASAVEL.clsStatutoryAdvanced

    Private mstrTitle As String

    ''' <summary>
    ''' Built in Initialise, so it can only be used after Load has run.
    ''' </summary>
    Private mobjNotification As NORMEVEX.clsNotificationPanel

#End Region

#Region "Properties"

    ''' <summary>
    ''' Used as the header text with " Advanced" appended; a title of "Leave" shows "Leave
    ''' Advanced".
    ''' </summary>
    Public Property Title() As String
        Get
            Return mstrTitle
        End Get
        Set(ByVal Value As String)
            mstrTitle = Value
        End Set
    End Property

    Public Property StatutoryAdvanced() As BRASAVEL.clsStatutoryAdvanced
        Get
            Return mobjStatutoryAdvanced
        End Get
        Set(ByVal Value As BRASAVEL.clsStatutoryAdvanced)
            mobjStatutoryAdvanced = Value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' Set to true if any data on the screen has been changed.  When set to true the
    ''' save button will be enabled
    ''' </summary>
    ''' <value>Boolean true if any data has been changed</value>
    Public Property Dirty() As Boolean
        Get
            Return mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            ' Setting Dirty refreshes the Save button at once, so callers do not need to call
            ' EnableControls themselves.
            Try
                mblnDirty = Value
                EnableControls()
            Catch ex As Exception
                gobjMessage.DisplayExceptionError(ex)
            End Try
        End Set
    End Property

#End Region

#Region "Form Events"

    Private Sub frmStatutoryAdvanced_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form References
        Dim designControls As New NORMEVEX.Design.clsDesign
        Dim dirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)
        Try

            designControls.SetFormDesign(Me)
            modMain.DisplayFormIcon(Me)

            ' Cleared before and set after Initialise, so the ValueChanged and CheckedChanged
            ' events raised while populating are ignored.
            Me.Populated = False
            Initialise()
            Me.Populated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub


#End Region

#Region " Private Methods "

    Private Sub EnableControls()
        Try
            ' Any change of dirty state also hides the notification panel, removing earlier error
            ' messages.
            pnlNotification.Visible = False
            If Me.Dirty Then
                btnSave.Enabled = True
            Else
                btnSave.Enabled = False
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function Initialise() As Boolean
        Try
            'Header
            lblHeaderTitle.Text = Title & " Advanced"

            mobjNotification = New NORMEVEX.clsNotificationPanel(pnlNotification, _
                                                            lblNotificationDescription, lnkNotificationDetails, _
                                                            lnkNotificationClose, Me)
            PopulateControls()
            EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    Private Function PopulateControls() As Boolean
        Try
            ' The picker is set through Text using CStr, and save reads it back with CDate, so
            ' both directions rely on the current culture's date format.
            dtpActualDate.Text = CStr(StatutoryAdvanced.dtmActualDate)
            chkStillBorn.Checked = StatutoryAdvanced.blnStillBorn
            ' Display only; the qualifying week is never written back.
            lblQualifyingWeek.Text = "Qualifying Week : " & CStr(StatutoryAdvanced.dtmQualifyingWeekDate)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function


    ''' <summary>
    ''' Only SaveStatutoryAdvanced copies values into the object, so closing here leaves it
    ''' unchanged.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' cancel or closes the form
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Saves the statutory absence details
        Try
            SaveStatutoryAdvanced()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function SaveStatutoryAdvanced() As Boolean
        Dim objEmployeeValidatedt As New BRASAVEL.clsEmployeeSPPValidate
        SaveStatutoryAdvanced = True
        Try
            mlsBLLError = New List(Of BRASAVEL.clsBLLMessage)
            ' CopyControlsToStatutoryAdvanced runs only when validation passes, so a rejected date
            ' never reaches the object.
            If objEmployeeValidatedt.ValidateActualDate(CDate(dtpActualDate.Text), StatutoryAdvanced.dtmStatutoryStartDate, mlsBLLError) Then
                'CopyControlsToStatutoryAdvanced
                CopyControlsToStatutoryAdvanced()
                'Close the form
                Me.Close()
            Else
                ' If this changes the value, ValueChanged sets Dirty, which hides the panel, so
                ' the Show call must come after this line.
                dtpActualDate.Text = CStr(StatutoryAdvanced.dtmActualDate)
                mobjNotification.Show("Absence Errors.", mlsBLLError)
            End If
        Catch ex As Exception
            ' Rethrown so btnSave_Click reports the error.
            Throw ex
        End Try
    End Function

    Private Function CopyControlsToStatutoryAdvanced() As Boolean
        CopyControlsToStatutoryAdvanced = True
        Try
            ' Writes directly into the object that was passed in, so the caller sees the edits
            ' after the form closes.
            StatutoryAdvanced.dtmActualDate = CDate(dtpActualDate.Text)
            StatutoryAdvanced.blnStillBorn = chkStillBorn.Checked

        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "Control Events"
    ''' <summary>
    ''' Edits count as changes only once loading has finished.
    ''' </summary>
    Private Sub dtpActualDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpActualDate.ValueChanged
        If Populated Then
            Dirty = True

        End If
    End Sub
    Private Sub chkStillBorn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStillBorn.CheckedChanged
        If Populated Then
            Dirty = True

        End If
    End Sub

    ''' <summary>
    ''' Hides the panel without touching Dirty, so the Save button keeps its current state.
    ''' </summary>
    Private Sub lnkNotificationClose_LinkClicked_1(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotificationClose.LinkClicked
        pnlNotification.Hide()
        pnlNotification.Visible = False


    End Sub

#End Region


End Class
