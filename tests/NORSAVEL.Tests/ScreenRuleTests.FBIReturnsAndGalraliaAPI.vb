Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports NORSAVEL
Imports Xunit

''' <summary>
''' What the file-by-internet returns send and read back: a P38A employee's address, the IRmark
''' over a body with an accented name, and the error text of a gateway reply.
''' </summary>
Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub P38A_AnAddressLineWithAnAmpersandIsSentAsWritten()
        ' One P38A employee, Ann Lee, whose first address line is "Smith & Sons".
        Dim colP38As As New VELRERIX.clsP38As
        With colP38As.Add()
            .Forenames = "Ann"
            .Surname = "Lee"
            .Address1 = "Smith & Sons"
            .WorkType = "E"
        End With
        Dim xdoc As New MSXML2.DOMDocument30
        Dim xeleReturn As MSXML2.IXMLDOMElement = xdoc.createElement("P38AReturn")
        xdoc.appendChild(xeleReturn)

        Assert.True(BuildP38AEmployee(xdoc, xeleReturn, colP38As))

        Assert.Equal("Smith & Sons", xdoc.selectSingleNode("/P38AReturn/Employee/Address/Line").text)
    End Sub

    <Fact>
    Public Sub IRmark_OfABodyWithAnAccentedNameIsTheMarkOfItsText()
        ' A body whose employee is named "Zoe" with a diaeresis on the e.
        Const TAX_NAMESPACE As String = "http://www.govtalk.gov.uk/taxation/CISrequest"
        Dim strXML As String = "<GovTalkMessage xmlns=""http://www.govtalk.gov.uk/CM/envelope""><Body>" &
            "<IRenvelope xmlns=""" & TAX_NAMESPACE & """><IRheader><IRmark Type=""generic"">x</IRmark></IRheader>" &
            "<Name>Zo" & ChrW(235) & "</Name></IRenvelope></Body></GovTalkMessage>"
        ' ReturnIRMark keeps a copy of the text in the program's xml folder.
        Directory.CreateDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "xml"))
        Dim strMark As String = ""

        Assert.True(ReturnIRMark(strXML, TAX_NAMESPACE, strMark))

        ' HMRC's IRmark: the Base64 SHA-1 of the canonical Body with the IRmark taken out.
        Dim xdocBody As New XmlDocument With {.PreserveWhitespace = True}
        xdocBody.LoadXml("<Body xmlns=""http://www.govtalk.gov.uk/CM/envelope""><IRenvelope xmlns=""" & TAX_NAMESPACE & """><IRheader></IRheader>" &
            "<Name>Zo" & ChrW(235) & "</Name></IRenvelope></Body>")
        Dim objC14N As New XmlDsigC14NTransform
        objC14N.LoadInput(xdocBody)
        Assert.Equal(Convert.ToBase64String(SHA1.Create().ComputeHash(CType(objC14N.GetOutput(GetType(Stream)), Stream))), strMark)
    End Sub

    <Fact>
    Public Sub GatewayReply_AnErrorInTheEnvelopeIsReadBack()
        ' The gateway's reply to a status query whose correlation ID it does not know: the error is
        ' in GovTalkErrors and the body is empty.
        Dim strReply As String = "<GovTalkMessage xmlns=""http://www.govtalk.gov.uk/CM/envelope""><GovTalkDetails><GovTalkErrors>" &
            "<Error><RaisedBy>Gateway</RaisedBy><Number>2000</Number><Type>fatal</Type>" &
            "<Text>The Gateway could not locate a record for the supplied correlation ID</Text><Location>CorrelationID</Location></Error>" &
            "</GovTalkErrors></GovTalkDetails><Body></Body></GovTalkMessage>"

        Assert.Equal("2000 CorrelationID The Gateway could not locate a record for the supplied correlation ID", ReturnErrorFromXML(strReply))
    End Sub

End Class
