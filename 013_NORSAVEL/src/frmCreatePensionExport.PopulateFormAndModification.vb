' Drives a form that keeps a list of pension export file definitions, each tied to a pension
' provider (beneficiary), and builds the SQL FROM and WHERE text used to select auto-enrolment
' pension data for the current company. On load, Initialise fills the combos and the list, then
' loads the selected definition and its grid data; choosing another definition reloads it. Edits
' set the Dirty property, which switches ModificationMode and the button states, and the add,
' save, undo and delete buttons route through ModificationActions. The Populated flag gates the
' change events, so filling controls from code does not mark the form dirty. Most helpers tag
' Err.Source with the module and method name and re-raise, while event handlers display the error.
Imports VELRERIX
Imports DORVAVO
Imports System.IO

Partial Public Class frmCreatePensionExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the joined table list as text that starts with a space, so it can be appended
    ''' straight after a SELECT list. Inner joins tie each employee, company, title, payroll status
    ''' and employee pension fund to the pension fund and its beneficiary. Pay, with its location,
    ''' division, department and frequency, is attached by a nested left outer join, and pay pension
    ''' fund rows must match both the pay row and the fund. The Finally block returns whatever
    ''' strClause holds, so on an exception the caller gets the text built so far.
    ''' </summary>
    Private Function GetSQLFromClause() As String

        Dim strClause As String = ""

        Try
            strClause = " FROM         tblPensionFund INNER JOIN " & _
                     "tblBeneficiary ON tblPensionFund.lngFKBeneficiary = tblBeneficiary.lngPKBeneficiary INNER JOIN " & _
                     "tblLUTitle INNER JOIN tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany ON " & _
                     "tblLUTitle.lngPKLUTitle = tblEmployee.lngFKLUTitle INNER JOIN tblLUPayrollStatus ON tblEmployee.lngFKLUPayrollStatus = tblLUPayrollStatus.lngPKLUPayrollStatus INNER JOIN " & _
                     "tblEmployeePensionFund ON tblEmployee.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee ON " & _
                     " tblPensionFund.lngFKCompany = tblCompany.lngPKCompany AND " & _
                     " tblPensionFund.lngPKPensionFund = tblEmployeePensionFund.lngFKPensionFund LEFT OUTER JOIN tblLocation INNER JOIN" & _
                     " tblDivision INNER JOIN tblDepartment INNER JOIN tblPay ON tblDepartment.lngPKDepartment = tblPay.lngFKDepartment ON tblDivision.lngPKDivision = tblPay.lngFKDivision INNER JOIN" & _
                     " tblLUPayFrequency ON tblPay.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency ON " & _
                     " tblLocation.lngPKLocation = tblPay.lngFKLocation ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee LEFT OUTER JOIN tblPayPensionFund ON tblPay.lngPKPay = tblPayPensionFund.lngFKPay AND " & _
                     " tblPensionFund.lngPKPensionFund = tblPayPensionFund.lngFKPensionFund LEFT OUTER JOIN tblAutoEnrolHistory ON tblPay.lngPKPay = tblAutoEnrolHistory.lngFKpay LEFT OUTER JOIN" & _
                     " tblPaymentSource ON tblPensionFund.lngFKPaymentSource = tblPaymentSource.lngPKPaymentSource LEFT OUTER JOIN tblAEGroup ON tblPensionFund.lngFKAEGroup = tblAEGroup.lngPKAEGroup"

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            GetSQLFromClause = strClause
        End Try

    End Function

    ''' <summary>
    ''' Builds the WHERE text from the current company key and the selected provider's DataItem ID.
    ''' Example: company 7 and a provider whose ID is 12 give " WHERE tblCompany.lngPKCompany = 7
    ''' and tblPensionFund.lngFKBeneficiary = 12 and ...". The values are concatenated into the text
    ''' as numbers.
    ''' </summary>
    Private Function GetSQLWhereClause() As String

        Dim strClause As String = ""
        Dim objItem As DataItem
        Dim lngPKBeneficiary As Integer = 0

        Try

            'Set SQL for Beneficiary 
            If cboPensionProvider.SelectedIndex >= 0 Then

                ' Items are read as DataItem, the type PopulateBeneficiaryCombo adds. The (None)
                ' entry carries ID -1.
                objItem = cboPensionProvider.Items(cboPensionProvider.SelectedIndex)
                lngPKBeneficiary = objItem.ID
            Else
                ' With nothing selected the filter uses -1, the same key the (None) entry gives.
                lngPKBeneficiary = -1
            End If

            ' The condition on tblpay sits in the WHERE clause. Rows where the left outer join
            ' found no pay row have a null lngPayStatus, so the comparison is not true and those
            ' rows are dropped.
            strClause = " WHERE tblCompany.lngPKCompany = " & gobjGlobalData.CurrentCompany.PKCompany & _
                        " and tblPensionFund.lngFKBeneficiary = " & lngPKBeneficiary & _
                       " and tblPensionFund.blnDefaultAEPension = 1 and tblEmployeePensionFund.blnAEPension = 1 and tblpay.lngPayStatus <>4"
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            GetSQLWhereClause = strClause
        End Try

    End Function

