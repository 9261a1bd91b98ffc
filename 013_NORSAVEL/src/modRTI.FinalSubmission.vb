' Builds parts of an RTI GovTalk XML submission and supplies the pay-period facts those parts
' need. CreateFinalSubmission and CreateQuestionsAndDeclarations each load records through
' gobjVELRERIX, build elements and text nodes with the caller's DOMDocument30, and append them
' under the caller's submission-type element. FinalSubmission, FinalSubmissionForYear and
' GetRTIPayFrequency turn a cessation date, a pay frequency and a period number into flags and
' codes. GetRTIPayAdditionDeductionDetails totals one pay record's addition and deduction lines.
' Every function reports exceptions through modGeneric.DisplayErrorMessage and does not rethrow
' them, so callers receive whatever return value was assigned before the failure.
Imports Microsoft.VisualBasic.Compatibility.VB6

Imports MSXML2

Imports VELRERIX
Imports DORVAVO
Imports NorteTor

Partial Module modRTI

#Region " RTI Functions "

    ''' <summary>
    ''' Appends a FinalSubmission element for the company vlngPKCompany to rxeleRTISubmissionType.
    ''' BecauseSchemeCeased and DateSchemeCeased are added when the company has a cessation date,
    ''' and ForYear is added when vblnFinalSubmissionForYear is True. Returns False only when the
    ''' company record cannot be loaded. If neither condition holds, an empty FinalSubmission
    ''' element is still appended.
    ''' </summary>
    Public Function CreateFinalSubmission(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleRTISubmissionType As IXMLDOMElement, ByVal vlngPKCompany As Integer, Optional ByVal vblnFinalSubmissionForYear As Boolean = False) As Boolean

        Dim fxobjXMLCompany As clsCompanys
        Dim fxobjCompany As clsCompany
        Dim fxeleFinalSubmission As IXMLDOMElement = Nothing
        Dim fxeleBecauseSchemeCeased As IXMLDOMElement = Nothing
        Dim fxtxtBecauseSchemeCeased As IXMLDOMText = Nothing
        Dim fxeleDateSchemeCeased As IXMLDOMElement = Nothing
        Dim fxtxtDateSchemeCeased As IXMLDOMText = Nothing
        Dim fxeleForYear As IXMLDOMElement = Nothing
        Dim fxtxtForYear As IXMLDOMText = Nothing
        Dim fblnDateSchemeCeased As Boolean

        CreateFinalSubmission = True
        fblnDateSchemeCeased = False

GetData:
        Try
            fxobjXMLCompany = New clsCompanys
            ' The lookup fills the collection, and the company is taken from its first item, index
            ' 1, so the collection is indexed from one.
            If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, fxobjXMLCompany) = True Then
                fxobjCompany = fxobjXMLCompany(1)

                'FinalSubmission
                fxeleFinalSubmission = rxdocGovTalk.createElement("FinalSubmission")
                'BecauseSchemeCeased
                If fxobjCompany.CessationDate > ("01/01/1900") Then
                    ' A cessation date counts as set only when it is later than 1 January 1900.
                    ' Earlier or default dates produce no ceased elements. DateSchemeCeased below
                    ' repeats the same test, so the two elements are always present or absent
                    ' together.
                    fxeleBecauseSchemeCeased = rxdocGovTalk.createElement("BecauseSchemeCeased")
                    fxtxtBecauseSchemeCeased = rxdocGovTalk.createTextNode("yes")
                    fblnDateSchemeCeased = True
                End If
                'DateSchemeCeased
                If fxobjCompany.CessationDate > ("01/01/1900") Then
                    fxeleDateSchemeCeased = rxdocGovTalk.createElement("DateSchemeCeased")
                    ' ConvertDateToXMLDateString supplies the date text. The same CessationDate
                    ' that passed the threshold test is written, so a date of 31 March in any year
                    ' after 1900 produces a DateSchemeCeased node.
                    fxtxtDateSchemeCeased = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(fxobjCompany.CessationDate))
                End If
                'ForYear
                If vblnFinalSubmissionForYear = True Then
                    ' ForYear depends only on the caller's flag, not on the cessation date. A
                    ' ceased scheme that is also at year end therefore gets all three child
                    ' elements.
                    fxeleForYear = rxdocGovTalk.createElement("ForYear")
                    fxtxtForYear = rxdocGovTalk.createTextNode("yes")
                    fblnDateSchemeCeased = True
                End If

            Else
                ' When the company is not found, every element variable is still Nothing, so the
                ' AddNodes checks below append nothing and the caller's element stays unchanged.
                CreateFinalSubmission = False
            End If

AddNodes:
            ' The parent is attached first and its children are then appended in a fixed sequence:
            ' BecauseSchemeCeased, DateSchemeCeased, ForYear. The output element order follows
            ' this code order, so reordering these blocks reorders the XML.
            If Not fxeleFinalSubmission Is Nothing Then
                rxeleRTISubmissionType.appendChild(fxeleFinalSubmission)
            End If
            ' Each element and its text node are created together in the branches above, so
            ' testing the text node alone is enough to know the element exists too.
            If Not fxtxtBecauseSchemeCeased Is Nothing Then
                fxeleBecauseSchemeCeased.appendChild(fxtxtBecauseSchemeCeased)
                fxeleFinalSubmission.appendChild(fxeleBecauseSchemeCeased)
            End If
            If Not fxtxtDateSchemeCeased Is Nothing Then
                fxeleDateSchemeCeased.appendChild(fxtxtDateSchemeCeased)
                fxeleFinalSubmission.appendChild(fxeleDateSchemeCeased)
            End If
            If Not fxtxtForYear Is Nothing Then
                fxeleForYear.appendChild(fxtxtForYear)
                fxeleFinalSubmission.appendChild(fxeleForYear)
            End If

CleanUp:
        Catch fxErr As Exception
ErrorTrap:
            With Err()
                ' Errors whose source is the application name are relabelled with the module and
                ' method name before display, so the message identifies where it was raised. Other
                ' sources are shown unchanged.
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                modGeneric.DisplayErrorMessage(Err)
            End With
        Finally
            ' Only the company collection is released here. The built nodes belong to the caller's
            ' document once they are appended.
            fxobjXMLCompany = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Appends a QuestionsAndDeclarations element holding six yes/no answers, but only when the
    ''' current configuration enables end-of-year declarations. Otherwise it returns True and adds
    ''' nothing. Answers come from the company's P35Detail record when one exists, and otherwise
    ''' from a DefaultCompany record. Returns False only when the company itself cannot be loaded.
    ''' </summary>
    Public Function CreateQuestionsAndDeclarations(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleRTISubmissionType As IXMLDOMElement, ByVal vlngPKCompany As Integer) As Boolean

        Dim fxobjXMLCompany As clsCompanys
        Dim fxobjXMLDefaultCompany As clsDefaultCompanys
        Dim fxobjXMLP35Details As clsP35Details
        Dim fxobjXMLSections As clsSections
        Dim fxobjCompany As clsCompany
        Dim fxobjDefaultCompany As clsDefaultCompany
        Dim fxobjP35Detail As clsP35Detail
        Dim fintSectionCounter As Integer
        Dim fstrResult As String
        Dim fxeleQuestionsAndDeclarations As IXMLDOMElement = Nothing
        Dim fxeleFreeOfTaxPaymentsMadeToEmployee As IXMLDOMElement = Nothing
        Dim fxtxtFreeOfTaxPaymentsMadeToEmployee As IXMLDOMText = Nothing
        Dim fxeleExpensesVouchersOrBenefitsFromOthers As IXMLDOMElement = Nothing
        Dim fxtxtExpensesVouchersOrBenefitsFromOthers As IXMLDOMText = Nothing
        Dim fxelePersonEmployedOutsideUKWorkedFor30DaysOrMore As IXMLDOMElement = Nothing
        Dim fxtxtPersonEmployedOutsideUKWorkedFor30DaysOrMore As IXMLDOMText = Nothing
        Dim fxelePayToSomeoneElse As IXMLDOMElement = Nothing
        Dim fxtxtPayToSomeoneElse As IXMLDOMText = Nothing
        Dim fxeleP11DFormsDue As IXMLDOMElement = Nothing
        Dim fxtxtP11DFormsDue As IXMLDOMText = Nothing
        Dim fxeleServiceCompany As IXMLDOMElement = Nothing
        Dim fxtxtServiceCompany As IXMLDOMText = Nothing

        CreateQuestionsAndDeclarations = True
        fstrResult = ""

GetData:
        Try
            fxobjDefaultCompany = New clsDefaultCompany
            ' When this flag is off, the whole body is skipped and the function still returns the
            ' True assigned above.
            If gobjGlobalData.CurrentConfiguration.IncludeEOYDeclarations = True Then
                fxobjXMLCompany = New clsCompanys
                If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, fxobjXMLCompany) = True Then
                    fxobjCompany = fxobjXMLCompany(1)

                    fxobjXMLP35Details = New clsP35Details
                    ' A P35Detail linked to the company by foreign key takes priority over any
                    ' default-company answers. Only the first matching record is used.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("P35Detail", "Company", fxobjCompany.PKCompany, fxobjXMLP35Details) = True Then
                        fxobjP35Detail = fxobjXMLP35Details(1)

                        fxeleQuestionsAndDeclarations = rxdocGovTalk.createElement("QuestionsAndDeclarations")
                        fxeleFreeOfTaxPaymentsMadeToEmployee = rxdocGovTalk.createElement("FreeOfTaxPaymentsMadeToEmployee")
                        ' Each Boolean property becomes the literal text "yes" or "no". fstrResult
                        ' is reused for all six answers, and each text node is created immediately
                        ' after fstrResult is set, so every node captures the current value.
                        If fxobjP35Detail.FreeOfTaxPayments = True Then
                            fstrResult = "yes"
                        Else
                            fstrResult = "no"
                        End If
                        fxtxtFreeOfTaxPaymentsMadeToEmployee = rxdocGovTalk.createTextNode(fstrResult)
                        fxeleExpensesVouchersOrBenefitsFromOthers = rxdocGovTalk.createElement("ExpensesVouchersOrBenefitsFromOthers")
                        If fxobjP35Detail.ExpensesorBenefits = True Then
                            fstrResult = "yes"
                        Else
                            fstrResult = "no"
                        End If
                        fxtxtExpensesVouchersOrBenefitsFromOthers = rxdocGovTalk.createTextNode(fstrResult)
                        fxelePersonEmployedOutsideUKWorkedFor30DaysOrMore = rxdocGovTalk.createElement("PersonEmployedOutsideUKWorkedFor30DaysOrMore")
                        If fxobjP35Detail.EmpOutOfUK = True Then
                            fstrResult = "yes"
                        Else
                            fstrResult = "no"
                        End If
                        fxtxtPersonEmployedOutsideUKWorkedFor30DaysOrMore = rxdocGovTalk.createTextNode(fstrResult)
                        fxelePayToSomeoneElse = rxdocGovTalk.createElement("PayToSomeoneElse")
                        If fxobjP35Detail.EmpPaidtoThirdParty = True Then
                            fstrResult = "yes"
                        Else
                            fstrResult = "no"
                        End If
                        fxtxtPayToSomeoneElse = rxdocGovTalk.createTextNode(fstrResult)
                        fxeleP11DFormsDue = rxdocGovTalk.createElement("P11DFormsDue")
                        If fxobjP35Detail.P11DDue = True Then
                            fstrResult = "yes"
                        Else
                            fstrResult = "no"
                        End If
                        fxtxtP11DFormsDue = rxdocGovTalk.createTextNode(fstrResult)
                        fxeleServiceCompany = rxdocGovTalk.createElement("ServiceCompany")
                        If fxobjP35Detail.ServicePayments = True Then
                            fstrResult = "yes"
                        Else
                            fstrResult = "no"
                        End If
                        fxtxtServiceCompany = rxdocGovTalk.createTextNode(fstrResult)

                    Else
                        ' With no P35Detail, answers come from the DefaultCompany for the current
                        ' user's section. If that section has none, the code falls back to the
                        ' DefaultCompany of the section named "(None)".
                        fxobjXMLDefaultCompany = New clsDefaultCompanys
                        If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", gobjGlobalData.CurrentUser.FKCurrentSection, fxobjXMLDefaultCompany) = True Then
                            fxobjDefaultCompany = fxobjXMLDefaultCompany(1)
                        Else
                            'find none section record
                            fxobjXMLSections = New clsSections
                            ' SelectSectionRecords loads the sections and IdentifySectionRecord
                            ' searches them for "(None)". fintSectionCounter is then used as the
                            ' section key for the second DefaultCompany lookup.
                            Call SelectSectionRecords(fxobjXMLSections)
                            Call IdentifySectionRecord("(None)", fxobjXMLSections, fintSectionCounter)
                            If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", fintSectionCounter, fxobjXMLDefaultCompany) = True Then
                                fxobjDefaultCompany = fxobjXMLDefaultCompany(1)
                            End If
                        End If
                        ' The six elements built here use the same names and the same yes/no
                        ' mapping as the P35Detail branch. The XML shape is therefore identical
                        ' whichever record supplied the answers.
                        If Not fxobjDefaultCompany Is Nothing Then
                            fxeleQuestionsAndDeclarations = rxdocGovTalk.createElement("QuestionsAndDeclarations")
                            fxeleFreeOfTaxPaymentsMadeToEmployee = rxdocGovTalk.createElement("FreeOfTaxPaymentsMadeToEmployee")
                            If fxobjDefaultCompany.FreeOfTaxPayments = True Then
                                fstrResult = "yes"
                            Else
                                fstrResult = "no"
                            End If
                            fxtxtFreeOfTaxPaymentsMadeToEmployee = rxdocGovTalk.createTextNode(fstrResult)
                            fxeleExpensesVouchersOrBenefitsFromOthers = rxdocGovTalk.createElement("ExpensesVouchersOrBenefitsFromOthers")
                            If fxobjDefaultCompany.ExpensesorBenefits = True Then
                                fstrResult = "yes"
                            Else
                                fstrResult = "no"
                            End If
                            fxtxtExpensesVouchersOrBenefitsFromOthers = rxdocGovTalk.createTextNode(fstrResult)
                            fxelePersonEmployedOutsideUKWorkedFor30DaysOrMore = rxdocGovTalk.createElement("PersonEmployedOutsideUKWorkedFor30DaysOrMore")
                            If fxobjDefaultCompany.EmpOutOfUK = True Then
                                fstrResult = "yes"
                            Else
                                fstrResult = "no"
                            End If
                            fxtxtPersonEmployedOutsideUKWorkedFor30DaysOrMore = rxdocGovTalk.createTextNode(fstrResult)
                            fxelePayToSomeoneElse = rxdocGovTalk.createElement("PayToSomeoneElse")
                            If fxobjDefaultCompany.EmpPaidtoThirdParty = True Then
                                fstrResult = "yes"
                            Else
                                fstrResult = "no"
                            End If
                            fxtxtPayToSomeoneElse = rxdocGovTalk.createTextNode(fstrResult)
                            fxeleP11DFormsDue = rxdocGovTalk.createElement("P11DFormsDue")
                            If fxobjDefaultCompany.P11DDue = True Then
                                fstrResult = "yes"
                            Else
                                fstrResult = "no"
                            End If
                            fxtxtP11DFormsDue = rxdocGovTalk.createTextNode(fstrResult)
                            fxeleServiceCompany = rxdocGovTalk.createElement("ServiceCompany")
                            If fxobjDefaultCompany.ServicePayments = True Then
                                fstrResult = "yes"
                            Else
                                fstrResult = "no"
                            End If
                            fxtxtServiceCompany = rxdocGovTalk.createTextNode(fstrResult)
                        End If

                    End If

AddNodes:
                    ' This runs for either data source. The container is attached to the
                    ' submission element first, and the six answers follow in this fixed order,
                    ' which sets their order in the output.
                    If Not fxeleQuestionsAndDeclarations Is Nothing Then
                        rxeleRTISubmissionType.appendChild(fxeleQuestionsAndDeclarations)
                    End If
                    If Not fxtxtFreeOfTaxPaymentsMadeToEmployee Is Nothing Then
                        fxeleFreeOfTaxPaymentsMadeToEmployee.appendChild(fxtxtFreeOfTaxPaymentsMadeToEmployee)
                        fxeleQuestionsAndDeclarations.appendChild(fxeleFreeOfTaxPaymentsMadeToEmployee)
                    End If
                    If Not fxtxtExpensesVouchersOrBenefitsFromOthers Is Nothing Then
                        fxeleExpensesVouchersOrBenefitsFromOthers.appendChild(fxtxtExpensesVouchersOrBenefitsFromOthers)
                        fxeleQuestionsAndDeclarations.appendChild(fxeleExpensesVouchersOrBenefitsFromOthers)
                    End If
                    If Not fxtxtPersonEmployedOutsideUKWorkedFor30DaysOrMore Is Nothing Then
                        fxelePersonEmployedOutsideUKWorkedFor30DaysOrMore.appendChild(fxtxtPersonEmployedOutsideUKWorkedFor30DaysOrMore)
                        fxeleQuestionsAndDeclarations.appendChild(fxelePersonEmployedOutsideUKWorkedFor30DaysOrMore)
                    End If
                    If Not fxtxtPayToSomeoneElse Is Nothing Then
                        fxelePayToSomeoneElse.appendChild(fxtxtPayToSomeoneElse)
                        fxeleQuestionsAndDeclarations.appendChild(fxelePayToSomeoneElse)
                    End If
                    If Not fxtxtP11DFormsDue Is Nothing Then
                        fxeleP11DFormsDue.appendChild(fxtxtP11DFormsDue)
                        fxeleQuestionsAndDeclarations.appendChild(fxeleP11DFormsDue)
                    End If
                    If Not fxtxtServiceCompany Is Nothing Then
                        fxeleServiceCompany.appendChild(fxtxtServiceCompany)
                        fxeleQuestionsAndDeclarations.appendChild(fxeleServiceCompany)
                    End If

                Else
                    ' Reached only when declarations are enabled but the company record is
                    ' missing. In that case nothing has been appended.
                    CreateQuestionsAndDeclarations = False
                End If

            End If

CleanUp:
        Catch fxErr As Exception
ErrorTrap:
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                modGeneric.DisplayErrorMessage(Err)
            End With
        Finally
            fxobjXMLCompany = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reports whether the current global company has a cessation date after 1 January 1900. This
    ''' is the same threshold CreateFinalSubmission uses to emit the ceased elements.
    ''' </summary>
    Public Function FinalSubmission() As Boolean

        FinalSubmission = False

GetData:
        Try
            If gobjGlobalData.CurrentCompany.CessationDate > ("01/01/1900") Then
                FinalSubmission = True
            Else
                FinalSubmission = False
            End If

CleanUp:
        Catch fxErr As Exception
ErrorTrap:
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                modGeneric.DisplayErrorMessage(Err)
            End With
        End Try

    End Function

    ''' <summary>
    ''' Decides whether vintPeriod is the last pay period of the year for the given pay frequency.
    ''' The result is returned both as the function value and through rblnFinalSubmissionForYear. An
    ''' unrecognised frequency, or a frequency record that cannot be found, gives False.
    ''' </summary>
    Public Function FinalSubmissionForYear(ByVal vintPeriod As Integer, ByVal vlngFKLUPayFrequency As Long, ByRef rblnFinalSubmissionForYear As Boolean) As Boolean

        Dim fxobjLUPayFrequencys As clsLUPayFrequencys
        Dim fintWeeksPaid As Integer
        Dim fintMonthsPaid As Integer
        Dim fstrPayFrequency As String

        FinalSubmissionForYear = False

