' Backs the default company template form's section picker and its change tracking.
' PopulateSections loads all sections, sorted by name, into mcolSections and fills cboSection,
' selecting the entry whose key matches the caller's section. Committing a section in the combo
' looks up that section's default company record. If one exists, the form switches to update mode
' and loads it; otherwise it switches to insert mode. Most of the remaining handlers set Dirty
' when a setting control changes, and both routines rewrite the Source of a generic error before
' raising it again to the caller.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports VELRERIX.clsSections
Imports VELRERIX.clsSection
Imports VELRERIX.clsDefaultCompanys
Imports VELRERIX.clsDefaultCompany
Imports VELRERIX.clsCompany
Imports NORSAVEL.modEnums


Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' cboPaidTaxMonth is usable only while the annual option is checked, and this is re-evaluated
    ''' on each mouse release over that option.
    ''' </summary>
    Private Sub optAnnual_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles optAnnual.MouseUp

        'Enable the PeriodPaid combo box if required
        If optAnnual.Checked = True Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Setting Dirty on each edit lets the form know it holds unsaved changes.
    ''' </summary>
    Private Sub chkOnePageCalcAuditReport_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles chkOnePageCalcAuditReport.CheckedChanged
        Dirty = True
    End Sub

    Private Sub chkPayDirect_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles chkPayDirect.Click
        Dirty = True
    End Sub

    ''' <summary>
    ''' Returns True once the combo is filled, and vlngCurrentSection picks which entry ends up
    ''' selected.
    ''' </summary>
    Private Function PopulateSections(ByRef vlngCurrentSection As Integer) As Boolean

        'This function populates the section cbo

        On Error GoTo PopulateSectionsError

        Dim lcolItems As Collection
        Dim lcolSortOrder As Collection
        Dim lobjSection As clsSection
        Dim lngSection As Long
        Dim lngCount As Integer
        Dim litmDataItem As DataItem
        Dim lcurCursor As System.Windows.Forms.Cursor
        'Save the Current Cursor
        lcurCursor = System.Windows.Forms.Cursor.Current

        'Set the cursor icon to an hour glass
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'Instansiate Sections Object
        mcolSections = Nothing
        ' A new collection is created on each call, so sections from an earlier load do not carry
        ' over.
        mcolSections = New clsSections

        lcolSortOrder = New Collection
        lcolSortOrder.Add("strSection")
        lcolItems = New Collection
        lobjSection = New clsSection
        lcolItems.Add(lobjSection.Description)

        ' The select fills mcolSections with partially populated section objects, ordered
        ' ascending by the strSection field named in lcolSortOrder.
        PopulateSections = _
            gobjVELRERIX.TorteTecSelectEntities _
            ("Section", _
            VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgPartialPopulationOfObjects, _
            mcolSections, _
            lcolSortOrder, _
            VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderAscending)

        With cboSection

            'Clear list
            .Items.Clear()

            If mcolSections.Count() > 0 Then
                For Each lobjSection In mcolSections.CollectionObj
                    ' Each entry keeps PKSection as its ID and shows the section name, and the ID
                    ' is read back later to match or look up records.
                    .Items.Add(New DataItem((lobjSection.PKSection), lobjSection.Section))
                Next
            End If

            'Select the first item in the list
            If cboSection.Items.Count > 0 Then cboSection.SelectedIndex = 0

            'Check if a casc has hardlinked
            For lngCount = 0 To cboSection.Items.Count - 1

                'get the item object
                litmDataItem = CType(cboSection.Items.Item(lngCount), DataItem)

                'find the PKSection
                lngSection = CLng(litmDataItem.ID)

                'check if current PKSection is equal to argument variable
                If lngSection = vlngCurrentSection Then cboSection.SelectedIndex = lngCount

            Next lngCount

        End With

        'Restore the cursor to it's default state
        System.Windows.Forms.Cursor.Current = lcurCursor

        PopulateSections = True

        Exit Function

PopulateSectionsError:
        ' A Source of "NORSAVEL", in any letter case, is replaced by this routine's name before
        ' the same error number and description are raised to the caller.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then _
                .Source = "frmDefaultCompany.PopulateSections"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Sub cboSection_SelectionChangeCommitted(eventSender As System.Object, eventArgs As System.EventArgs) Handles cboSection.SelectionChangeCommitted

        On Error GoTo cboSection_SelectionChangeCommittedError

        Dim lcolDefaultCompanys As clsDefaultCompanys
        Dim lobjSelectedSection As DataItem

        ' With no selection the first entry is used. If the list is empty, that lookup fails and
        ' the error handler re-raises the error.
        If cboSection.SelectedIndex >= 0 Then
            lobjSelectedSection = DirectCast(cboSection.Items.Item(cboSection.SelectedIndex), DataItem)
        Else
            lobjSelectedSection = DirectCast(cboSection.Items.Item(0), DataItem)
        End If

        lcolDefaultCompanys = New clsDefaultCompanys

        ' Looks up DefaultCompany records whose Section foreign key equals the selected section's
        ' ID. A True result means a record exists, and only the first item of the one-based
        ' collection is used.
        If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", CInt(lobjSelectedSection.ID), lcolDefaultCompanys, "") Then
            ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
            ' Populated stays False while PopulateCompanyControls copies the record into the
            ' controls and is set True only after the load.
            Populated = False
            ' The loaded record's key is kept for use elsewhere in the form.
            mlngPKDefaultCompany = lcolDefaultCompanys.Item(1).PKDefaultCompany
            PopulateCompanyControls(lcolDefaultCompanys.Item(1))
            ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
            Populated = True
        Else
            ' A section with no stored defaults is handled as a new record to insert and is
            ' flagged as changed straight away.
            ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert
            Dirty = True
        End If
        Exit Sub

cboSection_SelectionChangeCommittedError:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then _
                .Source = "frmDefaultCompany.cboSection_SelectionChangeCommitted"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub radEffectiveDateStartDate_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    Private Sub radEffectiveDateDayBefore_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs)
        Dirty = True
    End Sub

    Private Sub radEffectiveDateStartDate_CheckedChanged_1(eventSender As System.Object, eventArgs As System.EventArgs) Handles radEffectiveDateStartDate.CheckedChanged
        Dirty = True
    End Sub

    Private Sub radEffectiveDateDayBefore_CheckedChanged_1(eventSender As System.Object, eventArgs As System.EventArgs) Handles radEffectiveDateDayBefore.CheckedChanged
        Dirty = True
    End Sub

    Private Sub radEffectiveDateStartOfPayPeriod_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles radEffectiveDateStartOfPayPeriod.CheckedChanged
        Dirty = True
    End Sub

    Private Sub cboPayMethod_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles cboPayMethod.SelectedIndexChanged
        Dirty = True
    End Sub


    ''' <summary>
    ''' Process.Start hands the address to the shell, which opens it in the default browser. No
    ''' exception is caught in this handler.
    ''' </summary>
    Private Sub btnEmailConfigureMessage_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles btnEmailConfigureMessage.Click
        'Email config guide
        Process.Start("https://www.payrollhelp.example/knowledgebase/email-message-maintenance/")

    End Sub

    Private Sub btnConfigureCompanyMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigureCompanyMessage.Click
        Try
            'Email config guide
            Process.Start("https://www.payrollhelp.example/knowledgebase/email-message-maintenance/")
        Catch ex As System.Exception
            ' A failure to launch the browser is reported to the user through gobjMessage rather
            ' than raised.
            gobjMessage.DisplayExceptionError(ex)
            Exit Sub
        End Try
    End Sub

    Private Sub _optMonthRepeatedType_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optMonthRepeatedType_1.CheckedChanged
        Dirty = True
    End Sub

    Private Sub _optMonthRepeatedType_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optMonthRepeatedType_0.CheckedChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' MaskInputRejected fires when a keystroke does not fit the mask, so even rejected input marks
    ''' the form as changed.
    ''' </summary>
    Private Sub mecMonthPayslipDate_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecMonthPayslipDate.MaskInputRejected
        Dirty = True
    End Sub

    Private Sub radLastDayOfMonth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLastDayOfMonth.CheckedChanged
        Dirty = True
    End Sub

    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
        qgFormStateUnpopulated = 2
    End Enum

End Class