#Region "Initialisation"

    ''' <summary>
    ''' Holds a qgModificationModeEnum value. It is set by ModificationAddNew, ModificationSave, the
    ''' Dirty setter, the undo path and the name box's Leave handler.
    ''' </summary>
    Public Property ModificationMode() As Integer

        Get
            ModificationMode = mlngModificationMode
        End Get

        Set(ByVal Value As Integer)
            mlngModificationMode = Value
        End Set

    End Property

    ''' <summary>
    ''' True once initial population has finished. While it is False, the change handlers and
    ''' PopulateCurrentRecord do nothing, so filling controls from code does not mark the form
    ''' dirty.
    ''' </summary>
    Public Property Populated() As Boolean

        Get
            Populated = mblnPopulated
        End Get

        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set

    End Property

    ''' <summary>
    ''' Order matters here. PopulateForm runs while Populated is False, so its PopulateCurrentRecord
    ''' call is skipped; only after Populated is set does the second call load the selected
    ''' definition. Dirty is cleared last, because loading the record sets combo and text values
    ''' whose change events mark the form dirty.
    ''' </summary>
    Private Function Initialise() As Boolean

        Dim strAddEdit As String = "Click the right mouse button, in the grid, for options on how to :-" & vbNewLine & "Add a new row" & vbNewLine & "Delete an existing row" & vbNewLine & "Undo Changes"
        Dim strPreview As String = "Displays data for the current company and specified beneficiary"
        Dim strRefresh As String = "Refresh data in grids"

        On Error GoTo ErrLabel

        Populated = False

        DisplayFormIcon(Me)

        ToolTip1.SetToolTip(Me.DataGridView1, strAddEdit)
        ToolTip1.SetToolTip(Me.fraSelectFields, strAddEdit)
        ToolTip1.SetToolTip(Me.cmdPreview, strPreview)
        ToolTip1.SetToolTip(Me.cmdRefresh, strRefresh)

        ToolTip1.Active = True
        Me.fraPreview.BringToFront()

        PopulateForm()

        Populated = True
        PopulateCurrentRecord()

        GetData()
        PreviewData()

        ' If PopulateForm found no definitions, it called ModificationAddNew. Clearing Dirty here
        ' returns the buttons to view state while ModificationMode stays AddNew.
        Dirty = False

        Exit Function

ErrLabel:
        ' Only errors whose source is still the project name are re-tagged. A source already set
        ' by a deeper method is kept, so the innermost method that caught the error names itself.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".Initialise"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Setting True puts the form in edit state: the mode becomes Edit unless a new record is being
    ''' added, the edit buttons are enabled, and the definition list is locked so the user cannot
    ''' switch records with unsaved changes. Setting False restores the view buttons and unlocks the
    ''' list. The setter runs on every assignment, even when the value is unchanged.
    ''' </summary>
    Public Property Dirty() As Boolean

        Get
            Return mblnDirty
        End Get

        Set(ByVal value As Boolean)

            If value Then      'Set mode from readonly to edit.

                If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeAddNew Then

                Else
                    ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeEdit
                End If

                'sets all controls enabled to true when in edit mode, for function see below
                EnableControls(True)

                lst.Enabled = False

            Else
                EnableControls(False)


                lst.Enabled = True

            End If

            mblnDirty = value

        End Set

    End Property

    ''' <summary>
    ''' True enables Undo and Save and disables Add and Delete; False does the reverse, and Close
    ''' stays enabled either way. The constant lets the Select Case compare the Boolean against True
    ''' and Not True.
    ''' </summary>
    Private Sub EnableControls(ByVal vblnEditMode As Boolean)

        Const cblnSHOWEDITCONTROLS As Boolean = True

        On Error GoTo ErrLabel

        Select Case vblnEditMode

            Case Not cblnSHOWEDITCONTROLS

                cmdAddNewFile.Enabled = True
                cmdDeleteFile.Enabled = True
                cmdUndo.Enabled = False
                cmdSaveFile.Enabled = False
                cmdClose.Enabled = True

            Case cblnSHOWEDITCONTROLS

                cmdAddNewFile.Enabled = False
                cmdDeleteFile.Enabled = False
                cmdUndo.Enabled = True
                cmdSaveFile.Enabled = True
                cmdClose.Enabled = True

        End Select

        'Change enabled viewsql button
        If Directory.Exists("C:\TALMEVIK Developer") Then
            ' The button is shown only when the fixed folder tested above exists on this machine.
            ' The disk check repeats each time the edit state changes.
            cmdViewSQL.Visible = True
        Else
            cmdViewSQL.Visible = False
        End If
        'End of enabled viewsql button

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".EnableControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Refills the predefined pensions, the definition list and the provider combo, then loads the
    ''' selected record and its data. The provider combo must be filled before PopulateCurrentRecord
    ''' so that the stored beneficiary key can be matched to a combo index. When no definitions
    ''' exist, the form goes straight into add-new mode.
    ''' </summary>
    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        PopulatePredefinedPensions()
        ' Selecting the list's first item raises lst_SelectedIndexChanged. That handler reloads
        ' the record only when Populated is already True, as it is during undo.
        PopulateList()
        PopulateBeneficiaryCombo()
        PopulateCurrentRecord()
        GetData()

        If Me.lst.Items.Count = 0 Then
            ModificationAddNew()

        End If

        Exit Sub

ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".PopulateForm"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

