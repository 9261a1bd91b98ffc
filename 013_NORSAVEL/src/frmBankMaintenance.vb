' Maintains the bank lookup records (sort code, name and branch) in a Windows form: a list view
' shows every LUBank record loaded through gobjVELRERIX, and three edit fields show the selected
' row. Load runs Initialise, which builds the list and only then arms the Dirty flag. Typing in a
' field sets Dirty, which switches the buttons between browsing and editing and picks insert or
' update mode. Save runs the field and form checks, then InsertData or UpdateData, each wrapping
' one write in a begin/commit/rollback transaction, and then reloads the list. Populated must be
' False whenever code fills the fields, so the TextChanged events this causes do not mark the form
' dirty.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmBankMaintenance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button layout chosen by EnableControls: Default is browsing the list, Modification is
    ''' editing with Save and Undo available.
    ''' </summary>
    Private Enum qgFormStateEnum
		qgFormStateDefault
		qgFormStateModification
	End Enum

	''' <summary>
	''' Prefix written into Err.Source by each error handler below, followed by the routine name.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "frmDivDepLoc"

	Private Const mbln_DEBUG_MODE As Boolean = False

    ''' <summary>
    ''' Bank currently shown in the edit fields; EnableRecord reads its Modifiable flag and
    ''' UpdateData takes its PKLUBank.
    ''' </summary>
    Private mobjLUBank As clsLUBank
    ''' <summary>
    ''' All LUBank records in sort code order; collection item n (1-based) is shown in list row n -
    ''' 1.
    ''' </summary>
    Private mcolLUBanks As clsLUBanks


	''' <summary>
	''' True while the fields hold unsaved edits; it changes only through the Dirty property, and
	''' only while Populated is True.
	''' </summary>
	Private mblnDirty As Boolean
    ''' <summary>
    ''' False while code writes to the fields, so the Dirty setter ignores the TextChanged events
    ''' this causes.
    ''' </summary>
    Private mblnPopulated As Boolean
	''' <summary>
	''' Insert or update; ModificationSave uses it to choose between InsertData and UpdateData.
	''' </summary>
	Private mlngModificationMode As qgModificationModeEnum
    Private mlngStartPKCompany As Integer
    ''' <summary>
    ''' A sort code set before loading opens the form straight in add mode with that code filled in;
    ''' it is also set to the saved sort code after each successful save.
    ''' </summary>
    Private mstrNewSortCode As String


	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal blnPopulated As Boolean)

			mblnPopulated = blnPopulated

		End Set
	End Property


	Public Property ModificationMode() As qgModificationModeEnum
		Get
            ModificationMode = mlngModificationMode

		End Get
		Set(ByVal lngMode As qgModificationModeEnum)

			mlngModificationMode = lngMode

		End Set
    End Property

    Public Property NewSortCode() As String
        Get
            NewSortCode = mstrNewSortCode

        End Get
        Set(ByVal lngMode As String)

            mstrNewSortCode = lngMode

        End Set
    End Property


	''' <summary>
	''' Setting it has effect only when Populated is True; otherwise even mblnDirty is left
	''' unchanged. Going from clean to dirty with an empty list forces insert mode, because there is
	''' no row to update. Setting it False returns to update mode and the browse button layout. In
	''' both cases the buttons and the field locking are then refreshed.
	''' </summary>
	Public Property Dirty() As Boolean
		Get
            Dirty = mblnDirty

		End Get
		Set(ByVal blnDirty As Boolean)

			On Error GoTo PropertyLetErr

			Dim lngFormState As qgFormStateEnum


			If Me.Populated Then
				If Not mblnDirty Then
					If blnDirty Then
                        If lvwBanks.Items.Count = 0 Then
							Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
						End If
					End If
				End If

				If blnDirty Then
					lngFormState = qgFormStateEnum.qgFormStateModification
				Else
					lngFormState = qgFormStateEnum.qgFormStateDefault
					Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
				End If

				mblnDirty = blnDirty
                EnableControls(lngFormState)
                ' EnableRecord runs after the mode has been settled above, so field locking
                ' follows the new ModificationMode.
                EnableRecord()
            End If


			Exit Property

PropertyLetErr: 

			' An error whose source is still "NORSAVEL" (compared without case) is tagged with
			' this routine's name before being raised again. Once it is tagged it no longer
			' matches, so callers further up keep the innermost routine's name. The same pattern
			' recurs in every handler below.
			With Err
				If UCase(.Source) = "NORSAVEL" Then
					.Source = mstr_MODULE_NAME & ".Dirty (Property Let)"
				End If
				.Raise(Err.Number, .Source, Err.Description)
			End With

		End Set
	End Property


	''' <summary>
	''' Builds the columns and the list, then shows the first bank in the edit fields.
	''' </summary>
	Private Function Initialise() As Boolean

		On Error GoTo Initialise_Error

		Populated = False

        Call DisplayFormIcon(Me)

        mcolLUBanks = New clsLUBanks

        Call PopulateForm()

		' Populated is set True before Dirty = False because the Dirty setter does nothing while
		' Populated is False. That call puts the form in update mode with the browse buttons.
		Populated = True
        Me.Dirty = False

        ' A sort code supplied through NewSortCode opens the form in add mode with that code
        ' filled in, and the value is cleared after use. The sort code field is taken out of the
        ' tab order so that focus moves on to the name. txtBankName_Validating puts it back in the
        ' tab order.
        If Me.NewSortCode <> "" Then

            Call ModificationAddNew()
            Me.mecBankSortCode.Text = Me.NewSortCode
            Me.NewSortCode = ""

            Me.mecBankSortCode.TabStop = False

            Call Me.txtBankName.SelectAll()


        End If


		Exit Function

