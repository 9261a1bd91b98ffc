Imports MSXML2
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub EPS_APeriodOfInactivityIsSentWhenNoLogTotalsAreHeld()
        ' An EPS for the first tax month of 2017/18, built before any RTI log totals are held.
        Dim xdocGovTalk As DOMDocument30 = New DOMDocument30Class
        Dim xeleEPS As IXMLDOMElement = xdocGovTalk.createElement("EmployerPaymentSummary")
        xdocGovTalk.appendChild(xeleEPS)

        Assert.True(CreatePeriodOfInactivity(xdocGovTalk, xeleEPS, 1, #4/6/2017#, #5/5/2017#))

        Assert.Equal("2017-04-06", xeleEPS.selectSingleNode("PeriodOfInactivity/From").text)
        Assert.Equal("2017-05-05", xeleEPS.selectSingleNode("PeriodOfInactivity/To").text)
    End Sub

End Class
