Option Strict Off
Option Explicit On

Imports BRASAVEL
Imports TelreNia1718
Imports DORVAVO.Datasets
Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Extended

Imports Microsoft.Office.Interop
Imports NORMEVEX
Imports GalneRen.Generic
Imports GalneRen.Payroll
Imports GalneRen.Pension
Imports GalneRen.clsGeneric
Imports NorteTor.NEST

Partial Public Class frmNESTNewEmployer
    Inherits System.Windows.Forms.Form


    ''***************************************************************
    ''' Form setup etc
    ''***************************************************************

    Private Function Initialise() As Object

        ' This always returns True; failures are reported through gobjMessage, not through the
        ' return value.
        Dim blnResult As Boolean = True

        Try

            Call DisplayFormIcon(Me)

            Call Populate()

            Call EnableControls()

            ' The handlers have to be attached before the user can reach step 6 and start the
            ' worker.
            Call BackgroundWorkerSetup()

            Call NavigateWizard(GalneRen.Payroll.Enums.WizardNavigation.Initialise)

        Catch xe As Exception

            Call gobjMessage.DisplayExceptionError(xe)

        End Try

        Return blnResult

    End Function

    Private Function Populate() As Object

        Dim blnResult As Boolean = True

        Dim objComboBox As New NORMEVEX.clsComboBox
        Dim lstTitles As New List(Of String)
        Dim dtmStagingDate As Date

        Dim lstAlphaIDs As New List(Of GalneRen.clsGeneric.clsGenericKeyDataAlphaID)
        Dim lstPaymentFrequency As New List(Of String)
        Try

            ' Nest requires a list of numbers

            ' get a list of numbers.

            ' nest have a sort of strange way of calculating new employers at 1 January each year.

            ' If you submit on say 1 Jan 2015, the pre-population of numbers will probably be too low for your company as it will have been based on previous years (pre auto-enrolment rules kick in).
            ' Just beware of this, make sure they approve of any increases beforehand, and/or phone up NEST to forewarn them to lift the max allowed numbers (something like that).
            ' If you submit on the following day, your company will be treated exactly the same as all the other companies who submitted 1 Jan 2016

            ' The above applies only to Jan as this period creates a large spike - other months are treated separately.

            ' As of 2019, new system in place. 
            ' At given point of time, Nest will store various no. of workers 3 times each; historical (this year and last year) and projected (based on to-hand info in previous year end)
            ' E.g, for Nov 2018, nest will store 2018 actual Nov workers, 2018 projected Nov workers, 2019 actual Nov workers, 2019 projected Nov workers, 2020 actual Nov workers and  2020 projected Nov workers. Theoritically, this should satisfy various different business acumens
            ' New section is downloaded via excel, read into list of records, validated and used as below. 

            objComboBox.cboControl = cboNumberOfWorkers
            objComboBox.PopulateNESTNumberOfWorkersInScheme(objComboBox)
            objComboBox.SetNESTNumberOfWorkersInSchemeValue(objComboBox, gobjGlobalData.CurrentCompany.PKCompany)


            ' Setup contact.
            lstTitles.Add("Mr")
            lstTitles.Add("Mrs")
            lstTitles.Add("Miss")
            lstTitles.Add("Ms")
            lstTitles.Add("Dr")
            objComboBox.cboControl = cboTitle
            objComboBox.Populate(objComboBox, lstTitles)

            'Nest require a drop down list to populate in the Earnings Basis 
            'Nest supports different code types, but we are only concerned with the below:

            'QE - Qualifying Earnings
            'T1 - Pensionable earnings using a tier 1 certificate
            'T2 - Pensionable earnings using a tier 2 certificate
            'T3 - Total earnings using a tier 3 certificate

            Dim objAlphaID As clsGenericKeyDataAlphaID
            objAlphaID = New clsGenericKeyDataAlphaID("QE", "Qualifying Earnings")
            lstAlphaIDs.Add(objAlphaID)
            objAlphaID = New clsGenericKeyDataAlphaID("T1", "Pensionable earnings using a tier 1 certificate")
            lstAlphaIDs.Add(objAlphaID)
            objAlphaID = New clsGenericKeyDataAlphaID("T2", "Pensionable earnings using a tier 2 certificate")
            lstAlphaIDs.Add(objAlphaID)
            objAlphaID = New clsGenericKeyDataAlphaID("T3", "Total earnings using a tier 3 certificate")
            lstAlphaIDs.Add(objAlphaID)

            'Nest require a drop down list to populate in the PayRollPersonel
            'Nest supports different paydates, but we are only concerned with the below:

            lstPaymentFrequency.Add("Monthly")
            lstPaymentFrequency.Add("Weekly")
            lstPaymentFrequency.Add("Fortnightly")
            lstPaymentFrequency.Add("Four Weekly")
            lstPaymentFrequency.Add("Tax Weekly")
            lstPaymentFrequency.Add("Tax Monthly")
            objComboBox.cboControl = cboPaymentPayFrequency
            objComboBox.Populate(objComboBox, lstPaymentFrequency)

            'Nest require a drop down list to populate in the Non-PAYE (pension amount) basis
            objComboBox.cboControl = cboEarningsBasis
            ' Unlike the plain string lists, this combo holds code and description pairs.
            objComboBox.Populate(objComboBox, lstAlphaIDs)

            ' Setup drop down for countries.
            objComboBox.cboControl = cboCountry
            objComboBox.PopulateCountries(objComboBox)
            ' This is the default; PopulateAEContact overwrites it with the contact's country when
            ' a contact is found.
            cboCountry.Text = "United Kingdom"

            ' Populate Payment Due Basis (Relative), 1 to 22, combobox.
            ' ("1 D after end of the Pay Reference Period.")
            objComboBox.cboControl = cboDaysAfterEndPeriod
            objComboBox.PopulateIncrementingValue(objComboBox, 1, 22)
            ' Selects the first value as the default, which is 1 day when the list starts at 1.
            If cboDaysAfterEndPeriod.Items.Count > 0 Then
                cboDaysAfterEndPeriod.SelectedIndex = 0
            End If

            ' Populate Company Info
            Call PopulateCompanyInfo()

            ' authentication details
            Call PopulateAuthenticationDetails()

        Catch xe As Exception

            Call gobjMessage.DisplayExceptionError(xe)

        End Try

        Return blnResult

    End Function


    Private Function PopulateCompanyInfo() As Boolean

        Dim blnResult As Boolean = True

        Dim objCompany As New BRASAVEL.clsTaxDistrict
        Dim objPayFrequency As New BRASAVEL.clsLUPayFrequency

        Dim rowPayFrequency As dstLUPayFrequency.tblLUPayFrequencyRow
        Dim rowTaxDistrict As dstTaxDistrict.tblTaxDistrictRow

        Dim dtmStagingDate As Date
        Dim dtTaxDistrict As New dstTaxDistrict.tblTaxDistrictDataTable
        Dim dtPayFrequency As New dstLUPayFrequency.tblLUPayFrequencyDataTable

        Dim strTaxDistrictName As String = ""

        Dim strPayFrequency As String

        Try

            ' Company info
            lblCompanyName.Text = gobjGlobalData.CurrentCompany.CompanyName

            ' Summary Company info
            lblSumCompanyName.Text = gobjGlobalData.CurrentCompany.CompanyName

            ' PAYE reference
            blnResult = objCompany.GetTaxDistrictRow(gobjGlobalData.CurrentCompany.FKTaxDistrict, dtTaxDistrict)
            If dtTaxDistrict.Rows.Count > 0 Then

                rowTaxDistrict = dtTaxDistrict.Rows(0)

                If Not rowTaxDistrict.IsstrTaxDistrictNull Then

                    strTaxDistrictName = rowTaxDistrict.strTaxDistrict

                    ' The reference is shown as the district name and the company tax reference,
                    ' joined by "/".
                    lblPayeReference.Text = strTaxDistrictName & "/" & gobjGlobalData.CurrentCompany.TaxRef


                    ' Summary PAYE reference
                    lblSumPAYERef.Text = strTaxDistrictName & "/" & gobjGlobalData.CurrentCompany.TaxRef

                End If


            End If

            ' A missing tax reference, a blank district or the "(None)" district blanks the label,
            ' and CheckPAYEReference treats a blank label as "no PAYE reference". When the
            ' district row is missing or null, strTaxDistrictName stays empty, so this also blanks
            ' it.
            If (gobjGlobalData.CurrentCompany.TaxRef = "" Or strTaxDistrictName = "" Or strTaxDistrictName = "(None)") Then
                lblPayeReference.Text = ""
            End If

            ' Check if there is no PAYE reference
            Call CheckPAYEReference()


            ' Staging Date

            ' Set this now to the company setup staging date
            ' Only default the staging date if this date is not yet populated
            If gobjGlobalData.CurrentCompany.DutyStart > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then

                mdtmStagingDate = gobjGlobalData.CurrentCompany.DutyStart

            Else

                ' Start with the 1st of the current month
                dtmStagingDate = New Date(Now.Year, Now.Month, 1)

                mdtmStagingDate = dtmStagingDate

            End If


            'Give the dtp a value without triggering the Value Mid Change event
            mblnValueMidChange = True
            dtpStagingDate.Value = mdtmStagingDate
            mblnValueMidChange = False


            ' Populate the auto-enrolment contact
            Call PopulateAEContact()

            If objPayFrequency.GetLUPayFrequencyRow(gobjGlobalData.CurrentCompany.FKLUPayFrequency, dtPayFrequency) Then
                rowPayFrequency = dtPayFrequency.Rows(0)
                strPayFrequency = rowPayFrequency.strPayFrequency

                ' Only "2-weekly", "4-weekly" and "Weekly" are matched; any other stored frequency
                ' falls through to Monthly or Tax Monthly. The Tax variants are used only when the
                ' pay reference period is aligned to the tax period.
                If strPayFrequency = "2-weekly" Then
                    cboPaymentPayFrequency.Text = "Fortnightly"


                ElseIf strPayFrequency = "4-weekly" Then
                    cboPaymentPayFrequency.Text = "Four Weekly"

                ElseIf strPayFrequency = "Weekly" Then
                    If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod = True Then
                        cboPaymentPayFrequency.Text = "Tax Weekly"
                    Else
                        cboPaymentPayFrequency.Text = "Weekly"
                    End If
                Else
                    If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod = True Then
                        cboPaymentPayFrequency.Text = "Tax Monthly"
                    Else
                        cboPaymentPayFrequency.Text = "Monthly"
                    End If
                End If

            End If


        Catch xe As Exception

            Call gobjMessage.DisplayExceptionError(xe)

        End Try

        Return blnResult

    End Function

    Private Function PopulateAEContact()

        'Declare objects
        Dim rowPerson As dstPerson.tblPersonRow
        Dim rowTitle As dstLUTitle.tblLUTitleRow

        Dim objPerson As New BRASAVEL.clsPerson
        Dim dtPerson As New dstPerson.tblPersonDataTable

        Dim objTitle As New BRASAVEL.clsLUTitle
        Dim dtTitle As New dstLUTitle.tblLUTitleDataTable

        Dim objHelper As New clsNestHelper.clsMethods

        Dim strNESTTitle As String = ""

        Try

            ' TALMEVIK is contacting NEST, Name and Details from TALMEVIK

            'Get the contact info
            Dim blnResult As Boolean = objPerson.GetPersonForCompanyByContactType(GalneRen.Generic.Enums.ContactType.AutoEnrolment, gobjGlobalData.CurrentCompany.PKCompany, dtPerson)

            If blnResult Then

                ' Only the first contact row is used when several are returned.
                rowPerson = dtPerson.Rows(0)

                blnResult = objTitle.GetLUTitleRow(rowPerson.lngFKLUTitle, dtTitle)
                If blnResult Then

                    rowTitle = dtTitle.Rows(0)

                    ' Convert TALMEVIK Title to NEST Title.

                    Call objHelper.ConvertTALMEVIKTitleToNESTTitle(rowTitle.strTitle, strNESTTitle)

                    cboTitle.Text = strNESTTitle

                End If

                txtForename.Text = rowPerson.strForenames
                txtSurname.Text = rowPerson.strSurname

                txtAddress1.Text = rowPerson.strAddress1
                txtAddress2.Text = rowPerson.strAddress2

                ' Nest Address 4 from TALMEVIK Address 4.
                txtCity.Text = rowPerson.strAddress4

                txtPostCode.Text = rowPerson.strPostCode

                cboCountry.Text = rowPerson.strCountry


                txtEmailAddress.Text = rowPerson.strWorkEmailAddress
                txtTelephone.Text = rowPerson.strTelephoneNumber


            End If

        Catch xe As Exception

            Call gobjMessage.DisplayExceptionError(xe)

        End Try

    End Function

    'this populates username and password provided while createing new account
    Private Function PopulateAuthenticationDetails() As Object

        Dim blnResult As Boolean = True

        'Declare objects
        Dim objAccounts As New BRASAVEL.clsAccount
        Dim dtAccount As New dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable

        Dim rowAccount As dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyRow

        Try

            ' Get the account
            If objAccounts.GetRowsByAccountTypeForCompany(gobjGlobalData.CurrentCompany.PKCompany, GalneRen.Payroll.Enums.AccountType.NEST, dtAccount) Then

                ' Only the first account row is used when the company has more than one.
                rowAccount = dtAccount.Rows(0)
                txtAuthUsername.Text = rowAccount.strUsername
                txtAuthPassword.Text = rowAccount.strPassword

            End If


        Catch xe As Exception
            Call gobjMessage.DisplayExceptionError(xe)
        End Try

        Return blnResult

    End Function
    'background worker setup

    Private Function BackgroundWorkerSetup()

        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True

        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True

        ' This is called once, from Initialise; each call adds another set of handlers, so a
        ' second call would run each handler twice per event.
        AddHandler bw.DoWork, AddressOf bw_Work
        AddHandler bw.ProgressChanged, AddressOf bw_Progress
        AddHandler bw.RunWorkerCompleted, AddressOf bw_Completed

        Return True

    End Function
    Private Function EnableControls() As Object

        Dim blnResult As Boolean = True

        Try

            ' The handlers are called directly, with these controls as sender, so the dependent
            ' controls start in the state those handlers set for each chosen option.
            Call PaymentDueBasisRadioControl(radPaymentDueSpecificDays, New System.EventArgs)
            Call radPaymentDueSpecificDayControl(radPaymentDueSpecificDayAfterPRP, New System.EventArgs)
            ' Day 22 is filled in as the starting specific day, and BuildObject sends it whenever
            ' the box is not empty.
            txtPaymentDueSpecificDayOnDay.Text = "22"
            Call ContributionLevelControl(radContLevelBasic, New System.EventArgs)


        Catch xe As Exception

            Call gobjMessage.DisplayExceptionError(xe)

        End Try

        Return blnResult

    End Function

    ''***************************************************************
    ''' Standard Control Procedures
    ''***************************************************************

    Private Sub frmNESTNewEmployer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        Call Initialise()

    End Sub

    Private Sub btnNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNext.Click

        Call NavigateWizard(GalneRen.Payroll.Enums.WizardNavigation.Next)

    End Sub

    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBack.Click

        Call NavigateWizard(GalneRen.Payroll.Enums.WizardNavigation.Back)

    End Sub

    Private Function NavigateWizard(ByVal qgWizardAction As GalneRen.Payroll.Enums.WizardNavigation) As Boolean

        Dim objDesign As New NORMEVEX.Design.clsDesign

        Dim lstMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim objNestHelper As New NorteTor.NEST.clsNestHelper.clsMethods

        Dim strResponse1 As String = ""

        Dim objNESTNewEmployer As New NorteTor.NEST.NESTSetupNewEmployerFormData.clsNESTSetupNewEmployerFormData
        Dim objEncryption As New GalneRen.Generic.clsEncryption
        Dim encoded As String
        Dim objParameters As Object()

        Try

            If (qgWizardAction = GalneRen.Payroll.Enums.WizardNavigation.Initialise) Then


                ' Show only the first panel.

                pnlStep1.Visible = True
                pnlStep2.Visible = False
                pnlStep3.Visible = False
                pnlStep4.Visible = False
                pnlStep5.Visible = False
                pnlStep6.Visible = False
                btnBack.Visible = False


                Me.LoadingPanel.Visible = False

            ElseIf qgWizardAction = GalneRen.Payroll.Enums.WizardNavigation.Next Then

                ' The current step is whichever panel is Visible, so every branch has to leave
                ' exactly one step panel visible; the first visible panel in this chain wins.
                If pnlStep1.Visible = True Then

                    ' Assuming All Good
                    If objDesign.ValidateControl(pnlStep1) Then

                        ' move onto next step.
                        ' Get and Setup Company Details Page

                        ' Set the header text
                        lblHeaderSubTitle.Text = "Company Details"

                        pnlStep1.Visible = False
                        pnlStep2.Visible = True
                        pnlStep3.Visible = False
                        pnlStep4.Visible = False
                        pnlStep5.Visible = False
                        pnlStep6.Visible = False
                        btnBack.Visible = True

                    End If

                ElseIf pnlStep2.Visible = True Then

                    ' "And" evaluates both operands, so CheckPAYEReference always runs and
                    ' refreshes the panel colour even when ValidateControl has already failed.
                    If objDesign.ValidateControl(pnlStep2) And CheckPAYEReference() = True Then

                        ' move onto next step.
                        lblHeaderSubTitle.Text = "Primary Contact Information"


                        pnlStep1.Visible = False
                        pnlStep2.Visible = False
                        pnlStep3.Visible = True
                        pnlStep4.Visible = False
                        pnlStep5.Visible = False
                        pnlStep6.Visible = False

                    End If

                ElseIf pnlStep3.Visible = True Then


                    ' With "And", all three checks always run, so the email and postcode checks
                    ' are both evaluated even when an earlier check fails.
                    If objDesign.ValidateControl(pnlStep3) And CheckEmail() = True And CheckPostcode() = True Then

                        ' move onto next step.
                        lblHeaderSubTitle.Text = "Pension Scheme Details"

                        pnlStep1.Visible = False
                        pnlStep2.Visible = False
                        pnlStep3.Visible = False
                        pnlStep4.Visible = True
                        pnlStep5.Visible = False
                        pnlStep6.Visible = False

                    End If
                ElseIf pnlStep4.Visible = True Then

                    If objDesign.ValidateControl(pnlStep4) Then

                        ' move onto next step.
                        lblHeaderSubTitle.Text = "Pension Scheme Contributions"

                        pnlStep1.Visible = False
                        pnlStep2.Visible = False
                        pnlStep3.Visible = False
                        pnlStep4.Visible = False
                        pnlStep5.Visible = True
                        pnlStep6.Visible = False

                    End If

                ElseIf pnlStep5.Visible = True Then

                    If objDesign.ValidateControl(pnlStep5) Then

                        ' move onto next step.
                        lblHeaderSubTitle.Text = "Submission Summary"

                        pnlStep1.Visible = False
                        pnlStep2.Visible = False
                        pnlStep3.Visible = False
                        pnlStep4.Visible = False
                        pnlStep5.Visible = False
                        pnlStep6.Visible = True

                        ' The Next button doubles as the submit button on the summary step; going
                        ' Back from step 6 resets its text.
                        btnNext.Text = "Submit to NEST"

                        Call BuildSummaryPage()

                    End If

                ElseIf pnlStep6.Visible = True Then

                    If objDesign.ValidateControl(pnlStep6) Then

                        ' submit to NEST
                        btnNext.Visible = False
                        ' Both navigation buttons are hidden so nothing can be pressed again while
                        ' the submission runs.
                        btnBack.Visible = False

                        Me.LoadingPanel.Visible = True
                        Me.LoadingPanel.Message1 = "Submitting to Nest..."


                        pnlStep1.Visible = False
                        pnlStep2.Visible = False
                        pnlStep3.Visible = False
                        pnlStep4.Visible = False
                        pnlStep5.Visible = False
                        pnlStep6.Visible = False


                        ' RunWorkerAsync throws if the worker is already running, so a second
                        ' submit is skipped while one is in progress; the step panels stay hidden
                        ' in that case.
                        If (Not bw.IsBusy = True) Then

                            Me.LoadingPanel.Visible = True
                            Me.LoadingPanel.MessagePanelVisible = True

                            ' encode the username and password
                            encoded = clsEncryption.EncodeUsernamePassword(txtAuthUsername.Text, txtAuthPassword.Text)


                            ' The form data is copied out of the controls here, on the UI thread,
                            ' before the worker starts, so the worker gets a snapshot and never
                            ' needs to touch the controls itself.
                            If BuildObject(objNESTNewEmployer) Then

                                'setup the parameters - note different types so bundle as object
                                objParameters = New Object() {objNESTNewEmployer, encoded}
                                bw.RunWorkerAsync(objParameters)
                            Else
                                Me.LoadingPanel.Visible = False
                                pnlStep6.Visible = True
                                btnNext.Visible = True
                                btnBack.Visible = True
                            End If
                        End If

                    End If

                End If

            ElseIf qgWizardAction = GalneRen.Payroll.Enums.WizardNavigation.Back Then


                If pnlStep2.Visible = True Then

                    ' Back to Getting Started
                    lblHeaderSubTitle.Text = "Getting Started"

                    pnlStep1.Visible = True
                    pnlStep2.Visible = False
                    pnlStep3.Visible = False
                    pnlStep4.Visible = False
                    pnlStep5.Visible = False
                    pnlStep6.Visible = False


                    ' There is no earlier step than step 1, so Back is hidden again, as it is on
                    ' Initialise.
                    btnBack.Visible = False

                ElseIf pnlStep3.Visible = True Then


                    ' Back to Company Details
                    lblHeaderSubTitle.Text = "Company Details"

                    pnlStep1.Visible = False
                    pnlStep2.Visible = True
                    pnlStep3.Visible = False
                    pnlStep4.Visible = False
                    pnlStep5.Visible = False
                    pnlStep6.Visible = False

                ElseIf pnlStep4.Visible = True Then

                    ' Back to the Contact Info
                    lblHeaderSubTitle.Text = "Primary Contact Information"

                    pnlStep1.Visible = False
                    pnlStep2.Visible = False
                    pnlStep3.Visible = True
                    pnlStep4.Visible = False
                    pnlStep5.Visible = False
                    pnlStep6.Visible = False

                ElseIf pnlStep5.Visible = True Then

                    ' Back to the Scheme Details
                    lblHeaderSubTitle.Text = "Pension Scheme Detail"

                    pnlStep1.Visible = False
                    pnlStep2.Visible = False
                    pnlStep3.Visible = False
                    pnlStep4.Visible = True
                    pnlStep5.Visible = False
                    pnlStep6.Visible = False


                ElseIf pnlStep6.Visible = True Then
                    ' Back to the Scheme Contributions
                    lblHeaderSubTitle.Text = "Pension Scheme Contributions"

                    pnlStep1.Visible = False
                    pnlStep2.Visible = False
                    pnlStep3.Visible = False
                    pnlStep4.Visible = False
                    pnlStep5.Visible = True
                    pnlStep6.Visible = False


                    btnNext.Text = "Next >>"
                    btnNext.Visible = True

                    Me.LoadingPanel.Visible = False

                ElseIf Me.LoadingPanel.Visible = True Then
                    ' Back to the Scheme Contributions
                    lblHeaderSubTitle.Text = "Pension Scheme Contributions"

                    pnlStep1.Visible = False
                    pnlStep2.Visible = False
                    pnlStep3.Visible = False
                    pnlStep4.Visible = False
                    pnlStep5.Visible = True
                    pnlStep6.Visible = False


                    btnNext.Text = "Next >>"
                    btnNext.Visible = True

                    Me.LoadingPanel.Visible = False

                End If


            End If

        Catch xe As Exception

            Call gobjMessage.DisplayExceptionError(xe)

        End Try


    End Function

    Private Function BuildSummaryPage() As Boolean

        Dim blnResult As Boolean = True
        Try

            With Me

                ' Company Details page
                .lblSumStagingDate.Text = (.dtpStagingDate.Value).ToString("dd/MM/yyyy")
                .lblSumNumberOfWorkers.Text = .cboNumberOfWorkers.Text

                .lblSumTitle.Text = .cboTitle.Text
                .lblSumForename.Text = .txtForename.Text
                .lblSumSurname.Text = .txtSurname.Text
                .lblSumAddress1.Text = .txtAddress1.Text
                .lblSumAddress2.Text = .txtAddress2.Text
                .lblSumTownOrCity.Text = .txtCity.Text
                .lblSumCountry.Text = .cboCountry.Text
                .lblSumPostCode.Text = .txtPostCode.Text
                .lblSumEmailAddress.Text = .txtEmailAddress.Text
                .lblSumTelephone.Text = .txtTelephone.Text

                .lblSumGroupName.Text = .txtGroupName.Text
                .lblSumEarningsBasis.Text = .cboEarningsBasis.Text


                If .radPaymentDueDefault.Checked = True Then
                    .lblSumDueDateBasis.Text = "NEST Default"

                ElseIf .radPaymentDueRelativeDays.Checked = True Then
                    ' For example, a selected value of 5 shows "5 days after the end of the Pay
                    ' Reference Period."
                    .lblSumDueDateBasis.Text = .cboDaysAfterEndPeriod.Text + " days after the end of the Pay Reference Period."
                ElseIf .radPaymentDueSpecificDays.Checked = True Then
                    .lblSumDueDateBasis.Text = .txtPaymentDueSpecificDayOnDay.Text + " of the month"
                End If


                If .radContLevelBasic.Checked = True Then
                    .lblSumContributionLevel.Text = "Basic - The legal minimum"

                Else
                    ' This is display text only; what is sent is blnLegalMinimumConts = False.
                    .lblSumContributionLevel.Text = "Enhanced - Use legal rates of 1st October 2018 straight away"
                End If

            End With

        Catch xe As Exception

            Call gobjMessage.DisplayExceptionError(xe)

        End Try
        Return blnResult

    End Function

    Private Function CheckPAYEReference()

        Dim blnResult As Boolean = True

        Try

            ' A blank label means no PAYE reference. The panel is tinted red and False is
            ' returned, which keeps the wizard on step 2; otherwise the normal background is
            ' restored.
            If Me.lblPayeReference.Text = "" Then
                Me.pnlCompanyDetails.BackColor = Color.FromArgb(253, 209, 209)
                blnResult = False
            Else
                Me.pnlCompanyDetails.BackColor = System.Drawing.Color.WhiteSmoke
            End If

        Catch xe As Exception

            Call gobjMessage.DisplayExceptionError(xe)

        End Try

        Return blnResult

    End Function

    Private Function BuildObject(ByRef vobjNESTSetupNewEmployerData As NESTSetupNewEmployerFormData.clsNESTSetupNewEmployerFormData)

        Dim blnResult As Boolean = True

        Try

            vobjNESTSetupNewEmployerData.lngPKCompany = gobjGlobalData.CurrentCompany.PKCompany
            vobjNESTSetupNewEmployerData.dtmStagingDate = Me.dtpStagingDate.Value
            vobjNESTSetupNewEmployerData.strNumberOfWorkers = Me.cboNumberOfWorkers.Text
            vobjNESTSetupNewEmployerData.strContactTitle = Me.cboTitle.Text
            vobjNESTSetupNewEmployerData.strContactForename = Me.txtForename.Text
            vobjNESTSetupNewEmployerData.strContactSurname = Me.txtSurname.Text
            vobjNESTSetupNewEmployerData.strContactAddress1 = Me.txtAddress1.Text
            vobjNESTSetupNewEmployerData.strContactAddress2 = Me.txtAddress2.Text
            vobjNESTSetupNewEmployerData.strContactTownCity = Me.txtCity.Text
            vobjNESTSetupNewEmployerData.strContactCountry = Me.cboCountry.Text
            vobjNESTSetupNewEmployerData.strContactPostCode = Me.txtPostCode.Text
            vobjNESTSetupNewEmployerData.strContactEmailAddress = Me.txtEmailAddress.Text
            vobjNESTSetupNewEmployerData.strContactPhone = Me.txtTelephone.Text

            vobjNESTSetupNewEmployerData.strGroupName = Me.txtGroupName.Text
            ' SelectedValue is used rather than Text, so the value member set up by Populate is
            ' sent; the summary page shows the visible Text instead.
            vobjNESTSetupNewEmployerData.strEarningBasis = Me.cboEarningsBasis.SelectedValue


            'Nest require one of three dates to be selected (using Radiobuttons):
            ' - NEST Default
            ' - (relative to end of pay period)
            ' - (on fixed day of the month)

            If Me.radPaymentDueDefault.Checked = True Then
                vobjNESTSetupNewEmployerData.enmPaymentDueDateBasis = NESTSetupNewEmployerFormData.clsNESTSetupNewEmployerFormData.enmPaymentDueBasis.NESTDefault
            ElseIf Me.radPaymentDueRelativeDays.Checked = True Then
                vobjNESTSetupNewEmployerData.enmPaymentDueDateBasis = NESTSetupNewEmployerFormData.clsNESTSetupNewEmployerFormData.enmPaymentDueBasis.PRPRelativePostInvoice
            ElseIf Me.radPaymentDueSpecificDays.Checked = True Then
                vobjNESTSetupNewEmployerData.enmPaymentDueDateBasis = NESTSetupNewEmployerFormData.clsNESTSetupNewEmployerFormData.enmPaymentDueBasis.SpecificDayOfMonth ' latest Nest update has removed option for "Set number of "working days" after the end of the pay period" from here on.
            End If

            ' This is copied whichever due basis is selected, and so is the day of the month
            ' below; only enmPaymentDueDateBasis tells the receiver which of them applies.
            vobjNESTSetupNewEmployerData.intDaysAfterEndOfPeriod = Me.cboDaysAfterEndPeriod.Text 'can be number between 1 to 22
            ' When the box is empty, intDayOfMonth is left as it was on the object passed in.
            If Me.txtPaymentDueSpecificDayOnDay.Text <> "" Then
                vobjNESTSetupNewEmployerData.intDayOfMonth = Me.txtPaymentDueSpecificDayOnDay.Text
            End If
            ' blnOnPRPEnd follows its own radio button, whichever due basis is chosen.
            If Me.radPaymentDueSpecificDayOnPRP.Checked = True Then
                vobjNESTSetupNewEmployerData.blnOnPRPEnd = True
            Else
                vobjNESTSetupNewEmployerData.blnOnPRPEnd = False
            End If

            ' Every contribution choice other than Basic is sent as not the legal minimum.
            If Me.radContLevelBasic.Checked = True Then
                vobjNESTSetupNewEmployerData.blnLegalMinimumConts = True
            Else
                vobjNESTSetupNewEmployerData.blnLegalMinimumConts = False
            End If

            vobjNESTSetupNewEmployerData.strPaymentFrequency = Me.cboPaymentPayFrequency.Text


        Catch xe As Exception

            blnResult = False
            Call gobjMessage.DisplayExceptionError(xe)

        End Try

        Return blnResult

    End Function

End Class
