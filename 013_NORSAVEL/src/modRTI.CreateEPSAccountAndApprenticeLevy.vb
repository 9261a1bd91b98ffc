' Builds the Employer Payment Summary parts of a GovTalk XML document: a NoPaymentDates or
' PeriodOfInactivity date range, the company's HMRC bank account and the apprenticeship levy
' figures. Each public function creates nodes on the document passed in and appends them under the
' EPS element it is given, so the caller controls their order in the output. State is shared
' through gobjGlobalData: the date builders clear the EmpAllIndOnlySet and ApprenticeLevyOnlySet
' flags, CreateEPSApprenticeshipLevy sets ApprenticeLevyOnlySet again, and dates are copied into
' RTILogTotals for saving to the RTILog row. The levy builder calls
' ReturnSplitSchemeApprenticeLevy and then ReturnApprenticeLevyOverrideValues, so the overrides
' win over the summed figures. Errors are shown through DisplayErrorMessage, with the Err.Source
' renamed to the module and method.
Imports BRASAVEL
Imports DORVAVO
Imports DORVAVO.Datasets.Standard
Imports VELRERIX
Imports GalneRen.Generic
Imports System.Windows.Forms

Partial Module modRTI

    ''' <summary>
    ''' Appends NoPaymentDates with From and To children, then in Finally saves the EPS totals and
    ''' inactivity dates from RTILogTotals to the RTILog row vlngPKRTILog. The result is True unless
    ''' that row is found and the update returns False. An exception while building is shown but
    ''' does not change the result.
    ''' </summary>
    Public Function CreateNoPaymentDates(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleEPS As MSXML2.IXMLDOMElement, ByVal vlngPKCompany As Integer, ByVal vdtmDateFrom As Date, ByVal vdtmDateTo As Date, ByVal vlngPKRTILog As Integer) As Boolean
        Dim xeleNoPaymentDates As MSXML2.IXMLDOMElement = Nothing
        Dim xeleFrom As MSXML2.IXMLDOMElement = Nothing
        Dim xeleTo As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtDateFrom As MSXML2.IXMLDOMText = Nothing
        Dim xtxtDateTo As MSXML2.IXMLDOMText = Nothing
        Dim rblnOK As Boolean = True

        Try

            ' Both "only" flags are cleared on entry. CreateEPSApprenticeshipLevy can set
            ' ApprenticeLevyOnlySet back to True, so the final flag depends on which of these runs
            ' last.
            gobjGlobalData.EmpAllIndOnlySet = False
            gobjGlobalData.ApprenticeLevyOnlySet = False

            'EPS Checks 
            '-> EPS submissions have a different structure from EPSes submitted with an FPS and impose a number of other rules 

            '01/03/2017 RTI changes
            'NoPaymentDates element is now created under the EPS element

            xeleNoPaymentDates = rxdocGovTalk.createElement("NoPaymentDates")

            'Populate EPS NoPaymentDates with elements as detailed on Excel spreadsheet 
            If gobjGlobalData.EPSEarlierPeriodOfInactivity = True Then
                ' When an earlier period of inactivity is flagged, the global dates replace the
                ' parameters. Both the XML and the logged dates then come from gobjGlobalData, not
                ' from the caller.
                vdtmDateFrom = gobjGlobalData.EPSEarlierPOIFromDate
                vdtmDateTo = gobjGlobalData.EPSEarlierPOIToDate
            End If

            'From
            xeleFrom = rxdocGovTalk.createElement("From")
            ' The text nodes are created here but attached below, only after the container is
            ' already in the EPS element.
            xtxtDateFrom = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(vdtmDateFrom))

            'To
            xeleTo = rxdocGovTalk.createElement("To")
            xtxtDateTo = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(vdtmDateTo))

            ' NoPaymentDates is attached before it has children. DOM nodes are live references, so
            ' children appended afterwards still appear under EPS. If neither date node exists, an
            ' empty NoPaymentDates remains.
            rxeleEPS.appendChild(xeleNoPaymentDates)

            ' Each child is added only when its text node was created. The date is also copied to
            ' RTILogTotals so that the Finally block can save it.
            If Not xtxtDateFrom Is Nothing Then
                xeleFrom.appendChild(xtxtDateFrom)
                xeleNoPaymentDates.appendChild(xeleFrom)
                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.InactivityFromDate = CDate(vdtmDateFrom)
                End If
            End If

            If Not xtxtDateTo Is Nothing Then
                xeleTo.appendChild(xtxtDateTo)
                xeleNoPaymentDates.appendChild(xeleTo)
                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.InactivityToDate = CDate(vdtmDateTo)
                End If
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            End If
            DisplayErrorMessage(Err)
        Finally

            ' This runs even after an exception. It uses the totals gathered so far, including any
            ' EPS money totals set elsewhere. Nothing is saved when RTILogTotals is Nothing.
            If Not gobjGlobalData.RTILogTotals Is Nothing Then

                Dim pclsRTILogs As New clsRTILogs
                Dim pclsRTILog As VELRERIX.clsRTILog
                ' Only the first selected row is updated. rblnOK takes the update's result only
                ' when the select succeeds; otherwise it stays True.
                If gobjVELRERIX.TorteTecSelectEntity("RTILog", vlngPKRTILog, pclsRTILogs) Then
                    pclsRTILog = pclsRTILogs.Item(1)
                    With pclsRTILog
                        .EPSCISDedn = FormatString(gobjGlobalData.RTILogTotals.EPSCISDedn, "################0.00")
                        .EPSNICHol = FormatString(gobjGlobalData.RTILogTotals.EPSNICHol, "################0.00")
                        .EPSTotalCompensation = FormatString(gobjGlobalData.RTILogTotals.EPSTotalCompensation, "################0.00")
                        .EPSTotalRecovery = FormatString(gobjGlobalData.RTILogTotals.EPSTotalRecovery, "################0.00")
                        .InactivityFromDate = CDate(gobjGlobalData.RTILogTotals.InactivityFromDate)
                        .InactivityToDate = CDate(gobjGlobalData.RTILogTotals.InactivityToDate)

                    End With
                    rblnOK = gobjVELRERIX.TorteTecUpdateEntity("RTILog", pclsRTILog)
                End If

            End If

            CreateNoPaymentDates = rblnOK
        End Try

    End Function

    ''' <summary>
    ''' Same shape as CreateNoPaymentDates, but under a PeriodOfInactivity element. It always uses
    ''' the passed dates, with no earlier-period substitution. It returns False only when an
    ''' exception was caught.
    ''' </summary>
    Public Function CreatePeriodOfInactivity(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleEPS As MSXML2.IXMLDOMElement, ByVal vlngPKCompany As Integer, ByVal vdtmDateFrom As Date, ByVal vdtmDateTo As Date) As Boolean
        Dim xelePeriodOfInactivity As MSXML2.IXMLDOMElement = Nothing
        Dim xeleFrom As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtDateFrom As MSXML2.IXMLDOMText = Nothing
        Dim xeleTo As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtDateTo As MSXML2.IXMLDOMText = Nothing
        Dim rblnOK As Boolean = True

        Try

            gobjGlobalData.EmpAllIndOnlySet = False
            gobjGlobalData.ApprenticeLevyOnlySet = False

            xelePeriodOfInactivity = rxdocGovTalk.createElement("PeriodOfInactivity")

            'From
            xeleFrom = rxdocGovTalk.createElement("From")
            xtxtDateFrom = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(vdtmDateFrom))
            ' RTILogTotals gets the dates as soon as each text node exists, and again below after
            ' it is attached. Both assignments write the same value.
            If Not gobjGlobalData.RTILogTotals Is Nothing Then gobjGlobalData.RTILogTotals.InactivityFromDate = vdtmDateFrom

            'To
            xeleTo = rxdocGovTalk.createElement("To")
            xtxtDateTo = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(vdtmDateTo))
            If Not gobjGlobalData.RTILogTotals Is Nothing Then gobjGlobalData.RTILogTotals.InactivityToDate = vdtmDateTo

            ' The container is attached first, so an empty PeriodOfInactivity is left under EPS if
            ' neither date node was created.
            rxeleEPS.appendChild(xelePeriodOfInactivity)

            If Not xtxtDateFrom Is Nothing Then
                xeleFrom.appendChild(xtxtDateFrom)
                xelePeriodOfInactivity.appendChild(xeleFrom)
                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.InactivityFromDate = CDate(vdtmDateFrom)
                End If
            End If

            If Not xtxtDateTo Is Nothing Then
                xeleTo.appendChild(xtxtDateTo)
                xelePeriodOfInactivity.appendChild(xeleTo)
                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.InactivityToDate = CDate(vdtmDateTo)
                End If
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
            rblnOK = False

        Finally
            ' False after an error, otherwise True. This routine does not save the RTILog row;
            ' the dates are kept only in RTILogTotals.
            CreatePeriodOfInactivity = rblnOK
        End Try

    End Function


    ''' <summary>
    ''' Reads the HMRC bank account through CurrentCompany.FKBankAccountHMRC, not vlngPKCompany. It
    ''' builds the child nodes only when exactly one account row comes back. rblnOK is never set
    ''' False, so the result is True even after an error.
    ''' </summary>
    Public Function CreateEPSAccount(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleEPS As MSXML2.IXMLDOMElement, ByVal vlngPKCompany As Integer) As Boolean

        Dim xeleAccount As MSXML2.IXMLDOMElement = Nothing
        Dim xeleAccountHoldersName As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtAccountHoldersName As MSXML2.IXMLDOMText = Nothing
        Dim xeleAccountNo As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtAccountNo As MSXML2.IXMLDOMText = Nothing
        Dim xeleSortCode As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtSortCode As MSXML2.IXMLDOMText = Nothing
        Dim xeleBuildingSocRef As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtBuildingSocRef As MSXML2.IXMLDOMText = Nothing
        Dim pclsBankAccounts As clsBankAccounts
        Dim pclsLUBanks As clsLUBanks
        Dim pclsBankAccount As VELRERIX.clsBankAccount
        Dim pclsLUBank As VELRERIX.clsLUBank
        Dim rblnOK As Boolean = True

        Try

            xeleAccount = rxdocGovTalk.createElement("Account")
            pclsBankAccounts = New clsBankAccounts
            If gobjVELRERIX.TorteTecSelectEntity("BankAccount", gobjGlobalData.CurrentCompany.FKBankAccountHMRC, pclsBankAccounts) Then
                If pclsBankAccounts.Count = 1 Then
                    pclsBankAccount = pclsBankAccounts.Item(1)

                    xeleAccountHoldersName = rxdocGovTalk.createElement("AccountHoldersName")
                    ' The holder's name is cut to its first 28 characters. A 35-character name
                    ' loses its last 7.
                    xtxtAccountHoldersName = rxdocGovTalk.createTextNode(Left(pclsBankAccount.BankAccountName, 28))

                    xeleAccountNo = rxdocGovTalk.createElement("AccountNo")
                    xtxtAccountNo = rxdocGovTalk.createTextNode(pclsBankAccount.BankAccountNo)

                    pclsLUBanks = New clsLUBanks
                    ' The sort code comes from a separate LUBank lookup on the account's FKLUBank.
                    ' Without exactly one match, the SortCode node is left out.
                    If gobjVELRERIX.TorteTecSelectEntity("LUBank", (pclsBankAccount.FKLUBank), pclsLUBanks) Then
                        If pclsLUBanks.Count = 1 Then
                            pclsLUBank = pclsLUBanks.Item(1)
                            xeleSortCode = rxdocGovTalk.createElement("SortCode")
                            xtxtSortCode = rxdocGovTalk.createTextNode(pclsLUBank.BankSortCode)
                        End If
                    End If

                    ' BuildingSocRef is only built when a roll number is present.
                    If pclsBankAccount.BSocRollNo <> "" Then
                        xeleBuildingSocRef = rxdocGovTalk.createElement("BuildingSocRef")
                        xtxtBuildingSocRef = rxdocGovTalk.createTextNode(pclsBankAccount.BSocRollNo)
                    End If


                End If
            End If

            ' Not applies to the comparison, so Account is written only when details are not
            ' marked as sent and the bank is used for repayments. The lookup above runs
            ' regardless, so an account that was not found still gives an empty Account element
            ' here.
            If Not gobjGlobalData.CurrentCompany.BankAccountDetailsSentToHMRC = True And gobjGlobalData.CurrentCompany.UseBankForHMRCREpayments = True Then

                rxeleEPS.appendChild(xeleAccount)

                ' Children go in the fixed order AccountHoldersName, AccountNo, SortCode,
                ' BuildingSocRef, and each one whose text node is Nothing is skipped.
                If Not xtxtAccountHoldersName Is Nothing Then
                    xeleAccountHoldersName.appendChild(xtxtAccountHoldersName)
                    xeleAccount.appendChild(xeleAccountHoldersName)
                End If
                If Not xtxtAccountNo Is Nothing Then
                    xeleAccountNo.appendChild(xtxtAccountNo)
                    xeleAccount.appendChild(xeleAccountNo)
                End If
                If Not xtxtSortCode Is Nothing Then
                    xeleSortCode.appendChild(xtxtSortCode)
                    xeleAccount.appendChild(xeleSortCode)
                End If
                If Not xtxtBuildingSocRef Is Nothing Then
                    xeleBuildingSocRef.appendChild(xtxtBuildingSocRef)
                    xeleAccount.appendChild(xeleBuildingSocRef)
                End If

            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        Finally
            CreateEPSAccount = rblnOK
        End Try

    End Function


    ''' <summary>
    ''' Writes ApprenticeshipLevy only when rblnApprenticeLevySet is False and the claim status is
    ''' Claiming or ClaimingAndPaying. It sets the ByRef flag so later calls with the same variable
    ''' add nothing. The result is the value returned by GetCumulativeLevyAlreadyPaid, and False
    ''' when the block is skipped.
    ''' </summary>
    Public Function CreateEPSApprenticeshipLevy(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleEPS As MSXML2.IXMLDOMElement, ByVal vlngPKCompany As Integer, ByVal vintMonth As Integer, ByRef rblnApprenticeLevySet As Boolean) As Boolean

        Dim xeleApprenticeshipLevy As MSXML2.IXMLDOMElement = Nothing
        Dim xeleLevyDueYTD As MSXML2.IXMLDOMElement = Nothing
        Dim xeleAnnualAllce As MSXML2.IXMLDOMElement = Nothing
        Dim xeleTaxMonth As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtLevyDueYTD As MSXML2.IXMLDOMText = Nothing
        Dim xtxtAnnualAllce As MSXML2.IXMLDOMText = Nothing
        Dim xtxtTaxMonth As MSXML2.IXMLDOMText = Nothing
        Dim rblnOK As Boolean = False
        Dim dblApprenticeLevyAllowance As Double = 0
        Dim pclsApprenticeLevy As New clsApprenticeLevy
        Dim rdblCummulativeSupportDue As Double

        Dim dblApprenticeLevyCreditYTD As Double

        Dim pclsEOYTotal As New BRASAVEL.clsEOYTotal

        Try

            If rblnApprenticeLevySet = False Then
                'If already submitted to HMRC then no need to do any calculations
                If gobjGlobalData.CurrentCompany.enmApprenticeLevyClaimStatus = BRASAVEL.clsApprenticeLevy.enumApprenticeLevyClaimStatus.Claiming Or gobjGlobalData.CurrentCompany.enmApprenticeLevyClaimStatus = BRASAVEL.clsApprenticeLevy.enumApprenticeLevyClaimStatus.ClaimingAndPaying Then
                    'ApprenticeLevyDueYTD  = insert this from Excel spreadsheet for now 
                    'ApprenticeLevyAnnualAllowance  = insert this from Excel spreadsheet for now
                    'LevyDueYTD = returned from tblApprenticeLevy - ensure that Brought Forward Levy Paid is accounted for

                    dblApprenticeLevyAllowance = gobjGlobalData.CurrentCompany.ApprenticeLevyAllowance

                    ' The cumulative lookup gets vintMonth + 1, so month 5 queries 6. The credit
                    ' lookup below and the TaxMonth node use vintMonth itself.
                    rblnOK = pclsApprenticeLevy.GetCumulativeLevyAlreadyPaid(vlngPKCompany, vintMonth + 1, gobjGlobalData.CurrentCompany.BFApprenticeLevyPaid, rdblCummulativeSupportDue)

                    If pclsEOYTotal.GetApprenticeLevyCreditYTDByFKCompanyAndMonthNumber(vlngPKCompany, vintMonth, dblApprenticeLevyCreditYTD) Then
                        ' The YTD credit is subtracted and the difference is passed through
                        ' RoundDownToNearestPenny, then floored at zero. For example, 1000 due
                        ' with 1200 credit gives -200, stored as 0. If the credit lookup fails,
                        ' the cumulative figure is used unreduced.
                        rdblCummulativeSupportDue = clsMath.RoundDownToNearestPenny(rdblCummulativeSupportDue - dblApprenticeLevyCreditYTD)
                        If rdblCummulativeSupportDue < 0 Then
                            rdblCummulativeSupportDue = 0
                        End If
                    End If

                    'If this company has a PKCompany that matches FKCompany in tblSplitScheme, has the same PayeReference   and has the same AccountsOfficeRef
                    'and is has been scanned or manually selected, then FKCompany of the selected row is included in ApprenticeLevy calculation as well - CF and CY run for all months in year after Annual Allowance removed - latter applies to dblApprenticeLevyAllowance
                    'Returns company specific - will use values in tblSplitScheme in parameterised stored procedures 
                    ReturnSplitSchemeApprenticeLevy(rdblCummulativeSupportDue, dblApprenticeLevyAllowance, gobjGlobalData.CurrentCompany.PKCompany, vintMonth)

                    ' Runs after the split-scheme sums, so a positive override replaces the
                    ' combined total rather than just this company's share.
                    ReturnApprenticeLevyOverrideValues(rdblCummulativeSupportDue, dblApprenticeLevyAllowance, gobjGlobalData.CurrentCompany)


                    xeleApprenticeshipLevy = rxdocGovTalk.createElement("ApprenticeshipLevy")
                    ' The container is attached before its children, which follow in the order
                    ' LevyDueYTD, TaxMonth, AnnualAllce.
                    rxeleEPS.appendChild(xeleApprenticeshipLevy)

                    xeleLevyDueYTD = rxdocGovTalk.createElement("LevyDueYTD")
                    xtxtLevyDueYTD = rxdocGovTalk.createTextNode(FormatString(rdblCummulativeSupportDue, "################0.00"))
                    If Not xtxtLevyDueYTD Is Nothing Then
                        xeleLevyDueYTD.appendChild(xtxtLevyDueYTD)
                        xeleApprenticeshipLevy.appendChild(xeleLevyDueYTD)
                    End If

                    xeleTaxMonth = rxdocGovTalk.createElement("TaxMonth")
                    xtxtTaxMonth = rxdocGovTalk.createTextNode(CStr(vintMonth))
                    If Not xtxtTaxMonth Is Nothing Then
                        xeleTaxMonth.appendChild(xtxtTaxMonth)
                        xeleApprenticeshipLevy.appendChild(xeleTaxMonth)
                    End If

                    xeleAnnualAllce = rxdocGovTalk.createElement("AnnualAllce")
                    xtxtAnnualAllce = rxdocGovTalk.createTextNode(FormatString(dblApprenticeLevyAllowance, "################0.00"))
                    If Not xtxtAnnualAllce Is Nothing Then
                        xeleAnnualAllce.appendChild(xtxtAnnualAllce)
                        xeleApprenticeshipLevy.appendChild(xeleAnnualAllce)
                    End If

                    ' Both the caller's flag and the global one are set. A later call to either
                    ' date builder clears the global flag again.
                    rblnApprenticeLevySet = True
                    gobjGlobalData.ApprenticeLevyOnlySet = True

                End If
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        Finally
            CreateEPSApprenticeshipLevy = rblnOK
        End Try

    End Function


    ''' <summary>
    ''' Each override replaces its value only when it is greater than zero; zero or negative leaves
    ''' the calculated figure. With an allowance override of 5000 and a levy override of 0, the
    ''' allowance becomes 5000 and the levy due is unchanged.
    ''' </summary>
    Public Sub ReturnApprenticeLevyOverrideValues(ByRef rdblLevyDueYTD As Double, ByRef rdblApprenticeLevyAllowance As Double, ByVal objCompany As VELRERIX.clsCompany)

        Dim rblnOK As Boolean = False


        Try
            'OVERRIDES
            'If Override set in company file then use that in place of the Allowance amount and/or the calculated CummulativeSupportDue amount
            If objCompany.ApprenticeLevyAllowanceOverride > 0 Then
                rdblApprenticeLevyAllowance = objCompany.ApprenticeLevyAllowanceOverride
            End If
            If objCompany.ApprenticeLevyOverride > 0 Then
                rdblLevyDueYTD = objCompany.ApprenticeLevyOverride
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        End Try

    End Sub


    ''' <summary>
    ''' Adds to the ByRef totals for every other company listed in the comma-separated
    ''' RTIPKsOfCompaniesWithSameTaxRef. A Nothing or blank list changes nothing. Each listed PK
    ''' equal to vlngCurrentCompany is skipped, and a PK listed twice is added twice.
    ''' </summary>
    Public Sub ReturnSplitSchemeApprenticeLevy(ByRef rdblLevyDueYTD As Double, ByRef rdblApprenticeLevyAllowance As Double, ByVal vlngCurrentCompany As Integer, ByVal vintMonth As Integer)

        Dim rdblcurrentApprenticeLevyAllowance As Double = 0
        Dim rblnOK As Boolean = False
        Dim pclsEOYTotal As New BRASAVEL.clsEOYTotal

        Dim pclsApprenticeLevy As New clsApprenticeLevy
        Dim rdblCummulativeSupportDue As Double
        Dim dblApprenticeLevyCreditYTD As Double

        Dim pclsCompany As New BRASAVEL.clsCompany
        Dim pdstCompany As New dstCompany.tblCompanyDataTable

        Try

            If Not gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef Is Nothing Then
                If gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Trim.Length > 0 Then
                    Dim PKsOfCompaniesWithSameTaxRef() As String = gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Split(",")
                    Dim cntPK As Integer

                    For cntPK = 0 To PKsOfCompaniesWithSameTaxRef.Length - 1
                        ' A non-numeric entry makes CInt throw. The exception is shown, and
                        ' amounts added for earlier entries stay in the ByRef arguments.
                        Dim vlngPKCompany As Integer = CInt(PKsOfCompaniesWithSameTaxRef(cntPK))
                        If vlngPKCompany <> vlngCurrentCompany Then
                            rdblcurrentApprenticeLevyAllowance = 0
                            If pclsCompany.GetCompanyRow(vlngPKCompany, pdstCompany) Then
                                ' The allowance is reset to 0 before each lookup, so a company
                                ' whose row is not found adds nothing to the allowance. When
                                ' found, the first row is used.
                                rdblcurrentApprenticeLevyAllowance = pdstCompany(0).dblApprenticeLevyAllowance
                            End If

                            rblnOK = pclsApprenticeLevy.GetCumulativeLevyAlreadyPaid(vlngPKCompany, vintMonth + 1, gobjGlobalData.CurrentCompany.BFApprenticeLevyPaid, rdblCummulativeSupportDue)

                            ' The same credit subtraction, rounding and zero floor as in
                            ' CreateEPSApprenticeshipLevy are applied to each other company before
                            ' it is added.
                            If pclsEOYTotal.GetApprenticeLevyCreditYTDByFKCompanyAndMonthNumber(vlngPKCompany, vintMonth, dblApprenticeLevyCreditYTD) Then
                                rdblCummulativeSupportDue = clsMath.RoundDownToNearestPenny(rdblCummulativeSupportDue - dblApprenticeLevyCreditYTD)
                                If rdblCummulativeSupportDue < 0 Then rdblCummulativeSupportDue = 0
                            End If

                            rdblLevyDueYTD = rdblLevyDueYTD + rdblCummulativeSupportDue

                            rdblApprenticeLevyAllowance = rdblApprenticeLevyAllowance + rdblcurrentApprenticeLevyAllowance
                            ' The allowance is capped after each addition. For example, 10000 plus
                            ' another company's 8000 gives 18000, which is stored as 15000. The
                            ' current company's own allowance is not capped when no other company
                            ' is added.
                            If rdblApprenticeLevyAllowance > 15000 Then
                                rdblApprenticeLevyAllowance = 15000
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)

        End Try

    End Sub


End Module
