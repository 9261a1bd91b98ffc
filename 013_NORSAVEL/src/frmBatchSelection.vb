' Lists the temporary batch input records of the current company as one list row per batch code
' and lets the user edit, report on or delete a batch. Load runs Initialise, which builds five
' columns in PopulateForm and fills them through PopulateListView; that method derives each
' batch's values and passes them to PopulateListViewItem. Every action reads the batch code back
' from the focused row's text. EnableControls runs after each change to the list and keys the row
' buttons on the item count. Each routine retags an error's Source with its own name and re-raises
' it, and the click and load handlers display it instead.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX

Imports VELRERIX.clsQTACBL

''' <summary>
''' Shares state through gobjGlobalData (current company, variant title, batch code for the edit
''' form) and reaches the database only through gobjVELRERIX.
''' </summary>
Friend Class frmBatchSelection
	Inherits System.Windows.Forms.Form
	
    Private Const mstr_MODULE_NAME As String = "frmBatchSelection"

    ''' <summary>
    ''' Written by ModificationAddNew through the ModificationMode property.
    ''' </summary>
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    Private mlngPKCompany As Integer
    ''' <summary>
    ''' Backing field for Dirty; the setter also refreshes the buttons.
    ''' </summary>
    Private mblnDirty As Boolean

    Private mlngBasicPayItemData As Integer
    Private mlngHolidayHoursItemData As Integer
    Private mlngHolidayPayItemData As Integer
    Private mlngSPPItemData As Integer
    Private mlngSAPItemData As Integer
    Private mlngSMPItemData As Integer
    Private mlngTaxCodeItemData As Integer
    Private mlngSSPItemData As Integer
    Private mlngSalaryItemData As Integer
    Private mlngHourlyRateItemData As Integer
    Private mlngBankSortItemData As Integer
    Private mlngBankAccItemData As Integer


    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    Private Enum qgSelectionEnum
        qgSelectionBatch = 0
        qgSelectionRecord = 1
        qgSelectionReport = 2
        qgSelectionRecordSaveAddNew = 3
    End Enum

    Private Enum qgCboEntityEnum
        qgCompanyAddition = 1
        qgCompanydeduction = 2
    End Enum

#Region "WIZBANG CODE DO NOT MODIFY"

    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Dirty always calls EnableControls, so button states follow the list right after any
    ''' change flag is raised.
    ''' </summary>
    Property Dirty() As Boolean
        Get
            Dirty = mblnDirty

        End Get
        Set(ByVal Value As Boolean)
            On Error GoTo PropertyLetErr

            mblnDirty = Value
            EnableControls()

        ExitPropertyLetReturn:
            Exit Property

        PropertyLetErr:
            With Err
                ' The Source is replaced only while it still holds the project name "NORSAVEL"
                ' (compared without case), so the innermost routine that traps the error keeps its
                ' name and outer handlers pass it on unchanged.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmBatchSelection.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property

    ''' <summary>
    ''' Close is routed through ModificationActions, so any close-time handling added there also
    ''' applies to the button; being an event handler, it shows errors instead of re-raising.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo ErrLabel

        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)

Exit_Renamed:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.cmdClose_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Dispatches a modification action: AddNew switches the mode to insert, Undo calls
    ''' ModificationUndo and Close closes the form.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)
        On Error GoTo ErrLabel

        Select Case vlngAction
            Case modEnums.qgModificationActionEnum.qgModificationActionAddnew
                ModificationAddNew()

            Case modEnums.qgModificationActionEnum.qgModificationActionDelete

            Case modEnums.qgModificationActionEnum.qgModificationActionUndo
                ModificationUndo()
            Case modEnums.qgModificationActionEnum.qgModificationActionClose
                Me.Close()

            Case modEnums.qgModificationActionEnum.qgModificationActionSave

        End Select