Initialise_Error: 

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".Initialise"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function


	''' <summary>
	''' Default enables browsing (list, Add New and Close) and allows Delete only when the list has
	''' rows. Modification leaves only Save, Undo and Close usable, so the selection cannot change
	''' in the middle of an edit.
	''' </summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

		On Error GoTo EnableControls_Error


		Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdAddNew.Enabled = True
                lvwBanks.Enabled = True
                cmdSave.Enabled = False
                cmdUndo.Enabled = False
                cmdClose.Enabled = True


                lvwBanks.Enabled = True
                cmdSave.Enabled = False
                If lvwBanks.Items.Count = 0 Then
                    cmdDelete.Enabled = False
                Else
                    cmdDelete.Enabled = True
                End If
            Case qgFormStateEnum.qgFormStateModification
                cmdAddNew.Enabled = False
                cmdSave.Enabled = True
                cmdUndo.Enabled = True
                cmdClose.Enabled = True
                lvwBanks.Enabled = False
                cmdDelete.Enabled = False
		End Select


		Exit Sub

EnableControls_Error: 

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".EnableControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub

    ''' <summary>
    ''' Locks the three edit fields only when a current bank exists, is flagged not Modifiable, and
    ''' the form is in update mode. In insert mode, or with no current bank, the fields stay
    ''' editable. Records saved from this form become Modifiable, because CopyControlsToLUBankObject
    ''' sets that flag.
    ''' </summary>
    Private Function EnableRecord() As Boolean

        On Error GoTo EnableRecord_Error
        If Not mobjLUBank Is Nothing AndAlso (mobjLUBank.Modifiable = False And Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate) Then

            mecBankSortCode.Enabled = False
            txtBankName.Enabled = False
            txtBankBranch.Enabled = False

        Else
            mecBankSortCode.Enabled = True
            txtBankName.Enabled = True
            txtBankBranch.Enabled = True

        End If
        Exit Function

EnableRecord_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".EnableRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

	Private Sub TidyForm()

		'purpose: Tidy up Global variables and any other code that is necessary
		' before closing form


		' Set globals to nothing
		On Error GoTo TidyForm_Error


		' Called from FormClosing only after the close has been accepted.
		mobjLUBank = Nothing
		mcolLUBanks = Nothing

		Exit Sub

TidyForm_Error: 

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".TidyForm"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub


    ''' <summary>
    ''' Checks one edit field, named by vstrControlName or, when that is empty, by the active
    ''' control; any other control matches no case and passes. cmdSave_Click passes an empty name,
    ''' so the field that holds focus is the one checked. On failure it shows a message, selects the
    ''' field's text and returns False.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean

        'purpose: Validate the selected control
        On Error GoTo ValidateControl_Error

        Dim strControlName As String
        Dim ctlControl As System.Windows.Forms.Control
        Dim strTemp As String
        Dim strTemp1 As String
        Dim vstrValue As String

        ValidateControl = True

        ' The name of the 'active control' is not known - only the
        ' reference to it. To access its .Name property requires
        ' this slightly awkward syntax.
        ctlControl = Me.ActiveControl
        If vstrControlName <> "" Then
            strControlName = CStr(vstrControlName)
        Else
            strControlName = ctlControl.Name
        End If


        Select Case strControlName

            Case "txtBankBranch"
                strTemp = Trim(Me.txtBankBranch.Text)
                ' A blank branch is reported only once the sort code and name both have text, so
                ' tabbing through a half-filled record does not stop at every field. ValidateForm
                ' applies the strict check on save.
                If strTemp = "" And mecBankSortCode.Text <> "" And txtBankName.Text <> "" Then
                    Call DisplayValidationMessage("Bank Branch must be entered ")
                    Call SelectText(txtBankBranch, 0)
                    ValidateControl = False
                End If

            Case "txtBankName"
                strTemp1 = Trim(Me.txtBankName.Text)
                ' Same rule as for the branch: a blank name is reported only when the other two
                ' fields are filled.
                If strTemp1 = "" And mecBankSortCode.Text <> "" And txtBankBranch.Text <> "" Then

                    Call DisplayValidationMessage("Bank Name must be entered ")
                    Call SelectText(txtBankName, 0)
                    ValidateControl = False
                End If
            Case "mecBankSortCode"
                vstrValue = Me.mecBankSortCode.Text
                ' An empty sort code passes here, and only a non-empty value of the wrong length
                ' fails; for example "12345" has length 5 and is rejected. ValidateForm rejects
                ' the empty case.
                If vstrValue <> "" Then
                    If Len(vstrValue) <> 6 Then

                        Call DisplayValidationMessage("Bank Sort Code must be 6 digits ")

                        Call SelectMaskedEditText(mecBankSortCode, 0)

                        ValidateControl = False
                    End If
                End If

        End Select


        Exit Function

