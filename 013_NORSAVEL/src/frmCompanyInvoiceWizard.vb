Imports System.Windows.Forms

Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modMain
Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Extended.dstxInvoicePriceListMostPopular
Imports DORVAVO.Datasets.Extended.dstxEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany
Imports DORVAVO.Datasets.Standard.dstCompany
Imports DORVAVO.Datasets.Standard.dstCompanyPriceList
Imports BRASAVEL
Imports TelreNia1718
Imports DORVAVO.Datasets.Standard.dstCompanyRegularCharge
Imports DORVAVO.Datasets.Standard.dstLURegularCharge
Imports GalneRen.Invoicing
Imports GalneRen.Invoicing.Enums
Imports GalneRen.Payroll.Enums
Imports BRASAVEL.Messaging
Imports BRASAVEL.Users
Imports TelreNia1718.LookupData
Imports NORMEVEX
Imports GalneRen

''' <summary>
''' Five-step wizard: billing model, then frequency and fee or price list choice, then price lists
''' (skipped for a fixed fee), then regular items, then additional details. Only one step panel is
''' visible at a time, and which one is visible marks the current step.
''' </summary>
Public Class frmCompanyInvoiceWizard

#Region " >     Variables "
    ''' <summary>
    ''' Guards pnlStep2_VisibleChanged and pnlStep3_VisibleChanged. HideAllPanels turns it off and
    ''' on again, so it is already True by the time Initialise has run NavigateWizard.
    ''' </summary>
    Private mblnPopulated As Boolean = False
    Private mlngFKCompany As Integer = 0
    ''' <summary>
    ''' Set by the step 2 and step 3 VisibleChanged handlers and read by NavigateWizard to decide
    ''' whether step 3 is skipped. CompleteWizard does not read it; it works the saved model out
    ''' again from the radio buttons.
    ''' </summary>
    Private mlngenmBillingModel As BillingModel = BillingModel.SinglePriceList
#End Region

#Region " >     Properties "
    ''' <summary>
    ''' Must be set before the form is shown. Load fills the regular items grid for this key, and
    ''' Close deletes by it. The default of 0 refers to no company.
    ''' </summary>
    Public Property FKCompany() As Integer
        Get
            Return mlngFKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngFKCompany = Value
        End Set
    End Property
#End Region

#Region " >     Form Events "
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objCL As New NORMEVEX.Design.clsDesign
        Dim objDirty As New clsDirtyHandler(pnlFooter)

        Try

            objCL.SetFormDesign(Me)

            DisplayFormIcon(Me)

            'Set form's 'global' array lists etc
            Initialise()

            'Setup the function that allows our dirty event handler to function
            objDirty.SetDirtyHandler(Me)

            'Ensure that the combos do not popup until the form has been completely
            'populated
            mblnPopulated = True
        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try
    End Sub
#End Region

