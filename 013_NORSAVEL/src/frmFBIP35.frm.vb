' Gathers a company's end-of-year return answers from option buttons and text boxes into a new
' end-of-year header kept on gobjGlobalData, checks single fields as the user leaves them, and
' reloads the form when another company is picked. The company list handler sets
' mlngCurrentCompany and mstrCompany, and ModificationActions and ModificationSave read them
' later, so a company must be selected before a save. On save, ModificationSave builds the header
' through CopyControlstoEndOfYearHeader and SetEndOfYearHeaderValues, and ModificationActions then
' checks that the company has a tax district and tax reference. Most routines share one error
' pattern: an error whose source is NORSAVEL is relabelled with the routine's name and raised
' again to the caller. Numeric text boxes filter keystrokes, mark the form dirty, become "0.00"
' when left blank and refresh the totals when left.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmFBIP35
    Inherits System.Windows.Forms.Form

#Region "Combo Population"

    ''' <summary>
    ''' Fills the given combo from a lookup table and returns True when the lookup succeeded. Only
    ''' the title lookup is handled, so any other enum value leaves the result False. The return
    ''' type is not declared, so the Boolean comes back as Object.
    ''' </summary>
    Private Function PopulateLookupCombos(ByVal vlngLUEntity As qgLookupsEnum,
                                             ByRef rctlCombo As System.Windows.Forms.ComboBox,
                                             Optional ByVal vblnMainPension As Boolean = False,
                                             Optional ByVal vblnAdditionalPension As Boolean = False)
        'Populate a combo with the requested lookup
        'Set the cursor to an hourglass
        On Error GoTo PopulateLookupCombos_Error

        Dim objLUTitles As New clsLUTitles
        Dim objLUTitle As clsLUTitle
        Dim blnOK As Boolean
        Dim strEntity As String = ""
        Dim c As System.Windows.Forms.Cursor

        ' The current cursor is kept so the exit label can put it back after the wait cursor.
        c = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' For any entity other than titles nothing is fetched, blnOK stays False and strEntity
        ' stays empty, so the message below names no entity.
        Select Case vlngLUEntity
            Case qgLookupsEnum.qgLookupTitle
                strEntity = "Titles"
                objLUTitles = New clsLUTitles
                blnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectDescription, objLUTitles, False, False)
        End Select


        ' The combo is cleared only after a successful fetch, so a failed lookup leaves its old
        ' items in place.
        If blnOK Then
            With rctlCombo
                .Items.Clear()
                Select Case vlngLUEntity
                    Case qgLookupsEnum.qgLookupTitle
                        For Each objLUTitle In objLUTitles.CollectionObj
                            ' Each item carries the title's primary key as a string ID, with the
                            ' title passed through LeftString with 4 as the shown text.
                            rctlCombo.Items.Add(New DataItem(CStr(objLUTitle.PKLUTitle), LeftString(objLUTitle.Title, 4)))

                        Next objLUTitle
                End Select
            End With
        Else
            DisplayInformationMessage("Couldn't obtain a list of " & strEntity)
        End If


' The normal path falls through to here: references are released, the cursor is restored and blnOK
' is returned.
PopulateLookupCombos_Exit:

        objLUTitles = Nothing
        objLUTitle = Nothing

        System.Windows.Forms.Cursor.Current = c
        Return blnOK
PopulateLookupCombos_Error:

        ' A source of NORSAVEL in any letter case is replaced with this routine's name so the
        ' caller can see where the error arose. Any other source is kept, and Raise throws the
        ' error on to the caller.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.PopulateLookupCombos"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region
#Region "Validation"
    ''' <summary>
    ''' Checks whichever control is active on the form, not a passed control. It returns True unless
    ''' that control's rule fails, and in that case it shows a warning first. Controls with no case
    ''' below always pass.
    ''' </summary>
    Private Function ValidateControl() As Boolean
        'Validate a given control on the FBI Form
        'Put in Email address validation
        On Error GoTo ValidateControl_Error

        Dim ctlThis As System.Windows.Forms.Control
        Dim intPosition As Integer

        ValidateControl = True

        ctlThis = Me.ActiveControl

        Select Case ctlThis.Name
            Case "txtSenderEmail", "txtEmail"
                If Len(ctlThis.Text) > 0 Then
                    intPosition = InStr(1, ctlThis.Text, "@")
                    If intPosition = 0 Then
                        DisplayWarningMessage("Email address must contain @")
                        ValidateControl = False
                    Else
                        If Len(ctlThis.Text) < 5 Then
                            DisplayWarningMessage("Email address is not valid")
                            ValidateControl = False
                        Else
                            If InStr(intPosition, ctlThis.Text, ".") < intPosition Then
                                DisplayWarningMessage("Email address is not valid")
                                ValidateControl = False
                            End If
                        End If
                    End If
                End If

            ' Sender ID, password and agent ID are only checked for being non-empty.
            Case "txtSenderID"

                If Len(ctlThis.Text) = 0 Then
                    DisplayWarningMessage("You must enter a value for Sender ID")
                    ValidateControl = False
                End If
            Case "txtPassword"
                If Len(ctlThis.Text) = 0 Then
                    DisplayWarningMessage("You must enter a value for Password")
                    ValidateControl = False
                End If
            ' Only length is checked: up to 8 characters passes, and an empty postcode passes too.
            Case "txtPostcode"
                If Len(ctlThis.Text) > 8 Then
                    DisplayWarningMessage("Postcode is in an invalid format")
                    ValidateControl = False
                End If
            Case "txtAgentId"
                If Len(ctlThis.Text) = 0 Then
                    DisplayWarningMessage("You must enter an Agent ID")
                    ValidateControl = False
                End If
            ' Only empty text is rejected here; the text is not compared against any currency
            ' code.
            Case "txtCurrency"
                If Len(ctlThis.Text) = 0 Then
                    DisplayWarningMessage("Currency must be GBP or EUR")
                    ValidateControl = False
                End If
        End Select