ValidateControl_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ValidateControl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Strict check run on save. The sort code must be exactly 6 characters, so an empty one fails
    ''' (length 0); then the name and the branch must be non-blank after trimming. It stops at the
    ''' first failure and moves focus to that field, so each attempt shows only one message.
    ''' </summary>
    Private Function ValidateForm() As Boolean

		'purpose: Validate the contents of the form
        Dim strTemp As String
        Dim strTemp1 As String
        Dim vstrValue As String

        'initialise variables
        On Error GoTo ValidateForm_Error

        ValidateForm = True

        vstrValue = mecBankSortCode.Text
        If Len(vstrValue) <> 6 Then

            Call DisplayValidationMessage("Bank Sort Code must be 6 digits ")

            Me.mecBankSortCode.Focus()

            Call SelectMaskedEditText(mecBankSortCode, 0)

            ValidateForm = False
            Exit Function
        End If

        strTemp = Trim(Me.txtBankName.Text)
        If strTemp = "" Then
            Call DisplayValidationMessage("Bank Name must be entered ")
            Me.txtBankName.Focus()
            Call SelectText(txtBankName, 0)

            ValidateForm = False
            Exit Function
        End If
        strTemp1 = Trim(Me.txtBankBranch.Text)
        If strTemp1 = "" Then
            Call DisplayValidationMessage("Bank Branch must be entered ")
            Me.txtBankBranch.Focus()
            Call SelectText(txtBankBranch, 0)

            ValidateForm = False
            Exit Function
        End If
        Exit Function
ValidateForm_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ValidateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


	''' <summary>
	''' Adds the three list columns, with widths 80, 155 and 160, and then loads the data. Each call
	''' adds columns, so it is run once, from Initialise.
	''' </summary>
	Private Sub PopulateForm()

		Dim objCurrentCol As System.Windows.Forms.ColumnHeader

		On Error GoTo PopulateForm_Error

		' add column headers

		With lvwBanks
			.View = Windows.Forms.View.Details
            
            objCurrentCol = .Columns.Add("", 80)
            objCurrentCol.Text = "Bank Sort Code"
            objCurrentCol = .Columns.Add("", 155)
            objCurrentCol.Text = "Bank Name"
            objCurrentCol = .Columns.Add("", 160)
            objCurrentCol.Text = "Bank Branch"

            .FullRowSelect = True
		End With

        PopulateLUBanksListView()
		PopulateControls()

		Exit Sub

PopulateForm_Error: 

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".PopulateForm"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub


    ''' <summary>
    ''' Reloads mcolLUBanks from the database, sorted ascending on strBankSortCode, and rebuilds the
    ''' list view from it row for row, showing blank values as "(None)". The list view is hidden
    ''' during the rebuild, and the wait cursor is shown until the end.
    ''' </summary>
    Private Function PopulateLUBanksListView() As Boolean

        'Purpose:   Populate the list view with the Banks
        ' Pre:       None
        ' Post:      List view will be filled with Banks

        Dim objcurrentItem As System.Windows.Forms.ListViewItem
        Dim objCurrentSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim objCurrentCol As System.Windows.Forms.ColumnHeader
        Dim clntemp As Microsoft.VisualBasic.Collection
        Dim lngSaveCursor As System.Windows.Forms.Cursor
        Dim blnOK As Boolean
        Dim lngCount As Integer

        On Error GoTo PopulateLUBanksListView_Error

        lngSaveCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' A fresh collection replaces the old one, so records dropped by a delete or changed by a
        ' save are not kept over.
        mcolLUBanks = Nothing
        mcolLUBanks = New clsLUBanks

        'Populate the collection, sorted as specified
        clntemp = New Microsoft.VisualBasic.Collection
        clntemp.Add("strBankSortCode")
        ' The Collection holds the names of the sort fields, which are passed with the ascending
        ' sort order.
        blnOK = gobjVELRERIX.TorteTecSelectEntities("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.AllRecordsInTable, mcolLUBanks, clntemp, clsQTACBL.TorteTecSortOrderEnum.Ascending)
        'prevent screen updating while the list view collection is populated
        With lvwBanks
            .Visible = False
            .Sorting = System.Windows.Forms.SortOrder.Ascending
            .Sort()
            .Items.Clear()

            ' Row lngCount - 1 holds collection item lngCount; PopulateControls reverses this
            ' mapping with Index + 1. For example, collection item 3 goes to row 2.
            For lngCount = 1 To mcolLUBanks.Count
                If mcolLUBanks.Item(lngCount).BankSortCode = "" Then
                    objcurrentItem = .Items.Insert(lngCount - 1, "(None)")
                Else
                    objcurrentItem = .Items.Insert(lngCount - 1, mcolLUBanks.Item(lngCount).BankSortCode)
                    ' Only rows that have a sort code get the primary key in Tag;
                    ' ModificationDeleteData reads the key from there.
                    objcurrentItem.Tag = mcolLUBanks.Item(lngCount).PKLUBank
                End If
                objCurrentSubItem = objcurrentItem.SubItems.Add("")
                If mcolLUBanks.Item(lngCount).BankName = "" Then
                    objCurrentSubItem.Text = "(None)"
                Else
                    objCurrentSubItem.Text = mcolLUBanks.Item(lngCount).BankName
                End If
                objCurrentSubItem = objcurrentItem.SubItems.Add("")
                If mcolLUBanks.Item(lngCount).BankBranch = "" Then
                    objCurrentSubItem.Text = "(None)"
                Else
                    objCurrentSubItem.Text = mcolLUBanks.Item(lngCount).BankBranch
                End If


            Next lngCount
            .Visible = True
            If .Items.Count > 0 Then
                ' ModificationDeleteData and the TextChanged handlers read FocusedItem, so the
                ' first row is focused after each reload.
                .FocusedItem = .Items.Item(0)
            End If

        End With


        'set the first Bank as the current Bank
        If mcolLUBanks.Count > 0 Then
            ' Both branches refresh the edit fields. With no banks, PopulateControls clears them
            ' and mobjLUBank keeps its previous value.
            mobjLUBank = mcolLUBanks.Item(1)
            PopulateControls()
        Else
            PopulateControls()
        End If


        System.Windows.Forms.Cursor.Current = lngSaveCursor

        objcurrentItem = Nothing
        objCurrentCol = Nothing

        'Return successful
        PopulateLUBanksListView = True

        Exit Function

PopulateLUBanksListView_Error:


        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PopulateLUBanksListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


	''' <summary>
	''' Shows the selected list row in the edit fields, or the first bank when nothing is selected,
	''' using "(None)" for blank values, then applies EnableRecord's locking. With an empty
	''' collection the fields are cleared instead. Populated is forced False while the fields are
	''' written and restored afterwards, so the TextChanged events this causes leave Dirty alone.
	''' </summary>
	Private Function PopulateControls() As Boolean

        'purpose: To populate the bank controls with the details of the selected item
        On Error GoTo PopulateControls_Error


        Dim blnPreviousPopulated As Boolean

        blnPreviousPopulated = Populated
        Populated = False

        If mcolLUBanks.Count > 0 Then

            ' Get a reference to the object whose details will be displayed
            If lvwBanks.SelectedItems.Count = 0 Then
                mobjLUBank = mcolLUBanks.Item(1)
            Else
                ' The selected row index is 0-based and the collection is 1-based, so row 0 maps
                ' to item 1.
                mobjLUBank = mcolLUBanks.Item(lvwBanks.SelectedItems.Item(0).Index + 1)
            End If

            If Not mobjLUBank Is Nothing Then
                If Trim(mobjLUBank.BankSortCode) = "" Then
                    Me.mecBankSortCode.Text = "(None)"
                Else
                    Me.mecBankSortCode.Text = mobjLUBank.BankSortCode
                End If
                If Trim(mobjLUBank.BankName) = "" Then
                    Me.txtBankName.Text = "(None)"
                Else
                    Me.txtBankName.Text = mobjLUBank.BankName
                End If
                If Trim(mobjLUBank.BankBranch) = "" Then
                    Me.txtBankBranch.Text = "(None)"
                Else
                    Me.txtBankBranch.Text = mobjLUBank.BankBranch
                End If
                Call EnableRecord()
            End If


        Else
            Me.mecBankSortCode.Text = ""
            Me.txtBankName.Text = ""
            Me.txtBankBranch.Text = ""
        End If

        If Not blnPreviousPopulated Then
            Populated = False
        Else
            Populated = True
        End If

        PopulateControls = True

        Exit Function

PopulateControls_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PopulateDivisionControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


	''' <summary>
	''' Single dispatch point for the buttons. Undo and Delete end with Dirty = False, which returns
	''' the form to browse and update mode. Close goes through FormClosing, which asks before
	''' discarding unsaved edits.
	''' </summary>
	Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

		'------------------------------------------------------------------------
		' Purpose:      Deal with all modification of this form
		'------------------------------------------------------------------------

		On Error GoTo ModificationActions_Error


		Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionAddNew
                ModificationAddNew()

            Case qgModificationActionEnum.qgModificationActionUndo
                ModificationUndo()
                Dirty = False
            Case qgModificationActionEnum.qgModificationActionClose
                Close()
            Case qgModificationActionEnum.qgModificationActionDelete
                ModificationDeleteData()
                Dirty = False
            Case qgModificationActionEnum.qgModificationActionSave
                ' On a successful save the list is rebuilt, so a new or renamed bank appears in
                ' sort order. On a failed save the form stays dirty, so the user can correct the
                ' fields and try again.
                If ModificationSave() Then
                    Dirty = False
                    PopulateLUBanksListView()
                    PopulateControls()
                End If
        End Select

		Exit Sub

ModificationActions_Error:


		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".ModificationActions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub

    ''' <summary>
    ''' Deletes the bank in the focused list row, after checking its links and asking for
    ''' confirmation. The bank accounts that reference the bank are fetched by foreign key. If any
    ''' of them is referenced by a company or an employee, the delete is refused and the first
    ''' linked company or employee is named, with the company check taking precedence. Returns True
    ''' only when TorteTecDeleteEntity reports success.
    ''' </summary>
    Public Function ModificationDeleteData()

        'Purpose:   Delete the indicated bank

        Dim strDelete As String
        Dim intRetValue As Integer
        Dim lngBankPK As Integer
        Dim strBankName As String
        Dim blnStopUpdate As Boolean
        Dim blnCompanyStopUpdate As Boolean
        Dim blnEmpStopUpdate As Boolean
        Dim blnDeleted As Boolean

        Dim colLUBank As New clsLUBanks
        Dim colBankAccount As New clsBankAccounts
        Dim colCompanys As clsCompanys
        Dim colEmployees As clsEmployees

        Dim lngCount As Integer


        'Initialise
        strDelete = ""
        blnStopUpdate = False

        colEmployees = New clsEmployees
        colCompanys = New clsCompanys

        On Error GoTo ModificationDeleteData_Error

        ' Rows shown as "(None)" carry no Tag; their text is caught below, before any delete.
        lngBankPK = CInt(lvwBanks.FocusedItem.Tag)

        ' Holds the row's first column, which is the sort code or "(None)"; this is the value the
        ' messages show.
        strBankName = lvwBanks.FocusedItem.Text

        If gobjVELRERIX.TorteTecSelectEntityByFK("BankAccount", "LUBank", lngBankPK, colBankAccount, "") Then

            ' The loop stops at the first account that has a linked employee, leaving those
            ' employees in colEmployees for the message.
            For lngCount = 1 To colBankAccount.Count

                If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "BankAccount", colBankAccount.Item(lngCount).PKBankAccount, colEmployees, "") Then
                    blnEmpStopUpdate = True
                    Exit For
                End If
            Next
        End If
        ' The accounts are fetched again for the company check, which likewise stops at the first
        ' account linked to a company.
        If gobjVELRERIX.TorteTecSelectEntityByFK("BankAccount", "LUBank", lngBankPK, colBankAccount, "") Then

            For lngCount = 1 To colBankAccount.Count

                If gobjVELRERIX.TorteTecSelectEntityByFK("Company", "BankAccount", colBankAccount.Item(lngCount).PKBankAccount, colCompanys, "") Then
                    blnCompanyStopUpdate = True
                    Exit For
                End If
            Next
        End If

        If strBankName = "(None)" Then
            DisplayInformationMessage("None records can not be deleted.")
        Else

            If blnCompanyStopUpdate Then

                Call DisplayInformationMessage("Record can not be deleted because bank account is linked to Company " & colCompanys.Item(1).CompanyName)

            Else
                If blnEmpStopUpdate Then


                    Call DisplayInformationMessage("Record can not be deleted because bank account is linked to employee " & colEmployees.Item(1).Forenames & " " & colEmployees.Item(1).Surname)
                Else

                    strDelete = "Are you sure you want to delete this Bank " & strBankName

                    intRetValue = MsgBox(strDelete, MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)


                    ' The record is re-read by primary key, and the fresh object is passed to the
                    ' delete. The list is reloaded after a confirmed delete whether or not the
                    ' delete succeeded.
                    If intRetValue = MsgBoxResult.Yes Then

                        If gobjVELRERIX.TorteTecSelectEntity("LUBank", lngBankPK, colLUBank) Then
                            blnDeleted = gobjVELRERIX.TorteTecDeleteEntity("LUBank", colLUBank.Item(1))
                        End If
                        'Update the list box
                        Call PopulateLUBanksListView()

                    Else

                        'User doesn't want to go through with the delete, so cancel
                        Call DisplayInformationMessage(strBankName & " deletion cancelled by user request")

                    End If
                End If
            End If
        End If

        ModificationDeleteData = blnDeleted

        colLUBank = Nothing
        colBankAccount = Nothing
        colEmployees = Nothing

        Exit Function

