' Builds the National Insurance part of an employment record in a GovTalk XML document, and sends
' a follow-up RTI submission for a range of periods. Each builder takes the caller's DOM document
' and an existing employment element, appends an NIlettersAndValues child, then fills that child
' with formatted amounts in a fixed order. The first builder chooses its elements from the tax
' year held in gobjGlobalData, while the 1617 builder always writes a single PT-to-UEL band. Both
' report errors through DisplayErrorMessage and still return True.
Imports VELRERIX
Imports MSXML2
Partial Module modRTI

    ''' <summary>
    ''' Appends children in this order: NIletter, SCON, GrossEarningsForNICs, AtLEL, LELtoPT,
    ''' PTtoUAP, UAPtoUEL, TotalEmpNIC, EmpeeContribns, NICRefund. Elements that the tax year or the
    ''' inputs rule out are skipped. Every node is created from rxdocGovTalk and hung under
    ''' xeleEmployment.
    ''' </summary>
    Function CreateEYUEmploymentNILettersAndValuesSave(ByRef rxdocGovTalk As DOMDocument30, ByRef xeleEmployment As IXMLDOMElement, ByVal vstrNICodeLetter As String, ByVal vdblPaySubjectToNIC As Double, ByVal vdblAtLEL As Double, ByVal vdblLELtoPT As Double, ByVal vdblPTtoUAP As Double, ByVal vdblUAPtoUEL As Double, ByVal vdblTotalEmpNIC As Double, ByVal vdblTotalEmpNICYTD As Double, ByVal vdblEmpeeContribns As Double, ByVal vdblEmpeeContribnsYTD As Double, ByVal vblnCalculateEYUYTDFigures As Boolean, ByVal vstrSCON As String, ByVal vdblGrossEarningsForNICS As Double) As Boolean
        Dim xeleNIlettersAndValues, xeleEmployeeContribs, xeleNIRefund As IXMLDOMElement
        Dim xeleNIletter, xeleSCON, xeleAtLEL, xeleLELToPT, xelePTToPUAP, xeleGrossEarningsForNics, xelePUAPtoUEL, xeleEmpeeContribution, xeleTotalEmpNIC As IXMLDOMElement
        Dim xeleNIletterText, xeleSCONText, xeleAtLELText, xeleLELToPTText, xelePTToPUAPText, xelePUAPtoUELText, xeleGrossEarningsForNicsText, xeleEmpeeContributionText, xeleTotalEmpNICText, xeleNIRefundText As IXMLDOMText
        Try
            xeleNIlettersAndValues = rxdocGovTalk.createElement("NIlettersAndValues")
            ' The container is attached before it is filled. If an exception is raised, the
            ' employment element keeps a partly built NIlettersAndValues holding only the children
            ' added so far.
            xeleEmployment.appendChild(xeleNIlettersAndValues)
            'ni letter
            xeleNIletter = rxdocGovTalk.createElement("NIletter")
            xeleNIletterText = rxdocGovTalk.createTextNode(vstrNICodeLetter)
            xeleNIletter.appendChild(xeleNIletterText)
            xeleNIlettersAndValues.appendChild(xeleNIletter)
            ' Tax years are compared as strings. Both sides share the fixed-width yyyy-yyyy shape,
            ' so character order matches year order. For example, 2014-2015 passes this test and
            ' the next one and gets SCON and GrossEarningsForNICs, 2016-2017 gets
            ' GrossEarningsForNICs only, and 2012-2013 gets neither.
            If gobjGlobalData.EYUTaxYear >= "2013-2014" Then
                If gobjGlobalData.EYUTaxYear <= "2015-2016" Then
                    'scon
                    If vstrSCON.Trim.Length > 0 Then
                        xeleSCON = rxdocGovTalk.createElement("SCON")
                        xeleSCONText = rxdocGovTalk.createTextNode(vstrSCON)
                        xeleSCON.appendChild(xeleSCONText)
                        xeleNIlettersAndValues.appendChild(xeleSCON)
                    End If
                End If
                'grossearnings for nics
                xeleGrossEarningsForNics = rxdocGovTalk.createElement("GrossEarningsForNICs")
                ' Every amount goes through FormatString with this same pattern, so all money
                ' elements share one text layout.
                xeleGrossEarningsForNicsText = rxdocGovTalk.createTextNode(FormatString(vdblGrossEarningsForNICS, "################0.00"))
                xeleGrossEarningsForNics.appendChild(xeleGrossEarningsForNicsText)
                xeleNIlettersAndValues.appendChild(xeleGrossEarningsForNics)
            End If
            'atlel
            xeleAtLEL = rxdocGovTalk.createElement("AtLEL")
            xeleAtLELText = rxdocGovTalk.createTextNode(FormatString(vdblAtLEL, "################0.00"))
            xeleAtLEL.appendChild(xeleAtLELText)
            xeleNIlettersAndValues.appendChild(xeleAtLEL)
            'leltopt
            xeleLELToPT = rxdocGovTalk.createElement("LELtoPT")
            xeleLELToPTText = rxdocGovTalk.createTextNode(FormatString(vdblLELtoPT, "################0.00"))
            xeleLELToPT.appendChild(xeleLELToPTText)
            xeleNIlettersAndValues.appendChild(xeleLELToPT)
            ' Up to 2015-2016, including years before 2013-2014, both PTtoUAP and UAPtoUEL are
            ' written. For later years only PTtoUAP is written, and vdblUAPtoUEL is ignored.
            If gobjGlobalData.EYUTaxYear <= "2015-2016" Then
                'pttouap
                xelePTToPUAP = rxdocGovTalk.createElement("PTtoUAP")
                xelePTToPUAPText = rxdocGovTalk.createTextNode(FormatString(vdblPTtoUAP, "################0.00"))
                xelePTToPUAP.appendChild(xelePTToPUAPText)
                xeleNIlettersAndValues.appendChild(xelePTToPUAP)
                'uaptouel
                xelePUAPtoUEL = rxdocGovTalk.createElement("UAPtoUEL")
                xelePUAPtoUELText = rxdocGovTalk.createTextNode(FormatString(vdblUAPtoUEL, "################0.00"))
                xelePUAPtoUEL.appendChild(xelePUAPtoUELText)
                xeleNIlettersAndValues.appendChild(xelePUAPtoUEL)
            Else
                'pttouap
                xelePTToPUAP = rxdocGovTalk.createElement("PTtoUAP")
                xelePTToPUAPText = rxdocGovTalk.createTextNode(FormatString(vdblPTtoUAP, "################0.00"))
                xelePTToPUAP.appendChild(xelePTToPUAPText)
                xeleNIlettersAndValues.appendChild(xelePTToPUAP)
            End If
            ' When vblnCalculateEYUYTDFigures is set, the year-to-date figure is written instead
            ' of the period figure. The same flag picks the EmpeeContribns value below.
            If vblnCalculateEYUYTDFigures Then
                'totalempnic
                xeleTotalEmpNIC = rxdocGovTalk.createElement("TotalEmpNIC")
                xeleTotalEmpNICText = rxdocGovTalk.createTextNode(FormatString(vdblTotalEmpNICYTD, "################0.00"))
                xeleTotalEmpNIC.appendChild(xeleTotalEmpNICText)
                xeleNIlettersAndValues.appendChild(xeleTotalEmpNIC)
            Else
                'totalempnic
                xeleTotalEmpNIC = rxdocGovTalk.createElement("TotalEmpNIC")
                xeleTotalEmpNICText = rxdocGovTalk.createTextNode(FormatString(vdblTotalEmpNIC, "################0.00"))
                xeleTotalEmpNIC.appendChild(xeleTotalEmpNICText)
                xeleNIlettersAndValues.appendChild(xeleTotalEmpNIC)
            End If
            If vblnCalculateEYUYTDFigures Then
                'empee contribns
                xeleEmployeeContribs = rxdocGovTalk.createElement("EmpeeContribns")
                ' The empty-string guard matters because IndexOf of an empty string returns 0,
                ' which would otherwise zero the figure for a blank letter. The test is a
                ' case-sensitive substring search, so X, C and W qualify, as do XC and CW, while a
                ' lower-case x does not.
                If vstrNICodeLetter <> "" AndAlso "XCW".IndexOf(vstrNICodeLetter) >= 0 Then
                    ' Only the local ByVal copy is cleared, so the caller's variable keeps its
                    ' value. The refund test below does see the zero.
                    vdblEmpeeContribnsYTD = 0
                End If
                xeleEmpeeContributionText = rxdocGovTalk.createTextNode(FormatString(vdblEmpeeContribnsYTD, "################0.00"))
                xeleEmployeeContribs.appendChild(xeleEmpeeContributionText)
                xeleNIlettersAndValues.appendChild(xeleEmployeeContribs)
            Else
                'empee contribns
                xeleEmployeeContribs = rxdocGovTalk.createElement("EmpeeContribns")
                xeleEmpeeContributionText = rxdocGovTalk.createTextNode(FormatString(vdblEmpeeContribns, "################0.00"))
                xeleEmployeeContribs.appendChild(xeleEmpeeContributionText)
                xeleNIlettersAndValues.appendChild(xeleEmployeeContribs)
            End If
            ' The refund flag checks both the YTD and the period contribution, whichever one was
            ' written. For example, a written YTD of 120.00 with a period value of -15.00 still
            ' adds NICRefund with the text yes.
            If vdblEmpeeContribnsYTD < 0 Or vdblEmpeeContribns < 0 Then
                xeleNIRefund = rxdocGovTalk.createElement("NICRefund")
                xeleNIRefundText = rxdocGovTalk.createTextNode("yes")
                xeleNIRefund.appendChild(xeleNIRefundText)
                xeleNIlettersAndValues.appendChild(xeleNIRefund)
            End If
        Catch excError As Exception
            With Err()
                ' Err holds the error raised in the Try block. A source equal to NORSAVEL in any
                ' letter case is replaced with modRTI and the method name, so the displayed
                ' message shows where it failed.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI" & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
                End If
                DisplayErrorMessage(Err)
            End With
        Finally
            ' This is set in Finally, so the function returns True even when an exception was
            ' caught and displayed. Callers cannot tell from the result whether the element was
            ' built.
            CreateEYUEmploymentNILettersAndValuesSave = True
        End Try
    End Function
    ''' <summary>
    ''' Uses the same layout as the builder above but without tax-year checks. GrossEarningsForNICs
    ''' is always written, there is no SCON, and one PTtoUEL band replaces PTtoUAP and UAPtoUEL. The
    ''' YTD selection, the X/C/W zeroing and the NICRefund rule work the same way.
    ''' </summary>
    Function CreateEYUEmploymentNILettersAndValuesSave1617(ByRef rxdocGovTalk As DOMDocument30, ByRef xeleEmployment As IXMLDOMElement, ByVal vstrNICodeLetter As String, ByVal vdblPaySubjectToNIC As Double, ByVal vdblAtLEL As Double, ByVal vdblLELtoPT As Double, ByVal vdblPTtoUEL As Double, ByVal vdblTotalEmpNIC As Double, ByVal vdblTotalEmpNICYTD As Double, ByVal vdblEmpeeContribns As Double, ByVal vdblEmpeeContribnsYTD As Double, ByVal vblnCalculateEYUYTDFigures As Boolean, ByVal vdblGrossEarningsForNICS As Double) As Boolean
        Dim xeleNIlettersAndValues, xeleEmployeeContribs, xeleNIRefund As IXMLDOMElement
        Dim xeleNIletter, xeleAtLEL, xeleLELToPT, xelePTToUEL, xeleGrossEarningsForNics, xeleEmpeeContribution, xeleTotalEmpNIC As IXMLDOMElement
        Dim xeleNIletterText, xeleAtLELText, xeleLELToPTText, xelePTToUELText, xeleGrossEarningsForNicsText, xeleEmpeeContributionText, xeleTotalEmpNICText, xeleNIRefundText As IXMLDOMText

        Try
            xeleNIlettersAndValues = rxdocGovTalk.createElement("NIlettersAndValues")
            xeleEmployment.appendChild(xeleNIlettersAndValues)
            'ni letter
            xeleNIletter = rxdocGovTalk.createElement("NIletter")
            xeleNIletterText = rxdocGovTalk.createTextNode(vstrNICodeLetter)
            xeleNIletter.appendChild(xeleNIletterText)
            xeleNIlettersAndValues.appendChild(xeleNIletter)
            'grossearnings for nics
            xeleGrossEarningsForNics = rxdocGovTalk.createElement("GrossEarningsForNICs")
            xeleGrossEarningsForNicsText = rxdocGovTalk.createTextNode(FormatString(vdblGrossEarningsForNICS, "################0.00"))
            xeleGrossEarningsForNics.appendChild(xeleGrossEarningsForNicsText)
            xeleNIlettersAndValues.appendChild(xeleGrossEarningsForNics)
            'atlel
            xeleAtLEL = rxdocGovTalk.createElement("AtLEL")
            xeleAtLELText = rxdocGovTalk.createTextNode(FormatString(vdblAtLEL, "################0.00"))
            xeleAtLEL.appendChild(xeleAtLELText)
            xeleNIlettersAndValues.appendChild(xeleAtLEL)
            'leltopt
            xeleLELToPT = rxdocGovTalk.createElement("LELtoPT")
            xeleLELToPTText = rxdocGovTalk.createTextNode(FormatString(vdblLELtoPT, "################0.00"))
            xeleLELToPT.appendChild(xeleLELToPTText)
            xeleNIlettersAndValues.appendChild(xeleLELToPT)
            'pttouel
            xelePTToUEL = rxdocGovTalk.createElement("PTtoUEL")
            xelePTToUELText = rxdocGovTalk.createTextNode(FormatString(vdblPTtoUEL, "################0.00"))
            xelePTToUEL.appendChild(xelePTToUELText)
            xeleNIlettersAndValues.appendChild(xelePTToUEL)
            ' This picks the YTD or the period employer total, driven by the same flag as the
            ' contributions below.
            If vblnCalculateEYUYTDFigures Then
                'totalempnic
                xeleTotalEmpNIC = rxdocGovTalk.createElement("TotalEmpNIC")
                xeleTotalEmpNICText = rxdocGovTalk.createTextNode(FormatString(vdblTotalEmpNICYTD, "################0.00"))
                xeleTotalEmpNIC.appendChild(xeleTotalEmpNICText)
                xeleNIlettersAndValues.appendChild(xeleTotalEmpNIC)
            Else
                'totalempnic
                xeleTotalEmpNIC = rxdocGovTalk.createElement("TotalEmpNIC")
                xeleTotalEmpNICText = rxdocGovTalk.createTextNode(FormatString(vdblTotalEmpNIC, "################0.00"))
                xeleTotalEmpNIC.appendChild(xeleTotalEmpNICText)
                xeleNIlettersAndValues.appendChild(xeleTotalEmpNIC)
            End If
            If vblnCalculateEYUYTDFigures Then
                'empee contribns
                xeleEmployeeContribs = rxdocGovTalk.createElement("EmpeeContribns")
                ' Same empty-string guard as above: without it a blank letter would match at
                ' position 0 and zero the YTD figure.
                If vstrNICodeLetter <> "" AndAlso "XCW".IndexOf(vstrNICodeLetter) >= 0 Then
                    vdblEmpeeContribnsYTD = 0
                End If
                xeleEmpeeContributionText = rxdocGovTalk.createTextNode(FormatString(vdblEmpeeContribnsYTD, "################0.00"))
                xeleEmployeeContribs.appendChild(xeleEmpeeContributionText)
                xeleNIlettersAndValues.appendChild(xeleEmployeeContribs)
            Else
                'empee contribns
                xeleEmployeeContribs = rxdocGovTalk.createElement("EmpeeContribns")
                xeleEmpeeContributionText = rxdocGovTalk.createTextNode(FormatString(vdblEmpeeContribns, "################0.00"))
                xeleEmployeeContribs.appendChild(xeleEmpeeContributionText)
                xeleNIlettersAndValues.appendChild(xeleEmployeeContribs)
            End If
            ' The refund flag is added when either contribution value is negative, after any X/C/W
            ' zeroing of the YTD copy.
            If vdblEmpeeContribnsYTD < 0 Or vdblEmpeeContribns < 0 Then
                xeleNIRefund = rxdocGovTalk.createElement("NICRefund")
                xeleNIRefundText = rxdocGovTalk.createTextNode("yes")
                xeleNIRefund.appendChild(xeleNIRefundText)
                xeleNIlettersAndValues.appendChild(xeleNIRefund)
            End If
        Catch excError As Exception
            With Err()
                ' Same source rewrite as the other builder, so the message names this method.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI" & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
                End If
                DisplayErrorMessage(Err)
            End With
        Finally
            ' As in the other builder, True is returned on every path, including after a caught
            ' exception.
            CreateEYUEmploymentNILettersAndValuesSave1617 = True
        End Try
    End Function
    ''' <summary>
    ''' Sends an RTI document for the period range vintPeriodStart to vintPeriodEnd for the current
    ''' company, passing a new clsEmployees. The return value is set to False at the start and
    ''' nothing later changes it, so the result is False on every path.
    ''' </summary>
    Public Function SubmitEPSAfterEYU(ByVal vintPeriodStart As Integer, ByVal vintPeriodEnd As Integer) As Boolean
        Dim lngSubmissionID As Long
        Dim lngPayFrequencyFK As Long
        Dim strMessage As String = ""
        SubmitEPSAfterEYU = False
        'get the pay frequency
        Dim strRTIResponseIn As String = ""
        Dim strRTIResponseOut As String = ""
        Try
            ' The global timestamp is set to today's date before the submission call runs.
            gobjGlobalData.TimeStamp = Today
            Dim objEmployees As New clsEmployees()
            ' The pay frequency is fixed to the one described as Monthly, whatever frequencies the
            ' company's employees use. Its key is then passed with type 2 and the period range to
            ' SubmitRTIDocument.
            lngPayFrequencyFK = ReturnPayFrequencyFKForDescription("Monthly")
            'now get all the EPS documents for the ey year
            SubmitRTIDocument(2, gobjGlobalData.CurrentCompany, _
                                lngPayFrequencyFK, vintPeriodStart, _
                                vintPeriodEnd, False, _
                                False, objEmployees, lngSubmissionID, True, False, False, False, -1)
        Catch excError As Exception
            With Err()
                ' Errors are reported the same way as in the builders, with the source renamed to
                ' this method when it reads NORSAVEL.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI" & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
                End If
                DisplayErrorMessage(Err)
            End With
        Finally

        End Try
    End Function
End Module
