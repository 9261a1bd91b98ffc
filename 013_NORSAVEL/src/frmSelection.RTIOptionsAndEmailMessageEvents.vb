' Event handlers on the selection form, which copy control choices into the shared objects
' gobjGlobalData and gObjReportValues for other parts of the program to read. The RTI option
' buttons decide whether chkVSIPS can be ticked, and that box in turn selects the RTI test or live
' target. Folder and email message choices go through modal dialogs and are read back or reloaded
' afterwards. Some error handlers re-raise to the caller and others show the error to the user.
#Region " Imports used for Module"
#End Region

Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

#Region " Class Properties"
#End Region

#Region " Class Methods"

    '*******************************************************************************
    ' txtStaffNumber_Validating()
    '
    ' Modification history:
    '
    ' Date      Reason
    ' 15/05/06  Bug 3758 - Don't update the Staff No in Select for QPay
    '*******************************************************************************
    'UPGRADE_WARNING: Event txtStaffNumber.Validating may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtStaffNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        ' Cancel is copied and written back unchanged, so this validation never stops focus from
        ' leaving the box.
        Dim Cancel As Boolean = eventArgs.Cancel
        ' In QPay mode the typed staff number is not stored; otherwise each validation overwrites
        ' StaffNo with the box text, even when it is empty.
        If gobjGlobalData.CurrentUser.QPayMode = False Then
            gobjGlobalData.CurrentEmployee.StaffNo = txtStaffNumber.Text
        End If
        eventArgs.Cancel = Cancel
    End Sub

    '*******************************************************************************
    ' txtChequeNumber_Enter()
    '
    ' Modification history:
    '
    ' Date      Reason
    ' 07/02/03  Select the text on entry.
    '*******************************************************************************
    Private Sub txtChequeNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtChequeNumber.Enter
        ' Selecting the existing text on entry lets typing replace the old cheque number instead
        ' of appending to it.
        SelectText(Me.txtChequeNumber, 0)
    End Sub


    '*******************************************************************************
    ' txtChequeNumber_KeyPress()
    '
    ' Modification history:
    '
    ' Date      Reason
    ' 07/02/03  Limit cheque number to positive integers only.
    '*******************************************************************************
    Private Sub txtChequeNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtChequeNumber.KeyPress
        ' The key becomes its character code so ValidDigit can filter it, and the code it returns
        ' is written back as the key.
        Dim Keyascii As Short = Asc(eventArgs.KeyChar)
        Keyascii = ValidDigit(Keyascii, False, False)
        eventArgs.KeyChar = Chr(Keyascii)
        ' A zero return from ValidDigit marks the key as rejected, and Handled stops the box from
        ' inserting it.
        If Keyascii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Serves both page setup buttons and picks between the frmPrinter dialog and PageSetup.
    ''' PDFProWarning runs after either branch unless an error is raised.
    ''' </summary>
    Private Sub cmdPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetup.Click, cmdPagesetupGlobal.Click

        Dim frm As frmPrinter
        frm = New frmPrinter

        On Error GoTo ErrHandler

        ' Only these report ids, or the UseTalmevikPrinterForm setting, use the frmPrinter dialog;
        ' every other report uses PageSetup.
        If gObjReportValues.ReportId = 175 Or gObjReportValues.ReportId = 176 Or
       gObjReportValues.ReportId = 120 Or
       gObjReportValues.ReportId = 177 Or
       gObjReportValues.ReportId = 114 Or
       gObjReportValues.ReportId = 92 Or
       gObjReportValues.ReportId = 93 Or
       gObjReportValues.ReportId = 35 Or
       gobjGlobalData.UseTalmevikPrinterForm Then
            frm.ShowDialog()
            frm = Nothing
        Else
            ' For example, a report id of 100 with UseTalmevikPrinterForm False comes here, while
            ' 92 opens frmPrinter whatever the setting.
            PageSetup()
        End If
        PDFProWarning()
ExitSub:
        Exit Sub