ModificationDeleteData_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ModificationDeleteData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


	''' <summary>
	''' Switches to insert mode and blanks the fields before setting Dirty. The Dirty setter then
	''' sees insert mode, so EnableRecord leaves the fields editable even if the previous bank was
	''' locked.
	''' </summary>
	Private Sub ModificationAddNew()
		' set the modification mode
		' initialise the addnew process

		On Error GoTo ModificationAddNew_Error

        Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert

        Call ClearCurrentControls()

		Me.Dirty = True


		Exit Sub

ModificationAddNew_Error: 

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".ModificationAddNew"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub


	''' <summary>
	''' Writes the fields through InsertData or UpdateData according to ModificationMode, and
	''' returns False only when that write fails. A successful insert switches the form to update
	''' mode. It has no error handler of its own, so a raised error passes to ModificationActions,
	''' which tags it and raises it again.
	''' </summary>
	Private Function ModificationSave() As Boolean

		'------------------------------------------------------------------------
		' Purpose:      Deal with saving of detail modifications
		'------------------------------------------------------------------------

        Dim lngSuccess As Boolean
        Dim lngInsertUpdate As qgModificationModeEnum


		'Set return value to default to success
		ModificationSave = True

		Select Case ModificationMode

            Case qgModificationModeEnum.qgModificationModeInsert

                lngSuccess = InsertData()
                If lngSuccess Then
                    ' The saved sort code is kept in NewSortCode; ModificationUndo clears it.
                    NewSortCode = Me.mecBankSortCode.Text
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                Else
                    ModificationSave = False
                End If
            Case qgModificationModeEnum.qgModificationModeUpdate
                lngSuccess = UpdateData()
                If lngSuccess Then
                    NewSortCode = Me.mecBankSortCode.Text
                Else
                    ModificationSave = False
                End If

		End Select


		Exit Function
	End Function


    ''' <summary>
    ''' Discards edits by blanking the fields, without reloading the current bank, and puts the
    ''' cursor in the sort code field; ModificationActions then sets Dirty to False.
    ''' </summary>
    Private Function ModificationUndo() As Boolean

        'purpose: Undo any modification to the data on the form

        On Error GoTo ModificationUndo_Error

        Dim lngTemp As Integer

        lngTemp = Me.ModificationMode
        NewSortCode = ""
        Call ClearCurrentControls()

        Me.mecBankSortCode.Select()


        ModificationUndo = True
        Exit Function

ModificationUndo_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ModificationUndo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


	''' <summary>
	''' Wraps InsertLUBank in one transaction: it commits on success and rolls back on failure. A
	''' failure of InsertLUBank itself adds no message here, since InsertLUBank has already shown
	''' its validation errors. Only failures to begin, commit or roll back are reported. Returns
	''' True only after a successful commit.
	''' </summary>
	Private Function InsertData() As Boolean

		'------------------------------------------------------------------------
		' Purpose:      Save the new data contained on the form
		'------------------------------------------------------------------------

		'Local variable declare
		Dim blnOK As Boolean
		Dim strMessage As String = ""

		'Initialise error trap
		On Error GoTo InsertData_Error

		'Initialise successful
		blnOK = False

		'Start transaction
        blnOK = gobjVELRERIX.TorteTecBeginTransaction()
		If blnOK Then
			' Try to save the data
			If InsertLUBank() Then
				'Transaction saved
				blnOK = True
			Else
				'Errors encountered
				blnOK = False
				strMessage = ""
			End If

			If blnOK Then
                If gobjVELRERIX.TorteTecCommitTransaction() = False Then
                    strMessage = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction() = False Then
                    strMessage = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If
        Else
            'Failed to start the transaction
            strMessage = "Failed to open transaction"
        End If

        If Not blnOK And strMessage <> "" Then
            Call DisplayInformationMessage(strMessage)
        End If

        'Set the return variable to indicate success/failure
        InsertData = blnOK

        Exit Function

InsertData_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".InsertData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Builds a new LUBank from the fields and validates it with TorteTecValidateLUBank. When
    ''' validation fails, the errors go to DisplayTorteTec2ValidationErrors, which receives blnOK,
    ''' and the first error's property name is used to look up the matching control. The insert runs
    ''' only if blnOK is True after all of this.
    ''' </summary>
    Private Function InsertLUBank() As Boolean

        'purpose: update/save the bank data
        '
        Dim blnOK As Boolean
        Dim blnInserted As Boolean
        Dim objLUBank As clsLUBank
        Dim objErrors As clsTALMEVIKErrors
        Dim ctlError As New System.Windows.Forms.Control
        Dim intErrorNumber As Integer

        On Error GoTo InsertLUBank_Error

        objLUBank = New clsLUBank

        If CopyControlsToLUBankObject(objLUBank) Then

            objErrors = New clsTALMEVIKErrors

            If gobjVELRERIX.TorteTecValidateLUBank(objLUBank, objErrors) Then
                blnOK = True
            Else
                blnInserted = False
                'Display error but don't get the objects from the saved objects (use the object state)
                Call DisplayTorteTec2ValidationErrors(objErrors, "Insert new", blnOK, False, False)
                'Call a function to get the error message - OR THE FIRST ERROR MESSAGE!!!
                If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                    'Get the control to set the input focus to that control
                    If GetControlFromTagProperty(objErrors.Item(1).ErrorPropertyName, Me, ctlError, intErrorNumber) = True Then
                    End If

                End If
            End If
        Else
            blnOK = False
        End If


        If blnOK Then
            blnInserted = gobjVELRERIX.TorteTecInsertEntity("LUBank", objLUBank, -1)
        End If

        ' Stays False unless validation passed and TorteTecInsertEntity was called.
        InsertLUBank = blnInserted

        objLUBank = Nothing

        Exit Function

InsertLUBank_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".InsertLUBank"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


	''' <summary>
	''' Same transaction handling as InsertData, around UpdateLUBanks for the current bank's key.
	''' mobjLUBank must therefore be set; PopulateControls sets it whenever the list has rows.
	''' </summary>
	Private Function UpdateData() As Boolean

		'------------------------------------------------------------------------
		' Purpose:      Save the modified data contained on the form
		'------------------------------------------------------------------------

		'Local variable declare
		Dim blnOK As Boolean
		Dim strMessage As String = ""

		'Initialise error trap
		On Error GoTo UpdateData_Error

		'Initialise successful
		blnOK = True


        'Start transaction
        blnOK = gobjVELRERIX.TorteTecBeginTransaction()
        If blnOK Then
            If UpdateLUBanks(mobjLUBank.PKLUBank) Then
                'Transaction saved
                blnOK = True
            Else
                'Errors encountered
                blnOK = False
                strMessage = ""
            End If

            If blnOK Then
                If gobjVELRERIX.TorteTecCommitTransaction() = False Then
                    strMessage = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction() = False Then
                    strMessage = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If
        Else
            'Failed to start the transaction
            strMessage = "Failed to open transaction"
        End If

        If Not blnOK And strMessage <> "" Then
            Call DisplayInformationMessage(strMessage)
        End If

        'Set the return variable to indicate success/failure
        UpdateData = blnOK

        Exit Function

UpdateData_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".UpdateData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Re-reads the record by primary key and copies the fields onto that fresh copy, so mobjLUBank
    ''' itself is not changed by the update. The write happens only when blnValid is True, either
    ''' because validation passed or after DisplayTorteTec2ValidationErrors, which receives
    ''' blnValid. When the read fails or finds no record, a message is shown and the result is
    ''' False.
    ''' </summary>
    Private Function UpdateLUBanks(ByVal vlngPKLuBank As Integer) As Boolean

        'purpose: update/save the Bank data
        Dim blnOK As Boolean
        Dim blnValid As Boolean
        Dim colLUBanks As New clsLUBanks
        Dim objLUBank As clsLUBank
        Dim objErrors As clsTALMEVIKErrors

        'Error trap
        On Error GoTo UpdateLUBanks_Error

        blnOK = gobjVELRERIX.TorteTecSelectEntity("LUBank", vlngPKLuBank, colLUBanks)
        If blnOK Then
            'Does a Banks exist?
            If colLUBanks.Count = 0 Then
                'No Banks entered yet, so cannot update
                Call DisplayInformationMessage("There are no Banks entered.")
                blnOK = False
            Else
                'Continue with the update of data
                objLUBank = colLUBanks.Item(1)

                If CopyControlsToLUBankObject(objLUBank) Then


                    objErrors = New clsTALMEVIKErrors

                    If gobjVELRERIX.TorteTecValidateLUBank(objLUBank, objErrors) Then
                        blnValid = True
                    Else
                        'Display error but don't get the objects from the saved objects (use the object state)
                        Call DisplayTorteTec2ValidationErrors(objErrors, "Update existing", blnValid, False, False)

                        'Just display the first of possibly many errors
                        If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                            blnOK = False
                        End If
                    End If
                Else
                    'If any errors were found - don't perform update
                    blnValid = False

                End If
                'If the user wants to carry on with errors (warnings, only) then update the bank
                If blnValid Then
                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("LUBank", objLUBank)
                Else
                    blnOK = False
                End If

                objErrors = Nothing
                objLUBank = Nothing
                objErrors = Nothing

            End If
        Else
            Call DisplayInformationMessage("Problem reading data.")
        End If

        colLUBanks = Nothing

        UpdateLUBanks = blnOK

        Exit Function