#End Region

#Region "List"

    ''' <summary>
    ''' Fetches the PensionExport entities with their primary key and file definition name, sorted
    ''' ascending, and lists each as a DataItem holding the key and the name. Three fixed definition
    ''' names are skipped and never appear. The first item is then selected if any remain.
    ''' </summary>
    Private Function PopulateList() As Boolean

        Dim lobjPensionexports As clsPensionExports
        Dim lcolFields As Collection
        Dim lobjCurrentPensionexport As clsPensionExport
        Dim lobjCursor As Cursor
        Dim intIndex As Integer
        Dim objItem As DataItem
        Dim strRecord As String = ""

        On Error GoTo ErrLabel

        PopulateList = False

        ' The current cursor is saved and later restored, so the wait cursor shows only while the
        ' entities load.
        lobjCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        lst.Items.Clear()

        lobjPensionexports = New clsPensionExports
        lcolFields = New Collection

        lcolFields.Add("strFileDefinitionName")

        If gobjVELRERIX.TorteTecSelectEntities("PensionExport", clsQTACBL.TorteTecFieldSelectionEnum.qgField_PrimaryKey, lobjPensionexports, lcolFields, clsQTACBL.TorteTecSortOrderEnum.TorteTec_Ascending) Then

            With lst

                For Each lobjCurrentPensionexport In lobjPensionexports.CollectionObj

                    strRecord = lobjCurrentPensionexport.FileDefinitionName
                    ' The names are compared exactly, so a name that differs only in case or
                    ' spacing is still listed.
                    If (Not (strRecord = "NEST")) And (Not (strRecord = "NOW")) And (Not (strRecord = "PEOPLES")) Then
                        .Items.Add(New DataItem(lobjCurrentPensionexport.PKPensionExport, lobjCurrentPensionexport.FileDefinitionName))
                    End If

                Next lobjCurrentPensionexport

                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If

            End With

        End If

        Cursor.Current = lobjCursor

        Exit Function

ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".PopulateList"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

#End Region

    Private Sub frmCreatePensionExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Initialise()

    End Sub

    ''' <summary>
    ''' Reloads the chosen definition, its data and its preview, then clears Dirty because loading
    ''' sets control values whose change events mark the form dirty. Nothing happens until
    ''' Initialise sets Populated.
    ''' </summary>
    Private Sub lst_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst.SelectedIndexChanged

        If Populated Then
            PopulateCurrentRecord()
            GetData()
            PreviewData()
            Dirty = False
        End If

    End Sub

    ''' <summary>
    ''' After the provider dialog closes, the combo is rebuilt so that newly added providers appear.
    ''' Clearing the items loses the previous selection.
    ''' </summary>
    Private Sub cmdAddPensionProvider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddPensionProvider.Click

        Dim objfrmBeneficiaries As frmBeneficiaries

        On Error GoTo ErrLabel

        objfrmBeneficiaries = New frmBeneficiaries

        With objfrmBeneficiaries
            .ShowDialog()
        End With

        PopulateBeneficiaryCombo()

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdAddPensionProvider_Click"
        End If
        ' Event handlers end the error chain by displaying the error rather than re-raising it.
        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Puts (None) with ID -1 at index 0, then adds each beneficiary whose Pensions flag is set, in
    ''' ascending order. If the select fails, the combo holds only (None). PopulateCurrentRecord
    ''' relies on (None) being at index 0.
    ''' </summary>
    Private Function PopulateBeneficiaryCombo() As Boolean

        '************************************************************************************************
        ' Description:  To populate the combo.
        '************************************************************************************************

        Dim lobjBeneficiarys As clsBeneficiarys
        Dim lobjCurrentBeneficiary As clsBeneficiary
        Dim lobjCursor As Cursor

        On Error GoTo ErrLabel

        PopulateBeneficiaryCombo = False

        lobjCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        lobjBeneficiarys = New clsBeneficiarys

        If gobjVELRERIX.TorteTecSelectEntities("Beneficiary", clsQTACBL.TorteTecFieldSelectionEnum.qgField_PrimaryKey, lobjBeneficiarys, , clsQTACBL.TorteTecSortOrderEnum.TorteTec_Ascending) Then

            With cboPensionProvider

                .Items.Clear()
                .Items.Add(New DataItem(-1, "(None)"))

                For Each lobjCurrentBeneficiary In lobjBeneficiarys.CollectionObj
                    If lobjCurrentBeneficiary.Pensions Then
                        .Items.Add(New DataItem(lobjCurrentBeneficiary.PKBeneficiary, lobjCurrentBeneficiary.Beneficiary))
                    End If
                Next lobjCurrentBeneficiary

            End With
        Else

            With cboPensionProvider
                .Items.Clear()
                .Items.Add(New DataItem(-1, "(None)"))
            End With

        End If

        Cursor.Current = lobjCursor

        Exit Function

ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".PopulateBeneficiaryCombo"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Lists (None) at index 0, followed by the two predefined pension names held in module
    ''' constants.
    ''' </summary>
    Private Function PopulatePredefinedPensions() As Boolean

        '************************************************************************************************
        ' Description:  To populate the combo.
        '************************************************************************************************

        Dim objCursor As Cursor

        On Error GoTo ErrLabel

        objCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        With Me.cboPreDefinedPension

            .Items.Clear()
            .Items.Add("(None)")
            .Items.Add(mstr_PENSION_SCOTTISH_WIDOWS)
            .Items.Add(mstr_PENSION_PEOPLES_PENSION)

        End With

        Cursor.Current = objCursor

        Exit Function

ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".PopulatePredefinedPensions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Loads the definition selected in lst into the name box and the provider combo, storing its
    ''' key in mlngPKPensionExport and the entity in mobjPensionexport. It does nothing before
    ''' Populated is True or when nothing is selected. Setting these controls raises their change
    ''' handlers, which set Dirty True, so callers clear Dirty afterwards.
    ''' </summary>
    Private Function PopulateCurrentRecord() As Boolean

        Dim lobjCursor As Cursor
        Dim intIndex As Integer
        Dim objItem As DataItem
        Dim lngPKPensionExport As Integer
        Dim lobjPensionexports As clsPensionExports

        On Error GoTo ErrLabel

        PopulateCurrentRecord = False

        lobjCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        If Populated Then

            With lst

                If .SelectedIndex >= 0 Then

                    objItem = .Items(.SelectedIndex)
                    lngPKPensionExport = objItem.ID

                    mlngPKPensionExport = lngPKPensionExport

                    lobjPensionexports = New clsPensionExports

                    If gobjVELRERIX.TorteTecSelectEntity("PensionExport", lngPKPensionExport, lobjPensionexports) Then

                        ' The entity collection is read at index 1, its first item.
                        mobjPensionexport = lobjPensionexports.Item(1)

                        With lobjPensionexports.Item(1)

                            txtPensionDefinitionFileName.Text = .FileDefinitionName

                            ' A beneficiary key of -1 or 0 means no provider, so (None) at index 0
                            ' is selected.
                            If .FKBeneficiary = -1 Or .FKBeneficiary = 0 Then
                                cboPensionProvider.SelectedIndex = 0
                            Else
                                cboPensionProvider.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboPensionProvider, .FKBeneficiary)
                            End If

                        End With

                    End If

                End If

            End With

        End If

        Cursor.Current = lobjCursor

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".PopulateCurrentRecord"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' ModificationAddNew already clears the controls, and the second clear leaves the same empty
    ''' state. Focus moves to the name box so that leaving it can trigger the automatic save in
    ''' txtPensionDefinitionFileName_Leave.
    ''' </summary>
    Private Sub cmdAddNewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNewFile.Click

        On Error GoTo ErrLabel

        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionAddNew)
        ClearCurrentControls()

        txtPensionDefinitionFileName.Focus()

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdAddNew_Click"
        End If
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUndo.Click

        '************************************************************************************************
        ' Description:  Undo work currently in progress
        '************************************************************************************************

        On Error GoTo ErrLabel

        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionUndo)

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdUndo_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' In add-new mode, leaving the name box with a non-blank name saves the new definition at
    ''' once; a name of only spaces trims to length 0 and nothing is saved. ModificationActions
    ''' clears Dirty only when the save succeeds, so Dirty being False here signals success. The
    ''' list then moves to the new key that InsertPensionExport stored.
    ''' </summary>
    Private Sub txtPensionDefinitionFileName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPensionDefinitionFileName.Leave

        If ModificationMode = qgModificationModeEnum.qgModificationModeAddNew Then

            If txtPensionDefinitionFileName.Text.Trim.Length > 0 Then
                ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
                If Not Dirty Then
                    Me.lst.SelectedIndex = GetListIndexFromItemDataListBox(Me.lst, mlngPKPensionExport)
                    ModificationMode = qgModificationModeEnum.qgModificationModeEdit
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Any typing after population marks the form dirty, which puts it in edit state and locks the
    ''' list.
    ''' </summary>
    Private Sub txtPensionDefinitionFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPensionDefinitionFileName.TextChanged

        If Populated Then
            Dirty = True
        End If

    End Sub

    ''' <summary>
    ''' This also fires when PopulateCurrentRecord sets the combo from code. Only the Populated flag
    ''' separates such changes from the user's.
    ''' </summary>
    Private Sub cboPensionProvider_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPensionProvider.SelectedIndexChanged

        If Populated Then
            Dirty = True
        End If

    End Sub

    ''' <summary>
    ''' Writes grid changes to tblPensionExportDetail through masterDataAdapter before the provider
    ''' is checked, so detail edits are written even when a missing provider stops the header save.
    ''' On any exception the message is shown and GetData reloads the grid data, whether or not it
    ''' was a concurrency violation.
    ''' </summary>
    Private Sub cmdSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveFile.Click


        Dim intResult As Integer
        Dim ex As Exception

        Try
            PreviewData()

            intResult = masterDataAdapter.Update(data, "tblPensionExportDetail")
            If intResult = 0 Then
            End If

            ' The check tests the displayed text rather than the ID, so the (None) entry, or text
            ' set to (None) by ClearCurrentControls, blocks the save.
            If cboPensionProvider.Text = "(None)" Then

                DisplayValidationMessage("You must select a Pension Provider.")

            Else
                ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
            End If

            ' Reselects the saved key after ModificationActions rebuilt the list, which otherwise
            ' leaves the first item selected.
            If mlngPKPensionExport > 0 Then
                lst.SelectedIndex = GetListIndexFromItemDataListBox(Me.lst, mlngPKPensionExport)
            End If

        Catch ex

            MessageBox.Show(ex.Message.ToString)

            If ex.Message.ToLower.Contains("concurrency violation") Then
                GetData()
            Else
                GetData()
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Each branch sets Dirty last where needed, so the buttons and the list lock match the outcome
    ''' of the action.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)

        '************************************************************************************************
        ' Description:  Handles common form modification actions
        '
        ' Parameters:   vlngAction - Modification Action to carry out.
        '************************************************************************************************

        Dim intPFCode As Integer

        On Error GoTo ErrLabel

        Select Case vlngAction

            Case qgModificationActionEnum.qgModificationActionAddNew

                Call ModificationAddNew()

            Case qgModificationActionEnum.qgModificationActionDelete

                Call ModificationDeleteData()
                ' Dirty is cleared after a delete whatever ModificationDeleteData returns.
                Dirty = False

            Case qgModificationActionEnum.qgModificationActionUndo

                Call ModificationUndo()
                ' When the list is empty, PopulateForm has already switched to AddNew, and that
                ' must not be overwritten with Edit.
                If Me.lst.Items.Count > 0 Then
                    ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeEdit
                End If
                Dirty = False

            Case qgModificationActionEnum.qgModificationActionClose

                Me.Close()

            Case qgModificationActionEnum.qgModificationActionSave

                ' PopulateList selects its first item, which through lst_SelectedIndexChanged can
                ' reload another record and overwrite mlngPKPensionExport. The saved key is
                ' therefore kept and restored for the callers that reselect it. On a failed save
                ' Dirty stays True, so the user can correct the entry and retry.
                If ModificationSave() Then
                    intPFCode = mlngPKPensionExport
                    PopulateList()
                    mlngPKPensionExport = intPFCode
                    Dirty = False

                End If

        End Select

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".ModificationActions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' ModificationMode is set to AddNew before Dirty, so the Dirty setter keeps AddNew instead of
    ''' switching to Edit. All four grids are unbound so that no earlier definition's data stays on
    ''' screen.
    ''' </summary>
    Public Sub ModificationAddNew()

        On Error GoTo ErrLabel

        ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeAddNew
        ClearCurrentControls()

        Me.DataGridView1.DataSource = Nothing
        Me.DataGridView2.DataSource = Nothing
        Me.DataGridView3.DataSource = Nothing
        Me.DataGridView4.DataSource = Nothing

        Dirty = True

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".ModificationAddNew"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Inserts in AddNew mode and updates in Edit mode, returning False only when that call fails.
    ''' Any other mode returns True without saving. There is no error handler, so errors pass to the
    ''' caller's handler.
    ''' </summary>
    Public Function ModificationSave() As Boolean

        ModificationSave = True

        Select Case ModificationMode

            Case modEnums.qgModificationModeEnum.qgModificationModeAddNew

                If InsertData() Then
                    ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeEdit
                Else
                    ModificationSave = False
                End If

            Case modEnums.qgModificationModeEnum.qgModificationModeEdit

                If UpdateData() Then

                Else
                    ModificationSave = False
                End If

        End Select

    End Function

    ''' <summary>
    ''' Discards unsaved edits by clearing the controls and reloading all of the form's data through
    ''' PopulateForm.
    ''' </summary>
    Public Function ModificationUndo() As Boolean

        On Error GoTo ErrLabel

        ClearCurrentControls()

        PopulateForm()

        ModificationUndo = True

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".ModificationUndo"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Temporarily clears Populated so the change handlers do not set Dirty, then sets Dirty True
    ''' itself and restores the previous Populated value. Either way the form ends in edit state.
    ''' Only the first grid is unbound here.
    ''' </summary>
    Public Sub ClearCurrentControls()

        Dim blnPopulated As Boolean

        On Error GoTo ErrLabel

        blnPopulated = Populated
        Populated = False

        txtPensionDefinitionFileName.Text = ""
        cboPensionProvider.Text = "(None)"
        Me.DataGridView1.DataSource = Nothing
        Dirty = True

        Populated = blnPopulated

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".ClearCurrentControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Wraps InsertPensionExport in a transaction, committing on success and rolling back on
    ''' failure. A plain insert failure leaves strMessage empty, so no message is shown; only
    ''' failures to open, commit or roll back are reported.
    ''' </summary>
    Private Function InsertData() As Boolean

        Dim strMessage As String
        Dim blnInTransaction As Boolean
        Dim intErrNumber As Integer
        Dim strErrSource As String

        strMessage = ""

        On Error GoTo ErrLabel

        InsertData = False

        InsertData = gobjVELRERIX.TorteTecBeginTransaction()
        blnInTransaction = InsertData

        If InsertData Then

            If InsertPensionExport() Then

                InsertData = True

            Else
                InsertData = False
                strMessage = ""
            End If

            ' Cleared before the commit or rollback so that the error handler does not roll back a
            ' transaction that is already being ended.
            blnInTransaction = False

            If InsertData Then

                If Not gobjVELRERIX.TorteTecCommitTransaction() Then
                    strMessage = "Failed to commit transaction"
                    InsertData = False
                End If

            Else

                If Not gobjVELRERIX.TorteTecRollbackTransaction() Then
                    strMessage = "Failed to rollback the transaction"
                    InsertData = False
                End If

            End If

        Else
            strMessage = "Failed to open transaction"
        End If

        If (Not InsertData) And (Not (strMessage = "")) Then
            DisplayInformationMessage(strMessage)
        End If

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".InsertData"
        End If
        ' The error details are captured before the rollback call, which could replace Err, so the
        ' original error is re-raised. Err.Raise leaves the function, so the final Raise runs only
        ' when no transaction was open.
        If blnInTransaction Then
            intErrNumber = Err.Number
            strErrSource = Err.Source
            strMessage = Err.Description
            gobjVELRERIX.TorteTecRollbackTransaction()
            Err.Raise(intErrNumber, strErrSource, strMessage)
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Sub cmdDeleteFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteFile.Click

        On Error GoTo ErrLabel

        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionDelete)

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdDelete_Click"
        End If
        Call DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Fills a new clsPensionExport from the controls and inserts it. The new key comes back
    ''' through lngPensionExportID and is stored in mlngPKPensionExport, which the save paths use to
    ''' reselect the record. If copying fails, nothing is inserted and the function returns False.
    ''' </summary>
    Private Function InsertPensionExport() As Boolean

        Dim objPensionExport As clsPensionExport
        Dim lngPensionExportID As Integer

        On Error GoTo ErrLabel

        InsertPensionExport = False
        objPensionExport = New clsPensionExport

        If CopyControlsToPensionExportObject(objPensionExport) Then

            InsertPensionExport = gobjVELRERIX.TorteTecInsertEntity("PensionExport", objPensionExport, lngPensionExportID)
            mlngPKPensionExport = lngPensionExportID

        End If

        objPensionExport = Nothing

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".InsertPensionExport"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Class
