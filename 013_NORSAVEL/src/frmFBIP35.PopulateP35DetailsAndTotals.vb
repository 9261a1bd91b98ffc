' Loads, defaults and derives the P35 end-of-year figures on this form, and runs a test
' submission. PopulateSections fills the section combo. Choosing a section once Populated is set
' shows its description, makes that section current and rebuilds the company list from the
' companies the user can view. SetDefaultValues writes zero amounts and default answers.
' PopulateP35Details overwrites them from a stored P35Detail record and EOY totals, sharing
' mcolP35Details and mblnP35DetailExist. PopulateTotals then derives the summary boxes from those
' text boxes, so the boxes must hold numbers first; TestTransmitTest saves the form, builds the
' XML and hands it to frmFBIMain.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations



Imports VELRERIX
Imports GovGateway
Imports MSXML2


Partial Friend Class frmFBIP35
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------------------------------
    Private Function PopulateP35Details(ByVal vlngPKCompany As Integer) As Boolean
        '-------------------------------------------------------------------------------------------------------------------
        'Purpose : Get details about the company. Default may not be any.
        'Inputs  : None
        '
        'Returns : True if P35 details exist for the company.  False otherwise
        '
        '-------------------------------------------------------------------------------------------------------------------

        On Error GoTo PROC_ERR
        ' A new collection is made on each call, so values selected for an earlier company are not
        ' reused here.
        mcolP35Details = New clsP35Details
        Dim curAmount As Double
        Dim curExpenses As Double
        Dim objEOYTotals As clsEoytotals
        Dim objEOYTotal As clsEOYTotal

        ' Only the first P35Detail record is read. When the select finds none, the text boxes and
        ' options keep whatever they already held, such as the defaults written by
        ' SetDefaultValues.
        If gobjVELRERIX.TorteTecSelectEntityByFK("P35Detail", "Company", vlngPKCompany, mcolP35Details) Then

            ' Each stored amount goes through FormatString with the same pattern that
            ' PopulateTotals and the check below read back with CDbl.
            txtSSPRecovered.Text = FormatString(mcolP35Details.Item(1).SSPRecovered, "################0.00")
            txtSMPRecovered.Text = FormatString(mcolP35Details.Item(1).SMPRecovered, "################0.00")
            txtSMPCompensation.Text = FormatString(mcolP35Details.Item(1).SMPCompensation, "################0.00")
           
            txtOSPPRecovered.Text = FormatString(mcolP35Details.Item(1).OSPPRecovered, "################0.00")
            txtOSPPCompensation.Text = FormatString(mcolP35Details.Item(1).OSPPCompensation, "################0.00")

            txtASPPRecovered.Text = FormatString(mcolP35Details.Item(1).ASPPRecovered, "################0.00")
            txtASPPCompensation.Text = FormatString(mcolP35Details.Item(1).ASPPCompensation, "################0.00")

            txtSAPRecovered.Text = FormatString(mcolP35Details.Item(1).SAPRecovered, "################0.00")
            txtSAPCompensation.Text = FormatString(mcolP35Details.Item(1).SAPCompensation, "################0.00")


            txtTotalNICs.Text = FormatString(mcolP35Details.Item(1).TotalNICs, "################0.00")
            txtTotalTax.Text = FormatString(mcolP35Details.Item(1).TotalTax, "################0.00")
            txtTotalTaxandNic.Text = FormatString(mcolP35Details.Item(1).TotalTaxandNIC, "################0.00")
            txtSLoanDed.Text = FormatString(mcolP35Details.Item(1).TotalSLoan, "################0.00")
            txtTotalPaid.Text = FormatString(mcolP35Details.Item(1).TaxNIAlreadyPaid, "################0.00")
            txtTaxAdvance.Text = FormatString(mcolP35Details.Item(1).TaxAdvance, "################0.00")
            txtSSPSMPFunding.Text = FormatString(mcolP35Details.Item(1).StatutoryFunding, "################0.00")
            txtCISDeductions.Text = FormatString(mcolP35Details.Item(1).CISDeductions, "################0.00")
            txtIncentive.Text = FormatString(mcolP35Details.Item(1).IncentivePayment, "################0.00")
            txtSubContractors.Text = FormatString(mcolP35Details.Item(1).SubContractorDeductions, "################0.00")

            ' Each yes/no flag maps onto a pair of radio buttons: the _0 button is checked for
            ' True and the _1 button for False.
            If mcolP35Details.Item(1).P14Enclosed = True Then
                _optP14Enclosed_0.Checked = True
            Else
                _optP14Enclosed_1.Checked = True
            End If

            If mcolP35Details.Item(1).P11DDue = True Then
                _optP11D_0.Checked = True
            Else
                _optP11D_1.Checked = True
            End If

            ' A zero or negative part count is shown as 0.
            If mcolP35Details.Item(1).NoParts > 0 Then
                txtNoParts.Text = mcolP35Details.Item(1).NoParts
            Else
                txtNoParts.Text = 0
            End If

            If mcolP35Details.Item(1).FreeOfTaxPayments = True Then
                _optFreeOfTaxPayments_0.Checked = True
            Else
                _optFreeOfTaxPayments_1.Checked = True
            End If

            If mcolP35Details.Item(1).ExpensesorBenefits = True Then
                _optExpensesorBenefits_0.Checked = True
            Else
                _optExpensesorBenefits_1.Checked = True
            End If

            If mcolP35Details.Item(1).EmpOutOfUK = True Then
                _optEmpOutOfUK_0.Checked = True
            Else
                _optEmpOutOfUK_1.Checked = True
            End If

            If mcolP35Details.Item(1).EmpOutOfUKIsInc = True Then
                _optEmpOutOfUKIsInc_0.Checked = True
            Else
                _optEmpOutOfUKIsInc_1.Checked = True
            End If

            If mcolP35Details.Item(1).EmpPaidtoThirdParty = True Then
                _optEmpPaidtoThirdParty_0.Checked = True
            Else
                _optEmpPaidtoThirdParty_1.Checked = True
            End If

            If mcolP35Details.Item(1).EmpPaidtoThirdPartyIsInc = True Then
                _optEmpPaidtoThirdPartyIsInc_0.Checked = True
            Else
                _optEmpPaidtoThirdPartyIsInc_1.Checked = True
            End If

            If mcolP35Details.Item(1).ServicePayments = True Then
                _optServicePayments_0.Checked = True
            Else
                _optServicePayments_1.Checked = True
            End If

            If mcolP35Details.Item(1).ServicePaymentsIsInc = True Then
                _optServicePaymentsIsInc_0.Checked = True
            Else
                _optServicePaymentsIsInc_1.Checked = True
            End If

            ' The flag is kept on the form as well as being returned below.
            mblnP35DetailExist = True
        Else
            mblnP35DetailExist = False

        End If

        'Loop through the EOY totals to get the totals already paid and for sub contractors
        objEOYTotals = New clsEoytotals
        ' Every EOYTotal row for the company is summed: IRPayments into curExpenses and
        ' SubContractorPayments into curAmount. Both start at 0, so finding no rows leaves both at
        ' 0.
        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, objEOYTotals) Then
            For Each objEOYTotal In objEOYTotals.CollectionObj
                With objEOYTotal
                    'POPULATE CERTAIN EOY Summary ADDITIONS
                    '
                    curExpenses = curExpenses + .IRPayments
                    curAmount = curAmount + .SubContractorPayments


                End With
            Next
        End If
        'EOY TOtals is the Summary Total so always use if necessary

        If CDbl(txtTotalPaid.Text) = 0 Then
            ' The sums replace the two boxes only while the already-paid box reads zero. A stored
            ' non-zero TaxNIAlreadyPaid therefore wins, and its stored SubContractorDeductions is
            ' kept too. For example, paid 0.00 with EOY rows of 300 and 200 IRPayments shows
            ' 500.00.
            txtTotalPaid.Text = FormatString(curExpenses, "################0.00")
            txtSubContractors.Text = FormatString(curAmount, "################0.00")

        End If

        ' True only when the P35Detail select above succeeded.
        PopulateP35Details = mblnP35DetailExist

        '-------------------------------------------------------------------------------------------------------------------------------