UpdateLUBanks_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".UpdateLUBanks"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Writes the trimmed field values onto the object passed in and marks it Modifiable, so
    ''' EnableRecord will not lock it later. It returns True or raises an error; it never returns
    ''' False.
    ''' </summary>
    Private Function CopyControlsToLUBankObject(ByRef robjLUBank As clsLUBank) As Boolean

        'Purpose: Copy the form's control's values into the business object
        'Pre: The all required controls must have values. A new instance of the business object must be created OR the business object exists and must be passed in
        'Post: The business object will contain all the values from the controls
        '       A return value of TRUE means all copied, FALSE implies some/all not copied
        Dim objLUBank As clsLUBank

        On Error GoTo CopyControlsToLUBankObject_Error

        objLUBank = robjLUBank

        With objLUBank
            .Modifiable = True
            .BankSortCode = Trim(mecBankSortCode.Text)
            .BankName = Trim(txtBankName.Text)
            .BankBranch = Trim(txtBankBranch.Text)
        End With

        CopyControlsToLUBankObject = True

        objLUBank = Nothing

        Exit Function

CopyControlsToLUBankObject_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".CopyControlsToLUBankObject"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function


	''' <summary>
	''' Blanks the three fields with Populated temporarily False, so the TextChanged events do not
	''' mark the form dirty, then restores the previous Populated value.
	''' </summary>
	Private Sub ClearCurrentControls()

		Dim blnPopulated As Boolean

		On Error GoTo ClearCurrentControls_Error


		blnPopulated = Me.Populated
		Me.Populated = False

		mecBankSortCode.Text = ""
		txtBankName.Text = ""
		txtBankBranch.Text = ""

		Me.Populated = blnPopulated

		Exit Sub

ClearCurrentControls_Error: 

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".ClearCurrentControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub


    ''' <summary>
    ''' With unsaved edits the user must confirm the close, and answering No cancels it. Errors are
    ''' shown here rather than raised again, because this event handler is at the top of the call
    ''' chain.
    ''' </summary>
    Private Sub frmBankMaintenance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim intUserResponse As Integer
        Dim strMessage As String

        On Error GoTo Form_Unload_Error

        If Me.Dirty Then
            strMessage = "Are you sure you want to lose changes you have made. "
            intUserResponse = MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
            If intUserResponse = MsgBoxResult.Yes Then
                ClearCurrentControls()

                ' TidyForm releases the current bank and the collection once the close has been
                ' accepted.
                TidyForm()
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else

            TidyForm()
        End If

        Exit Sub