ExitPropertyMethod:
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.ModificationActions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Only changes the mode property; no control is cleared or refreshed here.
    ''' </summary>
    Sub ModificationAddNew()
        On Error GoTo ErrLabel

        Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert

Exit_Renamed:
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.ModificationAddNew"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Returns the flag lblnSaveSuccessful, which starts as True and is not changed on the way out.
    ''' </summary>
    Function ModificationSave()
        Dim lblnSaveSuccessful As Boolean = True

        Dim llngUserId As Integer = -1

        ModificationSave = lblnSaveSuccessful
    End Function

    ''' <summary>
    ''' Sets its result to True before leaving; errors go to the caller with the source retagged.
    ''' </summary>
    Function ModificationUndo()
        On Error GoTo ErrLabel

        ModificationUndo = True

Exit_Renamed:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.ModificationUndo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region

    ''' <summary>
    ''' Deletes the batch shown in the focused row after a Yes/No question; 6 is the value MsgBox
    ''' returns for Yes. PopulateListView focuses the first row after each fill, so a row is focused
    ''' whenever the list has items.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        On Error GoTo ErrLabel

        Dim response As Integer
        Dim CustID As Integer
        Dim msg As String

        If (Me.lvwBatch.Items.Count > 0) Then
            ' The row text is the trimmed batch code written by PopulateListViewItem, so it
            ' converts back to the integer code.
            CustID = CInt(Me.lvwBatch.FocusedItem.Text)

            msg = "Are you sure you want to delete all Records with a Batch code of " & Me.lvwBatch.FocusedItem.Text & " ?"

            response = MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)

            If response = 6 Then
                ' DeleteItem removes every TempBatchInput row carrying this batch code; the list
                ' is rebuilt only on success so the row disappears.
                If DeleteItem(CInt(Me.lvwBatch.FocusedItem.Text)) Then
                    Call PopulateListView()

                    msg = "Batch Code " & CustID & " Deleted."
                Else
                    msg = "Batch Code " & CustID & " could not be deleted."
                End If

                DisplayInformationMessage(msg)
            End If

            ' Runs even when the user answers No; after a delete that empties the list it disables
            ' the row buttons.
            EnableControls()
        End If

Exit_Renamed:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.cmdDelete_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Deletes every listed batch for the current company after one confirmation and reports
    ''' whether all deletions succeeded.
    ''' </summary>
    Private Sub cmdDeleteAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteAll.Click
        On Error GoTo ErrLabel

        Dim response As Integer
        Dim i As Integer
        Dim lvwItem As System.Windows.Forms.ListViewItem
        Dim strMsg As String
        ' Starts True and turns False on the first failed delete without being reset, e.g. three
        ' batches with the second failing still deletes the other two but gives the "Not all"
        ' message.
        Dim blnDeleted As Boolean = True

        If (Me.lvwBatch.Items.Count > 0) Then
            strMsg = "Are you sure you want to delete all Batch records for " & gobjGlobalData.CurrentCompany.CompanyName & " ?"

            response = MsgBox(strMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)

            If response = 6 Then
                With Me.lvwBatch
                    ' The list is rebuilt only after the loop, because PopulateListView clears
                    ' Items and would change the collection being indexed.
                    For i = 0 To .Items.Count - 1
                        lvwItem = .Items.Item(i)
                        If Not DeleteItem(CInt(lvwItem.Text)) Then blnDeleted = False
                    Next

                    Call PopulateListView()

                    If blnDeleted Then
                        strMsg = "All Batch Codes for company " & gobjGlobalData.CurrentCompany.CompanyName & " Deleted."
                    Else
                        strMsg = "Not all Batch Codes for company " & gobjGlobalData.CurrentCompany.CompanyName & " could be deleted."
                    End If

                    DisplayInformationMessage(strMsg)
                End With
            End If

            Call EnableControls()
        End If

Exit_Renamed:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.cmdDeleteAll_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Opens the maintenance form for the focused batch. The batch code is handed over only through
    ''' gobjGlobalData.BatchCode, because the new form is built without arguments.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        On Error GoTo ErrLabel

        Dim loForm As frmBatchRecordMaintenance

        If (Me.lvwBatch.Items.Count > 0) Then
            gobjGlobalData.BatchCode = CInt(Me.lvwBatch.FocusedItem.Text)

            loForm = New frmBatchRecordMaintenance
            ' This form is hidden while the dialog is modal and then closed, so finishing the
            ' maintenance form does not return to this list.
            Me.Hide()
            loForm.ShowDialog()
            loForm = Nothing

            Me.Close()
        End If