ValidateControl_Exit:
        Exit Function
ValidateControl_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.ValidateControl"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
#End Region
#Region "Form Loading/Modification"
    ''' <summary>
    ''' Handles a toolbar action for the current company. If that company can't be loaded, it
    ''' returns False and nothing happens. Close returns False after closing the form, a save that
    ''' passes the tax checks returns True, and other actions return True.
    ''' </summary>
    Private Function ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum) As Boolean
        'Process the actions available from the modification Toolbar
        On Error GoTo ModificationActions_Error

        Dim lblnOK As Boolean
        Dim lblnCancel As Boolean
        Dim lobjCompanys As New clsCompanys
        Dim lblnExists As Boolean
        Dim lobjTaxDistricts As clsTaxDistricts
        Dim lstrMessage As String
        ' mlngCurrentCompany comes from the company list handler; the collection filled here is
        ' read again in the save branch.
        lblnOK = gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, lobjCompanys)

        If lblnOK Then
            ModificationActions = True
            Select Case vlngAction
                Case qgModificationActionEnum.qgModActionClose
                    Me.Close()
                    ModificationActions = False
                Case qgModificationActionEnum.qgModActionSave
                    lblnCancel = False
                    ' ModificationSave either returns True or raises, so this branch runs on every
                    ' save that doesn't throw.
                    If ModificationSave() = True Then
                        lobjTaxDistricts = New clsTaxDistricts

                        ' Company collections are indexed from 1. If this lookup fails, lblnCancel
                        ' stays False and only the tax reference decides below.
                        lblnExists = gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", lobjCompanys.Item(1).FKTaxDistrict, lobjTaxDistricts)
                        If lblnExists Then
                            If lobjTaxDistricts(1).TaxDistrict = "" Then
                                lblnCancel = True
                            End If
                        End If
                        ' The save is rejected when a district record was found with an empty name
                        ' or the company has no tax reference. Either way the company form is
                        ' opened with CompanyTab at 1.
                        If lblnCancel Or Len(lobjCompanys.Item(1).TaxRef) = 0 Then
                            lstrMessage = "You must enter a Tax District and Tax Reference to run this report."
                            DisplayValidationMessage(lstrMessage)
                            gobjGlobalData.CompanyTab = 1
                            ModificationActions = False
                            LoadCompanyFrm()
                        End If

                    End If
            End Select
            ' CompanyTab is reset after LoadCompanyFrm returns, so it holds 1 only while that call
            ' runs.
            gobjGlobalData.CompanyTab = 0
        End If

ModificationActions_Exit:
        Exit Function

ModificationActions_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.ModificationActions"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Replaces gobjGlobalData.EndOfYearHeader with a fresh header on every save, so no values
    ''' carry over from an earlier save. Control values are copied in before
    ''' SetEndOfYearHeaderValues is given the header and the company name. It returns True as
    ''' Object; a failure raises instead of returning False.
    ''' </summary>
    Public Function ModificationSave() As Object
        'Move the data from the controls to the table object for Modification
        'ensure the object is populated and call the set method to populate the table object
        On Error GoTo ModificationSave_Error

        ModificationSave = True
        With gobjGlobalData
            .EndOfYearHeader = New clsEndOfYearHeader
            CopyControlstoEndOfYearHeader(.EndOfYearHeader)
            SetEndOfYearHeaderValues(.EndOfYearHeader, mstrCompany)
        End With
ModificationSave_Exit:
        Exit Function
ModificationSave_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.ModificationSave"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
#End Region
#Region "Insert Methods"
    Private Function InsertData() As Boolean
        'To insert new data in the tables
        On Error GoTo InsertData_Error

        InsertData = False
        ' The result is whatever TorteTecBeginTransaction returns, which replaces the False set
        ' just above.
        InsertData = gobjVELRERIX.TorteTecBeginTransaction
InsertData_Exit:

        Exit Function
InsertData_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.InsertData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Maps the form's answers onto the header. The option ending in _0 means yes and any other
    ''' state means no. A blank money box gives 0, otherwise CDbl converts the text, so "12.50"
    ''' gives 12.5. Text that CDbl can't convert raises through the handler, and True is returned
    ''' only when every field was copied.
    ''' </summary>
    Private Function CopyControlstoEndOfYearHeader(ByRef robjEndOfYearHeader As clsEndOfYearHeader) As Boolean

        'Copy the values of the controls to the End of Year Header
        On Error GoTo CopyControlstoEndOfYearHeader_Error

        With robjEndOfYearHeader
            If _optFormForEveryone_0.Checked = True Then
                .CompletedEndOfYearSummary = True
            Else
                .CompletedEndOfYearSummary = False
            End If
            If _optP14Enclosed_0.Checked Then
                .P14Declaration = "yes"
            Else
                .P14Declaration = "no"
            End If
            ' For the part-return type the P14 declaration is forced to "yes", whatever option the
            ' user chose.
            If gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part Then
                .P14Declaration = "yes"
            End If
            If _optFreeOfTaxPayments_0.Checked = True Then
                .FreeOfTaxPayments = True
            Else
                .FreeOfTaxPayments = False
            End If
            If _optExpensesorBenefits_0.Checked = True Then
                .ExpensesOrBenefits = True
            Else
                .ExpensesOrBenefits = False
            End If

            If _optEmpOutOfUK_0.Checked = True Then
                .EmployeesOutOfUK = True
            Else
                .EmployeesOutOfUK = False
            End If
            If _optEmpOutOfUKIsInc_0.Checked = True Then
                .EmployeesOutOfUKIsInc = True
            Else
                .EmployeesOutOfUKIsInc = False
            End If

            If _optEmpPaidtoThirdParty_0.Checked = True Then
                .EmployeesPayToThirdParty = True
            Else
                .EmployeesPayToThirdParty = False
            End If
            If _optEmpPaidtoThirdPartyIsInc_0.Checked = True Then
                .EmployeesPayToThirdPartyIsInc = True
            Else
                .EmployeesPayToThirdPartyIsInc = False
            End If

            If _optServicePayments_0.Checked = True Then
                .ServicePayments = True
            Else
                .ServicePayments = False
            End If
            If _optServicePaymentsIsInc_0.Checked = True Then
                .ServicePaymentsIsInc = True
            Else
                .ServicePaymentsIsInc = False
            End If

            ' P38A and P11D store enum values rather than Booleans; an unchecked yes option gives
            ' the not-due value.
            If _optP38ADue_0.Checked Then
                .P38Adeclaration = GovDeclaration.GovDeclarationAreDue
            Else
                .P38Adeclaration = GovDeclaration.GovDeclarationAreNotDue
            End If
            If _optP11D_0.Checked Then
                .P11Ddeclaration = GovP11D.GovP11DDue
            Else
                .P11Ddeclaration = GovP11D.GovP11DAreNotDue
            End If

            If txtSSPRecovered.Text = "" Then
                .SummarySSP = 0
            Else
                .SummarySSP = CDbl(txtSSPRecovered.Text)
            End If
            If txtSMPRecovered.Text = "" Then
                .SummarySMP = 0
            Else
                .SummarySMP = CDbl(txtSMPRecovered.Text)
            End If

            If txtSMPCompensation.Text = "" Then
                .SummarySMPcompensation = 0
            Else
                .SummarySMPcompensation = CDbl(txtSMPCompensation.Text)
            End If
            If txtOSPPRecovered.Text = "" Then
                .SummaryOSPP = 0
            Else
                .SummaryOSPP = CDbl(txtOSPPRecovered.Text)
            End If
            If txtOSPPCompensation.Text = "" Then
                .SummaryOSPPcompensation = 0
            Else
                .SummaryOSPPcompensation = CDbl(txtOSPPCompensation.Text)
            End If
            If txtASPPRecovered.Text = "" Then
                .SummaryASPP = 0
            Else
                .SummaryASPP = CDbl(txtASPPRecovered.Text)
            End If
            If txtASPPCompensation.Text = "" Then
                .SummaryASPPcompensation = 0
            Else
                .SummaryASPPcompensation = CDbl(txtASPPCompensation.Text)
            End If
            If txtSAPRecovered.Text = "" Then
                .SummarySAP = 0
            Else
                .SummarySAP = CDbl(txtSAPRecovered.Text)
            End If
            If txtSAPCompensation.Text = "" Then
                .SummarySAPcompensation = 0
            Else
                .SummarySAPcompensation = CDbl(txtSAPCompensation.Text)
            End If

            If txtTotalPaid.Text = "" Then
                .SummaryTotalPaid = 0
            Else
                .SummaryTotalPaid = CDbl(txtTotalPaid.Text)
            End If

            If txtTaxAdvance.Text = "" Then
                .SummaryTaxAdvance = 0
            Else
                .SummaryTaxAdvance = CDbl(txtTaxAdvance.Text)
            End If

            ' One funding figure covers SSP, SMP, OSPP, ASPP and SAP together.
            If txtSSPSMPFunding.Text = "" Then
                .SummarySSPSMPOSPPASPPandSAPfunding = 0
            Else
                .SummarySSPSMPOSPPASPPandSAPfunding = CDbl(txtSSPSMPFunding.Text)
            End If

            If txtCISDeductions.Text = "" Then
                .SummaryCISdeductions = 0
            Else
                .SummaryCISdeductions = CDbl(txtCISDeductions.Text)
            End If

            If txtIncentive.Text = "" Then
                .SummaryIncentivePayment = 0
            Else
                .SummaryIncentivePayment = CDbl(txtIncentive.Text)
            End If

            If txtSubContractors.Text = "" Then
                .SummarySubcontractorTax = 0
            Else
                .SummarySubcontractorTax = CDbl(txtSubContractors.Text)
            End If
            If txtTotalNICs.Text = "" Then
                .SummaryTotalNIC = 0
            Else
                .SummaryTotalNIC = CDbl(txtTotalNICs.Text)
            End If
            If txtTotalTax.Text = "" Then
                .SummaryTotalTax = 0
            Else
                .SummaryTotalTax = CDbl(txtTotalTax.Text)
            End If
            If txtTotalTaxandNic.Text = "" Then
                .SummaryTotalTaxAndNIC = 0
            Else
                .SummaryTotalTaxAndNIC = CDbl(txtTotalTaxandNic.Text)
            End If
            If txtSLoanDed.Text = "" Then
                .SummaryStudentLoan = 0
            Else
                .SummaryStudentLoan = CDbl(txtSLoanDed.Text)
            End If


        End With

        CopyControlstoEndOfYearHeader = True
CopyControlstoEndOfYearHeader_Exit:

        Exit Function
CopyControlstoEndOfYearHeader_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.CopyControlstoEndOfYearHeader"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
#End Region
#Region "Update Methods"
    ''' <summary>
    ''' Returns True without touching any table.
    ''' </summary>
    Private Function UpdateData() As Boolean

        'To update all the table that need updating
        On Error GoTo UpdateData_Error

        UpdateData = True
