''' <summary>
''' Shows one partner record for editing in a dialog opened over the pay additions and deductions
''' form, and writes the edits back to that form's partner collection. On load it takes the
''' collection from the open parent form and fills the controls from the partner at index 1. Only
''' after that does it mark itself populated, so change events fired while filling the controls do
''' not count as edits. After that, any edit sets the dirty flag. On OK the controls are written
''' back onto the same partner object, and when the record is dirty the parent's DirtyAbsence flag
''' is raised before the dialog closes.
''' </summary>
Public Class frmPartnerDetails

    Const mstr_MODULE_NAME As String = "frmPartnerDetails"


#Region "*********************Variable Declarations*******************"

    ''' <summary>
    ''' Partner collection taken from the parent form in AssignCollections. PopulateForm and
    ''' cmdOk_Click both work on its item 1.
    ''' </summary>
    Private mobjPartnerDetailss As VELRERIX.clsPartnerDetailss
    ''' <summary>
    ''' True once the user has changed any field after loading. cmdOk_Click passes it on to the
    ''' parent.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Set only after PopulateForm finishes, and it gates every write to the dirty flag.
    ''' </summary>
    Private mblnPopulated As Boolean

#End Region

#Region "*********************Property  Declarations******************"

    Public Property PartnerDetailss() As VELRERIX.clsPartnerDetailss
        Get
            PartnerDetailss = mobjPartnerDetailss
        End Get
        Set(ByVal NewValue As VELRERIX.clsPartnerDetailss)
            mobjPartnerDetailss = NewValue
        End Set
    End Property

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal NewValue As Boolean)
            ' Writes are dropped until the form is populated, so a change event raised by
            ' PopulateForm cannot mark the record dirty even without a handler's own check.
            If Populated() Then mblnDirty = NewValue
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal NewValue As Boolean)
            mblnPopulated = NewValue
        End Set
    End Property
#End Region

    Private Sub cmdOk_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles cmdOk.Click

        'Save details to class and return to form
        On Error GoTo ErrLabel

        Dim objpayAdditionDec As frmPayAdditionDeductions
        Dim objPartnerDetails As VELRERIX.clsPartnerDetails

        ' The parent form is found by name among the open forms. It is used afterwards only to
        ' pass on the dirty flag.
        objpayAdditionDec = CType(Application.OpenForms("frmPayadditiondeductions"), frmPayAdditionDeductions)
        ' Fields are written directly onto the partner at index 1 of the collection obtained from
        ' the parent.
        objPartnerDetails = mobjPartnerDetailss.Item(1)


        ' Surname and forenames are trimmed. Address, postcode and NI fields are stored exactly as
        ' typed.
        With objPartnerDetails

            'Save Field Values
            .Surname = Trim(txtSurname.Text)
            .Forenames = Trim(txtForenames.Text)
            .Address1 = txtAdd1.Text
            .Address2 = txtAdd2.Text
            .Address3 = txtAdd3.Text
            .Address4 = txtAdd4.Text
            .PostCode = txtPostCode.Text()
            .NINumber = txtNINumber.Text

            If chkDeceased.Checked = True Then
                .Deceased = True
            Else
                .Deceased = False
            End If

            ' An empty mask is stored as the DateNotDefined value. Any other text goes through
            ' CDate, which raises on text that is not a valid date and jumps to ErrLabel before
            ' Me.Close, so the dialog stays open.
            If mecDeathDate.Text = DateEmpty() Then
                .DateOfDeath = DateNotDefined()
            Else
                .DateOfDeath = CDate(mecDeathDate.Text)
            End If

            .EmployersCompanyName = txtCompanyName.Text
            .EmployerAddress1 = txtCoAdd1.Text
            .EmployerAddress2 = txtCoAdd2.Text
            .EmployerAddress3 = txtCoAdd3.Text
            .EmployerAddress4 = txtCoAdd4.Text
            .EmployerPostCode = txtCoPostCode.Text

            ' Links the partner to whichever employee is current in the global data, replacing any
            ' earlier key on the record.
            .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

        End With

        ' Only a positive flag is passed on, so a clean close never clears DirtyAbsence on the
        ' parent.
        If Dirty = True Then
            objpayAdditionDec.DirtyAbsence = True
        End If
        objPartnerDetails = Nothing
        objpayAdditionDec = Nothing
        Me.Close()
Exit Sub
ErrLabel:
        With Err
            ' Errors whose source is NORSAVEL, compared case-insensitively, are relabelled with
            ' this method's name, and other errors keep their source. Raise then passes the error
            ' on to the caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPartnerDetails.cmdOk_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub frmPartnerDetails_Load(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: the collection must be assigned before PopulateForm reads item 1.
        ' Populated is set last so the change events raised while filling the controls leave Dirty
        ' false.
        Call AssignCollections()
        Call PopulateForm()
        Populated = True

    End Sub

    Private Function AssignCollections() As Boolean
        On Error GoTo ErrLabel
        Dim objpayAdditionDec As frmPayAdditionDeductions


        ' Takes the parent's partner collection through a lookup by form name. If that form is not
        ' open, reading its property fails and the error is re-raised from ErrLabel.
        objpayAdditionDec = CType(Application.OpenForms("frmPayadditiondeductions"), frmPayAdditionDeductions)
        'Create new Partner Collection
        PartnerDetailss = New VELRERIX.clsPartnerDetailss
        'Assign Supplied Collection to new Collection
        PartnerDetailss = objpayAdditionDec.PartnerDetailss
        AssignCollections = True

        objpayAdditionDec = Nothing

Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPartnerDetails.AssignCollections"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function
    ''' <summary>
    ''' Reverse of AssignCollections: it sets the parent form's PartnerDetailss property to this
    ''' form's collection and returns True once the assignment completes.
    ''' </summary>
    Public Function SetfrmPayadditionsdeductionsCollections()
        On Error GoTo ErrLabel
        Dim objpayAdditionDec As frmPayAdditionDeductions


        objpayAdditionDec = CType(Application.OpenForms("frmPayadditiondeductions"), frmPayAdditionDeductions)
        'Assign Collections
        objpayAdditionDec.PartnerDetailss = PartnerDetailss
        SetfrmPayadditionsdeductionsCollections = True
        objpayAdditionDec = Nothing
Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPartnerDetails.SetfrmPayadditionsdeductionsCollections"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Fills each control from the partner at index 1. It is called from Load before Populated is
    ''' set, so the change events it raises do not set Dirty.
    ''' </summary>
    Private Function PopulateForm() As Boolean

        Dim objPartnerDetails As VELRERIX.clsPartnerDetails

        On Error GoTo ErrLabel

        'Get the partner to populate
        objPartnerDetails = mobjPartnerDetailss.Item(1)

        txtSurname.Text = objPartnerDetails.Surname
        txtForenames.Text = objPartnerDetails.Forenames
        txtAdd1.Text = objPartnerDetails.Address1
        txtAdd2.Text = objPartnerDetails.Address2
        txtAdd3.Text = objPartnerDetails.Address3
        txtAdd4.Text = objPartnerDetails.Address4
        txtPostCode.Text = objPartnerDetails.PostCode
        txtNINumber.Text = objPartnerDetails.NINumber

        If objPartnerDetails.Deceased = True Then
            chkDeceased.Checked = True
        Else
            chkDeceased.Checked = False
        End If

        ' Any date at or before DateNotDefined shows as an empty mask, the reverse of the mapping
        ' in cmdOk_Click. A stored DateNotDefined value therefore comes back unchanged after a
        ' load and an OK.
        If objPartnerDetails.DateOfDeath <= DateNotDefined() Then
            mecDeathDate.Text = DateEmpty()
        Else
            ' The date is converted implicitly to text for the masked box, and cmdOk_Click parses
            ' it back with CDate.
            mecDeathDate.Text = objPartnerDetails.DateOfDeath
        End If

        txtCompanyName.Text = objPartnerDetails.EmployersCompanyName
        txtCoAdd1.Text = objPartnerDetails.EmployerAddress1
        txtCoAdd2.Text = objPartnerDetails.EmployerAddress2
        txtCoAdd3.Text = objPartnerDetails.EmployerAddress3
        txtCoAdd4.Text = objPartnerDetails.EmployerAddress4
        txtCoPostCode.Text = objPartnerDetails.EmployerPostCode


        'Tidy up
        objPartnerDetails = Nothing

Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPartnerDetails.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' Each change handler from here to the end follows this pattern: once the form is populated,
    ''' any edit marks the record dirty.
    ''' </summary>
    Private Sub txtSurname_TextChanged(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles txtSurname.TextChanged
        If Populated() = True Then
            Dirty = True
        End If

    End Sub

    Private Sub txtForenames_TextChanged(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles txtForenames.TextChanged

        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If

    End Sub

    Private Sub txtAdd1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd1.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtAdd2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd2.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtAdd3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd3.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtAdd4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd4.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtPostCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostCode.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtNINumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNINumber.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' A rejected keystroke in the date mask also counts as an edit, even though the text itself
    ''' does not change.
    ''' </summary>
    Private Sub mecDeathDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDeathDate.MaskInputRejected
        'Set dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub mecDeathDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDeathDate.TextChanged
        'Set dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Toggling the checkbox counts as an edit. The deceased flag and the death date are saved
    ''' independently, so neither requires the other.
    ''' </summary>
    Private Sub chkDeceased_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDeceased.CheckedChanged
        'Set dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtCompanyName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyName.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtCoAdd1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoAdd1.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtCoAdd2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoAdd2.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtCoAdd3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoAdd3.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtCoAdd4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoAdd4.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub

    Private Sub txtCoPostCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoPostCode.TextChanged
        'Set Dirty flag
        If Populated() = True Then
            Dirty = True
        End If
    End Sub
End Class