Form_Unload_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".Form_Unload"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub


    ''' <summary>
    ''' Runs Initialise. Any error it raises arrives here already tagged with the routine name and
    ''' is shown to the user.
    ''' </summary>
    Private Sub frmBankMaintenance_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        On Error GoTo Form_Load_Error

        Call Initialise()

        Exit Sub

Form_Load_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".Form_Load"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub frmBankMaintenance_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click

        On Error GoTo cmdAddNew_Click_Error


        Call ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)

        ' The fields are cleared a second time after the add-new action, and focus goes to the
        ' sort code field.
        Call ClearCurrentControls()
        Me.mecBankSortCode.Focus()

        Exit Sub


cmdAddNew_Click_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".cmdAddNew_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo cmdSave_Click_Error

        ' get the bank sort code, name and branch
        If ValidateControl("") Then

            If ValidateForm() Then
                Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)
            End If
        End If

        Exit Sub

' Any error raised during validation or saving arrives here and is reported.
cmdSave_Click_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".cmdSave_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo cmdUndo_Click_Error

        Call ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

        Exit Sub


cmdUndo_Click_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".cmdUndo_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo cmdClose_Click_Error

        Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub


cmdClose_Click_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".cmdClose_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

	
	''' <summary>
	''' Clicking a row shows that bank. The list is disabled while editing, so a click cannot
	''' overwrite pending edits.
	''' </summary>
	Private Sub lvwbanks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwBanks.Click

        If lvwBanks.Items.Count >= 1 Then
            PopulateControls()
        End If

    End Sub


    ''' <summary>
    ''' Refreshes the fields from the selected row, in the same way as lvwbanks_Click.
    ''' </summary>
    Private Sub lvwbanks_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)
        If lvwBanks.Items.Count >= 1 Then
            PopulateControls()

        End If

    End Sub

    Private Sub mecBankSortCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecBankSortCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel


        ' Setting Cancel keeps focus in the sort code field until ValidateControl passes.
        If Not ValidateControl("mecBankSortCode") Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtBankBranch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBankBranch.TextChanged

        Dim lngCurrentRow As Integer
        If lvwBanks.Items.Count >= 1 Then

            lngCurrentRow = lvwBanks.FocusedItem.Index
            If lngCurrentRow = 0 Then
                lngCurrentRow = 1
            End If

        End If
        ' Any edit marks the form dirty; the Dirty setter ignores this while Populated is False,
        ' that is, while code is updating the fields.
        Me.Dirty = True
    End Sub


    Private Sub txtBankBranch_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBankBranch.Enter

        Call SelectText(txtBankBranch, 0)

    End Sub

    Private Sub txtBankBranch_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBankBranch.Validating
        Dim Cancel As Boolean = eventArgs.Cancel


        If Not ValidateControl("txtBankBranch") Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub txtBankName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBankName.TextChanged

        Dim lngCurrentRow As Integer
        If lvwBanks.Items.Count >= 1 Then

            lngCurrentRow = lvwBanks.FocusedItem.Index
            If lngCurrentRow = 0 Then
                lngCurrentRow = 1
            End If

        End If
        Me.Dirty = True
    End Sub
    Private Sub txtBankName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBankName.Enter

        Call SelectText(txtBankName, 0)

    End Sub
    Private Sub txtBankName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBankName.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtBankName") Then Cancel = True
        ' Puts the sort code field back in the tab order after Initialise removed it for a
        ' prefilled sort code.
        mecBankSortCode.TabStop = True
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mecBankSortCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecBankSortCode.TextChanged


        Dim lngCurrentRow As Integer
        If lvwBanks.Items.Count >= 1 Then
            lngCurrentRow = lvwBanks.FocusedItem.Index
            lngCurrentRow = lngCurrentRow + 1
        End If
        Me.Dirty = True
    End Sub

    Private Sub mecBankSortCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecBankSortCode.Enter

        Call SelectMaskedEditText(mecBankSortCode, 0)

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        On Error GoTo cmdDelete_Click_Error

        ' A delete is attempted only when the list has rows, because ModificationDeleteData reads
        ' the focused row.
        If lvwBanks.Items.Count > 0 Then

            Call ModificationActions(qgModificationActionEnum.qgModificationActionDelete)

        End If
        Exit Sub


cmdDelete_Click_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".cmdDelete_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub lvwBanks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwBanks.SelectedIndexChanged

    End Sub

    Private Sub frmBankMaintenance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens help for this form.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me)
        End If
    End Sub
End Class