UpdateData_Exit:

        Exit Function
UpdateData_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.UpdateData"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region
    ''' <summary>
    ''' Returns True without checking any field.
    ''' </summary>
    Private Function FormValidation() As Boolean

        On Error GoTo FormValidation_Error

        FormValidation = True

FormValidation_Exit:
        Exit Function

FormValidation_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.FormValidation"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Makes the picked company current. It stores its ID and name, loads it into
    ''' gobjGlobalData.CurrentCompany and, once the form is populated, runs validation and syncs the
    ''' main form. If the company can't be loaded, the previous CurrentCompany is kept.
    ''' </summary>
    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged
        'Load the selected company and refresh the form
        On Error GoTo lstCompany_Click_Error

        Dim lobjCompanys As clsCompanys
        Dim lobjListItem As DataItem
        Dim c As System.Windows.Forms.Cursor
        Dim objOpenForm As System.Windows.Forms.FormCollection = System.Windows.Forms.Application.OpenForms
        ' The main form is found by name among the open forms, and its tree and company combo are
        ' updated below.
        Dim objForm As frmMain = objOpenForm.Item("frmMain")

        c = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The jump to the exit label still restores the cursor when nothing is selected.
        If lstCompany.SelectedIndex < 0 Then GoTo lstCompany_Click_Exit
        lobjListItem = lstCompany.Items(lstCompany.SelectedIndex)
        ' The list item's ID holds the company key as a string.
        mlngCurrentCompany = CInt(lobjListItem.ID)
        mstrCompany = lstCompany.Text
        lblCompanyName.Text = mstrCompany

        lobjCompanys = New clsCompanys
        If gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, lobjCompanys) Then
            gobjGlobalData.CurrentCompany = lobjCompanys(1)
        End If

        ' Total paid is reset for each newly picked company before the form is refilled.
        txtTotalPaid.Text = "0.00"

        If Populated Then

            ' With multi-select checked, validation is marked passed without running
            ' EOYValidationReport, and the form is not refilled.
            If chkMultiSelect.Checked Then
                ValidationPassed = True
            Else
                If EOYValidationReport(mlngCurrentCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False) Then
                    ValidationPassed = True
                Else
                    ValidationPassed = False
                End If
            End If

            If Not chkMultiSelect.Checked Then
                PopulateForm(mlngCurrentCompany)

                If Not lstCompany.SelectedIndex < 0 Then

                    objForm.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                    objForm.cboCompany.Text = gobjGlobalData.CurrentCompany.CompanyName
                    ' When the configuration asks for it, the combo text is prefixed with the
                    ' client number and a space, for example "123 Name"; otherwise it is just the
                    ' company name.
                    If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
                        objForm.cboCompany.Text = gobjGlobalData.CurrentCompany.ClientNumber & " " & _
                                                                    gobjGlobalData.CurrentCompany.CompanyName
                    Else
                        objForm.cboCompany.Text = gobjGlobalData.CurrentCompany.CompanyName
                    End If

                End If

            End If

        End If