ErrHandler:
        ' Errors tagged with this assembly's name are given this handler's name as their source,
        ' then raised again to the caller rather than shown here.
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.cmdPrinterSetup_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub txtEmpName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpName.KeyPress

    End Sub

    Private Sub optRTINoAction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTINoAction.CheckedChanged
        ' Clearing the tick raises chkVSIPS_CheckedChanged, which points TestWebsite back at
        ' RTILiveURL and clears FBITest, so choosing this option drops any test target.
        chkVSIPS.Enabled = False
        chkVSIPS.Checked = False
    End Sub

    Private Sub optRTICreateXML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTICreateXML.CheckedChanged
        ' Same as No Action: creating XML only is not allowed to keep the test target.
        chkVSIPS.Enabled = False
        chkVSIPS.Checked = False
    End Sub

    Private Sub optRTISubmitXML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTISubmitXML.CheckedChanged
        ' Only Submit XML enables chkVSIPS. It leaves the tick alone, so the test choice must be
        ' made again after another option has cleared it.
        chkVSIPS.Enabled = True
    End Sub

    Private Sub chkVSIPS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVSIPS.CheckedChanged
        ' A hidden box always means the live URL. Only a box that is both visible and ticked
        ' switches TestWebsite to the fixed test submission address and sets FBITest.
        If chkVSIPS.Visible Then
            If chkVSIPS.Checked Then
                gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
                gobjGlobalData.FBITest = True
            Else
                gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
                gobjGlobalData.FBITest = False
            End If
        Else
            gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
            gobjGlobalData.FBITest = False
        End If
    End Sub

    Private Sub _cmdPrinterSetup_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdPrinterSetup_0.Click

    End Sub

    Private Sub cmdDeselectAll_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeselectAll.Click

        Dim lintCtlIndex As Integer

        On Error GoTo ErrHandler

        ' Each company row is deselected in turn; an empty list skips the loop.
        For lintCtlIndex = 0 To lstCompany.Items.Count - 1 Step 1
            lstCompany.SetSelected(lintCtlIndex, False)
        Next

        ' With no company selected, the preview and print buttons of the current control index are
        ' disabled.
        cmdPrintPreview(Me.ControlIndex).Enabled = False
        cmdPrint(Me.ControlIndex).Enabled = False

Exit_Renamed:
        Exit Sub

ErrHandler:

        With Err()
            ' Sources matching the application title, in any case, get this handler's name before
            ' the error is raised again to the caller.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmSelection.cmdDeselectAll_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub _cmdPrintPreview_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdPrintPreview_1.Click

    End Sub

    Private Sub grpRTI_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpRTI.Enter

    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        On Error GoTo ErrHandler

        ' FilePath is the hand-off with the folder dialog. It is loaded from the label before the
        ' dialog opens and read back after it closes, so whatever the dialog leaves there becomes
        ' the destination.
        gobjGlobalData.FilePath = Me.lblDestination.Text

        '** Display FileBrowse screen centred, modal
        'UPGRADE_WARNING: Couldn't resolve default property of object frmSelectFolder.SetFileName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object frmSelectFolder.FileName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'

        Dim frm As frmSelectFolder
        Dim blnContinue As Boolean

        frm = New frmSelectFolder
        With frm
            .SetFileName = False
            .ShowDialog()
        End With
        frm.Close()
        frm = Nothing

        ' The label is refreshed from FilePath whether the dialog changed it or not.
        Me.lblDestination.Text = gobjGlobalData.FilePath

        ' The chosen folder is stored as the user's HMRC export folder and saved through
        ' TorteTecUpdateEntity.
        gobjGlobalData.CurrentUser.HMRCExportFolderPath = gobjGlobalData.FilePath
        'UPGRADE_WARNING: Couldn't resolve default property of object gobjGlobalData.CurrentUser. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        blnContinue = gobjVELRERIX.TorteTecUpdateEntity("User", gobjGlobalData.CurrentUser)

ExitSub:
        Exit Sub

ErrHandler:
        With Err()
            ' Here errors are shown to the user rather than raised, and only a source of NORSAVEL
            ' is renamed.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSelection.cmdSearch_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub _cmdCancel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdCancel_1.Click

    End Sub

    Private Sub _cmdPrint_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdPrint_1.Click

    End Sub

    Private Sub _optPayFrequency_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optPayFrequency_3.CheckedChanged


    End Sub

    '*******************************************************************************
    ' cmdAddEmailMessage_Click()
    '
    ' Modification history:
    '
    ' Date          Reason
    ' 06/07/2006    ReportMessage Feature
    '*******************************************************************************
    Private Sub cmdAddEmailMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddEmailMessage.Click
        Dim frm As frmEmailMessage
        Dim strOriginalMessageName As String = ""
        On Error GoTo ErrHandler
        ' The current combo text is kept both to seed the dialog through StartMessage and to
        ' restore the selection afterwards.
        strOriginalMessageName = Me.cboEmailMessage.Text
        frm = New frmEmailMessage
        With frm
            .StartMessage = strOriginalMessageName
            .ShowDialog()
        End With
        frm = Nothing
        ' The list is reloaded so messages added in the dialog appear. Reloading selects the first
        ' entry, which is why the original name is written back on the next line.
        PopulateMessageCombo()
        Me.cboEmailMessage.Text = strOriginalMessageName