PROC_EXIT:


        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        ' An error whose source is the bare project name, compared case-insensitively, is
        ' relabelled with this method's name and then raised again to the caller. Errors from any
        ' other source pass through with their source unchanged.
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "frmFBI.PopulateP35Details"
        objError.Raise(objError.Number, objError.Source, objError.Description)
        objError = Nothing
        GoTo PROC_EXIT


    End Function

    Private Function PopulateSections() As Boolean

        On Error GoTo PROC_ERR
        Dim colFields As Collection
        Dim mobjSection As VELRERIX.clsSection
        Dim blnOK As Boolean

        PopulateSections = False

        mcolSections = New clsSections
        colFields = New Collection
        colFields.Add("strSection")


        mobjSection = New clsSection

        ' Sections are read with all fields and sorted ascending on the strSection field.
        blnOK = gobjVELRERIX.TorteTecSelectEntities("Section", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, mcolSections, colFields, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderAscending)

        ' This select result is replaced further down, so the function returns True whenever no
        ' error occurs.
        PopulateSections = blnOK

        With cboSection
            .Items.Clear()

            ' Each combo item keeps the section's primary key as its ID, which
            ' cboSection_SelectedIndexChanged reads back.
            If mcolSections.Count > 0 Then
                For Each mobjSection In mcolSections.CollectionObj
                    .Items.Add(New DataItem(mobjSection.PKSection, mobjSection.Section))
                Next
            End If
        End With

        PopulateSections = True

