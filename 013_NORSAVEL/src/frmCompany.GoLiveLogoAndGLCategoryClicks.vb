' Handles several buttons on the company form: confirming go-live, choosing a logo image,
' reordering and removing entries in the GL code format list, and re-opening closed pay periods.
' Most handlers set Dirty to mark unsaved changes. Each one with an error trap jumps to ErrLabel,
' which replaces a "NORSAVEL" error source with the handler's name before showing the message. The
' move handlers rebuild the whole list from a Collection instead of swapping entries in place.
' RemoveCategory re-raises its errors to the caller instead of displaying them.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports GalneRen1718
Imports VELRERIX
Imports BRASAVEL
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    Private Sub cmdGoLive_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGoLive.Click

        Dim lngResponse As Integer
        Dim strMessage As String

        On Error GoTo ErrLabel

        ' Dirty is set before the question is asked, so the form counts as changed even if the
        ' user answers No.
        Dirty = True
        strMessage = "Setting the Company to Go Live is irreversible." & vbNewLine & vbNewLine & _
             "Are you sure you want to continue ?"
        lngResponse = MsgBox(strMessage, (MsgBoxStyle.Question + MsgBoxStyle.YesNo), gobjGlobalData.CurrentVariant.ApplicationTitle)


        ' Going live only clears the parallel-run box and hides the brought-forward figures and
        ' go-live controls. With the button hidden, it cannot be pressed again on this form.
        If lngResponse = MsgBoxResult.Yes Then
            chkParallelRun.CheckState = System.Windows.Forms.CheckState.Unchecked
            cmdSetEmpBFFigs.Visible = False
            lblSetEmpBFFigs.Visible = False
            cmdGoLive.Visible = False
            lblGoLive.Visible = False
        End If
        Exit Sub

