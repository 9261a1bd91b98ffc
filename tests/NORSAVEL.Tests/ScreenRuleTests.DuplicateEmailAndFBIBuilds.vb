Imports MSXML2
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub FBIP46_AnAddressLineWithAnAmpersandIsSentAsTheEmployeeWroteIt()
        ' A P46 employee whose first address line is "Smith & Sons Yard", second line "Leeds".
        Dim xdocGovTalk As DOMDocument30 = New DOMDocument30Class
        Dim xeleInYearMovements As IXMLDOMElement = xdocGovTalk.createElement("InYearMovements")
        xdocGovTalk.appendChild(xeleInYearMovements)
        Dim xeleP46 As IXMLDOMElement = Nothing
        Dim objP46 As New clsP46
        objP46.Forename1 = "Ann"
        objP46.Surname = "Smith"
        objP46.EmployeeAddressLine1 = "Smith & Sons Yard"
        objP46.EmployeeAddressLine2 = "Leeds"
        objP46.DOB = "01/01/1980"
        objP46.Sex = "female"

        BuildP46Employee(xdocGovTalk, xeleInYearMovements, objP46, xeleP46)

        Assert.Contains("<Line>Smith &amp; Sons Yard</Line>", xdocGovTalk.xml)
    End Sub

    <Fact>
    Public Sub FBIInYear_AnEmployerNameWithAnAmpersandIsSentAsStored()
        ' An in-year return for the company "Smith & Sons Ltd".
        Dim xdocGovTalk As DOMDocument30 = New DOMDocument30Class
        Dim xeleIRenvelope As IXMLDOMElement = xdocGovTalk.createElement("IRenvelope")
        xdocGovTalk.appendChild(xeleIRenvelope)
        Dim xeleInYearMovements As IXMLDOMElement = Nothing
        Dim objCompany As New VELRERIX.clsCompany
        objCompany.CompanyName = "Smith & Sons Ltd"

        BuildInYearCompany(xdocGovTalk, xeleIRenvelope, objCompany, xeleInYearMovements)

        Assert.Contains("<EmployerName>Smith &amp; Sons Ltd</EmployerName>", xdocGovTalk.xml)
    End Sub

End Class