PROC_EXIT:

        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        ' Same relabel-and-raise handling as in PopulateP35Details.
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "frmFBI.PopulateSections"
        objError.Raise(objError.Number, objError.Source, objError.Description)
        objError = Nothing
        GoTo PROC_EXIT

    End Function
    Private Sub cboSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.SelectedIndexChanged
        '------------------------------------------------------------------------------------------------------------------------------------------------
        'Purpose : Get the descripition for the sectino and show it in the text box - txtDescription.
        '------------------------------------------------------------------------------------------------------------------------------------------------

        On Error GoTo PROC_ERR

        Dim strDescription As String
        Dim objItem As DataItem
        strDescription = ""

        ' Nothing happens while Populated is False, so selection changes made before then leave
        ' the description and company list alone.
        If Populated = True Then


            ' SelectedIndex is -1 when nothing is selected; reading that item raises an error,
            ' which the handler below displays.
            objItem = cboSection.Items.Item(cboSection.SelectedIndex)
            SetSectionDescription(objItem.ID, strDescription)
            txtDescription.Text = strDescription

            ' The section is made current before PopulateCompanyList runs, so the list is rebuilt
            ' after the section change has been recorded.
            Call SetNewCurrentSection(objItem.ID)

            PopulateCompanyList()

        End If

