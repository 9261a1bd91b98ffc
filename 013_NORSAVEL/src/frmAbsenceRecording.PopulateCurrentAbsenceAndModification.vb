' Copies one row of the absence list view into the edit controls, builds the list view columns and
' company defaults when the form is populated, and carries out the new, edit, abandon, exit and
' save actions. PopulateCurrentAbsence reads each subitem by fixed position, so its column order
' must match whatever fills lvwAbsence. Saving chooses an update routine from the absence type
' combo's index and refreshes the list view only when that routine succeeds; ModificationActions
' clears the dirty flags only when the save reports success. Each error handler that catches an
' error whose source is "NORSAVEL" relabels it with a method name string and re-raises it to the
' caller.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Partial Class frmAbsenceRecording
	Inherits System.Windows.Forms.Form

#Region "Constants"
#End Region

#Region "pPopulateCurrentAbsence - populates lists and text boxes from current listview item"
    ''' <summary>
    ''' Uses the focused row, or the first row when none is focused, and reads subitems 1 to 29 by
    ''' position. Dates and the days-taken figures come from subitem Text, while flags, names and
    ''' addresses come from subitem Tag.
    ''' </summary>
    Private Function PopulateCurrentAbsence() As Boolean

        'lists and text boxes
        '********************

        On Error GoTo PopulateCurrentAbsence_Error

        Dim blnPopulated As Boolean
        ' The caller's Populated value is kept here and put back at the end, and also in the error
        ' handler, so a nested call never leaves the flag changed. While the controls are being
        ' filled the flag is False.
        blnPopulated = Populated

        Populated = False

        With lvwAbsence
            Dim objItem As System.Windows.Forms.ListViewItem
            Dim objSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
            Dim dblDaysTaken As Double

            If .Items.Count > 0 Then
                'get current listview item
                If .FocusedItem Is Nothing Then
                    ' With no focused item, for example straight after the list has been refilled,
                    ' the first row is shown instead.
                    objItem = .Items.Item(0)
                Else
                    objItem = .FocusedItem
                End If
                cboAbsenceType.Text = objItem.Text
                objSubItem = objItem.SubItems.Item(1)
                'expected date
                If objSubItem.Text = vbNullString Then
                    ' For an empty date the mask is removed, the text is blanked, and the mask is
                    ' applied again, so the control ends up empty but still uses
                    ' modGeneric.DateMask. The same three steps repeat for every date subitem
                    ' below.
                    mecExpectedDate.Mask = vbNullString
                    mecExpectedDate.Text = vbNullString
                    mecExpectedDate.Mask = modGeneric.DateMask
                Else
                    ' The stored text is reformatted as day/month/year before it goes into the
                    ' masked field.
                    mecExpectedDate.Text = FormatString(objSubItem.Text, "dd/MM/yyyy")
                End If
                'actual date
                objSubItem = objItem.SubItems.Item(2)
                If objSubItem.Text = vbNullString Then
                    mecActualDate.Mask = vbNullString
                    mecActualDate.Text = vbNullString
                    mecActualDate.Mask = modGeneric.DateMask
                Else
                    mecActualDate.Text = FormatString(objSubItem.Text, "dd/MM/yyyy")
                End If
                objSubItem = objItem.SubItems.Item(3)
                'leave start date
                If objSubItem.Text = vbNullString Then
                    mecLeaveStart.Mask = vbNullString
                    mecLeaveStart.Text = vbNullString
                    mecLeaveStart.Mask = modGeneric.DateMask
                Else
                    mecLeaveStart.Text = FormatString(objSubItem.Text, "dd/MM/yyyy")
                End If
                objSubItem = objItem.SubItems.Item(4)
                'adoption
                chkAdoption.CheckState = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(5)
                'date certificate issued
                If objSubItem.Text = vbNullString Then
                    mecDateCertificateIssued.Mask = vbNullString
                    mecDateCertificateIssued.Text = vbNullString
                    mecDateCertificateIssued.Mask = modGeneric.DateMask
                Else
                    mecDateCertificateIssued.Text = FormatString(objSubItem.Text, "dd/MM/yyyy")
                End If
                objSubItem = objItem.SubItems.Item(6)
                'stillborn
                chkStillBorn.CheckState = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(7)
                'date entitlement stopped
                If objSubItem.Text = vbNullString Then
                    mecDateEntitlementStopped.Mask = vbNullString
                    mecDateEntitlementStopped.Text = vbNullString
                    mecDateEntitlementStopped.Mask = modGeneric.DateMask
                    ' The entitlement-stopped checkbox follows the date: a blank date unchecks it,
                    ' and any date checks it.
                    chkEntitlementStopped.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    mecDateEntitlementStopped.Text = FormatString(objSubItem.Text, "dd/MM/yyyy")
                    chkEntitlementStopped.CheckState = System.Windows.Forms.CheckState.Checked
                End If
                objSubItem = objItem.SubItems.Item(8)
                ' Subitem 8's text is the index of the option button to select. Blank or
                ' non-numeric text makes CShort fail, and an index outside the option array also
                ' raises an error; either way control goes to the error handler.
                optBasicPayAdjustment.Item(CShort(objSubItem.Text)).Checked = True
                objSubItem = objItem.SubItems.Item(9)
                ' Only a Tag exactly equal to "Y" checks the box. Any other value, including
                ' Nothing, unchecks it. The same rule applies to every Y flag below.
                If objSubItem.Tag = "Y" Then
                    chkMATB1.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkMATB1.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' Subitem 10 feeds a different checkbox depending on the absence type loaded at
                ' the top. For the shared parental type it is the declaration flag, and for all
                ' other types it is the certificate flag.
                If cboAbsenceType.Text = mstr_ShPP Then
                    objSubItem = objItem.SubItems.Item(10)
                    If objSubItem.Tag = "Y" Then
                        chkDeclarationProvided.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkDeclarationProvided.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                Else
                    objSubItem = objItem.SubItems.Item(10)
                    If objSubItem.Tag = "Y" Then
                        chkCertificate.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkCertificate.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                End If
                objSubItem = objItem.SubItems.Item(11)
                If objSubItem.Tag = "Y" Then
                    chkSelfCertProvided.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkSelfCertProvided.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                objSubItem = objItem.SubItems.Item(12)
                ' Names and addresses are read from Tag, so whatever builds the list view must put
                ' these values in the subitem Tags.
                txtSurname.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(13)
                txtForenames.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(14)
                txtAdd1.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(15)
                txtAdd2.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(16)
                txtAdd3.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(17)
                txtAdd4.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(18)
                txtPostCode.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(19)
                txtNINumber.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(20)
                If objSubItem.Text = vbNullString Then
                    mecSMPStartDate.Mask = vbNullString
                    mecSMPStartDate.Text = vbNullString
                    mecSMPStartDate.Mask = modGeneric.DateMask
                Else
                    mecSMPStartDate.Text = FormatString(objSubItem.Text, "dd/MM/yyyy")
                End If
                objSubItem = objItem.SubItems.Item(21)
                If objSubItem.Text = vbNullString Then
                    mecReturnToWorkDate.Mask = vbNullString
                    mecReturnToWorkDate.Text = vbNullString
                    mecReturnToWorkDate.Mask = modGeneric.DateMask
                Else
                    mecReturnToWorkDate.Text = FormatString(objSubItem.Text, "dd/MM/yyyy")
                End If
                objSubItem = objItem.SubItems.Item(22)
                'deceased
                If objSubItem.Tag = "Y" Then
                    chkDeceased.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkDeceased.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                objSubItem = objItem.SubItems.Item(23)
                If objSubItem.Text = vbNullString Then
                    mecDeathDate.Mask = vbNullString
                    mecDeathDate.Text = vbNullString
                    mecDeathDate.Mask = modGeneric.DateMask
                Else
                    mecDeathDate.Text = FormatString(objSubItem.Text, "dd/MM/yyyy")
                End If
                objSubItem = objItem.SubItems.Item(24)
                txtCompanyName.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(25)
                txtCoAdd1.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(26)
                txtCoAdd2.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(27)
                txtCoAdd3.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(28)
                txtCoAdd4.Text = objSubItem.Tag
                objSubItem = objItem.SubItems.Item(29)
                txtCoPostCode.Text = objSubItem.Tag
                If cboAbsenceType.Text = mstr_ShPP Then
                    'shared parental leave
                    dblDaysTaken = SplitDaysTaken(cboAbsenceType.Text)
                    If dblDaysTaken = 0 Then
                        txtSplitDaysTaken.Text = vbNullString
                    Else
                        txtSplitDaysTaken.Text = dblDaysTaken.ToString
                    End If
                Else
                    'SMP etc
                    dblDaysTaken = KITDaysTaken(cboAbsenceType.Text)
                    If dblDaysTaken = 0 Then
                        txtKITDaysTaken.Text = vbNullString
                    Else
                        txtKITDaysTaken.Text = dblDaysTaken.ToString
                    End If
                End If
            Else
                'new listview - clear edit line - else first entry stays
                'even when new is passed
                ClearEditLineAbsence()
            End If
        End With

        ' This check runs even when the list was empty and the edit line was cleared. The forecast
        ' button is enabled only when the type text is exactly "SMP".
        If cboAbsenceType.Text = "SMP" Then
            btnSMPForecast.Enabled = True
        Else
            btnSMPForecast.Enabled = False
        End If

        Populated = blnPopulated

        Exit Function

PopulateCurrentAbsence_Error:

        Populated = blnPopulated

        Dim objErr As ErrObject
        objErr = Err
        With objErr
            ' Only errors raised with the "NORSAVEL" source get the method label. Errors from
            ' other sources keep their own source when they are re-raised.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateCurrentAbsence"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

#End Region

    ''' <summary>
    ''' Fills both combos, then sets up nine headerless list view columns whose widths are given in
    ''' twips and converted to pixels. After that it selects the basic pay adjustment option from
    ''' the current company's record and loads the selected employee.
    ''' </summary>
    Private Sub PopulateForm()

        'enable or disable objects
        'call combo and listview population - setup lv
        'and select all

        PopulateEmployeeCombo()
        PopulateAbsenceTypeCombo()

        Dim objColumn As System.Windows.Forms.ColumnHeader

        With lvwAbsence

            .View = System.Windows.Forms.View.Details
            .GridLines = True
            .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
            ' Headers are empty and HeaderStyle is None, so the columns are known only by their
            ' position.
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(975)
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(1200)
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(1200)
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(1200)
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(825)
            objColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            objColumn = .Columns.Add("")
            objColumn.Width = TwipsToPixelsXNET(1200)
            objColumn = .Columns.Add("")
            ' The last three columns have zero width and so take up no visible space. Subitems
            ' past the ninth column have no column at all and are used only as data holders.
            objColumn.Width = 0
            objColumn = .Columns.Add("")
            objColumn.Width = 0
            objColumn = .Columns.Add("")
            objColumn.Width = 0

        End With

        'SMP forecast parameters
        '-----------------------
        Dim lngBasicPayAdjustment As Long
        Dim objCompanys As New VELRERIX.clsCompanys

        ' If the company lookup fails, lngBasicPayAdjustment keeps its default of 0, so the first
        ' option is selected.
        If gobjVELRERIX.TorteTecSelectEntity("Company", _
            gobjGlobalData.CurrentCompany.PKCompany, objCompanys) Then
            lngBasicPayAdjustment = objCompanys.Item(1).BasicPayAdjustment
        End If

        ' A stored value of -1 is treated as 0. Values outside 0 to 2 match no Case and leave the
        ' option buttons as they were.
        If lngBasicPayAdjustment = -1 Then
            lngBasicPayAdjustment = 0
        End If

        Select Case lngBasicPayAdjustment

            Case 0
                optBasicPayAdjustment.Item(0).Checked = True
            Case 1
                optBasicPayAdjustment.Item(1).Checked = True
            Case 2
                optBasicPayAdjustment.Item(2).Checked = True

        End Select

        ' Only entries after the first load an employee. Index 0 and -1 (no selection) skip the
        ' load.
        If cboEmployee.SelectedIndex > 0 Then
            PopulateCurrentEmployee()
        End If

        fraMain.Visible = True
        fraPartner.Visible = False

    End Sub

    Private Sub frmAbsenceRecording_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub lvwAbsence_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwAbsence.ColumnClick

        Dim objColumn As System.Windows.Forms.ColumnHeader
        objColumn = lvwAbsence.Columns.Item(eventArgs.Column)
        ' Shows the clicked column's width converted back to twips. A column set from 1200 twips
        ' should report about 1200, which helps when tuning the widths above.
        MsgBox(PixelsToTwipsXNET(objColumn.Width))
    End Sub

    ''' <summary>
    ''' Runs the update for the selected absence type and, on success, refreshes the list view. It
    ''' returns False only when that update fails. If the combo index matches none of the four cases
    ''' (for example -1), nothing is saved and the function returns True.
    ''' </summary>
    Private Function ModificationSave() As Object

        On Error GoTo ModificationSave_Error

        Dim blnOK As Boolean

        blnOK = True

        With mobjEmployee

            Select Case cboAbsenceType.SelectedIndex

                Case 0 'SAP
                    If UpdateEmployeeSAP(.PKEmployee) Then
                        'all okay - refresh listview
                        PopulateAbsenceListView()
                    Else
                        blnOK = False
                    End If

                Case 1  'SMP
                    If UpdateEmployeeSMP(.PKEmployee) Then
                        'all okay - refresh listview
                        PopulateAbsenceListView()
                    Else
                        blnOK = False
                    End If

                Case 2  'SPP
                    If UpdateEmployeeSPP(.PKEmployee) Then
                        'all okay - refresh listview
                        PopulateAbsenceListView()
                    Else
                        blnOK = False
                    End If

                Case 3  'Shared Parental Leave
                    If UpdateEmployeeShPP(.PKEmployee) Then
                        'all okay - refresh listview
                        PopulateAbsenceListView()
                    Else
                        blnOK = False
                    End If
            End Select

        End With

        ' Returning here keeps execution from falling into the error handler below.
        Return blnOK

ModificationSave_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ModificationSave"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Carries out one modification action. New clears the edit line, switches to insert mode,
    ''' marks the form dirty and then applies the defaults. SetDefaults must come after
    ''' ClearEditLineAbsence, or the clear would wipe the defaults.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        'do requested action
        '-------------------

        On Error GoTo ModificationActions_Error

        Select Case vlngAction

            Case qgModificationActionEnum.qgModificationActionNew
                ClearEditLineAbsence()
                ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                Dirty = True
                DirtyLeaveDate = False
                SetDefaults()

            Case qgModificationActionEnum.qgModificationActionEdit
                'do nothing

            Case qgModificationActionEnum.qgModificationActionAbandon
                ' Abandoning empties all four absence collections before reloading the current
                ' employee. This throws away unsaved changes and rebuilds the form from the
                ' reloaded data.
                With mcolEmployeeSAPs
                    .Clear()
                End With
                With mcolEmployeeSMPs
                    .Clear()
                End With
                With mcolEmployeeSPPs
                    .Clear()
                End With
                With mcolEmployeeShPLs
                    .Clear()
                End With
                PopulateCurrentEmployee()
                ' Both dirty flags are cleared only after the reload, so the form counts as
                ' unchanged once the abandoned state has been replaced.
                Dirty = False
                DirtyLeaveDate = False

            Case qgModificationActionEnum.qgModificationActionExit
                Me.Close()

            Case qgModificationActionEnum.qgModificationActionSave
                ' A failed update leaves Dirty and DirtyLeaveDate set, so the unsaved changes are
                ' still flagged.
                If ModificationSave() = True Then
                    Dirty = False
                    DirtyLeaveDate = False
                End If

        End Select

        Exit Sub

ModificationActions_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                ' Errors from the called routines go through this handler too, so they can be
                ' relabelled here unless an inner handler has already changed their source.
                .Source = "frmEmployeeChanges.ModificationActions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Sub

    End Sub

End Class