ErrLabel:
        ' A source of "NORSAVEL" is replaced with this method's name so the message shows where
        ' the error arose. Any other source is kept.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdGoLive_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    

    Private Sub cmdLogoBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLogoBrowse.Click

        ' The text after the bar is the pattern list the dialog filters on: gif, bmp and jpg
        ' files.
        Const conFILE_FILTER As String = "Image Files (*.gif; *.bmp; *.jpg| *.gif;*.bmp;*.jpg"

        Dim strDefaultExtension As String
        Dim strInitialDirectory As String
        Dim strFileName As String

        On Error GoTo ErrLabel

        strDefaultExtension = ".bmp"

        With dlgBrowseOpen
            strInitialDirectory = My.Application.Info.DirectoryPath
            ' With no logo path, the dialog starts in the application folder with no file name.
            ' Otherwise the current path is split so the dialog opens on that folder with that
            ' file preselected.
            If txtLogo.Text = "" Then
                strInitialDirectory = My.Application.Info.DirectoryPath
                strFileName = ""
            Else
                strInitialDirectory = GetPathFromFileSpec(txtLogo.Text)
                strFileName = GetFileNameFromFileSpec(txtLogo.Text)
            End If
            .InitialDirectory = strInitialDirectory

            .Title = "Select Image"

            .ShowReadOnly = False
            .FileName = strFileName
            .Filter = conFILE_FILTER
            ' Following line displays the dialog.
            .ShowDialog()
            ' Test for nothing.            
            If (Not dlgBrowseOpen.FileName = "") And System.IO.File.Exists(dlgBrowseOpen.FileName) Then
                txtLogo.Text = dlgBrowseOpen.FileName
                ' The old image is held until the new one is assigned and then disposed. This
                ' frees the previous bitmap's resources and the file that Image.FromFile keeps
                ' open for the image's lifetime.
                Dim objOldImage As Image = imgLogo.Image
                ' If the file cannot be read as an image, FromFile throws and ErrLabel reports it,
                ' leaving the previous picture displayed.
                imgLogo.Image = Image.FromFile(dlgBrowseOpen.FileName)
                If objOldImage IsNot Nothing Then objOldImage.Dispose()
            End If

        End With
        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdLogoBrowse_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    

    Private Sub cmdMoveDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoveDown.Click

        Dim objColOfLineItems As Collection
        Dim intCounter As Integer
        Dim intOriginalItemIndex As Integer
        Dim intNewItemIndex As Integer
        Dim strMovingItemString As String = ""

        On Error GoTo ErrLabel

        ' The move only happens when an entry is selected and it is not the last one. With no
        ' selection, SelectedIndex is -1 and nothing happens.
        If lstGLCodeFormat.SelectedIndex >= 0 And lstGLCodeFormat.SelectedIndex < (lstGLCodeFormat.Items.Count - 1) Then
            intOriginalItemIndex = lstGLCodeFormat.SelectedIndex
            intNewItemIndex = intOriginalItemIndex + 1
            objColOfLineItems = New Collection
            ' Copies every entry into the Collection, holding back the selected one and adding it
            ' straight after its successor. For example, A,B,C,D with B selected (index 1) becomes
            ' A,C,B,D.
            For intCounter = 0 To lstGLCodeFormat.Items.Count - 1
                If intCounter = intOriginalItemIndex Then
                    strMovingItemString = GetItemStringNET(lstGLCodeFormat, intCounter)
                Else
                    If intCounter = intNewItemIndex Then
                        objColOfLineItems.Add(GetItemStringNET(lstGLCodeFormat, intCounter))
                        objColOfLineItems.Add(strMovingItemString)
                    Else
                        objColOfLineItems.Add(GetItemStringNET(lstGLCodeFormat, intCounter))
                    End If
                End If
            Next
            With lstGLCodeFormat
                Call .Items.Clear()
                ' Collection indexes start at 1, while list indexes start at 0.
                For intCounter = 1 To objColOfLineItems.Count
                    Call .Items.Add(objColOfLineItems.Item(intCounter))
                Next
                ' Reselecting the moved entry lets repeated clicks keep moving it down.
                .SelectedIndex = intNewItemIndex
            End With
            Dirty = True
        End If
        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdMoveDown_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdMoveUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoveUp.Click

        Dim objColOfLineItems As Collection
        Dim intCounter As Integer
        Dim intOriginalItemIndex As Integer
        Dim intNewItemIndex As Integer
        Dim strMovingItemString As String = ""

        On Error GoTo ErrLabel

        ' A SelectedIndex above 0 excludes both having no selection (-1) and the top entry.
        If lstGLCodeFormat.SelectedIndex > 0 Then
            intOriginalItemIndex = lstGLCodeFormat.SelectedIndex
            intNewItemIndex = intOriginalItemIndex - 1
            objColOfLineItems = New Collection
            For intCounter = 0 To lstGLCodeFormat.Items.Count - 1
                ' Mirror of the move-down loop: the entry above the selection is held back and
                ' added after the selected one. For example, A,B,C,D with C selected (index 2)
                ' becomes A,C,B,D, and index 1 (C) is selected.
                If intCounter = intNewItemIndex Then
                    strMovingItemString = GetItemStringNET(lstGLCodeFormat, intCounter)
                Else
                    If intCounter = intOriginalItemIndex Then
                        objColOfLineItems.Add(GetItemStringNET(lstGLCodeFormat, intCounter))
                        objColOfLineItems.Add(strMovingItemString)
                    Else
                        objColOfLineItems.Add(GetItemStringNET(lstGLCodeFormat, intCounter))
                    End If
                End If
            Next
            With lstGLCodeFormat
                Call .Items.Clear()
                For intCounter = 1 To objColOfLineItems.Count
                    Call .Items.Add(objColOfLineItems.Item(intCounter))
                Next
                .SelectedIndex = intNewItemIndex
            End With
            Dirty = True
        End If
        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdMoveUp_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    
    Private Sub cmdPaymentsMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPaymentsMoveNext.Enter



    End Sub

    
    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click

        ' RemoveCategory raises its errors, and this handler has no trap of its own, so an error
        ' escapes the click event.
        Call RemoveCategory()

        Dirty = True

    End Sub
    ''' <summary>
    ''' Clears the category edit boxes and deletes every selected list entry. It returns True when
    ''' it finishes without error; an error is raised rather than returned as False.
    ''' </summary>
    Public Function RemoveCategory() As Boolean

        Dim intCounter As Integer
        Dim intSelectedIndex As Integer

        On Error GoTo ErrLabel

        txtCategory.Text = ""
        txtCategoryLength.Text = ""
        With lstGLCodeFormat
            ' Walking from the last index down means RemoveAt never shifts an entry that is still
            ' to be checked.
            For intCounter = .Items.Count To 1 Step -1
                If .GetSelected(intCounter - 1) Then
                    ' Removing an entry whose text contains "Company" blanks and disables the
                    ' company GL code box and its label.
                    If InStr(1, GetItemStringNET(lstGLCodeFormat, intCounter - 1), "Company") > 0 Then
                        txtCompanyGLCode.Text = ""
                        txtCompanyGLCode.Enabled = False
                        lblGLCodeForCompany.Enabled = False
                    End If

                    ' Because the loop runs downward, this ends up holding the lowest removed
                    ' index. It stays 0 when nothing was selected.
                    intSelectedIndex = intCounter - 1
                    .Items.RemoveAt(intCounter - 1)
                End If
            Next intCounter
        End With
        ' The selection moves to the entry just above the lowest removed one, or to the first
        ' entry. For example, removing indexes 2 and 4 from six entries leaves four and selects
        ' index 1.
        If lstGLCodeFormat.Items.Count > 0 Then
            If intSelectedIndex > 0 Then
                lstGLCodeFormat.SelectedIndex = intSelectedIndex - 1
            Else
                lstGLCodeFormat.SelectedIndex = 0
            End If
        End If
        RemoveCategory = True
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.RemoveCategory"
            End If
            ' Re-raises with the same number and description, and with the possibly renamed
            ' source, so the caller's handler reports it.
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    
    Private Sub cmdRemoveAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveAll.Click

        On Error GoTo ErrLabel

        ' Clearing every entry also removes any Company entry, so the company GL code is blanked
        ' and disabled here as well.
        With lstGLCodeFormat
            .Items.Clear()
        End With
        txtCompanyGLCode.Text = ""
        txtCategory.Text = ""
        txtCategoryLength.Text = ""
        txtCompanyGLCode.Enabled = False
        lblGLCodeForCompany.Enabled = False
        Dirty = True
        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdRemoveAll_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdReopenPeriods_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReopenPeriods.Click

        Dim intResponse As Integer
        Dim strMessage As String
        Dim blnWeekly As Integer
        Dim blnFortnightly As Integer
        Dim blnFourWeekly As Integer
        Dim blnMonthly As Integer

        On Error GoTo ErrLabel

        ' When this check fails, the user is told that at least one pay frequency must be
        ' selected, and no update runs.
        If ValidBureauTaxPeriods(blnWeekly, blnFortnightly, blnFourWeekly, blnMonthly) Then

            strMessage = "This process will update Pay records." & vbNewLine & vbNewLine & _
                "Do you wish to Proceed ?"

            intResponse = MsgBox(strMessage, (MsgBoxStyle.Question + MsgBoxStyle.YesNo), gobjGlobalData.CurrentVariant.ApplicationTitle)
            If intResponse = MsgBoxResult.Yes Then
                ' The company key and the four frequency values go to the update. Success shows a
                ' confirmation and sets CompanyNameChangedandSaved; failure shows a warning.
                ' Answering No skips both.
                If gobjVELRERIX.TorteTecUpdateClosedEmpandPaytoStatusOpenandPaid(mobjCompany.PKCompany, blnWeekly, blnFortnightly, blnFourWeekly, blnMonthly) Then
                    Call DisplayInformationMessage("All selected pay periods have been successfully re-opened.")
                    CompanyNameChangedandSaved = True

                Else
                    Call DisplayWarningMessage("Unable to re-open selected pay periods.")
                End If
            End If
        Else
            Call DisplayWarningMessage("At least one pay frequency must be selected before re-opening the latest closed pay periods.")
        End If
        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdReopenPeriods_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub
End Class