PROC_EXIT:

        Exit Sub

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        ' As an event handler this has no caller to pass the error to, so the error is shown to
        ' the user instead of being raised.
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "frmFBI.cboSection_Click"
        DisplayErrorMessage(Err)
        objError = Nothing
        GoTo PROC_EXIT


    End Sub
    Private Sub PopulateCompanyList()
        '----------------------------------------------------------------------------------------------------------------------------------------------------------
        'Purpose : Fill the company list with the companies the user can view.
        '
        'Inputs  : None
        '          
        'Returns : Nothing
        '
        '----------------------------------------------------------------------------------------------------------------------------------------------------------

        On Error GoTo PROC_ERR

        Dim objCompany As VELRERIX.clsCompany
        Dim lngCompanySelectIndex As Integer
        Dim lngIndex As Integer
        Dim objEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys
        Dim lblnCompanyToRemainEnabled As Boolean
        Dim savcursor As System.Windows.Forms.Cursor

        ' The cursor in use is saved so it can be put back once the list is built.
        savcursor = System.Windows.Forms.Cursor.Current


        'List Companies for the Section
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        'Fix Commentary SS410 - filling list box with only visible companies
        mcolCompanys.Clear()


        'Fix Commentary SS410 - filling list box with only visible companies
        lblnCompanyToRemainEnabled = ReturnCompaniesUserCanView(mcolCompanys)

        ' lngCompanySelectIndex holds a company primary key, not a list position; -1 means the
        ' current company was not met.
        lngCompanySelectIndex = -1
        lngIndex = -1

        With lstCompany
            .Items.Clear()

            ' A company is listed only if its tax office and PAYE reference are unique, its
            ' EOYStatus is not "S", employees can be selected for it, and it is not RTI enabled.
            For Each objCompany In mcolCompanys.CollectionObj

                'Fix for SS410 - now only show companies available to user.
                'Fix for IREVREP-314 use unique tax office and tax refs only
                If IsTaxOfficePAYEUnique(objCompany.FKTaxDistrict, objCompany.TaxRef) = True Then
                    '    'Fix commentary list is also showing EOY complete companies
                    If objCompany.EOYStatus <> "S" Then

                        'Check structure level rights of user
                        objEmployeesForCompanys = New VELRERIX.clsEmployeesForCompanys
                        ' A False result from this selection leaves the company out.
                        If gobjVELRERIX.TorteTecSelectEmployeesForCompany(objCompany.PKCompany, True, objEmployeesForCompanys) Then

                            'Fix for IREVREP-624 after clrAutocheck is active, dont load RTI companies
                            If objCompany.RTIEnabled = True Then
                            Else

                                'IREVREP-1732 - if code turned on then show in the client code.
                                If gobjGlobalData.CompanyClientCode And Len(objCompany.ClientNumber) > 0 Then
                                    ' When the global client-code setting is on and the company
                                    ' has a client number, that number is shown; otherwise the
                                    ' company name is shown. In both cases the item ID is the
                                    ' company key.
                                    .Items.Add(New DataItem(objCompany.PKCompany, objCompany.ClientNumber))
                                Else
                                    .Items.Add(New DataItem(objCompany.PKCompany, objCompany.CompanyName))
                                End If

                            End If
                            lngIndex += 1

                            ' The current company is matched by primary key.
                            If objCompany.PKCompany = gobjGlobalData.CurrentCompany.PKCompany Then
                                lngCompanySelectIndex = objCompany.PKCompany

                            End If

                        End If

                    End If

                End If

            Next

            ' With no match the first entry is selected, and a single entry is selected outright.
            ' Otherwise the entry whose ID equals the noted key is looked up. An empty list leaves
            ' nothing selected.
            If .Items.Count > 0 Then
                If lngCompanySelectIndex = -1 Then
                    .SelectedIndex = 0
                Else
                    If .Items.Count = 1 Then
                        .SelectedIndex = 0
                    Else
                        .SelectedIndex = GetListIndexFromItemDataListBox(lstCompany, lngCompanySelectIndex)
                    End If
                End If
            End If
        End With

        ' Puts back the cursor saved at the start.
        System.Windows.Forms.Cursor.Current = savcursor


