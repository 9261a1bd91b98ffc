' Lets a user pick a section and a company, then view and edit that company's invoice settings and
' its list of regular charges. On load the form fills its lookup combos and company list and shows
' the current global company. mblnPopulated keeps the selection-change handlers idle until that
' first fill is done. Changing the selected company reloads mdrCompany, resets the controls to
' defaults and then overlays the stored values. Save copies the controls back into the same row
' before passing it to mobjCompany.SaveRow. Adding, editing or deleting a regular charge goes
' straight through other forms or classes, and the grid is then reloaded or trimmed.
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modGeneric
Imports GalneRen.Invoicing
Imports DORVAVO.Datasets.Standard

Public Class frmCompanyInvoiceSettings

#Region "Variables"

    ''' <summary>
    ''' False until Populate has finished; until then LoadCompany reads the global current company
    ''' and the list and section change handlers do nothing.
    ''' </summary>
    Private mblnPopulated As Boolean = False
    ''' <summary>
    ''' Loads and saves company rows; the same instance serves both LoadCompany and SaveCompany.
    ''' </summary>
    Private mobjCompany As New BRASAVEL.clsCompany
    ''' <summary>
    ''' The company row being edited, taken from a fresh table on each load; controls are copied
    ''' into it on save, and it is set to Nothing when a company cannot be loaded.
    ''' </summary>
    Private mdrCompany As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow

#End Region

#Region "Form Events"

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load ' Standard
        Dim objDesign As New NORMEVEX.Design.clsDesign
        ' The dirty handler is attached only after Initialise, so the values loaded into the
        ' controls are already in place when it starts watching.
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try

            objDesign.SetFormDesign(Me)

            Call DisplayFormIcon(Me)

            Call Initialise()

            Call objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function Initialise()

        Try
            Call Populate()
            Call EnableControls()

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

#End Region

#Region "Population"

    ''' <summary>
    ''' Returns False only through the early exit when no company loads; otherwise it returns True,
    ''' even after a caught exception.
    ''' </summary>
    Private Function Populate() As Boolean

        Const PROCEDURE_NAME As String = "Populate"

        Dim objComboBox As New NORMEVEX.clsComboBox

        Try

            ' Failing to load a company closes the form before any combo or list is filled.
            If Not LoadCompany() Then
                DisplayInformationMessage("No companies have been defined")
                Me.Close()
                Exit Function
            End If

            With objComboBox
                ' Section
                .cboControl = cboSection
                Call .PopulateSections(objComboBox)

                ' Auto Chase Level
                .cboControl = cboAutoChaseLevel
                Call .PopulateInvoiceAutoChaseLevel(objComboBox, True)

                ' Invoice Method
                .cboControl = cboInvoiceMethod
                Call .PopulateInvoiceMethod(objComboBox, True)

                ' Payment Due Days
                .cboControl = cboPaymentDueDays
                Call .PopulateInvoicePaymentDueDays(objComboBox)

                ' VAT Rate
                .cboControl = cboVATRate
                Call .PopulateInvoiceVATRate(objComboBox, DateTime.Now)

                ' Invoice Frequency
                .cboControl = cboInvoiceFrequency
                Call .PopulateLUPayFrequencys(objComboBox)
            End With

            ' The order matters: the section must be chosen before its companies are listed, the
            ' company must be selected before the grid reads lstCompanies.SelectedValue, and
            ' defaults must be set before stored values overlay them.
            cboSection.SelectedValue = gobjGlobalData.CurrentCompany.FKSection
            Call PopulateCompanies(cboSection.SelectedValue)
            lstCompanies.SelectedValue = gobjGlobalData.CurrentCompany.PKCompany
            Call PopulateDGV(0)
            Call SetDefaultControlValues()
            Call SetControlsFromObject()

            ' Set last, so selection changes raised while the lists are being filled are ignored.
            mblnPopulated = True

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Fills mdrCompany with the first row returned for the chosen company and returns True, or
    ''' returns False when no row comes back or an exception occurs.
    ''' </summary>
    Private Function LoadCompany() As Boolean
        Const PROCEDURE_NAME As String = "LoadCompany"

        Dim dtCompany As New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
        Dim intPKCompany As Integer

        Try

            ' Set the company ID to the current or the selected
            ' company depending on whether this is the first
            ' time the form has been loaded.
            If Not mblnPopulated Then
                intPKCompany = gobjGlobalData.CurrentCompany.PKCompany
            Else
                intPKCompany = lstCompanies.SelectedValue
            End If

            dtCompany = New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
            If Me.mobjCompany.GetCompanyRow(intPKCompany, dtCompany) Then
                mdrCompany = dtCompany.Rows(0)
            Else
                ' The company has probably been made inactive
                Return False
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' The value 2 passed with the section is used as given by the list helper.
    ''' </summary>
    Private Function PopulateCompanies(ByVal vlngFKSection As Integer)

        Const PROCEDURE_NAME As String = "PopulateCompanies"
        Dim objListBox As New NORMEVEX.clsListBox

        Try

            With objListBox
                .lstControl = lstCompanies
                Call .PopulateCompaniesBySection(objListBox, 2, vlngFKSection)
            End With

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return True

    End Function

    ''' <summary>
    ''' A vintSelectedItem of 0 selects nothing explicitly, so the first row keeps whatever
    ''' selection the grid gives it after loading.
    ''' </summary>
    Private Function PopulateDGV(ByVal vintSelectedItem As Integer)

        Const PROCEDURE_NAME As String = "PopulateDGV"

        Dim objDGV As New NORMEVEX.clsDataGridView

        Try

            With objDGV

                .dgvControl = dgvInvoices
                Call .PopulateCompanyRegularChargesDataGrid(objDGV, lstCompanies.SelectedValue)

                If vintSelectedItem > 0 Then
                    dgvInvoices.Rows(vintSelectedItem).Selected = True
                End If

                ' The placeholder panel is shown only when the chosen company has no regular
                ' charges.
                If dgvInvoices.Rows.Count = 0 Then
                    pnlNoDatagridRows.Visible = True
                Else
                    pnlNoDatagridRows.Visible = False
                End If

                Call .ResizeDatagridHeight(objDGV)
            End With

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Defaults are picked by position: second VAT entry, first chase level and frequency, second
    ''' invoice method and third due-days entry; invoice numbering fields are cleared.
    ''' </summary>
    Private Function SetDefaultControlValues()

        Const PROCEDURE_NAME As String = "SetDefaultControlValues"

        Try

            If cboVATRate.Items.Count > 0 Then cboVATRate.SelectedIndex = 1
            If cboAutoChaseLevel.Items.Count > 0 Then cboAutoChaseLevel.SelectedIndex = 0
            If cboInvoiceFrequency.Items.Count > 0 Then cboInvoiceFrequency.SelectedIndex = 0
            If cboInvoiceMethod.Items.Count > 0 Then cboInvoiceMethod.SelectedIndex = 1
            If cboPaymentDueDays.Items.Count > 0 Then cboPaymentDueDays.SelectedIndex = 2

            txtInvoiceSuffix.Text = ""
            txtInvoicePrefix.Text = ""
            txtInvoiceSeed.Text = ""

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Overlays the stored company values on the defaults; a field that holds 0 is left at its
    ''' default.
    ''' </summary>
    Private Function SetControlsFromObject() As Boolean

        Const PROCEDURE_NAME As String = "SetControlsFromObject"
        Dim objConverter As New GalneRen.Invoicing.EnumConversion.clsEnumConversion
        Dim strAutoChaseLevel As String = ""
        Dim strInvoiceMethod As String = ""

        Try

            ' For an Integer, comparing with Nothing means comparing with 0, so a stored frequency
            ' of 0 keeps the default selection.
            If mdrCompany.lngFKLUInvoiceFrequency <> Nothing Then
                cboInvoiceFrequency.SelectedValue = mdrCompany.lngFKLUInvoiceFrequency
            End If

            ' Invoice Method
            Call objConverter.GetInvoiceMethodConstantFromEnum(mdrCompany.lngenmInvoiceMethod, strInvoiceMethod)
            ' The converter returns "(None)" for a method with no matching constant, and the combo
            ' then keeps its default text.
            If strInvoiceMethod <> "(None)" Then cboInvoiceMethod.Text = strInvoiceMethod

            ' Payment Due Days
            If mdrCompany.lngInvoiceDueDays <> Nothing Then cboPaymentDueDays.SelectedItem = mdrCompany.lngInvoiceDueDays

            ' Auto Chase Level
            Call objConverter.GetAutoChaseLevelConstantFromEnum(mdrCompany.lngenmAutoChaseLevel, strAutoChaseLevel)
            If strAutoChaseLevel <> "(None)" Then cboAutoChaseLevel.Text = strAutoChaseLevel

            ' VAT Rate
            If mdrCompany.blnVATApplicable Then
                ' VAT uses a fixed index mapping: index 1 means VAT applies and index 0 means it
                ' does not, matching CopyControlsToObject.
                cboVATRate.SelectedIndex = 1
            Else
                cboVATRate.SelectedIndex = 0
            End If

            ' Invoice numbering
            txtInvoiceSuffix.Text = mdrCompany.strInvoiceSuffix
            txtInvoicePrefix.Text = mdrCompany.strInvoicePrefix
            txtInvoiceSeed.Text = mdrCompany.lngInvoiceNumberSeed

            Return True

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return True

    End Function

