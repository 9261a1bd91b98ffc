Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    ''' <summary>An EYU Employee element and an employee who is neither a starter nor a leaver.</summary>
    Private Shared Function NewEYUEmployee(ByVal vxdoc As MSXML2.DOMDocument30, ByRef rxeleEmployee As MSXML2.IXMLDOMElement, ByVal vstrTaxYear As String) As VELRERIX.clsEmployee
        ' A bulk run builds no NI section here, so no database is read.
        gobjGlobalData.TaxYear = vstrTaxYear
        gobjGlobalData.BulkEYU = True
        rxeleEmployee = vxdoc.createElement("Employee")
        vxdoc.appendChild(rxeleEmployee)
        Return New VELRERIX.clsEmployee With {.JoinDate = #1/1/1800#, .LeaveDate = #1/1/1800#, .IRPRNumber = "",
            .OldIRPRNo = "", .CurTaxCode = "1100L", .CumulativeTaxBasis = True}
    End Function

    Private Shared Function EYUText(ByVal vxdoc As MSXML2.DOMDocument30, ByVal vstrPath As String) As String
        Dim xdoc As New System.Xml.XmlDocument
        xdoc.LoadXml(vxdoc.xml)
        Dim xnd As System.Xml.XmlNode = xdoc.SelectSingleNode(vstrPath)
        Return If(xnd Is Nothing, Nothing, xnd.InnerText)
    End Function

    <Fact>
    Public Sub EYU1617_YearToDateFiguresAreSentWhenNothingWasPaidThisPeriod()
        ' Year-to-date figures on; 12000 taxable pay and 2000 tax brought forward, none this period.
        Dim xdoc As New MSXML2.DOMDocument30
        Dim xeleEmployee As MSXML2.IXMLDOMElement = Nothing
        Dim objEmployee As VELRERIX.clsEmployee = NewEYUEmployee(xdoc, xeleEmployee, "2016-2017")
        Dim objPay As New VELRERIX.clsPay With {.TaxCode = "1100L", .BFTaxGrs = 12000, .BFTax = 2000}

        CreateEYUEmployment1617(xdoc, xeleEmployee, objEmployee, 1, 12, 12, False, objPay, New VELRERIX.clsPayNIs, 1, False, True, 0)

        Assert.Equal("12000.00", EYUText(xdoc, "/Employee/Employment/Payment/TaxablePay"))
        Assert.Equal("2000.00", EYUText(xdoc, "/Employee/Employment/Payment/Tax"))
    End Sub

    <Fact>
    Public Sub EYU1314_NonCumulativeEmployeeWithNoTaxCodeOnThePaySendsTheirOwnCode()
        ' A pay held with an empty tax code for an employee on a week 1 / month 1 basis.
        Dim xdoc As New MSXML2.DOMDocument30
        Dim xeleEmployee As MSXML2.IXMLDOMElement = Nothing
        Dim objEmployee As VELRERIX.clsEmployee = NewEYUEmployee(xdoc, xeleEmployee, "2013-2014")
        objEmployee.CumulativeTaxBasis = False
        Dim objPay As New VELRERIX.clsPay With {.TaxCode = "", .TaxGrs = 1000, .Tax = 100}

        CreateEYUEmployment1314(xdoc, xeleEmployee, objEmployee, 1, 12, 12, False, objPay, New VELRERIX.clsPayNIs, 1, False, False, 0)

        Assert.Equal("1100L", EYUText(xdoc, "/Employee/Employment/Payment/TaxCode"))
        Assert.Equal("yes", EYUText(xdoc, "/Employee/Employment/Payment/TaxCode/@BasisNonCumulative"))
        Assert.Equal("1000.00", EYUText(xdoc, "/Employee/Employment/Payment/TaxablePay"))
    End Sub

    <Fact>
    Public Sub EYUNILetters_LetterXSendsNoYearToDateEmployeeContributions()
        ' Letter X pays no employee NI, whatever year-to-date figure was held.
        Dim xdoc As New MSXML2.DOMDocument30
        Dim xeleEmployment As MSXML2.IXMLDOMElement = xdoc.createElement("Employment")
        xdoc.appendChild(xeleEmployment)

        CreateEYUEmploymentNILettersAndValuesSave1617(xdoc, xeleEmployment, "X", 2500, 2500, 5000, 226, 251.16, 502.32, 218.4, 436.8, True, 5000)

        Assert.Equal("0.00", EYUText(xdoc, "/Employment/NIlettersAndValues/EmpeeContribns"))
    End Sub

End Class
