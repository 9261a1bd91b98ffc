Option Strict Off
Option Explicit On

imports Microsoft.VisualBasic.Compatibility
Imports VB=Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Partial Module modRTI

#region " Partial Module Variables and Constants "

#End Region

#Region " Partial Module Methods "

    Function CreateEPS( _
            ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
            ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
            ByVal vlngPKCompany As Long, _
            ByVal vlngFKLUPayFrequency As Long, _
            ByVal vlngPeriodStart As Long, _
            ByVal vlngPeriodEnd As Long, _
            ByRef rintValidationCount As Integer, _
            ByVal vlngPKRTILog As Integer, _
            ByVal vblnGlobalRTI As Boolean) _
            As Boolean
        'Purpose: To get the information for the Employer Payment Summary.
        'Parameters: rxdocGovTalk: Message Body.

        Const mstrModuleName As String = "modRTI.CreateEPS"

        Dim blnContinue As Boolean = True
        Dim blnNeedsSubmitting As Boolean = False
        Dim blnNoPaymentvalue As Boolean = False
        Dim blnMonthlyPayFrequency As Boolean = True
        Dim lobjEOYTotals As VELRERIX.clsEoytotals
        Dim ldblPrevMonthsEPSAmount As Double = 0
        Dim ldblPrevMonthsPaymentToHMRC As Double = 0
        Dim ldteStartFromDate As Date
        Dim ldteFromDate As Date
        Dim ldteToDate As Date
        Dim lintMonthNumber As Integer
        Dim lobjfrmCompany As frmCompany
        Dim lintTaxYear As Integer
        Dim lrstCompanyPayValues As ADODB.Recordset
        Dim lstrClientNumber As String = ""
        Dim lstrNoPaymentMessage As String = ""
        Dim mblnTooEarlytoSubmitInactivity As Boolean = False
        Dim blnPeriodOfInactivity As Boolean = False
        Dim blnFinalSubmission As Boolean = False
        Dim blnWereEarly As Boolean = False
        Dim blnEmpAllowSet As Boolean = False
        Dim RTI1Ints1AllowReportsSelected As Boolean = False
        Dim eleEPS As MSXML2.IXMLDOMElement

        Try

            'Change blncontinue to false so that, if an error occurs during the generation of the payment values, we won't create an EPS.
            blnContinue = False

            'What is the tax year parsed to CreateEPS?
            If gobjGlobalData.EPSTaxYear Is Nothing Then
                gobjGlobalData.EPSTaxYear = gobjGlobalData.TaxYear
            End If
            ' Takes the two-digit start year, so a tax year of 2014/2015 gives 14.
            ' SetEmploymentAllowanceIndicator compares this value with 14.
            lintTaxYear = Val(gobjGlobalData.EPSTaxYear.Substring(2, 2))


            ' These flags are cleared before the build so the Finally block only sees indicators
            ' written during this call.
            gobjGlobalData.EmpAllIndOnlySet = False
            gobjGlobalData.ApprenticeLevyOnlySet = False

            'Create the EmployerPaymentSummary node and append it to the rxeleIRenvelope element.
            eleEPS = rxdocGovTalk.createElement("EmployerPaymentSummary")
            ' The element is appended before validation, so the envelope holds an
            ' EmployerPaymentSummary element even when validation fails and False is returned.
            rxeleIRenvelope.appendChild(eleEPS)


            ' Plain And (not AndAlso) runs both validations every time, so rintValidationCount
            ' collects the failures of both checks even when the first one fails.
            If (Validate_RTI_Company_Related_Info(vlngPKCompany, rintValidationCount) And _
                    Validate_RTI_Field_ApprenticeLevyAllowance(vlngPKCompany, vlngPeriodEnd, "", rintValidationCount, True)) Then

                'Create EmployerRef Elements.
                CreateEmpRefs(rxdocGovTalk, eleEPS, vlngPKCompany)

                'Does this company's pay frequency fall into the month heading?
                blnMonthlyPayFrequency = WeeklyPaid(vlngFKLUPayFrequency)

                ' The flag holds the result of WeeklyPaid, so True means a week-based frequency
                ' whose period end is a week number that must be turned into a month.
                If blnMonthlyPayFrequency = True Then
                    'For weekly paid companies need to get the month number:
                    Call ReturnMonthFromWeekNo(vlngPeriodEnd, lintMonthNumber)
                Else
                    'else, (i.e. monthly and Quarterly paid companies) use the value of the Pay Period End field (month number)
                    lintMonthNumber = vlngPeriodEnd
                    ' Clamps the month so that period ends above 12 still map to the last month of
                    ' the tax year.
                    If lintMonthNumber > 12 Then lintMonthNumber = 12
                End If

                Call GetDateRangeFromMonthNumber(vlngPeriodStart, ldteFromDate, ldteToDate, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)
                ldteStartFromDate = ldteFromDate
                Call GetDateRangeFromMonthNumber(vlngPeriodEnd, ldteFromDate, ldteToDate, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)
                ldteFromDate = ldteStartFromDate

                'CommonCode - To get the payment value.
                lrstCompanyPayValues = New ADODB.Recordset
                'is there payment information for the period?
                If gobjVELRERIX.TALMEVIKSelectCompanyPayBetweenDates(vlngPKCompany, ldteFromDate, ldteToDate, lrstCompanyPayValues) = False Then
                    'Add anomaly - no payroll processed for the selected month.
                    'Needs to be inserted after the emprefs - the validation count is used to detect if enough info to 
                    'set up the first related tax year field.
                    If gobjGlobalData.CurrentConfiguration.ClientCodeSet = True Then
                        lstrClientNumber = gobjGlobalData.CurrentCompany.ClientNumber
                    Else
                        lstrClientNumber = gobjGlobalData.CurrentCompany.CompanyName
                    End If

                    If gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly = True Then
                        lstrNoPaymentMessage = lstrClientNumber & " paid no employees in the quarter."
                    Else
                        lstrNoPaymentMessage = lstrClientNumber & " paid no employees in the month."
                    End If

                    blnContinue = InsertReportPayAnomalyRecord _
                            ("", "", lstrNoPaymentMessage, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                    'This bit of code has been moved down as the logic has changed
                    If gobjGlobalData.EPSFuturePeriodOfInactivity = False Then
                        If gobjGlobalData.EPSEarlierPeriodOfInactivity Or gobjGlobalData.EPSNoEmployeesPaidForPeriod Or vblnGlobalRTI Then
                            If vblnGlobalRTI Then
                                ' No-payment nodes are written only once the period has fully
                                ' ended. Otherwise the run is marked early, and the Finally block
                                ' decides the result.
                                If Today > ldteToDate Then
                                    Call CreateNoPaymentForPeriod(rxdocGovTalk, eleEPS, vlngPKCompany)
                                    Call CreateNoPaymentDates(rxdocGovTalk, eleEPS, vlngPKCompany, ldteFromDate, ldteToDate, vlngPKRTILog)
                                Else
                                    blnWereEarly = True
                                End If
                            Else
                                Call CreateNoPaymentForPeriod(rxdocGovTalk, eleEPS, vlngPKCompany)
                                Call CreateNoPaymentDates(rxdocGovTalk, eleEPS, vlngPKCompany, ldteFromDate, ldteToDate, vlngPKRTILog)
                            End If
                            Call CreateCessationDatePeriodOfInactivity(rxdocGovTalk, eleEPS, vlngPKCompany, gobjGlobalData.CurrentCompany)
                        Else
                            'Step 1 - Get the EOYTotals Object to hold the EYE total for this client.
                            lobjEOYTotals = New VELRERIX.clsEoytotals

                            'Step 2 - Get the total if there is any for this client.
                            blnNeedsSubmitting = PaymentForPeriod(gobjGlobalData.CurrentCompany.PKCompany, lintMonthNumber, lobjEOYTotals, ldblPrevMonthsPaymentToHMRC, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)

                            'Step 3 - Create the FPS Nodes.
                            If CreatePaymentForPeriod(rxdocGovTalk, eleEPS, vlngPKCompany, lobjEOYTotals, lintMonthNumber, vlngPKRTILog, blnEmpAllowSet, lintTaxYear, eleEPS, RTI1Ints1AllowReportsSelected) Then
                                mblnTooEarlytoSubmitInactivity = True
                            Else
                                'Assumes that no employees have been paid for this period and sets the P-o-I fields.
                                If Today > ldteToDate Then
                                    'if there is data in ldteFromdate then if the ending date is empty it is a spurious date;
                                    'therefore don't create a P-o-I to start with, as no Dates data should exist,
                                    'Otherwise, 
                                    'Always create a period of inactivity element
                                    If ldteFromDate.ToString().Substring(0, 10) <> "01/01/0001" Then
                                        Call CreateNoPaymentForPeriod(rxdocGovTalk, eleEPS, vlngPKCompany)
                                        Call CreateNoPaymentDates(rxdocGovTalk, eleEPS, vlngPKCompany, ldteFromDate, ldteToDate, vlngPKRTILog)
                                    End If
                                Else
                                    blnWereEarly = True
                                End If
                            End If
                        End If
                    Else
                        'Add a period of inactivity to the list of fields if it looks like no payment has been made. Further adjudication is therefore
                        'needed and currently we give them the option to either, not submit anything for the period, or create a P-o-I.

                        'Create the period of inactivity element - assumes there has been no PAYE paid for the period.
                        If gobjGlobalData.CurrentCompany.SplitPAYEScheme And vblnGlobalRTI Then
                            'Do nothing - don't create  a Preiod of inactivity
                        Else
                            Call CreatePeriodOfInactivity(rxdocGovTalk, eleEPS, vlngPKCompany, ldteFromDate, ldteToDate)
                            blnPeriodOfInactivity = True
                        End If
                        'Used to end the EYU
                        gobjGlobalData.EPSInactivityDate = ldteToDate
                    End If

                    'Set if no errors have been encountered.
                    blnContinue = True
                Else
                    'Assumes that the company has ceased trading.
                    Call CreateCessationDatePeriodOfInactivity(rxdocGovTalk, eleEPS, vlngPKCompany, gobjGlobalData.CurrentCompany)
                End If

                ' This only ever raises blnContinue to True. A False result leaves the earlier
                ' value as it was.
                If SetEmploymentAllowanceIndicator(rxdocGovTalk, eleEPS, blnEmpAllowSet, lintTaxYear) Then blnContinue = True

                'All should have the same number of related tax year fields, only add a different pay period end if the pay
                'frequency has been changed.
                'Step 1 - Get the EOYTotals Object to hold the EPS total for this company.
                lobjEOYTotals = New VELRERIX.clsEoytotals

                'Step 2 - Get the total if there is any for this client.
                blnNeedsSubmitting = PaymentForPeriod(gobjGlobalData.CurrentCompany.PKCompany, lintMonthNumber, lobjEOYTotals, ldblPrevMonthsPaymentToHMRC, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)

                'Create a FPS if amounts have been paid after the cessation date?
                If gobjGlobalData.CurrentCompany.CessationDate > CDate("01/01/1900") Or _
                        gobjGlobalData.GlobalEPSYearEndDeclarations Or _
                        FinalSubmissionForYear(vlngPeriodEnd, vlngFKLUPayFrequency, blnFinalSubmission) Then

                    'If the employment allowance has not already been created then create them now!
                    gobjGlobalData.EmpAllIndOnlySet = False
                    gobjGlobalData.ApprenticeLevyOnlySet = False

                    'Reset the EOY total for the final submission - not just in cases of amendment.
                    lobjEOYTotals = New VELRERIX.clsEoytotals

                    ' The totals are recomputed into a fresh object so the final or cessation
                    ' submission does not reuse values gathered earlier in the call.
                    blnNeedsSubmitting = PaymentForPeriod(gobjGlobalData.CurrentCompany.PKCompany, lintMonthNumber, lobjEOYTotals, ldblPrevMonthsPaymentToHMRC, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)

                    If Not mblnTooEarlytoSubmitInactivity Then
                        Call CreatePaymentForPeriod(rxdocGovTalk, eleEPS, vlngPKCompany, lobjEOYTotals, lintMonthNumber, vlngPKRTILog, blnEmpAllowSet, lintTaxYear, eleEPS, RTI1Ints1AllowReportsSelected)
                    End If

                    'CommonCode
                    CreateEPSApprenticeshipLevy(rxdocGovTalk, eleEPS, vlngPKCompany, lintMonthNumber, RTI1Ints1AllowReportsSelected)

                    'Bug fix for DEV-ACC-688
                    If gobjGlobalData.CurrentCompany.FKBankAccountHMRC > 0 And Not gobjGlobalData.CurrentCompany.BankAccountDetailsSentToHMRC Then
                        ' Account details are added only when an HMRC bank account is linked and
                        ' not yet marked as sent.
                        Call CreateEPSAccount(rxdocGovTalk, eleEPS, vlngPKCompany)
                    End If

                    ' Elements appear in the message in the order they are appended, so both
                    ' branches add the levy, then the account, then RelatedTaxYear.
                    Call CreateRelatedTaxYear(rxdocGovTalk, eleEPS, vlngPKCompany)

                    If gobjGlobalData.GlobalEPSYearEndDeclarations Then
                        ' Year-end declarations force the final-submission flag, whatever
                        ' FinalSubmissionForYear returned.
                        blnFinalSubmission = True
                    End If

                    ' The global flag is not set during a global EPS submission, but the
                    ' final-submission node is still built from blnFinalSubmission.
                    If (blnFinalSubmission Or gobjGlobalData.CurrentCompany.CessationDate > CDate("01/01/1900")) And Not gobjGlobalData.GlobalEPSSubmission Then
                        gobjGlobalData.FinalSubmission = True
                    End If
                    Call CreateFinalSubmission(rxdocGovTalk, eleEPS, vlngPKCompany, blnFinalSubmission)
                    blnContinue = True
                Else
                    'Just create a payment for the period if necessary.
                    If ldblPrevMonthsPaymentToHMRC > 0 Or blnPeriodOfInactivity Then
                        blnContinue = True
                        If Not mblnTooEarlytoSubmitInactivity Then
                            blnContinue = CreatePaymentForPeriod(rxdocGovTalk, eleEPS, vlngPKCompany, lobjEOYTotals, lintMonthNumber, vlngPKRTILog, blnEmpAllowSet, lintTaxYear, eleEPS, RTI1Ints1AllowReportsSelected)
                        End If
                    End If

                    'CommonCode
                    CreateEPSApprenticeshipLevy(rxdocGovTalk, eleEPS, vlngPKCompany, lintMonthNumber, RTI1Ints1AllowReportsSelected)

                    'Bug fix for DEV-ACC-688  - Setting bankaccountdetailsSenttoHMRC to true, after the first submission
                    '                           means that the dispatchAccount Node is included in the EPS message
                    '                           for ALL submissions moving forward - this applies to the original submission
                    '                           and to amendments. This shouldn't happen - we have introduced a compannyConfig -
                    '                           Flag to say - if set to true - the company account details should be sent withh every EPS submission
                    '                           either normal or amendment.
                    If gobjGlobalData.CurrentCompany.FKBankAccountHMRC > 0 And Not gobjGlobalData.CurrentCompany.BankAccountDetailsSentToHMRC Then
                        Call CreateEPSAccount(rxdocGovTalk, eleEPS, vlngPKCompany)
                    End If

                    Call CreateRelatedTaxYear(rxdocGovTalk, eleEPS, vlngPKCompany)

                    ' This can only raise the result to True, never lower it.
                    If blnNeedsSubmitting Or RTI1Ints1AllowReportsSelected Then
                        blnContinue = True
                    End If
                End If
            Else
                'Return an error code.
                blnContinue = False
            End If


        Catch ex As Exception
            blnContinue = False
            blnWereEarly = False
            blnPeriodOfInactivity = False
            With Err()
                ' Errors raised under the bare project source are relabelled with this method's
                ' name before they are shown.
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            ' The Finally block runs after an exception too. An early run still counts as success
            ' when an employment allowance or levy indicator was written, and a period of
            ' inactivity counts as success, unless an exception was raised.
            If blnWereEarly Then
                If gobjGlobalData.EmpAllIndOnlySet Or gobjGlobalData.ApprenticeLevyOnlySet Then
                    blnContinue = True
                End If
            End If

            If blnPeriodOfInactivity Then
                blnContinue = True
            End If

            If Not lrstCompanyPayValues Is Nothing Then
                If lrstCompanyPayValues.State <> ADODB.ObjectStateEnum.adStateClosed Then lrstCompanyPayValues.Close()
            End If

            ' The function's result is assigned only here, so every path, including exceptions,
            ' returns blnContinue.
            CreateEPS = blnContinue

        End Try

    End Function


    ''' <summary>
    ''' Appends EmpAllceInd at most once per build. rblnEmpAllowSet is set on success so later
    ''' calls, including those made through CreatePaymentForPeriod, skip it.
    ''' </summary>
    Function SetEmploymentAllowanceIndicator( _
            ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
            ByRef rxeleEPS As MSXML2.IXMLDOMElement, _
            ByRef rblnEmpAllowSet As Boolean, _
            ByVal vintTaxYear As Integer) _
            As Boolean
        'Purpose : Generic Method to set the Employment Allowance Indicator and append it to the
        '          EPS element in the DOMDocument.
        'Inputs: rxdocGovTalk - Message Body object
        '        rxeleEPS     - Employer Payment Summary element in the message body.
        '        rblnEmpAllowSet - A flag to check if the employment allowance is already created in the FBI elemnt.
        '                          If it is, no need to check again.

        Const mstrModuleName As String = "modRTI.SetAmploymentAllowanceIndicator"

        Dim blnContinue As Boolean = False
        Dim eleIR As MSXML2.IXMLDOMElement
        Dim elesub As MSXML2.IXMLDOMText = Nothing

        Try

            'Create employment allowance Indicator - if required.
            If Not rblnEmpAllowSet Then
                ' vintTaxYear is the two-digit start year. Before 14, no indicator is written.
                If vintTaxYear >= 14 Then
                    If gobjGlobalData.CurrentCompany.EmploymentAllowance <> 0 Then
                        ' A value of 1 writes "yes" and 3 writes "no". Any other non-zero value
                        ' writes nothing and returns False.
                        If gobjGlobalData.CurrentCompany.EmploymentAllowance = 1 Then
                            'Leave the indicator field
                            'Create the Employment Allowance node for a case where  all are not eligible.
                            eleIR = rxdocGovTalk.createElement("EmpAllceInd")
                            elesub = rxdocGovTalk.createTextNode("yes")

                            ' If no text node is produced, nothing is appended and the flags stay
                            ' unset.
                            If Not elesub Is Nothing Then
                                eleIR.appendChild(elesub)
                                rxeleEPS.appendChild(eleIR)
                                blnContinue = True
                                rblnEmpAllowSet = True
                                gobjGlobalData.EmpAllIndOnlySet = True
                            End If
                        End If

                        If gobjGlobalData.CurrentCompany.EmploymentAllowance = 3 Then
                            'Create the Employment Allowance node for a case where  no employees claim
                            eleIR = rxdocGovTalk.createElement("EmpAllceInd")
                            elesub = rxdocGovTalk.createTextNode("no")

                            If Not elesub Is Nothing Then
                                eleIR.appendChild(elesub)
                                rxeleEPS.appendChild(eleIR)
                                blnContinue = True
                                rblnEmpAllowSet = True
                                gobjGlobalData.EmpAllIndOnlySet = True
                            End If
                        End If
                    End If
                End If
            End If


        Catch ex As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally

            SetEmploymentAllowanceIndicator = blnContinue

        End Try

    End Function


    Function CreateCessationDatePeriodOfInactivity( _
            ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
            ByRef rxeleEPS As MSXML2.IXMLDOMElement, _
            ByVal vlngPKCompany As Integer, _
            ByVal vobjCompany As VELRERIX.clsCompany) _
            As Boolean

        Const mstrModuleName As String = "modRTI.CreateCessationDatePeriodOfInactivity"


        'Parameters:    rxdocGovTalk        object to insert an XMLElement into.
        '               rxeleEPS            contains the XMLElement to insert into the rxdocGovTalk Document.
        '               vlngPKCompany       contains the company for which the XML is extracted
        '               vobjCompany         Contains the company with the cessation date in it.
        Dim blnContinue As Boolean = True
        Dim datFromDate As Date
        Dim datToDate As Date
        Dim lintMonthNumber As Integer

        Try

        Catch ex As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            CreateCessationDatePeriodOfInactivity = blnContinue
        End Try

    End Function


    ''' <summary>
    ''' Returns True when an EPS is still due for the month. With no pay in the period this depends
    ''' on the month's deadline; with pay it depends on whether an EPS total already exists for this
    ''' company or a linked one.
    ''' </summary>
    Function EPSNeedsSubmitting( _
            ByVal vlngPKCompany As Long, _
            ByVal vintMonth As Integer) _
            As Boolean
        'Purpose : To establish the EPSvalue in the EOYTotals table for the company and month.


        Const mstrModuleName As String = "modRTI.EPSNeedsSubmitting"

        Dim blnReturnValue As Boolean = True
        Dim blnNeedsSubmitting As Boolean = False
        Dim blnNoPaymentvalue As Boolean = False
        Dim ldteStartDate As Date
        Dim ldteEndDate As Date
        Dim ldblPrevMonthsEPSAmount As Double = 0
        Dim ldblPrevMonthsPaymentToHMRC As Double = 0
        Dim lrstCompanyPayValues As ADODB.Recordset
        Dim lstrClientNumberNoPayment As String = ""
        Dim lstrMessage As String = ""
        Dim lstrResult As String = ""
        Dim lblnTooEarly As Boolean = False
        Dim lblnFinalPermitted As Boolean = False
        Dim lblnWereEarly As Boolean = True
        Dim lstrTaxYearStart As String = ""
        Dim lstrTaxYearEnd As String = ""
        Dim lstrNoPaymentMessage As String = ""

        Try

            blnReturnValue = False

            'Get this months start and end.
            GetDateRangeFromMonthNumber(vintMonth, ldteStartDate, ldteEndDate, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)

            ' TaxYear must hold both four-digit years, for example 2014/2015, giving a start of
            ' 2014 and an end of 2015.
            lstrTaxYearStart = gobjGlobalData.TaxYear.Substring(0, 4)      '2008/09 should return 2008
            lstrTaxYearEnd = Right(gobjGlobalData.TaxYear, 4)       '2008/09 should return 2009

            'Check to see whether there is payment information for the period.
            lrstCompanyPayValues = New ADODB.Recordset
            ' With pay present, the result comes from the stored EPS totals instead of the
            ' deadline check.
            If gobjVELRERIX.TALMEVIKSelectCompanyPayBetweenDates(vlngPKCompany, ldteStartDate, ldteEndDate, lrstCompanyPayValues) = False Then
                'Is this a case of company should have submitted a POI and has forgotten to do so...
                'OR, has the account been updated without the appropriate paydate structure existing....
                If gobjGlobalData.CurrentConfiguration.ClientCodeSet = True Then
                    lstrClientNumberNoPayment = gobjGlobalData.CurrentCompany.ClientNumber
                Else
                    lstrClientNumberNoPayment = gobjGlobalData.CurrentCompany.CompanyName
                End If

                lstrNoPaymentMessage = "To submit a period of inactivity for " & lstrClientNumberNoPayment & " select the 'Period of Inactivity' button"

                'Check to see if the HMRC 3 month deadline has passed.
                If (vintMonth = 0) Then vintMonth = 1

                'Check to see if today's date is before the end of the financial year IF the company pay date doesn't exist. Bug 066//071
                'Need to get the last six months of the previous tax year and the first 6 months of the new Tax YEar
                'Check to see if the deadline for the month has passed or whether early submissions have been made.
                Select Case True
                    ' The first matching case wins. Month n's cutoff is the sixth day of the
                    ' calendar month after it, starting in May of the start year. Months 9 to 12
                    ' use the end year. Month 12 returns True either way, and months above 12
                    ' match no case.
                    Case vintMonth = 1 And Today < CDate("06/05/" & lstrTaxYearStart)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 2 And Today < CDate("06/06/" & lstrTaxYearStart)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 3 And Today < CDate("06/07/" & lstrTaxYearStart)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 4 And Today < CDate("06/08/" & lstrTaxYearStart)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 5 And Today < CDate("06/09/" & lstrTaxYearStart)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 6 And Today < CDate("06/10/" & lstrTaxYearStart)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 7 And Today < CDate("06/11/" & lstrTaxYearStart)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 8 And Today < CDate("06/12/" & lstrTaxYearStart)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 9 And Today < CDate("06/01/" & lstrTaxYearEnd)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 10 And Today < CDate("06/02/" & lstrTaxYearEnd)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 11 And Today < CDate("06/03/" & lstrTaxYearEnd)
                        lstrMessage = lstrNoPaymentMessage
                    Case vintMonth = 12 And Today < CDate("06/04/" & lstrTaxYearEnd)
                        blnReturnValue = True
                    Case vintMonth = 12 And Today >= CDate("06/04/" & lstrTaxYearEnd)
                        blnReturnValue = True
                End Select

                ' A message exists only before the month's cutoff. It is shown, and False
                ' returned, only for EmploymentAllowance values 2 or 4. Every other case returns
                ' True.
                If lstrMessage.Trim.Length > 0 Then
                    'Display message for the month.
                    'Bug Fix 012
                    If gobjGlobalData.CurrentCompany.EmploymentAllowance = 2 Or gobjGlobalData.CurrentCompany.EmploymentAllowance = 4 Then
                        Call DisplayWarningMessage(lstrMessage)
                    Else
                        'Validation will start at the latest point from now, i.e. beginning of the previous year.
                        blnReturnValue = True
                    End If
                Else
                    'Validation will start at the latest point from now, i.e. beginning of the previous year.
                    blnReturnValue = True
                End If
            Else
                ' Is EPS Value present in EOY total, return false if present EOY total will contain EPS value
                blnReturnValue = DoesCompanyOrLinkedCompaniesHaveEPSValue(vlngPKCompany, vintMonth)
            End If

        Catch ex As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            If Not lrstCompanyPayValues Is Nothing Then
                If lrstCompanyPayValues.State <> ADODB.ObjectStateEnum.adStateClosed Then lrstCompanyPayValues.Close()
            End If
            EPSNeedsSubmitting = blnReturnValue
        End Try

    End Function


    ''' <summary>
    ''' The company's own totals are checked first. Linked companies are searched only when it has
    ''' none.
    ''' </summary>
    Function DoesCompanyOrLinkedCompaniesHaveEPSValue( _
            ByVal vlngPKCompany As Long, _
            ByVal vintMonth As Integer) _
            As Boolean
        'Purpose : To establish the EPSvalue in the EOYTotals table for the company and month.


        Const mstrModuleName As String = "modRTI.DoesCompanyOrLinkedCompaniesHaveEPSValue"

        Dim lobjEOYTotals As New BRASAVEL.clsEOYTotal
        Dim blnReturnValue As Boolean = False

        Try
            If (DoesCompanyHaveEPSValues(vlngPKCompany, vintMonth)) Then
                blnReturnValue = True
            Else
                blnReturnValue = DoLinkedCompaniesHaveEPSValues(vlngPKCompany, vintMonth)
            End If
        Catch ex As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            DoesCompanyOrLinkedCompaniesHaveEPSValue = blnReturnValue
        End Try

    End Function


    Function DoesCompanyHaveEPSValues( _
            ByVal vlngPKCompany As Long, _
            ByVal vintMonth As Integer) _
            As Boolean
        'Purpose : To establish the EPSvalue in the EOYTotals table for the company and month.


        Const mstrModuleName As String = "modRTI.DoesCompanyHaveEPSValues"

        Dim lobjEOYTotals As New BRASAVEL.clsEOYTotal
        Dim mblnNeedsSubmitting As Boolean = False

        Try
            mblnNeedsSubmitting = lobjEOYTotals.DoesCompanyHaveEPSTotalByFKCompanyAndMonthNumber(vlngPKCompany, vintMonth)

        Catch ex As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            DoesCompanyHaveEPSValues = mblnNeedsSubmitting
        End Try

    End Function


    Function DoLinkedCompaniesHaveEPSValues( _
            ByVal vlngPKCompany As Long, _
            ByVal vintMonth As Integer) _
            As Boolean
        'Purpose : To establish the EPSvalue in the EOYTotals table in the companies with the same tax ref.

        Const mstrModuleName As String = "modRTI.DoLinkedCompaniesHaveEPSValues"

        Dim lobjEOYTotals As New BRASAVEL.clsEOYTotal
        Dim mblnNeedsSubmitting As Boolean = False

        Dim varLinkedCompanies() As String
        Dim lintIndex As Integer
        Dim lngLinkedPKCompany As Integer

        Try

            If Not gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef Is Nothing Then
                If (gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Trim.Length > 0) Then
                    varLinkedCompanies = gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Split(",")

                    ' Entries come from a comma-separated list of company keys. An empty or
                    ' Nothing list means no linked company has a value.
                    For lintIndex = 0 To varLinkedCompanies.Length - 1
                        ' Under Option Strict Off the string converts implicitly. A blank or
                        ' non-numeric entry throws, and the catch returns False.
                        lngLinkedPKCompany = varLinkedCompanies(lintIndex)
                        ' The current company is skipped because DoesCompanyHaveEPSValues has
                        ' already checked it.
                        If Not (lngLinkedPKCompany = gobjGlobalData.CurrentCompany.PKCompany) Then

                            If lobjEOYTotals.DoesCompanyHaveEPSTotalByFKCompanyAndMonthNumber(lngLinkedPKCompany, vintMonth) Then
                                mblnNeedsSubmitting = True
                                ' The first linked company with a total is enough, so the search
                                ' stops there.
                                Exit For
                            End If
                        End If
                    Next lintIndex
                End If
            End If

        Catch ex As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            DoLinkedCompaniesHaveEPSValues = mblnNeedsSubmitting
        End Try

    End Function


    ''' <summary>
    ''' Writes the tax year as yy-yy, so 2014/2015 becomes 14-15. This needs a year string of at
    ''' least nine characters.
    ''' </summary>
    Function CreateRelatedTaxYear( _
            ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
            ByRef rxeleRTISubmissionType As MSXML2.IXMLDOMElement, _
            ByVal vlngPKCompany As Integer) _
            As Boolean

        Const mstrModuleName As String = "modRTI.CreateRelatedTaxYear"

        'Purpose:  To append the related tax year element.
        'Parameters:    rxdocGovTalk            object to create the related tax year in
        '               rxeleRTISubmissionType  contains the element to append to.
        '               vlngPKCompany           contains the company for which the XML is extracted
        Dim blnContinue As Boolean = True
        Dim eleRelatedTaxYear As MSXML2.IXMLDOMElement = Nothing
        Dim lstrRelatedTaxYear As String
        Dim eleRelatedTaxYearsub As MSXML2.IXMLDOMText = Nothing

        Try

            'Create related Tax YEar
            blnContinue = True
            eleRelatedTaxYear = rxdocGovTalk.createElement("RelatedTaxYear")

            ' EYU messages use EYUTaxYear. EPS messages use EPSTaxYear, falling back to TaxYear
            ' when it is Nothing. Everything else uses TaxYear.
            If gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU Then
                lstrRelatedTaxYear = gobjGlobalData.EYUTaxYear.Substring(2, 2) & "-" & gobjGlobalData.EYUTaxYear.Substring(7, 2)
            ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS Then

                If gobjGlobalData.EPSTaxYear Is Nothing Then
                    lstrRelatedTaxYear = gobjGlobalData.TaxYear.Substring(2, 2) & "-" & gobjGlobalData.TaxYear.Substring(7, 2)
                Else
                    lstrRelatedTaxYear = gobjGlobalData.EPSTaxYear.Substring(2, 2) & "-" & gobjGlobalData.EPSTaxYear.Substring(7, 2)
                End If
            Else
                lstrRelatedTaxYear = gobjGlobalData.TaxYear.Substring(2, 2) & "-" & gobjGlobalData.TaxYear.Substring(7, 2)
            End If

            'Bug  033
            eleRelatedTaxYearsub = rxdocGovTalk.createTextNode(lstrRelatedTaxYear)

            'Bug fix for DEV-ACC-719 - getting error - generic Error has occurred.
            If Not eleRelatedTaxYearsub Is Nothing Then
                eleRelatedTaxYear.appendChild(eleRelatedTaxYearsub)
                rxeleRTISubmissionType.appendChild(eleRelatedTaxYear)
            End If
        Catch ex As Exception
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                Call DisplayErrorMessage(Err)
            End With
        Finally
            CreateRelatedTaxYear = blnContinue
        End Try

    End Function

#End Region

End Module
