' Builds the in-year movement parts of a GovTalk XML document with MSXML2: P453 and P451 blocks
' for each item of a collection, and a single WNU Employee record. The two collection builders
' walk their collection from index 1 and let a helper supply each Employee element. They then
' create every child element and text node first and attach them in a second pass, so the element
' order in the output is set only by the order of the appendChild calls. Both passes of a builder
' test the same conditions, so each optional node is attached only when it was created for the
' current item. BuildP451 and BuildWNUEmployee re-raise any error with a source naming the
' routine, while BuildP453 has no handler and its errors reach the caller unchanged.
Option Strict Off
Option Explicit On

Imports MSXML2

Partial Module modFBI


    ''' <summary>
    ''' Returns True once every P453 item has been written, and otherwise raises. With an empty
    ''' collection the loop never runs and nothing is added to the document.
    ''' </summary>
    Public Function BuildP453(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                              ByRef rxeleInYearMovements As MSXML2.IXMLDOMElement, _
                              ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
                              ByRef rcolP453s As clsP453s) As Boolean

        Dim lintLoop As Integer
        Dim robjP453 As clsP453

        Dim xeleEmployee As MSXML2.IXMLDOMElement = Nothing
        Dim xeleStartDate As MSXML2.IXMLDOMElement
        Dim xelePreviousEmployer As MSXML2.IXMLDOMElement
        Dim xeleHMRCOfficeDetails As MSXML2.IXMLDOMElement = Nothing
        Dim xeleNumber As MSXML2.IXMLDOMElement
        Dim xeleReference As MSXML2.IXMLDOMElement
        Dim xeleTaxCodeInUse As MSXML2.IXMLDOMElement
        Dim xeleCumulativeDetails As MSXML2.IXMLDOMElement
        Dim xelePeriod As MSXML2.IXMLDOMElement
        Dim xeleTotalPayToDate As MSXML2.IXMLDOMElement
        Dim xeleTotalTaxToDate As MSXML2.IXMLDOMElement
        Dim xeleLeavingDate As MSXML2.IXMLDOMElement
        Dim xeleTaxCodeAtLeaving As MSXML2.IXMLDOMElement = Nothing
        Dim xeleP11Figure As MSXML2.IXMLDOMElement
        Dim xeleStudentLoanIndicator As MSXML2.IXMLDOMElement
        Dim xeleNoPayUntilApril As MSXML2.IXMLDOMElement
        Dim xtxtStartDate As MSXML2.IXMLDOMText
        Dim xtxtNumber As MSXML2.IXMLDOMText
        Dim xtxtReference As MSXML2.IXMLDOMText
        Dim xtxtTaxCodeInUse As MSXML2.IXMLDOMText
        Dim xtxtPeriod As MSXML2.IXMLDOMText
        Dim xtxtTotalPayToDate As MSXML2.IXMLDOMText = Nothing
        Dim xtxtTotalTaxToDate As MSXML2.IXMLDOMText = Nothing
        Dim xeleUnion As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtLeavingDate As MSXML2.IXMLDOMText
        Dim xtxtTaxCodeAtLeaving As MSXML2.IXMLDOMText = Nothing
        Dim xtxtP11Figure As MSXML2.IXMLDOMText
        Dim xtxtStudentLoanIndicator As MSXML2.IXMLDOMText
        Dim xtxtNoPayUntilApril As MSXML2.IXMLDOMText

        ' The node variables are shared by all iterations and are not cleared between items. A
        ' node left over from an earlier item is never attached, because each one is appended only
        ' under the same test that created it.
        xeleCumulativeDetails = Nothing
        xtxtNumber = Nothing
        xeleReference = Nothing
        xeleNumber = Nothing
        xeleTotalTaxToDate = Nothing
        xeleTotalPayToDate = Nothing
        xtxtTotalTaxToDate = Nothing
        xeleTaxCodeInUse = Nothing
        xeleTaxCodeAtLeaving = Nothing
        xtxtLeavingDate = Nothing
        xeleStartDate = Nothing
        xtxtTaxCodeAtLeaving = Nothing
        xtxtTaxCodeInUse = Nothing
        xeleLeavingDate = Nothing
        xtxtTotalPayToDate = Nothing
        xtxtNoPayUntilApril = Nothing
        xeleNoPayUntilApril = Nothing
        xelePreviousEmployer = Nothing
        xtxtP11Figure = Nothing
        xeleP11Figure = Nothing
        xeleHMRCOfficeDetails = Nothing
        xtxtReference = Nothing
        xtxtPeriod = Nothing
        xeleTaxCodeInUse = Nothing
        xelePeriod = Nothing
        xtxtStartDate = Nothing
        xtxtStudentLoanIndicator = Nothing
        xeleStudentLoanIndicator = Nothing

        ' The collection is indexed from 1 to Count inclusive.
        For lintLoop = 1 To rcolP453s.Count
            robjP453 = New clsP453
            ' The code below appends to xeleEmployee, so it relies on BuildP453Employee setting
            ' that variable for this item before any child is attached.
            robjP453 = rcolP453s(lintLoop)

            'Build P453 Employee rec
            BuildP453Employee(rxdocGovTalk, rxeleInYearMovements, robjP453, xeleEmployee)

            'StartDate
            xeleStartDate = rxdocGovTalk.createElement("StartDate")
            ' StartDate goes through FormatString with the "yyyy-mm-dd" pattern. LeavingDate at
            ' the end is written exactly as stored, with no formatting.
            xtxtStartDate = rxdocGovTalk.createTextNode(FormatString(robjP453.StartDate, "yyyy-mm-dd"))

            'PreviousEmployer
            xelePreviousEmployer = rxdocGovTalk.createElement("PreviousEmployer")

            'HMRCOfficeDetails
            xeleHMRCOfficeDetails = rxdocGovTalk.createElement("HMRCOfficeDetails")

            'Number
            xeleNumber = rxdocGovTalk.createElement("Number")
            ' The tax office Number and Reference are written as stored, and both are always
            ' emitted inside HMRCOfficeDetails.
            xtxtNumber = rxdocGovTalk.createTextNode(robjP453.TaxOfficeNumber)

            'Reference
            xeleReference = rxdocGovTalk.createElement("Reference")
            xtxtReference = rxdocGovTalk.createTextNode(robjP453.TaxOfficeRef)

            'TaxCodeInUse
            xeleTaxCodeInUse = rxdocGovTalk.createElement("TaxCodeInUse")
            xtxtTaxCodeInUse = rxdocGovTalk.createTextNode(robjP453.TaxCodeInUse)

            ' Cumulative figures from the previous employment are built only when that employment
            ' has no Week1/Month1 indicator. In the other case TaxCodeAtLeaving is flagged instead
            ' further down.
            If robjP453.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                'CumulativeDetails
                xeleCumulativeDetails = rxdocGovTalk.createElement("CumulativeDetails")

                'Period
                xelePeriod = rxdocGovTalk.createElement("Period")
                xtxtPeriod = rxdocGovTalk.createTextNode(FormatString(robjP453.PeriodWM, "00"))
                ' The Type attribute carries WeekMonthType unchanged and the Period text is the
                ' formatted PeriodWM.
                xelePeriod.setAttribute("Type", robjP453.WeekMonthType)

                If robjP453.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                    'TotalPayToDate
                    xeleTotalPayToDate = rxdocGovTalk.createElement("TotalPayToDate")
                    ' Under Option Strict Off, TotalPayToDate and TotalTaxToDate are converted
                    ' implicitly to the string createTextNode needs, whatever their declared type.
                    xtxtTotalPayToDate = rxdocGovTalk.createTextNode(robjP453.TotalPayToDate)

                    'TotalTaxToDate
                    xeleTotalTaxToDate = rxdocGovTalk.createElement("TotalTaxToDate")
                    xtxtTotalTaxToDate = rxdocGovTalk.createTextNode(robjP453.TotalTaxToDate)
                ElseIf Len(robjP453.TaxCodeAtLeaving) > 0 And robjP453.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                    'TotalPayToDate
                    xeleTotalPayToDate = rxdocGovTalk.createElement("TotalPayToDate")
                    xtxtTotalPayToDate = rxdocGovTalk.createTextNode(robjP453.TotalPayToDate)

                    'TotalTaxToDate
                    xeleTotalTaxToDate = rxdocGovTalk.createElement("TotalTaxToDate")
                    xtxtTotalTaxToDate = rxdocGovTalk.createTextNode(robjP453.TotalTaxToDate)
                End If
            End If

            'NoPayUntilApril
            If robjP453.NoPayUntilApril Then
                ' When the flag is False the element is left out entirely rather than written with
                ' a "no" value.
                xeleNoPayUntilApril = rxdocGovTalk.createElement("NoPayUntilApril")
                xtxtNoPayUntilApril = rxdocGovTalk.createTextNode("yes")
            End If

            ' Any indicator other than GovW1M1IndNull for this employment puts
            ' Week1Month1Indicator="X" on TaxCodeInUse.
            If robjP453.ThisEmpW1M1Indicator <> GovW1M1Ind.GovW1M1IndNull Then
                xeleTaxCodeInUse.setAttribute("Week1Month1Indicator", "X")
            ElseIf Len(robjP453.TaxCodeInUse) > 0 And Not robjP453.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                xeleTaxCodeInUse.setAttribute("Week1Month1Indicator", "X")
            End If

            'P11Figure
            If robjP453.P11Figure > 0 Then
                ' A P11Figure of zero or below omits the element. Positive values are formatted
                ' with the module's currency format.
                xeleP11Figure = rxdocGovTalk.createElement("P11Figure")
                xtxtP11Figure = rxdocGovTalk.createTextNode(FormatString(robjP453.P11Figure, mstr_CURRENCY_FORMAT))
            End If
            'StudentLoanIndicator
            If robjP453.StudentLoanIndicator Then
                ' As with NoPayUntilApril, a False flag omits the element.
                xeleStudentLoanIndicator = rxdocGovTalk.createElement("StudentLoanIndicator")
                xtxtStudentLoanIndicator = rxdocGovTalk.createTextNode("yes")
            End If

            'LeavingDate
            xeleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
            xtxtLeavingDate = rxdocGovTalk.createTextNode(robjP453.LeavingDate)

            'TaxCodeAtLeaving
            xeleTaxCodeAtLeaving = rxdocGovTalk.createElement("TaxCodeAtLeaving")
            xtxtTaxCodeAtLeaving = rxdocGovTalk.createTextNode(robjP453.TaxCodeAtLeaving)

            ' This uses the opposite test to the one before CumulativeDetails, so each item gets
            ' either CumulativeDetails or a flagged TaxCodeAtLeaving, never both. For example, a
            ' previous indicator of Week gives no CumulativeDetails and sets
            ' Week1Month1Indicator="X" here.
            If robjP453.PrevEmpW1M1Indicator <> GovW1M1Ind.GovW1M1IndNull Then
                xeleTaxCodeAtLeaving.setAttribute("Week1Month1Indicator", "X")
            ElseIf Len(robjP453.TaxCodeAtLeaving) > 0 And Not robjP453.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                xeleTaxCodeAtLeaving.setAttribute("Week1Month1Indicator", "X")
            End If

            'Start building P453
            xeleStartDate.appendChild(xtxtStartDate)
            ' The assembly pass starts here. Employee children come out as StartDate,
            ' PreviousEmployer, TaxCodeInUse, the optional CumulativeDetails, NoPayUntilApril,
            ' P11Figure and StudentLoanIndicator, then LeavingDate and TaxCodeAtLeaving.
            xeleEmployee.appendChild(xeleStartDate)

            xeleEmployee.appendChild(xelePreviousEmployer)

            ' A parent can be attached before its own children are added, because only the sibling
            ' order of the appends shapes the output.
            xelePreviousEmployer.appendChild(xeleHMRCOfficeDetails)

            xeleNumber.appendChild(xtxtNumber)
            xeleHMRCOfficeDetails.appendChild(xeleNumber)

            xeleReference.appendChild(xtxtReference)
            xeleHMRCOfficeDetails.appendChild(xeleReference)

            xeleTaxCodeInUse.appendChild(xtxtTaxCodeInUse)
            xeleEmployee.appendChild(xeleTaxCodeInUse)

            ' This repeats the creation test, so xeleCumulativeDetails and xelePeriod here are the
            ' nodes made for this item. Changing the test in one pass without the other would
            ' attach stale or Nothing nodes.
            If robjP453.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                xeleEmployee.appendChild(xeleCumulativeDetails)

                xelePeriod.appendChild(xtxtPeriod)

                xeleCumulativeDetails.appendChild(xelePeriod)

                If robjP453.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                    xeleTotalPayToDate.appendChild(xtxtTotalPayToDate)

                    xeleCumulativeDetails.appendChild(xeleTotalPayToDate)

                    xeleTotalTaxToDate.appendChild(xtxtTotalTaxToDate)
                    xeleCumulativeDetails.appendChild(xeleTotalTaxToDate)
                ElseIf Len(robjP453.TaxCodeAtLeaving) > 0 And robjP453.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                    xeleTotalPayToDate.appendChild(xtxtTotalPayToDate)

                    xeleCumulativeDetails.appendChild(xeleTotalPayToDate)

                    xeleTotalTaxToDate.appendChild(xtxtTotalTaxToDate)
                    xeleCumulativeDetails.appendChild(xeleTotalTaxToDate)
                End If
            End If

            ' Each optional element is appended under exactly the condition that created it above.
            If robjP453.NoPayUntilApril Then
                'NoPayUntilApril
                xeleNoPayUntilApril.appendChild(xtxtNoPayUntilApril)
                xeleEmployee.appendChild(xeleNoPayUntilApril)
            End If

            If robjP453.P11Figure > 0 Then
                xeleP11Figure.appendChild(xtxtP11Figure)
                xeleEmployee.appendChild(xeleP11Figure)
            End If

            'StudentLoanIndicator
            If robjP453.StudentLoanIndicator Then
                xeleStudentLoanIndicator.appendChild(xtxtStudentLoanIndicator)
                xeleEmployee.appendChild(xeleStudentLoanIndicator)
            End If

            xeleLeavingDate.appendChild(xtxtLeavingDate)
            xeleEmployee.appendChild(xeleLeavingDate)

            xeleTaxCodeAtLeaving.appendChild(xtxtTaxCodeAtLeaving)
            ' TaxCodeAtLeaving is always the last child of Employee, with or without its
            ' Week1Month1Indicator attribute.
            xeleEmployee.appendChild(xeleTaxCodeAtLeaving)

        Next

        ' True is the only value returned, because failures surface as raised errors.
        BuildP453 = True
        Exit Function

    End Function


    ''' <summary>
    ''' Writes each P451 item under the Employee element from BuildInYearEmployee. The item's pay
    ''' for this employment and its Week1/Month1 indicator choose CumulativeDetails, ThisEmployment
    ''' or both. Returns True, or re-raises through BuildP451_ERR.
    ''' </summary>
    Public Function BuildP451(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                              ByRef rxeleInYearMovements As MSXML2.IXMLDOMElement, _
                              ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
                              ByRef rcolP451s As clsP451s) As Boolean

        Dim lintLoop As Integer
        Dim robjP451 As clsP451

        Dim xeleEmployee As MSXML2.IXMLDOMElement = Nothing
        Dim xeleTaxCodeAtLeaving As MSXML2.IXMLDOMElement = Nothing
        Dim xeleCumulativeDetails As MSXML2.IXMLDOMElement
        Dim xelePeriod As MSXML2.IXMLDOMElement
        Dim xeleTotalPayToDate As MSXML2.IXMLDOMElement
        Dim xeleTotalTaxToDate As MSXML2.IXMLDOMElement
        Dim xeleThisEmployment As MSXML2.IXMLDOMElement = Nothing
        Dim xeleTotalPay As MSXML2.IXMLDOMElement = Nothing
        Dim xeleTotalTax As MSXML2.IXMLDOMElement = Nothing
        Dim xeleStudentLoanIndicator As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtTaxCodeAtLeaving As MSXML2.IXMLDOMText
        Dim xstrPeriod As String
        Dim xtxtPeriod As MSXML2.IXMLDOMText
        Dim xtxtTotalPayToDate As MSXML2.IXMLDOMText
        Dim xtxtTotalTaxToDate As MSXML2.IXMLDOMText
        Dim xtxtTotalPay As MSXML2.IXMLDOMText = Nothing
        Dim xtxtTotalTax As MSXML2.IXMLDOMText = Nothing
        Dim xtxtStudentLoanIndicator As MSXML2.IXMLDOMText

        xeleTotalTaxToDate = Nothing
        xtxtTaxCodeAtLeaving = Nothing
        xtxtPeriod = Nothing
        xstrPeriod = Nothing
        xeleThisEmployment = Nothing
        xeleTotalPayToDate = Nothing
        xelePeriod = Nothing
        xeleTotalPay = Nothing
        xtxtTotalPayToDate = Nothing
        xeleTaxCodeAtLeaving = Nothing
        xeleTotalTax = Nothing
        xtxtTotalPay = Nothing
        xtxtTotalTax = Nothing
        xeleCumulativeDetails = Nothing
        xeleStudentLoanIndicator = Nothing
        xtxtStudentLoanIndicator = Nothing

        ' The handler covers the whole loop, including CDbl conversions of non-numeric pay or tax
        ' strings.
        On Error GoTo BuildP451_ERR

        For lintLoop = 1 To rcolP451s.Count
            robjP451 = New clsP451
            ' The code below appends to xeleEmployee, so it relies on BuildInYearEmployee setting
            ' that variable for this item.
            robjP451 = rcolP451s(lintLoop)

            'Build P451 Employee rec
            BuildInYearEmployee(rxdocGovTalk, rxeleInYearMovements, robjP451, xeleEmployee)

            'TaxCodeAtLeaving
            xeleTaxCodeAtLeaving = rxdocGovTalk.createElement("TaxCodeAtLeaving")
            ' TaxCodeAtLeaving is filled from FinalTaxCode. It may gain a Week1Month1Indicator
            ' attribute in the Week/Month branch below.
            xtxtTaxCodeAtLeaving = rxdocGovTalk.createTextNode(robjP451.FinalTaxCode)

            ' This is an exact string test: "" and "0.00" take this path, but values such as "0"
            ' or "0.0" fall through to the numeric tests in the Else part.
            If robjP451.ThisEmpPay = "" Or robjP451.ThisEmpPay = "0.00" Then
                '        Employee was already employed before the start of the tax year and has no pay in this period
                '        [No part of the ThisEmployement element are required in this case]
                ' no pay in this period
                'CumulativeDetails
                xeleCumulativeDetails = rxdocGovTalk.createElement("CumulativeDetails")

                'Period
                xelePeriod = rxdocGovTalk.createElement("Period")
                xstrPeriod = robjP451.PeriodWM
                ' Single-character periods are zero-padded, so "7" becomes "07". "12" stays as it
                ' is, and an empty period stays empty.
                If Len(xstrPeriod) = 1 Then
                    xstrPeriod = "0" & xstrPeriod
                End If
                xtxtPeriod = rxdocGovTalk.createTextNode(xstrPeriod)
                xelePeriod.setAttribute("Type", robjP451.WeekMonthType)

                'TotalPayToDate
                xeleTotalPayToDate = rxdocGovTalk.createElement("TotalPayToDate")
                xtxtTotalPayToDate = rxdocGovTalk.createTextNode(robjP451.TotalPayToDate)

                'TotalTaxToDate
                xeleTotalTaxToDate = rxdocGovTalk.createElement("TotalTaxToDate")
                xtxtTotalTaxToDate = rxdocGovTalk.createTextNode(robjP451.TotalTaxToDate)
            Else
                'ThisEmpPayment
                If (CDbl(robjP451.ThisEmpPay) > 0 Or CDbl(robjP451.ThisEmpTax) > 0) And robjP451.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull And Len(robjP451.ThisEmpEndDate) > 0 Then
                    'The employee has received pay since the start of this tax year
                    'the end of Payment is not known and there is final tax code
                    'Put Employee on Cumulative
                    'CumulativeDetails
                    xeleCumulativeDetails = rxdocGovTalk.createElement("CumulativeDetails")

                    'Period
                    xelePeriod = rxdocGovTalk.createElement("Period")
                    ' Reached when pay is present, pay or tax converts above zero, this employment
                    ' has no Week1/Month1 indicator and ThisEmpEndDate is non-empty. This case
                    ' writes both CumulativeDetails and ThisEmployment. VB And/Or do not
                    ' short-circuit, so CDbl runs on both ThisEmpPay and ThisEmpTax every time.
                    xstrPeriod = robjP451.PeriodWM
                    If Len(xstrPeriod) = 1 Then
                        xstrPeriod = "0" & xstrPeriod
                    End If
                    xtxtPeriod = rxdocGovTalk.createTextNode(xstrPeriod)
                    xelePeriod.setAttribute("Type", robjP451.WeekMonthType)

                    'TotalPayToDate
                    xeleTotalPayToDate = rxdocGovTalk.createElement("TotalPayToDate")
                    xtxtTotalPayToDate = rxdocGovTalk.createTextNode(robjP451.TotalPayToDate)

                    'TotalTaxToDate
                    xeleTotalTaxToDate = rxdocGovTalk.createElement("TotalTaxToDate")
                    xtxtTotalTaxToDate = rxdocGovTalk.createTextNode(robjP451.TotalTaxToDate)

                    '[II]The rest of the ThisEmployment element is optional and should be only be present
                    '   begins the payroll year on Week 1/Month 1 basis
                    'ThisEmployment
                    xeleThisEmployment = rxdocGovTalk.createElement("ThisEmployment")

                    'TotalPay
                    xeleTotalPay = rxdocGovTalk.createElement("TotalPay")
                    ' TotalPay keeps the original ThisEmpPay string, for example "250.00", rather
                    ' than a reformatted number.
                    xtxtTotalPay = rxdocGovTalk.createTextNode(robjP451.ThisEmpPay)

                    'TotalTax
                    xeleTotalTax = rxdocGovTalk.createElement("TotalTax")
                    ' Negative tax is written as "0.00", so "-12.50" becomes "0.00". Zero or
                    ' positive tax keeps its original string.
                    If CDbl(robjP451.ThisEmpTax) < 0 Then
                        xtxtTotalTax = rxdocGovTalk.createTextNode("0.00")
                    Else
                        xtxtTotalTax = rxdocGovTalk.createTextNode(robjP451.ThisEmpTax)
                    End If
                Else
                    ' A Month or Week indicator gives ThisEmployment only, with no
                    ' CumulativeDetails, and flags TaxCodeAtLeaving.
                    If robjP451.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth Or _
                       robjP451.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek Then
                        'The employee begins in the current year  on Week 1/Month 1 basis
                        'TaxCodeAtLeaving
                        xeleTaxCodeAtLeaving.setAttribute("Week1Month1Indicator", "X")

                        '[II]The rest of the ThisEmployment element is optional and should be only be present
                        '   begins the payroll year on Week 1/Month 1 basis
                        'ThisEmployment
                        xeleThisEmployment = rxdocGovTalk.createElement("ThisEmployment")

                        'TotalPay
                        xeleTotalPay = rxdocGovTalk.createElement("TotalPay")
                        xtxtTotalPay = rxdocGovTalk.createTextNode(robjP451.ThisEmpPay)

                        'TotalTax
                        xeleTotalTax = rxdocGovTalk.createElement("TotalTax")
                        ' The same negative-tax rule as in the cumulative-plus-ThisEmployment case
                        ' applies here.
                        If CDbl(robjP451.ThisEmpTax) < 0 Then
                            xtxtTotalTax = rxdocGovTalk.createTextNode("0.00")
                        Else
                            xtxtTotalTax = rxdocGovTalk.createTextNode(robjP451.ThisEmpTax)
                        End If
                    Else
                        'Begins the payroll year on a Cumulative basis
                        'CumulativeDetails
                        xeleCumulativeDetails = rxdocGovTalk.createElement("CumulativeDetails")

                        'Period
                        xelePeriod = rxdocGovTalk.createElement("Period")
                        ' This is the fallback for every remaining case. For example, ThisEmpPay
                        ' "0" with ThisEmpTax "0" and a Null indicator misses the first test ("0"
                        ' is not "0.00"), fails the above-zero test and fails the Week/Month test,
                        ' so it lands here with CumulativeDetails only.
                        xstrPeriod = robjP451.PeriodWM
                        If Len(xstrPeriod) = 1 Then
                            xstrPeriod = "0" & xstrPeriod
                        End If
                        xtxtPeriod = rxdocGovTalk.createTextNode(xstrPeriod)
                        xelePeriod.setAttribute("Type", robjP451.WeekMonthType)

                        'TotalPayToDate
                        xeleTotalPayToDate = rxdocGovTalk.createElement("TotalPayToDate")
                        xtxtTotalPayToDate = rxdocGovTalk.createTextNode(robjP451.TotalPayToDate)

                        'TotalTaxToDate
                        xeleTotalTaxToDate = rxdocGovTalk.createElement("TotalTaxToDate")
                        xtxtTotalTaxToDate = rxdocGovTalk.createTextNode(robjP451.TotalTaxToDate)
                    End If
                End If
            End If

            'StudentLoanIndicator
            If robjP451.StudentLoanIndicator Then
                ' StudentLoanIndicator is written as "yes" only when set, and it is appended as
                ' the last child of Employee.
                xeleStudentLoanIndicator = rxdocGovTalk.createElement("StudentLoanIndicator")
                xtxtStudentLoanIndicator = rxdocGovTalk.createTextNode("yes")
            End If

            ' TaxCodeAtLeaving is always the first child this routine adds to Employee.
            xeleTaxCodeAtLeaving.appendChild(xtxtTaxCodeAtLeaving)
            xeleEmployee.appendChild(xeleTaxCodeAtLeaving)

            ' These tests repeat the creation branches one for one, so only the nodes made for
            ' this item are attached. Any change to one set of conditions must be copied to the
            ' other.
            If robjP451.ThisEmpPay = "" Or robjP451.ThisEmpPay = "0.00" Then
                'Employee was already employed before the start of the tax year and has no pay in this period
                '       No part of the ThisEmployement element is required in this case

                ' no pay in this period
                xeleEmployee.appendChild(xeleCumulativeDetails)

                xelePeriod.appendChild(xtxtPeriod)
                xeleCumulativeDetails.appendChild(xelePeriod)

                xeleTotalPayToDate.appendChild(xtxtTotalPayToDate)
                xeleCumulativeDetails.appendChild(xeleTotalPayToDate)

                xeleTotalTaxToDate.appendChild(xtxtTotalTaxToDate)
                xeleCumulativeDetails.appendChild(xeleTotalTaxToDate)
            Else
                'ThisEmpPayment
                If (CDbl(robjP451.ThisEmpPay) > 0 Or CDbl(robjP451.ThisEmpTax) > 0) And robjP451.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull And Len(robjP451.ThisEmpEndDate) > 0 Then
                    'The employee has received pay since the start of this tax year
                    'the end of Payment is not known and there is final tax code
                    'Put Employee on Cumulative
                    xeleEmployee.appendChild(xeleCumulativeDetails)

                    xelePeriod.appendChild(xtxtPeriod)
                    xeleCumulativeDetails.appendChild(xelePeriod)

                    xeleTotalPayToDate.appendChild(xtxtTotalPayToDate)
                    xeleCumulativeDetails.appendChild(xeleTotalPayToDate)

                    xeleTotalTaxToDate.appendChild(xtxtTotalTaxToDate)
                    xeleCumulativeDetails.appendChild(xeleTotalTaxToDate)
                    ' ThisEmployment follows CumulativeDetails as a sibling under Employee.
                    xeleEmployee.appendChild(xeleThisEmployment)

                    xeleTotalPay.appendChild(xtxtTotalPay)
                    xeleThisEmployment.appendChild(xeleTotalPay)

                    xeleTotalTax.appendChild(xtxtTotalTax)
                    xeleThisEmployment.appendChild(xeleTotalTax)
                Else
                    ' Week/Month basis: ThisEmployment is appended directly after
                    ' TaxCodeAtLeaving.
                    If robjP451.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth Or _
                       robjP451.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek Then
                        'The employee begins in the current year  on Week 1 / Month 1 basis
                        '[II]The rest of the ThisEmployment element is optional and should be only be present
                        '   begins the payroll year on Week 1/Month 1 basis
                        xeleEmployee.appendChild(xeleThisEmployment)

                        xeleTotalPay.appendChild(xtxtTotalPay)
                        xeleThisEmployment.appendChild(xeleTotalPay)

                        xeleTotalTax.appendChild(xtxtTotalTax)
                        xeleThisEmployment.appendChild(xeleTotalTax)
                    Else
                        'Begins the payroll year on a Cumulative basis
                        xeleEmployee.appendChild(xeleCumulativeDetails)

                        xelePeriod.appendChild(xtxtPeriod)
                        xeleCumulativeDetails.appendChild(xelePeriod)

                        xeleTotalPayToDate.appendChild(xtxtTotalPayToDate)
                        xeleCumulativeDetails.appendChild(xeleTotalPayToDate)

                        xeleTotalTaxToDate.appendChild(xtxtTotalTaxToDate)
                        xeleCumulativeDetails.appendChild(xeleTotalTaxToDate)
                    End If
                End If
            End If

            'StudentLoanIndicator
            If robjP451.StudentLoanIndicator Then
                ' StudentLoanIndicator is appended under the same flag test that created it.
                xeleStudentLoanIndicator.appendChild(xtxtStudentLoanIndicator)
                xeleEmployee.appendChild(xeleStudentLoanIndicator)
            End If


        Next lintLoop

        ' True is the only value returned, because failures are re-raised.
        BuildP451 = True
        Exit Function

BuildP451_ERR:

        ' An error whose Source is just this assembly's name gets the routine name as its Source.
        ' Sources from elsewhere are kept, and the same number and description are raised again.
        Dim errFBI As ErrObject = Err
        If errFBI.Source = My.Application.Info.AssemblyName Then errFBI.Source = "modFBI.BuildP451"
        errFBI.Raise(Err.Number, errFBI.Source, Err.Description)
        errFBI = Nothing


    End Function


    ''' <summary>
    ''' Unlike the other two builders, this one creates its own Employee element and attaches it to
    ''' rxeleInYearMovements. It then adds Name, optional NINO and the old and new works numbers,
    ''' and returns True or re-raises.
    ''' </summary>
    Public Function BuildWNUEmployee(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                     ByRef rxeleInYearMovements As MSXML2.IXMLDOMElement, _
                                     ByVal objWNU As clsWNU) As Boolean

        Dim xeleEmployee As MSXML2.IXMLDOMElement
        Dim xeleTitle As MSXML2.IXMLDOMElement
        Dim xeleFore1 As MSXML2.IXMLDOMElement
        Dim xeleFore2 As MSXML2.IXMLDOMElement
        Dim xeleSur As MSXML2.IXMLDOMElement
        Dim xeleName As MSXML2.IXMLDOMElement = Nothing
        Dim xeleNINO As MSXML2.IXMLDOMElement = Nothing
        Dim xeleOldWksNo As MSXML2.IXMLDOMElement = Nothing
        Dim xeleNewWksNo As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtForename1 As MSXML2.IXMLDOMText
        Dim xtxtForename2 As MSXML2.IXMLDOMText
        Dim xtxtSurname As MSXML2.IXMLDOMText
        Dim xtxtNINO As MSXML2.IXMLDOMText
        Dim xtxtOldWksNo As MSXML2.IXMLDOMText
        Dim xtxtNewWksNo As MSXML2.IXMLDOMText
        Dim xtxtTitle As MSXML2.IXMLDOMText = Nothing

        xeleNewWksNo = Nothing
        xtxtSurname = Nothing
        xtxtForename2 = Nothing
        xeleFore2 = Nothing
        xtxtForename1 = Nothing
        xeleFore1 = Nothing
        xeleSur = Nothing
        xtxtNINO = Nothing
        xtxtOldWksNo = Nothing
        xtxtNewWksNo = Nothing
        xeleNINO = Nothing
        xeleOldWksNo = Nothing
        xeleTitle = Nothing
        xtxtTitle = Nothing

        On Error GoTo BuildWNUEmployee_ERR

        'Build WNU Employee record

        xeleEmployee = rxdocGovTalk.createElement("Employee")

        '    Mandatory
        '    If present, must contain Title, Forename1, Surname
        '    Not to be populated if returning employee to previous ref.
        xeleName = rxdocGovTalk.createElement("Name")

        ' The Ttl element exists only when a title is present, and the append further down repeats
        ' the same length test.
        If Len(objWNU.Title) > 0 Then
            xeleTitle = rxdocGovTalk.createElement("Ttl")
            xtxtTitle = rxdocGovTalk.createTextNode(objWNU.Title)
        End If

        ' The first Fore node is always created, but it is attached only when Forename1 is
        ' non-empty.
        xeleFore1 = rxdocGovTalk.createElement("Fore")
        xtxtForename1 = rxdocGovTalk.createTextNode(objWNU.Forename1)

        If Len(objWNU.Forename2) > 0 Then
            xeleFore2 = rxdocGovTalk.createElement("Fore")
            xtxtForename2 = rxdocGovTalk.createTextNode(objWNU.Forename2)
        End If

        ' Sur is always attached, so an empty surname still produces an empty Sur element.
        xeleSur = rxdocGovTalk.createElement("Sur")
        xtxtSurname = rxdocGovTalk.createTextNode(objWNU.Surname)

        'NINO optional
        If Len(objWNU.NINO) = 8 Then
            ' An 8-character NINO gets "A" appended, giving 9 characters. The new value is written
            ' back to objWNU.NINO, so the length test and text node below use it. Other lengths
            ' pass unchanged, and an empty NINO omits the element.
            objWNU.NINO = objWNU.NINO & "A"
        End If
        If Len(objWNU.NINO) > 0 Then
            xeleNINO = rxdocGovTalk.createElement("NINO")
            xtxtNINO = rxdocGovTalk.createTextNode(objWNU.NINO)
        End If

        ' Each works number is emitted only when non-empty.
        If Len(objWNU.NewWkNo) > 0 Then
            xeleNewWksNo = rxdocGovTalk.createElement("NewWorksNumber")
            xtxtNewWksNo = rxdocGovTalk.createTextNode(objWNU.NewWkNo)
        End If

        If Len(objWNU.OldWkNo) > 0 Then
            xeleOldWksNo = rxdocGovTalk.createElement("OldWorksNumber")
            xtxtOldWksNo = rxdocGovTalk.createTextNode(objWNU.OldWkNo)
        End If


        ' Employee is attached before it is filled and lands after any children
        ' rxeleInYearMovements already has.
        rxeleInYearMovements.appendChild(xeleEmployee)
        '    Mandatory
        '    If present, must contain Title, Forename1, Surname
        '    Not to be populated if returning employee to previous ref.
        xeleEmployee.appendChild(xeleName)

        If Len(objWNU.Title) > 0 Then
            xeleTitle.appendChild(xtxtTitle)
            xeleName.appendChild(xeleTitle)
        End If

        If Len(objWNU.Forename1) > 0 Then
            xeleFore1.appendChild(xtxtForename1)
            xeleName.appendChild(xeleFore1)
        End If

        If Len(objWNU.Forename2) > 0 Then
            xeleFore2.appendChild(xtxtForename2)
            xeleName.appendChild(xeleFore2)
        End If

        xeleSur.appendChild(xtxtSurname)
        xeleName.appendChild(xeleSur)

        'NINO optional
        If Len(objWNU.NINO) > 0 Then
            xeleNINO.appendChild(xtxtNINO)
            xeleEmployee.appendChild(xeleNINO)
        End If

        ' The output order is NINO, OldWorksNumber, NewWorksNumber, the reverse of the order in
        ' which the two works-number nodes were created.
        If Len(objWNU.OldWkNo) > 0 Then
            xeleOldWksNo.appendChild(xtxtOldWksNo)
            xeleEmployee.appendChild(xeleOldWksNo)
        End If

        If Len(objWNU.NewWkNo) > 0 Then
            xeleNewWksNo.appendChild(xtxtNewWksNo)
            xeleEmployee.appendChild(xeleNewWksNo)
        End If

        ' True is the only value returned, because failures are re-raised.
        BuildWNUEmployee = True
        Exit Function

BuildWNUEmployee_ERR:
        ' The source is rewritten and the error re-raised exactly as in BuildP451's handler, using
        ' this routine's name.
        Dim errFBI As ErrObject = Err
        If errFBI.Source = My.Application.Info.AssemblyName Then errFBI.Source = "modFBI.BuildWNUEmployee"
        errFBI.Raise(Err.Number, errFBI.Source, Err.Description)
        errFBI = Nothing

    End Function

End Module