GetData:
        Try
            ' A missing or non-positive frequency key is replaced by the key of the "Monthly"
            ' frequency. The period is then judged against 12.
            If vlngFKLUPayFrequency <= 0 Then
                vlngFKLUPayFrequency = ReturnPayFrequencyFKForDescription("Monthly")
            End If
            ' Month-based frequencies are compared with 12 and week-based frequencies with 52. For
            ' example, Monthly with period 12 gives True and Monthly with period 11 gives False.
            fintWeeksPaid = 52
            fintMonthsPaid = 12
            rblnFinalSubmissionForYear = False
            'get paytype
            fxobjLUPayFrequencys = New clsLUPayFrequencys
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, fxobjLUPayFrequencys) = True Then
                ' The description is upper-cased, so this match ignores case, unlike the
                ' exact-case match in GetRTIPayFrequency.
                fstrPayFrequency = fxobjLUPayFrequencys(1).PayFrequency.ToUpper

                Select Case fstrPayFrequency
                    ' Quarterly, half-yearly and annual frequencies share the monthly test. A
                    ' quarterly payroll is therefore final only when vintPeriod is 12.
                    Case "MONTHLY", "QUARTERLY", "HALF-YEARLY", "ANNUAL"
                        If vintPeriod = fintMonthsPaid Then
                            FinalSubmissionForYear = True
                        End If
                    Case "WEEKLY"
                        If vintPeriod = fintWeeksPaid Then
                            FinalSubmissionForYear = True
                        End If
                    ' 2-weekly and 4-weekly use the same test as weekly. For example, 2-weekly
                    ' with period 52 gives True, and with period 26 gives False.
                    Case "2-WEEKLY"
                        If vintPeriod = fintWeeksPaid Then
                            FinalSubmissionForYear = True
                        End If
                    Case "4-WEEKLY"
                        If vintPeriod = fintWeeksPaid Then
                            FinalSubmissionForYear = True
                        End If
                End Select

            End If
            ' The ByRef flag is copied from the return value here. The Finally block then copies
            ' it back, so the two always agree on exit, even after an exception.
            rblnFinalSubmissionForYear = FinalSubmissionForYear