PROC_EXIT:

        Exit Sub

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "frmFBI.PopulateCompanyList"
        objError.Raise(objError.Number, objError.Source, objError.Description)
        objError = Nothing
        GoTo PROC_EXIT


    End Sub

    Private Function SetDefaultValues() As Boolean
        '--------------------------------------------------------------------------------------------------------------------------------------------------------------------
        'Purpose : Set the default values of the return.
        'Inputs  : None
        '
        'Returns : False
        '
        '--------------------------------------------------------------------------------------------------------------------------------------------------------------------

        On Error GoTo PROC_ERR
        Dim blnNoAddressdetails As Boolean
        Dim intIndex As Integer
        Dim objP38 As VELRERIX.clsP38A
        Dim objP38ACorrelationIDs As VELRERIX.clsP38ACorrelationIDs
        Dim lobjP38As As VELRERIX.clsP38As

        ' For any return type other than the P35 part, the five tax-year labels are moved up to
        ' the top of the parts frame.
        If gobjGlobalData.FBIType <> qgFBIType.qgFBIP35Part Then

            lblTaxYear1.Top = fraNoParts.Top
            lblTaxYear2.Top = fraNoParts.Top
            lblTaxYear3.Top = fraNoParts.Top
            lblTaxYear4.Top = fraNoParts.Top
            lblTaxYear5.Top = fraNoParts.Top
        End If

        For intIndex = 0 To 4
            ' Each label gets "Tax Year", a line break and the tax year text from the main
            ' window's combo; every pass of the loop writes the same values.
            lblTaxYear1.Text = "Tax Year " & vbCrLf & frmMDI.cboTaxYear.Text
            lblTaxYear2.Text = "Tax Year " & vbCrLf & frmMDI.cboTaxYear.Text
            lblTaxYear3.Text = "Tax Year " & vbCrLf & frmMDI.cboTaxYear.Text
            lblTaxYear4.Text = "Tax Year " & vbCrLf & frmMDI.cboTaxYear.Text
            lblTaxYear5.Text = "Tax Year " & vbCrLf & frmMDI.cboTaxYear.Text


        Next intIndex

        ' P14 enclosed defaults to yes only for the full and complete return type; P11D due
        ' defaults to no.
        If gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete Then
            _optP14Enclosed_0.Checked = True
        Else
            _optP14Enclosed_1.Checked = True

        End If

        _optP11D_1.Checked = True


        lobjP38As = New clsP38As
        ' P38A forms count as due when any P38A record for the current company holds content.
        ' Content means an address line, an NI number, positive total pay, a surname, a section,
        ' or a correlation ID record not marked Blank. The first such record stops the scan.
        If gobjVELRERIX.TorteTecSelectEntityByFK("P38A", "Company", gobjGlobalData.CurrentCompany.PKCompany, lobjP38As) Then
            blnNoAddressdetails = True
            For Each objP38 In lobjP38As.CollectionObj

                If Len(objP38.Address1) > 0 Then
                    blnNoAddressdetails = False
                    Exit For
                End If

                If Len(objP38.NINumber) > 0 Then
                    blnNoAddressdetails = False
                    Exit For
                End If

                If objP38.TotalPay > 0 Then
                    blnNoAddressdetails = False
                    Exit For
                End If

                If Len(objP38.Surname) > 0 Then
                    blnNoAddressdetails = False
                    Exit For
                End If


                If Len(objP38.Section) > 0 Then
                    blnNoAddressdetails = False
                    Exit For
                End If

                ' A correlation record that cannot be selected counts as blank, so the scan moves
                ' on to the next P38A record.
                objP38ACorrelationIDs = New clsP38ACorrelationIDs
                If gobjVELRERIX.TorteTecSelectEntity("P38ACorrelationID", objP38.FKP38ACorrelationID, objP38ACorrelationIDs) Then
                    If objP38ACorrelationIDs.Item(1).Blank = False Then
                        blnNoAddressdetails = False
                        Exit For
                    End If
                End If
            Next

            ' The two answers are set opposite to each other. Content found gives P38A due yes and
            ' form for everyone no; an all-empty set gives the reverse.
            If blnNoAddressdetails = False Then
                _optP38ADue_0.Checked = True
                _optFormForEveryone_1.Checked = True
            Else
                _optP38ADue_1.Checked = True
                _optFormForEveryone_0.Checked = True
            End If

        Else
            ' Having no P38A records at all gives the same answers as an all-empty set.
            _optFormForEveryone_0.Checked = True
            _optP38ADue_1.Checked = True
        End If

        ' Each remaining yes/no question defaults to no.
        _optFreeOfTaxPayments_1.Checked = True
        _optExpensesorBenefits_1.Checked = True
        _optEmpOutOfUK_1.Checked = True
        _optEmpOutOfUKIsInc_1.Checked = True
        _optEmpPaidtoThirdParty_1.Checked = True
        _optEmpPaidtoThirdPartyIsInc_1.Checked = True
        _optServicePayments_1.Checked = True
        _optServicePaymentsIsInc_1.Checked = True

        ' Amounts are reset to numeric text, so the later CDbl reads in PopulateTotals and
        ' PopulateP35Details get a number.
        txtTotalNICs.Text = "0.00"
        txtTotalTax.Text = "0.00"
        txtSLoanDed.Text = "0.00"
        txtNoParts.Text = "0"
        txtTotalTaxandNic.Text = "0.00"
        txtTaxAdvance.Text = "0.00"
        txtSubContractors.Text = "0.00"

        txtSSPRecovered.Text = "0.00"
        txtSMPRecovered.Text = "0.00"
        txtSMPCompensation.Text = "0.00"

        txtASPPRecovered.Text = "0.00"
        txtASPPCompensation.Text = "0.00"

        txtOSPPRecovered.Text = "0.00"
        txtOSPPCompensation.Text = "0.00"

        txtSAPRecovered.Text = "0.00"
        txtSAPCompensation.Text = "0.00"

        txtTotalPaid.Text = "0.00"
        txtTaxAdvance.Text = "0.00"
        txtSSPSMPFunding.Text = "0.00"
        txtCISDeductions.Text = "0.00"
        txtIncentive.Text = "0.00"
        txtSubContractors.Text = "0.00"
        txtTotalTaxandNic.Text = "0.00"


