' Shows the current employee's pay history in a list view and lets the user delete one entry.
' Loading the form runs Initialise, which sets the icon, builds the columns, fills the list from
' the database and enables Delete only when records exist. The shared collection mcolPayHistorys
' holds the loaded records, and each list row's Tag keeps that record's 1-based position in it.
' ModificationDeleteData reads the Tag to delete, audit and remove the record, then reloads the
' list. Helpers re-raise errors, relabelling the source when it is "NORSAVEL", and the event
' handlers display them.
Option Strict Off
Option Explicit On

Imports VELRERIX

Friend Class frmPayHistory
    Inherits System.Windows.Forms.Form

	Const mstr_MODULE_NAME As String = "frmPayHistory"
	'UPGRADE_NOTE: Object mcolPayHistorys may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mcolPayHistorys As clsPayHistorys

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        ' Errors raised by the delete path arrive here and are shown to the user rather than
        ' passed further up.
        On Error GoTo ErrLabel

        Call ModificationDeleteData()

        Exit Sub

ErrLabel:

        With Err
            ' The comparison ignores case. A source of "NORSAVEL" is replaced with this handler's
            ' name so the message shows where it failed. Any other source is kept as raised.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayHistory.cmdDelete_Click"
            End If

            Call modGeneric.DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub frmPayHistory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.F1 Then
            Call modGeneric.ShowHelp(Me)
        End If

    End Sub

    Private Sub frmPayHistory_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        ' Any error re-raised by Initialise or its helpers ends up displayed here.
        Call Initialise()

        Exit Sub

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayHistory.Form_Load"
            End If

            Call modGeneric.DisplayErrorMessage(Err)
        End With

    End Sub

	Private Function Initialise() As Boolean
		On Error GoTo ErrLabel
		
		Call modMain.DisplayFormIcon(Me)
		
		' PopulateForm must run before EnableControls, because only PopulateForm loads
		' mcolPayHistorys, whose Count EnableControls reads.
		Call PopulateForm()
		
		Call EnableControls()
		
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayHistory.Initialise"
			End If
			' Re-raising passes the error, with its possibly relabelled source, up to the Load
			' handler for display.
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	Private Sub PopulateForm()
		
		'Populate the form's controls with default or starting values
		'
		
		On Error GoTo ErrLabel
		
		Dim objColumnHeader As System.Windows.Forms.ColumnHeader
		
		'Set up the list views
		With lvwPayHistory
			.View = View.Details
			.GridLines = True
			
			' Columns are added only here. PopulateForm runs once from Initialise, so reloading
			' the rows later does not duplicate the headers.
			objColumnHeader = .Columns.Add("")
			objColumnHeader.Text = "Start Date"
			' Each width is the list width converted to twips, scaled by a fraction and converted
			' back to pixels. The six fractions add up to 0.95 of the list width.
			objColumnHeader.Width = CInt(modGeneric.TwipsToPixelsXNET(CLng(modGeneric.PixelsToTwipsXNET(.Width) * 0.2)))
			
			objColumnHeader = .Columns.Add("")
			objColumnHeader.Text = "Pay Frequency"
			objColumnHeader.Width = CInt(modGeneric.TwipsToPixelsXNET(CLng(modGeneric.PixelsToTwipsXNET(.Width) * 0.17)))
			
			objColumnHeader = .Columns.Add("")
			objColumnHeader.Text = "Salaried"
			objColumnHeader.Width = CInt(modGeneric.TwipsToPixelsXNET(CLng(modGeneric.PixelsToTwipsXNET(.Width) * 0.08)))
			
			objColumnHeader = .Columns.Add("")
			objColumnHeader.Text = "Pay Rate"
			objColumnHeader.Width = CInt(modGeneric.TwipsToPixelsXNET(CLng(modGeneric.PixelsToTwipsXNET(.Width) * 0.15)))
			
			objColumnHeader = .Columns.Add("")
			objColumnHeader.Text = "Standard Hours"
			objColumnHeader.Width = CInt(modGeneric.TwipsToPixelsXNET(CLng(modGeneric.PixelsToTwipsXNET(.Width) * 0.15)))
			
			objColumnHeader = .Columns.Add("")
			objColumnHeader.Text = "Salary"
			objColumnHeader.Width = CInt(modGeneric.TwipsToPixelsXNET(CLng(modGeneric.PixelsToTwipsXNET(.Width) * 0.2)))
			
			.FullRowSelect = True
		End With
		
		Call PopulatePayHistoryListView()
		
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayHistory.PopulateForm"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	
    Private Function PopulatePayHistoryListView() As Boolean

        On Error GoTo ErrLabel
        Dim blnOK As Boolean
        Dim colLUPayFrequencys As clsLUPayFrequencys
        Dim lngLoop As Integer
        Dim objColumnHeader As System.Windows.Forms.ColumnHeader
        Dim objListItem As System.Windows.Forms.ListViewItem
        Dim objLUPayFrequency As clsLUPayFrequency
        Dim objListSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem

        Dim strPayFrequency As String = ""
        Dim objCursor As System.Windows.Forms.Cursor

        blnOK = False

        'Store the current cursor and show the hourglass cursor
        objCursor = System.Windows.Forms.Cursor.Current
        ' The previous cursor is saved first so it can be put back once the rows are loaded.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'Clear the class level object
        mcolPayHistorys = Nothing

        'Instantiate the class level object
        mcolPayHistorys = New clsPayHistorys

        ' The pay frequency lookup is loaded once per reload and then searched for every row.
        colLUPayFrequencys = New clsLUPayFrequencys

        'Use lookup by PayFequency
        If gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.cPayFrequency, colLUPayFrequencys, Nothing, clsQTACBL.TorteTecSortOrderEnum.cNone) Then

            ' Fills mcolPayHistorys for the current employee. On failure, the list is emptied and
            ' the Delete button is re-evaluated against the new, empty collection.
            If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(mcolPayHistorys, gobjGlobalData.CurrentEmployee.PKEmployee) Then

                'load the processed database records into the listview using a loop
                With lvwPayHistory
                    .Visible = False
                    .Items.Clear()

                    ' The collection is 1-based and each row is inserted at lngLoop - 1, so the
                    ' list order matches the collection order. For example, the third record goes
                    ' to row index 2 with Tag "3".
                    For lngLoop = 1 To mcolPayHistorys.Count()

                        'Start date
                        If mcolPayHistorys.Item(lngLoop).StartDate = #1/1/1800# Then
                            objListItem = .Items.Insert(lngLoop - 1, "(None)")
                        Else
                            objListItem = .Items.Insert(lngLoop - 1, CStr(mcolPayHistorys.Item(lngLoop).StartDate))
                        End If
                        objListItem.Tag = CStr(lngLoop)

                        'Use lookup by PayFequency
                        strPayFrequency = ""
                        ' Linear search for the matching lookup key. If no entry matches, the
                        ' frequency column stays blank.
                        For Each objLUPayFrequency In colLUPayFrequencys.CollectionObj
                            If objLUPayFrequency.PKLUPayFrequency = mcolPayHistorys.Item(lngLoop).FKPayFrequency Then
                                strPayFrequency = objLUPayFrequency.PayFrequency
                                Exit For
                            End If
                        Next objLUPayFrequency

                        'Pay frequency
                        objListSubItem = objListItem.SubItems.Add("")
                        objListSubItem.Text = strPayFrequency

                        'Salaried
                        objListSubItem = objListItem.SubItems.Add("")
                        ' Salaried rows show "Y" and the others a single space.
                        If mcolPayHistorys.Item(lngLoop).Salaried Then
                            objListSubItem.Text = "Y"
                        Else
                            objListSubItem.Text = " "
                        End If

                        'Pay rate
                        objListSubItem = objListItem.SubItems.Add("")
                        ' A zero rate, zero hours or zero salary is displayed as "(None)", so a
                        ' stored zero cannot be told apart from a missing value.
                        If mcolPayHistorys.Item(lngLoop).PayRate = 0 Then
                            objListSubItem.Text = "(None)"
                        Else
                            objListSubItem.Text = mcolPayHistorys.Item(lngLoop).PayRate
                        End If

                        'Standard Hours
                        objListSubItem = objListItem.SubItems.Add("")
                        If mcolPayHistorys.Item(lngLoop).StdHours = 0 Then
                            objListSubItem.Text = "(None)"
                        Else
                            objListSubItem.Text = mcolPayHistorys.Item(lngLoop).StdHours
                        End If

                        'Salary
                        objListSubItem = objListItem.SubItems.Add("")
                        If mcolPayHistorys.Item(lngLoop).Salary = 0 Then
                            objListSubItem.Text = "(None)"
                        Else
                            objListSubItem.Text = modGeneric.FormatString(mcolPayHistorys.Item(lngLoop).Salary, "################0.00")
                        End If

                    Next lngLoop

                    .Visible = True

                    ' Focusing the first row gives ModificationDeleteData a FocusedItem to read
                    ' when the user has not picked a row.
                    If .Items.Count > 0 Then
                        .FocusedItem = .Items.Item(0)
                    End If
                End With

            Else
                lvwPayHistory.Items.Clear()
                Call EnableControls()
            End If

        End If

        'Revert to the original cursor
        System.Windows.Forms.Cursor.Current = objCursor

        objListItem = Nothing
        objColumnHeader = Nothing

        ' Returns True whenever no error occurs, even if either select failed.
        PopulatePayHistoryListView = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayHistory.PopulatePayHistoryListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Confirms with the user, deletes the focused record, reports the result, writes an audit
    ''' entry naming the deleted values and reloads the list. Returns False if there are no records,
    ''' the user answers No or the delete fails. After a successful delete it returns the result of
    ''' the audit insert.
    ''' </summary>
    Function ModificationDeleteData()

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim intAnswer As Integer
        Dim lngIndex As Integer
        Dim strMessageText As String
        Dim colLUPayFrequencys As clsLUPayFrequencys
        Dim objLUPayFrequency As clsLUPayFrequency
        Dim strPayFrequency As String = ""

        ' An empty collection means there is nothing to delete, so no prompt is shown.
        If mcolPayHistorys.Count > 0 Then
            'Fault 3922/3792
            strMessageText = "Are you sure you want to delete this Pay Adjustment."

            intAnswer = MsgBox(strMessageText, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

            If intAnswer = MsgBoxResult.Yes Then

                ' The Tag holds the 1-based collection index written by
                ' PopulatePayHistoryListView.
                lngIndex = CInt(lvwPayHistory.FocusedItem.Tag)
                blnOK = gobjVELRERIX.TorteTecDeleteEntity("PayHistory", mcolPayHistorys.Item(lngIndex))

                If blnOK Then
                    'Fault 3792
                    strMessageText = "Pay adjustment deleted."
                    Call modGeneric.DisplayInformationMessage(strMessageText)

                    colLUPayFrequencys = New clsLUPayFrequencys

                    ' The deleted record is still in the collection, so its foreign key and values
                    ' can be read for the audit text. Removing it before this point would lose
                    ' them.
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", mcolPayHistorys.Item(lngIndex).FKPayFrequency, colLUPayFrequencys)
                    If blnOK Then
                        For Each objLUPayFrequency In colLUPayFrequencys.CollectionObj
                            strPayFrequency = objLUPayFrequency.PayFrequency
                            Exit For
                        Next objLUPayFrequency
                    End If

                    ' blnOK is overwritten here, so the function's result reflects the audit
                    ' insert rather than the delete.
                    blnOK = InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, _
                        "Pay History record Deleted. " & _
                        "Salary : " & mcolPayHistorys.Item(lngIndex).Salary & " " & _
                        "Std Hours : " & mcolPayHistorys.Item(lngIndex).StdHours & " " & _
                        "Pay Frequency : " & strPayFrequency & " " & _
                        "Start Date : " & mcolPayHistorys.Item(lngIndex).StartDate, _
                        "", "", gobjGlobalData.CurrentUser.UserName, False)

                    ' Removal must follow the audit text above. The reload then rebuilds
                    ' mcolPayHistorys from the database anyway.
                    mcolPayHistorys.Remove(lngIndex)

                    ' EnableControls runs only if the reload's history select fails, so after
                    ' deleting the last row Delete stays enabled. The Count check at the top then
                    ' makes a further click do nothing.
                    Call PopulatePayHistoryListView()

                Else
                    'Fault 3792
                    strMessageText = "Pay adjustment could not be deleted"
                    Call modGeneric.DisplayInformationMessage(strMessageText)
                End If
            End If
        End If

        ModificationDeleteData = blnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayHistory.ModificationDeleteData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Delete is enabled only when at least one record is loaded. mcolPayHistorys must already be
    ''' set, or reading Count raises an error.
    ''' </summary>
    Private Sub EnableControls()

        On Error GoTo ErrLabel

        If mcolPayHistorys.Count = 0 Then
            cmdDelete.Enabled = False
        Else
            cmdDelete.Enabled = True
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayHistory.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

End Class