CleanUp:
        Catch fxErr As Exception
ErrorTrap:
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                modGeneric.DisplayErrorMessage(Err)
            End With
        Finally
            FinalSubmissionForYear = rblnFinalSubmissionForYear
        End Try

    End Function

    ''' <summary>
    ''' Maps a pay frequency record to a short RTI frequency code. It also reports through ByRef
    ''' parameters whether the frequency is week-based and how many base periods one payment covers.
    ''' When the record is missing or its description matches no case, the result is an empty string
    ''' with rblnWeeklyPaid False and rintPeriodsCovered 1.
    ''' </summary>
    Public Function GetRTIPayFrequency(ByVal vlngPKLUPayFrequency As Long, ByRef rblnWeeklyPaid As Boolean, ByRef rintPeriodsCovered As Integer) As String
        GetRTIPayFrequency = ""

        Dim fblnTaxMonthCurrent As Boolean
        Dim fxobjLUPayFrequencys As clsLUPayFrequencys
        Dim fstrPayFrequency As String

GetData:
        Try
            fblnTaxMonthCurrent = True
            ' The ByRef outputs are reset before the lookup, so values the caller passed in never
            ' survive a failed or unmatched lookup.
            rblnWeeklyPaid = False
            rintPeriodsCovered = 1

            fxobjLUPayFrequencys = New clsLUPayFrequencys
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngPKLUPayFrequency, fxobjLUPayFrequencys) = True Then
                fstrPayFrequency = fxobjLUPayFrequencys(1).PayFrequency
                ' Descriptions are matched with exact case. "weekly" in lower case would fall
                ' through and leave the empty code.
                Select Case fstrPayFrequency
                    Case "Weekly"
                        GetRTIPayFrequency = "W1"
                        rblnWeeklyPaid = True
                        rintPeriodsCovered = 1
                    ' Periods covered are counted in weeks for weekly codes and in months for
                    ' monthly codes. 2-weekly gives W2 with 2, and 4-weekly gives W4 with 4.
                    Case "2-weekly"
                        GetRTIPayFrequency = "W2"
                        rblnWeeklyPaid = True
                        rintPeriodsCovered = 2
                    Case "4-weekly"
                        GetRTIPayFrequency = "W4"
                        rblnWeeklyPaid = True
                        rintPeriodsCovered = 4
                    Case "Monthly"
                        GetRTIPayFrequency = "M1"
                        rintPeriodsCovered = 1
                    Case "Quarterly"
                        GetRTIPayFrequency = "M3"
                        rintPeriodsCovered = 3
                    Case "Half-Yearly"
                        GetRTIPayFrequency = "M6"
                        rintPeriodsCovered = 6
                    ' Annual, One-Off and Irregular each report a single period covered. Only
                    ' Weekly, 2-weekly and 4-weekly set rblnWeeklyPaid to True.
                    Case "Annual"
                        GetRTIPayFrequency = "MA"
                        rintPeriodsCovered = 1
                    Case "One-Off"
                        GetRTIPayFrequency = "IO"
                        rintPeriodsCovered = 1
                    Case "Irregular"
                        GetRTIPayFrequency = "IR"
                        rintPeriodsCovered = 1
                End Select
            End If

