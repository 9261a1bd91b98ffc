' Handles the default company form's check boxes, its GL code format list, its close and save
' buttons, and the filling of its combos and default values. Every edit marks the shared Dirty
' flag, which FormClosing checks before it lets the form close. Format rows hold a category name,
' a tab and a trailing field, and they are built from mcolGLCodeCategories. The company GL code
' box is enabled while a Company row is present and is cleared when that row goes. Click handlers
' show their errors, while helper functions pass them on to their caller, relabelling the Source
' first when it is the generic "NORSAVEL".
Imports VELRERIX
Imports TelreNia1718
Imports DORVAVO
Imports NORMEVEX

Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these check box handlers only sets Dirty, so that closing the form asks before
    ''' discarding changes; nothing is stored at this point.
    ''' </summary>
    Private Sub chkShowBACSHeader_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowBACSHeader.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkShowEmployersPension_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowEmployersPension.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkShowERNI_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowERNI.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkShowHolidayCredits_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowHolidayCredits.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkShowHolidayPay_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowHolidayPay.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkShowPayMethod_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowPayMethod.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkSinglePayslip_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSinglePayslip.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkSmallEmployer_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSmallEmployer.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkSuppressSupercededP11_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSuppressSupercededP11.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkSuppressTitles_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSuppressTitles.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkSuppressTitleShading_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSuppressTitleShading.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkWindowedOHPZ1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWindowedOHPZ1.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkYTDIRRem_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkYTDIRRem.CheckStateChanged
        Dirty = True

    End Sub

    ''' <summary>
    ''' Adds each category selected in lstGLCategory to the format list. List row lngCount - 1 is
    ''' paired with collection item lngCount, because the ListBox counts from 0 and the Collection
    ''' from 1, so both must hold the categories in the same order.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click

        On Error GoTo ErrLabel

        Dim lngCount As Integer

        With lstGLCodeFormat

            For lngCount = 1 To mcolGLCodeCategories.Count

                If lstGLCategory.GetSelected(lngCount - 1) = True Then

                    ' Only categories that UniqueGLCodeCategory accepts are added, so this path is
                    ' what keeps duplicates out of the format list.
                    If UniqueGLCodeCategory(mcolGLCodeCategories.Item(lngCount)) = True Then

                        ' Each new row is the category text, a tab and "1", and it starts with a
                        ' trailing field of 1. Copy All builds rows the same way.
                        .Items.Add(mcolGLCodeCategories.Item(lngCount) & vbTab & "1")

                        ' This is an exact match that includes the trailing spaces. RemoveCategory
                        ' finds the company row with a substring search instead.
                        If mcolGLCodeCategories.Item(lngCount) = "Company    " Then

                            lblGLCodeForCompany.Enabled = True
                            txtCompanyGLCode.Enabled = True

                        End If

                    End If

                End If

            Next lngCount

            ' Selects the last row so the newest entry is highlighted. If the list is still empty,
            ' Count - 1 is -1, which clears the selection.
            .SelectedIndex = .Items.Count - 1

        End With

        Dirty = True

        Exit Sub