exitSub:
        Exit Sub
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSelection.cmdAddEmailMessage_Click"
            End If
            ' Errors from the dialog or the reload are shown to the user, not passed up to the
            ' caller.
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    '*******************************************************************************
    ' PopulateMessageCombo()
    '
    ' Modification history:
    '
    ' Date        Reason
    ' 06/07/2006  ReportMessage Feature
    '*******************************************************************************
    Private Function PopulateMessageCombo() As Boolean

        Dim objReportMessages As VELRERIX.clsReportMessages
        Dim mcolFields As Collection
        Dim objReportMessage As VELRERIX.clsReportMessage
        Dim blnContinue As Boolean

        On Error GoTo ErrHandler
        Dim savecursor As System.Windows.Forms.Cursor


        ' The caller's cursor is saved so it can be restored once the list is loaded.
        savecursor = System.Windows.Forms.Cursor.Current
        'UPGRADE_WARNING: Screen property Screen.Cursor has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Get the report messages
        objReportMessages = New VELRERIX.clsReportMessages
        ' The field collection names the single column requested for each message, strMessageName.
        mcolFields = New Collection
        mcolFields.Add("strMessageName")
        'UPGRADE_WARNING: Couldn't resolve default property of object objReportMessages. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        blnContinue = gobjVELRERIX.TorteTecSelectEntities("ReportMessage", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.ReportMessageIncludeFieldIDs, objReportMessages, mcolFields, 0)

        ' Without any message, the combo is emptied and the user is told, instead of keeping a
        ' stale list.
        If objReportMessages.Count > 0 Then
            'Populate with List of Messages
            With Me.cboEmailMessage
                .Items.Clear()
                For Each objReportMessage In objReportMessages.CollectionObj
                    ' Each entry carries the message key as text alongside the name shown, so
                    ' later code can get the key from the selected item.
                    .Items.Add(New DataItem(CStr(objReportMessage.PKReportMessage), objReportMessage.MessageName))
                Next objReportMessage
                ' The first message is selected by default; cmdAddEmailMessage_Click overrides
                ' this by restoring its saved text.
                .SelectedIndex = 0
            End With
        Else
            ' Clear
            Me.cboEmailMessage.Items.Clear()
            DisplayInformationMessage("Couldn't obtain list of Email messages")
        End If
        System.Windows.Forms.Cursor.Current = savecursor

exitFunction:
        ' True is returned on every path that gets here, whether or not messages were found;
        ' failures are raised to the caller instead of returning False.
        PopulateMessageCombo = True
        objReportMessage = Nothing
        objReportMessages = Nothing
        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSelection.PopulateMessageCombo"
            End If
            ' The error is raised again, so callers such as cmdAddEmailMessage_Click decide how to
            ' report it.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    '*******************************************************************************
    ' chkPopulatePaidToHMRCAutomatically_CheckedChanged()
    '
    ' Modification history:
    '
    ' Date        Reason
    ' 13/01/2015  Added option to populate paid to HMRC automatically
    '*******************************************************************************
    Private Sub chkPopulatePaidToHMRCAutomatically_CheckedChanged(sender As Object, e As EventArgs) Handles chkPopulatePaidToHMRCAutomatically.CheckedChanged

        ' The report flag mirrors the tick each time it changes, so the HMRC payments export sees
        ' the latest choice.
        If Me.chkPopulatePaidToHMRCAutomatically.Checked Then
            gObjReportValues.HMRCPaymentsExportPopulatePaidToHMRCAutomatically = True
        Else
            gObjReportValues.HMRCPaymentsExportPopulatePaidToHMRCAutomatically = False
        End If
    End Sub
#End Region
End Class