CleanUp:
        Catch fxErr As Exception
ErrorTrap:
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                modGeneric.DisplayErrorMessage(Err)
            End With
        Finally
            fxobjLUPayFrequencys = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Totals one pay record's addition and deduction lines into two amounts and lists its trivial
    ''' commutation payments. The two collections run in parallel: item n of rcolTrivComPaymentType
    ''' holds the type letter for the amount in item n of rcolTrivialCommutations. Returns False
    ''' when the pay has no addition or deduction lines.
    ''' </summary>
    Public Function GetRTIPayAdditionDeductionDetails(ByVal vlngPKPay As Integer, ByRef rdblNonTaxOrNICPmt As Double, ByRef rdblItemsSubjectToClass1NIC As Double, Optional ByRef rcolTrivialCommutations As Collection = Nothing, Optional ByRef rcolTrivComPaymentType As Collection = Nothing) As Boolean

        Dim fdblItemsSubjectToClass1NIC As Double
        Dim fdblNonTaxOrNICPmt As Double
        Dim fxobjAdditionDeductions As clsAdditionDeductions
        Dim fxobjPayAdditionDeductions As clsPayAdditionDeductions
        Dim fxobjAdditionDeduction As clsAdditionDeduction
        Dim fxobjPayAdditionDeduction As clsPayAdditionDeduction
        Dim fdblTrivComCode3 As Double = 0.0