PROC_EXIT:

        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "frmFBI.SetDefaultValues"
        objError.Raise(objError.Number, objError.Source, objError.Description)
        objError = Nothing
        GoTo PROC_EXIT
    End Function

    Private Function PopulateTotals() As Boolean
        '----------------------------------------------------------------------------------------------------------------------------------------------------------
        'Purpose : To populate the main totals arriving from the database / form
        '
        'Inputs  : 
        'Returns : False
        '
        '----------------------------------------------------------------------------------------------------------------------------------------------------------
        On Error GoTo PROC_ERR

        ' An empty incentive box is set to 0 because CDbl cannot convert empty text. The other
        ' boxes get no such step, so they must already hold numbers, or the conversion error is
        ' raised to the caller.
        If txtIncentive.Text = "" Then
            txtIncentive.Text = "0"
        End If

        ' Each total is written to its box and then read back from that box by a later line, so
        ' these lines must stay in this order. Example: tax 1000, advance 0 and NICs 500 give box
        ' 8 as 1000.00 and tax plus NIC as 1500.00.
        txtTotalTaxBox8.Text = FormatString(CDbl((txtTotalTax.Text)) + CDbl((txtTaxAdvance.Text)), "################0.00")
        txtTotalTaxandNic.Text = FormatString(CDbl((txtTotalNICs.Text)) + CDbl((txtTotalTaxBox8.Text)), "################0.00")

        ' With a student loan deduction of 100, the example's box 11 becomes 1600.00.
        txtTotalbox11.Text = FormatString(CDbl((txtTotalTaxandNic.Text)) + CDbl((txtSLoanDed.Text)), "################0.00")


        ' Statutory recoveries add all nine recovered and compensation boxes for SSP, SMP, OSPP,
        ' ASPP and SAP; in the example, say they total 200.
        txtStatutoryPaymentsRec.Text = FormatString(CDbl((txtSSPRecovered.Text)) + CDbl((txtSMPRecovered.Text)) + CDbl((txtSMPCompensation.Text)) + CDbl((txtOSPPRecovered.Text)) + CDbl((txtASPPCompensation.Text)) + CDbl((txtASPPRecovered.Text)) + CDbl((txtOSPPCompensation.Text)) + CDbl((txtSAPRecovered.Text)) + CDbl((txtSAPCompensation.Text)), "################0.00")

   
        ' Funding already received is taken off the recoveries; with 0 funding, box 21 is 200.00.
        txtTotalBox21.Text = FormatString(CDbl((txtStatutoryPaymentsRec.Text)) - CDbl((txtSSPSMPFunding.Text)), "################0.00")

        ' Box 22 is box 11 less box 21: 1600 - 200 gives 1400.00.
        txtTotalBox22.Text = FormatString(CDbl((txtTotalbox11.Text)) - CDbl((txtTotalBox21.Text)), "################0.00")

        ' Subcontractor deductions are then added: 1400 + 50 gives 1450.00.
        txtAmountPayableforYear.Text = FormatString(CDbl((txtTotalBox22.Text)) + CDbl((txtSubContractors.Text)), "################0.00")

        ' Amounts already paid and the incentive payment are subtracted: 1450 - 1000 - 0 gives
        ' 450.00. The result can go negative.
        txtNowPayable.Text = FormatString(CDbl((txtAmountPayableforYear.Text)) - CDbl((txtTotalPaid.Text)) - CDbl((txtIncentive.Text)), "################0.00")

        ' CIS deductions come off last: 450 - 50 gives 400.00.
        txtRevisedAmount.Text = FormatString(CDbl((txtNowPayable.Text)) - CDbl((txtCISDeductions.Text)), "################0.00")