Exit_Renamed:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.cmdOK_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Builds report values from the current company key and the focused batch code, runs the batch
    ''' report and closes this form.
    ''' </summary>
    Private Sub cmdReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReport.Click
        On Error GoTo ErrLabel

        Dim loReportDetails As clsReportValues

        If (Me.lvwBatch.Items.Count > 0) Then
            loReportDetails = New clsReportValues
            loReportDetails.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            loReportDetails.BatchCode = CInt(Me.lvwBatch.FocusedItem.Text)

            modReports.RunBatchReport(loReportDetails)

            Me.Close()
        End If

Exit_Renamed:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.cmdReport_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' F1 anywhere on the form opens help for it.
    ''' </summary>
    Private Sub frmBatchSelection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    ''' <summary>
    ''' Any error raised during setup is shown to the user here rather than passed on.
    ''' </summary>
    Private Sub frmBatchSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Initialise()

Exit_Renamed:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Order matters: PopulateForm must fill the list before EnableControls reads the item count,
    ''' or the row buttons would stay disabled.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel

        DisplayFormIcon(Me)
        ' The company label is set from the current company before the list is filled, and its
        ' font is switched to bold.
        lblCompany.Text = "Company : " & gobjGlobalData.CurrentCompany.CompanyName
        lblCompany.Font = VB6.FontChangeBold(lblCompany.Font, True)
        Call PopulateForm()
        Call EnableControls()

Exit_Renamed:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Sets up the list in Details view with grid lines and five untitled columns, whose twip
    ''' widths are converted to pixels. The columns hold batch code, the type-20 amount, earliest
    ''' created date, processed state and import flag, matching the sub-item order in
    ''' PopulateListViewItem. Each call adds five more columns, so it runs once, from Initialise.
    ''' </summary>
    Private Sub PopulateForm()
        On Error GoTo ErrLabel

        Dim lobjColumn As System.Windows.Forms.ColumnHeader

        ' Set up the listview properties.
        With lvwBatch
            .View = System.Windows.Forms.View.Details
            .GridLines = True

            ' Add columns and resize for content.
            lobjColumn = .Columns.Add("")
            lobjColumn.Width = TwipsToPixelsXNET(950)

            lobjColumn = .Columns.Add("")
            lobjColumn.Width = TwipsToPixelsXNET(840)

            lobjColumn = .Columns.Add("")
            lobjColumn.Width = TwipsToPixelsXNET(1200)

            lobjColumn = .Columns.Add("")
            lobjColumn.Width = TwipsToPixelsXNET(1050)

            lobjColumn = .Columns.Add("")
            lobjColumn.Width = TwipsToPixelsXNET(700)
        End With

        Call PopulateListView()

Exit_Renamed:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the list. One grouped record per batch comes from
    ''' TorteTecSelectTempBatchInputGroupByBatch; for each one, all rows with that batch code are
    ''' read and reduced to one amount, one date, one processed state and one import flag. The list
    ''' is hidden during the fill and shown again afterwards. The wait cursor is swapped back for
    ''' the saved one when the fill completes.
    ''' </summary>
    Private Function PopulateListView() As Boolean
        Dim lobjTempBatchInputs As clsTempBatchInputs
        Dim lobjTempBatchInputs2 As clsTempBatchInputs
        Dim lobjTempBatchInput As clsTempBatchInput
        Dim lobjTempBatchInput2 As clsTempBatchInput
        Dim llngMinDateTime As Date
        Dim lvarBatchProcessed As modEnums.qgBatchProcessed
        Dim llngPayWM As Integer
        Dim blnFirst As Boolean
        Dim blnImport As Boolean
        Dim i As Integer

        ' i is the insertion index for the next row, so rows keep the order of the grouped result.
        i = 0
        On Error GoTo ErrLabel

        Dim lobjCursor As System.Windows.Forms.Cursor
        lobjCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lvwBatch.Items.Clear()

        lobjTempBatchInputs2 = New clsTempBatchInputs

        ' If the grouped select fails, the list stays empty and EnableControls later disables the
        ' row buttons.
        If gobjVELRERIX.TorteTecSelectTempBatchInputGroupByBatch(gobjGlobalData.CurrentCompany.PKCompany, lobjTempBatchInputs2) Then

            With lvwBatch
                .Visible = False
                ' The header row is hidden; the column titles are empty strings anyway.
                .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None

                For Each lobjTempBatchInput In lobjTempBatchInputs2.CollectionObj

                    lobjTempBatchInputs = New clsTempBatchInputs
                    ' -1 marks "no type-20 row found" and is shown as a blank cell; it is reset
                    ' for each batch.
                    llngPayWM = -1
                    If gobjVELRERIX.TorteTecSelectEntityBylng("TempBatchInput", "BatchCode", lobjTempBatchInput.BatchCode, lobjTempBatchInputs) Then
                        blnFirst = True
                        For Each lobjTempBatchInput2 In lobjTempBatchInputs.CollectionObj
                            ' The first row seeds both the earliest date and the processed state;
                            ' it is taken without the cutoff check applied to later rows.
                            If blnFirst Then
                                llngMinDateTime = lobjTempBatchInput2.CreatedDate
                                If lobjTempBatchInput2.Processed Then
                                    lvarBatchProcessed = modEnums.qgBatchProcessed.qgBatchProcessedYes
                                ElseIf Not lobjTempBatchInput2.Processed Then
                                    lvarBatchProcessed = modEnums.qgBatchProcessed.qgBatchProcessedNo
                                End If
                                blnFirst = False
                            End If
                            ' A row whose extra input type is 20 supplies the amount shown in the
                            ' second column; with several such rows the last one read wins.
                            If lobjTempBatchInput2.BatchExtraInputType = 20 Then
                                llngPayWM = lobjTempBatchInput2.Amount
                            End If
                            ' Later rows lower the minimum only when their date is after the
                            ' cutoff literal, so very old or unset dates cannot become the
                            ' earliest. Example: dates on days 5, 3 and 7 give day 3.
                            If lobjTempBatchInput2.CreatedDate < llngMinDateTime Then
                                If lobjTempBatchInput2.CreatedDate > #1/1/1800# Then
                                    llngMinDateTime = lobjTempBatchInput2.CreatedDate
                                End If
                            End If
                            ' Combines the rows into Yes, No or Partly: a mix of processed and
                            ' unprocessed rows becomes Partly and stays so. Example: rows No, No,
                            ' Yes give No, No, then Partly.
                            If lobjTempBatchInput2.Processed And lvarBatchProcessed = modEnums.qgBatchProcessed.qgBatchProcessedNo Then
                                lvarBatchProcessed = modEnums.qgBatchProcessed.qgBatchProcessedPartly
                            ElseIf Not lobjTempBatchInput2.Processed And lvarBatchProcessed = modEnums.qgBatchProcessed.qgBatchProcessedYes Then
                                lvarBatchProcessed = modEnums.qgBatchProcessed.qgBatchProcessedPartly
                            End If
                            ' The import flag comes from the last row read for the batch.
                            blnImport = lobjTempBatchInput2.FileImport
                        Next
                    End If

                    ' The row's code and tag come from the grouped record, while the derived
                    ' values come from the per-batch rows.
                    PopulateListViewItem(lobjTempBatchInput, lvarBatchProcessed, llngPayWM, llngMinDateTime, i, blnImport)
                    i = i + 1
                Next
            End With
        End If

        ' Visibility is restored even when the select failed. The first item is focused so that
        ' the delete, edit and report buttons have a row to read.
        With lvwBatch
            .Visible = True
            If .Items.Count > 0 Then
                .FocusedItem = lvwBatch.Items(0)
            End If
        End With

        lobjTempBatchInputs2 = Nothing
        System.Windows.Forms.Cursor.Current = lobjCursor