GetData:
        Try
            GetRTIPayAdditionDeductionDetails = True
            ' Both collections are replaced with new empty ones on every call, so anything the
            ' caller passed in is discarded rather than appended to.
            rcolTrivialCommutations = New Collection
            rcolTrivComPaymentType = New Collection

            fxobjPayAdditionDeductions = New clsPayAdditionDeductions
            ' Each pay line refers to its AdditionDeduction definition through
            ' FKAdditionDeduction. That definition's Addition, Tax and NIC flags decide which
            ' totals the line's amount joins. A line whose definition is not found is skipped
            ' entirely.
            If gobjVELRERIX.TorteTecSelectEntityByFK("PayAdditionDeduction", "Pay", vlngPKPay, fxobjPayAdditionDeductions) = True Then
                For Each fxobjPayAdditionDeduction In fxobjPayAdditionDeductions.CollectionObj
                    fxobjAdditionDeductions = New clsAdditionDeductions
                    If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", fxobjPayAdditionDeduction.FKAdditionDeduction, fxobjAdditionDeductions) = True Then
                        fxobjAdditionDeduction = fxobjAdditionDeductions(1)
                        ' Only additions that are subject to neither tax nor NIC count as
                        ' non-tax/NIC payments. For example, an addition of 20 with Tax and NIC
                        ' both False adds 20 here.
                        If fxobjAdditionDeduction.Addition = True And fxobjAdditionDeduction.Tax = False And fxobjAdditionDeduction.NIC = False Then
                            fdblNonTaxOrNICPmt = fdblNonTaxOrNICPmt + fxobjPayAdditionDeduction.Amount
                        End If
                        ' Lines subject to NIC but not tax add their amount to the Class 1 NIC
                        ' total whether they are additions or deductions. The amount is added as
                        ' stored, with no change of sign for deductions.
                        If fxobjAdditionDeduction.Addition = True Then
                            If fxobjAdditionDeduction.NIC = True And fxobjAdditionDeduction.Tax = False Then
                                fdblItemsSubjectToClass1NIC = fdblItemsSubjectToClass1NIC + fxobjPayAdditionDeduction.Amount
                            End If
                        End If
                        If fxobjAdditionDeduction.Addition = False Then
                            If fxobjAdditionDeduction.NIC = True And fxobjAdditionDeduction.Tax = False Then
                                fdblItemsSubjectToClass1NIC = fdblItemsSubjectToClass1NIC + fxobjPayAdditionDeduction.Amount
                            End If
                        End If
                        ' TRIVIAL1 and TRIVIAL2 additions each create their own entry, with type A
                        ' or B respectively. Two TRIVIAL1 lines of 100 and 40 therefore give two A
                        ' entries, 100 and 40.
                        If fxobjAdditionDeduction.ShortDesc.ToUpper = "TRIVIAL1" And fxobjAdditionDeduction.Addition = True Then
                            rcolTrivComPaymentType.Add("A")
                            rcolTrivialCommutations.Add(fxobjPayAdditionDeduction.Amount)
                        End If
                        If fxobjAdditionDeduction.ShortDesc.ToUpper = "TRIVIAL2" And fxobjAdditionDeduction.Addition = True Then
                            rcolTrivComPaymentType.Add("B")
                            rcolTrivialCommutations.Add(fxobjPayAdditionDeduction.Amount)
                        End If
                        ' Each TRIVIAL3 line and each TAX FREE TRIVIAL3 line adds to the code C
                        ' running total, whatever the order of the rows.
                        If fxobjAdditionDeduction.ShortDesc.ToUpper = "TRIVIAL3" And fxobjAdditionDeduction.Addition = True Then
                            fdblTrivComCode3 = fdblTrivComCode3 + fxobjPayAdditionDeduction.Amount
                        End If
                        If fxobjAdditionDeduction.ShortDesc.ToUpper = "TAX FREE TRIVIAL3" And fxobjAdditionDeduction.Addition = True Then
                            fdblTrivComCode3 = fdblTrivComCode3 + fxobjPayAdditionDeduction.Amount
                        End If
                    End If
                Next
                ' The combined TRIVIAL3 total becomes a single C entry, placed after all A and B
                ' entries, and only when it is positive. For example, TRIVIAL1 of 100, TRIVIAL3 of
                ' 50 and TAX FREE TRIVIAL3 of 25 give types A and C with amounts 100 and 75.
                If fdblTrivComCode3 > 0 Then
                    rcolTrivComPaymentType.Add("C")
                    rcolTrivialCommutations.Add(fdblTrivComCode3)
                End If
            Else
                ' With no lines found, both totals stay at zero and the collections stay empty.
                ' The Finally block still writes the zeros back to the caller.
                GetRTIPayAdditionDeductionDetails = False
            End If

CleanUp:
        Catch fxErr As Exception
ErrorTrap:
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                modGeneric.DisplayErrorMessage(Err)
            End With
        Finally
            fxobjPayAdditionDeductions = Nothing
            fxobjAdditionDeductions = Nothing
            'return values
            rdblNonTaxOrNICPmt = fdblNonTaxOrNICPmt
            rdblItemsSubjectToClass1NIC = fdblItemsSubjectToClass1NIC
        End Try

    End Function


#End Region


End Module