lstCompany_Click_Exit:
        System.Windows.Forms.Cursor.Current = c
        Exit Sub

lstCompany_Click_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.lstCompany_Click"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub tabP35_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabP35.SelectedIndexChanged
        ' A Static local is initialised from the selected index only on the first call and keeps
        ' its value across calls.
        Static intLastTabClicked As Short = tabP35.SelectedIndex
        EnableTabs(tabP35.SelectedIndex)
        intLastTabClicked = tabP35.SelectedIndex
    End Sub

    Private Sub txtCISDeductions_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCISDeductions.TextChanged
        ' Any change marks the form dirty, including the "0.00" and formatting written by the
        ' Validating handler.
        Dirty = True

    End Sub


    Private Sub txtCISDeductions_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCISDeductions.Enter

        ' Selects the box's text when it gains focus.
        SelectText(txtCISDeductions, 0)
    End Sub
    Private Sub txtCISDeductions_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCISDeductions.KeyPress

        ' ValidDigit returns 0 for a key it rejects; Handled then stops that key from reaching the
        ' box.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub txtCISDeductions_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCISDeductions.Validating

        ' The Cancel flag is read and written back unchanged, so this handler never keeps focus in
        ' the box.
        Dim Cancel As Boolean = eventArgs.Cancel

        ' A blank box becomes "0.00"; any other text is formatted to two decimals before the
        ' totals are recalculated.
        If txtCISDeductions.Text = "" Then
            txtCISDeductions.Text = "0.00"
        Else
            FormatNumber_Renamed(txtCISDeductions, 2)
        End If

        ' PopulateTotals runs after every edit here, so the totals track this figure.
        PopulateTotals()

        eventArgs.Cancel = Cancel

    End Sub
    Private Sub txtIncentive_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIncentive.TextChanged
        ' Works the same way as the CIS deductions handlers: any text change sets Dirty.
        Dirty = True

    End Sub

    Private Sub txtIncentive_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIncentive.Enter

        SelectText(txtIncentive, 0)
    End Sub
    Private Sub txtIncentive_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtIncentive.KeyPress

        ' The same keystroke filter as the CIS deductions box: a key that ValidDigit maps to 0 is
        ' dropped.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

End Class