PROC_EXIT:
        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "frmFBI.PopulateTotals"
        objError.Raise(objError.Number, objError.Source, objError.Description)
        objError = Nothing
        GoTo PROC_EXIT

    End Function


    Private Sub TestTransmitTest()
        '----------------------------------------------------------------------------------------------------------------------------------------------------------
        'Purpose : Deals with saving options etc to a user for FBI part c.
        '
        '
        'Inputs  : None
        '
        'Returns : Nothing
        '
        '----------------------------------------------------------------------------------------------------------------------------------------------------------

        On Error GoTo PROC_ERR

        Dim objFBIRegistrations As VELRERIX.clsFBIRegistrations
        Dim objgovData As clsGovTalkData
        Dim objDOMDoc As MSXML2.DOMDocument30 = Nothing
        Dim objDOMEL As MSXML2.IXMLDOMElement = Nothing
        Dim objGovMsg As clsGovTalkMessage
        Dim lngKeyID As Integer
        Dim lstrServiceName As String = ""

        Dim lintCount As Integer
        Dim frmFBIMain As frmFBIMain

        objgovData = Nothing
        ' The test flag is set first and stays set even when the method exits early below.
        gobjGlobalData.FBITest = True

        ' A True result from AbortCheck ends the method before anything is saved or the form is
        ' closed.
        If AbortCheck(False, chkMultiSelect.Checked) Then
            Exit Sub
        End If


        ' The summary NIC, tax and student loan figures are copied as text from the form into
        ' global data before the save.
        gobjGlobalData.SummaryTotalNIC = txtTotalNICs.Text


        gobjGlobalData.SummaryP14Tax = txtTotalTax.Text


        gobjGlobalData.SummaryStudentLoan = txtSLoanDed.Text


        ' If the save action fails, the form closes and no XML is built.
        If ModificationActions(qgModificationActionEnum.qgModificationActionSave) = False Then
            Me.Close()
            Exit Sub
        End If


        ' The P14 part takes its unique ID from the form, and both the P14 and P35 parts take the
        ' current company's name. Any other type clears the unique ID and leaves mstrCompany as it
        ' was.
        If gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Then
            gobjGlobalData.UniqueID = txtUniqueID.Text
            mstrCompany = gobjGlobalData.CurrentCompany.CompanyName
        Else
            If gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part Then
                mstrCompany = gobjGlobalData.CurrentCompany.CompanyName
            Else
                gobjGlobalData.UniqueID = ""
            End If
        End If


        ' The checkbox decides whether global data marks the message as Test or Live.
        If chkTestInLive.CheckState = CheckState.Checked Then
            gobjGlobalData.TestMessage = "Test"
        Else
            gobjGlobalData.TestMessage = "Live"
        End If


        ' Only a True result from BuildXMLFile leads on to frmFBIMain; in both cases this form is
        ' closed.
        If BuildXMLFile(objDOMDoc, objgovData, lngKeyID, lstrServiceName, mlngCurrentCompany, mstrCompany, chkMultiSelect.Checked, lintCount) = True Then

            Me.Close()
            objFBIRegistrations = New VELRERIX.clsFBIRegistrations

            ' The first FBIRegistration record supplies the header for the GovTalk data. With no
            ' records, objgovData stays Nothing and objDOMDoc keeps its current value.
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objFBIRegistrations) Then
                objgovData = New clsGovTalkData

                PrepHeader(objgovData, objFBIRegistrations.Item(1), gobjGlobalData.FBIType, mlngCurrentCompany)

                objGovMsg = New clsGovTalkMessage
                ' The message is initialised with the document as it stands, before the document
                ' variable is replaced just below.
                objGovMsg.Initialise(objgovData, objDOMEL, objDOMDoc)

                ' The document passed on to frmFBIMain is a new one loaded from a fixed XML file
                ' in the XML folder beside the application.
                objDOMDoc = New MSXML2.DOMDocument30Class()

                objDOMDoc.load(My.Application.Info.DirectoryPath & "\XML\EOY Answerpak 4.xml")

            End If

            frmFBIMain = New frmFBIMain


            With frmFBIMain

                .CompanyName_Renamed = mstrCompany
                .PKCompany = mlngCurrentCompany
                .xdocGovTalk = objDOMDoc
                .GovTalkData = objgovData
                ' ShowDialog is modal, so the reference is dropped only after frmFBIMain closes.
                .ShowDialog()


            End With
            frmFBIMain = Nothing

        Else
            Me.Close()

        End If


PROC_EXIT:

        Exit Sub

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "frmFBI.TransmitTest"
        ' Errors here are shown to the user rather than raised to a caller.
        DisplayErrorMessage(Err)
        objError = Nothing
        GoTo PROC_EXIT


    End Sub

End Class
