Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports MSXML2
Imports NORSAVEL
Imports VELRERIX.modEnums
Imports Xunit

''' <summary>
''' An RTI Full Payment Submission as BuildRTIXMLFile puts it together once the company, FBI
''' registration and contacts are read (those reads need SQL Server): the GovGateway envelope from
''' the header data, the IR header, the employment figures, then the IRmark worked out over the
''' text and written into it; and the field checks the FPS validation rests on.
''' </summary>
<Collection("Program state")>
Public Class RTITests

    Private Const FPS_NAMESPACE As String = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1"

    Shared Sub New()
        CloseModalBoxes()
    End Sub

    Public Sub New()
        gobjGlobalData = New clsGlobalData
        gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS
        ' ReturnIRMark and CompressEmployees keep their working files in the program's xml folder,
        ' which they name "xml" and "XML": one folder on Windows, so here the second name links to it.
        Dim strProgram As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(strProgram, "xml"))
        If Not Directory.Exists(Path.Combine(strProgram, "XML")) Then
            Process.Start("ln", "-s xml """ & Path.Combine(strProgram, "XML") & """").WaitForExit()
        End If
    End Sub

    ''' <summary>The FPS text as BuildRTIXMLFile holds it before the IRmark: one employee's NI figures.</summary>
    Private Shared Function BuildFPS(ByVal vstrNILetter As String) As String
        Dim objData As New clsGovTalkData With {
            .EnvelopeVersion = "2.0", .MessageClass = "HMRC-PAYE-RTI-FPS", .FBIType = qgFBIType.qgFBI_RTI_FPS,
            .MessageQualifier = GovMsgQualifier.GovMsgQualifierRequest, .MessageFunction = GovMsgFunction.GovMsgFunctionSubmit,
            .GatewayTest = 1, .AuthSenderId = "SENDER01", .AuthValue = "secret", .AuthMethod = 1, .AuthRole = 0,
            .TaxOfficeNumber = "123", .TaxOfficeReference = "AB456", .Organisation = "IR", .ChannelURI = "0150",
            .ChannelProduct = "Payroll", .ChannelVersion = "1"}
        Dim objIRHeader As New clsIRheader With {.TaxOfficeNumber = "123", .TaxOfficeReference = "AB456", .PeriodEnd = "2018-04-05",
            .PrincipalSurname = "Smith", .PrincipalForename1 = "Jo", .PrincipalEmail = "jo@example.com"}
        Dim xdocGovTalk As DOMDocument30 = Nothing
        Dim xeleGovTalk As IXMLDOMElement = Nothing
        Dim xeleIRHeader As IXMLDOMElement = Nothing
        Dim xeleEnvelope As IXMLDOMElement = Nothing

        Assert.True(New GovGateway.clsGovTalkMessage().Initialise(objData, xeleGovTalk, xdocGovTalk))
        Assert.True(objIRHeader.BuildIRHeader(xeleGovTalk, xdocGovTalk, xeleIRHeader, xeleEnvelope))
        Dim xeleFPS As IXMLDOMElement = xdocGovTalk.createElement("FullPaymentSubmission")
        Dim xeleEmployee As IXMLDOMElement = xdocGovTalk.createElement("Employee")
        Dim xeleEmployment As IXMLDOMElement = xdocGovTalk.createElement("Employment")
        xeleEnvelope.appendChild(xeleFPS)
        xeleFPS.appendChild(xeleEmployee)
        xeleEmployee.appendChild(xeleEmployment)
        CreateFPSEmploymentNILettersAndValuesSave(xdocGovTalk, xeleEmployment, vstrNILetter, "", 2500, 5000, 226, 454, 1820, 0, 3640, 251.16, 502.32, 218.4, 436.8)

        ' As BuildRTIXMLFile does: the line break after the document is cut before the IRmark.
        Dim strXML As String = xdocGovTalk.xml
        Return Left(strXML, Len(strXML) - 2)
    End Function

    Private Shared Function Load(ByVal vstrXML As String) As XmlDocument
        Dim xdoc As New XmlDocument With {.PreserveWhitespace = True}
        xdoc.LoadXml(vstrXML)
        Return xdoc
    End Function

    Private Shared Function Text(ByVal vxdoc As XmlDocument, ByVal vstrElement As String) As String
        Return vxdoc.SelectSingleNode("//*[local-name()='" & vstrElement & "']").InnerText
    End Function

    ''' <summary>HMRC's IRmark: the Base64 SHA-1 of the canonical Body with the IRmark element taken out.</summary>
    Private Shared Function SpecIRmark(ByVal vstrXML As String) As String
        Dim xdocBody As XmlDocument = Load(Load(vstrXML).SelectSingleNode("//*[local-name()='Body']").OuterXml)
        Dim xndMark As XmlNode = xdocBody.SelectSingleNode("//*[local-name()='IRmark']")
        xndMark.ParentNode.RemoveChild(xndMark)
        Dim objC14N As New XmlDsigC14NTransform
        objC14N.LoadInput(xdocBody)
        Return Convert.ToBase64String(SHA1.Create().ComputeHash(CType(objC14N.GetOutput(GetType(Stream)), Stream)))
    End Function

    <Fact>
    Public Sub FPS_CarriesTheIRmarkOfItsBody()
        Dim strXML As String = BuildFPS("A")
        Dim strMark As String = ""

        Assert.True(ReturnIRMark(strXML, FPS_NAMESPACE, strMark))
        Assert.True(AddIRMark(strXML, strMark))

        Dim xdoc As XmlDocument = Load(strXML)
        Assert.Equal(SpecIRmark(strXML), strMark)
        Assert.Equal(strMark, Text(xdoc, "IRmark"))
        Assert.Equal("Sender", xdoc.SelectSingleNode("//*[local-name()='IRmark']").NextSibling.LocalName)
        Assert.Equal({"HMRC-PAYE-RTI-FPS", "2018-04-05", "A", "2500.00", "436.80"},
                     {"Class", "PeriodEnd", "NIletter", "GrossEarningsForNICsInPd", "EmpeeContribnsYTD"}.Select(Function(s) Text(xdoc, s)))
    End Sub

    <Fact>
    Public Sub FPS_WithCompressionSendsTheEmployeesGzipped()
        ' With Configuration.RTICompression set, the employees are compressed before the IRmark.
        Dim strXML As String = BuildFPS("A")
        Dim intStart As Integer = strXML.IndexOf("<Employee>")
        Dim strEmployees As String = strXML.Substring(intStart, strXML.IndexOf("</FullPaymentSubmission>") - intStart)
        Dim strMark As String = ""

        Assert.True(CompressEmployees(strXML, qgRTISubmissionTypeEnum.qgRTI_FPS))
        ReturnIRMark(strXML, FPS_NAMESPACE, strMark)
        AddIRMark(strXML, strMark)

        Dim xdoc As XmlDocument = Load(strXML)
        Assert.Null(xdoc.SelectSingleNode("//*[local-name()='Employee']"))
        Dim xndPart As XmlNode = xdoc.SelectSingleNode("//*[local-name()='FullPaymentSubmission']/*[local-name()='CompressedPart']")
        Assert.Equal("gzip", xndPart.Attributes("Type").Value)
        Using objGzip As New GZipStream(New MemoryStream(Convert.FromBase64String(xndPart.InnerText)), CompressionMode.Decompress)
            Assert.Equal(strEmployees, New StreamReader(objGzip).ReadToEnd().TrimEnd())
        End Using
        Assert.Equal(SpecIRmark(strXML), strMark)
    End Sub

    <Fact>
    Public Sub NILetters_NoEmployeeContributionsForLettersXCAndW()
        ' Letters X, C and W pay no employee NI, so the year to date goes as 0 whatever was held
        ' (letter A's is in FPS_CarriesTheIRmarkOfItsBody).
        Assert.Equal("0.00", Text(Load(BuildFPS("X")), "EmpeeContribnsYTD"))
    End Sub

    <Fact>
    Public Sub FPSFieldChecks_CountEachFaultWithItsMessage()
        Dim strMessage As String = ""
        Dim intCount As Integer = 0
        Dim objEmployee As New VELRERIX.clsEmployee With {.Address1 = "", .Address2 = "", .Address3 = "", .Address4 = ""}

        Assert.True(Validate_RTI_Field_EmpRefs_PayeRef("AB456", strMessage, intCount, False))
        Assert.False(Validate_RTI_Field_EmpRefs_PayeRef("", strMessage, intCount, False))
        Assert.Equal("Employer PAYE Ref does not exist.", strMessage)
        Assert.False(Validate_RTI_Field_EmpRefs_PayeRef("AB4567890123", strMessage, intCount, False))
        Assert.Equal("Employer PAYE Ref must be between 1 and 10 characters.", strMessage)

        ' An NI number without its suffix letter is read with a space in its place.
        Assert.True(Validate_RTI_Field_EmployeeDetails_NINO("AB123456", strMessage, intCount, False, objEmployee))
        Assert.False(Validate_RTI_Field_EmployeeDetails_NINO("AB12345", strMessage, intCount, False, objEmployee))
        Assert.Equal("Invalid NI Number.", strMessage)
        ' With no NI number at least one address line is needed.
        Assert.False(Validate_RTI_Field_EmployeeDetails_NINO("", strMessage, intCount, False, objEmployee))
        objEmployee.Address1 = "1 High Street"
        Assert.True(Validate_RTI_Field_EmployeeDetails_NINO("", strMessage, intCount, False, objEmployee))

        Assert.True(Validate_RTI_Field_EmployeeDetails_PostCode("AB1 2CD", strMessage, intCount, False, objEmployee))
        Assert.False(Validate_RTI_Field_EmployeeDetails_PostCode("AB1 2CD 3EF4", strMessage, intCount, False, objEmployee))

        Assert.True(Validate_RTI_Field_Employment_Payment_TaxCode("1150L", strMessage, intCount, False, objEmployee))
        Assert.False(Validate_RTI_Field_Employment_Payment_TaxCode("11X50", strMessage, intCount, False, objEmployee))
        Assert.Equal("Invalid Tax code.", strMessage)

        Assert.Equal(6, intCount)
    End Sub

End Class
