Option Explicit On


Public Class frmBulkHMRCPayFrequency

    Private Const mstr_MODULE_NAME As String = "frmBulkHMRCPayFrequency"

    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)

            On Error GoTo Err_Handler

            ' Every assignment, even of an unchanged value, runs EnableControls again.
            mblnDirty = Value

            'enable/disable form controls
            EnableControls()

Exit_Property:
            Exit Property

Err_Handler:
            With Err
                ' An error raised inside this project gets this method's name as its Source. Any
                ' other source is kept after the name, and the error is then raised again to the
                ' caller.
                If UCase(.Source) = gstr_PROJECT_NAME Then
                    'append method name to the existing source text
                    .Source = ("frmBulkHMRCPayFrequency.Dirty (Property Let)")
                Else
                    'set the source text to show where the error procedure method is
                    .Source = ("frmBulkHMRCPayFrequency.Dirty (Property Let), Source: " & .Source)
                End If
                'call general error handling routine
                Call .Raise(Err.Number, .Source, .Description)
            End With

        End Set

    End Property

    Private Function Initialise() As Boolean
        'PURPOSE: Initialise the form.
        'CALLS: Method: DisplayFormIcon
        'CALLED BY: Form: Load

        'set the window title bar icon
        DisplayFormIcon(Me)
        ' Monthly is checked on load so one frequency is always selected before Update is pressed.
        Me.optMonthly.Checked = True

    End Function

    Private Sub EnableControls()
        'PURPOSE: Enable form controls based on field values
        'CALLED BY: Property: Dirty

        On Error GoTo Err_Handler

Exit_Sub:
        Exit Sub

Err_Handler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                'append method name to the existing source text
                .Source = ("frmBulkHMRCPayFrequency.EnableControls")
            Else
                'set the source text to show where the error procedure method is
                .Source = ("frmBulkHMRCPayFrequency.EnableControls, Source: " & .Source)
            End If
            'call general error handling routine
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        On Error GoTo Err_Handler

        Dim lngReturn As Long

        Dim lngNoOfRecsEffected As Long
        Dim objSections As clsSections
        Dim blnResult As Boolean
        Dim strUserPrompt As String
        Dim intOptHMRCPayFreq As Integer

        If optMonthly.Checked = True Then
            ' Monthly is passed to the update as 0; anything else, including neither option
            ' checked, is sent as 1 (quarterly).
            intOptHMRCPayFreq = 0
        Else
            intOptHMRCPayFreq = 1
        End If

        'continue?
        blnResult = False

        'create a Sections object
        objSections = New clsSections

        'retrieve records
        blnResult = gobjVELRERIX.TorteTecSelectEntity("Section", gobjGlobalData.CurrentCompany.FKSection, objSections)
        If Not blnResult OrElse objSections.Count = 0 Then
            Call DisplayInformationMessage("Section record not found.")
            Exit Sub
        End If

        ' The section name shown in the prompt is read from item 1 of the collection filled by the
        ' select above.
        strUserPrompt = "Do you want to update all companies in Section " & objSections(1).Section & "?"
        lngReturn = MsgBox(strUserPrompt, vbYesNo + vbQuestion, gobjGlobalData.CurrentVariant.ApplicationTitle)
        ' Answering No leaves every company unchanged, because the update runs only after this
        ' check.
        If lngReturn = vbNo Then Exit Sub

        'otherwise update the HMRC pay frequency
        blnResult = gobjVELRERIX.TorteTecUpdateCompanyHMRCPaymentQuarterly(gobjGlobalData.CurrentCompany.FKSection, intOptHMRCPayFreq, lngNoOfRecsEffected)

        ' Only exactly one record takes the singular wording, so zero shows "0 records updated."
        If lngNoOfRecsEffected = 1 Then
            Call DisplayInformationMessage(CStr(lngNoOfRecsEffected) & " record updated.")
        Else
            Call DisplayInformationMessage(CStr(lngNoOfRecsEffected) & " records updated.")
        End If

Exit_Sub:
        Exit Sub

Err_Handler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then
                'append method name to the existing source text
                .Source = ("frmBulkHMRCPayFrequency.cmdUpdate_Click")
            Else
                'set the source text to show where the error procedure method is
                .Source = ("frmBulkHMRCPayFrequency.cmdUpdate_Click, Source: " & .Source)
            End If
            'call general error handling routine
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Sub

    Private Sub frmBulkHMRCPayFrequency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' F1 reaches this handler even when a child control has focus, because KeyPreview is set
        ' on the form.
        If e.KeyCode = Keys.F1 Then Call ShowHelp(Me)

    End Sub

    ''' <summary>
    ''' The Handles clause binds this to this form's Load event, whatever the method is called.
    ''' </summary>
    Private Sub frmBulkHMRCPayFrequency_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialise()
    End Sub

End Class
