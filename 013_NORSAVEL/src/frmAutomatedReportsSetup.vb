' Loads pay frequency lookup rows into a combo box and tracks whether the user has changed
' anything on the form. On Load, Initialise clears Populated, shows the form icon and calls
' PopulateForm, which fills the combo through PopulatePayFrequencyCombo and sets the IR remittance
' checkbox; it then selects the first tab, sets Populated and resets Dirty. Dirty only stores a
' new value while Populated is True, so writes made during loading are dropped. Each routine
' re-raises its errors, relabelling the source with its own name when the source is still the
' project name.
Imports VELRERIX
Imports NORSAVEL.modMain
Imports NORSAVEL.modDeclarations


Partial Friend Class frmAutomatedReportsSetup
#Region "Module Variables"
    Private Const mstr_MODULE_NAME As String = "frmAutomatedReportsSetup"

#End Region

#Region "DEBUG MODE"
    Private Const mbln_DEBUG_MODE As Boolean = False
#End Region


    Private Const mstr_DATE_MASK As String = "##/##/####"
    Private Const mlng_GLCODE_MAXLEN As Int32 = 16
    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean
    Private mlngModificationMode As qgModificationModeEnum
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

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

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            On Error GoTo ErrorHandler
            Dim menumFormState As qgFormStateEnum
            ' While Populated is False the write is ignored and mblnDirty keeps its previous
            ' value.
            If Me.Populated Then
                If mblnDirty = False Then
                    If Value = True Then
                    End If
                End If
                If Value = True Then
                    menumFormState = qgFormStateEnum.qgFormStateModification
                Else
                    menumFormState = qgFormStateEnum.qgFormStateDefault
                End If
                mblnDirty = Value
            End If
        Exit Property
ErrorHandler:
            ' Only a source still equal to the project name (any case) is replaced, so an error
            ' already labelled by an inner routine keeps that innermost label as it passes up.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutomatedReportsSetup.Dirty (Property Let)"
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End Set
    End Property
    Private Function Initialise() As Boolean
        On Error GoTo ErrorHandler
        Me.Populated = False
        DisplayFormIcon(Me)
        Me.PopulateForm()
        tabAutomatedReportsSetup.SelectedIndex = 0
        ' Populated must be True before the Dirty reset below, otherwise the setter would skip it.
        Me.Populated = True

        Me.Dirty = False
        Exit Function
ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutomatedReportsSetup.Initialise"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    Private Sub PopulateForm()
        On Error GoTo ErrorHandler
        ' Cleared for the duration of filling so Dirty writes made meanwhile are dropped; it is
        ' set True again at the end, before Initialise does the same.
        Me.Populated = False


        PopulatePayFrequencyCombo()

        ' If the lookup returned no rows, setting index 0 on the empty combo raises an error,
        ' which is passed up through Initialise.
        cboPayFrequency.SelectedIndex = 0

        ' The checkbox is enabled only when the first item's text is exactly "Monthly"; for any
        ' other frequency it is also unchecked.
        If cboPayFrequency.Text = "Monthly" Then
            chkIRRemittance.Enabled = True
        Else
            chkIRRemittance.Enabled = False
            chkIRRemittance.Checked = False
        End If


        Me.Populated = True
        Exit Sub
ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutomatedReportsSetup.PopulateForm"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub
    Private Function PopulatePayFrequencyCombo() As Boolean

        On Error GoTo ErrorHandler

        Dim blnReturn As Boolean
        Dim clsLUPayFrequencys As clsLUPayFrequencys
        Dim clsLUPayFrequency As clsLUPayFrequency

        Dim orgCursor As Cursor
        orgCursor = Cursor.Current

        Cursor.Current = Cursors.WaitCursor

        'Populate the "PayFrequency" combobox control (LUPayFrequency).
        clsLUPayFrequencys = New clsLUPayFrequencys
        ' The lookup fills the collection, and its Boolean result becomes this function's return
        ' value.
        blnReturn = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectAll, clsLUPayFrequencys, False, False)
        With cboPayFrequency
            .Items.Clear()
            For Each clsLUPayFrequency In clsLUPayFrequencys.CollectionObj
                ' Each item is built from the row's primary key and its PayFrequency text, both
                ' converted to strings.
                .Items.Add(New DataItem(CType(clsLUPayFrequency.PKLUPayFrequency, String), CType(clsLUPayFrequency.PayFrequency, String)))
            Next clsLUPayFrequency
            .SelectedIndex = 0
        End With

        Cursor.Current = orgCursor

        PopulatePayFrequencyCombo = blnReturn
        Exit Function
ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAutomatedReportsSetup.PopulatePayFrequencyCombo"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' All setup runs from here, so an error raised in Initialise surfaces from the Load event.
    ''' </summary>
    Private Sub frmAutomatedReportsSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Initialise()
    End Sub
End Class
