Imports MSXML2
Imports NORSAVEL
Imports Xunit

''' <summary>
''' What the report and return builders hand on, on plain input: the formula text a payslip
''' report is given, and the GovTalk and P14 parts of an end-of-year return.
''' </summary>
<Collection("Program state")>
Public Class ReportInitTests

    Shared Sub New()
        CloseModalBoxes()
    End Sub

    Public Sub New()
        gobjGlobalData = New clsGlobalData
        gobjGlobalData.CurrentVariant = New VELRERIX.clsVariant
        gobjGlobalData.CurrentCompany = New VELRERIX.clsCompany
        gobjGlobalData.CurrentConfiguration = New VELRERIX.clsConfiguration
        gobjGlobalData.CurrentEmployee = New VELRERIX.clsEmployee
        ' As Sub Main sets it.
        gobjGlobalData.DateSeparator = DateSeparator()
    End Sub

    <Fact>
    Public Sub GovTalkHeader_BuildsWithTheXMLDeclarationFirst()
        Dim xdocGovTalk As New DOMDocument30
        Dim xeleRoot As IXMLDOMElement = Nothing
        Dim xeleHeader As IXMLDOMElement = Nothing

        Assert.True(New clsGovTalkData With {.EnvelopeVersion = "2.0"}.BuildHeader(xdocGovTalk, xeleRoot, xeleHeader))
        Assert.StartsWith("<?xml version=""1.0""?>" & vbCrLf & "<GovTalkMessage", xdocGovTalk.xml)
    End Sub

    <Fact>
    Public Sub P14_AnEmployeeWithNoDateOfBirthIsWrittenWithoutOne()
        Dim xdocGovTalk As New DOMDocument30
        Dim xeleP14 As IXMLDOMElement = xdocGovTalk.createElement("P14")
        ' 1/1/1800 is the program's "no date of birth".
        Dim objP14 As New clsP14XML With {.Surname = "Smith", .Forename1 = "Jo", .DOB = "01/01/1800", .Sex = "F", .NINO = "AB123456C"}

        Assert.True(objP14.BuildPersonnelDetails(xdocGovTalk, xeleP14))
        Assert.Null(xeleP14.selectSingleNode("DOB"))
        Assert.Equal("AB123456C", xeleP14.selectSingleNode("NINO").text)
    End Sub

    <Fact>
    Public Sub EmailedPayslip_KeepsAnApostropheInTheMessageAndShowsTheSelectedTaxYear()
        gObjReportValues = New clsReportValues With {.PayslipMessage = "Don't forget the party"}
        gobjGlobalData.TaxYear = "2016-2017"
        Dim rptPayslip As New rptpayslipmacpro

        PayslipMacProInit(rptPayslip)

        With rptPayslip.DataDefinition
            Assert.Equal("'Don''t forget the party'", .FormulaFields("strPayslipMsgTextBox").Text)
            Assert.Equal("'1617'", .FormulaFields("strTaxYear").Text)
        End With
    End Sub

End Class