#Region " >     Methods "
    ''' <summary>
    ''' Initialise form
    ''' </summary>
    Private Function Initialise()

        ' This function and the other Populate-style functions return True even after an error.
        ' Failures are reported through gobjMessage, not through the result.
        Dim blnResult As Boolean = True

        Try
            DisplayFormIcon(Me)

            'Populate the combo controls
            Populate()

            EnableControls()

            'Start the wizard on its first step
            NavigateWizard(WizardNavigation.Initialise)
        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Populate combos etc
    ''' </summary>
    Private Function Populate()
        Dim blnResult As Boolean = True
        ' One helper object is reused. Each Populate call fills whichever control cboControl
        ' points to at that moment, so cboControl must be set before every call.
        Dim objComboBox As New clsComboBox

        Try

            'Populate Invoice Method combo
            objComboBox.cboControl = cboStep5InvoiceMethod
            objComboBox.PopulateInvoiceMethod(objComboBox, True)

            objComboBox.cboControl = cboStep5PaymentDueDays
            objComboBox.PopulateInvoicePaymentDueDays(objComboBox)

            objComboBox.cboControl = cboStep2InvoiceFrequency
            objComboBox.PopulateLUPayFrequencys(objComboBox)

            objComboBox.cboControl = cboStep5InvoiceDateGenerationOption
            objComboBox.PopulateInvoiceDateOption(objComboBox)

            PopulatePriceLists()

            'Populate datagrid of regular invoice items
            PopulateDGV()

        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try

        Return blnResult

    End Function

    Private Function PopulateDGV(Optional ByVal vintSelectedItem As Integer = 0)
        Dim blnResult As Boolean = True
        Dim objDGV As New clsDataGridView


        Try

            objDGV.dgvControl = dgvInvoices
            objDGV.PopulateCompanyRegularChargesDataGrid(objDGV, mlngFKCompany)

            ' The empty-state panel and the grid sit at the same position, so exactly one of them
            ' is shown.
            If dgvInvoices.Rows.Count > 0 Then
                pnlNoDatagridRows.Visible = False
                dgvInvoices.Visible = True
            Else
                pnlNoDatagridRows.Visible = True
                dgvInvoices.Visible = False
            End If

            ' Index 0 is never selected here. An index beyond the refreshed row count throws, and
            ' the catch below reports it.
            If vintSelectedItem > 0 Then
                dgvInvoices.Rows(vintSelectedItem).Selected = True
            End If
            objDGV.ResizeDatagridHeight(objDGV)

        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try

        Return blnResult
    End Function

    ''' <summary>
    ''' Populate all price lists
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PopulatePriceLists()
        Dim blnResult As Boolean = True
        Dim objComboBox As New clsComboBox
        Dim objInvoice As New clsInvoice
        Dim objMostPopularRow As spxSelectInvoicePriceListMostPopularRow
        Dim objMostPopularTable As New spxSelectInvoicePriceListMostPopularDataTable

        Dim objPopulatedRow As dstPriceList.tblPriceListRow
        Dim objPopulatedTable As New dstPriceList.tblPriceListDataTable
        Dim objPriceList As New clsPriceList

        Try
            'Populate the single price list combo...
            objComboBox.cboControl = cboStep3SinglePriceList
            objComboBox.PopulatePriceLists(objComboBox)

            'Populate the monthly and weekly price list combos...
            objComboBox.cboControl = cboStep3MultiPriceListMonthly
            objComboBox.PopulatePriceLists(objComboBox)
            objComboBox.cboControl = cboStep3MultiPriceListWeekly
            objComboBox.PopulatePriceLists(objComboBox)

            'Preselect the most popular price list in the combos
            'as its most likely that is the one they'll want
            If objInvoice.GetMostPopularPriceList(objMostPopularTable) = True Then
                ' A True result is taken to mean at least one row was returned.
                objMostPopularRow = CType(objMostPopularTable.Rows(0), spxSelectInvoicePriceListMostPopularRow)

                If objPriceList.GetPriceListRow(objMostPopularRow.lngFKPriceList, objPopulatedTable) = True Then
                    'Locate the datarow to use to create the correct
                    objPopulatedRow = CType(objPopulatedTable.Rows(0), dstPriceList.tblPriceListRow)
                    ' Setting Text selects the combo item with the same display name, and
                    ' SelectedValue is read from that item when the wizard saves.
                    cboStep3SinglePriceList.Text = objPopulatedRow.strPriceList
                    cboStep3MultiPriceListMonthly.Text = objPopulatedRow.strPriceList
                    cboStep3MultiPriceListWeekly.Text = objPopulatedRow.strPriceList

                Else
                    'Retrieval Failed i.e PriceList doesn't exist.  Silently fail as don't want the user to see an error happen
                End If
            End If
        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Enable/Disble controls
    ''' </summary>
    Private Function EnableControls() As Boolean
        Dim blnResult As Boolean = True

        Try

        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try

        Return blnResult

    End Function

#End Region

#Region " >     Control Events "
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Deletes every regular charge row stored for this company, not only the ones added while
        ' the wizard was open. Only this button runs the delete; Finish closes through
        ' CompleteWizard and keeps the rows, and closing the window any other way skips it too.
        Dim objCompanyRC As New clsCompanyRegularCharge

        Try

            ' Perform a mass delete of any regular charges set against the company (BUGFIX: We must do this here as we cant track the estate
            ' of the grid (and current workings) in any other way.

            objCompanyRC.DeleteRowsByFKCompany(mlngFKCompany)

            Me.Close()

        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NavigateWizard(WizardNavigation.Next)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        NavigateWizard(WizardNavigation.Back)
    End Sub
#End Region

#Region " >     Wizard Methods and Control Events "
    ''' <summary>
    ''' Hide of the wizard steps
    ''' </summary>
    ''' <remarks></remarks>
    Private Function HideAllPanels()
        ' Disable the re-population until we've hidden all the controls
        mblnPopulated = False

        ' Predetermine the groupbox you want to be showing, hiding the rest before
        ' displaying the required one.
        pnlStep1.Visible = False
        pnlStep2.Visible = False
        pnlStep3.Visible = False
        pnlStep4.Visible = False
        pnlStep5.Visible = False

        ' Show the back button; the first page hides it again
        btnBack.Visible = True

        ' Enable re-population
        mblnPopulated = True
    End Function

    ''' <summary>
    ''' Navigate through the wizard
    ''' </summary>
    ''' <param name="qgWizardAction"></param>
    ''' <remarks></remarks>
    Private Function NavigateWizard(ByVal qgWizardAction As WizardNavigation)

        Dim blnResult As Boolean
        Dim objCL As New NORMEVEX.Design.clsDesign

        Try

            'Action to perform the wizard is starting....
            If qgWizardAction = WizardNavigation.Initialise Then
                HideAllPanels()

                ' Show the billing model page (1)
                pnlStep1.Visible = True

                ' Ensure the back button is hidden
                btnBack.Visible = False

            ElseIf qgWizardAction = WizardNavigation.Next Then
                'Press NEXT          

                'If current page is the billing model page
                If pnlStep1.Visible = True Then
                    HideAllPanels()

                    ' Show page 2 (invoice frequency and fee / price list options)
                    pnlStep2.Visible = True

                ElseIf pnlStep2.Visible = True Then
                    ' mlngenmBillingModel was set from the step 1 radio when step 2 was shown, so
                    ' FixedFee here means step 1 chose Fixed Charge.
                    HideAllPanels()
                    ' Show page 3 (price lists)
                    If mlngenmBillingModel = GalneRen.Invoicing.Enums.BillingModel.FixedFee Then
                        ' Skip page 3 (price lists) as fixed fee billing needs no price list
                        pnlStep4.Visible = True
                    Else
                        pnlStep3.Visible = True
                    End If


                    ' If current page is select price list page
                ElseIf pnlStep3.Visible = True Then
                    HideAllPanels()

                    ' Show regular items page
                    pnlStep4.Visible = True

                ElseIf pnlStep4.Visible = True Then

                    HideAllPanels()
                    ' Show additional invoicing details page
                    pnlStep5.Visible = True

                    'BUGFIX: Setting to complete
                    btnNext.Text = "Finish"

                ElseIf pnlStep5.Visible = True Then

                    ' The panels are not hidden here. If the save fails or the form stays open,
                    ' step 5 remains on screen.
                    CompleteWizard()
                End If

            ElseIf qgWizardAction = WizardNavigation.Back Then
                'Press Back

                If pnlStep2.Visible = True Then

                    HideAllPanels()

                    ' Show page 1 (billing model)
                    pnlStep1.Visible = True

                    ' Ensure the back button is hidden
                    btnBack.Visible = False

                ElseIf pnlStep3.Visible = True Then
                    HideAllPanels()

                    ' Show page 2 (invoice frequency and fee / price list options)
                    pnlStep2.Visible = True

                ElseIf pnlStep4.Visible = True Then
                    HideAllPanels()

                    ' After step 3 has been shown the model is PriceListMultiLevel or
                    ' PriceListPerPayslipCharge, never FixedFee, so Back returns to step 3 for any
                    ' price list model.
                    If mlngenmBillingModel = GalneRen.Invoicing.Enums.BillingModel.FixedFee Then
                        ' Skip page 3 (price lists) as fixed fee billing needs no price list
                        pnlStep2.Visible = True
                    Else
                        pnlStep3.Visible = True
                    End If

                ElseIf pnlStep5.Visible = True Then
                    HideAllPanels()

                    'Show regular invoice items page
                    pnlStep4.Visible = True

                    'BUGFIX: Reset the 'complete' text to 'next'
                    btnNext.Text = "Next"

                End If
            End If

        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try

        Return blnResult

    End Function

    Private Function CompleteWizard()
        Dim blnResult As Boolean = True
        Dim drCompany As tblCompanyRow
        Dim drCompanyPriceList As dstCompanyPriceList.tblCompanyPriceListRow
        Dim drCompanyRegularCharge As tblCompanyRegularChargeRow
        Dim drLURegularCharge As tblLURegularChargeRow
        Dim dtCompany As tblCompanyDataTable
        Dim dtCompanyPriceList As tblCompanyPriceListDataTable
        Dim dtCompanyRegularCharge As tblCompanyRegularChargeDataTable
        Dim dtLURegularCharge As tblLURegularChargeDataTable
        Dim lngCompanyPriceListPK As Integer
        Dim lngCompanyPK As Integer
        Dim objCompany As New clsCompany
        Dim objCompanyPriceList As New clsCompanyPriceList
        Dim objInvoice As New clsInvoice
        Dim objCompanyRegularCharge As New clsCompanyRegularCharge
        Dim dtMessages As List(Of clsBLLMessage)
        Dim intPKCompany As Integer
        Dim objLURegularCharge As New clsLURegularCharge

        dtCompanyPriceList = New tblCompanyPriceListDataTable
        ' NewRow gives a detached row. It is filled for either the monthly list or the single
        ' list, depending on the model.
        drCompanyPriceList = CType(dtCompanyPriceList.NewRow, tblCompanyPriceListRow)
        dtCompany = New tblCompanyDataTable


        dtCompanyRegularCharge = New tblCompanyRegularChargeDataTable
        drCompanyRegularCharge = CType(dtCompanyRegularCharge.NewRow(), tblCompanyRegularChargeRow)
        dtLURegularCharge = New tblLURegularChargeDataTable
        dtMessages = New List(Of clsBLLMessage)

        Try


            ' If the company row cannot be read, nothing is saved and the wizard stays open.
            If CType(objCompany.GetCompanyRow(mlngFKCompany, dtCompany), Boolean) = True Then

                drCompany = CType(dtCompany.Rows(0), tblCompanyRow)

                drCompany.blnEnableInvoicing = True
                drCompany.strAccountingReference = txtStep5AccountingReference.Text
                ' SelectedValue is Nothing when a combo has no selection, and CType turns Nothing
                ' into 0. An empty combo therefore saves 0 here rather than failing.
                drCompany.lngFKLUInvoiceFrequency = CType(cboStep2InvoiceFrequency.SelectedValue, Integer)
                drCompany.lngInvoiceDueDays = CType(cboStep5PaymentDueDays.SelectedValue, Integer)
                drCompany.lngenmInvoiceMethod = CType(cboStep5InvoiceMethod.SelectedValue, Integer)
                drCompany.lngenmInvoiceDateOption = CType(cboStep5InvoiceDateGenerationOption.SelectedValue, Integer)
                ' If the discount text does not convert to a Double, the exception is caught below
                ' before the company row is saved, and the wizard stays open.
                drCompany.dblInvoiceDiscountAmount = CType(txtStep5DiscountAmount.Text, Double)

                'At present..VAT is a 20%
                drCompany.blnVATApplicable = True

                'Get the billing model to assign
                If rbStep1BillingFixed.Checked = True Then
                    drCompany.lngenmBillingModel = CInt(BillingModel.FixedFee)
                ElseIf rbStep1BillingPriceList.Checked = True Then
                    ' rbStep2MultiPriceListNo starts checked, so the single price list model is
                    ' saved unless Yes was picked on step 2.
                    If rbStep2MultiPriceListYes.Checked = True Then
                        drCompany.lngenmBillingModel = CInt(BillingModel.MultiPriceList)
                    Else
                        drCompany.lngenmBillingModel = CInt(BillingModel.SinglePriceList)
                    End If
                End If



                ' If the save fails, nothing else is written and the wizard stays on the last
                ' step. The messages gathered in dtMessages are not shown here.
                If objCompany.SaveRow(drCompany, intPKCompany, dtMessages) = True Then

                    Select Case drCompany.lngenmBillingModel
                        Case CInt(BillingModel.FixedFee)
                            ' Billing model is set to fixed fee so retrieve the pk for regular invoice and assign it
                            If CType(objLURegularCharge.GetLURegularChargeBySystemID(GalneRen.Invoicing.Enums.RegularChargeSystemID.PayrollProcessing, dtLURegularCharge), Boolean) = True Then
                                drLURegularCharge = CType(dtLURegularCharge.Rows(0), tblLURegularChargeRow)
                                ' The company row has already been saved by this point. If the fee
                                ' text does not convert, the catch below reports it, and the
                                ' company keeps the FixedFee model with no fee charge written.
                                drCompanyRegularCharge.dblAmount = Convert.ToDouble(txtStep2FixedFeeValue.Text)
                                drCompanyRegularCharge.lngenmAmountType = CInt(GalneRen.Generic.Enums.AmountType.Value)
                                drCompanyRegularCharge.lngFKCompany = mlngFKCompany
                                drCompanyRegularCharge.lngFKLURegularCharge = drLURegularCharge.lngPKLURegularCharge
                                If CType(objCompanyRegularCharge.SaveRow(drCompanyRegularCharge, intPKCompany, dtMessages), Boolean) = False Then
                                    blnResult = False
                                End If

                            End If

                        Case CInt(BillingModel.MultiPriceList)
                            drCompanyPriceList.lngFKCompany = mlngFKCompany
                            drCompanyPriceList.lngenmPriceListFrequency = CType(GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly, Integer)
                            ' As with the company fields, an empty combo saves 0 as the price list
                            ' key.
                            drCompanyPriceList.lngFKPriceList = CType(cboStep3MultiPriceListMonthly.SelectedValue, Integer)
                            If CType(objCompanyPriceList.SaveRow(drCompanyPriceList, lngCompanyPK, dtMessages), Boolean) = False Then
                                blnResult = False
                            End If

                            ' A new row is taken for the weekly list so that it is a separate
                            ' record from the monthly one just saved.
                            drCompanyPriceList = CType(dtCompanyPriceList.NewRow, tblCompanyPriceListRow)

                            drCompanyPriceList.lngFKCompany = mlngFKCompany
                            drCompanyPriceList.lngenmPriceListFrequency = CType(GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly, Integer)
                            drCompanyPriceList.lngFKPriceList = CType(cboStep3MultiPriceListWeekly.SelectedValue, Integer)
                            If CType(objCompanyPriceList.SaveRow(drCompanyPriceList, lngCompanyPK, dtMessages), Boolean) = False Then
                                blnResult = False
                            End If


                        Case CInt(BillingModel.SinglePriceList)
                            drCompanyPriceList.lngFKCompany = mlngFKCompany
                            drCompanyPriceList.lngenmPriceListFrequency = CType(GalneRen.Payroll.Enums.PayFrequency.PayFrequencyNone, Integer)
                            drCompanyPriceList.lngFKPriceList = CType(cboStep3SinglePriceList.SelectedValue, Integer)
                            If CType(objCompanyPriceList.SaveRow(drCompanyPriceList, lngCompanyPK, dtMessages), Boolean) = False Then
                                blnResult = False
                            End If
                    End Select

                    ' The form closes only when these saves succeeded. Closing this way
                    ' does not run btnClose_Click, so the regular items are kept.
                    If blnResult = True Then
                        Me.Close()
                    Else
                        MessageBox.Show("The invoicing details could not be saved.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else

                End If

            End If

        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Handle billing option radio button change and set form level variable for use during appointing billing model to company
    ''' record.
    ''' </summary>
    ''' <param name="vblnBillingPriceList"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SwapBillingRadioButtons(ByVal vblnBillingPriceList As Boolean)
        ' The two billing radio buttons sit in separate panels, so WinForms treats them as
        ' separate groups and will not uncheck one when the other is chosen. This method unchecks
        ' the other one by hand and moves the grey (238, 238, 238) highlight to the chosen panel.
        Dim blnResult As Boolean = True

        Try

            If vblnBillingPriceList = True Then
                rbStep1BillingFixed.Checked = False
                pnlStep1BillingFixedRB.BackColor = System.Drawing.Color.White
                rbStep1BillingPriceList.Checked = True
                pnlStep1BillingPriceListRB.BackColor = System.Drawing.Color.FromArgb(238, 238, 238)
            Else
                rbStep1BillingPriceList.Checked = False
                pnlStep1BillingPriceListRB.BackColor = System.Drawing.Color.White
                rbStep1BillingFixed.Checked = True
                pnlStep1BillingFixedRB.BackColor = System.Drawing.Color.FromArgb(238, 238, 238)
            End If

        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' User has selected a fixed price as the billing model
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rbBillingFixed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbStep1BillingFixed.Click
        ' Wired to Click rather than CheckedChanged, so the Checked changes made inside
        ' SwapBillingRadioButtons do not call it again.
        SwapBillingRadioButtons(False)
    End Sub

    ''' <summary>
    ''' User has selected a pricelist
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rbBillingPriceList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbStep1BillingPriceList.Click
        SwapBillingRadioButtons(True)
    End Sub

    ''' <summary>
    ''' Control Event: Step 2, VisibleChanged
    ''' It may be necessary to reload the form page the first time it is displayed and enable the user to select a billing model.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub pnlStep2_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlStep2.VisibleChanged
        Dim drEmployeePayFrequencyCount As spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow
        Dim dtEmployeePayFrequencyCount As spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable
        Dim LUPayFrequency As New clsLUPayFrequency

        dtEmployeePayFrequencyCount = New spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable

        Try

            If mblnPopulated = True Then
                If rbStep1BillingFixed.Checked = True Then

                    ' If the company has fixed fee billing then we need to load the fixed fee invoice control 
                    ' to enable the set of the fixed fee
                    pnlStep2FixedFee.Visible = True
                    ' pnlStep2FixedFee and pnlStep2SeperatePriceList share the same position on
                    ' the page, so only one of them may be visible at a time.
                    pnlStep2SeperatePriceList.Visible = False
                    pnlStep2SinglePriceList.Visible = False

                    ' Set the model based on the selection...
                    mlngenmBillingModel = BillingModel.FixedFee

                Else

                    ' If the company is on price list then we need to load the our screen controls to 
                    ' collect the price list and if applicable the option to set a seperate price list
                    ' for monthly and weekly employees
                    pnlStep2FixedFee.Visible = False

                    ' Set the model based on the selection...
                    mlngenmBillingModel = BillingModel.SinglePriceList

                    If CType(LUPayFrequency.GetEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany(mlngFKCompany, _
                                                                                                     dtEmployeePayFrequencyCount), Boolean) = True Then

                        drEmployeePayFrequencyCount = CType(dtEmployeePayFrequencyCount(0), _
                                                             spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow)

                        ' The separate weekly and monthly question is offered only when the
                        ' company has at least one monthly and at least one weekly employee. With
                        ' only one kind, a single list is enough.
                        If drEmployeePayFrequencyCount.lngMonthlyCount > 0 And _
                           drEmployeePayFrequencyCount.lngWeeklyCount > 0 Then

                            pnlStep2SeperatePriceList.Visible = True
                            pnlStep2SinglePriceList.Visible = False

                        Else

                            pnlStep2SeperatePriceList.Visible = False
                            pnlStep2SinglePriceList.Visible = True

                        End If

                    Else
                        ' If the count lookup fails, this falls back to the single price list
                        ' choice.
                        pnlStep2SeperatePriceList.Visible = False
                        pnlStep2SinglePriceList.Visible = True
                    End If
                End If
            End If
        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try
    End Sub

    ''' <summary>
    ''' Control Event: Step 3, VisibleChanged
    ''' It may be necessary to reload the form page the first time it is displayed and enable the user to select a billing model.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub pnlStep3_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlStep3.VisibleChanged
        Try
            If mblnPopulated = True Then

                ' Force the screen panels to not be visibile then decide which is to be visible following on 
                ' from what the user has indicated is their billing requirements
                pnlStep3MultiPriceList.Visible = False
                pnlStep3SinglePriceList.Visible = False

                ' If the company is on price list then we need to load the our screen controls to 
                ' collect the price list and if applicable the option to set a seperate price list
                ' for monthly and weekly employees
                If rbStep2MultiPriceListYes.Checked = True Then
                    ' The step 3 choice overwrites the model set on step 2. CompleteWizard still
                    ' reads the radio buttons directly when it saves.
                    mlngenmBillingModel = BillingModel.MultiPriceList
                    pnlStep3MultiPriceList.Visible = True

                Else
                    mlngenmBillingModel = BillingModel.SinglePriceList
                    pnlStep3SinglePriceList.Visible = True
                End If
            End If
        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try
    End Sub

    ''' <summary>
    ''' Update the fixed fee question with the selected invoice frequency
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboStep2InvoiceFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStep2InvoiceFrequency.SelectedIndexChanged
        lblStep2FixedFeeValue.Text = "What is your {frequency} fee for this customer?".Replace("{frequency}", cboStep2InvoiceFrequency.Text)

    End Sub

    ''' <summary>
    ''' Add or Edit price lists; call the 'Manage Price Lists' form.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAddPriceList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep3MultiMonthlyAdd.Click, _
                                                                                                           btnStep3MultiWeeklyAdd.Click, _
                                                                                                           btnStep3PriceListAdd.Click
        Dim frmPriceListBand As New frmManagePriceListBands


        Try
            With frmPriceListBand

                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' explicitly.
                .ShowDialog()
                .Dispose()

            End With

            ' Reloading the combos also preselects the most popular price list again, which
            ' replaces any price list chosen on step 3 before the dialog opened.
            PopulatePriceLists()

        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try
    End Sub

    Private Sub btnStep4AddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep4AddItem.Click
        Dim frmSRI As New frmSelectRegularItem

        Try
            With frmSRI
                .FKCompany = mlngFKCompany

                ' As with the price list dialog, the form is disposed by hand after ShowDialog
                ' returns.
                .ShowDialog()
                .Dispose()

            End With

            PopulateDGV()

        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try

    End Sub

    Private Sub btnStep4EditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep4EditItem.Click
        Dim frmSRI As New frmSelectRegularItem
        Dim dt As New tblCompanyRegularChargeDataTable



        Try

            If dgvInvoices.SelectedRows.Count > 0 Then

                ' The index is captured before the dialog opens because PopulateDGV rebuilds the
                ' rows. Passing it back reselects the same position.
                Dim intSelectedRow As Integer = dgvInvoices.SelectedRows(0).Index

                With frmSRI
                    .FKCompany = mlngFKCompany
                    .PKCompanyRegularCharge = CType(dgvInvoices.SelectedRows(0).Cells(dt.lngPKCompanyRegularChargeColumn.ColumnName).Value, Integer)
                    .ShowDialog()
                    .Dispose()

                End With

                PopulateDGV(intSelectedRow)
            End If

        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try
    End Sub

    Private Sub btnStep4RemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep4RemoveItem.Click

        Dim objCCR As New clsCompanyRegularCharge
        Dim dt As New tblCompanyRegularChargeDataTable
        Dim intPKCCR As Integer
        Dim frmQuestion As New frmDisplayQuestion

        Try
            If dgvInvoices.SelectedRows.Count > 0 Then

                With frmQuestion
                    .strFormTitle = "Are you sure?"
                    .strMessage = "Are you sure you want to delete this regular item?"
                    .strHyperlink = ""
                    .ShowDialog()

                    If .blnResult = True Then
                        ' The row is deleted from the database first. The grid is then reloaded
                        ' from the database by PopulateDGV.
                        objCCR.DeleteCompanyRegularChargeRow(CType(dgvInvoices.SelectedRows(0).Cells(dt.lngPKCompanyRegularChargeColumn.ColumnName).Value, Integer))
                        dgvInvoices.Rows.RemoveAt(dgvInvoices.SelectedRows(0).Index)
                        PopulateDGV()
                    End If
                    .Dispose()
                End With


            End If
        Catch exEX As Exception
            gobjMessage.DisplayExceptionError(exEX)
        End Try
    End Sub

    ''' <summary>
    ''' Validate to ensure that numbers are entered into the discount field
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtStep5DiscountAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStep5DiscountAmount.KeyPress
        ' Control characters are allowed so that Backspace and clipboard shortcuts still reach the
        ' box. Any text that still does not convert is rejected when the wizard saves.
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or (e.KeyChar = ".") Or Char.IsControl(e.KeyChar))
    End Sub

#End Region
End Class