#End Region

#Region "Population"

    ''' <summary>
    ''' Hides the notification panel so nothing shows until a save reports a result.
    ''' </summary>
    Public Function EnableControls() As Boolean

        Const PROCEDURE_NAME As String = "EnableControls"

        Try

            pnlNotification.Visible = False

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

#End Region

#Region "Save"

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click ' Standard
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click ' Standard

        Call SaveCompany()

    End Sub

    ''' <summary>
    ''' blnIsDirty starts True and is cleared only when SaveRow reports failure or the copy step
    ''' fails, so a successful save returns True.
    ''' </summary>
    Private Function SaveCompany() As Boolean
        Dim blnIsDirty As Boolean = True
        Dim intNewID As Integer = 0
        Dim msgLog As New List(Of BRASAVEL.clsBLLMessage)
        ' The panel shows the save result together with the messages SaveRow adds to msgLog.
        Dim objNotificationPanel As New NORMEVEX.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)

        Try

            If CopyControlsToObject() Then

                ' intNewID receives any new key from SaveRow; this form keeps editing mdrCompany
                ' after the save.
                If (mobjCompany.SaveRow(mdrCompany, intNewID, msgLog)) Then
                    ' Display a success message

                    Call objNotificationPanel.Show("Successfully Saved", msgLog)

                Else
                    ' Display an error message

                    Call objNotificationPanel.Show("An error has occured", msgLog)
                    blnIsDirty = False

                End If
            Else
                ' Unable to save the object

                blnIsDirty = False
                msgLog.Add(New BRASAVEL.clsBLLMessage("Unable to copy controls to object. Save failed.", BRASAVEL.clsEnum.enmMessageType.Error))

            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnIsDirty

    End Function

    ''' <summary>
    ''' Writes each control back into mdrCompany; any conversion error is reported and makes the
    ''' method return False, so SaveCompany skips SaveRow.
    ''' </summary>
    Private Function CopyControlsToObject() As Boolean
        Const PROCEDURE_NAME As String = "CopyControlsToObject"

        Try

            mdrCompany.lngFKLUInvoiceFrequency = cboInvoiceFrequency.SelectedValue
            mdrCompany.lngenmInvoiceMethod = cboInvoiceMethod.SelectedValue
            mdrCompany.lngInvoiceDueDays = cboPaymentDueDays.SelectedValue
            mdrCompany.lngenmAutoChaseLevel = cboAutoChaseLevel.SelectedValue
            ' Index 0 of the VAT combo means not applicable; any other index means applicable.
            If cboVATRate.SelectedIndex = 0 Then
                mdrCompany.blnVATApplicable = False
            Else
                mdrCompany.blnVATApplicable = True
            End If

            mdrCompany.strInvoiceSuffix = txtInvoiceSuffix.Text
            mdrCompany.strInvoicePrefix = txtInvoicePrefix.Text
            ' The text is converted implicitly to a number, so an empty seed throws, is caught
            ' below and stops the save.
            mdrCompany.lngInvoiceNumberSeed = txtInvoiceSeed.Text

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
            Return False
        End Try

        Return True

    End Function


#End Region

#Region "Tabs"

    ''' <summary>
    ''' The dialog adds the charge itself; afterwards the grid is reloaded for the same company with
    ''' nothing reselected.
    ''' </summary>
    Private Sub btnAddRegularCharge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddRegularCharge.Click

        Dim frmSelectRegularItem As New frmSelectRegularItem

        Try

            With frmSelectRegularItem

                .FKCompany = lstCompanies.SelectedValue

                .ShowDialog()
                .Dispose()

                PopulateDGV(0)

            End With

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub lstCompanies_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCompanies.SelectedIndexChanged

        Try

            ' Ignored during Populate; after that, a new selection loads the company, resets the
            ' controls and overlays stored values only when a row was found.
            If mblnPopulated Then

                ' Clearing the row stops SetControlsFromObject and a later save from using the
                ' previous company's data.
                If Not LoadCompany() Then mdrCompany = Nothing
                SetDefaultControlValues()

                If mdrCompany IsNot Nothing Then SetControlsFromObject()
                PopulateDGV(0)

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only Yes deletes; No and Cancel leave the record alone.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteItem.Click

        Dim objCompanyRegularCharge As New BRASAVEL.clsCompanyRegularCharge
        Dim dtCompanyRegularCharges As New dstCompanyRegularCharge.tblCompanyRegularChargeDataTable
        Dim intAnswer As Integer

        Try

            intAnswer = System.Windows.Forms.MessageBox.Show("Are you sure you want to delete this record?", "Delete Record", MessageBoxButtons.YesNoCancel)
            If intAnswer = System.Windows.Forms.DialogResult.Yes Then

                ' Deletes the charge by the primary key held in the selected row, found by the key
                ' column's name in the typed table.
                objCompanyRegularCharge.DeleteCompanyRegularChargeRow(dgvInvoices.SelectedRows(0).Cells(dtCompanyRegularCharges.lngPKCompanyRegularChargeColumn.ColumnName).Value)
                ' The row is removed from the grid directly, without reloading from the data
                ' source.
                dgvInvoices.Rows.RemoveAt(dgvInvoices.SelectedRows(0).Index)

            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub btnEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnEdit.Click

        Dim frmSelectRegularItem As New frmSelectRegularItem
        Dim dtCompanyRegularCharges As New dstCompanyRegularCharge.tblCompanyRegularChargeDataTable
        Dim intSelectedIndex As Integer

        Try

            ' The index is kept so that, for example, editing the fourth row (index 3) reselects
            ' Rows(3) after the grid reloads.
            intSelectedIndex = dgvInvoices.SelectedRows(0).Index

            With frmSelectRegularItem

                .FKCompany = lstCompanies.SelectedValue
                .PKCompanyRegularCharge = dgvInvoices.SelectedRows(0).Cells(dtCompanyRegularCharges.lngPKCompanyRegularChargeColumn.ColumnName).Value

                .ShowDialog()
                .Dispose()

                PopulateDGV(intSelectedIndex)

            End With

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

#Region "Options"


    ''' <summary>
    ''' Refills the company list for the new section once loading is done; any change in list
    ''' selection this causes is handled by lstCompanies_SelectedIndexChanged.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged

        If mblnPopulated Then
            PopulateCompanies(cboSection.SelectedValue)
        End If

    End Sub

#End Region

    ' Only Numbers
    Private Sub txtInvoiceSeed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvoiceSeed.KeyPress

        ' Only allows for numbers and the control character
        ' to be entered.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            ' Setting KeyChar to the null character makes the text box drop the key, so only
            ' digits and control keys such as backspace get through.
            e.KeyChar = ChrW(0)
        End If

        ' Only allows one full-stop to be included in the number.
        If CBool(txtInvoiceSeed.Text.Contains(".") And e.KeyChar = ".") Then
            e.KeyChar = ChrW(0)
        End If

    End Sub

End Class