' The Source is replaced only when it still holds the generic project name, so the message names
' this handler. The error is then displayed here instead of being raised further.
ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.cmdCopy_Click"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' Throws away the current format rows and rebuilds them from every category, in collection
    ''' order, with each trailing field reset to 1. Because the full set always contains the company
    ''' category, the company GL code input is enabled without checking.
    ''' </summary>
    Private Sub cmdCopyAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopyAll.Click

        On Error GoTo ErrLabel

        Dim lngCount As Integer

        With lstGLCodeFormat

            .Items.Clear()

            For lngCount = 1 To mcolGLCodeCategories.Count

                .Items.Add(mcolGLCodeCategories.Item(lngCount) & vbTab & "1")

            Next lngCount

            .SelectedIndex = 0

        End With

        txtCompanyGLCode.Enabled = True
        lblGLCodeForCompany.Enabled = True
        Dirty = True

        Exit Sub

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.cmdCopyAll_Click"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' Removes every selected format row and reselects the row just above the lowest one removed.
    ''' It returns True, and any error goes back to the caller.
    ''' </summary>
    Public Function RemoveCategory()

        On Error GoTo ErrLabel

        Dim lngCount As Integer
        Dim lngCategory As Integer

        txtCategory.Text = ""
        txtCategoryLength.Text = ""

        With lstGLCodeFormat

            ' Walks from the last row to the first, so that removing a row never shifts the
            ' indexes of rows still to be checked.
            For lngCount = lstGLCodeFormat.Items.Count To 1 Step -1

                If lstGLCodeFormat.GetSelected(lngCount - 1) = True Then

                    ' InStr matches "Company" anywhere in the row text. Removing any such row
                    ' clears and disables the company GL code input.
                    If InStr(1, GetItemStringNET(lstGLCodeFormat, lngCount - 1), "Company") > 0 Then

                        txtCompanyGLCode.Text = ""
                        txtCompanyGLCode.Enabled = False
                        lblGLCodeForCompany.Enabled = False

                    End If

                    ' Since the loop runs downward, the last value assigned is the lowest removed
                    ' index. For example, with rows 0 to 4 and rows 1 and 3 selected, it ends as
                    ' 1, and row 0 is then selected.
                    lngCategory = lngCount - 1
                    .Items.RemoveAt(lngCount - 1)

                End If

            Next

        End With

        ' If no row was selected, lngCategory stays 0 and the first remaining row is selected. An
        ' empty list gets no selection.
        If lstGLCodeFormat.Items.Count > 0 Then

            If lngCategory > 0 Then

                lstGLCodeFormat.SelectedIndex = lngCategory - 1

            Else

                lstGLCodeFormat.SelectedIndex = 0

            End If

        End If

        Return True

' Unlike the click handlers, this re-raises the error, so cmdRemove_Click is the one that displays
' it.
ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.RemoveCategory"

            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Swaps the selected row with the one below it by rebuilding the whole list. For rows A, B, C
    ''' with row 0 selected, A is held back, then B and A are added, then C, giving B, A, C with row
    ''' 1 selected.
    ''' </summary>
    Private Sub cmdMoveDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoveDown.Click

        On Error GoTo ErrLabel

        Dim lngCurrentItem As Integer
        Dim lngCount As Integer
        Dim lngNextItem As Integer
        Dim strCurrentItem As String = ""
        Dim colGLCodes As Microsoft.VisualBasic.Collection

        ' Nothing happens when the last entry is selected or when nothing is selected.
        If lstGLCodeFormat.SelectedIndex >= 0 AndAlso lstGLCodeFormat.SelectedIndex < (lstGLCodeFormat.Items.Count - 1) Then

            lngCurrentItem = lstGLCodeFormat.SelectedIndex

            lngNextItem = lngCurrentItem + 1

            colGLCodes = New Microsoft.VisualBasic.Collection

            For lngCount = 0 To lstGLCodeFormat.Items.Count - 1

                Select Case lngCount

                    ' The current row is always visited just before the next one, so
                    ' strCurrentItem is filled by the time it is added after its neighbour.
                    Case lngCurrentItem

                        strCurrentItem = GetItemStringNET(lstGLCodeFormat, lngCount)

                    Case lngNextItem

                        colGLCodes.Add(GetItemStringNET(lstGLCodeFormat, lngCount))
                        colGLCodes.Add(strCurrentItem)

                    Case Else

                        colGLCodes.Add(GetItemStringNET(lstGLCodeFormat, lngCount))

                End Select

            Next

            With lstGLCodeFormat

                ' Clearing and re-adding the rows drops the old selection. Selecting lngNextItem
                ' afterwards makes the selection follow the moved row.
                lstGLCodeFormat.Items.Clear()

                For lngCount = 1 To colGLCodes.Count

                    .Items.Add(colGLCodes.Item(lngCount))

                Next lngCount

                lstGLCodeFormat.SelectedIndex = lngNextItem

            End With

            Dirty = True
        End If

        Exit Sub

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.cmdMoveDown_Click"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' Mirrors cmdMoveDown for the row above, and the &gt; 0 test excludes the first row and the
    ''' no-selection value of -1. Here strCurrentItem holds the row above: for A, B, C with row 2
    ''' selected, B is held back, then C and B are added, giving A, C, B with row 1 selected.
    ''' </summary>
    Private Sub cmdMoveUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoveUp.Click

        On Error GoTo ErrLabel

        Dim lngCurrentItem As Integer
        Dim lngCount As Integer
        Dim lngPreviousItem As Integer
        Dim strCurrentItem As String = ""
        Dim colGLCodes As Microsoft.VisualBasic.Collection

        If lstGLCodeFormat.SelectedIndex > 0 Then

            lngCurrentItem = lstGLCodeFormat.SelectedIndex

            lngPreviousItem = lngCurrentItem - 1

            colGLCodes = New Microsoft.VisualBasic.Collection

            For lngCount = 0 To lstGLCodeFormat.Items.Count - 1

                Select Case lngCount

                    Case lngPreviousItem

                        strCurrentItem = GetItemStringNET(lstGLCodeFormat, lngCount)

                    Case lngCurrentItem

                        colGLCodes.Add(GetItemStringNET(lstGLCodeFormat, lngCount))
                        colGLCodes.Add(strCurrentItem)

                    Case Else

                        colGLCodes.Add(GetItemStringNET(lstGLCodeFormat, lngCount))

                End Select

            Next

            With lstGLCodeFormat

                lstGLCodeFormat.Items.Clear()

                For lngCount = 1 To colGLCodes.Count

                    .Items.Add(colGLCodes.Item(lngCount))

                Next lngCount

                lstGLCodeFormat.SelectedIndex = lngPreviousItem

            End With

            Dirty = True
        End If

        Exit Sub

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.cmdMoveUp_Click"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' Delegates the removal to RemoveCategory, then sets Dirty even when no row was selected.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click

        On Error GoTo ErrLabel

        RemoveCategory()

        Dirty = True

        Exit Sub

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.cmdRemoveAll_Click"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' No Company row can remain after clearing, so the company GL code is emptied and its controls
    ''' are disabled along with the category edit boxes.
    ''' </summary>
    Private Sub cmdRemoveAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveAll.Click

        On Error GoTo ErrLabel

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

                .Source = "frmDefaultCompany.cmdRemoveAll_Click"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' The tax district dialog is shown modally. RefreshTaxDistricts runs only after ShowDialog
    ''' returns, however the dialog was closed.
    ''' </summary>
    Private Sub cmdTaxDistrict_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTaxDistrict.Click

        On Error GoTo ErrLabel

        Dim frmTD As New frmTaxDistrict

        With frmTD

            .ShowDialog()

        End With

        frmTD = Nothing

        RefreshTaxDistricts()

        Exit Sub

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.cmdTaxDistrict_Click"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' When Dirty is set, the user is asked to confirm. Answering No cancels the close. Answering
    ''' Yes in update mode reloads the saved values through PopulateForm and TidyForm, then allows
    ''' the close. In other modes, Yes leaves e.Cancel as it arrived. An unchanged form is tidied
    ''' and closed without a prompt.
    ''' </summary>
    Private Sub frmDefaultCompanyTemplate_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error GoTo ErrLabel

        Dim strMessage As String
        Dim intResponse As Integer
        Dim strUser As String

        If Dirty = True Then

            strMessage = "Are you sure you want to lose the changes you have made to Default Company ?"

            intResponse = MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)

            If intResponse = MsgBoxResult.Yes Then

                Select Case ModificationMode
                    Case modEnums.qgModificationModeEnum.qgModificationModeUpdate
                        strUser = gobjGlobalData.CurrentUser.UserName
                        PopulateForm()
                        TidyForm()

                        e.Cancel = False

                End Select

            Else

                e.Cancel = True

            End If

        Else

            TidyForm()

        End If

        Exit Sub

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.Form_Unload"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' All setup on load is delegated to Initialise, and any error it raises is displayed here.
    ''' </summary>
    Private Sub frmDefaultCompanyTemplate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        Initialise()

        Exit Sub

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.Form_Load"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    Private Sub frmDefaultCompanyTemplate_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Close and Save share ModificationActions and differ only in the action value they pass.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo ErrLabel

        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.cmdClose_Click"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo ErrLabel

        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)

        Exit Sub

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.cmdSave_Click"

            End If

            DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Fills cboTaxDistrict2 from mcolTaxDistricts in collection order. Each entry pairs the
    ''' district key with its name, so selection by value can find it later. The function returns
    ''' True, and the wait cursor is restored after the list is built.
    ''' </summary>
    Private Function PopulateTaxDistrictCombo()

        On Error GoTo ErrLabel

        Dim objTaxDistrict As clsTaxDistrict

        Dim strSaveCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        With cboTaxDistrict2

            .Items.Clear()

            For Each objTaxDistrict In mcolTaxDistricts.CollectionObj

                .Items.Add(New DataItem(objTaxDistrict.PKTaxDistrict, objTaxDistrict.TaxDistrict))

            Next

        End With

        PopulateTaxDistrictCombo = True

        System.Windows.Forms.Cursor.Current = strSaveCursor

        Exit Function

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.PopulateTaxDistrictCombo"

            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Loads all reports through SelectReportRecords and offers only those flagged as
    ''' PayslipReport. Two named payslips are offered only in Bureau or Specialist mode, and the
    ''' names and numbers in the third branch are never offered. Every other payslip report is
    ''' added.
    ''' </summary>
    Private Sub PopulatePayslipType()

        On Error GoTo ErrLabel

        Dim ocolReports As New clsReports
        Dim objReport As clsReport

        Dim strSaveCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        SelectReportRecords(ocolReports)

        With cboPayslipType

            .Items.Clear()

            For Each objReport In ocolReports.CollectionObj
                If objReport.PayslipReport Then
                    If objReport.ReportName = "Multi Period Payslip" Then
                        ' VB Or evaluates both flags here. Either Bureau or Specialist being true
                        ' is enough for the entry to be added.
                        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                            .Items.Add(New DataItem(objReport.PKReport, objReport.ReportName))
                        End If
                    ElseIf objReport.ReportName = "Custom Monthly Payslip" Then
                        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                            .Items.Add(New DataItem(objReport.PKReport, objReport.ReportName))
                        End If
                    ElseIf objReport.ReportName = "Cynetec Payslip" Or objReport.ReportName = "Payslip Summary" Or objReport.ReportName = "Payslip Summary Div Dept Loc" Or objReport.ReportNumber = 92 Or objReport.ReportNumber = 93 Or objReport.ReportNumber = 35 Then
                        ' These reports are not offered as payslip types
                    Else
                        .Items.Add(New DataItem(objReport.PKReport, objReport.ReportName))
                    End If

                End If
            Next

        End With

        ' After filling, the first eligible report becomes the default selection.
        cboPayslipType.SelectedIndex = 0

        System.Windows.Forms.Cursor.Current = strSaveCursor

        Exit Sub

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.PopulatePayslipType"

            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    ''' <summary>
    ''' Copies the pay date and month end date of one month entry into the masked edit boxes using
    ''' DateFormat. vlngElement is passed straight to the collection's Item.
    ''' </summary>
    Private Function PopulateCompanyMonthControls(ByVal vcolCompanyMonths As clsCompanyMonths, ByVal vlngElement As Integer) As Boolean

        On Error GoTo ErrLabel

        With vcolCompanyMonths.Item(vlngElement)

            mecMonthPayslipDate.Text = FormatString(.PayDate, DateFormat)
            mecMonthPayPeriodEnd.Text = FormatString(.MonthEndDate, DateFormat)

        End With

        Return True

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.PopulateCompanyMonthControls"

            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Same pattern as the month version, but it reads WeekEndDate for the weekly controls.
    ''' </summary>
    Private Function PopulateCompanyWeekControls(ByVal vcolCompanyWeeks As clsCompanyWeeks, ByVal vlngElement As Integer) As Boolean

        On Error GoTo ErrLabel

        With vcolCompanyWeeks.Item(vlngElement)

            mecWeekPayslipDate.Text = FormatString(.PayDate, DateFormat)
            mecWeekPayPeriodEnd.Text = FormatString(.WeekEndDate, DateFormat)

        End With

        Return True

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.PopulateCompanyWeekControls"

            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Two-weekly counterpart, which also takes its period end from WeekEndDate.
    ''' </summary>
    Private Function PopulateCompanyTwoWeekControls(ByVal vcolCompanyTwoWeeks As clsCompanyTwoWeeks, ByVal vlngElement As Integer) As Boolean

        On Error GoTo ErrLabel

        With vcolCompanyTwoWeeks.Item(vlngElement)

            mecTwoWeekPayslipDate.Text = FormatString(.PayDate, DateFormat)
            mecTwoWeekPayPeriodEnd.Text = FormatString(.WeekEndDate, DateFormat)

        End With

        Return True

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.PopulateCompanyTwoWeekControls"

            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Four-weekly counterpart, with the same shape and the same re-raise on error.
    ''' </summary>
    Private Function PopulateCompanyFourWeekControls(ByVal vcolCompanyFourWeeks As clsCompanyFourWeeks, ByVal vlngElement As Integer) As Boolean

        On Error GoTo ErrLabel

        With vcolCompanyFourWeeks.Item(vlngElement)

            mecFourWeekPayslipDate.Text = FormatString(.PayDate, DateFormat)
            mecFourWeekPayPeriodEnd.Text = FormatString(.WeekEndDate, DateFormat)

        End With

        Return True

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.PopulateCompanyFourWeekControls"

            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Inserts vstrEntityToAdd before the first entry whose leading character has a greater numeric
    ''' value than vstrKey. vstrKey only decides the position and is never used as the collection
    ''' key.
    ''' </summary>
    Private Function AddToCollectionInOrder(ByRef rcolEntities As Microsoft.VisualBasic.Collection, ByVal vstrEntityToAdd As String, ByVal vstrKey As String) As Boolean

        On Error GoTo ErrLabel

        Dim lblnAdded As Boolean
        Dim lintCount As Integer

        lblnAdded = False

        For lintCount = 1 To rcolEntities.Count

            ' Only the first character of each entry is compared. For entries "1a" and "3b" with
            ' key "2", the test 2 < 1 fails and 2 < 3 passes, so the new entry goes before
            ' position 2. An equal key lands after its equals because the test is strict.
            If CInt(vstrKey) < Val(LeftString(rcolEntities.Item(lintCount), 1)) Then

                rcolEntities.Add(vstrEntityToAdd, Before:=lintCount)
                lblnAdded = True

                Exit For

            End If

        Next lintCount

        ' When no larger entry is found, the loop leaves lintCount at Count + 1. After:=Count then
        ' appends the entry at the end.
        If lblnAdded = False Then

            rcolEntities.Add(vstrEntityToAdd, After:=lintCount - 1)

        End If

        Return True

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.AddToCollectionInOrder"

            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Resets the form's controls to new-company defaults. The tax district, pay frequency and BACS
    ''' format combos are set by looking up their values. The other combos are set by fixed
    ''' position, so they depend on the order in which their items were loaded.
    ''' </summary>
    Private Function SetDefaultValues() As Boolean

        On Error GoTo ErrLabel

        Dim lngPeriodNumber As Integer
        Dim blnOK As Boolean
        Dim ocolPeriodMonths As clsPeriodMonths

        txtStaffNumberLength.Text = "14"
        cboNIMethod.SelectedIndex = 0
        optSchemeType.Item(0).Checked = True
        cboTaxDistrict2.SelectedIndex = GetListIndexFromValuecbo(cboTaxDistrict2, StringConstants.BureauTaxDistrictDefault)
        cboAccountsOffice.SelectedIndex = 0
        cboCoCalcMeth.SelectedIndex = 0
        cboPayMethod.SelectedIndex = 1
        cboCoPayFreq.SelectedIndex = GetListIndexFromValuecbo(cboCoPayFreq, "Monthly")
        cboBACSFileFormat.SelectedIndex = GetListIndexFromValuecbo(cboBACSFileFormat, "(None)")
        txtRounding.Text = "0.00"
        cboNICodeLetter.SelectedIndex = 1
        txtStandardHours.Text = "0.00"
        txtRatePerHour.Text = "0.0000"
        chkHolidayHours.Checked = False
        txtHolidayAllowance.Text = "0.00"
        chkIrregularPayments.Checked = False
        ' The current tax year key from gobjGlobalData is passed as the period number when the
        ' period months are fetched through gobjVELRERIX.
        lngPeriodNumber = gobjGlobalData.PKLUTaxYear
        ocolPeriodMonths = New clsPeriodMonths

        blnOK = gobjVELRERIX.TorteTecSelectPeriodMonthsForTaxYear(lngPeriodNumber, ocolPeriodMonths)

        ' Each pay frequency combo is put back to its first entry.
        cboWeeks.SelectedIndex = 0
        cboTwoWeeks.SelectedIndex = 0
        cboFourWeeks.SelectedIndex = 0
        cboMonthly.SelectedIndex = 0

        Exit Function

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmDefaultCompany.SetDefaultValues"

            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

End Class