Exit_Renamed:
        PopulateListView = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.PopulateListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Sub PopulateCompanyCombo()

    End Sub

    ''' <summary>
    ''' Fills the given combo with DataItem(key, description) entries for the current company's
    ''' additions or deductions and returns the data layer's select result. The combo is cleared
    ''' first, so repeated calls do not add duplicates.
    ''' </summary>
    Private Function PopulateCombos(ByVal vlngEntity As qgCboEntityEnum, ByRef rctlCombo As System.Windows.Forms.ComboBox)
        Dim lblnResult As Boolean
        On Error GoTo ErrLabel

        Dim lstrTableName As String

        Dim lobjAdditionDeductions As clsAdditionDeductions
        Dim lobjAdditionDeduction As clsAdditionDeduction
        Dim lobjDeductions As clsAdditionDeductions
        Dim lobjDeduction As clsAdditionDeduction
        Dim llngOldCursor As System.Windows.Forms.Cursor

        llngOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Select Case vlngEntity
            Case qgCboEntityEnum.qgCompanyAddition
                lstrTableName = "Additions"
                lobjAdditionDeductions = New clsAdditionDeductions
                lblnResult = gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjAdditionDeductions)

            Case qgCboEntityEnum.qgCompanydeduction
                lstrTableName = "Deduction"
                lobjDeductions = New clsAdditionDeductions
                lblnResult = gobjVELRERIX.TorteTecSelectDeductionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjDeductions)
        End Select

        ' The combo is filled from whichever collection the first Select filled; both branches key
        ' the entries by PKAdditionDeduction.
        With rctlCombo
            .Items.Clear()

            Select Case vlngEntity
                Case qgCboEntityEnum.qgCompanyAddition
                    For Each lobjAdditionDeduction In lobjAdditionDeductions.CollectionObj
                        Dim test As String = lobjAdditionDeduction.Description

                        .Items.Add(New DataItem(lobjAdditionDeduction.PKAdditionDeduction, lobjAdditionDeduction.Description))
                    Next
                    lobjAdditionDeductions = Nothing
                    lobjAdditionDeduction = Nothing

                Case qgCboEntityEnum.qgCompanydeduction
                    For Each lobjDeduction In lobjDeductions.CollectionObj
                        .Items.Add(New DataItem(lobjDeduction.PKAdditionDeduction, lobjDeduction.Description))
                    Next
                    lobjDeductions = Nothing
                    lobjDeduction = Nothing
            End Select

        End With

        System.Windows.Forms.Cursor.Current = llngOldCursor

ExitRoutine:
        PopulateCombos = lblnResult
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.PopulateCombos"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Shows the clicked column's width converted back to twips, the same unit as the widths set in
    ''' PopulateForm.
    ''' </summary>
    Private Sub lvwBatch_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwBatch.ColumnClick
        Dim clm As System.Windows.Forms.ColumnHeader

        clm = lvwBatch.Columns.Item(eventArgs.Column)

        MsgBox(PixelsToTwipsXNET(clm.Width))
    End Sub

    ''' <summary>
    ''' Edit, report, delete and delete-all need a focused row, so all four are enabled or disabled
    ''' together from the item count; Close is always enabled.
    ''' </summary>
    Private Sub EnableControls()
        On Error GoTo ErrLabel

        If lvwBatch.Items.Count = 0 Then
            cmdEdit.Enabled = False
            cmdReport.Enabled = False
            cmdDelete.Enabled = False
            cmdDeleteAll.Enabled = False
        Else
            cmdEdit.Enabled = True
            cmdReport.Enabled = True
            cmdDelete.Enabled = True
            cmdDeleteAll.Enabled = True
        End If

        cmdClose.Enabled = True

Exit_Renamed:
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Inserts one row at index vlngCount and returns True. The tag holds the grouped record's
    ''' primary key as text. Sub-items follow the column order set in PopulateForm, and " " stands
    ''' for a missing value.
    ''' </summary>
    Private Function PopulateListViewItem(ByVal vobjTempBatchInput As clsTempBatchInput, ByVal lngBatchProcessed As modEnums.qgBatchProcessed, ByVal lngPayWM As Integer, ByVal datCreatedDate As Date, ByVal vlngCount As Integer, ByVal vblnImport As Boolean) As Boolean
        On Error GoTo ErrLabel

        Dim lvwItem As System.Windows.Forms.ListViewItem
        Dim lvwSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem

        With lvwBatch
            ' Set on every insert so clicking any cell selects the whole row.
            .FullRowSelect = True

            lvwItem = .Items.Insert(vlngCount, VB.Trim(vobjTempBatchInput.BatchCode))
            lvwItem.Tag = CStr(vobjTempBatchInput.PKTempBatchInput)

            lvwSubItem = lvwItem.SubItems.Add("")
            ' The -1 marker from PopulateListView becomes a blank cell.
            If lngPayWM = -1 Then
                lvwSubItem.Text = " "
            Else
                ' With Option Strict Off the integer is converted to text implicitly.
                lvwSubItem.Text = lngPayWM
            End If

            lvwSubItem = lvwItem.SubItems.Add("")
            ' A date equal to DateNotDefined() is shown blank rather than formatted with
            ' DateFormat.
            If datCreatedDate = DateNotDefined() Then
                lvwSubItem.Text = " "
            Else
                lvwSubItem.Text = FormatString(datCreatedDate, DateFormat)
            End If

            lvwSubItem = lvwItem.SubItems.Add("")
            ' A state other than Yes, No or Partly leaves this cell empty.
            If lngBatchProcessed = modEnums.qgBatchProcessed.qgBatchProcessedYes Then
                lvwSubItem.Text = "Yes"
            ElseIf lngBatchProcessed = modEnums.qgBatchProcessed.qgBatchProcessedNo Then
                lvwSubItem.Text = "No"
            ElseIf lngBatchProcessed = modEnums.qgBatchProcessed.qgBatchProcessedPartly Then
                lvwSubItem.Text = "Partly"
            End If

            lvwSubItem = lvwItem.SubItems.Add("")
            ' Imported batches show "Y"; the tag holds "True" or "False" from CStr, whatever the
            ' cell shows.
            If vblnImport Then
                lvwSubItem.Text = "Y"
                lvwSubItem.Tag = CStr(True)
            Else
                lvwSubItem.Tag = CStr(False)
            End If

        End With

        lvwItem = Nothing
        lvwSubItem = Nothing

Exit_Renamed:
        PopulateListViewItem = True
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.PopulateListViewItem"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Deletes every TempBatchInput row whose BatchCode matches and returns the data layer's
    ''' result; errors are re-raised to the click handler that called it.
    ''' </summary>
    Private Function DeleteItem(ByVal vlngBatchCode As Integer) As Boolean
        On Error GoTo ErrLabel

        DeleteItem = gobjVELRERIX.TorteTecDeleteEntityBylng("TempBatchInput", "BatchCode", vlngBatchCode)

Exit_Renamed:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBatchSelection.DeleteItem"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
